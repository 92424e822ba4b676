' Implements an interactive curve tool on picDrawOn. Dragging lays down a straight line split into
' evenly spaced control points, and the user can then drag those points one at a time before the
' curve is committed. The mouse-move, mouse-down and mouse-up handlers share form state.
' SelPointSimple holds the points and NumberOfPointsSimple and PointsInPlay their counts.
' AllSetSimple marks a layout ready for editing, PointIsSelected and ThePointSelected the point
' being dragged, and WeGotHand (set by CheckPoints) whether the cursor is over a point. Previews
' go through picDrawOn.CreateGraphics and are erased by each Refresh; only FinishSimpleCurve draws
' through the shared G, and it runs from a press that is not over a point.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mouse-move handler for the tool. It either drags the selected control point and redraws the
    ''' curve with its handles, or rubber-bands a line from the press point (Xdown, Ydown) to (xx,
    ''' yy) and rebuilds the control points along it; both paths end at ResetPoints.
    ''' </summary>
    Private Sub MM_SimpleCurve(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If SimpleCurve = True Then
            On Error Resume Next
            ' While FirstSimpleCurve is still set, moving without the button held draws nothing.
            If FirstSimpleCurve = True And MMdown = False Then
            Else
                ShowCursor()
                ' Refresh repaints the control, wiping any preview drawn earlier through
                ' CreateGraphics, so each move redraws from a clean surface.
                picDrawOn.Refresh()
                P.Color = PenColor
                P.Width = PenWidth
                ' The current width index, width, colours and transparency are copied into the LL
                ' fields; mnuShapesQcurve2_Click copies them back when the tool is selected again.
                LLI = CurrentWidthIndex
                LLW = PenWidth
                LLCC = PenColor
                LLPC = PrevColor
                LLT = ColorSoftValue
                If LineSmoothing = True Then
                    G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Else
                    G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                End If
                If DrawSquareEnds Then
                    P.StartCap = Drawing2D.LineCap.Flat
                    P.EndCap = Drawing2D.LineCap.Flat
                Else
                    P.LineJoin = Drawing2D.LineJoin.Round
                    P.StartCap = Drawing2D.LineCap.Round
                    P.EndCap = Drawing2D.LineCap.Round
                End If
                ' Dragging a point: the point picked by MD_SimpleCurve follows the mouse.
                If PointIsSelected = True And MMdown = True Then
                    SelPointSimple(ThePointSelected).X = e.X
                    SelPointSimple(ThePointSelected).Y = e.Y
                    If AllSetSimple = True Then
                        picDrawOn.Refresh()
                        Dim myPen As New Pen(PenColor, PenWidth)
                        myPen.LineJoin = Drawing2D.LineJoin.Round
                        myPen.StartCap = Drawing2D.LineCap.Round
                        myPen.EndCap = Drawing2D.LineCap.Round
                        ' SetEnds runs after P's caps are assigned, so anything it sets on P is
                        ' not overwritten before the curve is drawn.
                        SetEnds()
                        ' DrawCurve draws a cardinal spline through every element of
                        ' SelPointSimple; CCtension sets how tightly it bends at each point, with
                        ' 0 giving straight segments.
                        picDrawOn.CreateGraphics.DrawCurve(P, SelPointSimple, CCtension)
                        myPen.Dispose()
                        ' Handles are 4 by 4 squares whose corner sits 3 pixels up and left of the
                        ' point: the first is yellow, the last red, the ones between magenta, each
                        ' outlined in black.
                        For n As Integer = 0 To NumberOfPointsSimple - 1
                            If n = 0 Then
                                picDrawOn.CreateGraphics.FillRectangle(Brushes.Yellow, SelPointSimple(n).X - 3, SelPointSimple(n).Y - 3, 4, 4)
                            End If
                            If n = NumberOfPointsSimple - 1 Then
                                picDrawOn.CreateGraphics.FillRectangle(Brushes.Red, SelPointSimple(n).X - 3, SelPointSimple(n).Y - 3, 4, 4)
                            End If
                            If n <> NumberOfPointsSimple - 1 And n <> 0 Then
                                picDrawOn.CreateGraphics.FillRectangle(Brushes.Magenta, SelPointSimple(n).X - 3, SelPointSimple(n).Y - 3, 4, 4)
                            End If
                            picDrawOn.CreateGraphics.DrawRectangle(Pens.Black, SelPointSimple(n).X - 3, SelPointSimple(n).Y - 3, 4, 4)
                        Next
                        ' Skips the rubber-band section so the dragged layout is not replaced by
                        ' points rebuilt from the drag line.
                        GoTo ResetPoints
                    End If
                End If
                ' Caps are set back to round for the rubber-band line regardless of
                ' DrawSquareEnds.
                P.LineJoin = Drawing2D.LineJoin.Round
                P.StartCap = Drawing2D.LineCap.Round
                P.EndCap = Drawing2D.LineCap.Round
                P.Color = PenColor
                P.Width = PenWidth
                SetEnds()
                Dim moveGfx As Graphics = picDrawOn.CreateGraphics
                ' Preview of the straight drag line from the press point to the current mouse
                ' position.
                moveGfx.DrawLine(P, Xdown, Ydown, xx, yy)
                If FirstSimpleCurve = True Then
                    FirstSimpleCurve = False
                End If
                If mnuShapesLineArrow.Checked = True Then
                    If DrawSquareEnds Then
                    End If
                End If
                P.LineJoin = Drawing2D.LineJoin.Round
                P.StartCap = Drawing2D.LineCap.Round
                P.EndCap = Drawing2D.LineCap.Round
                ' Straight-line length of the drag in whole pixels, shown on Button2; for a drag
                ' from (100,100) to (180,140) it is Int(Sqrt(6400 + 1600)) = 89.
                Dim d As Object = Int(Math.Sqrt((xx - Xdown) ^ 2 + (yy - Ydown) ^ 2))
                Button2.Text = d
                Dim Z1 As Integer
                Dim Z2 As Integer
                Dim Xnew As Integer
                Dim Ynew As Integer
                ' Z1 and Z2 are the horizontal and vertical extents of the drag, never negative.
                Z1 = Math.Abs(Xdown - xx)
                Z2 = Math.Abs(Ydown - yy)
                Xnew = Z1 / 2
                Ynew = Z2 / 2
                Dim R As Double
                R = 0
                R = Math.Atan2(Z2, Z1)
                Dim M As Single = Z2 / Z1
                Dim b As Integer
                Dim bb As Integer
                b = Int((Ydown - M * Xdown))
                bb = Int((xx - M * yy))
                Dim X1 As Integer
                Dim X2 As Integer
                Dim X3 As Integer
                Dim Y1 As Integer
                Dim Y2 As Integer
                Dim Y3 As Integer
                ' The four branches differ only in whether the X offsets are added or subtracted,
                ' following which side of the press point the mouse is on; the Y offsets are
                ' already signed, so they move toward yy in every branch. On ties (xx = Xdown or
                ' yy = Ydown) the first matching branch wins.
                If xx <= Xdown And yy <= Ydown Then
                    ' Quarter steps: X1 is a quarter of the horizontal extent rounded down, and X2
                    ' and X3 are its double and triple. Y1 and Y3 are a quarter and Y2 half of the
                    ' signed vertical difference, rounded to Integer on assignment. Point 3 is
                    ' measured back from yy, which puts it three quarters of the way along.
                    X1 = Int(Z1 / 4)
                    X2 = X1 + X1
                    X3 = X1 + X2
                    Y1 = (Ydown - yy) / 4
                    Y2 = (Ydown - yy) / 2
                    Y3 = (Ydown - yy) / 4
                    moveGfx.FillRectangle(Brushes.Green, Xdown - 3, Ydown - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown - 3, Ydown - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, xx - 3, yy - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, xx - 3, yy - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, Xdown - X1 - 3, Ydown - Y1 - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown - X1 - 3, Ydown - Y1 - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, Xdown - X2 - 3, Ydown - Y2 - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown - X2 - 3, Ydown - Y2 - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, Xdown - X3 - 3, yy + Y3 - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown - X3 - 3, yy + Y3 - 3, 4, 4)
                    ' Example: press at (100,100), mouse at (60,60) gives X1 = 10, X2 = 20, X3 =
                    ' 30 and Y1 = 10, Y2 = 20, Y3 = 10. The points are (100,100), (90,90),
                    ' (80,80), (70,70), (60,60).
                    SelPointSimple(0).X = Xdown
                    SelPointSimple(0).Y = Ydown
                    SelPointSimple(1).X = Xdown - X1
                    SelPointSimple(1).Y = Ydown - Y1
                    SelPointSimple(2).X = Xdown - X2
                    SelPointSimple(2).Y = Ydown - Y2
                    SelPointSimple(3).X = Xdown - X3
                    SelPointSimple(3).Y = yy + Y3
                    SelPointSimple(4).X = xx
                    SelPointSimple(4).Y = yy
                    ' The new layout is ready for editing, no point is being dragged, and five
                    ' points are now in use.
                    AllSetSimple = True
                    PointIsSelected = False
                    NumberOfPointsSimple = 5
                ElseIf xx >= Xdown And yy >= Ydown Then
                    ' Example: press at (100,100), mouse at (180,140) gives X1 = 20 and Y1 = -10.
                    ' The points are (100,100), (120,110), (140,120), (160,130), (180,140).
                    X1 = Int(Z1 / 4)
                    X2 = X1 + X1
                    X3 = X1 + X2
                    Y1 = (Ydown - yy) / 4
                    Y2 = (Ydown - yy) / 2
                    Y3 = (Ydown - yy) / 4
                    moveGfx.FillRectangle(Brushes.Green, Xdown - 3, Ydown - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown - 3, Ydown - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, xx - 3, yy - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, xx - 3, yy - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, Xdown + X1 - 3, Ydown - Y1 - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown + X1 - 3, Ydown - Y1 - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, Xdown + X2 - 3, Ydown - Y2 - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown + X2 - 3, Ydown - Y2 - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, Xdown + X3 - 3, yy + Y3 - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown + X3 - 3, yy + Y3 - 3, 4, 4)
                    SelPointSimple(0).X = Xdown
                    SelPointSimple(0).Y = Ydown
                    SelPointSimple(1).X = Xdown + X1
                    SelPointSimple(1).Y = Ydown - Y1
                    SelPointSimple(2).X = Xdown + X2
                    SelPointSimple(2).Y = Ydown - Y2
                    SelPointSimple(3).X = Xdown + X3
                    SelPointSimple(3).Y = yy + Y3
                    SelPointSimple(4).X = xx
                    SelPointSimple(4).Y = yy
                    AllSetSimple = True
                    PointIsSelected = False
                    NumberOfPointsSimple = 5
                ElseIf xx >= Xdown And yy <= Ydown Then
                    ' Mouse right of and above the press point: press at (100,100) and mouse at
                    ' (140,60) give (100,100), (110,90), (120,80), (130,70), (140,60).
                    X1 = Int(Z1 / 4)
                    X2 = X1 + X1
                    X3 = X1 + X2
                    Y1 = (Ydown - yy) / 4
                    Y2 = (Ydown - yy) / 2
                    Y3 = (Ydown - yy) / 4
                    moveGfx.FillRectangle(Brushes.Green, Xdown - 3, Ydown - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown - 3, Ydown - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, xx - 3, yy - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, xx - 3, yy - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, Xdown + X1 - 3, Ydown - Y1 - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown + X1 - 3, Ydown - Y1 - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, Xdown + X2 - 3, Ydown - Y2 - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown + X2 - 3, Ydown - Y2 - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, Xdown + X3 - 3, yy + Y3 - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown + X3 - 3, yy + Y3 - 3, 4, 4)
                    SelPointSimple(0).X = Xdown
                    SelPointSimple(0).Y = Ydown
                    SelPointSimple(1).X = Xdown + X1
                    SelPointSimple(1).Y = Ydown - Y1
                    SelPointSimple(2).X = Xdown + X2
                    SelPointSimple(2).Y = Ydown - Y2
                    SelPointSimple(3).X = Xdown + X3
                    SelPointSimple(3).Y = yy + Y3
                    SelPointSimple(4).X = xx
                    SelPointSimple(4).Y = yy
                    AllSetSimple = True
                    PointIsSelected = False
                    NumberOfPointsSimple = 5
                ElseIf xx <= Xdown And yy >= Ydown Then
                    ' Mouse left of and below the press point: press at (100,100) and mouse at
                    ' (60,140) give (100,100), (90,110), (80,120), (70,130), (60,140).
                    X1 = Int(Z1 / 4)
                    X2 = X1 + X1
                    X3 = X1 + X2
                    Y1 = (Ydown - yy) / 4
                    Y2 = (Ydown - yy) / 2
                    Y3 = (Ydown - yy) / 4
                    moveGfx.FillRectangle(Brushes.Green, Xdown - 3, Ydown - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown - 3, Ydown - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, xx - 3, yy - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, xx - 3, yy - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, Xdown - X1 - 3, Ydown - Y1 - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown - X1 - 3, Ydown - Y1 - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, Xdown - X2 - 3, Ydown - Y2 - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown - X2 - 3, Ydown - Y2 - 3, 4, 4)
                    moveGfx.FillRectangle(Brushes.Green, Xdown - X3 - 3, yy + Y3 - 3, 4, 4)
                    moveGfx.DrawRectangle(Pens.Black, Xdown - X3 - 3, yy + Y3 - 3, 4, 4)
                    SelPointSimple(0).X = Xdown
                    SelPointSimple(0).Y = Ydown
                    SelPointSimple(1).X = Xdown - X1
                    SelPointSimple(1).Y = Ydown - Y1
                    SelPointSimple(2).X = Xdown - X2
                    SelPointSimple(2).Y = Ydown - Y2
                    SelPointSimple(3).X = Xdown - X3
                    SelPointSimple(3).Y = yy + Y3
                    SelPointSimple(4).X = xx
                    SelPointSimple(4).Y = yy
                    AllSetSimple = True
                    PointIsSelected = False
                    NumberOfPointsSimple = 5
                End If
                ' moveGfx is a Graphics this handler created for the rubber-band drawing, so it is
                ' disposed here.
                moveGfx.Dispose()
            End If
ResetPoints:
            ' Reached by both the drag path and the rubber-band path; the P-prefixed coordinates
            ' are zeroed after every handled move.
            Pxx = 0
            Pyy = 0
            PXdown = 0
            PYdown = 0
            G.SmoothingMode = Drawing2D.SmoothingMode.None
        End If
        ' Runs even when the tool is off, so G leaves this handler with smoothing set to None.
        G.SmoothingMode = Drawing2D.SmoothingMode.None
    End Sub
    ''' <summary>
    ''' Mouse-down handler. A press away from any point while an editable layout exists commits it
    ''' first. The point array is then sized to NumberOfPointsSimple, and if a layout is still
    ''' editable the press may pick a point to drag.
    ''' </summary>
    Private Sub MD_SimpleCurve(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If SimpleCurve = True Then
            On Error Resume Next
            ' WeGotHand comes from CheckPoints; when the cursor is over a point, the press is a
            ' grab rather than a commit.
            If FirstSimpleCurve = False And WeGotHand = False Then
                If AllSetSimple = True Then FinishSimpleCurve(sender, e)
            End If
            ' ReDim Preserve keeps existing points and resizes the array to NumberOfPointsSimple
            ' elements; right after FinishSimpleCurve that count is PointsInPlay.
            ReDim Preserve SelPointSimple(NumberOfPointsSimple - 1)
            ' AllSetSimple is False right after a commit, so the hit test runs only while a layout
            ' is being edited.
            If AllSetSimple = True Then
                For n As Integer = 0 To NumberOfPointsSimple - 1
                    ' The expression is the distance between point and mouse on each axis; a point
                    ' counts as hit when it is closer than 15 pixels both ways. Since the loop
                    ' does not stop, the highest-indexed hit wins when points overlap.
                    If Math.Abs(0 - e.X + SelPointSimple(n).X) < 15 And Math.Abs(0 - e.Y + SelPointSimple(n).Y) < 15 Then
                        PointIsSelected = True
                        ThePointSelected = n
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mouse-up handler: ends any drag and redraws the preview curve and handles for PointsInPlay
    ''' points, leaving the layout editable.
    ''' </summary>
    Private Sub MU_SimpleCurve(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If SimpleCurve = True Then
            On Error Resume Next
            P.LineJoin = Drawing2D.LineJoin.Round
            P.StartCap = Drawing2D.LineCap.Round
            P.EndCap = Drawing2D.LineCap.Round
            AllSetSimple = True
            ' The count is reset to the number chosen in the menu, replacing the five set by the
            ' move handler, so the handle loop covers PointsInPlay points.
            NumberOfPointsSimple = PointsInPlay
            If AllSetSimple = True Then
                picDrawOn.Refresh()
                Dim myPen As New Pen(PenColor, PenWidth)
                myPen.LineJoin = Drawing2D.LineJoin.Round
                myPen.StartCap = Drawing2D.LineCap.Round
                myPen.EndCap = Drawing2D.LineCap.Round
                SetEnds()
                ' Preview only: drawn through CreateGraphics, it lasts until the next Refresh.
                picDrawOn.CreateGraphics.DrawCurve(P, SelPointSimple, CCtension)
                myPen.Dispose()
                For n As Integer = 0 To NumberOfPointsSimple - 1
                    If n = 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(Brushes.Yellow, SelPointSimple(n).X - 3, SelPointSimple(n).Y - 3, 4, 4)
                    End If
                    If n = NumberOfPointsSimple - 1 Then
                        picDrawOn.CreateGraphics.FillRectangle(Brushes.Red, SelPointSimple(n).X - 3, SelPointSimple(n).Y - 3, 4, 4)
                    End If
                    If n <> NumberOfPointsSimple - 1 And n <> 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(Brushes.Magenta, SelPointSimple(n).X - 3, SelPointSimple(n).Y - 3, 4, 4)
                    End If
                    picDrawOn.CreateGraphics.DrawRectangle(Pens.Black, SelPointSimple(n).X - 3, SelPointSimple(n).Y - 3, 4, 4)
                Next
            End If
            ' Clearing the selection stops later moves from dragging the point.
            PointIsSelected = False
        End If
    End Sub
    ''' <summary>
    ''' Hover test: sets WeGotHand and a hand cursor when the mouse is closer than 15 pixels on both
    ''' axes to any point. MD_SimpleCurve uses WeGotHand to tell a grab from a commit.
    ''' </summary>
    Private Sub CheckPoints(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A count below 2 is raised to 2 before the loop.
        If NumberOfPointsSimple - 1 < 1 Then NumberOfPointsSimple = 2
        For i As Integer = 0 To NumberOfPointsSimple - 1
            If Math.Abs(0 - e.X + SelPointSimple(i).X) < 15 And Math.Abs(0 - e.Y + SelPointSimple(i).Y) < 15 Then
                Cursor.Current = Cursors.Hand
                ' Exit For keeps WeGotHand True on a hit; without a hit the final iteration leaves
                ' it False.
                WeGotHand = True
                Exit For
            Else
                WeGotHand = False
            End If
        Next
        Cursor.Show()
    End Sub
    ''' <summary>
    ''' Commits the curve by drawing it through the shared G instead of the control's surface, so
    ''' the next Refresh does not wipe it. It then clears AllSetSimple and the selection so a new
    ''' layout can be started.
    ''' </summary>
    Private Sub FinishSimpleCurve(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If SimpleCurve = True Then
            On Error Resume Next
            P.LineJoin = Drawing2D.LineJoin.Round
            P.StartCap = Drawing2D.LineCap.Round
            P.EndCap = Drawing2D.LineCap.Round
            AllSetSimple = True
            ' Same count reset as on mouse up, so the committed curve and the later array resize
            ' in MD_SimpleCurve both use PointsInPlay.
            NumberOfPointsSimple = PointsInPlay
            If AllSetSimple = True Then
                picDrawOn.Refresh()
                Dim myPen As New Pen(PenColor, PenWidth)
                myPen.LineJoin = Drawing2D.LineJoin.Round
                myPen.StartCap = Drawing2D.LineCap.Round
                myPen.EndCap = Drawing2D.LineCap.Round
                SetEnds()
                G.DrawCurve(P, SelPointSimple, CCtension)
                myPen.Dispose()
            End If
            PointIsSelected = False
            AllSetSimple = False
        End If
    End Sub
    ''' <summary>
    ''' Selects the curve tool with two points. TurnOff runs first; then the pen width, colours and
    ''' transparency saved by the move handler are restored, and the status messages are rebuilt
    ''' from them.
    ''' </summary>
    Private Sub mnuShapesQcurve2_Click(sender As Object, e As System.EventArgs) Handles mnuShapesQcurve2.Click
        TurnOff()
        SimpleCurve = True
        FirstSimpleCurve = True
        AllSetSimple = False
        PenColor = LLCC
        PrevColor = LLPC
        ColorSoftValue = LLT
        PenWidth = LLW
        CurrentWidthIndex = LLI
        WidthMsg = "  Width = " & CStr(LLW)
        TransparencyMsg = "  Transparency = " & CStr(LLT)
        mnuShapesQCurves.DefaultItem = True
        mnuShapesQcurve2.Checked = True
        mnuShapesAdjustableCurves.DefaultItem = True
        ' One element until the next mouse down resizes it with ReDim Preserve.
        ReDim SelPointSimple(0)
        NumberOfPointsSimple = 2
        PointsInPlay = 2
    End Sub
    ''' <summary>
    ''' Reuses the two-point setup and then overrides both counts, so the order matters: calling the
    ''' base handler afterwards would reset the count to 2. It also unchecks the two-point item,
    ''' which the base handler checked.
    ''' </summary>
    Private Sub mnuShapesQcurve3_Click(sender As Object, e As System.EventArgs) Handles mnuShapesQcurve3.Click
        mnuShapesQcurve2_Click(sender, e)
        NumberOfPointsSimple = 3
        PointsInPlay = 3
        mnuShapesQCurves.DefaultItem = True
        mnuShapesQcurve3.Checked = True
        mnuShapesQcurve2.Checked = False
    End Sub
    Private Sub mnuShapesQcurve4_Click(sender As Object, e As System.EventArgs) Handles mnuShapesQcurve4.Click
        mnuShapesQcurve2_Click(sender, e)
        NumberOfPointsSimple = 4
        PointsInPlay = 4
        mnuShapesQCurves.DefaultItem = True
        mnuShapesQcurve4.Checked = True
        mnuShapesQcurve2.Checked = False
    End Sub
    Private Sub mnuShapesQcurve5_Click(sender As Object, e As System.EventArgs) Handles mnuShapesQcurve5.Click
        mnuShapesQcurve2_Click(sender, e)
        NumberOfPointsSimple = 5
        PointsInPlay = 5
        mnuShapesQCurves.DefaultItem = True
        mnuShapesQcurve5.Checked = True
        mnuShapesQcurve2.Checked = False
    End Sub
    ''' <summary>
    ''' Repaints the preview curve and its handles from the current points without changing any tool
    ''' state; it does nothing when the tool is off.
    ''' </summary>
    Private Sub reDrawSimpleCurve(ByVal sender As Object, ByVal e As System.EventArgs)
        If SimpleCurve = True Then
            On Error Resume Next
            picDrawOn.Refresh()
            SetEnds()
            ' P's caps, colour and width are not set here, so the curve is drawn with P as the
            ' last handler left it, after SetEnds.
            picDrawOn.CreateGraphics.DrawCurve(P, SelPointSimple, CCtension)
            For n As Integer = 0 To NumberOfPointsSimple - 1
                If n = 0 Then
                    picDrawOn.CreateGraphics.FillRectangle(Brushes.Yellow, SelPointSimple(n).X - 3, SelPointSimple(n).Y - 3, 4, 4)
                End If
                If n = NumberOfPointsSimple - 1 Then
                    picDrawOn.CreateGraphics.FillRectangle(Brushes.Red, SelPointSimple(n).X - 3, SelPointSimple(n).Y - 3, 4, 4)
                End If
                If n <> NumberOfPointsSimple - 1 And n <> 0 Then
                    picDrawOn.CreateGraphics.FillRectangle(Brushes.Magenta, SelPointSimple(n).X - 3, SelPointSimple(n).Y - 3, 4, 4)
                End If
                picDrawOn.CreateGraphics.DrawRectangle(Pens.Black, SelPointSimple(n).X - 3, SelPointSimple(n).Y - 3, 4, 4)
            Next
        End If
    End Sub
End Class
