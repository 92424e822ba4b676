Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Drawing.Imaging
Imports System.Media


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows a preview of picHold.Image warped into a parallelogram. The shape depends on the
    ''' checked warp menu item, the press point Xdown/Ydown and the current point xx/yy.
    ''' </summary>
    Public Sub MM_CopyWarp()
        ' DrawImage reads three points as the image's upper-left, upper-right and lower-left
        ' corners. The fourth corner is implied, so every warp is a parallelogram.
        Dim WarpPoints(2) As Point
        Dim TempWarpWidth As Integer
        Dim TempWarpHeight As Integer


        If MyCopyWarp = True Then

            ' From here on, any runtime error, such as a missing image, is skipped and the next
            ' statement runs.
            On Error Resume Next

            ' When either kids-menu flag is set, no warp preview is drawn.
            If (KidsMenu1 Or MyKidsMenu) Then GoTo Oops

            Cursor.Current = Cursors.UpArrow
            ShowCursor()

            ' Half of CopyHold's width centres the warped image horizontally on its anchor point.
            ' The division gives a Double that is rounded to Integer, e.g. a width of 101 gives
            ' 50.5, which rounds to 50.
            TempWarpWidth = CopyHold.Width / 2
            TempWarpHeight = CopyHold.Height

            ' Each block below overwrites all three points. If several items are checked, the last
            ' matching block, Bottom, wins. If none is checked, all three points stay at (0,0).
            If mnuEditWarpBottomLeft.Checked = True Then
                WarpPoints(0) = New Point(xx - TempWarpWidth, Ydown)
                WarpPoints(1) = New Point(xx + TempWarpWidth, yy)
                WarpPoints(2) = New Point(Xdown - TempWarpWidth, Ydown + TempWarpHeight)
            End If

            If mnuEditWarpTopRightResize.Checked = True Then
                WarpPoints(0) = New Point(Xdown - TempWarpWidth, yy)
                WarpPoints(1) = New Point(xx + TempWarpWidth, yy)
                WarpPoints(2) = New Point(Xdown - TempWarpWidth, Ydown + TempWarpHeight)
            End If

            If mnuEditWarpLeftSide.Checked = True Then
                WarpPoints(0) = New Point(Xdown - TempWarpWidth, Ydown)
                WarpPoints(1) = New Point(xx + TempWarpWidth, yy)
                WarpPoints(2) = New Point(Xdown - TempWarpWidth, Ydown + TempWarpHeight)
            End If

            If mnuEditWarpRightSide.Checked = True Then
                WarpPoints(0) = New Point(xx - TempWarpWidth, yy)
                WarpPoints(1) = New Point(Xdown + TempWarpWidth, Ydown)
                WarpPoints(2) = New Point(xx - TempWarpWidth, yy + TempWarpHeight)
            End If

            ' Top keeps the top edge fixed at the press point and lets the bottom follow the
            ' mouse. Example: width 100, height 60, press (200,150), mouse (260,120) gives corners
            ' (150,150), (250,150) and (210,180).
            If mnuEditWarpTop.Checked = True Then
                WarpPoints(0) = New Point(Xdown - TempWarpWidth, Ydown)
                WarpPoints(1) = New Point(Xdown + TempWarpWidth, Ydown)
                WarpPoints(2) = New Point(xx - TempWarpWidth, yy + TempWarpHeight)
            End If

            If mnuEditWarpBottomLeftTopRight.Checked = True Then
                WarpPoints(0) = New Point(xx - TempWarpWidth, yy)
                WarpPoints(1) = New Point(Xdown + TempWarpWidth, Ydown)
                WarpPoints(2) = New Point(Xdown - TempWarpWidth, Ydown + TempWarpHeight)
            End If

            If mnuEditWarpTopLeft.Checked = True Then
                WarpPoints(0) = New Point(Xdown - TempWarpWidth, Ydown)
                WarpPoints(1) = New Point(xx + TempWarpWidth, yy)
                WarpPoints(2) = New Point(xx - TempWarpWidth, yy + TempWarpHeight)
            End If


            If mnuEditWarpBottom.Checked = True Then
                WarpPoints(0) = New Point(xx - TempWarpWidth, yy)
                WarpPoints(1) = New Point(xx + TempWarpWidth, yy)
                WarpPoints(2) = New Point(Xdown - TempWarpWidth, Ydown + TempWarpHeight)
            End If

            ' CreateGraphics draws on the control's screen surface, not into its image. The
            ' Refresh that follows repaints the control and wipes earlier previews. The second
            ' DrawImage then leaves only the current warp showing until the next repaint.
            Dim WarpGraphics As Graphics = picDrawOn.CreateGraphics
            WarpGraphics.DrawImage(picHold.Image, WarpPoints)
            WarpGraphics.Dispose()
            picDrawOn.Refresh()
            WarpGraphics = picDrawOn.CreateGraphics
            WarpGraphics.DrawImage(picHold.Image, WarpPoints)
            WarpGraphics.Dispose()

        End If

        Exit Sub
