' Mouse-move drawing routines for the form's drawing surface: an eraser, a bug-like "fuzzy" brush,
' a ripple brush and a hair-arc brush. Each routine runs only when its own mode flag is set. Each
' reads the current pointer position from xx/yy and mostly paints with the shared pen P.
' Persistent marks go through G, while a short-lived Graphics from picDrawOn.CreateGraphics draws
' overlays that the next Refresh or repaint can wipe. The brush routines also share the
' FirstClick, PrevXX/PrevYY, Xpos/Ypos and mod fields, so calling one can change what the next one
' draws.
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports System.Object
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.FileIO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'To make the line more smooth
    ' 10/03/05 - Eraser routine 
    ' 06/12/05 - to double-dash our line

    Public Sub MM_Eraser()

        Dim Er As Integer
        Dim A As SolidBrush
        Dim EraserRect As Rectangle

        ' Er stays 0 if no size flag is set, giving an empty rectangle; if several flags are set,
        ' the later test wins, so Large overrides Medium and Small.
        If MyEraser = True Then

            Cursor.Current = Cursors.Cross
            ShowCursor()
            If SmallEraser = True Then
                Er = 10
            End If
            If MediumEraser = True Then
                Er = 20
            End If
            If LargeEraser = True Then
                Er = 40
            End If
            ' Centres the square on the pointer: xx = 100 with Er = 20 gives WeX = 100 - 10 = 90,
            ' so the square spans 90 to 110.
            Dim WeX As Integer = CInt(xx - Er / 2)
            Dim WeY As Integer = CInt(yy - Er / 2)

            ' Erasing paints ScreenColor into G, so the cleared area keeps the background colour
            ' rather than becoming transparent.
            A = New SolidBrush(ScreenColor)
            EraserRect = New Rectangle(WeX, WeY, Er, Er)
            G.FillRectangle(A, EraserRect)
            A.Dispose()

            P.Color = Color.Black
            P.Width = 2
            P.DashStyle = DashStyle.Solid

            ' The black outline goes only onto the control's surface, not into G, so it marks the
            ' eraser's position without becoming part of the drawing.
            Dim sg As Graphics = picDrawOn.CreateGraphics
            sg.DrawRectangle(P, WeX, WeY, Er, Er)
            ' Refresh repaints the control and wipes the outline drawn just before it, so the
            ' outline is drawn again afterwards to stay visible until the next repaint.
            picDrawOn.Refresh()
            sg.DrawRectangle(P, WeX, WeY, Er, Er)
            sg.Dispose()

        End If

    End Sub

    'Fuzzy brush subs
    Public Sub MM_FuzzyBrush()
        If MyFuzzyBrush = True And MMdown = True Then
            Dim iter, kk, kkk, c As Integer
            Dim h As SolidBrush, M As SolidBrush
            Dim MouseMove1, MouseMove2, minus As Integer
            Dim Move1, Move2, Move3, Move4 As Integer

            ' The first move after a press is consumed only to clear FirstClick, so nothing is
            ' painted at the press point itself.
            If FirstClick Then
                FirstClick = False
                Exit Sub
            End If

            If MouseButtons = Windows.Forms.MouseButtons.Right Then Exit Sub

            If LineSmoothing Then
                G.SmoothingMode = SmoothingMode.HighQuality
            Else
                G.SmoothingMode = SmoothingMode.AntiAlias
            End If

            picDrawOn.Cursor = Cursors.UpArrow
            Randomize()
            ' Rnd returns a value in [0, 1), and the Integer targets round it: with PenWidth = 10,
            ' a draw of 0.47 gives Move3 = 5. Horizontal spread reaches PenWidth, and vertical
            ' spread reaches twice that.
            xmod = PenWidth * Rnd()
            ymod = 2 * PenWidth * Rnd()
            xmod2 = PenWidth * Rnd()
            ymod2 = 2 * PenWidth * Rnd()
            Move3 = PenWidth * Rnd()
            Move4 = 2 * PenWidth * Rnd()
            Move1 = PenWidth * Rnd()
            Move2 = 2 * PenWidth * Rnd()
            MouseMove1 = PenWidth * Rnd()
            MouseMove2 = 2 * PenWidth * Rnd()
            c = PenWidth

            'random it if its more than 5 thickness
            If PenWidth > 5 Then rmod = Int(PenWidth * Rnd() + 5)
            '**** full paint
            M = New SolidBrush(Color.Blue)
            Dim sg As Graphics = picDrawOn.CreateGraphics

            'EYE
            '****************************************
            kkk = (PenWidth / 2)
            ' PenWidth / 2 is a Double rounded into an Integer, so an odd width such as 5 gives
            ' 2.5, which rounds to 2 (banker's rounding).
            kk = (PenWidth / 2)
            iter = (4 * PaintThickness)

            ' With the beetle option, each eye is shifted by the pointer's direction since the
            ' last move, using PrevXX/PrevYY. Moving right and down gives offsets of -20 and -10
            ' on both axes, no movement gives 0, and moving left or up gives 10 or 5 on the first
            ' eye only.
            If mnuThingsBeetle.Checked Then
                ' pupils following
                If xx > PrevXX Then
                    EyeXdiff = -20
                    EyeX2diff = -10
                End If
                If xx = PrevXX Then
                    EyeXdiff = 0
                    EyeX2diff = 0
                End If
                If xx < PrevXX Then
                    EyeXdiff = 10
                    EyeX2diff = 0
                End If
                If yy > PrevYY Then
                    EyeYdiff = -20
                    EyeY2diff = -10
                End If
                If yy = PrevYY Then
                    EyeYdiff = 0
                    EyeY2diff = 0
                End If
                If yy < PrevYY Then
                    EyeYdiff = 5
                    EyeY2diff = 0
                End If
            End If
            sg.FillEllipse(M, xx + kkk + EyeXdiff, yy - kk + EyeYdiff, iter, iter)
            sg.FillEllipse(M, xx + kkk + EyeX2diff, yy - (3 * kk) + EyeY2diff, iter, iter)

            'eye shine
            Dim N2 As SolidBrush
            N2 = New SolidBrush(Color.Yellow)
            iter = (2 * PaintThickness)
            ' When the pointer moves downward, the shine is pushed 5 pixels lower inside each eye.
            If yy > PrevYY Then
                minus = 5
            Else
                minus = 0
            End If
            sg.FillEllipse(N2, xx + kkk + EyeXdiff, yy - kk + EyeYdiff + minus, iter, iter)
            sg.FillEllipse(N2, xx + kkk + EyeX2diff, yy - (3 * kk) + EyeY2diff + minus, iter, iter)
            N2.Dispose()
            '****************************************

            'Try to fill the paint 
            h = New SolidBrush(PenColor)

            ' The ten dots form five mirrored pairs around the pointer. Without the fuzzy option
            ' they go only onto the control surface and are repainted after Refresh, so they
            ' vanish at the next repaint. With it they go into G and stay in the drawing.
            If Not mnuThingsFuzzy.Checked Then
                ' NOT fuzzy, ie solid line
                sg.FillEllipse(h, xx + xmod, yy - ymod, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx - xmod, yy - ymod, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx - xmod2, yy - ymod2, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx + xmod2, yy - ymod2, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx - Move3, yy - Move4, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx + Move3, yy - Move4, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx - Move1, yy - Move2, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx + Move1, yy - Move2, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx - MouseMove1, yy - MouseMove2, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx + MouseMove1, yy - MouseMove2, PaintThickness, PaintThickness)

                picDrawOn.Refresh()

                sg.FillEllipse(h, xx + xmod, yy - ymod, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx - xmod, yy - ymod, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx - xmod2, yy - ymod2, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx + xmod2, yy - ymod2, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx - Move3, yy - Move4, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx + Move3, yy - Move4, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx - Move1, yy - Move2, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx + Move1, yy - Move2, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx - MouseMove1, yy - MouseMove2, PaintThickness, PaintThickness)
                sg.FillEllipse(h, xx + MouseMove1, yy - MouseMove2, PaintThickness, PaintThickness)

            Else

                'if fuzzy use this
                G.FillEllipse(h, xx + xmod, yy - ymod, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx - xmod, yy - ymod, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx - xmod2, yy - ymod2, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx + xmod2, yy - ymod2, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx - Move3, yy - Move4, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx + Move3, yy - Move4, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx - Move1, yy - Move2, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx + Move1, yy - Move2, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx - MouseMove1, yy - MouseMove2, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx + MouseMove1, yy - MouseMove2, PaintThickness, PaintThickness)

                picDrawOn.Refresh()

                G.FillEllipse(h, xx + xmod, yy - ymod, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx - xmod, yy - ymod, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx - xmod2, yy - ymod2, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx + xmod2, yy - ymod2, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx - Move3, yy - Move4, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx + Move3, yy - Move4, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx - Move1, yy - Move2, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx + Move1, yy - Move2, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx - MouseMove1, yy - MouseMove2, PaintThickness, PaintThickness)
                G.FillEllipse(h, xx + MouseMove1, yy - MouseMove2, PaintThickness, PaintThickness)

            End If
            '****************************************
            'EYE
            '***************************************
            iter = (4 * PaintThickness)
            ' The eyes are drawn again after the dot passes and the Refresh, so they show on top
            ' of the body.
            sg.FillEllipse(M, xx + kkk + EyeXdiff, yy - kk + EyeYdiff, iter, iter)
            sg.FillEllipse(M, xx + kkk + EyeX2diff, yy - (3 * kk) + EyeY2diff, iter, iter)

            M.Dispose()
            h.Dispose()

            '****************************************************
            'get the next points within a circle then DrawLine
            '****************************************************
            c = (2 * PenWidth)
            ' Each of the four passes picks new random leg lengths. With PenWidth = 8 and Rnd =
            ' 0.5, Xpos2 is 1, so the direction lines end 10 pixels to the side.
            For I = 1 To 4
                Randomize()
                Xpos1 = PenWidth * Rnd()
                Ypos1 = PenWidth * Rnd() + 5
                Xpos2 = PenWidth * Rnd() / 4
                Ypos2 = PenWidth * Rnd() / 4
                P.Color = PrevColor
                P.Width = 1

                ' Both fuzzy options draw the legs into G. Otherwise they go only onto the control
                ' surface, as temporary strokes.
                If Not mnuThingsFuzzy.Checked AndAlso Not mnuThingsFuzzyWorm.Checked Then
                    ' The two longer lines point the way the pointer travelled: toward smaller x
                    ' when it moved left (PrevXX > xx), and otherwise toward larger x.
                    If PrevXX > xx Then
                        sg.DrawLine(P, xx + kkk, yy - kk, xx - 10 * Xpos2, yy + (7 * Ypos2))
                        sg.DrawLine(P, xx + kkk, yy - (2 * kk), xx - 10 * Xpos2, yy - (7 * Ypos2) - c)

                    Else
                        sg.DrawLine(P, xx + kkk, yy - kk, xx + 10 * Xpos2, yy + (7 * Ypos2))
                        sg.DrawLine(P, xx + kkk, yy - (2 * kk), xx + 10 * Xpos2, yy - (7 * Ypos2) - c)
                    End If

                    sg.DrawLine(P, xx - Xpos1, yy - Ypos1, xx - Xpos2, yy - Ypos2)
                    sg.DrawLine(P, xx + Xpos1, yy - Ypos1, xx + Xpos2, yy - Ypos2)

                    sg.DrawLine(P, xx - Xpos1, yy + Ypos1 - c, xx - Xpos2, yy + Ypos2 - c)
                    sg.DrawLine(P, xx + Xpos1, yy + Ypos1 - c, xx + Xpos2, yy + Ypos2 - c)

                Else
                    'fuzzy
                    If PrevXX > xx Then
                        G.DrawLine(P, xx + kkk, yy - kk, xx - 10 * Xpos2, yy + (7 * Ypos2))
                        G.DrawLine(P, xx + kkk, yy - (2 * kk), xx - 10 * Xpos2, yy - (7 * Ypos2) - c)

                    Else
                        G.DrawLine(P, xx + kkk, yy - kk, xx + 10 * Xpos2, yy + (7 * Ypos2))
                        G.DrawLine(P, xx + kkk, yy - (2 * kk), xx + 10 * Xpos2, yy - (7 * Ypos2) - c)
                    End If

                    G.DrawLine(P, xx - Xpos1, yy - Ypos1, xx - Xpos2, yy - Ypos2)
                    G.DrawLine(P, xx + Xpos1, yy - Ypos1, xx + Xpos2, yy - Ypos2)
                    G.DrawLine(P, xx - Xpos1, yy + Ypos1 - c, xx - Xpos2, yy + Ypos2 - c)
                    G.DrawLine(P, xx + Xpos1, yy + Ypos1 - c, xx + Xpos2, yy + Ypos2 - c)

                End If


                'delete fuzzy
                '*********************************
                If mnuThingsFuzzyWorm.Checked = False Then

                    P.Color = ScreenColor
                    G.DrawLine(P, xx - Xpos1, yy - Ypos1, xx - Xpos2, yy - Ypos2)
                    G.DrawLine(P, xx + Xpos1, yy - Ypos1, xx + Xpos2, yy - Ypos2)
                    G.DrawLine(P, xx - Xpos1, yy + Ypos1 - c, xx - Xpos2, yy + Ypos2 - c)
                    G.DrawLine(P, xx + Xpos1, yy + Ypos1 - c, xx + Xpos2, yy + Ypos2 - c)

                End If
                '*************************************

                BugsReady = True

            Next
            ' PrevXX/PrevYY are stored only after all drawing, so the next call compares against
            ' this move to pick eye and line directions.
            PrevXX = xx
            PrevYY = yy
            sg.Dispose()
        End If
    End Sub

    'paint washing the walls
    Public Sub MM_WaterRipples()
        Dim my, myy, jj, kk, kkk, c As Integer
        Dim H1 As SolidBrush
        Dim MouseMove1, MouseMove2 As Integer
        Dim Move1, Move2, Move3, Move4 As Integer

        If MyRipples = True And MMdown = True Then

            ' 5/19/2005 ignore mouse moves due to automated picking
            If AutoClick And Xdown = xx And Ydown = yy Then Exit Sub

            ' 05/16/05 - ensure that first click event isn't evaluated
            If FirstClick = True Then
                FirstClick = False
                Exit Sub
            End If

            If MouseButtons = Windows.Forms.MouseButtons.Right Then Exit Sub

            ' 12/05/05
            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.HighQuality
            Else
                G.SmoothingMode = SmoothingMode.AntiAlias
            End If
            picDrawOn.Cursor = Cursors.UpArrow

            ' save original brush color regardless
            LWRCC = PenColor
            LWRPC = PrevColor
            LWRT = ColorSoftValue
            LWRW = PenWidth
            LWRI = CurrentWidthIndex

            Randomize()
            xmod = PenWidth * Rnd()
            ymod = 2 * PenWidth * Rnd()
            xmod2 = PenWidth * Rnd()
            ymod2 = 2 * PenWidth * Rnd()
            Move1 = PenWidth * Rnd()
            Move2 = 2 * PenWidth * Rnd()
            MouseMove1 = PenWidth * Rnd()
            MouseMove2 = 2 * PenWidth * Rnd()
            Move3 = PenWidth * Rnd()
            Move4 = 2 * PenWidth * Rnd()

            jj = PenWidth
            'random it if its more than 5 thickness
            If PenWidth > 5 Then rmod = Int(PenWidth * Rnd() + 5)

            ' Quarter-width offsets keep the ripple strokes closer to the pointer than the fuzzy
            ' brush's half-width offsets.
            kkk = (PenWidth / 4)
            kk = (PenWidth / 4)
            H1 = New SolidBrush(PrevColor)
            ' PaintThickness is assigned rather than declared here, so later routines that read it
            ' get 3 after a ripple stroke.
            PaintThickness = 3
            ' use this circles
            G.FillEllipse(H1, xx + xmod, yy - ymod, PaintThickness, PaintThickness)
            G.FillEllipse(H1, xx - xmod2, yy - ymod2, PaintThickness, PaintThickness)
            G.FillEllipse(H1, xx + Move1, yy - Move2, PaintThickness, PaintThickness)
            G.FillEllipse(H1, xx - Move3, yy - Move4, PaintThickness, PaintThickness)
            picDrawOn.Refresh()
            H1.Dispose()

            c = Int(1.5 * PenWidth)
            ' The loop runs exactly once. The lines go into G, so each ripple stays in the
            ' drawing.
            For I = 1 To 1 'MAX ripples
                Randomize()
                Xpos1 = PenWidth * Rnd()
                Ypos1 = PenWidth * Rnd() + 5
                Xpos2 = PenWidth * Rnd() / 5
                Ypos2 = PenWidth * Rnd() / 3
                P.Color = PenColor
                ' j is kept in the range 2 to 6 across calls: it is reset to 1 once it passes 5
                ' and then incremented.
                If j > 5 Then j = 1
                P.Width = 2

                j = j + 1
                ' Both branches set the same colour, so flip only alternates its own value from
                ' call to call.
                If flip = True Then
                    P.Color = PenColor
                    flip = False
                Else
                    P.Color = PenColor
                    flip = True
                End If
                If PrevXX > xx Then
                    G.DrawLine(P, xx + kkk, yy - (2 * kk), xx - 10 * Xpos2, yy - (7 * Ypos2) - c)
                Else
                    G.DrawLine(P, xx + kkk, yy - (2 * kk), xx + 10 * Xpos2, yy - (7 * Ypos2) - c)
                End If
                G.DrawLine(P, xx - Xpos1, yy - Ypos1, xx - Xpos2, yy - Ypos2)
                G.DrawLine(P, xx + Xpos1, yy - Ypos1, xx + Xpos2, yy - Ypos2)

                ' The position is saved inside the loop, after the lines, so the next call's
                ' PrevXX > xx test reflects this move.
                PrevXX = xx
                PrevYY = yy

            Next
        End If
    End Sub
    Private Sub MM_HairStraight()
        ' hair weave straight lines

        Dim X1 As Single
        Dim X2 As Single
        Dim Y1 As Single
        Dim Y2 As Single
        Dim XX1, YY1, XX2, YY2 As Single

        If MyHairStraight = False Then Exit Sub
        If MMdown = False Then Exit Sub

        If FirstClick Then
            FirstClick = False
            Exit Sub
        End If

        ' 5/19/2005 ignore mouse moves due to automated picking
        If AutoClick And Xdown = xx And Ydown = yy Then Exit Sub

        ' From here on, any runtime error skips to the next statement rather than leaving the
        ' routine, so a failed arc does not stop the rest of the call.
        On Error Resume Next

        If LineSmoothing Then
            G.SmoothingMode = SmoothingMode.HighQuality
        Else
            G.SmoothingMode = SmoothingMode.AntiAlias
        End If

        Cursor.Current = Cursors.Cross
        ShowCursor()

        P.Color = PenColor
        P.Width = 1

        If I = 3 Then
            P.Color = Color.White
        End If

        ' 5/19/2005
        LHW = PenWidth
        LHI = CurrentWidthIndex
        LHCC = PenColor
        LHPC = PrevColor
        LHT = ColorSoftValue

        If ColorFade Then
            LHT = ColorFadeTrans
            LHCC = ColorFadeColor
            LHPC = ColorFadePrevious
        End If

        I = I + 1


        If MyRightSide = True Then
            ' Right side
            Const MulitplierY As Double = 150
            Const MulitplierX As Double = 125

            ' Arc size is inversely proportional to PenWidth: PenWidth = 10 gives a 50-by-60 box
            ' placed at xx - 25, yy, so the arc sits below the pointer and narrower pens draw
            ' larger arcs.
            X1 = CSng(MulitplierX / PenWidth * 4)
            Y1 = CSng(MulitplierY / PenWidth * 4)

            XX1 = xx - (X1 / 2)
            YY1 = CSng(yy)

            ' GDI+ measures angles clockwise from the positive x-axis. Starting at 270 begins at
            ' the top centre of the box, (xx, yy), and sweeps 130 degrees down the right side.
            G.DrawArc(P, XX1, YY1, X1, Y1, 270, 130)

        End If

        If MyLeftSide = True Then
            ' Left side
            Const MulitplierY As Double = 150
            Const MulitplierX As Double = 125

            X2 = CSng(MulitplierX / PenWidth * 4)
            Y2 = CSng(MulitplierY / PenWidth * 4)

            XX2 = xx - (X2 / 2)
            YY2 = CSng(yy)

            ' The left arc starts at 140 degrees and ends at 270, the same top-centre point, so
            ' with both sides on the two arcs meet at the pointer.
            G.DrawArc(P, XX2, YY2, X2, Y2, 140, 130)

        End If

        ' weave hair
        If I = 10 Then I = 1
    End Sub 'MM_HairStraight

End Class
