' Handles mouse-move work for four drawing tools on the form: a 3D shape mode, Bezier curve
' editing, a two-colour blend stroke and a pixel spray. Each routine reads and updates form-level
' state: pen colour, previous colour, ColorSoftValue transparency, PenWidth, the mouse position
' xx/yy and the press point Xdown/Ydown. Most of them do nothing when AutoClick is on and the
' mouse has not moved from where it was pressed. MM_Bezier places the four control points and
' saves them to pp1x..pp4y, which BezierRedrawPoints later reads to redraw the curve and its
' handles. Blend and spray keep counters such as BlendWait and Cnt100 across calls, so their
' result depends on how many moves came before.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on each move while Draw3D is set. It watches for a change in the pen or previous colour
    ''' since the last call. When it finds one, it reapplies the transparency and re-runs whichever
    ''' 3D shape menu is checked, so the shape picks up the new colours.
    ''' </summary>
    Private Sub MM_Draw3D(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim NewPenSettings As Boolean
        On Error Resume Next

        If Draw3D = True Then

            ' The intro view is switched off once, on the first 3D move, by running the
            ' normal-view menu handler.
            If MyIntroON = True Then
                MyIntroON = False
                mnuPicViewNormal_Click(sender, e)
            End If

            ' With AutoClick on and the pointer still at the press point, nothing is done.
            If AutoClick = True And Xdown = xx And Ydown = yy Then
            Else

                Dim LR3 As Object
                Dim LG3 As Object
                Dim LB3 As Object
                LR3 = PenColor.R
                LG3 = PenColor.G
                LB3 = PenColor.B

                Dim LR3CC As Object
                Dim LG3CC As Object
                Dim LB3CC As Object
                LR3CC = LD3CC.R
                LG3CC = LD3CC.G
                LB3CC = LD3CC.B

                ' Only red, green and blue are compared, so a change in alpha alone does not count
                ' as new settings. Example: PenColor R=200 against a stored R=0 sets the flag even
                ' if G and B match.
                If LR3 <> LR3CC Or LG3 <> LG3CC Or LB3 <> LB3CC Then
                    NewPenSettings = True
                    LD3CC = PenColor
                End If

                Dim LR3PC As Object
                Dim LG3PC As Object
                Dim LB3PC As Object
                LR3PC = PrevColor.R
                LG3PC = PrevColor.G
                LB3PC = PrevColor.B

                Dim LR3PCC As Object
                Dim LG3PCC As Object
                Dim LB3PCC As Object
                LR3PCC = LD3PC.R
                LG3PCC = LD3PC.G
                LB3PCC = LD3PC.B

                ' The previous colour is checked against LD3PC the same way, and either colour
                ' changing is enough.
                If LR3PC <> LR3PCC Or LG3PC <> LG3PCC Or LB3PC <> LB3PCC Then
                    NewPenSettings = True
                    LD3PC = PrevColor
                    GoTo dnnt
                End If

dnnt:

                If NewPenSettings = True Then

                    ' Both colours get ColorSoftValue as their alpha, and copies of them go to
                    ' HoldColor and HoldPrevious.
                    PenColor = Color.FromArgb(ColorSoftValue, LR3, LG3, LB3)
                    PrevColor = Color.FromArgb(ColorSoftValue, PrevColor)

                    HoldColor = PenColor
                    HoldPrevious = PrevColor

                    picDrawOn.Refresh()

                End If

                ' The last-used width, width index, colours and transparency are stored, so the
                ' next call compares against this call's result.
                LD3W = PenWidth
                LD3I = CurrentWidthIndex
                LD3CC = PenColor
                LD3PC = PrevColor
                LD3T = ColorSoftValue

                ' Only one 3D shape handler runs, tested in the order circle, ellipse, vertical
                ' ellipse.
                If NewPenSettings = True And (mnuDrawCircle3D.Checked = True) Then
                    mnuDrawCircle3D_Click(sender, e)
                ElseIf NewPenSettings = True And (mnuDrawEllipse3D.Checked = True) Then
                    mnuDrawEllipse3D_Click(sender, e)
                ElseIf NewPenSettings = True And (mnuDrawEllipseV3D.Checked = True) Then
                    mnuDrawEllipseV3D_Click(sender, e)
                End If

                NewPenSettings = False

            End If

        End If

    End Sub

    ''' <summary>
    ''' Redraws the stored curve from P1..P4 and its four 10-pixel handles straight onto the picture
    ''' box surface. Active handles are drawn in ForestGreen and the rest in PrevColor. When
    ''' LockBezier is set it calls TurnOff instead and draws nothing.
    ''' </summary>
    Private Sub BezierRedrawPoints()
        On Error Resume Next
        If LockBezier = True Then
            TurnOff()
            Exit Sub
        End If
        Dim p1wid As Integer = 10
        Dim p2wid As Integer = 10
        Dim p3wid As Integer = 10
        Dim p4wid As Integer = 10

        ' xx and yy move to the active handle's saved position. If more than one handle is active,
        ' the last one tested wins, so P4 beats P3, and so on.
        If P1on Then
            p1wid = 10
            xx = pp1x
            yy = pp1y
        End If
        If P2on Then
            p2wid = 10
            xx = pp2x
            yy = pp2y
        End If
        If P3on Then
            p3wid = 10
            xx = pp3x
            yy = pp3y
        End If
        If P4on Then
            p4wid = 10
            xx = pp4x
            yy = pp4y
        End If

        P.Width = PenWidth
        P.Color = PenColor

        ' Drawing goes through CreateGraphics, so it lands on the screen surface only and is lost
        ' on the next repaint of the control.
        Dim RG As System.Drawing.Graphics = picDrawOn.CreateGraphics
        RG.DrawBezier(P, P1, P2, P3, P4)

        Dim P1s As New Rectangle(pp1x, pp1y, p1wid, p1wid)
        Dim P2s As New Rectangle(pp2x, pp2y, p2wid, p2wid)
        Dim P3s As New Rectangle(pp3x, pp3y, p3wid, p3wid)
        Dim P4s As New Rectangle(pp4x, pp4y, p4wid, p4wid)

        Psolid.Color = PrevColor
        If P1on Then
            Psolid.Color = Color.ForestGreen
        Else
            Psolid.Color = PrevColor
        End If
        RG.FillRectangle(Psolid, P1s)
        If P2on Then
            Psolid.Color = Color.ForestGreen
        Else
            Psolid.Color = PrevColor
        End If
        RG.FillRectangle(Psolid, P2s)
        If P3on Then
            Psolid.Color = Color.ForestGreen
        Else
            Psolid.Color = PrevColor
        End If
        RG.FillRectangle(Psolid, P3s)
        If P4on Then
            Psolid.Color = Color.ForestGreen
        Else
            Psolid.Color = PrevColor
        End If
        RG.FillRectangle(Psolid, P4s)
        RG.Dispose()

        Psolid.Color = PrevColor

        ' Moves the pointer once per GreenPoint request. Cursor.Position is in screen coordinates
        ' and gets the window position plus the handle position plus 10 and 50.
        If GreenPoint = True Then
            Dim TP As New Point
            TP.X = Me.Left + xx + 10
            TP.Y = Me.Top + yy + 50
            Cursor.Position = TP
            GreenPoint = False
        End If

        ShowCursor()

    End Sub

    ''' <summary>
    ''' Moves the active control points to the mouse, rebuilds P1..P4 and their saved copies, and
    ''' draws the curve with its handles and guide lines. It runs when MyBezier and DoBez are both
    ''' set. With DoBez clear it still runs if MyBezier is on and MyBezierSetting is off, unless
    ''' AutoClick is on and the mouse has not moved.
    ''' </summary>
    Private Sub MM_Bezier()

        If MyBezier = False Or DoBez = False Then
            If MyBezier = True And MyBezierSetting = False Then
                If AutoClick = True And MyBezierSetting = False And Xdown = xx And Ydown = yy Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        ' DoBez acts as a one-shot request and is cleared before drawing.
        DoBez = False

        On Error Resume Next

        If LineSmoothing = True Then
            G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Else
            G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
        End If

        Cursor.Current = Cursors.Cross
        ShowCursor()

        SetEnds()

        Dim P1wid As Integer = 5
        Dim P2wid As Integer = 5
        Dim P3wid As Integer = 5
        Dim P4wid As Integer = 5

        ' An active point follows the mouse and gets a 10-pixel handle. Inactive points keep their
        ' last position and a 5-pixel handle.
        If P1on Then
            p1x = xx
            p1y = yy
            P1wid = 10
        End If
        If P2on Then
            p2x = xx
            p2y = yy
            P2wid = 10
        End If
        If P3on Then
            p3x = xx
            p3y = yy
            P3wid = 10
        End If
        If P4on Then
            p4x = xx
            p4y = yy
            P4wid = 10
        End If

        P1 = New Point(p1x, p1y)
        P2 = New Point(p2x, p2y)
        P3 = New Point(p3x, p3y)
        P4 = New Point(p4x, p4y)

        ' pp1x..pp4y keep the positions that BezierRedrawPoints reads.
        pp1x = p1x
        pp1y = p1y
        pp2x = p2x
        pp2y = p2y
        pp3x = p3x
        pp3y = p3y
        pp4x = p4x
        pp4y = p4y

        Dim P1s As New Rectangle(p1x, p1y, P1wid, P1wid)
        Dim P2s As New Rectangle(p2x, p2y, P2wid, P2wid)
        Dim P3s As New Rectangle(p3x, p3y, P3wid, P3wid)
        Dim P4s As New Rectangle(p4x, p4y, P4wid, P4wid)

        P.Color = PenColor
        P.Width = PenWidth

        Dim BG As System.Drawing.Graphics = picDrawOn.CreateGraphics
        ' The curve goes on the screen surface when MyBezier1D is set. With MyBezier3D also set,
        ' it is drawn through G too, and the width, colours and transparency used are saved in the
        ' LL fields.
        If MyBezier1D = True Then
            BG.DrawBezier(P, P1, P2, P3, P4)
            If MyBezier3D = True Then G.DrawBezier(P, P1, P2, P3, P4)
            LLI = CurrentWidthIndex
            LLW = PenWidth
            LLCC = PenColor
            LLPC = PrevColor
            LLT = ColorSoftValue
        End If

        ' Handles and the P1–P2 and P4–P3 guide lines use PrevColor with a 1-pixel pen.
        P.Color = PrevColor
        P.Width = 1

        Psolid.Color = PrevColor
        BG.FillRectangle(Psolid, P1s)
        BG.FillRectangle(Psolid, P2s)
        BG.FillRectangle(Psolid, P3s)
        BG.FillRectangle(Psolid, P4s)
        BG.DrawLine(P, p1x, p1y, p2x, p2y)
        BG.DrawLine(P, p4x, p4y, p3x, p3y)

        ' Refresh repaints the control and wipes what was drawn through CreateGraphics. The curve
        ' is therefore drawn again below, with the pen restored to PenColor and PenWidth.
        picDrawOn.Refresh()

        P.Color = PenColor
        P.Width = PenWidth

        If MyBezier1D = True Then
            BG.DrawBezier(P, P1, P2, P3, P4)
        End If
        ' With MyBezier3D set, this draws through G again whether or not MyBezier1D is set.
        If MyBezier3D = True Then G.DrawBezier(P, P1, P2, P3, P4)

        ' Handles and guide lines are redrawn after the refresh only when MyBezierSetting is off.
        If MyBezierSetting = False Then

            BG.FillRectangle(Psolid, P1s)
            BG.FillRectangle(Psolid, P2s)
            BG.FillRectangle(Psolid, P3s)
            BG.FillRectangle(Psolid, P4s)

            P.Color = PrevColor
            P.Width = 1
            BG.DrawLine(P, p1x, p1y, p2x, p2y)
            BG.DrawLine(P, p4x, p4y, p3x, p3y)
        End If

        BG.Dispose()

        HideCursor()

        ' G's smoothing is reset to None at the end, whichever mode was chosen above.
        G.SmoothingMode = Drawing2D.SmoothingMode.None

    End Sub

    ''' <summary>
    ''' Draws one segment of a blend stroke from xpos,ypos to the mouse, fading transparency in
    ''' steps and laying two colours over each other. It acts only while MyBlend is on and the mouse
    ''' is down with the left button.
    ''' </summary>
    Private Sub MM_Blend()

        If MyBlend = False Or MMdown = False Then
        Else
            On Error Resume Next

            ' The first move after a press only clears FirstClick and draws nothing.
            If FirstClick = True Then
                FirstClick = False
            ElseIf AutoClick = True And Xdown = xx And Ydown = yy Then
            Else
                If MouseButtons <> Windows.Forms.MouseButtons.Left Then
                    Exit Sub
                End If
                ShowCursor()
                Cursor.Current = Cursors.UpArrow

                If LineSmoothing = True Then
                    G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Else
                    G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                End If

                P.LineJoin = Drawing2D.LineJoin.Round
                P.StartCap = Drawing2D.LineCap.Round
                P.EndCap = Drawing2D.LineCap.Round

                P.Width = PenWidth

                ' The fade step is 4, or 6 when TaperBlend2 and TaperFlip are both set.
                Dim BlendFactor As Integer = 4

                If TaperBlend2 = True Then
                    If TaperFlip = False Then
                    Else
                        BlendFactor = 6
                    End If
                Else
                End If

                ' BlendWait counts moves, and the fade advances only once every BlendSpeed moves.
                BlendWait += 1

                If BlendWait >= BlendSpeed Then
                    BlendWait = 0
                    If BlendStatic = True Then
                        pencolortemp = Color.FromArgb(ColorSoftValue, pencolortemp)
                        LFT = ColorSoftValue
                        LFTBS = ColorSoftValue
                    End If
                    ' ColorSoftValue drops by BlendFactor only while it is above 4, and Math.Max
                    ' stops it going negative. Example: with a step of 4, 10 becomes 6, then 2,
                    ' and stays there; with a step of 6, 5 becomes 0 rather than -1. If both blend
                    ' directions are set, it drops twice in one step.
                    If BlendToPrevious = True Then
                        If ColorSoftValue > 4 Then
                            ColorSoftValue = Math.Max(ColorSoftValue - BlendFactor, 0)
                        End If
                        pencolortemp = Color.FromArgb(ColorSoftValue, pencolortemp)
                    End If
                    If BlendToCurrent = True Then
                        If ColorSoftValue > 4 Then
                            ColorSoftValue = Math.Max(ColorSoftValue - BlendFactor, 0)
                        End If
                        prevcolortemp = Color.FromArgb(ColorSoftValue, prevcolortemp)
                    End If
                End If

                ' The first pass uses prevcolortemp for static and to-previous blends and
                ' pencolortemp for to-current. If several are set, the later test wins.
                If BlendStatic = True Then
                    P.Color = prevcolortemp
                End If
                If BlendToPrevious = True Then
                    P.Color = prevcolortemp
                End If
                If BlendToCurrent = True Then
                    P.Color = pencolortemp
                End If

                ' Taper counts Cnt100 up, or down when TaperFlip is set, and divides it by the
                ' saved width. Example: Cnt100 = 50 with PenWidth 10 gives width 5 for this move.
                ' PenWidth is restored from TPW at the end.
                If TaperBlend = True Then
                    If TaperFlip = False Then
                        Cnt100 += 1
                    End If
                    If TaperFlip = True Then
                        Cnt100 -= 1
                    End If
                    TPW = PenWidth
                    TPW2 = Int(Cnt100 / TPW)
                    PenWidth = TPW2
                    ' A negative tapered width makes both temporary colours fully transparent. Int
                    ' rounds down, so Cnt100 = -1 with width 10 already gives -1.
                    If TaperBlend = True And PenWidth < 0 Then
                        pencolortemp = Color.FromArgb(0, PenColor)
                        prevcolortemp = Color.FromArgb(0, PrevColor)
                    End If
                End If

                P.Width = PenWidth

                If DrawSquareEnds = False Then
                    G.DrawLine(P, xpos, ypos, xx, yy)
                Else
                    ' Square ends are filled squares of side PenWidth around the mouse. The Double
                    ' result is rounded when assigned to Integer, so xx = 100 with PenWidth 5
                    ' gives 97.5, which becomes xleft 98.
                    Dim xleft As Integer = xx - (PenWidth / 2)
                    Dim ytop As Integer = yy - (PenWidth / 2)
                    Dim BR As New System.Drawing.SolidBrush(P.Color)
                    Dim R As New Rectangle(xleft, ytop, PenWidth, PenWidth)
                    G.FillRectangle(BR, R)
                    BR.Dispose()
                End If

                picDrawOn.Refresh()

                ' The second pass swaps the colours and draws the same segment again, so this
                ' colour ends up on top.
                If BlendStatic = True Then
                    P.Color = pencolortemp
                End If
                If BlendToCurrent = True Then
                    P.Color = prevcolortemp
                End If
                If BlendToPrevious = True Then
                    P.Color = pencolortemp
                End If

                P.Width = (PenWidth)

                If DrawSquareEnds = False Then
                    G.DrawLine(P, xpos, ypos, xx, yy)
                    ' The canvas image is copied and the colour at the segment start, or at the
                    ' square's top-left corner, is kept in TempTaperColor. An out-of-range point
                    ' raises an error that On Error Resume Next steps over, leaving TempTaperColor
                    ' unchanged.
                    Dim canvasCopy As New System.Drawing.Bitmap(picDrawOn.Image)
                    TempTaperColor = canvasCopy.GetPixel(xpos, ypos)
                    canvasCopy.Dispose()
                Else
                    Dim xleft As Integer = xx - (PenWidth / 2)
                    Dim ytop As Integer = yy - (PenWidth / 2)
                    Dim BR As New System.Drawing.SolidBrush(P.Color)
                    Dim R As New Rectangle(xleft, ytop, PenWidth, PenWidth)
                    G.FillRectangle(BR, R)
                    BR.Dispose()
                    Dim canvasCopy As New System.Drawing.Bitmap(picDrawOn.Image)
                    TempTaperColor = canvasCopy.GetPixel(xleft, ytop)
                    canvasCopy.Dispose()
                End If

                If TaperBlend = True Then
                    PenWidth = TPW
                End If

            End If

        End If

        G.SmoothingMode = Drawing2D.SmoothingMode.None

    End Sub

    ''' <summary>
    ''' Sprays random pixels around the mouse into a copy of the canvas and paints the copy back
    ''' through G. It needs MySprayPixels on and the mouse down, and does nothing on an unmoved
    ''' AutoClick.
    ''' </summary>
    Private Sub MM_SprayPixels()

        If MySprayPixels = False Then Exit Sub

        On Error Resume Next

        If MMdown = False Then Exit Sub

        On Error Resume Next

        If AutoClick = True And Xdown = xx And Ydown = yy Then
        Else

            Cursor.Current = Cursors.UpArrow
            ShowCursor()

            ' The settings used are recorded twice, in the LSP and LD fields. With ColorFade on,
            ' the fade colours and transparency are recorded instead.
            LSPI = CurrentWidthIndex
            LSPW = PenWidth
            LSPCC = PenColor
            LSPPC = PrevColor
            LSPT = ColorSoftValue

            LDI = CurrentWidthIndex
            LDW = PenWidth
            LDCC = PenColor
            LDPC = PrevColor
            LDT = ColorSoftValue

            If ColorFade = True Then
                LSPT = ColorFadeTrans
                LDT = ColorFadeTrans
                LSPCC = ColorFadeColor
                LSPPC = ColorFadePrevious
                LDCC = ColorFadeColor
                LDPC = ColorFadePrevious
            End If

            Dim xLoop As Integer
            Dim KnifeWidth As Integer

            ' Any painting-knife option narrows one side of the spray area to 3 pixels. Otherwise
            ' both sides are PenWidth.
            If mnuPaintingKnifeZero.Checked = True Or mnuPaintingKnife90.Checked = True Or mnuPaintingKnife2Zero.Checked = True Or mnuPaintingKnife290.Checked = True Then
                KnifeWidth = 3
            Else
                KnifeWidth = PenWidth
            End If

            ' Every BlendSpeed moves, ColorSoftValue drops by 4 while it is above 4. The pen
            ' colour takes the new value as alpha, and the previous colour takes 255 minus it,
            ' never below 1. Example: 100 becomes 96, giving alphas 96 and 159.
            If BlendToPrevious = True Then

                Dim BlendFactor As Integer = 4

                BlendWait += 1

                If BlendWait >= BlendSpeed Then
                    BlendWait = 0
                    If BlendToPrevious = True Then
                        If ColorSoftValue > 4 Then
                            ColorSoftValue -= BlendFactor
                        End If
                        pencolortemp = Color.FromArgb(ColorSoftValue, pencolortemp)
                        Dim SS As Integer = 255 - ColorSoftValue
                        If SS < 1 Then
                            SS = 1
                        End If
                        prevcolortemp = Color.FromArgb(SS, prevcolortemp)
                    End If
                End If

            End If

            ' Pixels are set on this copy, not on the canvas itself. A point outside the bitmap
            ' raises an error that On Error Resume Next skips, so that pixel is dropped.
            Dim sprayCopy As New System.Drawing.Bitmap(picDrawOn.Image)

            ' Low volume sprays one round per move instead of 40.
            If PaintLowVolume = True Then
                xLoop = 1
            Else
                xLoop = 40
            End If

            For I = 1 To xLoop

                ' The 90-degree knife options swap the axes. With PenWidth 8, the other knives
                ' spray a strip up to 3 wide and 8 tall above and left of the mouse, while the 90
                ' options give one 8 wide and 3 tall.
                If mnuPaintingKnife90.Checked = True Or mnuPaintingKnife290.Checked = True Then
                    xmod = Rnd() * PenWidth
                    ymod = Rnd() * KnifeWidth
                Else
                    xmod = Rnd() * KnifeWidth
                    ymod = Rnd() * PenWidth
                End If

                If SprayBlend = True Then
                    CurrentSprayTemp = pencolortemp
                Else
                    CurrentSprayTemp = PenColor
                End If

                ' Both fine spray options skip these plain dots.
                If mnuPaintingSpray2Fine.Checked = False And mnuPaintingSprayFine.Checked = False Then
                    sprayCopy.SetPixel(xx - xmod, yy - ymod, CurrentSprayTemp)
                End If

                If mnuPaintingKnife90.Checked = True Or mnuPaintingKnife290.Checked = True Then
                    xmod = Rnd() * PenWidth
                    ymod = Rnd() * KnifeWidth
                Else
                    xmod = Rnd() * KnifeWidth
                    ymod = Rnd() * PenWidth
                End If

                If mnuPaintingSpray2Fine.Checked = False And mnuPaintingSprayFine.Checked = False Then
                    sprayCopy.SetPixel(xx - xmod, yy - ymod, CurrentSprayTemp)
                End If

                Dim xColor As Color = PenColor

                With Me
                    ' This block runs only when neither of the first-set knives is checked. It
                    ' places a pair of dots mirrored left and right of the mouse within half the
                    ' pen width, one in the previous or blend colour and one in PrevSprayTemp.
                    If mnuPaintingKnifeZero.Checked = False And mnuPaintingKnife90.Checked = False Then

                        If mnuPaintingKnifeZero.Checked = True Or mnuPaintingKnife90.Checked = True Or mnuPaintingSprayFine.Checked = True Then
                            xColor = PenColor
                        Else
                            xColor = PrevColor
                        End If

                        If mnuPaintingKnife290.Checked = True Then
                            xmod = Rnd() * PenWidth
                            ymod = Rnd() * KnifeWidth
                        Else
                            xmod = Rnd() * KnifeWidth
                            ymod = Rnd() * PenWidth
                        End If

                        If SprayBlend = True Then
                            xColor = prevcolortemp
                        Else
                            xColor = PrevColor
                        End If

                        If mnuPaintingSprayFine.Checked = True Then
                            KnifeWidth = PenWidth
                        End If

                        ' Fine sprays use the pen colour for the left dot. PrevSprayTemp becomes
                        ' the pen colour for one fine option and the previous colour for the
                        ' other; otherwise it keeps its value from earlier calls.
                        If mnuPaintingSprayFine.Checked = True Then
                            xColor = PenColor
                            PrevSprayTemp = PenColor
                        End If

                        If mnuPaintingSpray2Fine.Checked = True Then
                            xColor = PenColor
                            PrevSprayTemp = PrevColor
                        End If

                        xmod = Rnd() * PenWidth / 2
                        ymod = Rnd() * PenWidth / 2

                        sprayCopy.SetPixel(xx - xmod, yy - ymod, xColor)
                        sprayCopy.SetPixel(xx + xmod, yy - ymod, PrevSprayTemp)

                        If mnuPaintingKnife290.Checked = True Then
                            xmod = Rnd() * PenWidth
                            ymod = Rnd() * KnifeWidth
                        Else
                            xmod = Rnd() * KnifeWidth
                            ymod = Rnd() * PenWidth
                        End If

                        ' Fine sprays add a second mirrored pair with the two colours swapped.
                        If mnuPaintingSpray2Fine.Checked = True Or mnuPaintingSprayFine.Checked = True Then xmod = Rnd() * PenWidth / 2

                        If mnuPaintingSpray2Fine.Checked = True Or mnuPaintingSprayFine.Checked = True Then ymod = Rnd() * PenWidth / 2

                        If mnuPaintingSpray2Fine.Checked = True Or mnuPaintingSprayFine.Checked = True Then sprayCopy.SetPixel(xx - xmod, yy - ymod, PrevSprayTemp)
                        If mnuPaintingSpray2Fine.Checked = True Or mnuPaintingSprayFine.Checked = True Then sprayCopy.SetPixel(xx + xmod, yy - ymod, xColor)

                    End If
                End With

            Next

            ' The sprayed copy is drawn back over the whole canvas at its origin, and then the
            ' copy is disposed.
            G.DrawImage(sprayCopy, 0, 0, sprayCopy.Width, sprayCopy.Height)
            picDrawOn.Refresh()
            sprayCopy.Dispose()

        End If

    End Sub

End Class
