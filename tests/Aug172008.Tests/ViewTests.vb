Imports System.IO

Public Class ViewTests

    ''' <summary>Paints a red square at the canvas' top left, as a picture to keep or clear.</summary>
    Private Shared Sub PaintRed(ByVal f As Form1)
        Using g = Graphics.FromImage(f.picDrawOn.Image)
            g.FillRectangle(Brushes.Red, 0, 0, 40, 40)
        End Using
    End Sub

    Private Shared Function IsRed(ByVal f As Form1) As Boolean
        ' Samples the centre of the 40 by 40 square that PaintRed fills. ARGB values are compared
        ' because Color equality also compares names, and a pixel read back is not the named
        ' Color.Red.
        Return DirectCast(f.picDrawOn.Image, Bitmap).GetPixel(20, 20).ToArgb() = Color.Red.ToArgb()
    End Function

    ''' <summary>Does Act, answering No to every "... WILL BE ERASED / ALTERED" question it asks.</summary>
    Private Shared Sub SayingNo(ByVal Act As Action)
        Const Title = "WILL BE"
        Dim T As Timer = Nothing
        Dim Again As Action(Of Form) = Nothing
        ' The handler re-arms itself before clicking No. That way a question raised by the click
        ' itself, or any later question in the same action, already has an answer waiting.
        Again = Sub(q)
                    T = Answer(Title, Again)
                    ClickButton(q, "No")
                End Sub
        ' T always holds the most recently armed timer, so the Stop after Act cancels the one
        ' still waiting for a question that never came.
        T = Answer(Title, Again)
        Act()
        T.Stop()
    End Sub

    <Fact>
    Public Sub TraceMakesTheWindowSeeThroughOverTheTracePictureAndBackdrop()
        Dim Folder = NewWorkFolder()
        Dim Pic = Path.Combine(Folder, "trace.bmp")
        ' A plain blue 300 by 200 picture is saved to the work folder to be loaded later through
        ' the open window. It is checked blue at (5, 5).
        Using B As New Bitmap(300, 200)
            Using g = Graphics.FromImage(B)
                g.Clear(Color.Blue)
            End Using
            B.Save(Pic, Imaging.ImageFormat.Bmp)
        End Using
        Dim f = StartBehindLicense()
        Try
            SayingNo(AddressOf f.mnuTraceDoTrace.PerformClick)
            ' The flags are combined with And rather than AndAlso, so all of them are evaluated
            ' and all must be True.
            Assert.True(f.mnuTraceDoTrace.Checked And DoTrace And frmBackStop.Visible)
            ' Tracing starts at opacity 0.5. High sets 0.3 and Low sets 0.7, and choosing one
            ' unchecks the other.
            Assert.Equal(0.5, f.Opacity, 2)
            f.mnuTraceHigh.PerformClick()
            Assert.Equal(0.3, f.Opacity, 2)
            f.mnuTraceLow.PerformClick()
            Assert.Equal(0.7, f.Opacity, 2)
            Assert.True(f.mnuTraceLow.Checked And Not f.mnuTraceHigh.Checked)
            f.mnuPicTomato.PerformClick()
            Assert.True(f.mnuPicTomato.Checked And Not f.mnuPicWhite.Checked)
            ' The backdrop image is filled with the chosen colour and sampled at (1, 1).
            Assert.Equal(Color.Tomato.ToArgb(), DirectCast(frmBackStop.BackgroundImage, Bitmap).GetPixel(1, 1).ToArgb())
            f.mnuTraceGetImage.PerformClick()
            Assert.True(frmTempPic.Visible)
            ' The handler types the path into the editable combo box of the open window and then
            ' presses its Open button.
            Answer("OPEN an Image File", Sub(w)
                                             For Each C In All(w)
                                                 If TypeOf C Is ComboBox AndAlso DirectCast(C, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then C.Text = Pic
                                             Next
                                             For Each C In All(w)
                                                 If TypeOf C Is Button AndAlso C.Text = "Open" Then DirectCast(C, Button).PerformClick()
                                             Next
                                         End Sub)
            ' The open window starts in the folder of the last picture named, which an earlier test may have removed.
            FileNameIn = Path.GetDirectoryName(Pic)
            frmTempPic.mnuFileOpen.PerformClick()
            Assert.Equal(Color.Blue.ToArgb(), DirectCast(frmTempPic.BackgroundImage, Bitmap).GetPixel(5, 5).ToArgb())
            f.mnuTraceOFF.PerformClick()
            Assert.Equal(1.0, f.Opacity, 2)
            ' Trace OFF must restore full opacity and turn every part of tracing off. The Or chain
            ' fails the test if any single one is still on.
            Assert.False(DoTrace Or frmBackStop.Visible Or frmTempPic.Visible Or f.mnuTraceDoTrace.Checked)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CanvasSizeItemsResizeAndKeepOrClearThePicture()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            ' The first press leaves the intro picture for the normal canvas.
            SayingNo(Sub()
                         Mouse(f.picDrawOn, "MouseDown", 500, 500, MouseButtons.Left)
                         Mouse(f.picDrawOn, "MouseUp", 500, 500, MouseButtons.Left)
                     End Sub)
            SayingNo(AddressOf f.mnuEditClearScreen.PerformClick)
            ' After a clear, the canvas matches the XRes by YRes screen size.
            Assert.Equal(New Size(XRes, YRes), f.picDrawOn.Size)
            PaintRed(f)
            Dim W = f.picDrawOn.Width, H = f.picDrawOn.Height
            SayingNo(AddressOf f.mnuChangePicSize.PerformClick)
            Assert.True(frmPicSize.Visible And f.mnuChangePicSize.Checked)
            frmPicSize.PicSizeIncrease.PerformClick()
            Mouse(f.picDrawOn, "MouseMove", 300, 300)
            ' Increase scales by 1.1 and truncates, and Decrease divides the new size by 1.1, so
            ' the size need not return to W. For example, W 1366 becomes 1502, then 1365.
            Assert.Equal(New Size(Int(W * 1.1), Int(H * 1.1)), f.picDrawOn.Size)
            frmPicSize.PicSizeDecrease.PerformClick()
            Mouse(f.picDrawOn, "MouseMove", 300, 300)
            Assert.Equal(New Size(Int(Int(W * 1.1) / 1.1), Int(Int(H * 1.1) / 1.1)), f.picDrawOn.Size)
            ' The red square must survive both resizes. Accepting unchecks the size item.
            Assert.True(IsRed(f))
            frmPicSize.PicSizeAccept.PerformClick()
            Mouse(f.picDrawOn, "MouseMove", 300, 300)
            Assert.False(f.mnuChangePicSize.Checked)
            Dim Kept = f.picDrawOn.Size
            ' Clear with picture size keeps the accepted size but wipes the picture.
            SayingNo(AddressOf f.mnuEditClearScreenPicSize.PerformClick)
            Assert.Equal(Kept, f.picDrawOn.Size)
            Assert.False(IsRed(f))
            PaintRed(f)
            SayingNo(AddressOf f.mnuPicViewSetSize.PerformClick)
            Assert.True(frmScreen.Visible)
            ' Use My Screen Size shows the size it applies.
            frmScreen.Rscreensize.Checked = True
            Assert.Equal({CStr(XResOriginal), CStr(YResOriginal)}, {frmScreen.WidthBox.Text, frmScreen.HeightBox.Text})
            ' The 800 option sets 800 by 600 and keeps the picture. Normal View afterwards
            ' restores the original screen size and clears it.
            frmScreen.R800.Checked = True
            frmScreen.ScreenWidthAccept.PerformClick()
            Mouse(f.picDrawOn, "MouseMove", 300, 300)
            Assert.Equal(New Size(800, 600), f.picDrawOn.Size)
            Assert.True(IsRed(f))
            SayingNo(AddressOf f.mnuPicViewNormal.PerformClick)
            Assert.Equal(New Size(XResOriginal, YResOriginal), f.picDrawOn.Size)
            Assert.False(IsRed(f))
        Finally
            ' frmScreen is a shared default form instance that outlives this test's form, so it is
            ' hidden even when an assert fails.
            frmScreen.Hide()
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub RulersShowAndHideOnAClickAndMeasureTellsAndSetsTheWidth()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            SayingNo(AddressOf f.mnuEditClearScreen.PerformClick)
            SayingNo(AddressOf f.mnuCruler.PerformClick)
            f.mnuCrulerV.PerformClick()
            ' The SeeForm20 and SeeForm23 flags follow the visibility of the two rulers, and a
            ' click on each ruler hides it.
            Assert.True(frmRuler.Visible And SeeForm20 And frmRulerV.Visible And SeeForm23)
            Mouse(frmRuler, "Click", 5, 5)
            Mouse(frmRulerV, "Click", 5, 5)
            Assert.False(frmRuler.Visible Or SeeForm20 Or frmRulerV.Visible Or SeeForm23)
            Dim Width = PenWidth
            f.mnuCMeasure.PerformClick()
            Mouse(f.picDrawOn, "MouseDown", 100, 100, MouseButtons.Left)
            ' A drag of (60, 80) measures sqrt(3600 + 6400) = 100, shown on Button3. Measure alone
            ' leaves PenWidth unchanged.
            Mouse(f.picDrawOn, "MouseMove", 160, 180, MouseButtons.Left)
            Assert.Equal("100", f.Button3.Text)
            Mouse(f.picDrawOn, "MouseUp", 160, 180, MouseButtons.Left)
            Assert.Equal(Width, PenWidth)
            f.mnuCmeasureSet.PerformClick()
            Mouse(f.picDrawOn, "MouseDown", 200, 200, MouseButtons.Left)
            ' A drag of (30, 40) measures 50, and Measure Set also copies that value into
            ' PenWidth.
            Mouse(f.picDrawOn, "MouseMove", 230, 240, MouseButtons.Left)
            Mouse(f.picDrawOn, "MouseUp", 230, 240, MouseButtons.Left)
            Assert.Equal("50", f.Button3.Text)
            Assert.Equal(50, PenWidth)
            ' Dot Points marks both ends of the last measured line, (200, 200) and (230, 240), in
            ' BlueViolet.
            f.mnuCDotPoints.PerformClick()
            Dim Canvas = DirectCast(f.picDrawOn.Image, Bitmap)
            Assert.Equal(Color.BlueViolet.ToArgb(), Canvas.GetPixel(230, 240).ToArgb())
            Assert.Equal(Color.BlueViolet.ToArgb(), Canvas.GetPixel(200, 200).ToArgb())
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ReEnableAndResumeBringBackTheMenusAndTheLastTool()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            f.mnuThingsHairStrandsShort.PerformClick()
            ' Opening the size change disables the File, Draw and Trace menus, and Enable Menus
            ' turns them back on.
            SayingNo(AddressOf f.mnuChangePicSize.PerformClick)
            Assert.False(f.mnuFile.Enabled Or f.mnuDraw.Enabled Or f.mnuTrace.Enabled)
            f.mnuCenableMenus.PerformClick()
            Assert.True(f.mnuFile.Enabled And f.mnuDraw.Enabled And f.mnuTrace.Enabled)
            f.mnuCMeasure.PerformClick()
            ' Return brings back the tool chosen before Measure, here the short hair strands.
            f.mnuCreturn.PerformClick()
            Assert.True(f.mnuThingsHairStrandsShort.Checked)
        Finally
            ' The picture size window opened by this test is a shared default instance, so it is
            ' hidden here even if an assert fails.
            frmPicSize.Hide()
            f.Dispose()
        End Try
    End Sub
End Class
