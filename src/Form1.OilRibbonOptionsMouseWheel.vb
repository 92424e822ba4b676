' Oil and ribbon brush strokes, owner-drawn menu headings, option menu toggles, mouse-wheel
' transparency and a replay of the last edit command, all as members of the form that share its
' fields. MD_RibbonWrite builds the colour tables the strokes use: tt holds darkened variants of
' the pen colour, ttt holds one random tt entry per radius and angle grid point, and it also
' stores HoldTrans and sets flip. MM_Oil and MM_OilStealColor walk the same grid and draw short
' jittered segments on G, coloured from ttt, then refresh picDrawOn. MU_Oil and MU_OilStealColor
' restore a default ColorSoftValue when it has reached zero. The wheel handler steps that same
' ColorSoftValue up or down.
Imports System
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Drawing.Text
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Media
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.ControlChars
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    'Declarations

    'Arrays


    Private Sub MM_OilStealColor()

        ' Everything is guarded by MyOil, and On Error Resume Next makes any runtime error inside,
        ' from a draw call or an array index, continue at the next statement instead of ending the
        ' stroke.
        If MyOil = True Then
            On Error Resume Next

            ' With AutoClick on, nothing is drawn while the pointer is still exactly at the point
            ' stored in Xdown and Ydown.
            If AutoClick = True And Xdown = xx And Ydown = yy Then
            Else

                Cursor.Current = System.Windows.Forms.Cursors.UpArrow
                ' For OneColorOil the counter L raises ColorSoftValue by one on every tenth call
                ' while it is below HoldTrans; L wraps to 0 at 1000.
                If OneColorOil = True Then
                    L = L + 1
                    If L Mod 10 = 0 Then
                        If ColorSoftValue < HoldTrans Then ColorSoftValue = ColorSoftValue + 1
                        If L >= 1000 Then L = 0
                    End If
                End If

                ' MyOil2 strokes are antialiased and the others use no smoothing; the end of the
                ' method restores antialiasing only when LineSmoothing is set.
                If MyOil2 = True Then G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias Else G.SmoothingMode = Drawing2D.SmoothingMode.None
                ShowCursor()
                ' The current width index, width, both colours and transparency are copied into
                ' the LDO fields before anything is drawn.
                LDOI = CurrentWidthIndex
                LDOW = PenWidth
                LDOCC = PenColor
                LDOPC = PrevColor
                LDOT = ColorSoftValue
                ' flip is set by MD_RibbonWrite; while it holds, the first 15 moves keep the
                ' current ColorSoftValue, after which flip is cleared and every later call puts
                ' ColorSoftValue back to HoldTrans.
                If MouseMoves < 15 And flip = True Then
                    MouseMoves = MouseMoves + 1
                Else
                    flip = False
                    ColorSoftValue = HoldTrans
                End If

                ' Opaque brushes for the two colours, used only for the MyOil2 dots and disposed
                ' after the loops.
                Dim BrushColor1 As New SolidBrush(Color.FromArgb(255, PenColor))
                Dim BrushColor2 As New SolidBrush(Color.FromArgb(255, PrevColor))

                ThisPoint = 0
                Dim Prcnt As Integer
                Dim xOffSet As Integer
                Dim yOffSet As Integer
                Dim k As Integer
                Dim RadFrom As Integer
                Dim RadTo As Integer
                Dim jCount As Integer

                Dim angle As Integer
                Dim angNum As Integer
                Dim RadNum As Integer
                Dim cx As Integer
                Dim cy As Integer

                Dim cx1 As Integer
                Dim cy1 As Integer
                Dim cx2 As Integer
                Dim cy2 As Integer
                ' Radii run from PenWidth/radFromDiv to PenWidth/radToDiv in steps of RadiusPoints
                ' and angles from angleFrom to angleTo in steps of AnglePoints; assigning the
                ' quotients to Integer rounds them, and jCount of 1 gives one point per radius and
                ' angle pair.
                Prcnt = PenWidth / (radToDiv)
                jCount = 1
                RadFrom = PenWidth / (radFromDiv)
                RadTo = PenWidth / (radToDiv)
                For RadNum = RadFrom To RadTo Step RadiusPoints
                    For angNum = angleFrom To angleTo Step AnglePoints
                        For j = 1 To jCount
                            ' xc is a random fraction of the radius projected on x; Cos and Sin
                            ' take angNum as radians.
                            xc = Rnd() * (RadNum * Cos(angNum))
                            yOffSet = 0
                            ' Up to ten tries for a yc whose yy+yc lies between Abs(yy-PenWidth/3)
                            ' and Abs(yy+PenWidth/3); when yy is at least PenWidth/3 this means
                            ' |yc| < PenWidth/3. Example: PenWidth 30 and yy 100 need 90 < 100+yc
                            ' < 110, so yc lies between -10 and 10. If all ten miss, the last yc
                            ' is kept and xc1 keeps its earlier value.
                            Do
                                yOffSet = yOffSet + 1
                                If yOffSet > 10 Then Exit Do
                                yc = Rnd() * (RadNum * Sin(angNum))
                                If yy + yc > Abs(yy - PenWidth / 3) Then
                                    If yy + yc < Abs(yy + PenWidth / 3) Then
                                        xc1 = Rnd() * (RadNum * Cos(angNum))
                                        Exit Do
                                    End If
                                End If
                            Loop
                            ' The same band test for yc1; a hit picks xc2 from half the radius for
                            ' the MyOil2 dots.
                            k = 0
                            Do
                                k = k + 1
                                If k > 10 Then Exit Do
                                yc1 = Rnd() * (RadNum * Sin(angNum))
                                If yy + yc1 > Abs(yy - PenWidth / 3) Then
                                    If yy + yc1 < Abs(yy + PenWidth / 3) Then
                                        xc2 = Rnd() * ((RadNum / 2) * Cos(angNum))
                                        Exit Do
                                    End If
                                End If
                            Loop
                            ' The same band test for the half-radius dot offset yc2; this loop
                            ' also decides whether the point is skipped.
                            cy = 0
                            Do
                                cy = cy + 1
                                If cy > 10 Then Exit Do
                                yc2 = Rnd() * ((RadNum / 2) * Sin(angNum))
                                If yy + yc2 > Abs(yy - PenWidth / 3) Then
                                    If yy + yc2 < Abs(yy + PenWidth / 3) Then

                                        I = I + 1
                                        If I > 8 Then
                                            I = 0
                                        ElseIf Abs(xc) < PenWidth / 10 Then
                                            GoTo jumpHere
                                        End If
                                        ' For MyOil1, flipoil alternates on accepted points, and
                                        ' on every other one an offset with |xc| < 3 is skipped as
                                        ' well.
                                        If flipoil = False And MyOil1 = True Then
                                            flipoil = True
                                            If Abs(xc) < 3 Then GoTo jumpHere
                                        Else : flipoil = False
                                        End If
                                        Exit Do
                                    End If
                                End If
                            Loop

                            ' MouseMoves stops rising at 16, one above the 15 that the flip check
                            ' compares it with.
                            If MouseMoves < 16 Then MouseMoves = MouseMoves + 1

                            I = I + 1
                            ThisPoint = ThisPoint + 1
                            P.Color = ttt(I)
                            P.Width = PointWidth
                            ' For pens wider than 20, a point with |yc| < 5 is drawn only while
                            ' MiddleFlip is False, and every drawn point toggles MiddleFlip, so
                            ' the centre stripe gets fewer lines than the edges.
                            If PenWidth > 20 And Abs(yc) < 5 And MiddleFlip = True Then
                            Else
                                If MiddleFlip = True Then
                                    MiddleFlip = False
                                Else
                                    MiddleFlip = True
                                End If

                                ' Each segment joins the same offset from (xx, yy) and from (xpos,
                                ' ypos); the +1 on the end x keeps it from being zero length when
                                ' the two points coincide. The lines one pixel above and below
                                ' thicken the strand, and MyOil1 drops the second offset line and
                                ' the lower line.
                                G.DrawLine(P, xx + xc, yy + yc, xpos + xc + 1, ypos + yc)
                                If MyOil1 = False Then G.DrawLine(P, xx + xc1, yy + yc1, xpos + xc1 + 1, ypos + yc1)
                                G.DrawLine(P, xx + xc, yy + yc - 1, xpos + xc + 1, ypos + yc - 1)
                                If MyOil1 = False Then G.DrawLine(P, xx + xc, yy + yc + 1, xpos + xc + 1, ypos + yc + 1)
                            End If
                            ' MyOil2 adds two 2 by 1 dots, one in the pen colour and one in
                            ' PrevColor two pixels higher.
                            If MyOil2 = True Then G.FillEllipse(BrushColor1, xx + xc2, yy + yc2, 2, 1)
                            If MyOil2 = True Then G.FillEllipse(BrushColor2, xx + xc2, yy + yc2 - 2, 2, 1)
