' Handles mouse moves and mouse releases while editing adjustable open or closed cardinal curves
' on picDrawOn. The curve's points live in the shared SelPoint array, with NumberOfPoints of them
' in use. Dragging moves the selected point and redraws the curve with tension CCtension, plus
' coloured marker squares at every point. Move events first act on one-shot request flags (cancel,
' trial finish, finalize, in that priority), each of which ends the event early; while the button
' is held they call MD_AdjustableCurves every stop_points events as a preview. Mouse up clears
' PointIsSelected and sets SingleClickPoints, so later move events skip the periodic preview and
' instead refresh and redraw the whole picture.
Option Strict Off
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports Microsoft
Imports Microsoft.Win32
Imports Microsoft.VisualBasic

Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Runs only when closed-curve or open-curve mode is on, and its outcome depends on many shared
	''' flags, so the order of the blocks below matters.
	''' </summary>
	Private Sub MM_AdjustableCurves(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		
		' Stays 0 when none of the String flags is set; NumPixMoved then passes the test on every
		' move event.
		Dim stop_points As Integer
		
		On Error GoTo errorhandler
		If MyClosedCurves = True Or MyOpenCurves = True Then
			' From here on errors are skipped and execution continues at the next statement, so
			' the handler at the bottom only covers the mode test above.
			On Error Resume Next
			' Sets the smoothing option on the shared Graphics G before any drawing in this event.
			If LineSmoothing = True Then
				G.SmoothingMode = SmoothingMode.AntiAlias
			Else
				G.SmoothingMode = SmoothingMode.HighSpeed
			End If
			ShowCursor()
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.UpArrow
			' P is the shared pen used for the preview line and for open curves, so its joins and
			' caps are set on every event.
			P.LineJoin = LineJoin.Round
			P.StartCap = LineCap.Round
			P.EndCap = LineCap.Round
			
            ' The periodic preview only runs before the first mouse up, because
            ' MU_AdjustableCurves sets SingleClickPoints to True.
            If SingleClickPoints = False Then

                ' If more than one flag is set, the last test wins, so 50 beats 30 and 30 beats
                ' 10.
                If String10Points = True Then stop_points = 10
                If String30Points = True Then stop_points = 30
                If String50Points = True Then stop_points = 50

                ' Counts move events rather than measured distance: with String10Points set, the
                ' 11th event while down makes NumPixMoved 11 > 10, resets it to 0 and previews, so
                ' a preview happens every 11 events.
                If MMdown = True Then 'Shows an edited curve after each stop_points pixels moved with mouse down
                    NumPixMoved = NumPixMoved + 1
                    If NumPixMoved > stop_points Then
                        NumPixMoved = 0
                        MD_AdjustableCurves(sender, e)
                        P.Width = 2
                        P.Color = Color.Red
                        SetEnds()
                        picDrawOn.CreateGraphics.DrawLine(P, xx, yy, xpos, ypos)
                    End If
                End If
            End If

            ' Only one request is handled per event, in this priority; each clears its own flag so
            ' it runs once.
            If CancelCurrentCurve = True Then
                CancelCurrentCurve = False
                NumberOfPoints = 0

                ' Shrinks SelPoint to a single element (index 0) while keeping its first value.
                ReDim Preserve SelPoint(NumberOfPoints)

                GetMorePoints = True

                ' Restarts point collection through the same menu handler that started the current
                ' mode.
                If MyAdjustableCopy = True Then
                    mnuEditAdjustableCopy_Click(sender, e)
                Else
                    mnuShapesClosedCurve_Click(sender, e)
                End If
                Exit Sub
            ElseIf TrialFinishCurves = True Then
                ' Runs FinishAllCurves and marks the next curve as the first one without drawing
                ' the current points again.
                TrialFinishCurves = False
                FinishAllCurves(sender, e)
                FirstCurve = True
                Exit Sub
            ElseIf FinalizeCurve = True Then
                FinalizeCurve = False
                ' FirstCurve is set both before and after FinalizeAllCurves, so it is True while
                ' that call runs and stays True afterwards.
                FirstCurve = True
                FinalizeAllCurves(sender, e)
                picDrawOn.Refresh()
                FirstCurve = True
                Exit Sub
            ElseIf ShowNewCurve = True Then
                ShowNewCurve = False
            End If

            ' Dragging a chosen point: once collection has stopped, the selected entry follows the
            ' mouse, and the redraw below bends the curve through it.
            If GetMorePoints = False Then
                If PointIsSelected = True Then
                    SelPoint(ThePointSelected).X = e.X
                    SelPoint(ThePointSelected).Y = e.Y
                End If
            End If

            If GetMorePoints = False Then
                AllSet = True
                ' Closed curves use this temporary pen, which is disposed below; open curves use
                ' the shared pen P set to the same colour and width.
                Dim Ppp As Pen = New Pen(PenColor, PenWidth)
                If MyClosedCurves = True Then
                    Dim gr As Graphics = picDrawOn.CreateGraphics
                    gr.DrawClosedCurve(Ppp, SelPoint, CCtension, System.Drawing.Drawing2D.FillMode.Alternate)
                    gr.Dispose()
                End If
                If MyOpenCurves = True Then
                    P.Width = PenWidth
                    P.Color = PenColor
                    SetEnds()
                    picDrawOn.CreateGraphics.DrawCurve(P, SelPoint, CCtension)
                End If
                Ppp.Dispose()
            End If

            ' Keeps exactly NumberOfPoints entries (upper bound NumberOfPoints - 1), so the marker
            ' loops and later drawing see only the points in use.
            ReDim Preserve SelPoint(NumberOfPoints - 1)

            ' Each point gets a square filled yellow for the first point, lawn green for the last
            ' and magenta in between, then outlined in black; a point at (100, 50) gets a 5 x 5
            ' square starting at (97, 47).
            If LargePoints = True Then
                Dim I As Integer 'draws points each time a new point is selected
                For I = 0 To NumberOfPoints - 1 'Shows squares at all points again after every new point is clicked on
                    ' With one point, index 0 is both first and last, so yellow is painted and
                    ' then covered by lawn green.
                    If I = 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Yellow, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                    End If
                    If I = NumberOfPoints - 1 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.LawnGreen, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                    End If
                    If I <> NumberOfPoints - 1 And I <> 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Magenta, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                    End If
                    picDrawOn.CreateGraphics.DrawRectangle(System.Drawing.Pens.Black, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                Next I
            End If
            ' Same colour scheme with 3 x 3 squares starting at the same offset: a point at (100,
            ' 50) fills from (97, 47) to (100, 50), so the square sits up and to the left of the
            ' point.
            If SmallPoints = True Then
                Dim I As Integer 'draws points each time a new point is selected
                For I = 0 To NumberOfPoints - 1 'Shows squares at all points again after every new point is clicked on
                    If I = 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Yellow, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                    End If
                    If I = NumberOfPoints - 1 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.LawnGreen, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                    End If
                    If I <> NumberOfPoints - 1 And I <> 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Magenta, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                    End If
                    picDrawOn.CreateGraphics.DrawRectangle(System.Drawing.Pens.Black, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                Next I
            End If

            ' Refreshing repaints the control and wipes everything drawn above with
            ' CreateGraphics, which is why the curve and markers are drawn again below.
            If SingleClickPoints = True Then
                picDrawOn.Refresh()
            End If
            ' Second pass: after a refresh it rebuilds the picture; without one it draws over the
            ' first pass.
            If GetMorePoints = False Then
                AllSet = True
                Dim Pp As Pen = New Pen(PenColor, PenWidth)
                If MyClosedCurves = True Then
                    picDrawOn.CreateGraphics.DrawClosedCurve(Pp, SelPoint, CCtension, System.Drawing.Drawing2D.FillMode.Alternate)
                End If
                If MyOpenCurves = True Then
                    P.Width = PenWidth
                    P.Color = PenColor
                    SetEnds()
                    picDrawOn.CreateGraphics.DrawCurve(P, SelPoint, CCtension)
                End If
                Pp.Dispose()
            End If

            ' Keeps the array trimmed to NumberOfPoints entries before the second set of markers.
            ReDim Preserve SelPoint(NumberOfPoints - 1)

            ' Same large marker squares as above, drawn again over the second curve pass.
            If LargePoints = True Then
                Dim I As Integer 'draws points each time a new point is selected
                For I = 0 To NumberOfPoints - 1 'Shows squares at all points again after every new point is clicked on
                    If I = 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Yellow, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                    End If
                    If I = NumberOfPoints - 1 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.LawnGreen, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                    End If
                    If I <> NumberOfPoints - 1 And I <> 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Magenta, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                    End If
                    picDrawOn.CreateGraphics.DrawRectangle(System.Drawing.Pens.Black, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                Next I
            End If
            ' Same small marker squares as above.
            If SmallPoints = True Then
                Dim I As Integer 'draws points each time a new point is selected
                For I = 0 To NumberOfPoints - 1 'Shows squares at all points again after every new point is clicked on
                    If I = 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Yellow, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                    End If
                    If I = NumberOfPoints - 1 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.LawnGreen, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                    End If
                    If I <> NumberOfPoints - 1 And I <> 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Magenta, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                    End If
                    picDrawOn.CreateGraphics.DrawRectangle(System.Drawing.Pens.Black, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                Next I
            End If

            ' Reached on every event that none of the early request exits above has ended.
            FinishAllCurves(sender, e)
        End If
        Exit Sub

' Shows the error text and number in a message box.
errorhandler: 
        MsgBox(Err.Description & " error number = " & Err.Number)

    End Sub

    ''' <summary>
    ''' Mouse-up counterpart: draws the curve and markers, refreshes, draws them again, hands off to
    ''' FinishAllCurves, adds markers once more and then ends the drag.
    ''' </summary>
    Private Sub MU_AdjustableCurves(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If MyClosedCurves = True Or MyOpenCurves = True Then
            ' No error handler here: any failing statement is skipped.
            On Error Resume Next
            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If
            ShowCursor()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.UpArrow
            P.LineJoin = LineJoin.Round
            P.StartCap = LineCap.Round
            P.EndCap = LineCap.Round

            ' The curve is drawn only once point collection has stopped; while points are still
            ' being gathered, only the markers appear.
            If GetMorePoints = False Then
                AllSet = True
                Dim Ppp As Pen = New Pen(PenColor, PenWidth)
                If MyClosedCurves = True Then
                    picDrawOn.CreateGraphics.DrawClosedCurve(Ppp, SelPoint, CCtension, System.Drawing.Drawing2D.FillMode.Alternate)
                End If
                If MyOpenCurves = True Then
                    P.Width = PenWidth
                    P.Color = PenColor
                    SetEnds()
                    picDrawOn.CreateGraphics.DrawCurve(P, SelPoint, CCtension)
                End If
                Ppp.Dispose()
            End If

            ' Trims SelPoint to NumberOfPoints entries so the marker loops stay in range.
            ReDim Preserve SelPoint(NumberOfPoints - 1)

            If LargePoints = True Then
                Dim I As Integer 'draws points each time a new point is selected
                For I = 0 To NumberOfPoints - 1 'Shows squares at all points again after every new point is clicked on
                    If I = 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Yellow, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                    End If
                    If I = NumberOfPoints - 1 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.LawnGreen, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                    End If
                    If I <> NumberOfPoints - 1 And I <> 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Magenta, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                    End If
                    picDrawOn.CreateGraphics.DrawRectangle(System.Drawing.Pens.Black, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                Next I
            End If
            If SmallPoints = True Then
                Dim I As Integer 'draws points each time a new point is selected
                For I = 0 To NumberOfPoints - 1 'Shows squares at all points again after every new point is clicked on
                    If I = 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Yellow, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                    End If
                    If I = NumberOfPoints - 1 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.LawnGreen, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                    End If
                    If I <> NumberOfPoints - 1 And I <> 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Magenta, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                    End If
                    picDrawOn.CreateGraphics.DrawRectangle(System.Drawing.Pens.Black, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                Next I
            End If

            ' Wipes everything drawn directly on the control so far in this event; the drawing
            ' after this is what remains visible.
            picDrawOn.Refresh()

            ' Redraws the curve onto the freshly refreshed control.
            If GetMorePoints = False Then
                AllSet = True
                Dim Pp As Pen = New Pen(PenColor, PenWidth)
                If MyClosedCurves = True Then
                    picDrawOn.CreateGraphics.DrawClosedCurve(Pp, SelPoint, CCtension, System.Drawing.Drawing2D.FillMode.Alternate)
                End If
                If MyOpenCurves = True Then
                    P.Width = PenWidth
                    P.Color = PenColor
                    SetEnds()
                    picDrawOn.CreateGraphics.DrawCurve(P, SelPoint, CCtension)
                End If
                Pp.Dispose()
            End If

            ' Called after the redraw, so whatever it draws lies on top of the curve; the markers
            ' that follow end up on top of both.
            FinishAllCurves(sender, e)


            ' Trims SelPoint again after FinishAllCurves and before the final markers.
            ReDim Preserve SelPoint(NumberOfPoints - 1)


            ' Draws the large marker squares as the last layer of the picture.
            If LargePoints = True Then
                Dim I As Integer 'draws points each time a new point is selected
                For I = 0 To NumberOfPoints - 1 'Shows squares at all points again after every new point is clicked on
                    If I = 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Yellow, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                    End If
                    If I = NumberOfPoints - 1 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.LawnGreen, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                    End If
                    If I <> NumberOfPoints - 1 And I <> 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Magenta, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                    End If
                    picDrawOn.CreateGraphics.DrawRectangle(System.Drawing.Pens.Black, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                Next I
            End If
            ' Draws the small marker squares as the last layer of the picture.
            If SmallPoints = True Then
                Dim I As Integer 'draws points each time a new point is selected
                For I = 0 To NumberOfPoints - 1 'Shows squares at all points again after every new point is clicked on
                    If I = 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Yellow, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                    End If
                    If I = NumberOfPoints - 1 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.LawnGreen, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                    End If
                    If I <> NumberOfPoints - 1 And I <> 0 Then
                        picDrawOn.CreateGraphics.FillRectangle(System.Drawing.Brushes.Magenta, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                    End If
                    picDrawOn.CreateGraphics.DrawRectangle(System.Drawing.Pens.Black, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                Next I
            End If

            ' Ends the drag, so later move events no longer move a point.
            PointIsSelected = False

            ' From now on move events skip the periodic MD_AdjustableCurves preview and refresh
            ' the control before redrawing.
            SingleClickPoints = True
        End If
    End Sub

End Class
