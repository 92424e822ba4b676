' Handles the tooltip on/off menu items, the ribbon brush, an alpha fade of the held copy image,
' the recent-files window and list, and helpers that redraw the drawing box's image onto itself.
' The ribbon menu handlers restore the last ribbon settings from the LR* fields. MM_RibbonWrite
' writes the current settings back into those fields on every segment, so a choice carries over to
' the next selection. MD_RibbonWriteStealColor builds the per-stripe color table tt, which
' MM_RibbonWrite paints from, so it has to run first. Shared form fields such as G, P, PenWidth,
' PenColor and ColorSoftValue carry state between these steps.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Event Procedures "

    ''' <summary>
    ''' Both tooltip handlers keep the three flags and the two menu check marks mutually exclusive,
    ''' and switch the same thirteen ToolTip components together; any ToolTip not listed is left as
    ''' it is.
    ''' </summary>
    Private Sub mnuOptionsDefaultToolTipsON_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsDefaultToolTipsON.Click
        ToolTipsOnOff = True
        ToolTipsON = True
        ToolTipsOFF = False
        mnuOptionsDefaultToolTipsON.Checked = True
        mnuOptionsDefaultToolTipsOFF.Checked = False
        toolTip1.Active = True
        toolTip15.Active = True
        toolTip16.Active = True
        toolTip17.Active = True
        toolTip18.Active = True
        toolTip19.Active = True
        toolTip20.Active = True
        toolTip202.Active = True
        toolTip203.Active = True
        toolTip23.Active = True
        toolTip232.Active = True
        toolTip233.Active = True
        toolTip25.Active = True
    End Sub

    Private Sub mnuOptionsDefaultToolTipsOFF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsDefaultToolTipsOFF.Click
        ToolTipsOnOff = False
        ToolTipsOFF = True
        ToolTipsON = False
        mnuOptionsDefaultToolTipsON.Checked = False
        mnuOptionsDefaultToolTipsOFF.Checked = True
        toolTip1.Active = False
        toolTip15.Active = False
        toolTip16.Active = False
        toolTip17.Active = False
        toolTip18.Active = False
        toolTip19.Active = False
        toolTip20.Active = False
        toolTip202.Active = False
        toolTip203.Active = False
        toolTip23.Active = False
        toolTip232.Active = False
        toolTip233.Active = False
        toolTip25.Active = False
    End Sub

    ''' <summary>
    ''' Runs the oil setup and TurnOff, restores the saved ribbon settings, then calls the
    ''' thin-ribbon handler; LastMenu and LastFunction are set afterwards, so 7 and 17 replace the 2
    ''' and 6 that mnuDrawRibbonThin_Click assigns.
    ''' </summary>
    Private Sub mnuPlayingRibbonWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPlayingRibbonWrite.Click

        mnuDrawOil1_Click(eventSender, eventArgs)

        TurnOff()

        MyRibbon = True
        PenWidth = LRW
        PenColor = LRCC
        PrevColor = LRPC
        ColorSoftValue = LRT
        CurrentWidthIndex = LRI
        WidthMsg = "  Width = " & CStr(LRW)
        TransparencyMsg = "  Transparency = " & CStr(LRT)

        mnuPlayingRibbonWrite.DefaultItem = True
        mnuKidsDraws.DefaultItem = True

        mnuDrawRibbonThin_Click(eventSender, eventArgs)

        LastMenu = 7
        LastFunction = 17

    End Sub

#End Region

#Region " Declarations "


