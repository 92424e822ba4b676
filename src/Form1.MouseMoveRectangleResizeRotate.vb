' Mouse-move handlers for several drawing tools on picDrawOn: each routine runs only while its own
' tool flag is set, and all but MM_Resize also need the button held (MMdown). They share form
' state: the down point Xdown/Ydown, the current point xx/yy, the pen P, PenWidth, PenColor,
' PrevColor, the shared Graphics G and matrix myMatrix. The rectangle, resize and rotate-at
' previews draw on a temporary Graphics from picDrawOn.CreateGraphics, which a later Refresh
' paints over. The spray, snowflake, spin and square tools draw through G and then refresh.
' FirstClick makes the spray and square tools skip one move, and most routines use On Error Resume
' Next, so failing drawing calls are passed over silently.
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Live rectangle preview while dragging: picks a solid fill, an outline, or two-colour
    ''' gradient, stripe and surround fills. All of it is drawn on a throwaway Graphics, so nothing
    ''' is kept once picDrawOn repaints.
    ''' </summary>
    Private Sub MM_Rectangle()
        If MyRectangle = True Then
            If MMdown = True Then
                ' When the square tool is also active, this preview is skipped and MM_SquareThings
                ' does the drawing.
                If MySquareThings = True Then Exit Sub
                On Error Resume Next
                If LineSmoothing = True Then
                    G.SmoothingMode = SmoothingMode.AntiAlias
                Else
                    G.SmoothingMode = SmoothingMode.HighSpeed
                End If

                System.Windows.Forms.Cursor.Current = Cursors.Cross

                ' Copies the current width index, width, colours and softness into the LSS fields
                ' on every move, so they hold the settings of the latest rectangle drag.
                LSSI = CurrentWidthIndex
                LSSW = PenWidth
                LSSCC = PenColor
                LSSPC = PrevColor
                LSST = ColorSoftValue

                ShowCursor()

                FirstRect = False

                ' Outline mode repaints on every move, so only the newest outline shows. Fill
                ' modes repaint only when counter L passes 10 (L runs 1 to 11, then resets to 0),
                ' so filled previews pile up for ten moves between clears.
                If MyOutline = True Then
                    picDrawOn.Refresh()
                Else
                    L = L + 1
                    If L > 10 Then
                        L = 0
                        picDrawOn.Refresh()
                    End If
                End If

                P.Width = 3
                TpenWidth = PenWidth
                ' Xstart and Ystart use the size of the current move, so each rectangle ends at
                ' the down point. Example: Xdown 100 and xx 60 give Pwidth 40, so dragging left
                ' gives Xstart 60.
                If (xx - Xdown) < 0 Then
                    Xstart = Xdown - Math.Abs(xx - Xdown)
                Else
                    Xstart = Xdown
                End If
                If (yy - Ydown) < 0 Then
                    Ystart = Ydown - Math.Abs(yy - Ydown)
                Else
                    Ystart = Ydown
                End If
                PenWidth = TpenWidth
                PXdown = Xdown
                PYdown = Ydown
                ' Pwidth and Pheight are absolute drag sizes, so with the start values above the
                ' rectangle never has a negative size. Example: Ydown 50 and yy 80 give Ystart 50
                ' and Pheight 30.
                Pwidth = Math.Abs(xx - Xdown)
                Pheight = Math.Abs(yy - Ydown)

                P.Color = PenColor
                P.Width = PenWidth
                Psolid.Color = PenColor
                ' This Graphics draws straight onto the control's current display and is disposed
                ' at the end. The next Refresh repaints over it, which makes these shapes previews
                ' only.
                Dim RectGraphics As Graphics = picDrawOn.CreateGraphics

                ' Either flag gives a solid PenColor fill; the outline is drawn only when neither
                ' is set.
                If MySolids = True Or MySolidRectangle = True Then
                    RectGraphics.FillRectangle(Psolid, Xstart, Ystart, Pwidth, Pheight)

                ElseIf MyOutline = True Then
                    RectGraphics.DrawRectangle(P, Xstart, Ystart, Pwidth, Pheight)
                Else
                    If MyTwoColor = True Then
                        ' The pen and previous colours are kept in locals and put back into
                        ' PenColor and PrevColor after the two-colour fills.
                        Dim TCpencolor As Color, TCprevcolor As Color
                        TCpencolor = PenColor
                        TCprevcolor = PrevColor
                        Dim TC1pencolor As Color, TC1prevcolor As Color
                        TC1pencolor = PenColor
                        TC1prevcolor = PrevColor
                        If MyBlends = True Then
                            ' Gradient from PenColor to PrevColor across the whole rectangle, in
                            ' the direction given by MyLGM. A drag with zero width or height makes
                            ' the brush constructor throw, and On Error Resume Next then skips the
                            ' fill.
                            Dim TwocolorImage As New Rectangle(Xstart, Ystart, Pwidth, Pheight)
                            Dim TwocolorPath As New System.Drawing.Rectangle(TwocolorImage.Left, TwocolorImage.Top, TwocolorImage.Width, TwocolorImage.Height)
                            Dim TwocolorBrush As New Drawing2D.LinearGradientBrush(TwocolorPath, TC1pencolor, TC1prevcolor, MyLGM)
                            RectGraphics.FillRectangle(TwocolorBrush, TwocolorPath)
                            TwocolorBrush.Dispose()
                        End If
                        If MyStripes = True Then
                            ' Both gradient rectangles are narrower than the fill, in one
                            ' direction, by StripeSizeValue. The brush's default tiling repeats
                            ' the PenColor-to-PrevColor band, so a StripeSizeValue of 10 gives a
                            ' band every 10 pixels.
                            Dim LGPH As New System.Drawing.Rectangle(Xstart, Ystart, StripeSizeValue, Pwidth)
                            Dim LGPV As New System.Drawing.Rectangle(Xstart, Ystart, Pwidth, StripeSizeValue)
                            If MyLGM = LGMH Then
                                Dim TwocolorVerticalBrush As New Drawing2D.LinearGradientBrush(LGPH, TC1pencolor, TC1prevcolor, MyLGM)
                                RectGraphics.FillRectangle(TwocolorVerticalBrush, Xstart, Ystart, Pwidth, Pheight)
                                TwocolorVerticalBrush.Dispose()
                            ElseIf MyLGM = LGMV Then
                                Dim TwocolorVerticalBrush As New Drawing2D.LinearGradientBrush(LGPV, TC1pencolor, TC1prevcolor, MyLGM)
                                RectGraphics.FillRectangle(TwocolorVerticalBrush, Xstart, Ystart, Pwidth, Pheight)
                                TwocolorVerticalBrush.Dispose()
                            ElseIf MyRectangle = True Then
                                Dim TwocolorVerticalBrush As New Drawing2D.LinearGradientBrush(LGPH, TC1pencolor, TC1prevcolor, MyLGM)
                                RectGraphics.FillRectangle(TwocolorVerticalBrush, Xstart, Ystart, Pwidth, Pheight)
                                TwocolorVerticalBrush.Dispose()
                            End If
                        End If
                        PenColor = TCpencolor
                        PrevColor = TCprevcolor

                    End If
                    ' The three lines run from the down point to the opposite corner and back to
                    ' (Xdown, yy); filling closes the path, so it covers the whole rectangle. The
                    ' path gradient puts PenColor at the centre, and the single surround colour
                    ' fades to PrevColor at every edge point.
                    If MySurround = True Then
                        Dim QuadPath As New GraphicsPath
                        QuadPath.AddLine(New Point(Xdown, Ydown), New Point(xx, Ydown))
                        QuadPath.AddLine(New Point(xx, Ydown), New Point(xx, yy))
                        QuadPath.AddLine(New Point(xx, yy), New Point(Xdown, yy))

                        Dim QuadBrush As New PathGradientBrush(QuadPath)
                        QuadBrush.CenterColor = PenColor
                        Dim Colors As Color() = {PrevColor}
                        QuadBrush.SurroundColors = Colors
                        RectGraphics.FillPath(QuadBrush, QuadPath)
                        QuadBrush.Dispose()
                        QuadPath.Dispose()
                    End If
                End If
                RectGraphics.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows picHold's image following the cursor at a size set by PenWidth, on every move while
    ''' MyResize is set, held button or not. It draws only when BitMaped is True after
    ''' CheckForBitMap.
    ''' </summary>
    Public Sub MM_Resize()
        If MyResize = True Then
            On Error Resume Next

            CheckForBitMap()
            If BitMaped = True Then
                System.Windows.Forms.Cursor.Current = Cursors.Cross
                ShowCursor()
                Dim PointsA() As Point
                Dim mx As Single
                Dim myscale1 As Single
                Dim myscale2 As Single
                ' The longer image side gets scale 1 and the shorter side gets the ratio, which
                ' keeps the aspect. Example: a 200x100 image gives myscale1 1 and myscale2 0.5.
                If picHold.Image.Width > picHold.Image.Height Then
                    myscale2 = (picHold.Image.Height / picHold.Image.Width)
                    myscale1 = 1
                Else
                    myscale1 = (picHold.Image.Width / picHold.Image.Height)
                    myscale2 = 1
                End If
                mx = PenWidth
                ReDim PointsA(2)
                ' With three points, DrawImage maps the image to an upper-left, upper-right and
                ' lower-left corner, giving a box 26*mx wide and 25*mx high before scaling.
                ' Example: PenWidth 4 with the 200x100 image gives a 104x50 box, starting 52 px
                ' left of and 4 px above the cursor.
                PointsA(0) = New Point(xx - (13 * mx) * myscale1, yy - (2 * mx) * myscale2)
                PointsA(1) = New Point(xx + (13 * mx) * myscale1, yy - (2 * mx) * myscale2)
                PointsA(2) = New Point(xx - (13 * mx) * myscale1, yy + (23 * mx) * myscale2)
                Dim ResizeGraphics As Graphics = picDrawOn.CreateGraphics
                ' Refresh repaints picDrawOn and wipes earlier temporary drawing, including the
                ' first DrawImage. The second DrawImage is what stays visible until the next move.
                ResizeGraphics.DrawImage(picHold.Image, PointsA)
                picDrawOn.Refresh()
                ResizeGraphics.DrawImage(picHold.Image, PointsA)
                ResizeGraphics.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the copied image CopyHold, rotated, centred on the cursor. With mnuEditSpinDegrees
    ''' checked, the matrix is reset first, so each move shows a single RotateDegrees step.
    ''' Otherwise the rotations pile up in myMatrix, adding RotateDegrees on every move.
    ''' </summary>
    Public Sub MM_RotateAt()
        If MyRotateAt = True Then
            If MMdown = True Then
                On Error Resume Next
                If LineSmoothing = True Then
                    G.SmoothingMode = SmoothingMode.AntiAlias
                Else
                    G.SmoothingMode = SmoothingMode.HighSpeed
                End If
                ShowCursor()
                If mnuEditSpinDegrees.Checked = True Then
                    myMatrix.Reset()
                Else
                    Dim s As New SolidBrush(ScreenColor)
                    ' Paints ScreenColor through G from 5 px above and left of the down point to
                    ' Xdown + CopyHold.Width and Ydown + CopyHold.Height, covering the copy's area
                    ' at the down point.
                    Dim copies As New Rectangle(Xdown - 5, Ydown - 5, CopyHold.Width + 5, CopyHold.Height + 5)
                    G.FillRectangle(s, copies)
                    s.Dispose()
                End If
                ' The pivot is the rotatePoint left by the previous call, because it is only
                ' updated below. That pivot is the image's top-left placement point, not its
                ' centre.
                myMatrix.RotateAt(RotateDegrees, rotatePoint, MatrixOrder.Append)
                Dim myGraphic As Graphics = picDrawOn.CreateGraphics
                ' Centres the image on the cursor. Example: CopyHold 80 wide and xx 200 give xmid
                ' 160.
                xmid = xx - (CopyHold.Width / 2)
                ymid = yy - (CopyHold.Height / 2)
                rotatePoint = New PointF(xmid, ymid)
                myGraphic.Transform = myMatrix
                myGraphic.DrawImage(CopyHold.Image, rotatePoint)
                picDrawOn.Refresh()
                ' Drawn again after Refresh, for the same reason as in MM_Resize, so the rotated
                ' image stays on screen.
                myGraphic.DrawImage(CopyHold.Image, rotatePoint)
                myGraphic.Dispose()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Adds RotateDegrees to myMatrix on every move and draws the copy through G with the growing
    ''' rotation. It draws at the down point, at the cursor, or both, since the two menu items are
    ''' checked separately. G keeps this transform after the routine returns.
    ''' </summary>
    Public Sub MM_RotateCrazy()
        If MySpinCrazyDesign = True Then
            If MMdown = True Then
                On Error Resume Next
                ShowCursor()
                myMatrix.RotateAt(RotateDegrees, rotatePoint, MatrixOrder.Append)
                G.Transform = myMatrix
                If mnuEditSpinCrazyDesign.Checked = True Then
                    G.DrawImage(CopyHold.Image, Xdown, Ydown)
                End If
                If mnuEditSpinWandering.Checked = True Then
                    G.DrawImage(CopyHold.Image, xx, yy)
                End If
                picDrawOn.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Spray and bush painting: on each move it scatters PaintThickness-sized dots in random
    ''' patterns around the cursor. Bushes add squares and thin stems.
    ''' </summary>
    Public Sub MM_SprayAndBushes()
        If MySpray = True Then
            If MMdown = True Then

                ' With AutoClick, a move that has not left the down point draws nothing.
                If AutoClick = True Then
                    If Xdown = xx And Ydown = yy Then Exit Sub
                End If

                ' The first move after FirstClick is set only clears the flag.
                If FirstClick = True Then
                    FirstClick = False
                Else

                    On Error Resume Next
                    ' The spray width items and any chalk setting make PaintThickness half the pen
                    ' width (PenWidth 10 gives 5). Otherwise PaintThickness keeps its earlier
                    ' value.
                    If mnuPaintingSprayPenWidth.Checked = True Then PaintThickness = PenWidth / 2
                    If mnuPaintingSpray2PenWidth.Checked = True Then PaintThickness = PenWidth / 2

                    If MyChalkLight = True Or MyChalkVeryLight = True Or MyChalkMedium = True Or MyChalkHard = True Or MyChalkVeryHard = True Then
                        PaintThickness = PenWidth / 2
                    End If

                    If LineSmoothing = True Then
                        G.SmoothingMode = SmoothingMode.AntiAlias
                    Else
                        G.SmoothingMode = SmoothingMode.HighSpeed
                    End If

                    System.Windows.Forms.Cursor.Current = Cursors.UpArrow

                    ShowCursor()
                    LSPI = CurrentWidthIndex
                    LSPW = PenWidth
                    LSPCC = PenColor
                    LSPPC = PrevColor
                    LSPT = ColorSoftValue

                    ' Colour fade replaces the recorded softness and colours with the fade values,
                    ' and sets the LD fields as well.
                    If ColorFade = True Then
                        LSPT = ColorFadeTrans
                        LDT = ColorFadeTrans
                        LSPCC = ColorFadeColor
                        LSPPC = ColorFadePrevious
                        LDCC = ColorFadeColor
                        LDPC = ColorFadePrevious
                    End If

                    ' BlendWait counts moves. When it reaches BlendSpeed it resets, and
                    ' ColorSoftValue drops by 4 while above 4. The pen temp colour takes that
                    ' alpha and the previous temp colour takes 255 minus it, at least 1. Example:
                    ' 100 becomes 96, giving alphas 96 and 159. Once the value is 4 or less it
                    ' stops falling.
                    If BlendToPrevious = True Then
                        Dim Pblend As Integer
                        Pblend = 4
                        BlendWait = BlendWait + 1 : If BlendWait >= BlendSpeed Then
                            BlendWait = 0
                            If BlendToPrevious = True Then
                                If ColorSoftValue > 4 Then
                                    ColorSoftValue = ColorSoftValue - Pblend
                                End If
                                pencolortemp = Color.FromArgb(ColorSoftValue, pencolortemp)
                                Dim TmpSoftValue As Integer = 255 - ColorSoftValue
                                If TmpSoftValue < 1 Then TmpSoftValue = 1
                                prevcolortemp = Color.FromArgb(TmpSoftValue, prevcolortemp)
                            End If
                        End If
                    End If
                    ' Bnum, the number of scatter passes per move, ends as 1 for bushes or
                    ' low-volume spray and 15 otherwise.
                    Dim Bnum As Integer
                    If MyBushes = True Then
                        Bnum = 1
                    Else
                        Bnum = 15
                    End If
                    If MySpray = True And PaintLowVolume = True Then
                        Bnum = 1
                    Else
                        Bnum = 15
                    End If
                    If MyBushes = True Then Bnum = 1
                    Dim CurrentSprayColor As Color, CurrentSprayPrevColor As Color
                    Dim PS As SolidBrush, PSS As SolidBrush
                    Dim mySmallNum As Integer

                    ' Randomize reseeds from the timer on each pass. The x offsets reach half the
                    ' pen width and the y offsets the full pen width, and they are subtracted from
                    ' yy, so dots land above and to the sides of the cursor. Example: PenWidth 10
                    ' puts dots up to 5 px sideways and 10 px up.
                    For I = 1 To Bnum
                        Randomize()
                        xmod = Rnd() * PenWidth / 2
                        ymod = Rnd() * PenWidth
                        xmod2 = Rnd() * PenWidth / 2
                        ymod2 = Rnd() * PenWidth
                        Dim rmod1 As Integer = Rnd() * PenWidth / 2
                        Dim rmod2 As Integer = Rnd() * PenWidth
                        Dim rmod3 As Integer = Rnd() * PenWidth / 2
                        Dim rmod4 As Integer = Rnd() * PenWidth
                        Dim rmod5 As Integer = Rnd() * PenWidth / 2
                        Dim rmod6 As Integer = Rnd() * PenWidth
                        Dim testnum As Integer = PenWidth
                        ' Int(PenWidth * Rnd() + 5) lies between 5 and PenWidth + 4 (5 to 14 for
                        ' PenWidth 10). For widths of 5 or less, rmod keeps whatever value it had
                        ' before.
                        If PenWidth > 5 Then
                            rmod = Int(PenWidth * Rnd() + 5)
                        End If

                        If MyChalkLight = True Or MyChalkVeryLight = True Or MyChalkMedium = True Or MyChalkHard = True Or MyChalkVeryHard = True Then
                            ' A zero softness gets a default for the active chalk. Each later
                            ' check applies only while the value is still 0, so the first matching
                            ' chalk in this order wins. The new ColorSoftValue persists after the
                            ' routine.
                            If ColorSoftValue = 0 And MyChalkVeryLight = True Then ColorSoftValue = 1
                            If ColorSoftValue = 0 And MyChalkLight = True Then ColorSoftValue = 2
                            If ColorSoftValue = 0 And MyChalkMedium = True Then ColorSoftValue = 3
                            If ColorSoftValue = 0 And MyChalkHard = True Then ColorSoftValue = 15
                            If ColorSoftValue = 0 And MyChalkVeryHard = True Then ColorSoftValue = 20
                            CurrentSprayColor = Color.FromArgb(ColorSoftValue, PenColor)
                            CurrentSprayPrevColor = Color.FromArgb(ColorSoftValue, PrevColor)
                        End If

                        ' SprayBlend uses the fading temp colours from the blend step above;
                        ' otherwise the plain pen and previous colours are used.
                        If SprayBlend = True Then
                            CurrentSprayTemp = pencolortemp
                            CurrentSprayColor = CurrentSprayTemp
                        Else
                            CurrentSprayTemp = PenColor
                            CurrentSprayColor = CurrentSprayTemp
                        End If

                        If SprayBlend = True Then
                            PrevSprayTemp = prevcolortemp
                            CurrentSprayPrevColor = PrevSprayTemp
                        Else
                            PrevSprayTemp = PrevColor
                            CurrentSprayPrevColor = PrevSprayTemp
                        End If

                        ' Fine spray makes the second-colour dots use the pen colour too, so all
                        ' dots match.
                        If mnuPaintingSprayFine.Checked = True Then
                            CurrentSprayPrevColor = PenColor
                            PrevSprayTemp = PenColor
                        End If


                        PS = New SolidBrush(CurrentSprayColor)
                        PSS = New SolidBrush(CurrentSprayPrevColor)
                        ' For bushes, offsets under 5 are replaced by rmod. With PenWidth above 5,
                        ' this keeps those dots at least 5 px from the cursor.
                        If MyBushes = True Then
                            If ymod < 5 Then ymod = rmod
                        End If
                        If MyBushes = True Then
                            If ymod2 < 5 Then ymod2 = rmod
                        End If
                        If MyBushes = True Then
                            If rmod2 < 5 Then rmod2 = rmod
                        End If
                        If MyBushes = True Then
                            If rmod4 < 5 Then rmod4 = rmod
                        End If
                        If MyBushes = True Then
                            If rmod6 < 5 Then rmod6 = rmod
                        End If

                        mySmallNum = -Int(PenWidth / 2)
                        mySmallNum = 0

                        ' Dots are placed in left/right mirror pairs around the cursor. PenThick
                        ' False adds the right-hand twin, MySpray2 adds second-colour dots, and
                        ' bushes add a square and extra right-hand dots. Bushes also repaint after
                        ' every pass.
                        If MyBushes = True Then
                            G.FillRectangle(PS, xx + xmod - mySmallNum, yy - ymod - mySmallNum, PaintThickness, PaintThickness)
                        End If
                        G.FillEllipse(PS, xx - xmod - mySmallNum, yy - ymod - mySmallNum, PaintThickness, PaintThickness)
                        If PenThick = False Then
                            G.FillEllipse(PS, xx + xmod - mySmallNum, yy - ymod - mySmallNum, PaintThickness, PaintThickness)
                        End If
                        If MySpray2 = True Then
                            G.FillEllipse(PSS, xx - xmod2 - mySmallNum, yy - ymod2 - mySmallNum, PaintThickness, PaintThickness)
                        End If


                        If PenThick = False Then
                            If MySpray2 = True Then
                                G.FillEllipse(PSS, xx + xmod2 - mySmallNum, yy - ymod2 - mySmallNum, PaintThickness, PaintThickness)
                            End If
                        End If
                        If MySpray2 = True And MyBushes = True Then
                            G.FillEllipse(PSS, xx + xmod2 - mySmallNum, yy - ymod2 - mySmallNum, PaintThickness, PaintThickness)
                        End If
                        G.FillEllipse(PS, xx - rmod1 - mySmallNum, yy - rmod2 - mySmallNum, PaintThickness, PaintThickness)
                        If PenThick = False Then
                            G.FillEllipse(PS, xx + rmod1 - mySmallNum, yy - rmod2 - mySmallNum, PaintThickness, PaintThickness)
                        End If
                        If MyBushes = True Then
                            G.FillEllipse(PS, xx + rmod1 - mySmallNum, yy - rmod2 - mySmallNum, PaintThickness, PaintThickness)
                        End If
                        If MySpray2 = True Then
                            G.FillEllipse(PSS, xx - rmod3 - mySmallNum, yy - rmod4 - mySmallNum, PaintThickness, PaintThickness)
                        End If
                        If PenThick = False Then
                            If MySpray2 = True Then
                                G.FillEllipse(PSS, xx + rmod3 - mySmallNum, yy - rmod4 - mySmallNum, PaintThickness, PaintThickness)
                            End If
                        End If
                        If MyBushes = True Then
                            If MySpray2 = True Then
                                G.FillEllipse(PSS, xx + rmod3 - mySmallNum, yy - rmod4 - mySmallNum, PaintThickness, PaintThickness)
                            End If
                        End If
                        If MyBushes = True Then picDrawOn.Refresh()
                        PS.Dispose()
                        PSS.Dispose()
                    Next
                    picDrawOn.Refresh()
                    ' Records the bush settings in the LSPB fields. It then draws two pairs of
                    ' 1-px PrevColor stems, mirrored about the cursor's vertical, from (xx∓Xpos1,
                    ' yy-Ypos1) toward (xx∓Xpos2, yy-Ypos2). These lines come after this call's
                    ' last Refresh, and the width, caps and colour set on P remain afterward.
                    If MyBushes = True Then
                        LSPBI = CurrentWidthIndex
                        LSPBW = PenWidth
                        LSPBCC = PenColor
                        LSPBPC = PrevColor
                        LSPBT = ColorSoftValue
                        For I = 1 To 2
                            Randomize()
                            Xpos1 = Rnd() * PenWidth
                            ' Adding 5 keeps the outer stem ends 5 to PenWidth+5 px above the
                            ' cursor. Example: PenWidth 8 gives 5 to 13 px up, with the inner ends
                            ' within 2 px.
                            Ypos1 = Rnd() * PenWidth + 5
                            Xpos2 = Rnd() * PenWidth / 4
                            Ypos2 = Rnd() * PenWidth / 4
                            P.Color = PrevColor
                            P.Width = 1
                            P.StartCap = LineCap.Round
                            P.EndCap = LineCap.Round
                            G.DrawLine(P, xx - Xpos1, yy - Ypos1, xx - Xpos2, yy - Ypos2)
                            G.DrawLine(P, xx + Xpos1, yy - Ypos1, xx + Xpos2, yy - Ypos2)
                        Next
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws four lines from the cursor out to random mirrored points, one in each diagonal
    ''' direction, scaled by FurWidth. Example: FurWidth 20 with xmod 7 and ymod 12 reaches (xx±7,
    ''' yy±12).
    ''' </summary>
    Private Sub MM_SnowFlakes()
        If MySnowFlakes = True Then
            If MMdown = True Then
                On Error Resume Next
                System.Windows.Forms.Cursor.Current = Cursors.UpArrow
                ShowCursor()
                xmod = Rnd() * FurWidth
                ymod = Rnd() * FurWidth
                P.Color = PenColor
                P.Width = PenWidth
                P.StartCap = LineCap.Round
                P.EndCap = LineCap.Round
                G.DrawLine(P, xx - xmod, yy - ymod, xx, yy)
                G.DrawLine(P, xx + xmod, yy - ymod, xx, yy)
                G.DrawLine(P, xx - xmod, yy + ymod, xx, yy)
                G.DrawLine(P, xx + xmod, yy + ymod, xx, yy)
                picDrawOn.Refresh()
                ' In kaleidoscope mode, PenWidth is set back to TpenWidth after drawing.
                If MyKaleidoScope = True Then
                    PenWidth = TpenWidth
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws a rectangle outline through G on every move while dragging, so a trail of rectangles
    ''' builds up from the down point.
    ''' </summary>
    Private Sub MM_SquareThings()
        On Error Resume Next
        If MySquareThings = True Then
            If MMdown = True Then
                If FirstClick = True Then
                    FirstClick = False
                Else
                    If LineSmoothing = True Then
                        G.SmoothingMode = SmoothingMode.AntiAlias
                    Else
                        G.SmoothingMode = SmoothingMode.HighSpeed
                    End If

                    System.Windows.Forms.Cursor.Current = Cursors.Hand

                    ShowCursor()

                    FirstRect = False

                    ' The checks run in order and each can overwrite the last, so Solid wins when
                    ' several styles are set.
                    If MyDesignsDash = True Then
                        P.DashStyle = Drawing2D.DashStyle.Dash
                    End If
                    If MyDesignsDot = True Then
                        P.DashStyle = Drawing2D.DashStyle.Dot
                    End If
                    If MyDesignsDashDot = True Then
                        P.DashStyle = Drawing2D.DashStyle.DashDot
                    End If
                    If MyDesignsDashDotDot = True Then
                        P.DashStyle = Drawing2D.DashStyle.DashDotDot
                    End If
                    If MyDesignsSolid = True Then
                        P.DashStyle = Drawing2D.DashStyle.Solid
                    End If

                    ' The outline lags one move, because Pwidth and Pheight are updated only after
                    ' drawing.
                    If (xx - Xdown) < 0 Then
                        Xstart = Xdown - Pwidth
                    Else
                        Xstart = Xdown
                    End If
                    If (yy - Ydown) < 0 Then
                        Ystart = Ydown - Pheight
                    Else
                        Ystart = Ydown
                    End If
                    ' Quick blocks step the colour by 10 on each move. With Rbig, bb falls by 10;
                    ' once bb reaches 0 or less it resets to 200 and gg drops by 10, and gg wraps
                    ' into rr the same way. Example: rr 150, gg 100, bb 0 become bb 200, gg 90,
                    ' then bb 190. Gbig and Bbig rotate the channels the same way.
                    If MyQuickBlocks = True Then
                        If NormalColors = True Then
                            If Rbig = True Then
                                If rr <= 0 Then rr = 200
                                If gg <= 0 Then gg = 200 : rr = rr - 10
                                If bb <= 0 Then bb = 200 : gg = gg - 10
                                bb = bb - 10
                            End If
                            If Gbig = True Then
                                If gg <= 0 Then gg = 200
                                If bb <= 0 Then bb = 200 : gg = gg - 10
                                If rr <= 0 Then rr = 200 : bb = bb - 10
                                rr = rr - 10
                            End If
                            If Bbig = True Then
                                If bb <= 0 Then bb = 200
                                If rr <= 0 Then rr = 200 : bb = bb - 10
                                If gg <= 0 Then gg = 200 : rr = rr - 10
                                gg = gg - 10
                            End If
                        End If
                    End If

                    ' The alpha is ColorSoftValue in both cases; only the RGB source differs.
                    If NormalColors = True Then
                        P.Color = Color.FromArgb(ColorSoftValue, rr, gg, bb)
                    Else
                        P.Color = Color.FromArgb(ColorSoftValue, PenColor)
                    End If
                    P.Width = PenWidth
                    ' The rectangle uses the start and size from the previous move. The size is
                    ' then stored for the next call.
                    G.DrawRectangle(P, Xstart, Ystart, Pwidth, Pheight)
                    PXdown = Xdown
                    PYdown = Ydown
                    Pwidth = Math.Abs(xx - Xdown)
                    Pheight = Math.Abs(yy - Ydown)
                    WidthMsg = "  Squares"
                    picDrawOn.Refresh()
                End If
            End If
        End If
    End Sub

End Class
