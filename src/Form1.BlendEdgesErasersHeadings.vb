' Adds Form1 handlers for a 3x3 smoothing pass over the CopyHold image, taper-flip toggling,
' square and path eraser modes, and owner-drawn menu headings. The eraser handlers share mode
' flags. The square eraser entries and the path eraser record which path mode was active in
' InPath1, InTwoColorPath or InMultiColorPath. The path eraser also saves the pen colour and width
' into ToneHoldColor, TPW and TPW1. mnuCeraserOFF_Click later reads both sets of values to restore
' the pen and re-enter the remembered path mode. The heading items are drawn and sized from the
' same bold 8-point text, and their measurements pass through the shared controlsSize field.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces a pixel with the average of its 3x3 neighbourhood only when all nine pixels have
    ''' nonzero alpha, so any pixel touching a fully transparent one keeps its colour. Reads and
    ''' writes go to separate bitmaps, so each average uses original colours rather than values
    ''' already smoothed earlier in the same pass.
    ''' </summary>
    Private Sub BlendImageEdges(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' With On Error Resume Next, a failing statement such as a GetPixel call outside the
        ' bitmap is skipped and execution continues on the next line.
        On Error Resume Next

        ShowCursor()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' A fresh copy of the current image is placed back into CopyHold, so the SetPixel calls
        ' below change what CopyHold shows. cfb is a second copy taken before any pixel changes,
        ' and every read comes from it.
        MyCopyHoldBitMap = New Bitmap(CopyHold.Image)
        CopyHold.Image = MyCopyHoldBitMap

        'Declare variables to hold bitmap data 
        Dim cfb As New Bitmap(CopyHold.Image)
        Dim fcw As Integer
        Dim fch As Integer
        'Get image dimensions 
        fcw = CopyHold.Image.Width - 3
        fch = CopyHold.Image.Height - 3

        'Declare color variable to store pixel data 
        Dim rcolor, gcolor, Bcolor As System.Drawing.Color
        ' Rows run from 1 to Height-3 and columns from 1 to Width-3, and neighbours sit at plus
        ' and minus one. For a width of 10, j runs 1..7 and reads reach x 0..8. The last two
        ' columns and rows are therefore never rewritten, and row 0 and column 0 serve only as
        ' neighbours.
        For I = 1 To CopyHold.Image.Height - 3
            j = 1
            Do While j <= CopyHold.Image.Width - 3
                ' The channel totals restart for every pixel. An early exit from the nested checks
                ' leaves the pixel untouched.
                GTR = 0
                GTG = 0
                GTB = 0
                ' Neighbours are visited column by column: the left column (j-1) top, middle and
                ' bottom, then the centre column, then the right column. Each If ends the chain at
                ' the first pixel whose alpha is 0.
                rcolor = cfb.GetPixel((j - 1), (I - 1))
                P1t = Int(rcolor.A)
                If P1t <> 0 Then  '// All Pixels On Current X Row Have Alpha
                    P1r = Int(rcolor.R)
                    GTR = GTR + P1r
                    P1g = Int(rcolor.G)
                    GTG = GTG + P1g
                    P1b = Int(rcolor.B)
                    GTB = GTB + P1b
                    gcolor = cfb.GetPixel((j - 1), (I - 0))
                    P2t = Int(gcolor.A)
                    If P2t <> 0 Then  '// All Pixels On Middle X Row Have Alpha
                        P2r = Int(gcolor.R)
                        GTR = GTR + P2r
                        P2g = Int(gcolor.G)
                        GTG = GTG + P2g
                        P2b = Int(gcolor.B)
                        GTB = GTB + P2b
                        Bcolor = cfb.GetPixel((j - 1), (I + 1))
                        P3t = Int(Bcolor.A)
                        If P3t <> 0 Then  '// All Pixels On Bottom X Row Have Alpha
                            P3r = Int(Bcolor.R)
                            GTR = GTR + P3r
                            P3g = Int(Bcolor.G)
                            GTG = GTG + P3g
                            P3b = Int(Bcolor.B)
                            GTB = GTB + P3b

                            rcolor = cfb.GetPixel(j, (I - 1))
                            P4t = Int(rcolor.A)
                            If P4t <> 0 Then
                                P4r = Int(rcolor.R)
                                GTR = GTR + P4r
                                P4g = Int(rcolor.G)
                                GTG = GTG + P4g
                                P4b = Int(rcolor.B)
                                GTB = GTB + P4b

                                gcolor = cfb.GetPixel(j, I)
                                P5t = Int(gcolor.A)
                                If P5t <> 0 Then
                                    P5r = Int(gcolor.R)
                                    GTR = GTR + P5r
                                    P5g = Int(gcolor.G)
                                    GTG = GTG + P5g
                                    P5b = Int(gcolor.B)
                                    GTB = GTB + P5b

                                    Bcolor = cfb.GetPixel(j, (I + 1))
                                    P6t = Int(Bcolor.A)
                                    If P6t <> 0 Then
                                        P6r = Int(Bcolor.R)
                                        GTR = GTR + P6r
                                        P6g = Int(Bcolor.G)
                                        GTG = GTG + P6g
                                        P6b = Int(Bcolor.B)
                                        GTB = GTB + P6b

                                        rcolor = cfb.GetPixel((j + 1), (I - 1))
                                        P7t = Int(rcolor.A)
                                        If P7t <> 0 Then ' // All Pixels On Current X Row Have Alpha
                                            P7r = Int(rcolor.R)
                                            GTR = GTR + P7r
                                            P7g = Int(rcolor.G)
                                            GTG = GTG + P7g
                                            P7b = Int(rcolor.B)
                                            GTB = GTB + P7b
                                            gcolor = cfb.GetPixel((j + 1), (I - 0))
                                            P8t = Int(gcolor.A)
                                            If P8t <> 0 Then '// All Pixels On Middle X Row Have Alpha
                                                P8r = Int(gcolor.R)
                                                GTR = GTR + P8r
                                                P8g = Int(gcolor.G)
                                                GTG = GTG + P8g
                                                P8b = Int(gcolor.B)
                                                GTB = GTB + P8b
                                                Bcolor = cfb.GetPixel((j + 1), (I + 1))
                                                P9t = Int(Bcolor.A)
                                                If P9t <> 0 Then '// All Pixels On Bottom X Row Have Alpha
                                                    P9r = Int(Bcolor.R)
                                                    GTR = GTR + P9r
                                                    P9g = Int(Bcolor.G)
                                                    GTG = GTG + P9g
                                                    P9b = Int(Bcolor.B)
                                                    GTB = GTB + P9b

                                                    ' Each channel is the nine-pixel sum divided by 9
                                                    ' and rounded by CInt. For example, red values
                                                    ' summing to 1000 give 111.11, which is stored as
                                                    ' 111. Sums range over 0..2295, so results stay
                                                    ' within 0..255 for FromArgb.
                                                    Rall = CInt(GTR / 9)
                                                    GTR = 0
                                                    rr = Rall
                                                    Gall = CInt(GTG / 9)
                                                    GTG = 0
                                                    gg = Gall
                                                    Ball = CInt(GTB / 9)
                                                    GTB = 0
                                                    bb = Ball
                                                    ' FromArgb with three arguments sets alpha to 255,
                                                    ' so every averaged pixel is written fully opaque
                                                    ' whatever the alpha of its neighbours.
                                                    MyCopyHoldBitMap.SetPixel((j), (I + 0), System.Drawing.Color.FromArgb(rr, gg, bb))
                                                End If 'End If P9t <> 0 
                                            End If 'End If P8t <> 0
                                        End If 'End If P7t <> 0
                                    End If 'End If P6t <> 0
                                End If 'End If P5t <> 0
                            End If 'End If  P4t <> 0
                        End If 'End If P3t <> 0
                    End If 'End If P2t <> 0
                End If 'End If P1t <> 0
                j = j + 1
            Loop ' J Is The X Direction Loop//Next J I = Current Row I
            ' Progress is updated every fifth row as Int(100*I/(Height-2)). For a height of 102,
            ' row 50 shows 50%, and the last row, 99, shows 99%.
            If I Mod 5 = 0 Then
                labPleaseWait.Text = Int((100 * I) / (CopyHold.Image.Height - 2)).ToString & "%"
                labPleaseWait.Refresh()
            End If
        Next  ' I Is The Y Direction Loop
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' The label is moved to x 100 at the vertical middle of the image before the finished
        ' message is shown.
        labPleaseWait.Location = New Point(100, (CopyHold.Image.Height / 2))
        labPleaseWait.Text = "Image Is Ready! Use an 'Edit-2 Move Image' or MouseDown and Move Cursor To Show."
        labPleaseWait.Visible = True
        ' cfb served only as the read source and is released once the pass ends.
        cfb.Dispose()
        picDrawOn.Refresh()
        labPleaseWait.Refresh()
    End Sub
    ''' <summary>
    ''' Toggles TaperFlip, and TaperBlendOneWay forces it back to False. When both TaperFlip and
    ''' TaperBlend2 end up on, it builds opaque copies of TempTaperColor and PenColor and switches
    ''' blending from current to previous. Cnt100 is set to 3 only when TaperFlip finishes False.
    ''' </summary>
    Private Sub DoTaperFlips()

        On Error Resume Next
        'the taperflip menu handles things well until you tell a path something it cant do - eg. go from CPP to current
        ' that is why the taper flip is done here instead of in that sub ??

        If TaperFlip Then
            TaperFlip = False
        Else
            TaperFlip = True
        End If

        ' While TaperBlendOneWay is set, every call leaves TaperFlip False and falls through to
        ' Cnt100 = 3.
        If TaperBlendOneWay Then TaperFlip = False

        If (TaperFlip And TaperBlend2) Then
            '////   Both Taper Flip and TaperBlendMiddle Are Turned On, Some Curves Have Alpha, 1/2 Have Not Alpha Value
            ColorSoftValue = 255
            ' FromArgb(alpha, baseColor) keeps the RGB of the base colour and replaces its alpha
            ' with 255.
            pencolortemp = System.Drawing.Color.FromArgb(ColorSoftValue, TempTaperColor)
            prevcolortemp = System.Drawing.Color.FromArgb(ColorSoftValue, PenColor)
            ColorSoftValue = 255
            '///////////// CPP Broken Here////////////////////////////////////////////////////
            If BlendToCurrent Then
                BlendToPrevious = True
                BlendToCurrent = False
            End If
            If TaperBlend2 And Not TaperFlip Then
                BlendToPrevious = False
                BlendToCurrent = True
            End If
        End If
        If TaperFlip = True Then Exit Sub
        Cnt100 = 3
    End Sub

    ''' <summary>
    ''' Shows the colour-controls form and marks it with SeeForm22 while clearing SeeForm29 and
    ''' SeeForm30 and hiding the saturation and black-and-white forms. CopyHold and picHold are then
    ''' given the drawing surface's current image, so the controls start from what is on screen.
    ''' </summary>
    Private Sub mnuEditColorControls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditColorControls.Click
        If frmBWcontrols Is Nothing Then
            Dim frmBWc3 As New Form22()
        End If
        frmBWcontrols.Activate()
        frmBWcontrols.Visible = True
        SeeForm22 = True
        SeeForm29 = False
        SeeForm30 = False
        frmSaturation.Visible = False
        frmBW.Visible = False
        mnuEditColorControls.Checked = True
        mnuEditColorControls.DefaultItem = True
        CopyHold.Image = picDrawOn.Image
        CopyHold.Refresh()
        picHold.Image = picDrawOn.Image
        picHold.Refresh()
    End Sub
    ''' <summary>
    ''' The three tapered-blend CPP handlers share setup through commonBlendToPrevious, turn on
    ''' TaperBlend and TaperBlend2, and restore the pen width from LFTW and LFTI. They differ only
    ''' in BlendSpeed (6 slow, 3 medium, 0 fast) and in the LastFunction code (30, 31, 32) stored
    ''' with LastMenu 2.
    ''' </summary>
    Private Sub mnuDrawTaperCPPslow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        commonBlendToPrevious()

        TaperBlend = True
        TaperBlend2 = True
        BlendSpeed = 6
        PenWidth = LFTW
        CurrentWidthIndex = CInt(LFTI)
        WidthMsg = "  Width = " & LFTW
        mnuDrawTaperedLines.DefaultItem = True
        mnuThingsTaperedBlend.DefaultItem = True
        LastMenu = 2 : LastFunction = 30
    End Sub
    ''' <summary>
    ''' Medium variant: BlendSpeed 3, LastFunction 31.
    ''' </summary>
    Private Sub mnuDrawTaperCPPmedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        commonBlendToPrevious()

        TaperBlend = True
        TaperBlend2 = True
        BlendSpeed = 3

        PenWidth = LFTW
        CurrentWidthIndex = CInt(LFTI)
        WidthMsg = "  Width = " & LFTW

        mnuDrawTaperedLines.DefaultItem = True
        mnuThingsTaperedBlend.DefaultItem = True
        LastMenu = 2 : LastFunction = 31
    End Sub
    ''' <summary>
    ''' Fast variant: BlendSpeed 0, LastFunction 32.
    ''' </summary>
    Private Sub mnuDrawTaperCPPfast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        commonBlendToPrevious()

        TaperBlend = True
        TaperBlend2 = True

        BlendSpeed = 0
        PenWidth = LFTW
        CurrentWidthIndex = CInt(LFTI)
        WidthMsg = "  Width = " & LFTW

        mnuDrawTaperedLines.DefaultItem = True
        mnuThingsTaperedBlend.DefaultItem = True
        LastMenu = 2 : LastFunction = 32
    End Sub

    ''' <summary>
    ''' The path eraser menu item runs the same handler as the drawing-menu path eraser.
    ''' </summary>
    Private Sub mnuCpathEraser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCpathEraser.Click
        mnuDrawingEraserPath_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Active path modes are remembered in the In* flags before the eraser handler clears the My*
    ''' path flags. mnuCeraserOFF_Click reads the In* flags to re-enter those modes.
    ''' </summary>
    Private Sub mnuSquareEraserLarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSquareEraserLarge.Click
        If MyPath1 Then InPath1 = True
        If MyTwoColorPath Then InTwoColorPath = True
        If MyMultiColorPath Then InMultiColorPath = True
        mnuDrawEraserLarge_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The medium square eraser remembers path modes the same way as the large one.
    ''' </summary>
    Private Sub mnuSquareEraserMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSquareEraserMedium.Click
        If MyPath1 Then InPath1 = True
        If MyTwoColorPath Then InTwoColorPath = True
        If MyMultiColorPath Then InMultiColorPath = True
        mnuDrawEraserMedium_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The small square eraser remembers path modes the same way as the large one.
    ''' </summary>
    Private Sub mnuSquareEraserSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSquareEraserSmall.Click
        If MyPath1 Then InPath1 = True
        If MyTwoColorPath Then InTwoColorPath = True
        If MyMultiColorPath Then InMultiColorPath = True

        mnuDrawEraserSmall_Click(sender, e)
    End Sub
    ''' <summary>
    ''' If the path eraser is active, this first restores the pen colour, width, width index and
    ''' width message saved by mnuDrawingEraserPath_Click and clears the path eraser state. It then
    ''' leaves MyEraser True, turns off all path modes and sets only the small size flag.
    ''' </summary>
    Private Sub mnuDrawEraserSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If PathEraser Then
            PenColor = ToneHoldColor
            PenWidth = TPW
            CurrentWidthIndex = TPW1
            WidthMsg = "  Width = " & TPW
            MyEraser = False
            PathEraser = False
            MyOneColorPath = False
            mnuDrawPath.Checked = False
        End If
        MyEraser = True

        MyPath = False
        MyPath1 = False
        MyPath2 = False
        MyPath99 = False
        MyMultiColorPath = False
        MyTwoColorPath = False
        SmallEraser = True
        MediumEraser = False
        LargeEraser = False
        picDrawOn.Refresh()
    End Sub

    ''' <summary>
    ''' Same as the small eraser handler, except that only MediumEraser ends True.
    ''' </summary>
    Private Sub mnuDrawEraserMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If PathEraser Then
            PenColor = ToneHoldColor
            PenWidth = TPW
            CurrentWidthIndex = TPW1
            WidthMsg = "  Width = " & TPW
            MyEraser = False
            PathEraser = False
            MyOneColorPath = False
            mnuDrawPath.Checked = False
        End If
        MyEraser = True

        MyPath = False
        MyPath1 = False
        MyPath2 = False
        MyPath99 = False
        MyMultiColorPath = False
        MyTwoColorPath = False
        SmallEraser = False
        MediumEraser = True
        LargeEraser = False
        picDrawOn.Refresh()
    End Sub

    ''' <summary>
    ''' Same as the small eraser handler, except that only LargeEraser ends True.
    ''' </summary>
    Private Sub mnuDrawEraserLarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If PathEraser Then
            PenColor = ToneHoldColor
            PenWidth = TPW
            CurrentWidthIndex = TPW1
            WidthMsg = "  Width = " & TPW
            MyEraser = False
            PathEraser = False
            MyOneColorPath = False
            mnuDrawPath.Checked = False
        End If
        MyEraser = True

        MyPath = False
        MyPath1 = False
        MyPath2 = False
        MyPath99 = False
        MyMultiColorPath = False
        MyTwoColorPath = False
        SmallEraser = False
        MediumEraser = False
        LargeEraser = True
        picDrawOn.Refresh()
    End Sub

    ''' <summary>
    ''' When a simple curve is fully set up, this finishes the curve, resets its point count,
    ''' resumes filling and returns without touching the eraser flags. Otherwise it restores any
    ''' path-eraser pen settings, clears all eraser flags and shows the default cursor before
    ''' re-entering remembered path modes.
    ''' </summary>
    Private Sub mnuCeraserOFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCeraserOFF.Click
        If SimpleCurve And AllSetSimple Then
            FinishSimpleCurve("ozo", EZE)
            NumberOfPointsSimple = 0
            mnuFillResume_Click(sender, e)
            Exit Sub
        End If
        ' Same pen restore as the size handlers, but it also clears every path mode flag.
        If PathEraser Then

            PenColor = ToneHoldColor
            PenWidth = TPW
            CurrentWidthIndex = TPW1
            WidthMsg = "  Width = " & TPW
            MyEraser = False
            PathEraser = False
            MyOneColorPath = False
            mnuDrawPath.Checked = False
            MyPath = False
            MyPath1 = False
            MyPath2 = False
            MyPath99 = False
            MyMultiColorPath = False
            MyTwoColorPath = False
        End If
        MyEraser = False
        SmallEraser = False
        MediumEraser = False
        LargeEraser = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ShowCursor()
        picDrawOn.Refresh()
        ' Each In* flag is cleared before its mode handler runs. If several are set, the modes are
        ' re-entered in this order: one-colour path, two-colour, multi-colour.
        If InPath1 Then
            InPath1 = False
            mnuDrawPath_Click(sender, e)
        End If
        If InTwoColorPath Then
            InTwoColorPath = False
            mnuDrawTwoColor_Click(sender, e)
        End If
        If InMultiColorPath Then
            InMultiColorPath = False
            mnuDrawMultiColorPath_Click(sender, e)
        End If

    End Sub
    ''' <summary>
    ''' Remembers active path modes, then turns off all path and square-eraser modes. It saves the
    ''' pen colour and width and switches the pen to ScreenColor, so the path that is drawn paints
    ''' with the screen colour. It then enters path drawing.
    ''' </summary>
    Private Sub mnuDrawingEraserPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MyPath1 Then InPath1 = True
        If MyTwoColorPath Then InTwoColorPath = True
        If MyMultiColorPath Then InMultiColorPath = True
        MyPath = False
        MyPath1 = False
        MyPath2 = False
        MyPath99 = False
        MyMultiColorPath = False
        MyTwoColorPath = False
        SmallEraser = False
        MediumEraser = False
        LargeEraser = False
        ' FromPathErase makes mnuDrawPath_Click skip its TurnOff and MyPath1 setup, and that
        ' handler clears the flag again.
        FromPathErase = True
        MyEraser = False
        ' ToneHoldColor, TPW and TPW1 hold the pen settings that the eraser-size and eraser-off
        ' handlers restore while PathEraser is True.
        ToneHoldColor = PenColor
        PenColor = ScreenColor
        TPW = PenWidth
        TPW1 = CurrentWidthIndex
        picDrawOn.Refresh()
        ' PathEraser is set before delegating, so the later eraser handlers know the pen settings
        ' need restoring.
        PathEraser = True
        mnuDrawPath_Click(sender, e)
    End Sub

    ''' <summary>
    ''' When called directly and FreeCopyCut is off, this records LastFunction 34, sets F271, calls
    ''' TurnOff and sets MyPath1. When reached from the path eraser, those steps are skipped. Either
    ''' way it ends in one-colour path mode with a 1-pixel pen.
    ''' </summary>
    Private Sub mnuDrawPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawPath.Click
        If Not FromPathErase And Not FreeCopyCut Then
            LastMenu = 2 : LastFunction = 34
            F271 = True
            TurnOff()
            MyPath1 = True
        End If
        mnuDrawPath.Checked = True
        LastDrawPath = 1
        mnuDrawPath.DefaultItem = True
        ' FromPathErase acts only once and is cleared here, so the next direct call takes the full
        ' setup.
        FromPathErase = False
        MyOneColorPath = True
        MyPath = True
        CurrentWidthIndex = 0
        PenWidth = 1
        WidthMsg = "  Width = 1"
        ' Winding fill mode makes MyTracePath fill every enclosed region, including overlaps of a
        ' self-crossing outline, instead of alternating between filled and empty areas.
        MyTracePath.FillMode = Drawing2D.FillMode.Winding
    End Sub

    ''' <summary>
    ''' Fills the item bounds with light yellow and draws the heading text in bold red 8-point
    ''' inside those bounds.
    ''' </summary>
    Private Sub mnuBasicDrawHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuBasicDrawHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("     **  LINE   DRAWING  **", 8, System.Drawing.FontStyle.Bold)
        Dim RectF As RectangleF
        RectF = New RectangleF(e.Bounds.X, _
           e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(System.Drawing.Brushes.LightYellow, RectF)
        e.Graphics.DrawString("     **  LINE   DRAWING  **", myFont, System.Drawing.Brushes.Red, RectF)
        myFont.Dispose()

    End Sub

    ''' <summary>
    ''' Measures the same text with the same font, so the item is sized to fit what DrawItem draws.
    ''' CInt rounds the float width and height to whole pixels.
    ''' </summary>
    Private Sub mnuBasicDrawHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuBasicDrawHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("     **  LINE   DRAWING  **", 8, System.Drawing.FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("     **  LINE   DRAWING  **", myFont)
        myFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' The blending heading is drawn in the same yellow and red style as the line-drawing heading.
    ''' </summary>
    Private Sub mnuBlendingHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuBlendingHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("*** Blend 2 Colors By Speed ***", 8, System.Drawing.FontStyle.Bold)
        Dim RectF As RectangleF
        RectF = New RectangleF(e.Bounds.X, _
           e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(System.Drawing.Brushes.LightYellow, RectF)
        e.Graphics.DrawString("*** Blend 2 Colors By Speed ***", myFont, System.Drawing.Brushes.Red, RectF)
    End Sub
    ''' <summary>
    ''' Sizes the blending heading item from its own text, storing the measurement in controlsSize
    ''' first.
    ''' </summary>
    Private Sub mnuBlendingHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuBlendingHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("*** Blend 2 Colors By Speed ***", 8, System.Drawing.FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** Blend 2 Colors By Speed ***", myFont)
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub
    ''' <summary>
    ''' The path heading is drawn in the same yellow and red style.
    ''' </summary>
    Private Sub mnuPathHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuPathHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  DRAW and COLORFILL  ***", 8, System.Drawing.FontStyle.Bold)
        Dim RectF As RectangleF
        RectF = New RectangleF(e.Bounds.X, _
           e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(System.Drawing.Brushes.LightYellow, RectF)
        e.Graphics.DrawString("***  DRAW and COLORFILL  ***", myFont, System.Drawing.Brushes.Red, RectF)
    End Sub
    ''' <summary>
    ''' Sizes the path heading item from its measured text.
    ''' </summary>
    Private Sub mnuPathHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuPathHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  DRAW and COLORFILL  ***", 8, System.Drawing.FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***  DRAW and COLORFILL  ***", myFont)
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' The colour-scheme heading is drawn in the same style.
    ''' </summary>
    Private Sub mnuOptColorHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuOptColorHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("* Pick Color Scheme Below *", 8, System.Drawing.FontStyle.Bold)
        Dim RectF As RectangleF
        RectF = New RectangleF(e.Bounds.X, _
           e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(System.Drawing.Brushes.LightYellow, RectF)
        e.Graphics.DrawString("* Pick Color Scheme Below *", myFont, System.Drawing.Brushes.Red, RectF)
    End Sub
    ''' <summary>
    ''' Sizes the colour-scheme heading from its measured text.
    ''' </summary>
    Private Sub mnuOptColorHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuOptColorHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("* Pick Color Scheme Below *", 8, System.Drawing.FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("* Pick Color Scheme Below *", myFont)
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub
    ''' <summary>
    ''' The second colour heading line is drawn in the same style.
    ''' </summary>
    Private Sub mnuOptColorHeading2_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuOptColorHeading2.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("To OverRide Selected Colors", 8, System.Drawing.FontStyle.Bold)
        Dim RectF As RectangleF
        RectF = New RectangleF(e.Bounds.X, _
           e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(System.Drawing.Brushes.LightYellow, RectF)
        e.Graphics.DrawString("To OverRide Selected Colors", myFont, System.Drawing.Brushes.Red, RectF)
    End Sub
    ''' <summary>
    ''' Sizes the second colour heading from its measured text.
    ''' </summary>
    Private Sub mnuOptColorHeading2_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuOptColorHeading2.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("To OverRide Selected Colors", 8, System.Drawing.FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("To OverRide Selected Colors", myFont)
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub
    ''' <summary>
    ''' Sizes the options-form menu item to fit its bold 8-point label text.
    ''' </summary>
    Private Sub mnuOptionsForm_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuOptionsForm.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("+ GLOBAL OPTIONS FORM +", 8, System.Drawing.FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("+ GLOBAL OPTIONS FORM +", myFont)
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub
End Class
