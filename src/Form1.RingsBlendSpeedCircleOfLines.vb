' Builds ring-shaped stamps from a copied patch of the picture, scatters decorative lines, and
' handles the menu items for blend speed, blend direction and several drawing modes.
' MM_CropCirclesForRings calls MU_Copy, clears every pixel outside a circle and tints the pixels
' inside it in alpha bands. It then puts the result on the clipboard and passes control to
' mnuEditDraw_Click. The speed items set BlendSpeed and three speed flags, which the direction and
' taper items read to choose a slow, medium or fast routine. Each mode item calls TurnOff, raises
' its mode flag and loads the colors, width index, transparency and width saved for that mode;
' MM_CircleOfLines writes the current values back to the decorations slots.
Imports VB = Microsoft.VisualBasic
Imports Microsoft
Imports FileIO = Microsoft.VisualBasic.FileIO
Imports System.Drawing.Imaging
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Private Events"
    ''' <summary>
    ''' Turns a copied square into a circular ring stamp. It only runs while MyCropCircles is True,
    ''' and it leaves the finished image on the clipboard.
    ''' </summary>
    Private Sub MM_CropCirclesForRings(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'center out crop circles
        Dim MyHolePoint, TransparencyValueSquared, EndTransparencyValue, TwinkleValue As Integer
        Dim StartTransparencyValue As Integer
        Dim MyColorCHosen As Integer
        Dim MyLastRow As Integer
        ' If a SetPixel call fails, for example because its coordinates fall outside the bitmap,
        ' execution goes on with the next statement and the rest of the stamp is still drawn.
        On Error Resume Next
        If MyCropCircles = True Then
            ' MU_Copy runs with these corner values and with MyCopy raised, and MyCopy is lowered
            ' straight after. The two corners are PenWidth apart, which is the diameter used
            ' below.
            xx = PenWidth + 50
            yy = PenWidth + 50
            Xdown = 50
            Ydown = 50
            MyCopy = True
            MU_Copy(sender, e)
            MyCopy = False
            picHold.Image = CopyHold.Image
            CopyHold.Refresh()
            picHold.Refresh()
            Cursor.Current = Cursors.WaitCursor
            ' CopyHold gets its own Bitmap built from the copied image. WorkBMP is a second bitmap
            ' that receives all the pixel edits and is shown at the end.
            MyCopyHoldBitMap = New Bitmap(CopyHold.Image)
            CopyHold.Image = MyCopyHoldBitMap
            Dim WorkBMP As New Bitmap(CopyHold.Image)
            ' This is the circle radius in pixels, and it is also the centre coordinate, because
            ' the circle is drawn from (MyHolePoint, MyHolePoint).
            MyHolePoint = Int(PenWidth / 2)
            Dim MyHolePoint80 = MyHolePoint - (MyHolePoint / 5)
            TwinkleValue = ColorSoftValue
            ' These squared radii split the inside of the circle into alpha bands. For PenWidth
            ' 100 the radius is 50 and k2 is 2500, and the thresholds come to about 1858, 1736 and
            ' 977. With these numbers a pixel at (30,30) has k4 = 1800 and gets alpha 5, while a
            ' pixel at (20,20) has k4 = 800 and gets ColorSoftValue.
            TransparencyValueSquared = (MyHolePoint / 1.16) * (MyHolePoint / 1.16)
            StartTransparencyValue = (MyHolePoint / 1.2) * (MyHolePoint / 1.2)
            EndTransparencyValue = (MyHolePoint / 1.6) * (MyHolePoint / 1.6)
            ' Only one quadrant is scanned. Each (z, t) is written four times with the signs
            ' flipped, which covers the whole square around the centre.
            For z As Integer = 0 To MyHolePoint
                For t As Integer = 0 To MyHolePoint
                    Dim k1 As Integer = (z * z)
                    Dim k3 As Integer = (t * t)
                    Dim k2 As Integer = (MyHolePoint * MyHolePoint)
                    Dim k4 As Integer = (k1 + k3)
                    ' Points on or beyond the radius become fully transparent, and that
                    ' transparency is what cuts the square down to a circle.
                    If (k1 + k3) >= k2 Then
                        ' Pixels in the outermost inside band, from TransparencyValueSquared up to
                        ' k2, match none of the band tests below. They keep whatever TwinkleValue
                        ' last held, which can be this random value left by an earlier outside
                        ' pixel.
                        TwinkleValue = Int(255 * Rnd())
                        WorkBMP.SetPixel(MyHolePoint + z, MyHolePoint + t, _
                                         Color.FromArgb(0, Color.Transparent))
                        WorkBMP.SetPixel(MyHolePoint - z, MyHolePoint - t, Color.FromArgb(0, Color.Transparent))
                        WorkBMP.SetPixel(MyHolePoint + z, MyHolePoint - t, Color.FromArgb(0, Color.Transparent))
                        WorkBMP.SetPixel(MyHolePoint - z, MyHolePoint + t, Color.FromArgb(0, Color.Transparent))
                    Else
                        ' When SwirlCircle is set, pixels inside the circle keep their copied
                        ' colors and only the outside is cleared.
                        If SwirlCircle = False Then
                            If k4 >= StartTransparencyValue And k4 < TransparencyValueSquared Then
                                TwinkleValue = 5
                            End If
                            If k4 >= EndTransparencyValue And k4 < StartTransparencyValue Then
                                TwinkleValue = 10
                            End If
                            If k4 < EndTransparencyValue Then
                                TwinkleValue = ColorSoftValue
                            End If

                            ' Rnd() is in the range 0 to 1 and is rounded on the assignment to
                            ' Integer, so each pixel takes PrevColor or PenColor with about even
                            ' odds.
                            MyColorCHosen = (Rnd() * 1)
                            If MyColorCHosen = 1 Then
                                WorkColor = PrevColor
                            Else
                                WorkColor = PenColor
                            End If
                            WorkBMP.SetPixel(MyHolePoint + z, MyHolePoint + t, _
                                             Color.FromArgb(TwinkleValue, WorkColor))

                            WorkBMP.SetPixel(MyHolePoint - z, MyHolePoint - t, Color.FromArgb(TwinkleValue, WorkColor))
                            WorkBMP.SetPixel(MyHolePoint + z, MyHolePoint - t, Color.FromArgb(TwinkleValue, WorkColor))
                            WorkBMP.SetPixel(MyHolePoint - z, MyHolePoint + t, Color.FromArgb(TwinkleValue, WorkColor))
                        End If
                        ' Because t rises and the inside points of a column come first, this ends
                        ' as the last inside row of column z. A column with no inside point, such
                        ' as z = MyHolePoint, keeps the previous column's value.
                        MyLastRow = t
                    End If
                Next
                'first filler = 4
                If (SmoothCircle Or SmoothCircleII Or SwirlCircle) = False Then
                    ' Unless one of the smooth or swirl styles is on, a short diagonal run of
                    ' pixels is painted at the edge below the centre, on both sides of column z.
                    ' The first three points of each run use PrevColor and the last two use the
                    ' most recently chosen WorkColor.
                    For B As Integer = 1 To 4
                        WorkBMP.SetPixel(MyHolePoint + z - B, MyHolePoint + MyLastRow - 1, _
                                         Color.FromArgb(ColorSoftValue, PrevColor))                                  '1

                        WorkBMP.SetPixel(MyHolePoint + z - B - 1, MyHolePoint + MyLastRow - 1, _
                                         Color.FromArgb(ColorSoftValue, PrevColor))                                  '2

                        WorkBMP.SetPixel(MyHolePoint + z - B - 2, MyHolePoint + MyLastRow - 2, _
                                         Color.FromArgb(ColorSoftValue, PrevColor))                                  '3

                        WorkBMP.SetPixel(MyHolePoint + z - B - 3, MyHolePoint + MyLastRow - 3, _
                                         Color.FromArgb(ColorSoftValue, WorkColor))                                                 '4

                        WorkBMP.SetPixel(MyHolePoint + z - B - 4, MyHolePoint + MyLastRow - 4, _
                                         Color.FromArgb(ColorSoftValue, WorkColor))                                 '5


                        'second filler
                        WorkBMP.SetPixel(MyHolePoint - z + B, MyHolePoint + MyLastRow - 1, _
                                         Color.FromArgb(ColorSoftValue, PrevColor))                                  '1

                        WorkBMP.SetPixel(MyHolePoint - z + B + 1, MyHolePoint + MyLastRow - 1, _
                                         Color.FromArgb(ColorSoftValue, PrevColor))                                  '2

                        WorkBMP.SetPixel(MyHolePoint - z + B + 2, MyHolePoint + MyLastRow - 2, _
                                         Color.FromArgb(ColorSoftValue, PrevColor))                                  '3

                        WorkBMP.SetPixel(MyHolePoint - z + B + 3, MyHolePoint + MyLastRow - 3, _
                                         Color.FromArgb(ColorSoftValue, WorkColor))                                                 '4

                        WorkBMP.SetPixel(MyHolePoint - z + B + 4, MyHolePoint + MyLastRow - 4, _
                                         Color.FromArgb(ColorSoftValue, WorkColor))                                 '5

                    Next
                    ' Showing WorkBMP after every column lets the ring appear as it is built.
                    CopyHold.Image = WorkBMP
                    CopyHold.Refresh()

                    picHold.Image = WorkBMP
                    picHold.Refresh()

                End If
            Next

            CopyHold.Image = WorkBMP
            CopyHold.Refresh()
            picHold.Image = WorkBMP
            picHold.Refresh()

            ' The finished stamp goes to the clipboard before mnuEditDraw_Click runs.
            ' MyCropCircles is set back to True after that call.
            Clipboard.SetDataObject(CopyHold.Image)
            mnuEditDraw_Click(sender, e)
            MyCropCircles = True
            mnuDrawSmooth.DefaultItem = True
            If SmoothCircle = True Then
                mnuDrawSmoothLines.DefaultItem = True

                mnuDrawSmoothLines.Checked = True
            End If
            If OutlinedCircle = True Then
                mnuDrawOutlines.DefaultItem = True

                mnuDrawOutlines.Checked = True

            End If
            ' Records this as the last used menu and function, but only when SmoothCircle is set.
            If SmoothCircle = True Then LastMenu = 2 : LastFunction = 45
        End If
    End Sub

    ''' <summary>
    ''' Each speed handler sets BlendSpeed, which is 6 for slow, 3 for medium and 0 for fast. It
    ''' also makes its own speed flag and check mark True and the other two False.
    ''' </summary>
    Private Sub mnuDrawBlendSpeedSlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawBlendSpeedSlow.Click
        BlendSpeed = 6
        SlowBlendSpeed = True
        MediumBlendSpeed = False
        FastBlendSpeed = False
        mnuDrawBlendSpeedSlow.Checked = True
        mnuDrawBlendSpeedMedium.Checked = False
        mnuDrawBlendSpeedFast.Checked = False

    End Sub
    Private Sub mnuDrawBlendSpeedMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawBlendSpeedMedium.Click
        BlendSpeed = 3
        SlowBlendSpeed = False
        MediumBlendSpeed = True
        FastBlendSpeed = False
        mnuDrawBlendSpeedSlow.Checked = False
        mnuDrawBlendSpeedMedium.Checked = True
        mnuDrawBlendSpeedFast.Checked = False

    End Sub
    Private Sub mnuDrawBlendSpeedFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawBlendSpeedFast.Click
        BlendSpeed = 0
        SlowBlendSpeed = False
        MediumBlendSpeed = False
        FastBlendSpeed = True
        mnuDrawBlendSpeedSlow.Checked = False
        mnuDrawBlendSpeedMedium.Checked = False
        mnuDrawBlendSpeedFast.Checked = True

    End Sub
    ''' <summary>
    ''' Calls the routine that matches the speed flag that is set. If no speed flag is True, no
    ''' blend runs, but the item still becomes checked and the default.
    ''' </summary>
    Private Sub mnuDrawingBlendDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawingBlendDown.Click
        If SlowBlendSpeed = True Then mnuDrawingBlendToPreviousSlow_Click(sender, e)
        If MediumBlendSpeed = True Then mnuDrawingBlendToPreviousMedium_Click(sender, e)
        If FastBlendSpeed = True Then mnuDrawingBlendToPreviousFast_Click(sender, e)
        mnuDrawingBlendDown.Checked = True
        mnuDrawingBlendDown.DefaultItem = True
    End Sub
    ''' <summary>
    ''' Uses the same speed dispatch as the blend-down item, but with the blend-to-current routines.
    ''' </summary>
    Private Sub mnuDrawingBlendUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawingBlendUp.Click
        If SlowBlendSpeed = True Then mnuDrawingBlendToCurrentSlow_Click(sender, e)
        If MediumBlendSpeed = True Then mnuDrawingBlendToCurrentMedium_Click(sender, e)
        If FastBlendSpeed = True Then mnuDrawingBlendToCurrentFast_Click(sender, e)
        mnuDrawingBlendUp.Checked = True
        mnuDrawingBlendUp.DefaultItem = True

    End Sub
    ''' <summary>
    ''' Taper 1 dispatches to the one-way taper blend for the active speed.
    ''' </summary>
    Private Sub mnuDrawBlendTaper1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawBlendTaper1.Click
        If SlowBlendSpeed = True Then mnuDrawingTaperBlendOneWaySlow_Click(sender, e)
        If MediumBlendSpeed = True Then mnuDrawingTaperBlendOneWayMedium_Click(sender, e)
        If FastBlendSpeed = True Then mnuDrawingTaperBlendOneWayFast_Click(sender, e)
        mnuDrawBlendTaper1.Checked = True
        mnuDrawBlendTaper1.DefaultItem = True

    End Sub
    ''' <summary>
    ''' Taper 2 dispatches to the taper-down blend for the active speed.
    ''' </summary>
    Private Sub mnuDrawBlendTaper2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawBlendTaper2.Click
        If SlowBlendSpeed = True Then mnuDrawingTaperBlendDownSlow_Click(sender, e)
        If MediumBlendSpeed = True Then mnuDrawingTaperBlendDownMedium_Click(sender, e)
        If FastBlendSpeed = True Then mnuDrawingTaperBlendDownFast_Click(sender, e)
        mnuDrawBlendTaper2.Checked = True
        mnuDrawBlendTaper2.DefaultItem = True
    End Sub
    ''' <summary>
    ''' Taper 3 dispatches to the CPP taper routine for the active speed.
    ''' </summary>
    Private Sub mnuDrawBlendTaper3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawBlendTaper3.Click
        If SlowBlendSpeed = True Then mnuDrawTaperCPPslow_Click(sender, e)
        If MediumBlendSpeed = True Then mnuDrawTaperCPPmedium_Click(sender, e)
        If FastBlendSpeed = True Then mnuDrawTaperCPPfast_Click(sender, e)
        mnuDrawBlendTaper3.Checked = True
        mnuDrawBlendTaper3.DefaultItem = True
    End Sub
    ''' <summary>
    ''' Draws one burst of scattered lines around (xx, yy). It only runs when MyCircleOfLines and
    ''' MyDecorations are both True.
    ''' </summary>
    Private Sub MM_CircleOfLines()
        If MyCircleOfLines = True And MyDecorations = True Then
            On Error Resume Next
            Cursor.Show()
            ' During auto-click, nothing is drawn while the current point still equals the
            ' mouse-down point.
            If AutoClick = True And xx = Xdown And yy = Ydown Then Exit Sub
            If MyCourseTexture = True Then

            End If

            ' Saves the live pen settings to the slot of the active decorations mode. The menu
            ' handlers read these slots back, so each mode reopens with its last settings.
            If MyDecorationsI = True And MyDecorationsII = False Then
                LDHDCC = PenColor
                LDHDPC = PrevColor
                LDHDI = CurrentWidthIndex
                LDHDT = ColorSoftValue
                LDHDW = PenWidth
            End If
            If MyDecorationsII = True Then
                LDHD2CC = PenColor
                LDHD2PC = PrevColor
                LDHD2I = CurrentWidthIndex
                LDHD2T = ColorSoftValue
                LDHD2W = PenWidth
            End If
            If ColorFade = True Then
            End If

            Dim MDPlace As Integer, MDPoint80 As Object
            MDPlace = Int(PenWidth / 2)
            MDPoint80 = MDPlace - (MDPlace / 5)
            ' MyDecorations is always True here, so the starting 200 is always replaced. Widths
            ' above 50 give 50 tries, widths from 21 to 50 give 20, and widths up to 20 give 10.
            Dim Filler As Integer = 200 'how many dots
            If MyDecorations = True Then
                If PenWidth > 50 Then Filler = 50
                If PenWidth > 20 And PenWidth < 51 Then Filler = 20
                If PenWidth < 21 Then Filler = 10

            End If

            PenColorTwinkle = PenColor
            PrevColorTwinkle = PrevColor

            Dim LineColor As Color
            For I = 1 To Filler
                ' The two random offsets each range from 0 to MDPlace and are mirrored into four
                ' quadrants when drawn.
                Dim TMDPLACE As Integer = (Rnd() * MDPlace)
                Dim MDPLACE2 As Integer = (Rnd() * MDPlace)
                ' An offset pair is skipped when its squared length reaches 12π·MDPlace. At
                ' PenWidth 40, MDPlace is 20, the limit is about 754 and the largest possible sum
                ' is 800, so only points near the corner are dropped. At PenWidth 100 the limit is
                ' about 1885 against a largest sum of 5000, so many pairs are rejected.
                If (MDPLACE2 * MDPLACE2) + (TMDPLACE * TMDPLACE) >= 2 * MDPlace * Math.PI * 6 Then GoTo label1
                'can't pass outer edge on x2  or y2


                If MyDecorationsII = True Then
                    ' Mode II gives the pen color a random green value and the previous color a
                    ' random red value. Both use ColorSoftValue as alpha, and the other channels
                    ' carry over from the twinkle colors.
                    Dim redPart, greenPart, bluePart As Object

                    redPart = PenColorTwinkle.R
                    greenPart = PenColorTwinkle.G
                    bluePart = PenColorTwinkle.B
                    gg = Int(256 * Rnd())

                    PenColorTwinkle = Color.FromArgb(ColorSoftValue, redPart, gg, bluePart)

                    redPart = PrevColorTwinkle.R
                    greenPart = PrevColorTwinkle.G
                    bluePart = PrevColorTwinkle.B
                    rr = Int(256 * Rnd())

                    PrevColorTwinkle = Color.FromArgb(ColorSoftValue, rr, greenPart, bluePart)
                End If

                ' flip is toggled once per try and is not reset, so the alternation carries on
                ' from one call to the next.
                If flip = True Then
                    flip = False
                    LineColor = PrevColorTwinkle

                Else
                    flip = True
                    LineColor = PenColorTwinkle
                End If

                ' MDPlace is half the width truncated and MDHPPL is half the width rounded. The
                ' two nearly cancel, so the strokes land close to (xx, yy) plus the random
                ' offsets.
                Dim MDHPPL As Integer = (PenWidth / 2)  'small part deletion

                ' After the toggle, flip = True gives a 3-pixel pen in the twinkled pen color, and
                ' flip = False gives a 2-pixel pen in the twinkled previous color.
                If flip = True Then
                    P.Width = 3
                    P.Color = PenColorTwinkle
                End If
                If flip = False Then
                    P.Width = 2
                    P.Color = PrevColorTwinkle
                End If
                ' This branch draws four short strokes, each one pixel across and four down, at
                ' the mirrored offsets.
                If MyDecorations = False Then
                    G.DrawLine(P, xx + MDPlace + MDPLACE2 - MDHPPL, yy + MDPlace + TMDPLACE - MDHPPL, _
                              xx + MDPlace + MDPLACE2 + 1 - MDHPPL, _
                               yy + MDPlace + TMDPLACE + 4 - MDHPPL)
                    G.DrawLine(P, xx + MDPlace - MDPLACE2 - MDHPPL, yy + MDPlace - TMDPLACE - MDHPPL, _
                              xx + MDPlace - MDPLACE2 + 1 - MDHPPL, _
                              yy + MDPlace - TMDPLACE + 4 - MDHPPL)

                    G.DrawLine(P, xx + MDPlace + MDPLACE2 - MDHPPL, yy + MDPlace - TMDPLACE - MDHPPL, _
                              xx + MDPlace + MDPLACE2 + 1 - MDHPPL, _
                              yy + MDPlace - TMDPLACE + 4 - MDHPPL)

                    G.DrawLine(P, xx + MDPlace - MDPLACE2 - MDHPPL, yy + MDPlace + TMDPLACE - MDHPPL, _
                              xx + MDPlace - MDPLACE2 + 1 - MDHPPL, _
                              yy + MDPlace + TMDPLACE + 4 - MDHPPL)
                Else

                    ' The width set above is replaced by 1 here. Each of the four mirrored points
                    ' is joined by a line to (xpos, ypos), so the lines fan out from that point.
                    P.Width = 1
                    G.DrawLine(P, xx + MDPLACE2, yy + TMDPLACE, xpos, ypos)
                    G.DrawLine(P, xx - MDPLACE2, yy - TMDPLACE, xpos, ypos)
                    G.DrawLine(P, xx + MDPLACE2, yy - TMDPLACE, xpos, ypos)
                    G.DrawLine(P, xx - MDPLACE2, yy + TMDPLACE, xpos, ypos)
                End If
Label1:
            Next
            ' The drawing surface is refreshed once after all the lines are drawn, not after each
            ' line.
            picDrawOn.Refresh()
            I = 0
        End If
    End Sub
    ''' <summary>
    ''' Loads the LDCLg settings slot. This handler does not set MyDecorations, which
    ''' MM_CircleOfLines needs before it will draw.
    ''' </summary>
    Private Sub mnuDrawCircleOfLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawCircleOfLines.Click
        TurnOff()

        MyCourseTexture = True
        MyCircleOfLines = True
        MyTexturedGrass = True
        mnuDrawCircleOfLines.DefaultItem = True
        mnuDrawCircleOfLines.Checked = True
        PenColor = LDCLgCC
        PrevColor = LDCLgPC
        CurrentWidthIndex = LDCLgI
        ColorSoftValue = LDCLgT
        PenWidth = LDCLgW
        WidthMsg = "  Width = " & LDCLgW
        TransparencyMsg = "  Transparency = " & LDCLgT

        LastMenu = 5 : LastFunction = 32

    End Sub
    Private Sub mnuThingsDecorations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsDecorations.Click

        TurnOff()
        MyCircleOfLines = True
        MyDecorations = True
        MyDecorationsI = True
        mnuThingsHoliday.DefaultItem = True
        mnuThingsDecorations.DefaultItem = True
        mnuThingsDecorations.Checked = True
        PenColor = LDHDCC
        PrevColor = LDHDPC
        CurrentWidthIndex = LDHDI
        ColorSoftValue = LDHDT
        PenWidth = LDHDW
        WidthMsg = "  Width = " & LDHDW
        TransparencyMsg = "  Transparency = " & LDHDT

        LastMenu = 5 : LastFunction = 33

    End Sub

    Private Sub mnuThingsDecorationsII_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsDecorationsII.Click

        ' Called first so that the slot-2 values and MyDecorationsII set below overwrite what it
        ' loads. MyDecorationsI stays True from that call, but in this mode MM_CircleOfLines writes
        ' the settings to the LDHD2 slot only.
        mnuThingsDecorations_Click(sender, e)
        mnuThingsDecorations.DefaultItem = False
        mnuThingsDecorations.Checked = False
        mnuThingsDecorationsII.DefaultItem = True
        mnuThingsDecorationsII.Checked = True
        PenColor = LDHD2CC
        PrevColor = LDHD2PC
        CurrentWidthIndex = LDHD2I
        ColorSoftValue = LDHD2T
        PenWidth = LDHD2W
        WidthMsg = "  Width = " & LDHD2W
        TransparencyMsg = "  Transparency = " & LDHD2T
        MyDecorationsII = True
        LastMenu = 5 : LastFunction = 37

    End Sub
    ''' <summary>
    ''' Holiday balls load the LDHB settings slot. Like every mode handler here, it calls TurnOff
    ''' first so the previous mode's flags do not carry over.
    ''' </summary>
    Private Sub mnuThingsHolidayBalls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsHolidayBalls.Click
        TurnOff()
        MyCourseTexture = True
        MyHolidayBalls = True
        PenColor = LDHBCC
        PrevColor = LDHBPC
        CurrentWidthIndex = LDHBI
        ColorSoftValue = LDHBT
        PenWidth = LDHBW
        WidthMsg = "  Width = " & LDHBW
        TransparencyMsg = "  Transparency = " & LDHBT
        mnuThingsHoliday.DefaultItem = True
        mnuThingsHolidayBalls.DefaultItem = True
        mnuThingsHolidayBalls.Checked = True
        LastMenu = 5 : LastFunction = 35
    End Sub
    ''' <summary>
    ''' The soft brush loads the LDHBs slot and is recorded under menu 2, function 51.
    ''' </summary>
    Private Sub mnuDrawSoftBrush_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawSoftBrush.Click
        TurnOff()
        MyCourseTexture = True
        MySoftBrush = True
        PenColor = LDHBsCC
        PrevColor = LDHBsPC
        CurrentWidthIndex = LDHBsI
        ColorSoftValue = LDHBsT
        PenWidth = LDHBsW
        WidthMsg = "  Width = " & LDHBsW
        TransparencyMsg = "  Transparency = " & LDHBsT
        mnuDrawSoftBrush.DefaultItem = True

        mnuDrawSoftBrush.Checked = True
        LastMenu = 2 : LastFunction = 51

    End Sub
    ''' <summary>
    ''' Clouds load the LDHBc slot and raise MyNewClouds.
    ''' </summary>
    Private Sub mnuThingsClouds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsClouds.Click

        TurnOff()
        MyCourseTexture = True
        MyNewClouds = True
        PenColor = LDHBcCC
        PrevColor = LDHBcPC
        CurrentWidthIndex = LDHBcI
        ColorSoftValue = LDHBcT
        PenWidth = LDHBcW
        WidthMsg = "  Width = " & LDHBcW
        TransparencyMsg = "  Transparency = " & LDHBcT
        mnuThingsClouds.DefaultItem = True
        mnuThingsClouds.Checked = True

        LastMenu = 5 : LastFunction = 38

    End Sub
    ''' <summary>
    ''' Twinkle loads the LDHT slot. It also clears the random-lines default so that the twinkle
    ''' item becomes the default.
    ''' </summary>
    Private Sub mnuThingsHolidayTwinkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsHolidayTwinkle.Click

        TurnOff()
        MyCourseTexture = True
        MyHolidayTwinkle = True
        PenColor = LDHTCC
        PrevColor = LDHTPC
        CurrentWidthIndex = LDHTI
        ColorSoftValue = LDHTT
        PenWidth = LDHTW
        WidthMsg = "  Width = " & LDHTW
        TransparencyMsg = "  Transparency = " & LDHTT
        mnuThingsHoliday.DefaultItem = True
        mnuThingsRandomLines.DefaultItem = False
        mnuThingsHolidayTwinkle.DefaultItem = True
        mnuThingsHolidayTwinkle.Checked = True
        LastMenu = 5 : LastFunction = 36

    End Sub
#End Region

End Class