#End Region

    Private Sub MM_RibbonWrite()

        ' Draws only while ribbon mode is on and the mouse is down; the first call after
        ' FirstClick is set only clears it and draws nothing.
        If MyRibbon = True And MMdown = True Then

            On Error Resume Next

            If FirstClick Then
                FirstClick = False
                Exit Sub
            End If

            ' Each Do Until with Exit Do runs its body at most once, acting as an If on the
            ' negated condition: the cursor is shown only while the left button alone is held,
            ' HighSpeed is chosen when LineSmoothing is False, and AntiAlias when it is True.
            Do Until MouseButtons <> MouseButtons.Left
                ShowCursor()
                Cursor.Current = Cursors.Default
                Exit Do
            Loop

            Do Until LineSmoothing = True
                G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                Exit Do
            Loop

            Do Until LineSmoothing = False
                G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Exit Do
            Loop

            P.LineJoin = Drawing2D.LineJoin.Round

            P.StartCap = Drawing2D.LineCap.Round
            P.EndCap = Drawing2D.LineCap.Round


            ' Copies the active settings into the LR* fields that the ribbon menu handlers read
            ' back, so the next ribbon selection resumes with these values.
            LRI = CurrentWidthIndex
            LRW = PenWidth
            LRCC = PenColor
            LRPC = PrevColor

            LRT = ColorSoftValue

            Pwidth = 1
            ' k passes each shift the segment one more pixel left (1 pass for the thin ribbon, 10
            ' for the thick one), and each pass draws PenWidth stripes colored from tt.
            For j = 1 To k

                For I = 1 To PenWidth

                    P.Width = 4.0

                    P.Color = tt(I)

                    ' Stripes 5 up to PenWidth/10 and the last four stripes use plain PenColor
                    ' instead of the varied tone. With PenWidth 20 the first range is empty (I > 4
                    ' and I < 2 never holds) and stripes 17 to 20 are plain; with PenWidth 100,
                    ' stripes 5 to 9 and 97 to 100 are plain.
                    If I > 4 And I < PenWidth / 10 Then
                        P.Color = PenColor
                    End If
                    If I > PenWidth - 4 Then
                        P.Color = PenColor
                    End If

                    ymod = I / 2
                    G.DrawLine(P, xpos - j, (ypos + ymod), xx - j, (yy) + ymod)
                    G.DrawLine(P, xpos - j, (ypos - ymod), xx - j, (yy) - ymod)

                Next
            Next

            picDrawOn.Refresh()

        End If
    End Sub

    Private Sub mnuDrawRibbon_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDrawRibbon.Click
        mnuDrawRibbonThin_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' Thin variant: the same restore as the ribbon write handler, with k = 1 so MM_RibbonWrite
    ''' makes a single pass per segment.
    ''' </summary>
    Private Sub mnuDrawRibbonThin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        mnuDrawOil1_Click(eventSender, eventArgs)

        TurnOff()

        MyRibbon = True
        PenWidth = LRW
        PenColor = LRCC
        PrevColor = LRPC
        ColorSoftValue = LRT
        CurrentWidthIndex = LRI
        WidthMsg = "  Width = " & CStr(LRW)
        TransparencyMsg = "  Transparency = " & CStr(LRT)

        mnuDrawRibbon.Checked = True
        mnuDrawRibbon.DefaultItem = True

        k = 1
        If k < 1 Then k = 1

        mnuDrawRibbon_Click(eventSender, eventArgs)

        LastMenu = 2
        LastFunction = 6

    End Sub

    Private Sub mnuDrawRibbonThick_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        mnuDrawOil1_Click(eventSender, eventArgs)

        TurnOff()

        MyRibbon = True
        PenWidth = LRW
        PenColor = LRCC
        PrevColor = LRPC
        ColorSoftValue = LRT
        CurrentWidthIndex = LRI
        WidthMsg = "  Width = " & CStr(LRW)
        TransparencyMsg = "  Transparency = " & CStr(LRT)

        mnuDrawRibbon.Checked = True
        mnuDrawRibbon.DefaultItem = True

        ThickRibbon = True
        k = PenWidth / 2
        If k < 1 Then k = 1

        ' The final k is 10 whatever PenWidth is, giving ten passes per segment, each one pixel
        ' apart.
        k = 10

        mnuDrawRibbon_Click(eventSender, eventArgs)

        LastMenu = 2
        LastFunction = 7

    End Sub

    ''' <summary>
    ''' Shared ribbon setup for the thin and thick handlers; the current PenColor is kept in
    ''' ToneHoldColor2 before LRCC replaces it.
    ''' </summary>
    Private Sub mnuDrawRibbon_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        MyRibbon = True
        PenWidth = LRW
        ToneHoldColor2 = PenColor
        PenColor = LRCC
        PrevColor = LRPC
        ColorSoftValue = LRT
        CurrentWidthIndex = LRI
        WidthMsg = "  Width = " & CStr(LRW)
        TransparencyMsg = "  Transparency = " & CStr(LRT)

        mnuDrawRibbon.DefaultItem = True

        ' RadiusPoints and AnglePoints are the step sizes of the radius and angle loops in
        ' MD_RibbonWriteStealColor, so they decide how many ttt entries are filled.
        PointWidth = 1
        RadiusPoints = 5
        AnglePoints = 15
    End Sub

    Private Sub mnuEditApplyTrans_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditApplyTrans.Click

        On Error Resume Next

        TransHold.Image = CopyHold.Image
        TransHold.Refresh()

        Dim my_bm As New Bitmap(CopyHold.Image)

        Dim rc As Rectangle = _
