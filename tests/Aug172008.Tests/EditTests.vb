Imports System.IO

Public Class EditTests

    ''' <summary>The program behind its licence check, the intro ended, a red box drawn at 100,100 - 300,200.</summary>
    Private Function StartWithCanvas() As Form1
        ' The empty data object clears any bitmap the program's clipboard held from earlier, so
        ' Held reflects only this test's copies.
        NewWorkFolder()
        Aug_17_2008.Clipboard.SetDataObject(New DataObject())
        Dim f = StartBehindLicense()
        ' Select-and-copy is turned on before the red box is drawn, so the test's first drag
        ' selects a part of the canvas.
        f.mnuEditSelectCopy.PerformClick()
        ' The red box covers x 100 to 299 and y 100 to 199, the area every copy below is taken
        ' from.
        G.FillRectangle(Brushes.Red, 100, 100, 200, 100)
        Return f
    End Function

    Private Sub Drag(ByVal f As Form1, ByVal ParamArray Points As Point())
        ' The press is followed by a move at the same point before any step is made.
        Mouse(f.picDrawOn, "MouseDown", Points(0).X, Points(0).Y, MouseButtons.Left)
        Mouse(f.picDrawOn, "MouseMove", Points(0).X, Points(0).Y, MouseButtons.Left)
        For I = 1 To Points.Length - 1
            For S = 1 To 10
                ' Each leg is cut into 10 moves with integer division. At S = 10 the move lands
                ' exactly on the leg's end: from 120,120 to 200,180 the moves go 128,126, then
                ' 136,132, and so on up to 200,180.
                Mouse(f.picDrawOn, "MouseMove", Points(I - 1).X + (Points(I).X - Points(I - 1).X) * S \ 10, Points(I - 1).Y + (Points(I).Y - Points(I - 1).Y) * S \ 10, MouseButtons.Left)
            Next
        Next
        Mouse(f.picDrawOn, "MouseUp", Points(Points.Length - 1).X, Points(Points.Length - 1).Y, MouseButtons.Left)
        ' DoEvents lets work queued by these events run before the test reads the results.
        Application.DoEvents()
    End Sub

    ''' <summary>The picture on the clipboard.</summary>
    Private Function Held() As Bitmap
        ' This reads the program's own Clipboard class, not the system one. CType gives Nothing
        ' when no bitmap is held.
        Return CType(Aug_17_2008.Clipboard.GetDataObject().GetData(DataFormats.Bitmap), Bitmap)
    End Function

    Private Function Hold(ByVal f As Form1) As Bitmap
        Return DirectCast(f.CopyHold.Image, Bitmap)
    End Function

    Private Function Px(ByVal f As Form1, ByVal X As Integer, ByVal Y As Integer) As Color
        Return DirectCast(f.picDrawOn.Image, Bitmap).GetPixel(X, Y)
    End Function

    <Fact>
    Public Sub SelectAndCopyTakesTheDraggedPartInItsShape()
        Dim f = StartWithCanvas()
        Try
            Drag(f, New Point(120, 120), New Point(200, 180))
            ' The drag from 120,120 to 200,180 spans 80 x 60, all inside the red box, so even the
            ' corner pixel is red.
            Assert.Equal(New Size(80, 60), Held().Size)
            Assert.Equal(Color.Red.ToArgb(), Held().GetPixel(0, 0).ToArgb())
            Assert.Equal(New Size(80, 60), f.CopyHold.Image.Size)
            Assert.True(f.mnuEditMove.Checked)
            ' Dragged upward and leftward, the copy is the same rectangle as the outline shown.
            f.mnuEditSelectCopy.PerformClick()
            Drag(f, New Point(230, 190), New Point(140, 130))
            ' Dragged from 230,190 back to 140,130, the selection is still 90 x 60, with its
            ' corner at 140,130 in red.
            Assert.Equal(New Size(90, 60), Held().Size)
            Assert.Equal(Color.Red.ToArgb(), Held().GetPixel(0, 0).ToArgb())
            f.mnuEditEllipseCopy.PerformClick()
            Drag(f, New Point(120, 120), New Point(220, 180))
            Assert.Equal(New Size(100, 60), Held().Size)
            ' Corner pixel 1,1 lies outside the ellipse, so it is transparent; the centre, 50,30,
            ' is red.
            Assert.Equal(0, Held().GetPixel(1, 1).A)
            Assert.Equal(Color.Red.ToArgb(), Held().GetPixel(50, 30).ToArgb())
            f.mnuEditPathCopy.PerformClick()
            Drag(f, New Point(120, 120), New Point(200, 120), New Point(200, 180), New Point(120, 180), New Point(120, 121))
            ' A range is allowed for the freehand path around the 80-wide square.
            Assert.InRange(Held().Width, 70, 80)
            Assert.Equal(Color.Red.ToArgb(), Held().GetPixel(Held().Width \ 2, Held().Height \ 2).ToArgb())
            For Each Shape In {f.mnuEditCopyStars, f.mnuEditCopyHearts}
                Shape.PerformClick()
                Drag(f, New Point(120, 120), New Point(220, 190))
                Dim Copy = Held()
                ' Both corners fall outside the star and heart shapes, so they must be
                ' transparent; the centre must be opaque.
                Assert.Equal(0, Copy.GetPixel(1, 1).A)
                Assert.Equal(0, Copy.GetPixel(Copy.Width - 2, Copy.Height - 2).A)
                Assert.Equal(255, Copy.GetPixel(Copy.Width \ 2, Copy.Height \ 2).A)
                Assert.True(f.mnuEditMove.Checked)
            Next
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>Clicks a button or menu item of the curves window by its field name.</summary>
    Private Sub Click32(ByVal Name As String, ByVal f As Form1)
        ' Visual Basic exposes WithEvents controls as properties, so GetProperty finds them by
        ' their field name on the shared frmClosedCurves.
        Dim Item = GetType(Form32).GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frmClosedCurves)
        If TypeOf Item Is Button Then DirectCast(Item, Button).PerformClick() Else DirectCast(Item, MenuItem).PerformClick()
        ' After each click, the pointer moves over the canvas with no button held, at 700,600,
        ' away from the red box.
        Mouse(f.picDrawOn, "MouseMove", 700, 600)
    End Sub

    <Fact>
    Public Sub AdjustableCopyTakesThePartInsideTheCurve()
        Dim f = StartWithCanvas()
        Try
            f.mnuEditAdjustableCopy.PerformClick()
            Click32("butStartNew", f)
            ' Six clicks mark a hexagon from x 120 to 280 that lies over the red box.
            For Each Pt In {New Point(150, 120), New Point(250, 120), New Point(280, 150), New Point(250, 180), New Point(150, 180), New Point(120, 150)}
                Mouse(f.picDrawOn, "MouseDown", Pt.X, Pt.Y, MouseButtons.Left)
                Mouse(f.picDrawOn, "MouseUp", Pt.X, Pt.Y, MouseButtons.Left)
            Next
            Click32("butEnough", f)
            Click32("mnuFile32CopyPath", f)
            Dim Copy = Held()
            ' The hexagon spans 160 pixels across, so the copy's width must fall in 150 to 175.
            Assert.InRange(Copy.Width, 150, 175)
            Assert.Equal(0, Copy.GetPixel(1, 1).A)
            Assert.Equal(Color.Red.ToArgb(), Copy.GetPixel(Copy.Width \ 2, Copy.Height \ 2).ToArgb())
        Finally
            ' The curves window and its mode flag are module state that outlives this window.
            frmClosedCurves.Hide()
            MyAdjustableCopy = False
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub WholeScreenCopiesTakeTheCanvasOrTheClipboard()
        Dim f = StartWithCanvas()
        Try
            f.mnuEditScreenClipBoard.PerformClick()
            ' The whole-screen copy is the size of the canvas, so canvas point 150,150 is the same
            ' point in the copy and is red.
            Assert.Equal(f.picDrawOn.Image.Size, Held().Size)
            Assert.Equal(Color.Red.ToArgb(), Held().GetPixel(150, 150).ToArgb())
            Assert.True(f.mnuEditMove.Checked)
            ' A 40 x 30 bitmap on the clipboard must arrive in CopyHold at that size.
            Aug_17_2008.Clipboard.SetDataObject(New Bitmap(40, 30))
            f.EditCopyClipBoard.PerformClick()
            Assert.Equal(New Size(40, 30), f.CopyHold.Image.Size)
            Assert.True(f.mnuEditMove.Checked)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub MaskedCopiesLeaveTheCurrentColourOut()
        Dim f = StartWithCanvas()
        Try
            ' A blue box at 150,150 inside the red one is the only colour the masks should keep.
            G.FillRectangle(Brushes.Blue, 150, 150, 50, 40)
            PenColor = Color.Red
            ColorSoftValue = 255
            f.mnuEditMaskCopy.PerformClick()
            Drag(f, New Point(100, 100), New Point(250, 200))
            ' Hold pixel 10,10 is canvas 110,110, which is red (the current colour), so it is left
            ' transparent. Hold 60,60 is canvas 160,160, which is blue, so it is kept.
            Assert.Equal(0, Hold(f).GetPixel(10, 10).A)
            Assert.Equal(Color.Blue.ToArgb(), Hold(f).GetPixel(60, 60).ToArgb())
            f.mnuEditMaskCopyEllipse.PerformClick()
            Drag(f, New Point(100, 100), New Point(250, 200))
            Assert.Equal(0, Hold(f).GetPixel(40, 50).A)
            Assert.Equal(Color.Blue.ToArgb(), Hold(f).GetPixel(60, 60).ToArgb())
            f.mnuEditMaskCopyFreeForm.PerformClick()
            Drag(f, New Point(100, 100), New Point(250, 100), New Point(250, 200), New Point(100, 200), New Point(100, 101))
            Assert.Equal(0, Hold(f).GetPixel(20, 20).A)
            Assert.Equal(Color.Blue.ToArgb(), Hold(f).GetPixel(60, 60).ToArgb())
            f.mnuEditMaskScreenToClipBoard.PerformClick()
            ' The whole-screen mask keeps canvas coordinates, so 120,120 (red) is out and 160,160
            ' (blue) is in.
            Assert.Equal(0, Hold(f).GetPixel(120, 120).A)
            Assert.Equal(Color.Blue.ToArgb(), Hold(f).GetPixel(160, 160).ToArgb())
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TheCopyIsMovedOntoTheCanvasWhereTheItemSays()
        Dim f = StartWithCanvas()
        Try
            ' Select-and-copy is still on from the start, so this drag copies 100,100 to 150,150
            ' of the red box and turns on move.
            Drag(f, New Point(100, 100), New Point(150, 150))
            Dim Size = Held().Size
            Assert.Equal(Color.White.ToArgb(), Px(f, 620, 420).ToArgb())
            Drag(f, New Point(600, 400), New Point(620, 420))
            Assert.Equal(Color.Red.ToArgb(), Px(f, 620, 420).ToArgb())
            ' The 50-wide copy is centred on the release point 620,420. It reaches left to 595, so
            ' 593 is still white.
            Assert.Equal(Color.White.ToArgb(), Px(f, 620 - Size.Width \ 2 - 2, 420).ToArgb())
            f.mnuEditMoveOFF.PerformClick()
            Assert.False(MyMoveNow Or f.mnuEditMove.Checked)
            f.mnuEditMoveTransparent.PerformClick()
            Assert.True(MyMoveNow And f.mnuEditMoveTransparent.Checked)
            f.mnuEditMoveRotate.PerformClick()
            Assert.True(f.mnuEditMoveRotate.Checked)
            ' The answer is set up before the press, because the paste asks whether to erase the
            ' screen.
            Answer("SCREEN WILL BE ERASED", Sub(w) ClickButton(w, "No"))
            f.mnuEditClipBoardToCenterScreen.PerformClick()
            Assert.Equal(Color.Red.ToArgb(), Px(f, f.picDrawOn.Width \ 2, f.picDrawOn.Height \ 2).ToArgb())
            Assert.Equal(Color.White.ToArgb(), Px(f, 1, 1).ToArgb())
            Answer("SCREEN WILL BE ERASED", Sub(w) ClickButton(w, "No"))
            f.mnuEditClipBoardToScreen.PerformClick()
            ' Pasting to the screen makes the canvas image the size of the copy, with red from its
            ' corner.
            Assert.Equal(Size, f.picDrawOn.Image.Size)
            Assert.Equal(Color.Red.ToArgb(), Px(f, 1, 1).ToArgb())
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub WithNothingCopiedTheMovesSayNoBitmap()
        NewWorkFolder()
        ' Setting the private HeldData field to Nothing leaves the program's clipboard with no
        ' bitmap at all.
        GetType(Aug_17_2008.Clipboard).GetField("HeldData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
        Dim f = StartBehindLicense()
        MyMoveNow = False
        Try
            For Each Item In {f.mnuEditMove, f.mnuEditMoveTransparent, f.mnuEditClipBoardToScreen, f.mnuEditClipBoardToCenterScreen}
                Dim Said = False
                Answer("NO BITMAP IMAGE AVAILABLE", Sub(w)
                                                        Said = True
                                                        ' Closing the message lets PerformClick return. Said
                                                        ' records that the message was shown.
                                                        w.Close()
                                                    End Sub)
                Item.PerformClick()
                Assert.True(Said, Item.Text)
                ' Or evaluates both sides: move must be off and the item unchecked after the
                ' refusal.
                Assert.False(MyMoveNow Or Item.Checked)
            Next
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
