' These routines finish a stroke on the picDrawOn surface. Each one checks its own tool flag,
' paints onto graphics G with pen P or a brush, and then refreshes picDrawOn. The line and move
' tools work from the points (xx, yy) and (Xdown, Ydown). The path fills use MyTracePath and
' NumOfPoints, which are built up elsewhere, and then reset both. The surroundColors array is
' shared: the surround line writes into it and the multi-colour fill reads it. Every body runs
' under On Error Resume Next, so a statement that fails is skipped instead of raising an error.
Imports System.Drawing.Drawing2D
Imports System.Math


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim d As Single
    Dim f As Microsoft.VisualBasic.CompilerServices.StaticLocalInitFlag

    ''' <summary>
    ''' Draws a straight segment between (xx, yy) and (Xdown, Ydown) in each style whose flag is
    ''' set. The style blocks are separate Ifs, so if two flags are set the segment is painted
    ''' twice. Caps and smoothing are chosen before any drawing, and smoothing is set back to None
    ''' at the end.
    ''' </summary>
    Private Sub MU_Line()
        If MyLine = True Then
            On Error Resume Next
            If KidsMenu3 = True Or FirstTime = True Then
                Exit Sub
            End If

            ' Flat caps stop the stroke exactly at the endpoints. Round caps extend it past each
            ' end by half the pen width.
            If DrawSquareEnds = True Then
                P.StartCap = LineCap.Flat
                P.EndCap = LineCap.Flat
            Else

                P.LineJoin = LineJoin.Round
                P.StartCap = LineCap.Round
                P.EndCap = LineCap.Round


            End If

            SetEnds()

            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If

            If OneColorLine = True Then

                P.Color = PenColor
                P.Width = PenWidth

                G.DrawLine(P, xx, yy, Xdown, Ydown)
                picDrawOn.Refresh()


            End If


            ' A full-width PrevColor stroke with a PenColor stroke one third as wide on top gives
            ' an outlined line. For example, PenWidth 9 leaves a 3-pixel core with a 3-pixel edge
            ' on each side.
            If TwoColorLine = True Then
                P.Color = PrevColor
                P.Width = PenWidth
                G.DrawLine(P, xx, yy, Xdown, Ydown)
                picDrawOn.Refresh()
                P.Color = PenColor
                P.Width = P.Width / 3
                G.DrawLine(P, xx, yy, Xdown, Ydown)
                picDrawOn.Refresh()

            End If

            ' P.Width is reset first because an earlier block may have left it at a third. The
            ' alpha is four fifths of ColorSoftValue (200 gives 160), so the wide base is
            ' translucent under a solid core.
            If SoftLine = True Then
                P.Width = PenWidth
                P.Color = Color.FromArgb(4 * (ColorSoftValue / 5), PenColor)
                G.DrawLine(P, xx, yy, Xdown, Ydown)
                picDrawOn.Refresh()
                P.Color = PenColor
                P.Width = P.Width / 3
                G.DrawLine(P, xx, yy, Xdown, Ydown)
                picDrawOn.Refresh()
            End If


            ' Draws the line, then fills a rectangle that is as long as the segment and PenWidth
            ' thick. The rectangle is turned to the segment's slope and centred on its midpoint,
            ' shading from PrevColor at the centre to PenColor at the corners.
            If SurroundLine = True Then

                ' With the arrow option checked, the same caps chosen at the top are applied again
                ' before this stroke.
                If Me.mnuShapesLineArrow.Checked = True Then

                    If DrawSquareEnds = True Then
                        P.StartCap = LineCap.Flat
                        P.EndCap = LineCap.Flat
                    Else

                        P.LineJoin = LineJoin.Round
                        P.StartCap = LineCap.Round
                        P.EndCap = LineCap.Round
                    End If

                End If


                P.Width = PenWidth
                ' P keeps whatever colour the code before it left, because this block does not set
                ' one.
                G.DrawLine(P, xx, yy, Xdown, Ydown)
                Dim LineAngle As Double ' angle of the line between the two end points
                Dim diameter ' dia of surrounding circle - biggest length

                ' find distance between endpoint
                diameter = Int(Sqrt(((xx - Xdown) ^ 2) + ((yy - Ydown) ^ 2)))


                ' diameter is the segment length truncated to whole pixels and shown on Button2.
                ' For example, (0,0) to (30,40) gives 50.
                Button2.Text = diameter


                Dim PenW As Integer
                Dim PenH As Integer
                Dim hlfPenWidth As Integer
                ' PenW and PenH are the horizontal and vertical extents of the segment, not pen
                ' sizes. Half of each is the step from (Xdown, Ydown) to the midpoint.
                PenW = Abs(Xdown - xx) ' find the Pen Width
                PenH = Abs(Ydown - yy) ' find the Pen Height
                hlfPenWidth = PenW / 2
                Dim hlfPenHeight As Integer = PenH / 2


                LineAngle = 0
                ' Atan2 of two non-negative extents lies between 0 and pi/2. The branches negate
                ' it when both coordinates rise together from (xx, yy) to (Xdown, Ydown), or both
                ' fall together.
                LineAngle = Atan2(PenH, PenW)
                Dim p0, p1, p2, p3, p4, p5, p6, p7, p8, p9, p10, p11, p12, p13, p14, p15 As Point
                ' The four conditions cover every case and overlap only on ties, so only the first
                ' matching branch runs. Each builds corners at (±diameter/2, ±PenWidth/2), rotates
                ' them about the origin, and offsets them to the midpoint. For example, (0,0) to
                ' (30,40) gives an angle of -0.927 rad and an offset of (15,20). Halves of odd
                ' values are converted to Integer for Point.
                If (xx <= Xdown And yy <= Ydown) Then
                    LineAngle = -LineAngle
                    p0 = RotateAboutOrigin(New Point(-diameter / 2, PenWidth / 2), LineAngle)
                    p1 = RotateAboutOrigin(New Point(-diameter / 2, -PenWidth / 2), LineAngle)
                    p2 = RotateAboutOrigin(New Point(diameter / 2, -PenWidth / 2), LineAngle)
                    p3 = RotateAboutOrigin(New Point(diameter / 2, PenWidth / 2), LineAngle)

                    p1.Offset(Xdown - PenW / 2, Ydown - PenH / 2)
                    p2.Offset(Xdown - PenW / 2, Ydown - PenH / 2)
                    p0.Offset(Xdown - PenW / 2, Ydown - PenH / 2)
                    p3.Offset(Xdown - PenW / 2, Ydown - PenH / 2)
                    MyTracePath.Reset()

                    MyTracePath.AddLine(p3, p2)
                    MyTracePath.AddLine(p2, p1)
                    MyTracePath.AddLine(p1, p0)
                    MyTracePath.AddLine(p0, p3)

                ElseIf (xx >= Xdown And yy <= Ydown) Then
                    p4 = RotateAboutOrigin(New Point(-diameter / 2, PenWidth / 2), LineAngle)
                    p5 = RotateAboutOrigin(New Point(-diameter / 2, -PenWidth / 2), LineAngle)
                    p6 = RotateAboutOrigin(New Point((diameter) / 2, -PenWidth / 2), LineAngle)
                    p7 = RotateAboutOrigin(New Point(diameter / 2, PenWidth / 2), LineAngle)

                    p5.Offset(Xdown + PenW / 2, Ydown - PenH / 2)
                    p6.Offset(Xdown + PenW / 2, Ydown - PenH / 2)
                    p4.Offset(Xdown + PenW / 2, Ydown - PenH / 2)
                    p7.Offset(Xdown + PenW / 2, Ydown - PenH / 2)
                    MyTracePath.Reset()
                    MyTracePath.AddLine(p7, p6)
                    MyTracePath.AddLine(p6, p5)
                    MyTracePath.AddLine(p5, p4)
                    MyTracePath.AddLine(p4, p7)
                ElseIf (xx >= Xdown And yy >= Ydown) Then
                    LineAngle = -LineAngle
                    p8 = RotateAboutOrigin(New Point(-diameter / 2, PenWidth / 2), LineAngle)
                    p9 = RotateAboutOrigin(New Point(-diameter / 2, -PenWidth / 2), LineAngle)
                    p10 = RotateAboutOrigin(New Point((diameter) / 2, -PenWidth / 2), LineAngle)
                    p11 = RotateAboutOrigin(New Point(diameter / 2, PenWidth / 2), LineAngle)

                    p9.Offset(Xdown + PenW / 2, Ydown + PenH / 2)
                    p10.Offset(Xdown + PenW / 2, Ydown + PenH / 2)
                    p8.Offset(Xdown + PenW / 2, Ydown + PenH / 2)
                    p11.Offset(Xdown + PenW / 2, Ydown + PenH / 2)
                    MyTracePath.Reset()
                    MyTracePath.AddLine(p11, p10)
                    MyTracePath.AddLine(p10, p9)
                    MyTracePath.AddLine(p9, p8)
                    MyTracePath.AddLine(p8, p11)

                ElseIf (xx <= Xdown And yy >= Ydown) Then
                    p12 = RotateAboutOrigin(New Point(-diameter / 2, PenWidth / 2), LineAngle)
                    p13 = RotateAboutOrigin(New Point(-diameter / 2, -PenWidth / 2), LineAngle)
                    p14 = RotateAboutOrigin(New Point((diameter) / 2, -PenWidth / 2), LineAngle)
                    p15 = RotateAboutOrigin(New Point(diameter / 2, PenWidth / 2), LineAngle)

                    p13.Offset(Xdown - PenW / 2, Ydown + PenH / 2)
                    p14.Offset(Xdown - PenW / 2, Ydown + PenH / 2)
                    p12.Offset(Xdown - PenW / 2, Ydown + PenH / 2)
                    p15.Offset(Xdown - PenW / 2, Ydown + PenH / 2)

                    MyTracePath.Reset()
                    MyTracePath.AddLine(p15, p14)
                    MyTracePath.AddLine(p14, p13)
                    MyTracePath.AddLine(p13, p12)
                    MyTracePath.AddLine(p12, p15)

                End If


                ' The four surround entries match the four rectangle corners. Because
                ' surroundColors is shared, the multi-colour path fill later sees these PenColor
                ' values unless the array is set again elsewhere.
                Dim pthGrBrush As New PathGradientBrush(MyTracePath)
                surroundColors(0) = PenColor
                surroundColors(1) = PenColor
                surroundColors(2) = PenColor
                surroundColors(3) = PenColor
                pthGrBrush.CenterColor = PrevColor
                pthGrBrush.SurroundColors = surroundColors
                MyTracePath.CloseAllFigures()
                G.FillPath(pthGrBrush, MyTracePath)
                pthGrBrush.Dispose()

                ' Clearing the path and NumOfPoints leaves the path tools starting empty after a
                ' surround line.
                MyTracePath.Reset()
                NumOfPoints = 0
                picDrawOn.Refresh()
            End If

            picDrawOn.Refresh()

            Pxx = 0
            Pyy = 0
            PXdown = 0
            PYdown = 0


            G.SmoothingMode = SmoothingMode.None
        End If


    End Sub

    ''' <summary>
    ''' Stamps the CopyHold image onto G when move mode is on and neither brightness nor the path
    ''' eraser is active.
    ''' </summary>
    Private Sub MU_Move()

        If MyMoveNow = True And MyBrightness = False And PathEraser = False Then
            On Error Resume Next

            ' With AutoClick, a release at the exact press point draws nothing.
            If AutoClick = True And Xdown = xx And Ydown = yy Then
            Else
                ' FromPathCopy, and FromMyLoad below, act once: the first release after either
                ' flag is set clears that flag and skips the stamp.
                If FromPathCopy = True Then
                    FromPathCopy = False
                    Exit Sub
                End If
                CheckForBitMap()

                If BitMaped = True Then


                    ' The image is placed so it is centred on (xx, yy). Home pins it to (0,0).
                    ' Center is checked last, so it wins if both are set; for example, an 800x600
                    ' surface with a 200x100 image gives (300,250).
                    xmid = xx - CopyHold.Width / 2
                    ymid = yy - CopyHold.Height / 2
                    If MoveScreenHome = True Then
                        xmid = 0
                        ymid = 0
                    End If
                    If MoveScreenCenter = True Then
                        ymid = (picDrawOn.Height - CopyHold.Height) / 2
                        xmid = (picDrawOn.Width - CopyHold.Width) / 2
                    End If

                    ' When crop circles or shadow drawing is on, the position is worked out but
                    ' nothing is drawn here.
                    If MyCropCircles = True Or ShadowDraw = True Then

                    Else

                        If FromMyLoad = True Then
                            FromMyLoad = False
                            Exit Sub
                        End If


                        G.DrawImage(CopyHold.Image, xmid, ymid)

                        picDrawOn.Refresh()
                    End If

                End If
            End If

        End If

    End Sub


    ''' <summary>
    ''' Fills the traced path with a solid colour: PrevColor for free copy/cut, PenColor otherwise.
    ''' With fewer than 5 points it returns without a reset, so the path and count carry over to the
    ''' next release.
    ''' </summary>
    Private Sub MU_PathOneColor()

        If MyOneColorPath = True Or FreeCopyCut = True Then
            On Error Resume Next
            If NumOfPoints < 5 Then
                Exit Sub
            End If
            If FreeCopyCut = True Then

                HoldColor = PrevColor
            Else
                HoldColor = PenColor

            End If

            Dim HoldBrush As SolidBrush = New SolidBrush(HoldColor)
            ' CloseFigure joins the last point back to the first, so the fill covers the closed
            ' polygon.
            MyTracePath.CloseFigure()
            G.FillPath(HoldBrush, MyTracePath)
            HoldBrush.Dispose()
            MyTracePath.Reset()
            NumOfPoints = 0

            picDrawOn.Refresh()

        End If

    End Sub
    ''' <summary>
    ''' Uses the same point gate and reset as the one-colour fill, but shades from cenColor at the
    ''' centre to the shared surroundColors at the edge points.
    ''' </summary>
    Private Sub MU_PathMultiColor()

        If MyMultiColorPath = True Then
            On Error Resume Next
            If NumOfPoints < 5 Then

                Exit Sub

            End If
            ' The count is cleared before the brush is built, so even if the fill fails and the
            ' error is skipped, the count and then the path are still reset.
            NumOfPoints = 0

            Dim pthGrBrush As New PathGradientBrush(MyTracePath)
            pthGrBrush.CenterColor = cenColor

            pthGrBrush.SurroundColors = surroundColors


            MyTracePath.CloseFigure()
            G.FillPath(pthGrBrush, MyTracePath)
            pthGrBrush.Dispose()
            MyTracePath.Reset()

            picDrawOn.Refresh()

        End If

    End Sub


End Class '  Form1
