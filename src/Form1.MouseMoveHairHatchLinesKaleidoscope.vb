' Mouse-move handlers for four of the form's drawing tools, plus a point-rotation helper. Each
' handler checks its own tool flag (all except hatch also need MMdown), sets smoothing on the
' shared Graphics G from LineSmoothing, and draws around the pointer at xx, yy. Most of them then
' refresh picDrawOn. They share the counter I, the pen P, PenColor, PenWidth and the FirstClick
' and FirstLine flags with other form code, so a click can make the next move do nothing. Hair
' draws curved strands, hatch stamps a hatched dot, lines previews a rubber-band line, and
' kaleidoscope scatters ten random four-armed bursts per move.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Math
Imports VBOLock
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '--------------------------------------------------------------------------
    Private Sub MM_HairCurly()
        '  see HairCurly code (click event)
        If MyHairCurly And MMdown = True Then
            On Error Resume Next
            ' With auto-click on and the pointer still at the down point, nothing is drawn, so a
            ' held click does not stack identical strands.
            If AutoClick = True And Xdown = xx And Ydown = yy Then GoTo nomore4
            I = I + 1

            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If
            Cursor.Current = Cursors.UpArrow
            P.Color = PenColor
            ' Strokes 3 and 7 of each cycle are white, mixing highlights into the hair.
            If I = 3 Or I = 7 Then P.Color = Color.White
            ' The current width, colors and transparency are copied into the LHC fields; with
            ' ColorFade on, the fade transparency and colors replace them.
            LHCW = PenWidth
            LHCI = CurrentWidthIndex
            LHCCC = PenColor
            LHCPC = PrevColor
            LHCT = ColorSoftValue

            If ColorFade = True Then
                LHCT = ColorFadeTrans
                LHCCC = ColorFadeColor
                LHCPC = ColorFadePrevious
            End If

            If MyLeftSide = True Then
                ' Ten points fall down and to the left, with every offset divided by PenWidth, so
                ' wider pens give shorter strands; PenWidth 5 puts S(9) at (xx-6, yy+20).
                Dim S(9) As Point
                S(0) = New Point(xx, yy)
                S(1) = New Point(CInt(xx - 30 / PenWidth), CInt(yy + 5 / PenWidth))
                S(2) = New Point(CInt(xx - 35 / PenWidth), CInt(yy + 30 / PenWidth))
                S(3) = New Point(CInt(xx - 40 / PenWidth), CInt(yy + 40 / PenWidth))
                S(4) = New Point(CInt(xx - 40 / PenWidth), CInt(yy + 60 / PenWidth))
                S(5) = New Point(CInt(xx - 45 / PenWidth), CInt(yy + 65 / PenWidth))
                S(6) = New Point(CInt(xx - 45 / PenWidth), CInt(yy + 70 / PenWidth))
                S(7) = New Point(CInt(xx - 45 / PenWidth), CInt(yy + 75 / PenWidth))
                S(8) = New Point(CInt(xx - 40 / PenWidth), CInt(yy + 90 / PenWidth))
                S(9) = New Point(CInt(xx - 30 / PenWidth), CInt(yy + 100 / PenWidth))
                Dim mp() As Point = S
                ' Strands are always one pixel wide whatever PenWidth is, and tension 0.5 gives a
                ' soft curve.
                P.Width = 1
                G.DrawCurve(P, mp, 0.5)
            End If


            If MyRightSide = True Then
                ' Mirror image of the left strand: the same offsets, with x added instead of
                ' subtracted.
                Dim S(9) As Point
                S(0) = New Point(xx, yy)
                S(1) = New Point(CInt(xx + 30 / PenWidth), CInt(yy + 5 / PenWidth))
                S(2) = New Point(CInt(xx + 35 / PenWidth), CInt(yy + 30 / PenWidth))
                S(3) = New Point(CInt(xx + 40 / PenWidth), CInt(yy + 40 / PenWidth))
                S(4) = New Point(CInt(xx + 40 / PenWidth), CInt(yy + 60 / PenWidth))
                S(5) = New Point(CInt(xx + 45 / PenWidth), CInt(yy + 65 / PenWidth))
                S(6) = New Point(CInt(xx + 45 / PenWidth), CInt(yy + 70 / PenWidth))
                S(7) = New Point(CInt(xx + 45 / PenWidth), CInt(yy + 75 / PenWidth))
                S(8) = New Point(CInt(xx + 40 / PenWidth), CInt(yy + 90 / PenWidth))
                S(9) = New Point(CInt(xx + 30 / PenWidth), CInt(yy + 100 / PenWidth))
                Dim mp() As Point = S
                P.Width = 1
                G.DrawCurve(P, mp, 0.5)
            End If

            If I = 10 Then
                I = 1
            End If

            picDrawOn.Refresh()
nomore4:
        End If
    End Sub
    Private Sub MM_Hatch()
        If MyHatch = True Then
            On Error Resume Next
            If AutoClick = True And Xdown = xx And Ydown = yy Then GoTo nomore4 ' stops flickering
            ' The first move after a click is skipped, and the flag is consumed.
            If FirstClick = True Then
                FirstClick = False
                GoTo nomore4
            End If
            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If
            Cursor.Current = Cursors.Hand
            ShowCursor()
            hatchit = HatchNumber
            ' The hatch style comes from HatchNumber, with PenColor as the foreground and
            ' PrevColor as the background; the brush is disposed after one stamp.
            Dim brush1 As New HatchBrush(hatchit, PenColor, PrevColor)
            ' Half the width centres the stamp on the pointer; PenWidth 9 gives CInt(4.5) = 4
            ' (rounding to even), so the stamp spans xx-4 to xx+5.
            xmod = CInt(PenWidth / 2)
            ymod = CInt(PenWidth / 2)
            If DrawSquareEnds = False Then
                G.FillEllipse(brush1, xx - xmod, yy - ymod, PenWidth, PenWidth)
            Else
                G.FillRectangle(brush1, xx - xmod, yy - ymod, PenWidth, PenWidth)
            End If

            brush1.Dispose()
            picDrawOn.Refresh()
