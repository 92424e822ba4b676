' Mouse-up handlers for two drawing tools. Both draw on the shared Graphics G and then refresh
' picDrawOn so the result appears. The fuzzy brush, in its bug mode, draws a small creature at the
' pointer: eyes plus randomly sized legs that face the direction of horizontal movement. The line
' tool joins each release point to the previous vertex. When triangle or parallelogram mode is on,
' the third vertex closes the shape, which MyTracePath then fills as solid, two-color, striped,
' surround or multicolor. Both rely on shared fields such as xx, yy, the pen P, PenColor,
' PrevColor and position history set by other handlers.
Imports VB = Microsoft.VisualBasic
Partial Public Class Form1

    Inherits System.Windows.Forms.Form
#Region " Global Declarations "

#End Region

#Region "Fuzzy Brush"
    ''' <summary>
    ''' Draws only when the fuzzy brush is on and ColorSoftValue is 255; every other case just
    ''' refreshes the picture box at the end.
    ''' </summary>
    Public Sub MU_FuzzyBrush()
        Dim h As Integer, HoldBrush As SolidBrush, Ypos3 As Integer, BugBrush As SolidBrush, H2Brush As SolidBrush, Hcnt As Integer, Smax As Integer, Xpos3 As Integer, Ypos6 As Integer, Ypos4 As Integer, Ypos5 As Integer, Xpos4 As Integer, Xpos5 As Integer, Xpos7 As Integer, Ypos7 As Integer

        If MyFuzzyBrush Then

            If ColorSoftValue = 255 Then
                ' Without KeepBugs nothing is drawn, only a refresh.
                If KeepBugs = False Then
                    picDrawOn.Refresh()
                    Return
                Else
                    ' BugsReady is a one-shot gate: clearing it here means a repeated call draws
                    ' nothing until other code sets it again.
                    If BugsReady = False Then Return
                    BugsReady = False
                    VB.Randomize()
                    ' Rnd returns a value in [0,1) and assigning to an Integer rounds it, so x
                    ' offsets fall in 0..PenWidth and y offsets in 0..2*PenWidth.
                    xmod = VB.Rnd() * PenWidth
                    ymod = VB.Rnd() * 2 * PenWidth
                    xmod2 = VB.Rnd() * PenWidth
                    ymod2 = VB.Rnd() * 2 * PenWidth
                    Xpos3 = VB.Rnd() * PenWidth
                    Ypos3 = VB.Rnd() * 2 * PenWidth
                    Xpos4 = VB.Rnd() * PenWidth
                    Ypos4 = VB.Rnd() * 2 * PenWidth
                    Xpos7 = VB.Rnd() * PenWidth
                    Ypos7 = VB.Rnd() * 2 * PenWidth

                    Hcnt = PenWidth : If PenWidth > 5 Then rmod = Int(PenWidth * VB.Rnd() + 5)

                    BugBrush = New SolidBrush(Color.Blue)
                    ' Integer assignment rounds halves to even, so PenWidth 5 gives 2, 7 gives 4
                    ' and 10 gives 5.
                    Xpos5 = PenWidth / 2 : Ypos5 = PenWidth / 2
                    Smax = 3 * PaintThickness
                    ' Two blue eyes of diameter 3*PaintThickness; the second sits two Ypos5
                    ' higher, and the Eye offsets shift each one separately.
                    G.FillEllipse(BugBrush, xx + Xpos5 + EyeXdiff, yy - Ypos5 + EyeYdiff, Smax, Smax)
                    G.FillEllipse(BugBrush, xx + Xpos5 + EyeX2diff, yy - 3 * Ypos5 + EyeY2diff, Smax, Smax)

                    HoldColor = Color.Yellow : If mnuThingsBeetle.Checked Then HoldColor = Color.YellowGreen
                    H2Brush = New SolidBrush(HoldColor)
                    Smax = 2 * PaintThickness
                    ' The pupils are 2*PaintThickness wide; when yy has grown since PrevYY (the
                    ' pointer moved down), they drop 5 pixels, so the bug looks downward.
                    If yy > PrevYY Then h = 5 Else h = 0
                    G.FillEllipse(H2Brush, xx + Xpos5 + EyeXdiff, yy - Ypos5 + EyeYdiff + h, Smax, Smax)
                    G.FillEllipse(H2Brush, xx + Xpos5 + EyeX2diff, yy - 3 * Ypos5 + EyeY2diff + h, Smax, Smax)
                    H2Brush.Dispose()

                    HoldBrush = New SolidBrush(PenColor)
                    ' This refresh shows the eyes before the legs; the legs appear with the
                    ' refresh at the end.
                    picDrawOn.Refresh()
                    HoldBrush.Dispose()
                    BugBrush.Dispose()

                    ' Ypos6 raises the second pair of legs; PenWidth 10 gives 20 pixels.
                    Ypos6 = 2 * PenWidth
                    ' Six passes, each with fresh random lengths, layer thin lines into fuzzy legs
                    ' and antennae.
                    For I = 1 To 6
                        VB.Randomize()
                        Xpos1 = VB.Rnd() * PenWidth
                        Ypos1 = VB.Rnd() * PenWidth + 5
                        ' Xpos2 ranges over 0..PenWidth/4 after rounding; PenWidth 10 gives 0..2,
                        ' so antenna ends reach up to 20 pixels sideways through 10*Xpos2.
                        Xpos2 = VB.Rnd() * PenWidth / 4
                        Ypos2 = VB.Rnd() * PenWidth / 4
                        P.Color = PrevColor
                        P.Width = 1
                        ' Comparing with PrevXX points the antennae left when the pointer moved
                        ' left, and right otherwise.
                        If PrevXX > xx Then

                            G.DrawLine(P, xx + Xpos5, yy - Ypos5, xx - 10 * Xpos2, yy + 7 * Ypos2)
                            G.DrawLine(P, xx + Xpos5, yy - 2 * Ypos5, xx - 10 * Xpos2, yy - 7 * Ypos2 - Ypos6)
                        Else
                            G.DrawLine(P, xx + Xpos5, yy - Ypos5, xx + 10 * Xpos2, yy + 7 * Ypos2)
                            G.DrawLine(P, xx + Xpos5, yy - 2 * Ypos5, xx + 10 * Xpos2, yy - 7 * Ypos2 - Ypos6)

                        End If
                        ' Four mirrored legs on either side of xx: a lower pair around yy and an
                        ' upper pair raised by Ypos6.
                        G.DrawLine(P, xx - Xpos1, yy - Ypos1, xx - Xpos2, yy - Ypos2)
                        G.DrawLine(P, xx + Xpos1, yy - Ypos1, xx + Xpos2, yy - Ypos2)
                        G.DrawLine(P, xx - Xpos1, yy + Ypos1 - Ypos6, xx - Xpos2, yy + Ypos2 - Ypos6)
                        G.DrawLine(P, xx + Xpos1, yy + Ypos1 - Ypos6, xx + Xpos2, yy + Ypos2 - Ypos6)
                    Next I
                    ' Saved so the next call can tell which way the pointer moved.
                    PrevXX = xx
                End If
            End If
        End If
        picDrawOn.Refresh()

    End Sub
