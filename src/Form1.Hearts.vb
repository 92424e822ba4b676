' Draws heart shapes around the pointer position xx, yy, sized by PenWidth. SetHeartsPath builds a
' heart from two Bezier curves into the shared MyTracePath and stores its bounding box.
' MM_MyValentines calls it while MMdown is set to show an outline preview. MU_MyValentines calls
' it again to paint the final heart onto G as an outline, a solid fill or a gradient fill.
' MM_MyBaloonHearts previews a separate spline heart. Previews go to temporary Graphics from
' CreateGraphics, and the next picDrawOn.Refresh() erases them.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports System.Drawing
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
#Region "Valentines - Stars - Hearts"
	''' <summary>
	''' Skips all painting when AutoClick is on and the pointer is still at the press point (Xdown,
	''' Ydown equal xx, yy). The bounds copy at the end still runs in that case, using whatever
	''' SetHeartsPath last stored.
	''' </summary>
	Private Sub MU_MyValentines()
        If MyValentines Then
            On Error Resume Next
            If Not (AutoClick And Xdown = xx And Ydown = yy) Then
                If LineSmoothing Then
                    G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Else
                    G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                End If
                ShowCursor()
                Cursor.Current = System.Windows.Forms.Cursors.UpArrow
                P.LineJoin = Drawing2D.LineJoin.Round
                P.StartCap = Drawing2D.LineCap.Round
                P.EndCap = Drawing2D.LineCap.Round
                ' Records the current width, width index, colors and transparency in the LHH
                ' fields. With ColorFade on, the next line replaces the transparency and both
                ' colors with the fade values, while width and index stay.
                LHHW = PenWidth : LHHI = CurrentWidthIndex : LHHCC = PenColor : LHHPC = PrevColor : LHHT = ColorSoftValue
                P.Color = PenColor
                If ColorFade Then LHHT = ColorFadeTrans : LHHCC = ColorFadeColor : LHHPC = ColorFadePrevious
                ' Repaints the control first so the last mouse-move preview, drawn through
                ' CreateGraphics, is cleared before the final heart is painted.
                picDrawOn.Refresh()
                SetHeartsPath()
                ' The outline uses PrevColor at width FrameHearts. PenColor serves as the fill
                ' color in the solid and two-color modes.
                P.Color = PrevColor
                P.Width = FrameHearts
                If MyOutlinedStars Then
                    G.DrawPath(P, MyTracePath)
                ElseIf MySolidStars Then
                    Dim PthGrBrush As New SolidBrush(PenColor)
                    G.FillPath(PthGrBrush, MyTracePath)
                    PthGrBrush.Dispose()
                Else
                    Dim PthGrBrush As New PathGradientBrush(MyTracePath)
                    If MyMultiStars And Not MyTwoColorStars Then
                        Randomize()
                        ' Each channel is Int(251 * Rnd()), so 0 to 250, with ColorSoftValue as
                        ' alpha. One random color becomes the centre and a second becomes the
                        ' single surround color, giving a radial blend from the heart's centre to
                        ' its edge.
                        gg = Int(251 * Rnd())
                        bb = Int(251 * Rnd())
                        rr = Int(251 * Rnd())
                        newColor = Color.FromArgb(ColorSoftValue, rr, gg, bb)
                        PthGrBrush.CenterColor = newColor
                        gg = Int(251 * Rnd())
                        bb = Int(251 * Rnd())
                        rr = Int(251 * Rnd())
                        newColor = Color.FromArgb(ColorSoftValue, rr, gg, bb)
                        Dim newColor2(0) As System.Drawing.Color
                        newColor2(0) = newColor
                        PthGrBrush.SurroundColors = newColor2
                        G.FillPath(PthGrBrush, MyTracePath)
                        MyTracePath.Reset()
                        PthGrBrush.Dispose()
                    ElseIf MyTwoColorStars Then
                        newColor = Color.FromArgb(ColorSoftValue, PenColor)
                        ' Two-color mode blends from PenColor at the centre to PrevColor at the
                        ' edge, the edge taking alpha ColorSoftValue.
                        PthGrBrush.CenterColor = PenColor
                        newColor = Color.FromArgb(ColorSoftValue, PrevColor)
                        Dim newColor3(0) As System.Drawing.Color
                        newColor3(0) = newColor
                        PthGrBrush.SurroundColors = newColor3
                    End If
                    G.FillPath(PthGrBrush, MyTracePath)
                    MyTracePath.Reset()
                    PthGrBrush.Dispose()
                    picDrawOn.Refresh()
                End If
            End If
            ' Copies the heart's box, computed in SetHeartsPath, into the general LeftX, RightX,
            ' TopY and BottomY bounds.
            LeftX = LeftXhearts
            RightX = RightXhearts
            BottomY = BottomYhearts
            TopY = TopYhearts
            If ShapesCopyYES Then MU_MyButterflyLoad("OZO", EZE)
        End If
	End Sub
	''' <summary>
	''' Reset empties the shared path so each call holds exactly one heart. Winding mode fills the
	''' two joined halves as one region.
	''' </summary>
	Private Sub SetHeartsPath()
        On Error Resume Next
        MyTracePath.FillMode = FillMode.Winding
        MyTracePath.Reset()
        Dim X1, Y1, X2, Y2, X3, Y3, X4, Y4, X5, Y5, X6, Y6, X7, Y7, X8, Y8 As Single
        ' Every point is a fraction of PenWidth. X1/Y1 and X5/Y5 are the same bottom tip, and
        ' X4/Y4 and X8/Y8 are the same top notch. X2, X3 and X6, X7 are the control points of the
        ' left and right lobes.
        X1 = 0.766 * PenWidth : Y1 = 1.77 * PenWidth
        X2 = 0 * PenWidth : Y2 = 1.179 * PenWidth
        X3 = 0.1958 * PenWidth : Y3 = 0.3917 * PenWidth
        X4 = 0.766 * PenWidth : Y4 = 0.8458 * PenWidth
        X5 = 0.766 * PenWidth : Y5 = 1.77 * PenWidth
        X6 = 1.533 * PenWidth : Y6 = 1.179 * PenWidth
        X7 = 1.3375 * PenWidth : Y7 = 0.3917 * PenWidth
        X8 = 0.766 * PenWidth : Y8 = 0.8458 * PenWidth
        ' 368 * ScaleX and 331 * ScaleY both equal PenWidth, so every point is shifted by (xx -
        ' PenWidth, yy - PenWidth).
        Dim ScaleX As Single = PenWidth / 368
        ' Untyped, so these hold boxed Points under Option Strict Off. Each Single coordinate is
        ' rounded to Integer when the Point is built; with PenWidth 100 at (200, 300) the tip
        ' (176.6, 377) becomes (177, 377).
        Dim Pt1, Pt2, Pt3, Pt4, Pt5, Pt6, Pt7, Pt8
        Dim ScaleY As Single = PenWidth / 331

        ' Example with PenWidth 100 at (200, 300): Left = 200 + 0 - 100 + 25 = 125, Top = 300 +
        ' 39.17 - 100 + 31 = 270.17, Right = 200 + 153.3 - 100 - 25 = 228.3, Bottom = 300 + 177 -
        ' 100 + 2 = 379. That gives PXdown 125, PYdown 270, width Int(103.3) = 103 and height
        ' Int(108.83) = 108.
        LeftXhearts = xx + X2 - 368 * ScaleX + 0.25 * PenWidth
        TopYhearts = yy + Y3 - 331 * ScaleY + 0.31 * PenWidth

        RightXhearts = xx + X6 - 368 * ScaleX - 0.25 * PenWidth
        BottomYhearts = yy + Y1 - 331 * ScaleY + 0.02 * PenWidth
        PXdownHearts = Int(LeftXhearts) : PYdownHearts = Int(TopYhearts)
        PwidthHearts = Int(RightXhearts - LeftXhearts) : PheightHearts = Int(BottomYhearts - TopYhearts)
        Pt1 = New Point(xx + X1 - 368 * ScaleX, yy + Y1 - 331 * ScaleY)
        Pt2 = New Point(xx + X2 - 368 * ScaleX, yy + Y2 - 331 * ScaleY)
        Pt3 = New Point(xx + X3 - 368 * ScaleX, yy + Y3 - 331 * ScaleY)
        Pt4 = New Point(xx + X4 - 368 * ScaleX, yy + Y4 - 331 * ScaleY)
        Pt5 = New Point(xx + X5 - 368 * ScaleX, yy + Y5 - 331 * ScaleY)
        Pt6 = New Point(xx + X6 - 368 * ScaleX, yy + Y6 - 331 * ScaleY)
        Pt7 = New Point(xx + X7 - 368 * ScaleX, yy + Y7 - 331 * ScaleY)
        Pt8 = New Point(xx + X8 - 368 * ScaleX, yy + Y8 - 331 * ScaleY)
        ' The right half runs from tip to notch and the left half from notch back to tip, so the
        ' two curves join end to end into one closed outline.
        MyTracePath.AddBezier(Pt5, Pt6, Pt7, Pt8)
        MyTracePath.AddBezier(Pt4, Pt3, Pt2, Pt1)
	End Sub
	''' <summary>
	''' Also runs for MyHeartCopy, and only while MMdown is set.
	''' </summary>
	Private Sub MM_MyValentines()
        If (MyValentines Or MyHeartCopy) And MMdown Then
            On Error Resume Next
            If Not (AutoClick And Xdown = xx And Ydown = yy) Then
                If LineSmoothing Then
                    G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Else
                    G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                End If
                ShowCursor()
                Cursor.Current = System.Windows.Forms.Cursors.UpArrow
                P.LineJoin = Drawing2D.LineJoin.Round
                P.StartCap = Drawing2D.LineCap.Round
                P.EndCap = Drawing2D.LineCap.Round
                LHHW = PenWidth : LHHI = CurrentWidthIndex : LHHCC = PenColor : LHHPC = PrevColor : LHHT = ColorSoftValue
                P.Color = PenColor
                If ColorFade Then LHHT = ColorFadeTrans : LHHCC = ColorFadeColor : LHHPC = ColorFadePrevious
                ' Refresh erases the previous frame's preview before the new one is drawn.
                picDrawOn.Refresh()
                MyTracePath.Reset()
                SetHeartsPath()
                P.Color = PrevColor
                P.Width = FrameHearts
                ' The preview is drawn on a throwaway Graphics for picDrawOn rather than on G, so
                ' the next repaint removes it.
                Dim Gv As Graphics = picDrawOn.CreateGraphics
                Gv.DrawPath(P, MyTracePath)
                ' Only the solid mode previews its fill. The gradient modes show just the outline
                ' until MU_MyValentines paints them.
                If MySolidStars Then
                    Dim PthGrBrush2 As New SolidBrush(PenColor)
                    Gv.FillPath(PthGrBrush2, MyTracePath)
                    PthGrBrush2.Dispose()
                End If
                Dim PthGrBrush As New PathGradientBrush(MyTracePath)
                PthGrBrush.Dispose()
                Gv.Dispose()
            End If
        End If
	End Sub
	''' <summary>
	''' Previews a heart drawn as one cardinal spline through nine points, storing its settings in
	''' the LBH fields. It draws only on a temporary Graphics, never on G.
	''' </summary>
	Private Sub MM_MyBaloonHearts()
        If MyBaloonHearts And MMdown Then
            On Error Resume Next
            If Not (AutoClick And Xdown = xx And Ydown = yy) Then
                If LineSmoothing Then
                    G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Else
                    G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                End If
                Cursor.Current = System.Windows.Forms.Cursors.UpArrow
                P.Color = PenColor
                P.LineJoin = Drawing2D.LineJoin.Round
                P.StartCap = Drawing2D.LineCap.Round
                P.EndCap = Drawing2D.LineCap.Round
                LBHW = PenWidth : LBHI = CurrentWidthIndex : LBHCC = PenColor : LBHPC = PrevColor : LBHT = ColorSoftValue
                If ColorFade Then LBHT = ColorFadeTrans : LBHCC = ColorFadeColor : LBHPC = ColorFadePrevious
                ' The spline starts and ends at the pointer, which forms the top notch. Sak3 is
                ' zero, so the tip sits 0.74 * PenWidth straight below it. With PenWidth 100 at
                ' (200, 300) the points are (200,300), (175,284), (150,297), (167,335), (200,374),
                ' (233,335), (250,297), (225,284), (200,300).
                Dim pp(8) As Point
                Dim ShakX, ShakY, SAK, Sak1, Sak2X, Sak2Y, Sak3, Sak4 As Single
                ShakX = 0.25 * PenWidth : ShakY = 0.16 * PenWidth
                SAK = 0.5 * PenWidth : Sak1 = 0.02666 * PenWidth
                Sak2X = 0.3333 * PenWidth : Sak2Y = 0.35 * PenWidth
                Sak3 = 0 * PenWidth : Sak4 = 0.74 * PenWidth
                pp(0) = New Point(xx, yy)
                pp(1) = New Point(xx - ShakX, yy - ShakY)
                pp(2) = New Point(xx - SAK, yy - Sak1)
                pp(3) = New Point(xx - Sak2X, yy + Sak2Y)
                pp(4) = New Point(xx - Sak3, yy + Sak4)
                pp(5) = New Point(xx + Sak2X, yy + Sak2Y)
                pp(6) = New Point(xx + SAK, yy - Sak1)
                pp(7) = New Point(xx + ShakX, yy - ShakY)
                pp(8) = New Point(xx, yy)
                P.Width = FrameHearts
                picDrawOn.Refresh()
                Dim Gb As Graphics = picDrawOn.CreateGraphics
                ' Tension 0.7 rounds the bends between points. DrawCurve leaves the curve open,
                ' but the outline closes because its first and last points coincide.
                Gb.DrawCurve(P, pp, 0.7)
                Gb.Dispose()
            End If
        End If
	End Sub
#End Region
End Class