Oops:
        Exit Sub
    End Sub

    ''' <summary>
    ''' Previews a cube at the mouse point. It draws picHold.Image three times: as a front face, a
    ''' top face and a side face. All sizes scale with PenWidth.
    ''' </summary>
    Public Sub MM_Cube()

        ' Only the first array gets a size here. The other two are sized by the ReDim statements
        ' below.
        Dim CubePoints(2), CubeJetPoints(), CubeJet2Points() As Point

        If MyCubeNow = True Then
            On Error Resume Next

            Call CheckForBitMap()

            ' Without the bitmap check passing, no cube is drawn.
            If BitMaped = False Then GoTo Oops

            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If

            ' PenColor is saved and restored at the end, so the user's colour is unchanged when
            ' the method finishes.
            HoldColor = PenColor
            Dim TempTempCubeWidth As Single = PenWidth

            ' The front face is 32 units wide and 28 tall, with PenWidth as the unit. Example:
            ' PenWidth 2 at (100,100) gives corners (68,92), (132,92) and (68,148).
            CubePoints(0) = New Point(xx - (16 * TempTempCubeWidth), yy - (4 * TempTempCubeWidth))
            CubePoints(1) = New Point(xx + (16 * TempTempCubeWidth), yy - (4 * TempTempCubeWidth))
            CubePoints(2) = New Point(xx - (16 * TempTempCubeWidth), yy + (24 * TempTempCubeWidth))

            ReDim CubeJetPoints(2)
            ReDim CubeJet2Points(2)

            ' The cube-right option shears the top face 12 units right and 9 up, and attaches the
            ' side face to the front's right edge. Example: PenWidth 2 at (100,100) gives a top
            ' face with corners (92,74), (156,74) and (68,92).
            If mnuEditCubeRight.Checked = True Then
                CubeJetPoints(0) = New Point(xx - (4 * TempTempCubeWidth), yy - (13 * TempTempCubeWidth))
                CubeJetPoints(1) = New Point(xx + (28 * TempTempCubeWidth), yy - (13 * TempTempCubeWidth))
                CubeJetPoints(2) = New Point(xx - (16 * TempTempCubeWidth), yy - (4 * TempTempCubeWidth))
                CubeJet2Points(0) = New Point(xx + (16 * TempTempCubeWidth), yy - (4 * TempTempCubeWidth))
                CubeJet2Points(1) = New Point(xx + (28 * TempTempCubeWidth), yy - (13 * TempTempCubeWidth))
                CubeJet2Points(2) = New Point(xx + (16 * TempTempCubeWidth), yy + (24 * TempTempCubeWidth))
            Else
                ' The other option mirrors the top face to the left. For the side face, the
                ' upper-right corner lies left of the upper-left, so the image is flipped
                ' horizontally on the left side.
                CubeJetPoints(0) = New Point(xx - (28 * TempTempCubeWidth), yy - (13 * TempTempCubeWidth))
                CubeJetPoints(1) = New Point(xx + (4 * TempTempCubeWidth), yy - (13 * TempTempCubeWidth))
                CubeJetPoints(2) = New Point(xx - (16 * TempTempCubeWidth), yy - (4 * TempTempCubeWidth))
                CubeJet2Points(0) = New Point(xx - (16 * TempTempCubeWidth), yy - (4 * TempTempCubeWidth))
                CubeJet2Points(1) = New Point(xx - (28 * TempTempCubeWidth), yy - (13 * TempTempCubeWidth))
                CubeJet2Points(2) = New Point(xx - (16 * TempTempCubeWidth), yy + (24 * TempTempCubeWidth))
            End If


            ' This uses the same draw, refresh, redraw sequence as the warp preview, so only the
            ' current cube stays on screen.
            Dim CubeGraphics As Graphics = picDrawOn.CreateGraphics
            CubeGraphics.DrawImage(picHold.Image, CubePoints)
            CubeGraphics.DrawImage(picHold.Image, CubeJetPoints)
            CubeGraphics.DrawImage(picHold.Image, CubeJet2Points)
            CubeGraphics.Dispose()
            picDrawOn.Refresh()
            CubeGraphics = picDrawOn.CreateGraphics
            CubeGraphics.DrawImage(picHold.Image, CubePoints)
            CubeGraphics.DrawImage(picHold.Image, CubeJetPoints)
            CubeGraphics.DrawImage(picHold.Image, CubeJet2Points)
            CubeGraphics.Dispose()

            PenColor = HoldColor

        End If

        Exit Sub
