' Form1 paints textured brush strokes, a soft round shadow stamp, and menu handlers that switch
' the active drawing tool. The textured routine scatters many short two-pixel line segments at
' random offsets inside a disc around the point xx,yy, with colour, alpha and pen width chosen by
' whichever mode flags are set. The menu handlers copy a tool's saved settings (the LD-prefixed
' fields) into the live PenColor, PrevColor, ColorSoftValue, PenWidth and CurrentWidthIndex, and
' the drawing routine copies live values back into those stores. The shadow routine captures a
' square region, repaints it as a radial disc of fading alpha, then puts it on the clipboard.
' Every tool handler calls TurnOff first and sets its flags only after that call.
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

#Region "MM_DrawCourseTextured_ThingsGrassTextured"

    ''' <summary>
    ''' Runs only while MyCourseTexture is True. Each call stores the live pen settings for the
    ''' active modes, then tries NLs random offsets and draws one short segment for each offset that
    ''' falls inside the disc.
    ''' </summary>
    Private Sub MM_DrawCourseTextured_ThingsGrassTextured()
        If MyCourseTexture = True Then

            ' An error in any statement is skipped and execution continues, so one failed DrawLine
            ' does not end the scatter loop.
            On Error Resume Next

            Cursor.Show()
            ' When auto-click is on and the pointer still sits at the press point, nothing is
            ' drawn.
            If AutoClick And Xdown = xx And Ydown = yy Then Exit Sub
            If LineSmoothing Then
                G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
            End If
            P.LineJoin = Drawing2D.LineJoin.Round
            If Not DrawSquareEnds Then
                P.StartCap = Drawing2D.LineCap.Round
                P.EndCap = Drawing2D.LineCap.Round
            Else
                P.StartCap = Drawing2D.LineCap.Square
                P.EndCap = Drawing2D.LineCap.Square
            End If


            ' Each mode block writes the live settings back into that mode's store, so reselecting
            ' the tool from its menu restores what was last used.
            If MySoftBrush Then
                LDHBsCC = PenColor
                LDHBsPC = PrevColor
                LDHBsI = CurrentWidthIndex
                LDHBsT = ColorSoftValue
                LDHBsW = PenWidth
            End If

            If MyNewClouds Then
                LDHBcCC = PenColor
                LDHBcPC = PrevColor
                LDHBcI = CurrentWidthIndex
                LDHBcT = ColorSoftValue
                LDHBcW = PenWidth
            End If

            If MyHolidayTwinkle Then
                LDHTCC = PenColor
                LDHTPC = PrevColor
                LDHTI = CurrentWidthIndex
                LDHTT = ColorSoftValue
                LDHTW = PenWidth
            End If

            If MyHolidayBalls Then
                LDHBCC = PenColor
                LDHBPC = PrevColor
                LDHBI = CurrentWidthIndex
                LDHBT = ColorSoftValue
                LDHBW = PenWidth
            End If

            If MyTexturedGrass Then
                LDCLgCC = PenColor
                LDCLgPC = PrevColor
                LDCLgI = CurrentWidthIndex
                LDCLgT = ColorSoftValue
                LDCLgW = PenWidth
            End If

            If MyCircleOfLines Then
            End If


            If MyDrawCourseTexture Then
                LDRLCC = PenColor
                LDRLPC = PrevColor
                LDRLI = CurrentWidthIndex
                LDRLT = ColorSoftValue
                LDRLW = PenWidth
            End If


            ' Colour fade runs after the random-lines block, so its transparency and colours
            ' replace the values just stored there.
            If ColorFade Then
                LDRLT = ColorFadeTrans
                LDRLCC = ColorFadeColor
                LDRLPC = ColorFadePrevious
            End If


            PenColorTwinkle = PenColor
            PrevColorTwinkle = PrevColor


            ' Twinkle mode replaces the green channel of the pen colour and the red channel of the
            ' previous colour with random values. Rnd is below 1, so Int(256 * Rnd()) gives 0 to
            ' 255. Both colours get alpha ColorSoftValue.
            If MyHolidayTwinkle Then
                Dim red As Int32
                Dim green As Int32
                Dim blue As Int32

                red = PenColorTwinkle.R
                green = PenColorTwinkle.G
                blue = PenColorTwinkle.B
                gg = Int(256 * Rnd())
                PenColorTwinkle = Color.FromArgb(ColorSoftValue, red, gg, blue)

                red = PrevColorTwinkle.R
                green = PrevColorTwinkle.G
                blue = PrevColorTwinkle.B
                rr = Int(256 * Rnd())
                PrevColorTwinkle = Color.FromArgb(ColorSoftValue, rr, green, blue)

            End If

            ' Radius of the spray disc. For example, PenWidth 25 gives 12.5, and Int truncates it
            ' to 12.
            Dim MidPt As Int32 = Int(PenWidth / 2)
            Dim MidPtOffset = MidPt - MidPt / 5
            Dim NLs As Int32

            ' Clouds get 15 attempts per call; every other mode gets 400. Rejected offsets still
            ' use up an attempt.
            If MyNewClouds Then
                NLs = 15
            Else
                NLs = 400
            End If
            For I = 1 To NLs
                Dim dy As Int32
                Dim dx As Int32

                ' CInt rounds, so each offset lies between 0 and MidPt inclusive.
                dy = CInt(Rnd() * MidPt)
                dx = CInt(Rnd() * MidPt)

                ' Keeps offsets strictly inside a quarter circle of radius MidPt. With MidPt 12,
                ' dx 10 and dy 7 give 149, which is not below 144, so that offset is skipped. dx 8
                ' and dy 7 give 113, which is kept. If MidPt is 0, nothing is ever drawn.
                If (dx * dx + dy * dy) < (MidPt * MidPt) Then

                    Dim twinkleColor As Color
                    ' flip persists between calls, so accepted segments keep alternating between
                    ' the two twinkle colours across strokes.
                    If flip Then
                        flip = False
                        twinkleColor = PrevColorTwinkle
                    Else
                        flip = True
                        twinkleColor = PenColorTwinkle
                    End If

                    Dim halfw As Int32 = Int(PenWidth / 2)
                    ' Fades the rim. With MidPt 12, dy above 9 or dx above 10 gives alpha
                    ' ColorSoftValue/5. dy from 6 to 9 or dx from 6 to 9 gives ColorSoftValue/3.
                    ' With ColorSoftValue 150, those are 30 and 50.
                    If dy > MidPt - Int(MidPt / 4) Or dx > MidPt - Int(MidPt / 5) Then
                        Dim Tr As Int32 = Int(ColorSoftValue / 5)
                        twinkleColor = Color.FromArgb(Tr, twinkleColor)
                    ElseIf dy <= MidPt - Int(MidPt / 4) And dy >= MidPt - Int(MidPt / 2) Then
                        Dim Tr As Int32 = Int(ColorSoftValue / 3)
                        twinkleColor = Color.FromArgb(Tr, twinkleColor)
                    ElseIf dx <= MidPt - Int(MidPt / 4) And dx >= MidPt - Int(MidPt / 2) Then
                        Dim Tr As Int32 = Int(ColorSoftValue / 3)
                        twinkleColor = Color.FromArgb(Tr, twinkleColor)
                    End If

                    ' These width tests run in order, and a later match overrides an earlier one.
                    ' The mode-based widths below therefore win over the Fine, Medium and Coarse
                    ' menu choices.
                    If mnuThingsRandomLinesFine.Checked = True Then
                        P.Width = 1.0!
                    End If

                    If mnuThingsRandomLinesMedium.Checked = True Then
                        P.Width = 3.0!
                    End If

                    If mnuThingsRandomLinesCourse.Checked = True Then
                        P.Width = 5.0!
                    End If

                    If MyHolidayBalls Or MyNewClouds Or MySoftBrush Then
                        ' A random width between 0 and half the pen width, picked again for every
                        ' segment.
                        P.Width = Rnd() * PenWidth / 2
                    End If

                    If MyCircleOfLines Then
                        P.Width = 3.0!
                    End If

                    If MyHolidayTwinkle Then
                        P.Width = Rnd() * PenWidth / 8
                    End If

                    ' Clouds and soft brush replace the rim fading with a clamped alpha.
                    ' ColorSoftValue 50 becomes 36. A value of 5 becomes 12 in clouds but stays 5
                    ' for soft brush. Values from 12 to 36 pass unchanged.
                    If MyNewClouds Or MySoftBrush Then
                        Dim Temp As Int32
                        If ColorSoftValue > 36 Then
                            Temp = 36
                        ElseIf Not MySoftBrush And ColorSoftValue < 12 Then
                            Temp = 12
                        Else
                            Temp = ColorSoftValue
                        End If
                        If ColorSoftValue > 11 And ColorSoftValue < 37 Then
                            Temp = ColorSoftValue
                        End If
                        twinkleColor = Color.FromArgb(Temp, twinkleColor)
                    End If
                    P.Color = twinkleColor

                    Dim rn As Int32
                    ' Random.Next excludes its upper bound, so rn is 1 to 4. It picks the quadrant
                    ' by choosing the signs of dx and dy. Each segment is horizontal, 2 pixels
                    ' long, and sits one pixel below the offset point.
                    rn = rndd.Next(1, 5)

                    If rn = 1 Then
                        G.DrawLine(P, xx + dx, yy + dy + 1, xx + dx + 2, yy + dy + 1)
                    End If
                    If rn = 2 Then
                        G.DrawLine(P, xx - dx, yy - dy + 1, xx - dx + 2, yy - dy + 1)
                    End If
                    If rn = 3 Then
                        G.DrawLine(P, xx + dx, yy - dy + 1, xx + dx + 2, yy - dy + 1)
                    End If
                    If rn = 4 Then
                        G.DrawLine(P, xx - dx, yy + dy + 1, xx - dx + 2, yy + dy + 1)
                    End If

                End If

            Next I
            ' Refreshes the picture box once per call, after all segments are drawn, rather than
            ' after each line.
            picDrawOn.Refresh()
            I = 0


        End If

    End Sub
#End Region

#Region "MM_ShadowDraw"
    ''' <summary>
    ''' Random-lines tool: restores the LDRL store into the live pen settings, builds the status
    ''' texts from it, and records the menu and function codes.
    ''' </summary>
    Private Sub mnuThingsRandomLines_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuThingsRandomLines.Click
        TurnOff()
        MyCourseTexture = True
        MyDrawCourseTexture = True
        mnuThingsRandomLines.DefaultItem = True
        PenColor = LDRLCC
        PrevColor = LDRLPC
        CurrentWidthIndex = LDRLI
        ColorSoftValue = LDRLT
        PenWidth = LDRLW
        WidthMsg = "  Width = " + CStr(LDRLW)
        TransparencyMsg = "  Transparency = " + CStr(LDRLT)
        LastMenu = 5
        LastFunction = 34

    End Sub

    ''' <summary>
    ''' Fine, Medium and Coarse call the base handler first and then check their own item. The
    ''' drawing loop reads these check marks to set the segment width.
    ''' </summary>
    Private Sub mnuThingsRandomLinesFine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuThingsRandomLinesFine.Click
        mnuThingsRandomLines_Click(sender, e)
        mnuThingsRandomLinesFine.Checked = True
        mnuThingsRandomLinesFine.DefaultItem = True
    End Sub
    Private Sub mnuThingsRandomLinesMedium_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuThingsRandomLinesMedium.Click
        mnuThingsRandomLines_Click(sender, e)
        mnuThingsRandomLinesMedium.Checked = True
        mnuThingsRandomLinesMedium.DefaultItem = True
    End Sub
    Private Sub mnuThingsRandomLinesCourse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuThingsRandomLinesCourse.Click
        mnuThingsRandomLines_Click(sender, e)
        mnuThingsRandomLinesCourse.Checked = True
        mnuThingsRandomLinesCourse.DefaultItem = True
    End Sub
    ''' <summary>
    ''' Builds a soft round stamp. It does nothing unless ShadowDraw is set.
    ''' </summary>
    Private Sub MM_ShadowDraw(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error Resume Next


        If ShadowDraw Then
            ' Places the two points PenWidth apart, so MU_Copy works on a square whose side equals
            ' the pen width. MyCopy is raised only for that one call.
            xx = PenWidth + 50
            yy = PenWidth + 50
            Xdown = 50
            Ydown = 50
            MyCopy = True
            MU_Copy(sender, e) ' writes to copy hold
            MyCopy = False

            picHold.Image = CopyHold.Image
            CopyHold.Refresh()
            picHold.Refresh()

            Dim image As Bitmap

            Cursor.Current = Cursors.WaitCursor
            ' The held image is copied into a new bitmap, and a second copy is edited pixel by
            ' pixel.
            MyCopyHoldBitMap = New Bitmap(CopyHold.Image)
            CopyHold.Image = MyCopyHoldBitMap
            image = New Bitmap(CopyHold.Image)

            Dim halfw As Int32 = Int(PenWidth / 2)
            Dim Tr As Int32
            Dim tmp1 As Int32
            Dim tmp2 As Int32
            Dim tmp3 As Int32
            Dim L As Int32
            Dim k As Int32
            Dim j As Int32
            Dim jj As Int32
            Dim kk As Int32
            Dim tmptr As Int32

            Tr = ColorSoftValue
            ' Squared radii of three rings. With halfw 20 they come to 297, 278 and 156 after
            ' Double is rounded to Int32.
            tmp1 = halfw / 1.16 * (halfw / 1.16)
            tmp2 = halfw / 1.2 * (halfw / 1.2)
            tmp3 = halfw / 1.6 * (halfw / 1.6)


            ' Walks one quadrant and mirrors each pixel into all four around the centre (halfw,
            ' halfw). The image must be at least 2*halfw+1 pixels on each side. Pixels at or
            ' beyond radius halfw become fully transparent.
            For k = 0 To halfw
                For j = 0 To halfw
                    kk = k * k
                    jj = j * j
                    tmptr = halfw * halfw
                    Dim tmpcomp As Int32
                    tmpcomp = kk + jj

                    If (kk + jj) >= (halfw * halfw) Then
                        image.SetPixel((halfw + k), (halfw + j), Color.FromArgb(0, Color.Transparent))
                        image.SetPixel((halfw - k), (halfw - j), Color.FromArgb(0, Color.Transparent))
                        image.SetPixel((halfw + k), (halfw - j), Color.FromArgb(0, Color.Transparent))
                        image.SetPixel((halfw - k), (halfw + j), Color.FromArgb(0, Color.Transparent))

                    Else
                        ' Alpha depends on the ring. With halfw 20: k 3, j 4 gives 25, below 156,
                        ' so alpha is ColorSoftValue. k 12, j 9 gives 225, so alpha is 10. Between
                        ' 297 and 400, Tr is not reassigned and keeps the value from the previous
                        ' pixel.
                        If tmpcomp >= tmp2 And tmpcomp < tmp1 Then
                            Tr = 5
                        End If
                        If tmpcomp >= tmp3 And tmpcomp < tmp2 Then
                            Tr = 10
                        End If
                        If tmpcomp < tmp3 Then Tr = ColorSoftValue
                        Dim switchclr As Int32
                        ' Rnd is in [0,1) and CInt rounds, so values of 0.5 or more pick
                        ' PrevColor. Roughly half the pixels use each colour.
                        switchclr = CInt(Rnd() * 1)
                        If switchclr = 1 Then
                            WorkColor = PrevColor
                        Else
                            WorkColor = PenColor
                        End If
                        image.SetPixel((halfw + k), (halfw + j), Color.FromArgb(Tr, WorkColor))
                        image.SetPixel((halfw - k), (halfw - j), Color.FromArgb(Tr, WorkColor))
                        image.SetPixel((halfw + k), (halfw - j), Color.FromArgb(Tr, WorkColor))
                        image.SetPixel((halfw - k), (halfw + j), Color.FromArgb(Tr, WorkColor))
                        L = j
                    End If

                Next j
            Next k
            picDrawOn.Refresh()
            CopyHold.Image = image
            CopyHold.Refresh()
            picHold.Image = image
            picHold.Refresh()
            ' The finished stamp goes to the clipboard before control passes to the edit-draw
            ' handler.
            Clipboard.SetDataObject(CopyHold.Image)
            mnuEditDraw_Click(sender, e)

        End If

    End Sub

    ''' <summary>
    ''' On first use, the intro view is switched to normal once. The handler then loads the LDSH
    ''' settings and raises ShadowDraw before calling MM_ShadowDraw, which otherwise does nothing.
    ''' Because LastMenu and LastFunction are assigned twice, the last values, 2 and 47, are the
    ''' ones that remain.
    ''' </summary>
    Private Sub mnuDrawShadow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawShadow.Click
        If MyIntroON Then ' one time thing...
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
        End If

        On Error Resume Next

        TurnOff()
        PenColor = LDSHCC
        PrevColor = LDSHPC
        ColorSoftValue = LDSHT
        PenWidth = LDSHW
        CurrentWidthIndex = LDSHI


        WidthMsg = "  Width = " + CStr(LDSHW)
        TransparencyMsg = "  Transparency = " + CStr(LDSHT)

        picDrawOn.Refresh()

        LastMenu = 2
        LastFunction = 45


        ShadowDraw = True
        MM_ShadowDraw(sender, e)
        ShadowDraw = True
        mnuDrawShadow.DefaultItem = True

        mnuDrawShadow.Checked = True

        LastMenu = 2
        LastFunction = 47
        ShadowDraw = True

    End Sub


#End Region

#Region "MM_CropCircles"
    ''' <summary>
    ''' Smooth-lines tool: loads the LDS settings and raises MyCropCircles and SmoothCircle before
    ''' calling MM_CropCircles, so that call sees the chosen style.
    ''' </summary>
    Private Sub mnuDrawSmoothLines_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawSmoothLines.Click
        If MyIntroON Then ' one time thing...
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
        End If

        On Error Resume Next

        TurnOff()
        PenColor = LDSCC
        PrevColor = LDSPC
        ColorSoftValue = LDST
        PenWidth = LDSW
        CurrentWidthIndex = LDSI
        WidthMsg = "  Width = " + CStr(LDSW)
        TransparencyMsg = "  Transparency = " + CStr(LDST)
        picDrawOn.Refresh()

        LastMenu = 2
        LastFunction = 45


        MyCropCircles = True
        SmoothCircle = True
        MM_CropCircles(sender, e)
        SmoothCircle = True
        MyCropCircles = True
        mnuDrawSmoothTextures.DefaultItem = True

        mnuDrawSmoothLines.DefaultItem = True
        mnuDrawSmoothLines.Checked = True


    End Sub


    ''' <summary>
    ''' Twirl tool: uses the LDR settings and SwirlCircle in the same pattern, then calls
    ''' MM_SetRotatePoints after the crop-circle call.
    ''' </summary>
    Private Sub mnuDrawTwirlLines_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawTwirlLines.Click
        TurnOff()
        PenColor = LDRCC
        PrevColor = LDRPC
        ColorSoftValue = LDRT
        PenWidth = LDRW
        CurrentWidthIndex = LDRI
        WidthMsg = "  Width = " + CStr(LDRW)
        TransparencyMsg = "  Transparency = " + CStr(LDRT)
        picDrawOn.Refresh()

        LastMenu = 2
        LastFunction = 44


        MyCropCircles = True
        SwirlCircle = True
        MM_CropCircles(sender, e)
        SwirlCircle = True
        MyCropCircles = True
        mnuDrawSmooth.DefaultItem = True
        mnuDrawTwirlLines.DefaultItem = True
        mnuDrawTwirlLines.Checked = True
        MM_SetRotatePoints()
    End Sub
    ''' <summary>
    ''' Outline tool: on first use it leaves the intro view, loads the LDC settings, raises
    ''' OutlinedCircle for MM_CropCircles, and then calls MM_SetRotatePoints.
    ''' </summary>
    Private Sub mnuDrawOutlines_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawOutlines.Click

        If MyIntroON Then ' one time thing...
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
        End If

        On Error Resume Next

        TurnOff()
        PenColor = LDCCC
        PrevColor = LDCPC
        ColorSoftValue = LDCT
        PenWidth = LDCW
        CurrentWidthIndex = LDCI
        WidthMsg = "  Width = " + CStr(LDCW)
        TransparencyMsg = "  Transparency = " + CStr(LDCT)
        picDrawOn.Refresh()


        LastMenu = 2
        LastFunction = 46

        MyCropCircles = True
        OutlinedCircle = True
        MM_CropCircles(sender, e)
        OutlinedCircle = True
        MyCropCircles = True
        mnuDrawSmooth.DefaultItem = True
        mnuDrawOutlines.DefaultItem = True
        mnuDrawOutlines.Checked = True
        MM_SetRotatePoints()
    End Sub


#End Region

End Class
