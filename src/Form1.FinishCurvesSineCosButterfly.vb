' Finishes curves the user places by clicking points, drawing open or closed cardinal splines
' through SelPoint with tension CCtension, styled by the CC flags as an outline, a solid fill, an
' outlined solid, or a radial gradient ("surround"). FinishAllCurves draws on a Graphics created
' from picDrawOn, adds point markers, saves an undo step and, when a copy is pending, calls the
' path-copy and hearts-copy routines. FinalizeAllCurves repeats the styling on the shared G, then
' resets the point-gathering flags. ReComplexPathCopy cuts the padded bounding box (LeftX, RightX,
' TopY, BottomY) out of holdCurrentBitMap into picHold, CopyHold and the clipboard. The other
' handlers keep running sine/cosine amounts, hit-test the mouse against control points, and seed
' the bounding box on mouse-down.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws only while a curve or path-copy mode is on and GetMorePoints is False. The strokes go
    ''' through CreateGraphics onto the control's surface, not into its Image.
    ''' </summary>
    Private Sub FinishAllCurves(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If MyClosedCurves = True Or MyOpenCurves = True Or MyPathCopy = True Then

            ' Any failing call is skipped and the next statement runs, so a style can be partly
            ' drawn instead of raising an exception.
            On Error Resume Next

            If GetMorePoints = False Then

                AllSet = True

                ' On cancel, the control is repainted and an undo step is saved, and then the
                ' method returns. The copy hand-off at the end is skipped.
                If CancelCurrentCurve = True Then

                    CancelCurrentCurve = False
                    picDrawOn.Refresh()
                    Call MU_UnDoSave()

                    Exit Sub

                End If

                Dim MyPen As New Pen(PenColor, PenWidth)
                Dim CurveGraphics As Graphics = picDrawOn.CreateGraphics()
                Dim MyFillMode As Drawing2D.FillMode

                Dim MypathBrush2 As Drawing2D.PathGradientBrush

                If MyOpenCurves = True Then

                    ' Every open curve first gets a plain stroke with MyPen. A tension of 0 gives
                    ' straight segments between the points.
                    CurveGraphics.DrawCurve(MyPen, SelPoint, CCtension)

                    If CCoutline32 = True Then

                        ' The shared pen P takes the current width and colour, and SetEnds runs
                        ' before P redraws the same curve.
                        P.Width = PenWidth
                        P.Color = PenColor
                        SetEnds()
                        CurveGraphics.DrawCurve(P, SelPoint, CCtension)

                    End If

                    ' Even an open curve is filled as a closed one. ColorSoftValue is the alpha on
                    ' PenColor, so 128 gives a half-transparent fill. The outline is then drawn in
                    ' PrevColor. An alpha outside 0–255 makes FromArgb fail, and On Error skips
                    ' that line.
                    If CCsolidOutlined32 = True Then

                        MyFillMode = Drawing2D.FillMode.Winding

                        newColor = (Color.FromArgb(ColorSoftValue, PenColor))
                        Dim myBrush As Brush = New SolidBrush(newColor)
                        MyTracePath.CloseFigure()
                        CurveGraphics.FillClosedCurve(myBrush, SelPoint, MyFillMode, CCtension)
                        myBrush.Dispose()
                        MyPen.Color = PrevColor
                        CurveGraphics.DrawClosedCurve(MyPen, SelPoint, CCtension, Drawing2D.FillMode.Alternate)

                    Else

                        ' Surround also gets this soft PrevColor fill as a base under its
                        ' gradient.
                        If CCsolid32 = True Or CCsurround32 = True Then

                            Dim MyFillMode2 As Drawing2D.FillMode

                            MyFillMode2 = Drawing2D.FillMode.Winding

                            newColor = (Color.FromArgb(ColorSoftValue, PrevColor))
                            Dim myBrush2 As Brush = New SolidBrush(newColor)
                            MyTracePath.CloseFigure()

                            CurveGraphics.FillClosedCurve(myBrush2, SelPoint, MyFillMode2, CCtension)
                            myBrush2.Dispose()

                        End If

                        ' The surround path joins consecutive points with straight lines and
                        ' closes back to point 0. The indices read go up to NumberOfPoints, so
                        ' SelPoint must still hold that trailing slot, which the ReDim further
                        ' down removes.
                        If CCsurround32 = True Then

                            Dim i As Integer
                            MypathBrush2 = New Drawing2D.PathGradientBrush(SelPoint)

                            MyTracePath.FillMode = Drawing2D.FillMode.Winding

                            MyTracePath.Reset()

                            For i = 0 To (NumberOfPoints - 1) Step 1

                                MyTracePath.AddLine(New Point(SelPoint(i).X, SelPoint(i).Y), New Point(SelPoint(i + 1).X, SelPoint(i + 1).Y))

                            Next

                            MyTracePath.AddLine(New Point(SelPoint(NumberOfPoints).X, SelPoint(NumberOfPoints).Y), New Point(SelPoint(0).X, SelPoint(0).Y))

                            newColor = (Color.FromArgb(ColorSoftValue, PenColor))
                            MypathBrush2.CenterColor = PenColor
                            newColor = (Color.FromArgb(ColorSoftValue, PrevColor))

                            ' A single surround colour applies to every boundary point, so the
                            ' gradient runs from PenColor at the centre to soft PrevColor at each
                            ' edge.
                            Dim MycolorBlend(0) As Color
                            MycolorBlend(0) = newColor

                            MypathBrush2.SurroundColors = MycolorBlend

                            MyTracePath.CloseFigure()
                            CurveGraphics.FillPath(MypathBrush2, MyTracePath)

                            ' Reset keeps these lines out of the next use of MyTracePath.
                            MyTracePath.Reset()
                            MypathBrush2.Dispose()

                        End If

                    End If

                End If

                If MyClosedCurves = True Then

                    ' The bounding box only widens here, so it needs seed values first. Seeded at
                    ' (100,100), points (80,120) and (140,90) give LeftX 80, RightX 140, TopY 90
                    ' and BottomY 120. The curve also goes into MyTracePath for copying.
                    If CCoutline32 = True Or CopyCurveNow = True Then

                        ' The value 4 is SmoothingMode.AntiAlias.
                        CurveGraphics.SmoothingMode = 4

                        MyTracePath.FillMode = Drawing2D.FillMode.Winding

                        MyTracePath.Reset()

                        Dim i As Integer

                        For i = 0 To NumberOfPoints - 1

                            If SelPoint(i).X < LeftX Then LeftX = SelPoint(i).X
                            If SelPoint(i).X > RightX Then RightX = SelPoint(i).X
                            If SelPoint(i).Y < TopY Then TopY = SelPoint(i).Y
                            If SelPoint(i).Y > BottomY Then BottomY = SelPoint(i).Y

                        Next

                        NumOfPoints = NumberOfPoints

                        MyTracePath.AddCurve(SelPoint, CCtension)
                        CurveGraphics.DrawClosedCurve(MyPen, SelPoint, CCtension, Drawing2D.FillMode.Alternate)

                    End If

                    ' Fills with soft PenColor, then outlines in PrevColor. MyPen keeps PrevColor
                    ' for the rest of this call.
                    If CCsolidOutlined32 = True Then

                        MyFillMode = Drawing2D.FillMode.Winding

                        newColor = (Color.FromArgb(ColorSoftValue, PenColor))
                        Dim myBrush As Brush = New SolidBrush(newColor)

                        CurveGraphics.FillClosedCurve(myBrush, SelPoint, MyFillMode, CCtension)
                        myBrush.Dispose()
                        MyPen.Color = PrevColor
                        CurveGraphics.DrawClosedCurve(MyPen, SelPoint, CCtension, Drawing2D.FillMode.Alternate)

                    Else

                        If CCsolid32 = True Or CCsurround32 = True Then

                            Dim MyFillMode2 As Drawing2D.FillMode

                            MyFillMode2 = Drawing2D.FillMode.Winding

                            newColor = (Color.FromArgb(ColorSoftValue, PrevColor))
                            Dim myBrush2 As Brush = New SolidBrush(newColor)
                            CurveGraphics.FillClosedCurve(myBrush2, SelPoint, MyFillMode2, CCtension)
                            myBrush2.Dispose()

                        End If

                        ' Unlike the open case, this gradient path follows the spline itself and
                        ' also widens the bounding box.
                        If CCsurround32 = True Then

                            Dim i As Integer
                            MypathBrush2 = New Drawing2D.PathGradientBrush(SelPoint)

                            CurveGraphics.SmoothingMode = 4

                            MyTracePath.FillMode = Drawing2D.FillMode.Winding

                            MyTracePath.Reset()

                            For i = 0 To NumberOfPoints - 1

                                If SelPoint(i).X < LeftX Then LeftX = SelPoint(i).X
                                If SelPoint(i).X > RightX Then RightX = SelPoint(i).X
                                If SelPoint(i).Y < TopY Then TopY = SelPoint(i).Y
                                If SelPoint(i).Y > BottomY Then BottomY = SelPoint(i).Y

                            Next

                            NumOfPoints = NumberOfPoints

                            MyTracePath.AddCurve(SelPoint, CCtension)
                            MyTracePath.CloseFigure()

                            newColor = (Color.FromArgb(ColorSoftValue, PenColor))
                            MypathBrush2.CenterColor = PenColor
                            newColor = (Color.FromArgb(ColorSoftValue, PrevColor))

                            Dim MycolorBlend(0) As Color
                            MycolorBlend(0) = newColor

                            MypathBrush2.SurroundColors = MycolorBlend

                            CurveGraphics.FillPath(MypathBrush2, MyTracePath)
                            MypathBrush2.Dispose()

                        End If

                    End If

                Else

                    ' An open curve leaves here, so it gets no point markers, no undo step and no
                    ' copy hand-off from this method.
                    MyPen.Dispose()
                    CurveGraphics.Dispose()
                    Exit Sub

                End If

                ' Trims SelPoint to exactly NumberOfPoints entries. When NumberOfPoints is 0 the
                ' array ends up empty.
                ReDim Preserve SelPoint(NumberOfPoints - 1)

                ' The first marker is yellow, the last is green and the rest are magenta, each
                ' with a black border. A point at (50,50) gets a square from (47,47) to (52,52).
                ' With one point, green is painted over yellow.
                If LargePoints = True Then

                    For i As Integer = 0 To NumberOfPoints - 1

                        If i = 0 Then
                            CurveGraphics.FillRectangle(System.Drawing.Brushes.Yellow, SelPoint(i).X - 3, SelPoint(i).Y - 3, 5, 5)
                        End If

                        If i = NumberOfPoints - 1 Then
                            CurveGraphics.FillRectangle(System.Drawing.Brushes.LawnGreen, SelPoint(i).X - 3, SelPoint(i).Y - 3, 5, 5)
                        End If

                        If i <> NumberOfPoints - 1 And i <> 0 Then
                            CurveGraphics.FillRectangle(System.Drawing.Brushes.Magenta, SelPoint(i).X - 3, SelPoint(i).Y - 3, 5, 5)
                        End If

                        CurveGraphics.DrawRectangle(System.Drawing.Pens.Black, SelPoint(i).X - 3, SelPoint(i).Y - 3, 5, 5)

                    Next

                End If

                ' Small markers use the same -3 offset with size 3, so for (50,50) the square
                ' spans 47 to 50 and the point lies on its far edge.
                If SmallPoints = True Then

                    For i As Integer = 0 To NumberOfPoints - 1

                        If i = 0 Then
                            CurveGraphics.FillRectangle(System.Drawing.Brushes.Yellow, SelPoint(i).X - 3, SelPoint(i).Y - 3, 3, 3)
                        End If

                        If i = NumberOfPoints - 1 Then
                            CurveGraphics.FillRectangle(System.Drawing.Brushes.LawnGreen, SelPoint(i).X - 3, SelPoint(i).Y - 3, 3, 3)
                        End If

                        If i <> NumberOfPoints - 1 And i <> 0 Then
                            CurveGraphics.FillRectangle(System.Drawing.Brushes.Magenta, SelPoint(i).X - 3, SelPoint(i).Y - 3, 3, 3)
                        End If

                        CurveGraphics.DrawRectangle(System.Drawing.Pens.Black, SelPoint(i).X - 3, SelPoint(i).Y - 3, 3, 3)

                    Next

                End If

                MyPen.Dispose()
                CurveGraphics.Dispose()


            End If

        End If

        ' Reached after every path that did not exit early, including when no curve mode is on.
        Call MU_UnDoSave()

        ' Each flag is set only for the length of its call. Afterwards the pending copy is cleared
        ' and moving mode is switched on.
        If CopyCurveNow = True Then

            MyPathCopy = True

            Call MD_PathCopy()

            MyPathCopy = False

            MyHeartCopy = True

            MU_MyValentinesHeartsCopy(sender, e)

            MyHeartCopy = False

            CopyCurveNow = False

            MovingCurves = True

        End If

    End Sub

    ''' <summary>
    ''' Pads the box by 7 pixels on the left, right and bottom but not the top. With LeftX 80,
    ''' RightX 140, TopY 90 and BottomY 120, the padded box is 73 to 147 by 90 to 127, so Pwidth is
    ''' 74 and Pheight is 37.
    ''' </summary>
    Private Sub ReComplexPathCopy()

        On Error Resume Next

        TopYhearts = TopY
        BottomYhearts = BottomY + 7
        LeftXhearts = LeftX - 7
        RightXhearts = RightX + 7

        ' These hold the unpadded size, truncated by Int: 60 by 30 in the example.
        PwidthHearts = Int(RightX - LeftX)
        PheightHearts = Int(BottomY - TopY)
        Pwidth = RightXhearts - LeftXhearts
        Pheight = BottomYhearts - TopYhearts

        ' The rectangle goes through CreateGraphics onto the control's surface, and the Clone
        ' below reads from its Image.
        holdCurrentBitMap.CreateGraphics.DrawRectangle(P, LeftXhearts, TopYhearts, Pwidth, Pheight)
        holdCurrentBitMap.Refresh()

        ' The padded size is kept in locals because Pwidth and Pheight are zeroed next.
        Dim Width As Integer = Pwidth
        Dim Height As Integer = Pheight

        PXdown = 0
        PYdown = 0
        Pwidth = 0
        Pheight = 0

        Dim SourceImage As New Bitmap(holdCurrentBitMap.Image)
        Dim currRectangle As New RectangleF(LeftXhearts, TopYhearts, Width, Height)
        ' A box at LeftXhearts -5 with width 74 becomes 0 to 69.
        currRectangle.Intersect(New RectangleF(0, 0, SourceImage.Width, SourceImage.Height))

        Dim currPixelFormat As Imaging.PixelFormat = SourceImage.PixelFormat

        ' The rectangle is trimmed to the image above, since Clone needs it to lie inside the image.
        ' If Clone still fails, On Error Resume Next skips the assignment, so cloneBitmap keeps its
        ' previous bitmap, and that bitmap is then shown and copied.
        Dim oldClone As Image = cloneBitmap
        cloneBitmap = SourceImage.Clone(currRectangle, currPixelFormat)
        SourceImage.Dispose()

        ' Both boxes take the untrimmed padded size, so after trimming they can be larger than the
        ' bitmap.
        picHold.Width = Width
        picHold.Height = Height

        picHold.Image = cloneBitmap
        picHold.Refresh()

        CopyHold.Width = Width
        CopyHold.Height = Height

        CopyHold.Image = cloneBitmap
        CopyHold.Refresh()
        If oldClone IsNot Nothing AndAlso oldClone IsNot cloneBitmap Then oldClone.Dispose()

        ' The clipboard receives its own clone. Passing True keeps the data on the clipboard after
        ' the application exits.
        Clipboard.SetDataObject(CType(CopyHold.Image.Clone(), Bitmap), True)

        Fcopy = True

    End Sub

    ''' <summary>
    ''' Repeats the styling on the shared G, with no point markers. It always ends by restoring the
    ''' point-gathering flags, even when no curve mode is on.
    ''' </summary>
    Private Sub FinalizeAllCurves(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If MyClosedCurves = True Or MyOpenCurves = True Then

            On Error Resume Next

            ' An adjustable copy draws nothing here but still refreshes and saves an undo step
            ' below.
            If MyAdjustableCopy = True Then

            Else

                If GetMorePoints = False Then

                    AllSet = True

                    ' A cancelled curve is not drawn, but the refresh and undo step still run.
                    If CancelCurrentCurve = True Then

                        CancelCurrentCurve = False

                    Else

                        Dim MyPen As New Pen(PenColor, PenWidth)

                        Dim MyFillMode As Drawing2D.FillMode

                        Dim MypathBrush2 As Drawing2D.PathGradientBrush

                        If MyOpenCurves = True Then

                            ' Here an open curve gets no plain MyPen stroke, only this outline
                            ' when CCoutline32 is set.
                            If CCoutline32 = True Then

                                P.Width = PenWidth
                                P.Color = PenColor
                                SetEnds()

                                G.DrawCurve(P, SelPoint, CCtension)


                            End If

                            If CCsolidOutlined32 = True Then

                                MyFillMode = Drawing2D.FillMode.Winding

                                newColor = (Color.FromArgb(ColorSoftValue, PenColor))
                                Dim myBrush As Brush = New SolidBrush(newColor)
                                MyTracePath.CloseFigure()
                                G.FillClosedCurve(myBrush, SelPoint, MyFillMode, CCtension)
                                myBrush.Dispose()
                                MyPen.Color = PrevColor
                                G.DrawClosedCurve(MyPen, SelPoint, CCtension, Drawing2D.FillMode.Alternate)

                            Else

                                ' CCblended32 also gets the soft solid fill in this method.
                                If CCsolid32 = True Or CCsurround32 = True Or CCblended32 = True Then

                                    Dim MyFillMode2 As Drawing2D.FillMode

                                    MyFillMode2 = Drawing2D.FillMode.Winding

                                    newColor = (Color.FromArgb(ColorSoftValue, PrevColor))
                                    Dim myBrush2 As Brush = New SolidBrush(newColor)
                                    MyTracePath.CloseFigure()

                                    G.FillClosedCurve(myBrush2, SelPoint, MyFillMode2, CCtension)
                                    myBrush2.Dispose()

                                End If

                                If CCsurround32 = True Then

                                    Dim i As Integer
                                    MypathBrush2 = New Drawing2D.PathGradientBrush(SelPoint)

                                    MyTracePath.FillMode = Drawing2D.FillMode.Winding

                                    MyTracePath.Reset()

                                    For i = 0 To (NumberOfPoints - 1) Step 1

                                        MyTracePath.AddLine(New Point(SelPoint(i).X, SelPoint(i).Y), New Point(SelPoint(i + 1).X, SelPoint(i + 1).Y))

                                    Next

                                    MyTracePath.AddLine(New Point(SelPoint(NumberOfPoints).X, SelPoint(NumberOfPoints).Y), New Point(SelPoint(0).X, SelPoint(0).Y))

                                    newColor = (Color.FromArgb(ColorSoftValue, PenColor))
                                    MypathBrush2.CenterColor = PenColor
                                    newColor = (Color.FromArgb(ColorSoftValue, PrevColor))

                                    Dim MycolorBlend(0) As Color
                                    MycolorBlend(0) = newColor

                                    MypathBrush2.SurroundColors = MycolorBlend

                                    MyTracePath.CloseFigure()
                                    G.FillPath(MypathBrush2, MyTracePath)

                                    MyTracePath.Reset()
                                    MypathBrush2.Dispose()

                                End If

                            End If

                        End If

                        If MyClosedCurves = True Then

                            ' Here an outline excludes every fill, whereas FinishAllCurves
                            ' combines an outline with the fills.
                            If CCoutline32 = True Then

                                G.DrawClosedCurve(MyPen, SelPoint, CCtension, Drawing2D.FillMode.Alternate)

                            Else

                                If CCsolidOutlined32 = True Then

                                    MyFillMode = Drawing2D.FillMode.Winding

                                    newColor = (Color.FromArgb(ColorSoftValue, PenColor))
                                    Dim myBrush As Brush = New SolidBrush(newColor)

                                    G.FillClosedCurve(myBrush, SelPoint, MyFillMode, CCtension)
                                    myBrush.Dispose()
                                    MyPen.Color = PrevColor
                                    G.DrawClosedCurve(MyPen, SelPoint, CCtension, Drawing2D.FillMode.Alternate)

                                Else

                                    If CCsolid32 = True Or CCsurround32 = True Or CCblended32 = True Then

                                        Dim MyFillMode2 As Drawing2D.FillMode

                                        MyFillMode2 = Drawing2D.FillMode.Winding

                                        newColor = (Color.FromArgb(ColorSoftValue, PrevColor))
                                        Dim myBrush2 As Brush = New SolidBrush(newColor)
                                        G.FillClosedCurve(myBrush2, SelPoint, MyFillMode2, CCtension)
                                        myBrush2.Dispose()

                                    End If

                                    ' The closed gradient path uses straight lines between points,
                                    ' like the open case, and the same trailing SelPoint slot.
                                    If CCsurround32 = True Then

                                        Dim i As Integer
                                        MypathBrush2 = New Drawing2D.PathGradientBrush(SelPoint)

                                        MyTracePath.FillMode = Drawing2D.FillMode.Winding

                                        MyTracePath.Reset()

                                        For i = 0 To NumberOfPoints - 1

                                            MyTracePath.AddLine(New Point(SelPoint(i).X, SelPoint(i).Y), New Point(SelPoint(i + 1).X, SelPoint(i + 1).Y))

                                        Next

                                        MyTracePath.AddLine(New Point(SelPoint(NumberOfPoints).X, SelPoint(NumberOfPoints).Y), New Point(SelPoint(0).X, SelPoint(0).Y))

                                        newColor = (Color.FromArgb(ColorSoftValue, PenColor))
                                        MypathBrush2.CenterColor = PenColor
                                        newColor = (Color.FromArgb(ColorSoftValue, PrevColor))

                                        Dim MycolorBlend(0) As Color
                                        MycolorBlend(0) = newColor

                                        MypathBrush2.SurroundColors = MycolorBlend

                                        G.FillPath(MypathBrush2, MyTracePath)
                                        MyTracePath.Reset()
                                        MypathBrush2.Dispose()

                                    End If

                                End If

                            End If

                        Else

                            ' This is reached after any open curve, which was already drawn above.

                        End If

                        MyPen.Dispose()

                    End If

                End If

            End If

            picDrawOn.Refresh()
            Call MU_UnDoSave()
        End If

        ' These assignments return the point-gathering state to its starting values for the next
        ' curve.
        AllSet = False
        PointIsSelected = False
        GetMorePoints = True
        FirstCurve = True

    End Sub

    ''' <summary>
    ''' Sets the hand cursor and WeGotHand when the mouse lies within 4 pixels of a control point on
    ''' both axes. For a point at (100,100), the mouse at (104,97) hits and (105,100) misses. The
    ''' loop stops at the first hit, and WeGotHand is False if nothing hits.
    ''' </summary>
    Private Sub CheckPointsAdjustableCurves(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' With fewer than two points, the count is forced to 2 so that indices 0 and 1 are tested.
        If NumberOfPoints - 1 < 1 Then
            NumberOfPoints = 2
        End If
        Dim i As Integer
        For i = 0 To NumberOfPoints - 1

            If Math.Abs(0 - e.X + SelPoint(i).X) < 5 And Math.Abs(0 - e.Y + SelPoint(i).Y) < 5 Then

                Cursor.Current = Cursors.Hand
                WeGotHand = True
                Exit For

            Else

                WeGotHand = False


            End If

        Next

        Cursor.Show()

    End Sub

    ''' <summary>
    ''' Each pick adds the chosen value to a running total. For example, 1.5 plus "0.25" shows 1.75.
    ''' Picking the same item again does not raise SelectedIndexChanged, and a non-numeric item
    ''' makes CSng throw.
    ''' </summary>
    Private Sub Cos1ADD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cos1ADD.SelectedIndexChanged

        Cos1Amt = Cos1Amt + CSng(Cos1ADD.SelectedItem)
        Cos1Result.Text = Cos1Amt

    End Sub

    ''' <summary>
    ''' Subtracts the chosen value from the same running total and shows the result.
    ''' </summary>
    Private Sub Cos1SUB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cos1SUB.SelectedIndexChanged

        Cos1Amt = Cos1Amt - CSng(Cos1SUB.SelectedItem)
        Cos1Result.Text = Cos1Amt

    End Sub

    Private Sub Cos2ADD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cos2ADD.SelectedIndexChanged

        Cos2Amt = Cos2Amt + CSng(Cos2ADD.SelectedItem)
        Cos2Result.Text = Cos2Amt

    End Sub

    Private Sub Cos2SUB_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cos2SUB.SelectedIndexChanged

        Cos2Amt = Cos2Amt - CSng(Cos2SUB.SelectedItem)
        Cos2Result.Text = Cos2Amt

    End Sub

    Private Sub Sine1ADD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sine1ADD.SelectedIndexChanged

        Sine1Amt = Sine1Amt + CSng(Sine1ADD.SelectedItem)
        Sine1Result.Text = Sine1Amt

    End Sub

    Private Sub Sine1SUB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sine1SUB.SelectedIndexChanged

        Sine1Amt = Sine1Amt - CSng(Sine1SUB.SelectedItem)
        Sine1Result.Text = Sine1Amt

    End Sub

    Private Sub Sine2ADD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sine2ADD.SelectedIndexChanged

        Sine2Amt = Sine2Amt + CSng(Sine2ADD.SelectedItem)
        Sine2Result.Text = Sine2Amt

    End Sub

    Private Sub Sine2SUB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sine2SUB.SelectedIndexChanged

        Sine2Amt = Sine2Amt - CSng(Sine2SUB.SelectedItem)
        Sine2Result.Text = Sine2Amt

    End Sub

    ''' <summary>
    ''' Seeds all four bounding-box edges at the mouse-down point, so later widening starts from a
    ''' zero-size box.
    ''' </summary>
    Private Sub MD_Butterfly(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If MyButterfly = True Then

            On Error Resume Next

            LeftX = Xdown
            RightX = Xdown
            TopY = Ydown
            BottomY = Ydown

        End If

    End Sub

End Class