Oops:
        Exit Sub
    End Sub

    ''' <summary>
    ''' Draws decorative strands between the last drawn point (Pxx,Pyy) and the mouse, on roughly
    ''' one move in six. With FlatLines set, it instead scatters short one-pixel strokes at the
    ''' mouse point.
    ''' </summary>
    Private Sub MM_DesignDraw()
        Dim Size As Integer

        If MyDesignDraw = True Then

            On Error Resume Next

            ' With auto-click on, nothing is drawn while the mouse is still at its press point.
            If AutoClick = True And Xdown = xx And Ydown = yy Then GoTo Oops

            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If


            Cursor.Current = Cursors.UpArrow
            FirstTime = False

            If I > 5 Then
                I = 1
            Else
                I = I + 1
                GoTo Oops
            End If

            ' The current width index, width, colours and soft value are recorded into two groups
            ' of fields. When ColorFade is on, the LDD group takes the fade transparency and
            ' colours instead.
            P.Color = PenColor
            P.Width = PenWidth
            LDDI = CurrentWidthIndex
            LDDW = PenWidth
            LDDCC = PenColor
            LDDPC = PrevColor
            LDDT = ColorSoftValue

            LFLI = CurrentWidthIndex
            LFLW = PenWidth
            LFLCC = PenColor
            LFLPC = PrevColor
            LFLT = ColorSoftValue

            If ColorFade = True Then
                LDDT = ColorFadeTrans
                LDDCC = ColorFadeColor
                LDDPC = ColorFadePrevious
            End If

            Randomize()

            ' Size is the strand spread in pixels. It stays 0 when no size flag is set. If several
            ' flags are set, Large wins because it is checked last.
            If SmallDesign = True Then Size = 5
            If MediumDesign = True Then Size = 10
            If LargeDesign = True Then Size = 20

            ' Each random offset is Rnd() times Size, rounded when stored in an integer, so it
            ' falls in 0..Size. Example: Size 10 gives values 0 to 10.
            xmod = Rnd() * Size
            ymod = Rnd() * Size

            xmod2 = Rnd() * Size
            ymod2 = Rnd() * Size

            Dim zz As Integer
            Dim ModOne As Integer
            Dim ModTwo As Integer
            Dim ModThree As Integer
            Dim NMod1 As Integer
            Dim NMod2 As Integer

            NMod1 = Rnd() * Size
            zz = Rnd() * Size
            ModOne = Rnd() * Size
            ModThree = Rnd() * Size
            ModTwo = Rnd() * Size
            NMod2 = Rnd() * Size

            ShowCursor()

            Cursor.Current = Cursors.UpArrow

            ' The strands are offset across the direction of travel. When vertical movement
            ' dominates, the offsets are horizontal. Otherwise, the Else branch uses vertical
            ' offsets.
            If Math.Abs(xx - Pxx) < Math.Abs(yy - Pyy) Then

                'line is moving up/down

                P.Color = PenColor

                If FlatLines = False Then
                    ' kl is Static, so its count carries across calls. It is shared by all eight
                    ' bracket tests: each matching test adds one, and the sixth hit resets it and
                    ' skips its line. Movement of 2 pixels or less on either axis draws no
                    ' bracket. A diagonal move matches two of the tests.
                    Static kl As Integer

                    If xx > Pxx + 2 And yy > Pyy + 2 Then
                        kl = kl + 1
                        If kl > 5 Then
                            kl = 0
                        Else
                            G.DrawLine(P, Pxx, Pyy - Size, xx + Size, yy)
                        End If
                    End If

                    If xx < Pxx - 2 And yy > Pyy + 2 Then
                        kl = kl + 1
                        If kl > 5 Then
                            kl = 0
                        Else
                            G.DrawLine(P, Pxx, Pyy - Size, xx - Size, yy)
                        End If
                    End If

                    If xx > Pxx + 2 And yy < Pyy - 2 Then
                        kl = kl + 1
                        If kl > 5 Then
                            kl = 0
                        Else
                            G.DrawLine(P, Pxx, Pyy + Size, xx + Size, yy)
                        End If
                    End If

                    If xx < Pxx - 2 And yy < Pyy - 2 Then
                        kl = kl + 1
                        If kl > 5 Then
                            kl = 0
                        Else
                            G.DrawLine(P, Pxx, Pyy + Size, xx - Size, yy)
                        End If
                    End If

                    'side brackets

                    If xx > Pxx + 2 And yy < Pyy - 2 Then
                        kl = kl + 1
                        If kl > 5 Then
                            kl = 0
                        Else
                            G.DrawLine(P, Pxx - Size, Pyy, xx, yy - Size)
                        End If
                    End If

                    If xx < Pxx - 2 And yy < Pyy - 2 Then
                        kl = kl + 1
                        If kl > 5 Then
                            kl = 0
                        Else
                            G.DrawLine(P, Pxx + Size, Pyy, xx, yy - Size)
                        End If
                    End If

                    If xx < Pxx - 2 And yy > Pyy + 2 Then
                        kl = kl + 1
                        If kl > 5 Then
                            kl = 0
                        Else
                            G.DrawLine(P, Pxx + Size, Pyy, xx, yy + Size)
                        End If
                    End If

                    If xx > Pxx + 2 And yy > Pyy + 2 Then
                        kl = kl + 1
                        If kl > 5 Then
                            kl = 0
                        Else
                            G.DrawLine(P, Pxx - Size, Pyy, xx, yy + Size)
                        End If
                    End If


                End If

                ' This draws a band of lines from the previous point to the current one,
                ' alternating PenColor and PrevColor. The outer lines sit at plus and minus Size.
                ' Swapped offset pairs, such as NMod1/ModOne and then ModOne/NMod1, make the inner
                ' lines cross.
                If FlatLines = False Then
                    P.Color = PenColor
                    G.DrawLine(P, xx + Size, yy, Pxx + Size, Pyy)
                    G.DrawLine(P, xx + xmod, yy, Pxx + xmod, Pyy)

                    P.Color = PrevColor
                    G.DrawLine(P, xx + xmod2, yy, Pxx + ModTwo, Pyy)

                    P.Color = PenColor
                    G.DrawLine(P, xx + NMod1, yy, Pxx + ModOne, Pyy)

                    P.Color = PrevColor
                    G.DrawLine(P, xx + ModOne, yy, Pxx + NMod1, Pyy)

                    P.Color = PenColor
                    G.DrawLine(P, xx + ModTwo, yy, Pxx + xmod2, Pyy)
                    G.DrawLine(P, xx - xmod, yy, Pxx - xmod, Pyy)

                    P.Color = PrevColor
                    G.DrawLine(P, xx - xmod2, yy, Pxx - ModTwo, Pyy)

                    P.Color = PenColor
                    G.DrawLine(P, xx - NMod1, yy, Pxx - ModOne, Pyy)

                    P.Color = PrevColor
                    G.DrawLine(P, xx - ModOne, yy, Pxx - NMod1, Pyy)

                    P.Color = PenColor
                    G.DrawLine(P, xx - ModTwo, yy, Pxx - xmod2, Pyy)

                    P.Color = PenColor
                    G.DrawLine(P, xx - Size, yy, Pxx - Size, Pyy)
                End If

                picDrawOn.Refresh()

            Else
                ' This mirrors the vertical-movement band, with the offsets applied to y. No
                ' bracket lines are drawn on this branch.
                If FlatLines = False Then
                    P.Color = PenColor
                    G.DrawLine(P, xx, yy + Size, Pxx, Pyy + Size)
                    G.DrawLine(P, xx, yy + ymod, Pxx, Pyy + ymod)

                    P.Color = PrevColor
                    G.DrawLine(P, xx, yy + ymod2, Pxx, Pyy + NMod2)

                    P.Color = PenColor
                    G.DrawLine(P, xx, yy + zz, Pxx, Pyy + ModThree)

                    P.Color = PrevColor
                    G.DrawLine(P, xx, yy + ModThree, Pxx, Pyy + zz)

                    P.Color = PenColor
                    G.DrawLine(P, xx, yy + NMod2, Pxx, Pyy + ymod2)

                    G.DrawLine(P, xx, yy - ymod, Pxx, Pyy - ymod)

                    P.Color = PrevColor
                    G.DrawLine(P, xx, yy - ymod2, Pxx, Pyy - NMod2)

                    P.Color = PenColor
                    G.DrawLine(P, xx, yy - zz, Pxx, Pyy - ModThree)

                    P.Color = PrevColor
                    G.DrawLine(P, xx, yy - ModThree, Pxx, Pyy - zz)

                    P.Color = PenColor
                    G.DrawLine(P, xx, yy - NMod2, Pxx, Pyy - ymod2)

                    P.Color = PenColor
                    G.DrawLine(P, xx, yy - Size, Pxx, Pyy - Size)

                End If

                picDrawOn.Refresh()
            End If

            If FlatLines = True Then
                I = 1
                Do

                    Randomize()

                    xmod = Rnd() * PenWidth
                    ymod = Rnd() * PenWidth
                    Dim yyy As Integer
                    yyy = Rnd() * 6

                    ' The width set here lasts only until the next drawing call, which sets
                    ' P.Width from PenWidth again.
                    P.Width = 1

                    If FlatRight = True Then
                        G.DrawLine(P, xx, yy, xx + xmod, yy + yyy)
                    End If

                    If FlatLeft = True Then
                        G.DrawLine(P, xx, yy, xx - xmod, yy + yyy)
                    End If


                    Randomize()

                    xmod = Rnd() * PenWidth
                    ymod = Rnd() * PenWidth

                    yyy = Rnd() * 6

                    If FlatRight = True Then
                        G.DrawLine(P, xx, yy, xx + xmod, yy - yyy)
                    End If

                    If FlatLeft = True Then
                        G.DrawLine(P, xx, yy, xx - xmod, yy - yyy)
                    End If

                    ' flip is kept between calls, so the colour alternation continues from where
                    ' the previous call left off.
                    If flip = True Then
                        P.Color = PenColor
                        flip = False
                    Else
                        P.Color = PrevColor
                        flip = True
                    End If

                    I = I + 1

                Loop Until I > 5
            End If

            ' These update only on calls that draw. After throttled calls, the next segment starts
            ' at the last drawn point and so spans all the skipped moves.
            Pxx = xx
            Pyy = yy

        End If

Oops:

    End Sub

    ''' <summary>
    ''' Draws a freehand stroke while the left button is held. It has soft, neon and erase variants
    ''' and four fixed-angle "knife" strokes. The stroke runs from xpos/ypos, which this method
    ''' reads but does not update, to xx/yy.
    ''' </summary>
    Private Sub MM_DrawOn()
        Dim X, Y As Integer
        Dim CCRect As Rectangle
        Dim b As SolidBrush
        If MyDrawOn = True And MMdown = True Then
            On Error Resume Next

            ' The first move after a click is swallowed, and the flag is cleared so later moves
            ' draw.
            If FirstClick = True Then
                FirstClick = False
                GoTo Oops
            End If

            ' This returns before the Oops label, so the smoothing reset at the end does not run
            ' for other buttons.
            If MouseButtons <> Windows.Forms.MouseButtons.Left Then Exit Sub

            ShowCursor()
            Cursor.Current = Cursors.UpArrow

            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If


            ' Round joins, plus round or square caps, decide how consecutive segments meet and how
            ' the stroke ends.
            P.LineJoin = LineJoin.Round
            If DrawSquareEnds = False Then
                P.StartCap = LineCap.Round
                P.EndCap = LineCap.Round
            Else
                P.StartCap = LineCap.Square
                P.EndCap = LineCap.Square
            End If
            P.Width = PenWidth
            P.Color = PenColor

            ' Soft and neon use a colour with alpha 20 for a translucent first pass. If both flags
            ' are set, neon's PrevColor wins.
            If MyDrawOnSoft = True Then P.Color = Color.FromArgb(20, PenColor)
            If MyDrawOnNeon = True Then P.Color = Color.FromArgb(20, PrevColor)

            ' The current settings are recorded into groups of fields, one per drawing mode. When
            ' ColorFade is on, the LD and LSP groups take the fade values.
            If mnuDrawOn.Checked = True Then
                LDI = CurrentWidthIndex
                LDW = PenWidth
                LDCC = PenColor
                LDPC = PrevColor
                LDT = ColorSoftValue
            End If

            If MyDrawOnSoft = True Then
                LDABI = CurrentWidthIndex
                LDABW = PenWidth
                LDABCC = PenColor
                LDABPC = PrevColor

                LDABT = ColorSoftValue

            End If

            If MyDrawOnNeon = True Then
                LDNBI = CurrentWidthIndex
                LDNBW = PenWidth
                LDNBCC = PenColor
                LDNBPC = PrevColor

                LDNBT = ColorSoftValue

            End If

            If ColorFade = True Then
                LSPT = ColorFadeTrans
                LDT = ColorFadeTrans
                LSPCC = ColorFadeColor
                LSPPC = ColorFadePrevious

                LDCC = ColorFadeColor
                LDPC = ColorFadePrevious

            End If

            ' This is the first pass for erase, soft and neon. It draws at PenWidth minus 2, using
            ' ScreenColor when erasing and the translucent colour for soft and neon.
            If (MyEraseDraw = True Or MyDrawOnSoft = True Or MyDrawOnNeon = True) Then

                If MyEraseDraw = True Then
                    P.Color = ScreenColor
                End If

                If LineSmoothing = True Then
                    G.SmoothingMode = SmoothingMode.AntiAlias
                Else
                    G.SmoothingMode = SmoothingMode.HighSpeed
                End If

                P.Width = PenWidth - 2

                If DrawSquareEnds = False Then
                    G.DrawLine(P, xpos, ypos, xx, yy)
                Else
                    ' The square is centred on the mouse point. Example: PenWidth 9 at xx 100
                    ' gives 100 - 4.5 = 95.5, which rounds to 96.
                    X = xx - PenWidth / 2
                    Y = yy - PenWidth / 2
                    b = New SolidBrush(P.Color)
                    CCRect = New Rectangle(X, Y, PenWidth, PenWidth)
                    G.FillRectangle(b, CCRect)
                    b.Dispose()
                End If

                ' This narrows the pen for the opaque second pass, so a solid core sits inside the
                ' translucent stroke. Widths under 50 lose 15, 50 to 100 lose 20, and over 100
                ' lose 30. Example: 60 gives 40.
                If (MyDrawOnSoft = True Or MyDrawOnNeon = True) And PenWidth < 50 Then P.Width = PenWidth - 15
                If (MyDrawOnSoft = True Or MyDrawOnNeon = True) And PenWidth > 49 And PenWidth < 101 Then P.Width = PenWidth - 20
                If (MyDrawOnSoft = True Or MyDrawOnNeon = True) And PenWidth > 100 Then P.Width = PenWidth - 30

                P.Color = PenColor
            End If

            ' Erasing turns smoothing off, so anti-aliased edges do not blend with the background.
            If MyEraseDraw = True Then G.SmoothingMode = SmoothingMode.None
            P.Color = PenColor
            ' Each knife option draws a 5-pixel-wide stroke, PenWidth long, from the mouse point
            ' at a fixed angle. The options are flat right, up-right, up-left and straight up.
            ' Otherwise, the normal line or square is drawn at the current P.Width.
            If mnuDrawingKnifeFlat.Checked = True Then
                P.Width = 5
                G.DrawLine(P, xx, yy, xx + PenWidth, yy)

            ElseIf mnuDrawingKnifePlus45.Checked Then
                P.Width = 5
                G.DrawLine(P, xx, yy, xx + PenWidth, yy - PenWidth)

            ElseIf mnuDrawingKnifeMinus45.Checked Then
                P.Width = 5
                G.DrawLine(P, xx, yy, xx - PenWidth, yy - PenWidth)

            ElseIf mnuDrawingKnife180.Checked Then
                P.Width = 5
                G.DrawLine(P, xx, yy, xx, yy - PenWidth)
            Else
                If DrawSquareEnds = False Then
                    G.DrawLine(P, xpos, ypos, xx, yy)
                Else
                    X = xx - PenWidth / 2
                    Y = yy - PenWidth / 2
                    b = New SolidBrush(PenColor)
                    CCRect = New Rectangle(X, Y, PenWidth, PenWidth)
                    G.FillRectangle(b, CCRect)
                    b.Dispose()
                End If
            End If
            I = I + 1

            If I > 2 Then
                picDrawOn.Refresh()
                I = 0
            End If
            picDrawOn.Refresh()
        End If

Oops:
        ' This runs whenever the method reaches the end, including when the mode flag or button
        ' state is off, so G always leaves with smoothing off.
        G.SmoothingMode = SmoothingMode.None
    End Sub


End Class