New Rectangle(0, 0, my_bm.Width, my_bm.Height)

        ' img_attr and color_matrix are declared as Object, so SetColorMatrix and Matrix33 are
        ' resolved by late binding at run time.
        Dim img_attr As Object = New Imaging.ImageAttributes()

        Dim color_matrix As Object = New Imaging.ColorMatrix()
        Dim Trans As Integer

        ' Softness maps inversely to the alpha level: 200 gives 55, 0 gives 250 after clamping,
        ' and 255 gives 1. The level is kept between 1 and 250 and applied as a fraction of 255.
        Trans = Math.Abs(ColorSoftValue - 255)
        If Trans = 0 Then
            Trans = 1
        End If
        If Trans = 255 Then
            Trans = 250
        End If

        ' Matrix33 scales each pixel's alpha; with Trans 55 the image is drawn at about 22% of its
        ' alpha.
        color_matrix.Matrix33 = Trans / 255.0F
        img_attr.SetColorMatrix(color_matrix)

        G99 = GetGRaphicsObject(CopyHold)

        ' Draws the bitmap copy back through the color matrix onto CopyHold's graphics, at the
        ' same origin and size.
        G99.DrawImage(my_bm, _
             New Rectangle(0, 0, my_bm.Width, _
                           my_bm.Height), _
             0, 0, my_bm.Width, my_bm.Height, _
             GraphicsUnit.Pixel, img_attr)

        CopyHold.Refresh()

        Pwidth = my_bm.Width
        Pheight = my_bm.Height

        Dim width1 As Integer = Pwidth
        Dim height1 As Integer = Pheight
        ' Cloning the full rectangle with the same pixel format gives a separate bitmap, so
        ' myImage can be disposed while cloneBitmap stays valid for picHold and the redraw below.
        Dim myImage As New Bitmap(CopyHold.Image)
        Dim cloneRect As New RectangleF(0, 0, width1, height1)
        Dim format As System.Drawing.Imaging.PixelFormat = myImage.PixelFormat
        cloneBitmap = myImage.Clone(cloneRect, format)
        myImage.Dispose()

        picHold.Width = width1
        picHold.Height = height1
        picHold.Image = cloneBitmap

        Dim my_bm2 As New Bitmap(cloneBitmap)
        Dim rc2 As Rectangle = New Rectangle(0, 0, my_bm2.Width, my_bm2.Height)

        ' CopyHold is sized to the clone, the clone is drawn onto it, and the result then goes to
        ' the clipboard.
        CopyHold.Width = width1
        CopyHold.Height = height1

        G99.Dispose()
        G99 = GetGRaphicsObject(CopyHold)

        G99.DrawImage(my_bm2, rc2)

        CopyHold.Refresh()
        my_bm2.Dispose()

        GC.Collect()
        G99.Dispose()
        my_bm.Dispose()

        Clipboard.SetDataObject(CopyHold.Image)

    End Sub

    Private Sub mnuFileOpenRecent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpenRecent.Click

        On Error Resume Next

        ' If the intro screen is showing, the normal picture view is restored first.
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(eventSender, eventArgs)
        End If

        CallTwentySix = True

        ' The recents window is created once and reused; later calls only activate and show it.
        ' The cursor then moves to screen point (150, 350) and the window to (20, 50).
        If frmRecents Is Nothing Then
            frmRecents = New Form26
        End If
        frmRecents.Activate()
        frmRecents.Visible = True
        setMenuWhite(eventSender, eventArgs)
        Dim Loc As New Point(150, 350)
        Cursor.Position = Loc
        frmRecents.Location = New Point(20, 50)
        FromStart29 = True

    End Sub

    ''' <summary>
    ''' Appends RecentPath after the last used slot, with index 1 the oldest. When the count reaches
    ''' 7, slots 2 to 7 shift into 1 to 6, dropping the oldest: with six paths held, a new one lands
    ''' in 7, moves to 6, and the count returns to 6. RecentPaths must accept index 7.
    ''' </summary>
    Private Sub SaveRecentPaths()
        NumberRecents = NumberRecents + 1
        RecentPaths(NumberRecents) = RecentPath
        If NumberRecents >= 7 Then
            NumberRecents = 6
            For I = 1 To 6
                RecentPaths(I) = RecentPaths(I + 1)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sizes the box to its image, records that size in MyScreenWidth and MyScreenHeight, and
    ''' redraws the image onto the object GetGRaphicsObject returns; G is replaced by that object,
    ''' which MM_RibbonWrite later draws with.
    ''' </summary>
    Private Sub MakePermenant()
        Dim my_bm As New Bitmap(picDrawOn.Image)
        Dim rc As Rectangle = New Rectangle(0, 0, my_bm.Width, my_bm.Height)
        picDrawOn.Width = my_bm.Width
        picDrawOn.Height = my_bm.Height
        MyScreenWidth = picDrawOn.Width
        MyScreenHeight = picDrawOn.Height
        G = GetGRaphicsObject(picDrawOn)

        G.DrawImage(my_bm, rc)
        my_bm.Dispose()
    End Sub

    ''' <summary>
    ''' Like MakePermenant, but the box is first set to bmwidth by newheight2 before the image's own
    ''' size overrides it; the result is then copied into CopyHold and onto the clipboard.
    ''' </summary>
    Private Sub MakePermenant28()

        On Error Resume Next

        picDrawOn.Width = bmwidth
        picDrawOn.Height = newheight2

        Dim my_bm As New Bitmap(picDrawOn.Image)

        Dim rc As Rectangle = New Rectangle(0, 0, my_bm.Width, my_bm.Height)
        picDrawOn.Width = my_bm.Width
        picDrawOn.Height = my_bm.Height
        MyScreenWidth = picDrawOn.Width
        MyScreenHeight = picDrawOn.Height
        G = GetGRaphicsObject(picDrawOn)

        G.DrawImage(my_bm, rc)
        CopyHold.Image = picDrawOn.Image
        CopyHold.Refresh()
        ' True asks the clipboard to keep the image after the application exits.
        Clipboard.SetDataObject(Me.picDrawOn.Image, True)
        my_bm.Dispose()


    End Sub

    ''' <summary>
    ''' Plots one-pixel diagonal dots on five rings of radius 20 to 100 around (300, 300). a runs 1,
    ''' 11, ..., 361 (37 values), but Cos and Sin take radians, so the dots land at scattered
    ''' positions on each ring.
    ''' </summary>
    Private Sub OldmnuDrawNewLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim my_bm As New Bitmap(picDrawOn.Image)
        Dim r As Integer = 20
        Dim a As Integer
        Dim x1 As Integer
        Dim y1 As Integer

        Do
            a = 1
            Do
                x1 = r * Math.Cos(a) + 300
                y1 = r * Math.Sin(a) + 300

                P.Width = 1.0
                P.Color = PenColor
                G.DrawLine(P, x1, y1, x1 + 1, y1 + 1)

                a = a + 10
            Loop Until a > 361

            r = r + 20
        Loop Until r > 100

        my_bm.Dispose()
        picDrawOn.Refresh()


    End Sub

    ''' <summary>
    ''' tt gets one varied tone per stripe up to PenWidth, and ttt gets tones sampled from tt for
    ''' each radius and angle point; the pen's color and softness are saved in ToneHoldColor,
    ''' TempTrans and HoldTrans.
    ''' </summary>
    Private Sub MD_RibbonWriteStealColor()

        If MyRibbon = False And MyOil = False Then
            Exit Sub
        End If

        On Error Resume Next

        ToneHoldColor = PenColor

        TempTrans = ColorSoftValue

        Dim my_bm As New Bitmap(picDrawOn.Image)
        Dim c6 As System.Drawing.Color
        c6 = my_bm.GetPixel(Xdown, Ydown)
        StartOilColor = Color.FromArgb(250, PrevColor)
        my_bm.Dispose()

        ' tt is first filled with faint PenColor (alpha 25), so indices beyond PenWidth still hold
        ' a color.
        For I = 0 To 599
            tt(I) = Color.FromArgb(25, PenColor)
        Next

        ' The raise to at least 6 stays in the shared PenWidth field.
        If PenWidth < 6 Then PenWidth = 6

        For I = 1 To PenWidth

            ' In two-color oil mode, flip alternates stripes between PenColor and PrevColor; it is
            ' reset to True at the end, so each stroke starts on PenColor.
            If MyOil = True And TwoColorOil = True Then
                If flip = True Then
                    rr = PenColor.R
                    gg = PenColor.G
                    bb = PenColor.B
                    flip = False
                Else
                    rr = PrevColor.R
                    gg = PrevColor.G
                    bb = PrevColor.B
                    flip = True
                End If
            End If

            ' And binds tighter than Or, so this reads MyRibbon Or (MyOil And OneColorOil).
            If MyRibbon = True Or MyOil = True And OneColorOil = True Then
                rr = PenColor.R
                gg = PenColor.G
                bb = PenColor.B
            End If

            Rbig = False
            Gbig = False
            Bbig = False

            ' Rbig and Gbig start exclusive; Bbig can join Rbig but never Gbig. Example: PenColor
            ' (200, 100, 150) sets Rbig, and then bb > gg sets Bbig as well.
            If rr > gg Then
                Rbig = True
            Else
                Gbig = True
            End If

            ' Near-black pens are lifted to gray 32 before darkening.
            If rr < 30 And gg < 30 And bb < 30 Then
                rr = 32
                gg = 32
                bb = 32
            End If

            If Rbig = True And bb > rr Then
                Bbig = True
                Rbig = False
            ElseIf Rbig = True And bb > gg Then
                Bbig = True
                Gbig = False
            End If

            Dim rndm As Integer

            Randomize()
            ' rndm is a whole number from 0 to 25.
            rndm = Int(26 * Rnd())

            ' All three blocks subtract the same random amount, so the flags only decide whether
            ' it is applied once or twice (twice when Rbig and Bbig are both set); a channel not
            ' above rndm is unchanged. Continuing (200, 100, 150) with rndm 10 gives (180, 80,
            ' 130).
            If Rbig = True Then
                If rr > rndm Then rr = rr - rndm
                If gg > rndm Then gg = gg - rndm
                If bb > rndm Then bb = bb - rndm
            End If

            If Gbig = True Then
                If rr > rndm Then rr = rr - rndm
                If gg > rndm Then gg = gg - rndm
                If bb > rndm Then bb = bb - rndm
            End If

            If Bbig = True Then
                If rr > rndm Then rr = rr - rndm
                If gg > rndm Then gg = gg - rndm
                If bb > rndm Then bb = bb - rndm
            End If

            ' Alpha 0 becomes 15, and this also changes the shared ColorSoftValue.
            If ColorSoftValue = 0 Then
                ColorSoftValue = 15
            End If

            tt(I) = Color.FromArgb(ColorSoftValue, rr, gg, bb)


        Next

        ' ttt is prefilled with faint PenColor; the loops below overwrite entries from index 1 up
        ' to TotPoints.
        For I = 0 To 4999
            ttt(I) = Color.FromArgb(25, PenColor)
        Next

        I = 0
        MouseMoves = 1
        TotPoints = 0

        Dim pick As Integer

        ' Each radius and angle pair in the given ranges and steps adds one ttt entry and one to
        ' TotPoints.
        For radius As Integer = PenWidth / radFromDiv To PenWidth / radToDiv Step RadiusPoints

            For angle As Integer = angleFrom To angleTo Step AnglePoints

                I = I + 1
                TotPoints = TotPoints + 1


                ' Retries until pick lies between 1 and just under PenWidth/4, so only inner
                ' stripe tones are sampled. With PenWidth 6 the bound is 1.5, so pick is always 1;
                ' with 40 it is 1 to 9. The minimum width of 6 lets the loop end.
                Do
                    Randomize()
                    pick = Rnd() * PenWidth
                Loop Until pick <> 0 And pick < PenWidth / 4

                ttt(I) = tt(pick)
            Next angle
        Next radius
        I = 0

        If ColorSoftValue = 0 Then
            ColorSoftValue = 15
        End If

        ' HoldTrans keeps the softness before one-color oil sets ColorSoftValue to 0 below.
        HoldTrans = ColorSoftValue

        flip = True

        If OneColorOil = True Then
            ColorSoftValue = 0
        End If

    End Sub

End Class
