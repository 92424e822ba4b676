Imports System.IO

Public Class FileMenuTests

    ''' <summary>Types into the InputBox titled titlePart and presses OK.</summary>
    Private Shared Sub TypeInto(ByVal titlePart As String, ByVal Text As String)
        Answer(titlePart, Sub(w)
                              For Each C In All(w)
                                  If TypeOf C Is TextBox Then C.Text = Text
                              Next
                              DirectCast(All(w).First(Function(C) C.Text = "OK"), Button).PerformClick()
                          End Sub)
    End Sub

    ''' <summary>
    ''' Writes a W by H bitmap of the Back colour with its top-left quarter blue and returns the
    ''' path. For 300 by 200, the blue covers x 0 to 149 and y 0 to 99, so (10, 10) is blue and
    ''' (250, 150) is the Back colour; the tests read those points.
    ''' </summary>
    Private Shared Function Picture(ByVal Folder As String, ByVal Name As String, ByVal Back As Color, ByVal W As Integer, ByVal H As Integer) As String
        Dim Bmp As New Bitmap(W, H)
        Using G = Graphics.FromImage(Bmp)
            G.Clear(Back)
            G.FillRectangle(Brushes.Blue, 0, 0, W \ 2, H \ 2)
        End Using
        Dim P = Path.Combine(Folder, Name)
        Bmp.Save(P, Imaging.ImageFormat.Bmp)
        ' The file is already saved, so the bitmap is disposed here; nothing else holds it.
        Bmp.Dispose()
        Return P
    End Function

    ''' <summary>Each page of a TIFF file as its size and middle colour.</summary>
    Private Shared Function PagesOf(ByVal Name As String) As String
        ' Each entry reads as width x height, a space, and then the centre pixel's Color.Name.
        ' GetPixel returns a colour that is not a known colour, so the name is its ARGB value in
        ' hex, which makes the joined string comparable as a whole.
        Dim Found As New List(Of String)
        ' The Using closes the file before the test goes on, so the program can rewrite the same
        ' TIFF afterwards.
        Using Written As New Bitmap(Name)
            For i = 0 To Written.GetFrameCount(Imaging.FrameDimension.Page) - 1
                ' GetPixel, Width and Height all read the active frame, so the page must be
                ' selected before its line is built.
                Written.SelectActiveFrame(Imaging.FrameDimension.Page, i)
                Found.Add(Written.Width & "x" & Written.Height & " " & Written.GetPixel(Written.Width \ 2, Written.Height \ 2).Name)
            Next
        End Using
        Return String.Join(", ", Found)
    End Function

    Private Shared Function Pixel(ByVal Box As PictureBox, ByVal X As Integer, ByVal Y As Integer) As Color
        ' This assumes the box holds a Bitmap; the cast throws for any other image type.
        Return DirectCast(Box.Image, Bitmap).GetPixel(X, Y)
    End Function

    Private Shared Sub Open(ByVal Item As MenuItem, ByVal Name As String)
        ' The file choice is set up before the click, because the dialog appears during
        ' PerformClick. Name is Nothing where the test wants the open cancelled. DoEvents lets
        ' queued window messages run before the caller asserts.
        PickFile("OPEN an Image File", Name)
        Item.PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub OpenPlacesThePictureOnTheScreenOrTheClipboard()
        Dim Folder = NewWorkFolder()
        Dim Red = Picture(Folder, "red.bmp", Color.Red, 300, 200)
        Dim Green = Picture(Folder, "green.bmp", Color.Lime, 120, 80)
        Dim f = StartBehindLicense()
        Try
            Open(f.mnuFileOpenNoClipboard, Red)
            ' The canvas takes the picture's own size, and the colour checks fall on either side
            ' of the blue quarter.
            Assert.Equal(New Size(300, 200), f.picDrawOn.Size)
            Assert.Equal(Color.Red.ToArgb, Pixel(f.picDrawOn, 250, 150).ToArgb)
            Assert.Equal(Color.Blue.ToArgb, Pixel(f.picDrawOn, 10, 10).ToArgb)
            Assert.True(f.mnuFileOpenNoClipboard.Checked)

            ' Nothing cancels the open, so the canvas must stay 300 by 200 and red.
            Open(f.mnuFileOpenReplaceClipboard, Nothing)
            Assert.Equal(New Size(300, 200), f.picDrawOn.Size)
            Assert.Equal(Color.Red.ToArgb, Pixel(f.picDrawOn, 250, 150).ToArgb)

            Open(f.mnuFileOpenReplaceClipboardOnly, Green)
            Assert.Equal(New Size(300, 200), f.picDrawOn.Size)
            ' This open fills only the hold image and the clipboard. Point (100, 70) in the 120 by
            ' 80 picture lies outside its 60 by 40 blue quarter, so it is lime.
            Assert.Equal(New Size(120, 80), f.CopyHold.Image.Size)
            Dim Held = DirectCast(Aug_17_2008.Clipboard.GetDataObject().GetData(DataFormats.Bitmap), Bitmap)
            Assert.Equal(Color.Lime.ToArgb, Held.GetPixel(100, 70).ToArgb)
            ' A cancel after either kind of open changes nothing, neither now nor the next open.
            Open(f.mnuFileOpenNoClipboard, Nothing)
            Assert.Equal(New Size(300, 200), f.picDrawOn.Size)
            Open(f.mnuFileOpenReplaceClipboardOnly, Nothing)

            ' After the two cancels above, this open still takes effect, which shows a cancel
            ' leaves no state behind.
            Open(f.mnuFileOpenReplaceClipboard, Green)
            Assert.Equal(New Size(120, 80), f.picDrawOn.Size)
            Assert.Equal(Color.Lime.ToArgb, Pixel(f.picDrawOn, 100, 70).ToArgb)

            ' 255 less the soft value, over 255, is the opacity the picture is drawn with.
            ColorSoftValue = 155
            ' With ColorSoftValue 155 the opacity is (255 - 155) / 255, so alpha comes out near
            ' 100. The range of 95 to 105 allows for rounding.
            Open(f.mnuFileOpenTransNoClipboard, Red)
            Assert.InRange(CInt(Pixel(f.picDrawOn, 250, 150).A), 95, 105)
            Open(f.mnuFileOpenTransScreenAndClipboard, Green)
            Assert.InRange(CInt(Pixel(f.picDrawOn, 100, 70).A), 95, 105)
            ' The screen-and-clipboard variant blends both the canvas and CopyHold, while picHold
            ' receives the picture at its own size.
            Assert.InRange(CInt(DirectCast(f.CopyHold.Image, Bitmap).GetPixel(100, 70).A), 95, 105)
            Assert.Equal(New Size(120, 80), f.picHold.Image.Size)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SavedAndOpenedPicturesAreListedAndReopen()
        Dim Folder = NewWorkFolder()
        Dim Red = Picture(Folder, "red.bmp", Color.Red, 300, 200)
        Dim Green = Picture(Folder, "green.bmp", Color.Lime, 120, 80)
        Dim Saved = Path.Combine(Folder, "saved.bmp")
        ' NumberRecents and frmRecents are shared state that earlier tests in the process may have
        ' set, so they are reset for a clean recents list.
        NumberRecents = 0
        frmRecents = Nothing
        Dim f = StartBehindLicense()
        Try
            Open(f.mnuFileOpenNoClipboard, Red)
            ' BMP is picked as the default type before Save As, so the saved file matches the .bmp
            ' name given to the dialog.
            f.mnuOptionbmp.PerformClick()
            PickFile("Save As", Saved)
            ' The confirmation naming saved.bmp is answered with OK before the menu click that
            ' brings it up.
            Press("saved.bmp", "OK")
            f.mnuFileSaveAs.PerformClick()
            Open(f.mnuFileOpenNoClipboard, Green)
            ' The saved path is expected on the second line of LastFileSaved.txt, in the
            ' NetDrawWorkFiles folder under the work folder.
            Assert.Equal(Saved, File.ReadAllLines(Path.Combine(Folder, "NetDrawWorkFiles", "LastFileSaved.txt"))(1))

            ' Reopening the last saved file brings back the red 300 by 200 canvas even though
            ' green was opened after the save.
            f.mnuFileOpenLastSaved.PerformClick()
            Assert.Equal(New Size(300, 200), f.picDrawOn.Size)
            Assert.Equal(Color.Red.ToArgb, Pixel(f.picDrawOn, 250, 150).ToArgb)

            Open(f.mnuFileOpenNoClipboard, Green)
            f.mnuFileOpenRecent.PerformClick()
            Application.DoEvents()
            Dim List = DirectCast(frmRecents.Controls.Find("listBox1", True)(0), ListBox)
            ' Five entries are expected after the opens, the save and the reopen above. Entry 1
            ' must hold a red picture.
            Assert.Equal(5, List.Items.Count)
            List.SelectedIndex = 1
            ' The picked entry is only checked after a mouse move over the canvas, which is when
            ' the test expects it to be loaded.
            Mouse(f.picDrawOn, "MouseMove", 10, 10)
            Assert.Equal(New Size(300, 200), f.picDrawOn.Size)
            Assert.Equal(Color.Red.ToArgb, Pixel(f.picDrawOn, 250, 150).ToArgb)

            ' The TIFF window also keeps the last TIFF it showed, here in a folder of its own.
            Dim Tiff = Path.Combine(Directory.CreateDirectory(Path.Combine(Folder, "pics")).FullName, "pages.tif")
            ' The sample TIFF is copied into the work folder, so later writes never touch the copy
            ' next to the test binaries.
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Pages.tif"), Tiff)
            f.mnuViewLayersON.PerformClick()
            PickFile("Open", Tiff)
            DirectCast(frmLayers.Controls.Find("butShowFrame1", True)(0), Button).PerformClick()

            ' Exit and start again in the same folder: the list comes back from RecentFiles.txt, and
            ' the TIFF window shows that TIFF again by itself.
            Press("FINAL CHANCE", "OK")
            ' Exit is answered OK at the final prompt, which leaves the recents and last-TIFF
            ' files on disk for the next start.
            f.mnuFileExit.PerformClick()
            ' More than six listed pictures: only six are read, and the list file is closed again.
            File.AppendAllLines(Path.Combine(Folder, "NetDrawWorkFiles", "RecentFiles.txt"), {Green, Green, Green})
            ' These shared fields are reset to look like a fresh run: FirstRecentsLoad makes the
            ' list load from RecentFiles.txt, and a new Form28 stands in for the closed TIFF
            ' window.
            FirstRecentsLoad = True
            NumberRecents = 0
            frmRecents = Nothing
            frmLayers = New Form28
            ' The new start looks in the current folder, so it must be the work folder for
            ' NetDrawWorkFiles to be found again.
            Directory.SetCurrentDirectory(Folder)
            f = StartBehindLicense()
            f.mnuFileOpenRecent.PerformClick()
            Application.DoEvents()
            DirectCast(frmRecents.Controls.Find("listBox1", True)(0), ListBox).SelectedIndex = 1
            Mouse(f.picDrawOn, "MouseMove", 10, 10)
            Assert.Equal(Color.Red.ToArgb, Pixel(f.picDrawOn, 250, 150).ToArgb)
            f.mnuViewLayersON.PerformClick()
            ' The three pages of the copied TIFF are listed without opening it again.
            Assert.Equal(3, DirectCast(frmLayers.Controls.Find("listBox1", True)(0), ListBox).Items.Count)
            ' New Screen Start then writes its working TIFF in that TIFF's folder.
            DirectCast(frmLayers.Controls.Find("butNewScreenStart", True)(0), Button).PerformClick()
            DirectCast(frmLayers.Controls.Find("butAdd", True)(0), Button).PerformClick()
            ' The working TIFF appears in the pics folder beside pages.tif and holds one 300 by
            ' 200 page.
            Assert.Equal("300x200 ffffff00", PagesOf(Path.Combine(Folder, "pics", "TempTiff2.tiff")))
            PickFile("Save As", Path.Combine(Folder, "again.bmp"))
            Press("again.bmp", "OK")
            f.mnuFileSaveAs.PerformClick()
            ' After the restart, Save As still updates LastFileSaved.txt with the new path.
            Assert.Equal(Path.Combine(Folder, "again.bmp"), File.ReadAllLines(Path.Combine(Folder, "NetDrawWorkFiles", "LastFileSaved.txt"))(1))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SaveWritesTheCanvasInTheDefaultTypeAndAtTheWidthAsked()
        Dim Folder = NewWorkFolder()
        Dim Red = Picture(Folder, "red.bmp", Color.Red, 300, 200)
        Dim Small = Path.Combine(Folder, "small.jpg")
        Dim f = StartBehindLicense()
        Try
            Open(f.mnuFileOpenNoClipboard, Red)
            ' JPEG is chosen as the default type, and the first two bytes checked below are the
            ' JPEG start marker.
            f.mnuOptionjpg.PerformClick()
            ' The handlers are queued in the order the windows come up: "abc" is typed into the
            ' first width prompt, the error box gets OK, and the width prompt then appears again
            ' and receives 150.
            Answer("Enter Desired Width", Sub(w)
                                              Press("INPUT DATA ERROR", "OK")
                                              TypeInto("Enter Desired Width", "150")
                                              DirectCast(All(w).First(Function(C) TypeOf C Is TextBox), TextBox).Text = "abc"
                                              DirectCast(All(w).First(Function(C) C.Text = "OK"), Button).PerformClick()
                                          End Sub)
            PickFile("Save As", Small)
            Press("small.jpg", "OK")
            f.mnuFileSaveNewSize.PerformClick()
            Dim Bytes = File.ReadAllBytes(Small)
            Assert.Equal(&HFF, CInt(Bytes(0)))
            Assert.Equal(&HD8, CInt(Bytes(1)))
            Using Written As New Bitmap(Small)
                ' Width 150 halves the 300 by 200 canvas, so the height follows the same ratio and
                ' becomes 100.
                Assert.Equal(New Size(150, 100), Written.Size)
                ' JPEG is lossy, so loose thresholds are used. (125, 75) lies outside the scaled
                ' 75 by 50 blue quarter and is red, while (10, 10) is blue.
                Assert.True(Written.GetPixel(125, 75).R > 200 And Written.GetPixel(125, 75).B < 60)
                Assert.True(Written.GetPixel(10, 10).B > 200 And Written.GetPixel(10, 10).R < 60)
            End Using
            Assert.True(f.mnuFileSaveNewSize.Checked)
            ' ICO, picked in the dialog, writes an icon header and then the picture as PNG.
            Dim Icon = Path.Combine(Folder, "red.ico")
            Answer("Save As", Sub(w)
                                  ' Index 3 is picked in the file-type combo whose items mention
                                  ' ICO. The DropDown-style combo is the file-name box.
                                  DirectCast(All(w).First(Function(C) TypeOf C Is ComboBox AndAlso DirectCast(C, ComboBox).Items.Cast(Of Object).Any(Function(I) I.ToString().Contains("ICO"))), ComboBox).SelectedIndex = 3
                                  All(w).First(Function(C) TypeOf C Is ComboBox AndAlso DirectCast(C, ComboBox).DropDownStyle = ComboBoxStyle.DropDown).Text = Icon
                                  DirectCast(All(w).First(Function(C) TypeOf C Is Button AndAlso C.Text = "Save"), Button).PerformClick()
                              End Sub)
            Press("red.ico", "OK")
            f.mnuFileSaveAs.PerformClick()
            Dim IconBytes = File.ReadAllBytes(Icon)
            ' The six bytes are the ICO header: reserved 0, type 1 for icon, and one image.
            Assert.Equal({0, 0, 1, 0, 1, 0}, IconBytes.Take(6).Select(Function(B) CInt(B)))
            ' The 6-byte header plus the 16-byte directory entry put the image data at offset 22.
            ' The program writes it as PNG, which Bitmap reads straight from the stream.
            Using Written As New Bitmap(New MemoryStream(IconBytes, 22, IconBytes.Length - 22))
                Assert.Equal(New Size(300, 200), Written.Size)
                Assert.Equal(Color.Red.ToArgb(), Written.GetPixel(150, 100).ToArgb())
            End Using
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SwapTradesTheScreenWithTheTempScreen()
        Dim Folder = NewWorkFolder()
        Dim Red = Picture(Folder, "red.bmp", Color.Red, 300, 200)
        Dim f = StartBehindLicense()
        ' With Keep set, every "SCREEN WILL BE ERASED" prompt during the test is answered No. The
        ' result is disposed in Finally.
        Dim No = Press("SCREEN WILL BE ERASED", "No", Keep:=True)
        Try
            Open(f.mnuFileOpenNoClipboard, Red)
            f.mnuFileHoldSwapping2.PerformClick()
            ' The first swap brings in the temp screen, which is as wide as the primary screen and
            ' not red at (250, 150).
            Assert.Equal(Screen.PrimaryScreen.Bounds.Width, f.picDrawOn.Width)
            Assert.NotEqual(Color.Red.ToArgb, Pixel(f.picDrawOn, 250, 150).ToArgb)
            f.mnuFileHoldSwapping2.PerformClick()
            ' A second click swaps back to the 300 by 200 red canvas.
            Assert.Equal(New Size(300, 200), f.picDrawOn.Size)
            Assert.Equal(Color.Red.ToArgb, Pixel(f.picDrawOn, 250, 150).ToArgb)
            Assert.True(f.mnuFileHoldSwapping2.Checked)
            f.mnuFileHoldSwapping.PerformClick()
            Assert.NotEqual(Color.Red.ToArgb, Pixel(f.picDrawOn, 250, 150).ToArgb)
            f.mnuFileHoldSwapping.PerformClick()
            ' After two clicks of the other swap item, the canvas is screen-wide and holds red
            ' only within the picture's 300-pixel width, so (350, 150) is not red.
            Assert.Equal(Screen.PrimaryScreen.Bounds.Width, f.picDrawOn.Width)
            Assert.Equal(Color.Red.ToArgb, Pixel(f.picDrawOn, 250, 150).ToArgb)
            Assert.NotEqual(Color.Red.ToArgb, Pixel(f.picDrawOn, 350, 150).ToArgb)
            Assert.True(f.mnuFileHoldSwapping.Checked)
        Finally
            No.Dispose()
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub BrowseShowsTheFolderWindow()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Dim Shown = Press("Browse", "Cancel")
        Try
            f.mnuBrozer.PerformClick()
            ' Shown.Enabled is checked after the click; false is taken to mean the Browse window
            ' came up and got Cancel.
            Assert.False(Shown.Enabled)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TiffWindowReadsShowsExtractsInsertsRemovesAndSavesPages()
        Dim Folder = NewWorkFolder()
        Dim Tiff = Path.Combine(Folder, "pages.tif")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Pages.tif"), Tiff)
        Dim f = StartBehindLicense()
        Try
            f.mnuViewLayersON.PerformClick()
            ' Find searches nested controls too. The (0) index throws if a name is missing, which
            ' fails the test.
            Dim Find = Function(Name As String) frmLayers.Controls.Find(Name, True)(0)
            Dim Pages = DirectCast(Find("listBox1"), ListBox)
            PickFile("Open", Tiff)
            DirectCast(Find("butShowFrame1"), Button).PerformClick()
            ' Pages.tif has three pages, and showing frame 1 puts a yellow page on the canvas
            ' after a mouse move.
            Assert.Equal(3, Pages.Items.Count)
            Mouse(f.picDrawOn, "MouseMove", 10, 10)
            Assert.Equal(Color.Yellow.ToArgb, Pixel(f.picDrawOn, 100, 100).ToArgb)

            Pages.SelectedIndex = 1
            DirectCast(Find("butExtract"), Button).PerformClick()
            Mouse(f.picDrawOn, "MouseMove", 10, 10)
            ' The extracted page is expected on the canvas at 500 by 375.
            Assert.Equal(New Size(500, 375), f.picDrawOn.Size)
            Assert.Equal(Color.Cyan.ToArgb, Pixel(f.picDrawOn, 400, 300).ToArgb)

            DirectCast(Find("butInsert"), Button).PerformClick()
            Assert.Equal(4, Pages.Items.Count)
            ' Insert places a page at the selected index 1, and the file is rewritten at once,
            ' which PagesOf checks.
            Assert.Equal("40x30 ffffff00, 200x150 ff00ffff, 40x30 ff00ffff, 40x30 ffff00ff", PagesOf(Tiff))
            DirectCast(Find("butRemove"), Button).PerformClick()
            ' Remove drops the page at the still-selected index 1.
            Assert.Equal("40x30 ffffff00, 40x30 ff00ffff, 40x30 ffff00ff", PagesOf(Tiff))
            DirectCast(Find("butAdd"), Button).PerformClick()
            Assert.Equal(4, Pages.Items.Count)
            Pages.SelectedIndex = 2
            DirectCast(Find("butExtract"), Button).PerformClick()
            Mouse(f.picDrawOn, "MouseMove", 10, 10)
            Assert.Equal(Color.Magenta.ToArgb, Pixel(f.picDrawOn, 400, 300).ToArgb)

            Dim Saved = Path.Combine(Folder, "saved.tiff")
            PickFile("Save As", Saved)
            ' Saving writes the listed pages plus the canvas as the last page into the chosen
            ' file.
            DirectCast(Find("butSaveFrame"), Button).PerformClick()
            Assert.Equal("40x30 ffffff00, 40x30 ff00ffff, 40x30 ffff00ff, 500x375 ff00ffff", PagesOf(Saved))

            ' New Screen Start: Add To End writes its pages to TempTiff2.tiff in the folder, none beside it.
            DirectCast(Find("butNewScreenStart"), Button).PerformClick()
            DirectCast(Find("butAdd"), Button).PerformClick()
            Assert.Equal("500x375 ffff00ff", PagesOf(Path.Combine(Folder, "TempTiff2.tiff")))
            DirectCast(Find("butAdd"), Button).PerformClick()
            Assert.Equal("500x375 ffff00ff, 500x375 ffff00ff", PagesOf(Path.Combine(Folder, "TempTiff2.tiff")))
            ' Only TempTiff2.tiff inside the folder may be written; no file whose name starts with
            ' the folder's name may appear beside it.
            Assert.Empty(Directory.GetFiles(Path.GetDirectoryName(Folder), Path.GetFileName(Folder) & "*"))
        Finally
            f.Dispose()
        End Try
    End Sub
    <Fact>
    Public Sub PrintPreviewShowsTheCanvasAndTheHoldArea()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            Dim Printed As New List(Of String)
            ' Each PrintPage handler records which document printed, so the final assertion checks
            ' both previews and their order.
            AddHandler f.PrintDocument1.PrintPage, Sub() Printed.Add("canvas")
            AddHandler f.PrintDocument2.PrintPage, Sub() Printed.Add("hold area")
            ' If printing fails, that error box is answered OK so the test does not hang.
            Answer("Print operation failed", Sub(w) ClickButton(w, "OK"))
            Dim Preview As PrintPreviewDialog = f.PrintPreviewDialog1
            ' The preview is modal, so the timer closes it from inside its message loop once it is
            ' visible and has rendered a page. Closer is started again before the second preview.
            Dim Closer As New Timer With {.Interval = 300}
            AddHandler Closer.Tick, Sub()
                                        If Preview.Visible AndAlso Printed.Count > 0 Then Closer.Stop() : Preview.Close()
                                    End Sub
            Closer.Start()
            f.mnuFilePrint.PerformClick()
            ' The hold area gets an image and the clipboard a copy before its preview is asked
            ' for.
            f.CopyHold.Image = New Bitmap(40, 30)
            Aug_17_2008.Clipboard.SetDataObject(f.CopyHold.Image)
            Preview = f.PrintPreviewDialog2
            Closer.Start()
            f.mnuEditPreview.PerformClick()
            Assert.Equal({"canvas", "hold area"}, Printed.ToArray())
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
