Imports System.IO

Public Class EffectsTests

    ' A picture as after opening one: red left half, blue right half of 100,100-200,140, a gray strip below.
    Private Function StartWithPicture(Optional ByVal Small As Boolean = False) As Form1
        NewWorkFolder()
        ' The module outlives each window: flags a colour window left set are cleared as at start.
        FromForm28 = False : SeeForm22 = False : SeeForm29 = False : SeeForm30 = False : HaveNotSavedCopyPath = True
        Dim f = StartBehindLicense()
        ' The first press leaves the intro picture for a fresh canvas, as a user's first click does.
        Mouse(f.picDrawOn, "MouseDown", 5, 5, MouseButtons.Left)
        Mouse(f.picDrawOn, "MouseUp", 5, 5, MouseButtons.Left)
        ' Marking the canvas saved keeps later actions from asking to save first.
        IsSaved = True
        ' The small canvas is 240 x 180, which still holds the picture, as the gray strip ends at
        ' 200,170. The filter tests use it so they have fewer pixels to work on.
        Dim B As New Bitmap(If(Small, 240, f.picDrawOn.Width), If(Small, 180, f.picDrawOn.Height))
        ' G is replaced with a Graphics on the new bitmap, so the G fills in the tests below draw
        ' onto this canvas.
        G = Graphics.FromImage(B)
        G.Clear(Color.White)
        G.FillRectangle(Brushes.Red, 100, 100, 50, 40)
        G.FillRectangle(Brushes.Blue, 150, 100, 50, 40)
        G.FillRectangle(Brushes.Gray, 100, 150, 100, 20)
        f.picDrawOn.Image = B
        Return f
    End Function

    Private Sub Drag(ByVal f As Form1, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Mouse(f.picDrawOn, "MouseDown", x1, y1, MouseButtons.Left)
        ' The first move after a press only sets the start point, as a real pointer's first step.
        Mouse(f.picDrawOn, "MouseMove", x1, y1, MouseButtons.Left)
        Mouse(f.picDrawOn, "MouseMove", x2, y2, MouseButtons.Left)
        Mouse(f.picDrawOn, "MouseUp", x2, y2, MouseButtons.Left)
    End Sub

    ' Edit, Select and Copy (RECTANGLE) of the whole picture into the hold area.
    Private Sub CopyPicture(ByVal f As Form1)
        f.mnuEditSelectCopy.PerformClick()
        ' The copy holds 100 x 40 pixels: red in hold x 0 to 49 and blue in 50 to 99, with no
        ' gray.
        Drag(f, 100, 100, 200, 140)
    End Sub

    Private Function Px(ByVal f As Form1, ByVal x As Integer, ByVal y As Integer) As Integer
        Return DirectCast(f.picDrawOn.Image, Bitmap).GetPixel(x, y).ToArgb()
    End Function

    Private Function HoldPx(ByVal f As Form1, ByVal x As Integer, ByVal y As Integer) As Integer
        Return DirectCast(f.CopyHold.Image, Bitmap).GetPixel(x, y).ToArgb()
    End Function

    ' How many pixels of the canvas in this rectangle are red or blue (drawn from the held picture).
    Private Function Coloured(ByVal f As Form1, ByVal r As Rectangle) As Integer
        Dim B = DirectCast(f.picDrawOn.Image, Bitmap)
        For x = r.Left To r.Right - 1
            For y = r.Top To r.Bottom - 1
                Dim c = B.GetPixel(x, y)
                ' Gray (128,128,128) and white fail the green test, so only red or blue ink
                ' counts. Or and And evaluate all their sides here.
                If (c.R > 200 Or c.B > 200) And c.G < 60 Then Coloured += 1
            Next
        Next
    End Function

    ' Types into an InputBox that opens and presses OK.
    Private Sub TypeIn(ByVal Title As String, ByVal Text As String)
        ' The answer is set up before the item is pressed, because the InputBox blocks until it is
        ' closed.
        Answer(Title, Sub(w)
                          For Each C As Control In w.Controls
                              If TypeOf C Is TextBox Then C.Text = Text
                          Next
                          ClickButton(w, "OK")
                      End Sub)
    End Sub

    <Fact>
    Public Sub MirrorAndRotateTurnTheHeldPictureAndPlaceIt()
        Dim f = StartWithPicture()
        Try
            CopyPicture(f)
            f.mnuEditHorizontal.PerformClick()
            Assert.True(f.mnuEditHorizontal.Checked)
            ' Mirrored left to right, the blue half now starts the hold picture.
            Assert.Equal(Color.Blue.ToArgb(), HoldPx(f, 10, 20))
            Mouse(f.picDrawOn, "MouseDown", 500, 400, MouseButtons.Left)
            Mouse(f.picDrawOn, "MouseUp", 500, 400, MouseButtons.Left)
            ' A click places the 100 x 40 picture centred at 500,400, spanning x 450 to 549. The
            ' left half is now blue and the right half red.
            Assert.Equal(Color.Blue.ToArgb(), Px(f, 460, 390))
            Assert.Equal(Color.Red.ToArgb(), Px(f, 540, 390))
            ' Painting the top 20 rows of the red and blue area gray makes the next copy gray on
            ' top and red and blue below.
            G.FillRectangle(Brushes.Gray, 100, 100, 100, 20)
            CopyPicture(f)
            f.mnuEditVertical.PerformClick()
            ' After the vertical flip, red and blue rows sit on top and gray sits below.
            Assert.Equal(Color.Red.ToArgb(), HoldPx(f, 10, 5))
            Assert.Equal(Color.Gray.ToArgb(), HoldPx(f, 10, 35))
            f.mnuEditRotateRight.PerformClick()
            Assert.Equal(40, f.CopyHold.Width)
            Assert.Equal(100, f.CopyHold.Height)
            ' Turned right, the picture is 40 wide and 100 high, and the old bottom (gray) becomes
            ' the left column.
            Assert.Equal(Color.Gray.ToArgb(), HoldPx(f, 5, 10))
            f.mnuEditRotateLeft.PerformClick()
            f.mnuEditRotateLeft.PerformClick()
            ' Two turns left undo the right turn and turn once more. The old top row becomes the
            ' left column, with the old right side (blue) on top and red at y 90.
            Assert.Equal(Color.Blue.ToArgb(), HoldPx(f, 5, 10))
            Assert.Equal(Color.Red.ToArgb(), HoldPx(f, 5, 90))

            ' Resize by PenWidth: the 40 x 100 picture becomes 31 x 75 (25 pen widths of 3 high).
            f.mnuEditResize.PerformClick()
            ' A press and release at one point places the resized copy there.
            Drag(f, 600, 600, 600, 600)
            Assert.True(Coloured(f, New Rectangle(585, 594, 31, 75)) > 400)
            ' The area just right of the resized picture must hold no red or blue.
            Assert.Equal(0, Coloured(f, New Rectangle(617, 560, 60, 150)))
            f.mnuEditStretchResize.PerformClick()
            Assert.True(f.mnuEditStretchResize.Checked)
            ' The stretch drag from 800,300 to 900,350 must leave more than 1000 coloured pixels
            ' around it.
            Drag(f, 800, 300, 900, 350)
            Assert.True(Coloured(f, New Rectangle(700, 250, 300, 250)) > 1000)

            ' The held picture turns see-through; TransHold keeps it as it was.
            ColorSoftValue = 128
            f.mnuEditApplyTrans.PerformClick()
            ' The alpha must fall near the ColorSoftValue of 128, while blue stays strong.
            Assert.InRange(Color.FromArgb(HoldPx(f, 5, 10)).A, 100, 160)
            Assert.True(Color.FromArgb(HoldPx(f, 5, 10)).B > 200)
            Assert.Equal(Color.Blue.ToArgb(), DirectCast(f.TransHold.Image, Bitmap).GetPixel(5, 10).ToArgb())
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub WarpCubeRotateAndSpinDrawTheHeldPicture()
        Dim f = StartWithPicture()
        Try
            CopyPicture(f)
            Dim Area As New Rectangle(300, 200, 500, 500)
            ' These three items open an InputBox titled Degrees, answered with 30 before each one
            ' is pressed.
            Dim Asking = {f.mnuEditSpinDegrees, f.mnuEditSpinCrazyDesign, f.mnuEditSpinMouse}
            For Each Item In {f.mnuEditWarpTop, f.mnuEditWarpBottom, f.mnuEditWarpLeftSide, f.mnuEditWarpRightSide,
                              f.mnuEditWarpTopLeft, f.mnuEditWarpBottomLeft, f.mnuEditWarpBottomLeftTopRight, f.mnuEditWarpTopRightResize,
                              f.mnuEditCubeLeft, f.mnuEditCubeRight, f.mnuEditSpinDegrees, f.mnuEditSpinCrazyDesign, f.mnuEditSpinMouse, f.mnuEditSpinWandering}
                ' The area is whitened before each item, so each count belongs to that item alone.
                G.FillRectangle(Brushes.White, Area)
                If Asking.Contains(Item) Then TypeIn("Degrees", "30")
                Item.PerformClick()
                Assert.True(Item.Checked, Item.Text)
                Mouse(f.picDrawOn, "MouseDown", 500, 400, MouseButtons.Left)
                ' Seven moves run from 500,400 to 560,430, a slope of one down for every two
                ' across.
                For x = 500 To 560 Step 10
                    Mouse(f.picDrawOn, "MouseMove", x, 400 + (x - 500) \ 2, MouseButtons.Left)
                Next
                Mouse(f.picDrawOn, "MouseUp", 560, 430, MouseButtons.Left)
                Assert.True(Coloured(f, Area) > 500, Item.Text)
                ' Turned 30 degrees about its upper left corner, the picture reaches below y 460.
                If Item Is f.mnuEditSpinDegrees Then Assert.True(Coloured(f, New Rectangle(300, 460, 500, 100)) > 100)
            Next
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub BrightenAndPreviewRedrawTheScreenAtTheCornerOrWhereClicked()
        Dim f = StartWithPicture()
        Try
            Dim Gray = Color.Gray.R
            TypeIn("Brightness", "5")
            f.mnuEditBrighten.PerformClick()
            ' With nothing copied, brightening checks the place-at-left-corner item.
            Assert.True(f.mnuEdit2PlaaceLeftCorner.Checked)
            ' Brightening 5 lifts the gray strip at 150,160 more than 20 above its red of 128,
            ' while pure red stays red.
            Assert.True(Color.FromArgb(Px(f, 150, 160)).R > Gray + 20)
            Assert.Equal(Color.Red.ToArgb(), Px(f, 120, 120))
            Dim Once = Color.FromArgb(Px(f, 150, 160)).R
            f.mnuEditPreviewSlow.PerformClick()
            ' The slow preview brightens once more, past the first result.
            Assert.True(Color.FromArgb(Px(f, 150, 160)).R > Once)
            f.mnuEditMoveOFF.PerformClick()

            CopyPicture(f)
            f.mnuEdit2UserWillMove.PerformClick()
            TypeIn("Brightness", "10")
            f.mnuEditBrighten.PerformClick()
            ' With the user-will-move item checked, nothing is drawn until the click.
            Assert.Equal(0, Coloured(f, New Rectangle(500, 400, 100, 40)))
            Mouse(f.picDrawOn, "MouseDown", 550, 420, MouseButtons.Left)
            Mouse(f.picDrawOn, "MouseUp", 550, 420, MouseButtons.Left)
            ' The click at 550,420 centres the copy there, so red lands at 510 and blue at 590.
            Assert.Equal(Color.Red.ToArgb(), Px(f, 510, 410))
            Assert.Equal(Color.Blue.ToArgb(), Px(f, 590, 430))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub RepeatPasteStampsByImageSizeOrByPenWidth()
        Dim f = StartWithPicture()
        Try
            CopyPicture(f)
            f.mnuEditMoveSize.PerformClick()
            Mouse(f.picDrawOn, "MouseDown", 300, 500, MouseButtons.Left)
            For x = 300 To 330
                Mouse(f.picDrawOn, "MouseMove", x, 500, MouseButtons.Left)
            Next
            ' Moves up to x 330 must leave the band empty of red and blue.
            Assert.Equal(0, Coloured(f, New Rectangle(200, 450, 300, 100)))
            For x = 331 To 345
                Mouse(f.picDrawOn, "MouseMove", x, 500, MouseButtons.Left)
            Next
            ' Carrying on to x 345 must stamp more than 3000 coloured pixels in the same band.
            Assert.True(Coloured(f, New Rectangle(200, 450, 300, 100)) > 3000)
            Mouse(f.picDrawOn, "MouseUp", 345, 500, MouseButtons.Left)

            f.mnuEditMoveEnter.PerformClick()
            ' PenWidth is set to 5 before the drag below.
            PenWidth = 5
            Assert.True(f.mnuEditMoveEnter.Checked)
            Mouse(f.picDrawOn, "MouseDown", 300, 700, MouseButtons.Left)
            For x = 300 To 310
                Mouse(f.picDrawOn, "MouseMove", x, 700, MouseButtons.Left)
            Next
            ' In this mode, eleven moves to x 310 are enough to stamp more than 3000 coloured
            ' pixels.
            Assert.True(Coloured(f, New Rectangle(200, 650, 300, 100)) > 3000)
        Finally
            f.Dispose()
        End Try
    End Sub

    ' How many pixels in this rectangle differ between two pictures.
    Private Function Changed(ByVal Before As Image, ByVal After As Image, ByVal r As Rectangle) As Integer
        For x = r.Left To r.Right - 1
            For y = r.Top To r.Bottom - 1
                If DirectCast(Before, Bitmap).GetPixel(x, y) <> DirectCast(After, Bitmap).GetPixel(x, y) Then Changed += 1
            Next
        Next
    End Function

    ' Each filter and emboss changes the picture, on the screen or in the hold area.
    <Fact>
    Public Sub FiltersChangeTheScreenOrTheHoldArea()
        Dim f = StartWithPicture(Small:=True)
        Try
            For Each Item In {f.mnuEditRefine, f.mnuEditBlend, f.mnuEditBlur, f.mnuEditBWlight, f.mnuEditBWmedium, f.mnuEditBWdark}
                ' Before is a copy of the canvas, so it is unchanged when the filter writes to the
                ' canvas.
                Dim Before As New Bitmap(f.picDrawOn.Image)
                ' The flag is reset before each filter, so none of them stops to ask about saving.
                IsSaved = True
                Item.PerformClick()
                ' The box from 90,90 to 209,179 takes in the whole picture; more than 50 changed
                ' pixels count as a change.
                Assert.True(Changed(Before, f.picDrawOn.Image, New Rectangle(90, 90, 120, 90)) > 50, Item.Text)
            Next
            f.mnuEditSelectHoldAreaWork.PerformClick()
            ' Choosing to work on the hold area also checks the user-will-move item.
            Assert.True(f.mnuEdit2UserWillMove.Checked)
            CopyPicture(f)
            Dim Held As New Bitmap(f.CopyHold.Image)
            f.mnuEditBlur.PerformClick()
            ' Hold columns 40 to 59 straddle the red and blue edge at x 50, where a blur changes
            ' pixels.
            Assert.True(Changed(Held, f.CopyHold.Image, New Rectangle(40, 0, 20, 40)) > 20)
        Finally
            f.Dispose()
        End Try
    End Sub

    ' Moves a slider as the user does: a new value, then its Scroll event.
    Private Sub Slide(ByVal Bar As Control, ByVal Value As Integer)
        ' CallByName sets Value through late binding, so one helper serves both a TrackBar and a
        ' scroll bar.
        CallByName(Bar, "Value", CallType.Let, Value)
        Dim OnScroll = Bar.GetType().GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' TrackBar's OnScroll takes plain EventArgs, while a scroll bar's takes ScrollEventArgs,
        ' so the argument is chosen by the bar's type.
        OnScroll.Invoke(Bar, {If(TypeOf Bar Is TrackBar, EventArgs.Empty, New ScrollEventArgs(ScrollEventType.ThumbPosition, Value))})
    End Sub

    ' Tint, then saturation, then black and white and emboss, each window's result kept by the
    ' next mouse move on the canvas.
    <Fact>
    Public Sub ColourWindowsTintSaturateAndEmbossTheScreen()
        Dim f = StartWithPicture(Small:=True)
        Try
            f.mnuEditColorControls.PerformClick()
            Assert.True(frmBWcontrols.Visible)
            Slide(frmBWcontrols.red, 128)
            Slide(frmBWcontrols.blue, 1)
            frmBWcontrols.Button1.PerformClick()
            ' The white pixel becomes 128,255,1 and red becomes 128,0,0, so green is left as it
            ' was.
            Assert.Equal(Color.FromArgb(128, 255, 1).ToArgb(), Px(f, 10, 10))
            Assert.Equal(Color.FromArgb(128, 0, 0).ToArgb(), Px(f, 120, 120))
            frmBWcontrols.butClose.PerformClick()
            Mouse(f.picDrawOn, "MouseMove", 300, 300)
            ' After the window closes, a mouse move on the canvas must keep the tint.
            Assert.Equal(Color.FromArgb(128, 0, 0).ToArgb(), Px(f, 120, 120))

            f.mnuPicViewChangeSaturation.PerformClick()
            Assert.True(frmSaturation.Visible)
            ' Xvfb has no window manager to activate the shown window, so its part is played here.
            GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmSaturation, {EventArgs.Empty})
            Slide(frmSaturation.TrackBar1, 0)
            Dim Grey = Color.FromArgb(Px(f, 10, 10))
            ' At saturation 0, white must turn to an even grey brighter than 100.
            Assert.True(Grey.R = Grey.G And Grey.G = Grey.B And Grey.R > 100, Grey.ToString())
            frmSaturation.Button2.PerformClick()
            Mouse(f.picDrawOn, "MouseMove", 300, 300)
            Assert.Equal(Grey.ToArgb(), Px(f, 10, 10))

            f.mnuPicViewBlackWhite.PerformClick()
            Assert.True(frmBW.Visible)
            ClickButton(frmBW, "Change to Black and White")
            Assert.Equal(Color.Black.ToArgb(), Px(f, 120, 120))
            ClickButton(frmBW, "RESTORE Screen Image")
            ' Restoring gives back the grey canvas from before this window, not the black and
            ' white one.
            Assert.Equal(Grey.ToArgb(), Px(f, 10, 10))
            ClickButton(frmBW, "Emboss Now")
            Assert.NotEqual(Grey.ToArgb(), Px(f, 10, 10))
            ClickButton(frmBW, "ACCEPT")
            Assert.False(frmBW.Visible)
            Mouse(f.picDrawOn, "MouseMove", 300, 300)
            ' After ACCEPT and a move, the embossed result stays on the canvas.
            Assert.NotEqual(Grey.ToArgb(), Px(f, 10, 10))
        Finally
            f.Dispose()
        End Try
    End Sub

    ' Traces a closed path round the picture's red and blue rectangle, point by point.
    Private Sub TraceRound(ByVal f As Form1)
        Mouse(f.picDrawOn, "MouseDown", 95, 95, MouseButtons.Left)
        For Each Corner In {New Point(95, 95), New Point(205, 95), New Point(205, 145), New Point(95, 145), New Point(97, 99)}
            For i = 1 To 12
                ' Each leg starts from the module's xx, yy as they stand at that moment and
                ' reaches its corner in 12 moves.
                Mouse(f.picDrawOn, "MouseMove", xx + (Corner.X - xx) * i \ 12, yy + (Corner.Y - yy) * i \ 12, MouseButtons.Left)
            Next
        Next
        ' The path spans 95 to 205 and 95 to 145. It encloses the red and blue rectangle but not
        ' the gray strip at y 150.
        Mouse(f.picDrawOn, "MouseUp", 97, 99, MouseButtons.Left)
    End Sub

    <Fact>
    Public Sub CutsAndSavedPathsCopyAndFillTheirArea()
        Dim f = StartWithPicture()
        Try
            PrevColor = Color.Lime
            f.mnuEditRectangleCopyCut.PerformClick()
            Drag(f, 100, 100, 150, 140)
            Assert.Equal(Color.Red.ToArgb(), HoldPx(f, 10, 10))
            ' The cut part is filled with PrevColor, lime here, and the blue beside it is
            ' untouched.
            Assert.Equal(Color.Lime.ToArgb(), Px(f, 120, 120))
            Assert.Equal(Color.Blue.ToArgb(), Px(f, 170, 120))

            G.FillRectangle(Brushes.Red, 100, 100, 50, 40)
            f.mnuEditPathCopyCut.PerformClick()
            TraceRound(f)
            ' The path's box starts at 95,95, so hold point 80,20 is canvas 175,115, which is
            ' blue.
            Assert.Equal(Color.Blue.ToArgb(), HoldPx(f, 80, 20))
            Assert.Equal(Color.Lime.ToArgb(), Px(f, 170, 120))

            f.mnuOptionsCursorON.PerformClick()
            Assert.True(f.mnuOptionsCursorON.Checked And Not f.mnuOptionsCursorOFF.Checked)
            f.mnuOptionsCursorOFF.PerformClick()
            Assert.True(f.mnuOptionsCursorOFF.Checked And Not f.mnuOptionsCursorON.Checked)

            ' With no path saved yet, retrieving gives the NO SAVED PATH message, closed with OK.
            Answer("NO SAVED PATH", Sub(w) ClickButton(w, "OK"))
            f.mnuEditRetrievePath.PerformClick()
            G.FillRectangle(Brushes.Red, 100, 100, 50, 40)
            G.FillRectangle(Brushes.Blue, 150, 100, 50, 40)
            f.mnuEditSavePath.PerformClick()
            TraceRound(f)
            ' Tracing while saving a path leaves the canvas as it was.
            Assert.Equal(Color.Red.ToArgb(), Px(f, 120, 120))
            ' The 5 x 5 bitmap on the clipboard must be replaced when the path is retrieved.
            Aug_17_2008.Clipboard.SetDataObject(New Bitmap(5, 5))
            G.FillRectangle(Brushes.Yellow, 100, 100, 100, 40)
            f.mnuEditRetrievePath.PerformClick()
            ' Retrieving copies the area along the saved path from the canvas as it is now, which
            ' is yellow, into the hold area and onto the clipboard.
            Assert.Equal(Color.Yellow.ToArgb(), HoldPx(f, 80, 20))
            Assert.Equal(f.CopyHold.Image.Width, DirectCast(Aug_17_2008.Clipboard.GetDataObject().GetData(DataFormats.Bitmap), Image).Width)
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