nomore4:
        End If
    End Sub
    Private Sub MM_JustLines()
        '------------------------------------------------------------------------------------
        If MyJustLines = True And MMdown = True Then
            On Error Resume Next
            If AutoClick = True And Xdown = xx And Ydown = yy Then GoTo nomore3  ' stops flickering
            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If
            Cursor.Current = Cursors.Cross
            If FirstLine = True Then
                I = 0
                FirstXdown = Xdown
                FirstYdown = Ydown
                LastXdown = Xdown
                LastYdown = Ydown
            End If
            FirstLine = False
            P.Color = PenColor
            P.Width = PenWidth
            P.StartCap = LineCap.Round
            P.EndCap = LineCap.Round
            P.LineJoin = LineJoin.Round
            ' Current settings go into the LL fields, with fade values replacing them under
            ' ColorFade, as the hair tool does.
            LLI = CurrentWidthIndex
            LLW = PenWidth
            LLCC = PenColor
            LLPC = PrevColor
            LLT = ColorSoftValue
            If ColorFade = True Then
                LLT = ColorFadeTrans
                LLCC = ColorFadeColor
                LLPC = ColorFadePrevious
            End If
            ' The preview goes straight onto the control, not onto G, so the next repaint wipes
            ' it; it is drawn, the control is refreshed, and it is drawn again so it stays on top
            ' of the repainted image.
            Dim previewG As Graphics = picDrawOn.CreateGraphics
            previewG.DrawLine(P, xx, yy, LastXdown, LastYdown)
            previewG.Dispose()
            picDrawOn.Refresh()
            previewG = picDrawOn.CreateGraphics
            previewG.DrawLine(P, xx, yy, LastXdown, LastYdown)
            previewG.Dispose()
nomore3:
        End If
    End Sub
    Private Sub MM_KaleidoScope()
        '------------------------------------------------------------------------------------
        If MyKaleidoScope = True And MMdown = True Then
            ' The first move after a click only clears the flag.
            If FirstClick = True Then
                FirstClick = False
                Exit Sub
            End If
            On Error Resume Next
            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If
            Cursor.Current = Cursors.Cross
            I = 1
nomore3:
            ' Flake size sets the random arm reach: up to 25, 50 or 100 pixels. If several flags
            ' are set the last one wins; with none set, the previous xmod and ymod carry over.
            If SmallFlakes = True Then
                xmod = CInt(Rnd() * 25)
                ymod = CInt(Rnd() * 25)
            End If
            If MediumFlakes = True Then
                xmod = CInt(Rnd() * 50)
                ymod = CInt(Rnd() * 50)
            End If
            If LargeFlakes = True Then
                xmod = CInt(Rnd() * 100)
                ymod = CInt(Rnd() * 100)
            End If
            If NormalColors = True Then
                rr = Int(256 * Rnd())
                gg = Int(256 * Rnd())
                bb = Int(256 * Rnd())
                PenColor = Color.FromArgb(rr, gg, bb)
            Else
                PenColor = Color.FromArgb(ColorSoftValue, PenColor)
            End If

            ' A random alpha from 0 to 249 makes each burst partly transparent.
            Dim randomAlpha As Integer = CInt(Int(250 * Rnd()))
            PenColor = Color.FromArgb(randomAlpha, PenColor)

            ' PenWidth is saved and restored after drawing because it is randomized for this
            ' burst. For widths over 10 it becomes |W+2-Int(W*Rnd)|; W=20 with Rnd 0.5 gives 22-10
            ' = 12.
            TpenWidth = PenWidth
            If PenWidth > 10 Then
                PenWidth = CInt(Math.Abs((PenWidth + 2) - Int(PenWidth * Rnd())))
            End If
            P.Color = PenColor
            P.Width = PenWidth
            P.StartCap = LineCap.Round
            P.EndCap = LineCap.Round
            ' Four arms from the diagonal corners meet at the pointer.
            G.DrawLine(P, xx - xmod, yy - ymod, xx, yy)
            G.DrawLine(P, xx + xmod, yy - ymod, xx, yy)
            G.DrawLine(P, xx - xmod, yy + ymod, xx, yy)
            G.DrawLine(P, xx + xmod, yy + ymod, xx, yy)
            picDrawOn.Refresh()
            PenWidth = TpenWidth
            I += 1
            If I > 10 Then GoTo nomore5
            GoTo nomore3
nomore5:
        End If
    End Sub
    Private Function RotateAboutOrigin(ByVal p As Point, ByVal angle As Double) As Point
        ' Rotates p about (0,0) by angle in radians, rounding with CInt. With y pointing down, a
        ' positive angle turns points upward; angle PI/2 maps (10,0) to (0,-10).
        Dim NewX As Integer = CInt(p.X * Cos(angle) + p.Y * Sin(angle))
        Dim NewY As Integer = CInt((-p.X) * Sin(angle) + p.Y * Cos(angle))
        Dim NewP As New Point(NewX, NewY)
        Return NewP
    End Function
End Class