#End Region
#Region "Make Lines"
    ''' <summary>
    ''' Joins the release point to the previous vertex, and on the third vertex of a triangle or
    ''' parallelogram closes and fills the shape.
    ''' </summary>
    Private Sub MU_JustLines()

        Dim HoldBrush As SolidBrush

        If MyJustLines Then

            ' Runtime errors in the drawing below are ignored, and execution continues with the
            ' next statement.
            On Error Resume Next

            ' An AutoClick release at the exact press point is skipped, so no zero-length segment
            ' is drawn.
            If KidsMenu3 = True Or FirstTime = True Then GoTo SkipLine
            If AutoClick = True Then
                If Xdown = xx And Ydown = yy Then GoTo SkipLine
            End If

            P.Color = PenColor
            P.Width = PenWidth
            ' Round caps cover the gaps where consecutive thick segments meet at a vertex.
            P.StartCap = Drawing2D.LineCap.Round
            P.EndCap = Drawing2D.LineCap.Round
            P.LineJoin = Drawing2D.LineJoin.Bevel

            If LineSmoothing = True Then G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias Else G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed

            ' LastXdown and LastYdown hold the previous vertex; they are updated below so that
            ' segments chain.
            G.DrawLine(P, xx, yy, LastXdown, LastYdown)

            picDrawOn.Refresh()

            I = I + 1

            ' This sequence checks for any drawing shape procedure
            If I = 1 Then : pX1 = FirstXdown : pY1 = FirstYdown : pX2 = xx : pY2 = yy : End If
            ' The first segment records vertex 1 from FirstXdown and vertex 2 from the current
            ' point; the second segment records vertex 3.
            If I = 2 Then : pX3 = xx : pY3 = yy : End If

            LastXdown = xx : LastYdown = yy

            ' A shape closes only on its second segment, that is, once three vertices exist.
            If (MyTriangle = True Or MyParallelogram = True) And I = 2 Then

                'if triangle end is clicked after 2nd point then draw
                If pX1 > pX2 Then bigx = pX1 Else bigx = pX2
                If pX3 > bigx Then bigx = pX3
                If pY1 > pY2 Then bigy = pY1 Else bigy = pY2
                If pY3 > bigy Then bigy = pY3

                If pX1 < pX2 Then smallx = pX1 Else smallx = pX2
                If pX3 < smallx Then smallx = pX3
                If pY1 < pY2 Then smally = pY1 Else smally = pY2
                If pY3 < smally Then smally = pY3

                ' Bounding box of the three vertices; (10,10), (50,10), (70,40) give smallx 10,
                ' smally 10, width 60, height 30, used as the two-color gradient rectangle.
                newwidth = bigx - smallx
                newheight = bigy - smally

                ' Closing edge of the triangle, back to the first point.
                If MyTriangle = True Then G.DrawLine(P, xx, yy, FirstXdown, FirstYdown)

                ' An outlined triangle stops after its outline, and no path is built.
                If MyTriangle = True And MyOutlined = True Then GoTo NoData

                Dim diffx As Integer, sx As Integer, sy As Integer
                If MyTriangle = True Then
                    MyTracePath.Reset()
                    MyTracePath.AddLine(New Point(pX1, pY1), New Point(pX2, pY2))
                    MyTracePath.AddLine(New Point(pX2, pY2), New Point(pX3, pY3))
                    MyTracePath.AddLine(New Point(pX3, pY3), New Point(pX1, pY1))
                End If
                If MyParallelogram = True Then
                    ' Both x branches work out to sx = pX3 + pX1 - pX2 and every y branch to sy =
                    ' pY3 + pY1 - pY2, giving the corner opposite vertex 2; (10,10), (50,10),
                    ' (70,40) give (30,40).
                    diffx = Math.Abs(pX1 - pX2)
                    If pX1 > pX2 Then
                        If pX1 > pX2 Then sx = diffx + pX3
                        If pX1 <= pX2 Then sx = diffx - pX3
                    End If
                    If pX1 <= pX2 Then
                        If pX1 > pX2 Then sx = pX3 + diffx
                        If pX1 <= pX2 Then sx = pX3 - diffx
                    End If
                    If pY1 > pY2 Or pY3 > pY2 Then
                        If pY1 < pY2 Then sy = Math.Abs(pY2 - pY3) + pY1
                        If pY1 >= pY2 Then sy = Math.Abs(pY1 - pY2) + pY3
                    Else
                        sy = pY3 - Math.Abs(pY1 - pY2)
                    End If

                    ' The two edges the user did not draw.
                    G.DrawLine(P, pX1, pY1, sx, sy)
                    G.DrawLine(P, pX3, pY3, sx, sy)

                    If MyOutlined = True Then GoTo NoData

                    MyTracePath.Reset()
                    MyTracePath.AddLine(New Point(pX1, pY1), New Point(pX2, pY2))
                    MyTracePath.AddLine(New Point(pX2, pY2), New Point(pX3, pY3))
                    MyTracePath.AddLine(New Point(pX3, pY3), New Point(sx, sy))
                    MyTracePath.AddLine(New Point(sx, sy), New Point(pX1, pY1))
                End If

                ' Every path that reaches NoData disposes this brush there.
                HoldBrush = New SolidBrush(PenColor)

                If MySolid = True Then
                    G.FillPath(HoldBrush, MyTracePath)
                ElseIf MyTwoColor = True Then
                    ' The gradient spans the shape's bounding box, running from PenColor to
                    ' PrevColor in direction MyLGM.
                    Dim g1 As Color, g2 As Color, outBrush As New Drawing2D.LinearGradientBrush(New Rectangle(smallx, smally, newwidth, newheight), PenColor, PrevColor, MyLGM)

                    ' The colors are saved and restored around the fill, so PenColor and PrevColor
                    ' end unchanged.
                    g1 = PenColor : g2 = PrevColor

                    G.FillPath(outBrush, MyTracePath)
                    outBrush.Dispose()
                    PenColor = g1 : PrevColor = g2
                    picDrawOn.Refresh() : GoTo NoData

                ElseIf MyTriangle = True Or MyParallelogram = True Then

                    If (MyMulti = True Or MySurround = True Or MyStripes = True) Then

                        If MyStripes = True Then
                            ' The rectangle is only a StripeSizeValue square at the pointer; a
                            ' LinearGradientBrush tiles by default, so the gradient repeats as
                            ' bands across the shape.
                            Dim g1 As Color, g2 As Color, outBrush As New Drawing2D.LinearGradientBrush(New Rectangle(xx, yy, StripeSizeValue, StripeSizeValue), PenColor, PrevColor, MyLGM)

                            g1 = PenColor : g2 = PrevColor
                            G.FillPath(outBrush, MyTracePath)
                            outBrush.Dispose()
                            MyTracePath.Reset()
                            PenColor = g1 : PrevColor = g2
                            picDrawOn.Refresh()
                            GoTo NoData
                        End If
                        ' PenColor sits at the center, and the single surround color applies
                        ' PrevColor to every boundary point.
                        Dim MyPGB As New Drawing2D.PathGradientBrush(MyTracePath)
                        MyPGB.CenterColor = PenColor
                        Dim colors As Color() = New Color() {PrevColor}
                        MyPGB.SurroundColors = colors
                        G.FillPath(MyPGB, MyTracePath)
                        MyTracePath.Reset() : MyPGB.Dispose()
                        If MyMulti = True Then
                            G.FillPath(HoldBrush, MyTracePath)
                            ' Multicolor mode hands the work to the path multicolor handlers with
                            ' MyMultiColorPath set and 10 points, then clears the flag.
                            MyMultiColorPath = True : NumOfPoints = 10
                            MD_PathMultiColor() : MU_PathMultiColor()
                            MyMultiColorPath = False
                            MyTracePath.Reset() : HoldBrush.Dispose() : picDrawOn.Refresh()
                        End If
                    End If
                End If
NoData:
                HoldBrush.Dispose()
                MyTracePath.Reset()

                picDrawOn.Refresh()
                ' FirstLine and I = 0 start the next shape; Exit Sub bypasses SkipLine, so the
                ' smoothing mode stays as set.
                FirstLine = True : I = 0

                Exit Sub
            End If
        End If
SkipLine:
        ' Skipped releases, plain segments and calls with the line tool off end here, and
        ' smoothing returns to None.
        G.SmoothingMode = Drawing2D.SmoothingMode.None

    End Sub
#End Region
End Class