jumpHere:
                        Next
                    Next
                Next

                I = 0
                BrushColor1.Dispose()
                BrushColor2.Dispose()

                ' OneColorOil then lays 35 passes of four mirrored 2-pixel lines, with offsets up
                ' to PenWidth/4 in each quadrant, in StartOilColor. TempTrans drops by one at
                ' passes 10, 20 and 30 and never below 1, and nothing here raises it again, so 20
                ' becomes 17 after one call and later calls get fainter. PrevColor ends up with
                ' the last TempTrans as alpha.
                If OneColorOil = True Then
                    PrevColor = Color.FromArgb(250, StartOilColor)
                    StealColorCnt = 1
                    Do
                        If StealColorCnt Mod 10 = 0 Then
                            TempTrans = TempTrans - 1
                            If TempTrans < 1 Then TempTrans = 1
                        End If
                        xc = Rnd() * PenWidth / 4
                        yc = Rnd() * PenWidth / 4
                        P.Width = 2
                        P.Color = Color.FromArgb(TempTrans, StartOilColor)
                        PrevColor = Color.FromArgb(TempTrans, StartOilColor)
                        G.DrawLine(P, xx + xc, yy - yc, xpos + xc + 1, ypos - yc)
                        G.DrawLine(P, xx + xc, yy + yc, xpos + xc + 1, ypos + yc)
                        G.DrawLine(P, xx - xc, yy - yc, xpos - xc + 1, ypos - yc)
                        G.DrawLine(P, xx - xc, yy + yc, xpos - xc + 1, ypos + yc)

                        StealColorCnt = StealColorCnt + 1
                    Loop Until StealColorCnt > 35

                End If

                ' Repaints picDrawOn so the strokes drawn on G become visible.
                picDrawOn.Refresh()

                If LineSmoothing = True Then G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            End If
        End If


    End Sub

    Private Sub MU_OilStealColor()

        If MyOil = True Then
            On Error Resume Next
            ' A ColorSoftValue of 0 is replaced by 39, or by 50, 60 or 70 for MyOil1, MyOil2 or
            ' MyOil3; later checks win, so MyOil2 and MyOil3 both set give 70.
            If ColorSoftValue = 0 Then
                ColorSoftValue = 39
                If MyOil1 = True Then ColorSoftValue = 50
                If MyOil2 = True Then ColorSoftValue = 60
                If MyOil3 = True Then ColorSoftValue = 70
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the tables for a ribbon or oil stroke: tt(1) to tt(PenWidth) get randomly darkened
    ''' copies of the base colour with ColorSoftValue as alpha, and ttt gets one random low tt entry
    ''' for each grid point.
    ''' </summary>
    Private Sub MD_RibbonWrite()

        If MyRibbon = True Or MyOil = True Then
            On Error Resume Next
            ' Entries of tt that the loop below does not overwrite keep a faint alpha-25 pen
            ' colour.
            ToneHoldColor = PenColor

            For I = 0 To 599
                tt(I) = Color.FromArgb(25, PenColor)
            Next


            ' PenWidth is raised to at least 6 and stays changed; this guarantees that index 1
            ' passes the kkk search below (1 < 6/4 = 1.5), while at PenWidth 4 or less no index
            ' would pass and that loop would not end.
            If PenWidth < 6 Then PenWidth = 6
            For I = 1 To PenWidth

                ' TwoColorOil alternates PenColor and PrevColor from entry to entry using flip;
                ' ribbon and OneColorOil use the pen colour, and an oil mode with neither flag
                ' keeps whatever rr, gg and bb already held.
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
                If MyRibbon = True Or (MyOil = True And OneColorOil = True) Then
                    rr = PenColor.R
                    gg = PenColor.G
                    bb = PenColor.B
                End If

                Rbig = False
                Gbig = False
                Bbig = False
                ' The leading channel is red if rr > gg, otherwise green, and blue takes over when
                ' it beats red or beats green while red leads. Near-black input, all channels
                ' under 30, becomes a grey of 32 after red or green has been chosen.
                If rr > gg Then Rbig = True Else Gbig = True
                If rr < 30 And gg < 30 And bb < 30 Then
                    rr = 32
                    gg = 32
                    bb = 32
                End If
                If Rbig = True Then
                    If bb > rr Then
                        Bbig = True
                        Rbig = False
                    Else
                        If bb > gg Then
                            Bbig = True
                            Gbig = False
                        End If
                    End If
                End If

                Dim k As Integer

                ' Randomize reseeds from the timer for each entry, and k ranges over 0 to 25.
                Randomize()
                k = Int(26 * Rnd())

                ' Each set flag subtracts k from every channel above k, so no channel goes
                ' negative; when Rbig and Bbig are both left set the subtraction runs twice.
                ' Example: (200, 50, 100) sets Rbig, then Bbig since 100 > 50, and k = 10 gives
                ' (180, 30, 80).
                If Rbig = True Then
                    If rr > k Then rr = rr - k
                    If gg > k Then gg = gg - k
                    If bb > k Then bb = bb - k
                End If
                If Gbig = True Then

                    If rr > k Then rr = rr - k
                    If gg > k Then gg = gg - k
                    If bb > k Then bb = bb - k
                End If
                If Bbig = True Then
                    If rr > k Then rr = rr - k
                    If gg > k Then gg = gg - k
                    If bb > k Then bb = bb - k
                End If

                ' A zero transparency becomes 15, so every tt entry has a visible alpha.
                If ColorSoftValue = 0 Then ColorSoftValue = 15
                tt(I) = Color.FromArgb(ColorSoftValue, rr, gg, bb)
            Next
            ' ttt is reset to alpha-25 pen colour, and I, MouseMoves and TotPoints restart for the
            ' new stroke.
            For I = 0 To 4999
                ttt(I) = Color.FromArgb(25, PenColor)
            Next
            I = 0
            MouseMoves = 1
            TotPoints = 0
            Dim numm As Integer
            Dim RadStart As Integer
            Dim radd As Integer
            Dim kk As Integer
            Dim kkk As Integer

            ' This is the same radius and angle grid the drawing routines walk, so ttt(I) holds
            ' one colour per grid point and TotPoints counts them.
            RadStart = PenWidth / (radFromDiv)
            numm = PenWidth / (radToDiv)

            For radd = RadStart To numm Step RadiusPoints

                For kk = angleFrom To angleTo Step AnglePoints
                    I = I + 1
                    TotPoints = TotPoints + 1
                    ' kkk is drawn until 1 <= kkk < PenWidth/4, picking from the first quarter of
                    ' tt; PenWidth 20 allows 1 to 4.
                    Do
                        Randomize()
                        kkk = Rnd() * PenWidth
                    Loop Until kkk <> 0 And kkk < (PenWidth / 4)
                    ttt(I) = tt(kkk)
                Next
            Next

            I = 0
            If ColorSoftValue = 0 Then ColorSoftValue = 15
            ' HoldTrans keeps this stroke's transparency for the drawing routines to return to,
            ' and flip = True starts their 15-move count.
            HoldTrans = ColorSoftValue

            flip = True

        End If

    End Sub

    ''' <summary>
    ''' Draws the same jittered oil strands as MM_OilStealColor, without the L ramp of
    ''' ColorSoftValue and without the closing StartOilColor pass.
    ''' </summary>
    Private Sub MM_Oil()

        If MyOil = True Then
            On Error Resume Next

            If AutoClick = True And Xdown = xx And Ydown = yy Then
            Else

                Cursor.Current = System.Windows.Forms.Cursors.UpArrow
                If MyOil2 = True Then G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias Else G.SmoothingMode = Drawing2D.SmoothingMode.None
                ShowCursor()
                LDOI = CurrentWidthIndex
                LDOW = PenWidth
                LDOCC = PenColor
                LDOPC = PrevColor
                LDOT = ColorSoftValue
                If MouseMoves < 15 And flip = True Then
                    MouseMoves = MouseMoves + 1
                Else
                    flip = False
                    ColorSoftValue = HoldTrans
                End If

                Dim BrushColor1 As New SolidBrush(Color.FromArgb(255, PenColor))
                Dim BrushColor2 As New SolidBrush(Color.FromArgb(255, PrevColor))

                ThisPoint = 0
                Dim Prcnt As Integer
                Dim xOffSet As Integer
                Dim yOffSet As Integer
                Dim k As Integer
                Dim RadFrom As Integer
                Dim RadTo As Integer
                Dim jCount As Integer

                Dim angle As Integer
                Dim angNum As Integer
                Dim RadNum As Integer
                Dim cx As Integer
                Dim cy As Integer

                Dim cx1 As Integer
                Dim cy1 As Integer
                Dim cx2 As Integer
                Dim cy2 As Integer
                Prcnt = PenWidth / (radToDiv)
                jCount = 1
                RadFrom = PenWidth / (radFromDiv)
                RadTo = PenWidth / (radToDiv)
                For RadNum = RadFrom To RadTo Step RadiusPoints
                    For angNum = angleFrom To angleTo Step AnglePoints
                        For j = 1 To jCount
                            xc = Rnd() * (RadNum * Cos(angNum))
                            yOffSet = 0
                            Do
                                yOffSet = yOffSet + 1
                                If yOffSet > 10 Then Exit Do
                                yc = Rnd() * (RadNum * Sin(angNum))
                                If yy + yc > Abs(yy - PenWidth / 3) Then
                                    If yy + yc < Abs(yy + PenWidth / 3) Then
                                        xc1 = Rnd() * (RadNum * Cos(angNum))
                                        Exit Do
                                    End If
                                End If
                            Loop
                            k = 0
                            Do
                                k = k + 1
                                If k > 10 Then Exit Do
                                yc1 = Rnd() * (RadNum * Sin(angNum))
                                If yy + yc1 > Abs(yy - PenWidth / 3) Then
                                    If yy + yc1 < Abs(yy + PenWidth / 3) Then
                                        xc2 = Rnd() * ((RadNum / 2) * Cos(angNum))
                                        Exit Do
                                    End If
                                End If
                            Loop
                            cy = 0
                            Do
                                cy = cy + 1
                                If cy > 10 Then Exit Do
                                yc2 = Rnd() * ((RadNum / 2) * Sin(angNum))
                                If yy + yc2 > Abs(yy - PenWidth / 3) Then
                                    If yy + yc2 < Abs(yy + PenWidth / 3) Then

                                        I = I + 1
                                        If I > 8 Then
                                            I = 0
                                        ElseIf Abs(xc) < PenWidth / 10 Then
                                            GoTo jumpHere
                                        End If
                                        If flipoil = False And MyOil1 = True Then
                                            flipoil = True
                                            If Abs(xc) < 3 Then GoTo jumpHere
                                        Else : flipoil = False
                                        End If
                                        Exit Do
                                    End If
                                End If
                            Loop

                            If MouseMoves < 16 Then MouseMoves = MouseMoves + 1

                            I = I + 1
                            ThisPoint = ThisPoint + 1
                            P.Color = ttt(I)
                            P.Width = PointWidth
                            If PenWidth > 20 And Abs(yc) < 5 And MiddleFlip = True Then
                            Else
                                If MiddleFlip = True Then
                                    MiddleFlip = False
                                Else
                                    MiddleFlip = True
                                End If

                                G.DrawLine(P, xx + xc, yy + yc, xpos + xc + 1, ypos + yc)
                                If MyOil1 = False Then G.DrawLine(P, xx + xc1, yy + yc1, xpos + xc1 + 1, ypos + yc1)
                                G.DrawLine(P, xx + xc, yy + yc - 1, xpos + xc + 1, ypos + yc - 1)
                                If MyOil1 = False Then G.DrawLine(P, xx + xc, yy + yc + 1, xpos + xc + 1, ypos + yc + 1)

                            End If
                            If MyOil2 = True Then G.FillEllipse(BrushColor1, xx + xc2, yy + yc2, 2, 1)
                            If MyOil2 = True Then G.FillEllipse(BrushColor2, xx + xc2, yy + yc2 - 2, 2, 1)
jumpHere:
                        Next
                    Next
                Next

                I = 0
                BrushColor1.Dispose()
                BrushColor2.Dispose()

                picDrawOn.Refresh()

                If LineSmoothing = True Then G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            End If
        End If


    End Sub

    Private Sub MU_Oil()

        If MyOil = True Then
            On Error Resume Next
            ' A zero transparency gets the same per-mode defaults as MU_OilStealColor, with MyOil3
            ' taking precedence over MyOil2 and MyOil1.
            If ColorSoftValue = 0 Then
                ColorSoftValue = 39
                If MyOil1 = True Then ColorSoftValue = 50
                If MyOil2 = True Then ColorSoftValue = 60
                If MyOil3 = True Then ColorSoftValue = 70
            End If


        End If
    End Sub

    ''' <summary>
    ''' Paints the owner-drawn heading as red bold text on a light yellow band filling the item
    ''' bounds; the font is created and disposed on each paint.
    ''' </summary>
    Private Sub mnuDrawHeading2_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuDrawHeading2.DrawItem

        Dim HeadingFont As New Font("** TEXTURED DRAWING  TOOLS **", 8, FontStyle.Bold)
        'Draws the back of the item
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        'Draw the item
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("** TEXTURED DRAWING  TOOLS **", HeadingFont, Brushes.Red, rec)
        HeadingFont.Dispose()

    End Sub
    ''' <summary>
    ''' Sizes the heading item to its measured text; the SizeF is stored in the shared controlsSize
    ''' field, and its float values are rounded when assigned to the integer item height and width.
    ''' </summary>
    Private Sub mnuDrawHeading2_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuDrawHeading2.MeasureItem

        Dim HeadingFont As New Font("** TEXTURED DRAWING  TOOLS **", 8, FontStyle.Bold)
        'How Long In Characters & Height Are The Strings?....
        controlsSize = e.Graphics.MeasureString("** TEXTURED DRAWING  TOOLS **", HeadingFont)
        HeadingFont.Dispose()
        'Set Height
        e.ItemHeight = controlsSize.Height
        'Set Width
        e.ItemWidth = controlsSize.Width

    End Sub
    ''' <summary>
    ''' Paints the second heading the same way as the first.
    ''' </summary>
    Private Sub mnuDrawHeadingSpecialized_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuDrawHeadingSpecialized.DrawItem

        Dim HeadingFont As New Font("** SPECIALIZED DRAWING TOOLS **", 8, FontStyle.Bold)
        'Draws the back of the item
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        'Draw the item
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("** SPECIALIZED DRAWING TOOLS **", HeadingFont, Brushes.Red, rec)
        HeadingFont.Dispose()

    End Sub
    ''' <summary>
    ''' Sizes the second heading from its own text, also overwriting controlsSize.
    ''' </summary>
    Private Sub mnuDrawHeadingSpecialized_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuDrawHeadingSpecialized.MeasureItem

        Dim HeadingFont As New Font("** SPECIALIZED DRAWING TOOLS **", 8, FontStyle.Bold)
        'How Long In Characters & Height Are The Strings?....
        controlsSize = e.Graphics.MeasureString("** SPECIALIZED DRAWING TOOLS **", HeadingFont)
        HeadingFont.Dispose()
        'Set Height
        e.ItemHeight = controlsSize.Height
        'Set Width
        e.ItemWidth = controlsSize.Width

    End Sub


    ''' <summary>
    ''' ON and OFF act as a pair: each sets both notice flags to its own value and moves the check
    ''' mark.
    ''' </summary>
    Private Sub mnuOptionsDefaultNoticeON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsDefaultNoticeON.Click

        FirstAutoClickNotice = True
        DefaultNoticeSwitch = True
        mnuOptionsDefaultNoticeON.Checked = True
        mnuOptionsDefaultNoticeOFF.Checked = False
    End Sub

    Private Sub mnuOptionsDefaultNoticeOFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsDefaultNoticeOFF.Click

        FirstAutoClickNotice = False
        DefaultNoticeSwitch = False
        mnuOptionsDefaultNoticeOFF.Checked = True
        mnuOptionsDefaultNoticeON.Checked = False
    End Sub

    ''' <summary>
    ''' The four auto-click items form a radio group: each checks itself, clears the other three and
    ''' sets the matching flag alone. This one also turns AutoClick off and is the only one that
    ''' repaints picDrawOn.
    ''' </summary>
    Private Sub mnuOptionAutoClickOFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionAutoClickOFF.Click


        mnuOptionAutoClickOFF.Checked = True
        mnuOptionCurrent.Checked = False
        mnuOptionPrevious.Checked = False
        mnuOptionCurPrev.Checked = False
        AutoClick = False
        AutoCurrent = False
        AutoPrev = False
        AutoCurPrev = False
        picDrawOn.Refresh()


    End Sub

    ''' <summary>
    ''' Turning AutoClick on makes the oil routines skip drawing while the pointer stays at Xdown
    ''' and Ydown.
    ''' </summary>
    Private Sub mnuOptionCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionCurrent.Click


        mnuOptionAutoClickOFF.Checked = False
        mnuOptionCurrent.Checked = True
        mnuOptionPrevious.Checked = False
        mnuOptionCurPrev.Checked = False
        AutoClick = True
        AutoCurrent = True
        AutoPrev = False
        AutoCurPrev = False

    End Sub

    Private Sub mnuOptionPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionPrevious.Click


        mnuOptionAutoClickOFF.Checked = False
        mnuOptionCurrent.Checked = False
        mnuOptionPrevious.Checked = True
        mnuOptionCurPrev.Checked = False
        AutoClick = True
        AutoCurrent = False
        AutoPrev = True
        AutoCurPrev = False

    End Sub

    Private Sub mnuOptionCurPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionCurPrev.Click


        mnuOptionAutoClickOFF.Checked = False
        mnuOptionCurrent.Checked = False
        mnuOptionPrevious.Checked = False
        mnuOptionCurPrev.Checked = True
        AutoClick = True
        AutoCurrent = False
        AutoPrev = False
        AutoCurPrev = True

    End Sub

    ''' <summary>
    ''' Wheel down lowers ColorSoftValue by 10 from 21 upward and by 1 below that, never under 1;
    ''' wheel up raises it by 10 up to 234 and by 1 above that, never over 255. Example: 25 gives
    ''' 15, then 14; 240 gives 241. A value starting in 1 to 255 stays there, so Color.FromArgb gets
    ''' a valid alpha. MyBase.OnMouseWheel is not called, so handlers of the form's MouseWheel event
    ''' are not raised from here.
    ''' </summary>
    Protected Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Delta < 0 Then
            If ColorSoftValue < 21 Then
                ColorSoftValue = ColorSoftValue - 1
                If ColorSoftValue <= 0 Then ColorSoftValue = 1
            Else
                ColorSoftValue = ColorSoftValue - 10
            End If
        Else
            If ColorSoftValue > 234 Then
                ColorSoftValue = ColorSoftValue + 1
                If ColorSoftValue >= 255 Then ColorSoftValue = 255
            Else
                ColorSoftValue = ColorSoftValue + 10
            End If

        End If
        ' The new value is copied into the status message, Trans and BlendSoftStartValue, and the
        ' repaint shows it.
        TransparencyMsg = "  Transparency = " & ColorSoftValue
        Trans = ColorSoftValue
        BlendSoftStartValue = ColorSoftValue

        picDrawOn.Refresh()


    End Sub

    ''' <summary>
    ''' Repeats an edit command chosen by LastFunction, codes 1 to 6, passing on the same sender and
    ''' e; any other value, including 0, runs mnuDrawOn_Click.
    ''' </summary>
    Private Sub GetLastEditFunction(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Select Case LastFunction
            Case 1
                mnuEditDraw_Click(sender, e)
            Case 2
                mnuEditResize_Click(sender, e)
            Case 3
                mnuEditStretchResize_Click(sender, e)
            Case 4
                mnuEditCubeLeft_Click(sender, e)
            Case 5
                mnuEditCubeRight_Click(sender, e)
            Case 6
                mnuEditAdjustableCopy_Click(sender, e)
            Case Else
                mnuDrawOn_Click(sender, e)
        End Select
    End Sub


End Class
