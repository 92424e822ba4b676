' Shows the pages of a multi-page TIFF as a scaled, owner-drawn list of thumbnails and lets the
' user add, insert or remove pages and copy one page into Form1's picture boxes. DoOpen decodes
' every page into its own Bitmap held by an ImageItem2 in listBox1, and butSaveFrame_Click writes
' the list back out. Add, Insert and Remove each set FromModify around a call to the save handler,
' so every edit is written at once to FileNameHold with no dialog. The path of the last file
' opened or saved is kept in a text file, and Form28_Load reopens it on the first load. Nearly
' every handler uses On Error Resume Next, so a failing step is skipped and only some steps check
' Err afterwards.
Imports System.Drawing.Imaging
Imports System.runtime.InteropServices
Imports System.IO
Imports BitMiracle.LibTiff.Classic

Public Class Form28

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' True until the first Load has run; ActivatedOld also reads and clears it.
    ''' </summary>
    Private firstLoad As Boolean = True
    Private GettingTiff As Boolean = True
    Private CurrentFileName As String

    ''' <summary>
    ''' FileNameHold is the target of every save; FileNameNewStartHold is the file shown in the
    ''' title and reopened by the Show button when FromLoad is set.
    ''' </summary>
    Private FileNameHold As String
    Private FileNameNewStartHold As String
    ''' <summary>
    ''' FromModify is set only for the length of a nested save call, so that save writes straight to
    ''' FileNameHold without a dialog and does not update the last-file record.
    ''' </summary>
    Dim FromModify As Boolean
    Dim FromOpen As Boolean
    Dim FromNewStart As Boolean
    Dim FromLoad As Boolean
    Dim resizer As Boolean
    Dim FirstTiff As Boolean = True
    Dim newheight As Integer
    Dim newwidth As Integer
    Dim ExtractWidth As Integer
    Dim CPath5 As String
    Dim NewPath2 As String
    ''' <summary>
    ''' Holds the current directory while it is switched to SaveCPath to write the last-file record,
    ''' so it can be put back afterwards.
    ''' </summary>
    Private SaveOpenPath As String = "C:"
    Private TheLastTiffFileUsed As String = "C:"
    ''' <summary>
    ''' While True (after a new start), a save first switches the current directory to DirReset.
    ''' </summary>
    Private NewTiff As Boolean = True
    ''' <summary>
    ''' Folder of the file named by FileNameNewStartHold, set by FileDirReset or from the current
    ''' directory after the open dialog.
    ''' </summary>
    Private DirReset As String = "C:"

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Form28)
    End Sub

    Private Sub listBox1_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles listBox1.MeasureItem
        On Error Resume Next
        'Get the item at the index
        Dim imgItem As ImageItem2 = DirectCast(listBox1.Items(e.Index), ImageItem2)
        ' The item is scaled to fit the list's client width, keeping its aspect. For example, a
        ' 1000x500 page in a 200-pixel-wide list gives 200/1000 = 0.2, so the item is 200 wide and
        ' 100 high.
        Dim scaleFactor As Single = listBox1.ClientSize.Width
        'Calculate the scaling factor
        scaleFactor /= imgItem.Image.Width
        'set the width and height of the item
        e.ItemHeight = scaleFactor * imgItem.Image.Height
        e.ItemWidth = scaleFactor * imgItem.Image.Width
    End Sub

    'The DrawItem event will fire for each item that needs to be drawn
    'When the OwnerDraw property is set to true
    Private Sub listBox1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles listBox1.DrawItem
        On Error Resume Next
        ' An empty list can still raise a draw request, so nothing is painted then.
        If listBox1.Items.Count < 1 Then Return
        'Get the specific ImageItem that we want to the paint.
        Dim imgItem As ImageItem2 = DirectCast(listBox1.Items(e.Index), ImageItem2)
        'Draw it stretching it to the e.Bounds recatangle.
        e.Graphics.DrawImage(imgItem.Image, e.Bounds, New Rectangle(0, 0, imgItem.Image.Width, imgItem.Image.Height), GraphicsUnit.Pixel)
    End Sub

    Private Sub butShowFrame1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butShowFrame1.Click
        On Error Resume Next
        ' FileNameHold is set up front so that a later save targets this file even if the open
        ' dialog is cancelled.
        FileNameHold = FileNameNewStartHold

        ' FromLoad is set only by Form28_Load, which reopens the last recorded file without
        ' showing a dialog.
        If FromLoad Then
            CurrentFileName = FileNameNewStartHold
            DoOpen(FileNameNewStartHold)
            ' DoOpen clears the list on error, so an empty list here means the open failed and
            ' nothing is recorded.
            If listBox1.Items.Count = 0 Then Exit Sub
        Else
            Dim dlg As New OpenFileDialog
            dlg.Filter = "TIFF files|*.tif;*.tiff"
            If dlg.ShowDialog = DialogResult.OK Then
                DoOpen(dlg.FileName)
                If listBox1.Items.Count = 0 Then Exit Sub

                CurrentFileName = dlg.FileName

                DirReset = Directory.GetCurrentDirectory
                Me.Text = DirReset
                FileNameNewStartHold = CurrentFileName
            Else
                Exit Sub
            End If
        End If
        TheLastTiffFileUsed = CurrentFileName
        NewTiff = False

        ' Selecting the first page also moves numFrameNumber to 0 through SelectedIndexChanged.
        listBox1.SelectedIndex = 0

        Me.Text = FileNameNewStartHold

        SaveOpenPath = Directory.GetCurrentDirectory

        Directory.SetCurrentDirectory(SaveCPath)
        ' Records the file for the next start. Print writes the name with no line end, and
        ' PrintLine then adds a space and a line end, so the first line is, for example, "C:\a.tif
        ' ". Form28_Load reads that first line and RTrims the trailing space away.
        FileOpen(33, LastFilePath & "\NetDrawWorkFiles\LasttiffFileSaved.txt", OpenMode.Output)
        Print(33, CurrentFileName)
        PrintLine(33, " ")
        Print(33, CurrentFileName)
        FileClose(33)

        ' Puts back the directory the user was working in, which the dialog may have changed.
        Directory.SetCurrentDirectory(SaveOpenPath)

    End Sub

    Private Sub butSaveFrame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSaveFrame.Click
        On Error Resume Next
        ' After a new start the file name is relative to DirReset, so the working directory is
        ' moved there before writing.
        If NewTiff Then
            Directory.SetCurrentDirectory(DirReset)
        End If

        CurrentFileName = FileNameHold

        If listBox1.Items.Count = 0 Then Exit Sub
        Dim DLG As New SaveFileDialog
        DLG.Filter = "TIFF files|*.tiff"
        DLG.FileName = FileNameHold
        ' Without FromModify, and unless FromOpen is set, the user picks the target in a dialog;
        ' with FromModify the file is overwritten silently at FileNameHold.
        If FromModify = False Then
            If FromOpen Then
                Me.Text = NewPath2
                CurrentFileName = FileNameHold
                DLG.FileName = CurrentFileName
            Else
                If DLG.ShowDialog = DialogResult.OK Then

                Else
                    Exit Sub
                End If
            End If
        End If

        'one time only the first valid image in the list 
        'is handled as a special case
        Err.Clear()
        If listBox1.Items.Count > 1 Then

            ' This branch needs two or more pages. A single page is written with a plain TIFF Save
            ' instead. libgdiplus has no SaveAdd, so LibTiff.NET writes the pages in the list's order,
            ' one TIFF directory a page, each at its own size, as 8-bit RGB.
            Dim tif As Tiff = Tiff.Open(DLG.FileName, "w")
            ' Each pass writes one page as its own TIFF directory; WriteDirectory ends that page
            ' and starts the next.
            Dim j, y, x As Integer
            For j = 0 To listBox1.Items.Count - 1
                Dim info As Bitmap = DirectCast(listBox1.Items(j), ImageItem2).Image
                ' LockBits converts the page to 24-bit RGB if needed, so every row holds three
                ' bytes per pixel plus padding up to Stride.
                Dim bits As BitmapData = info.LockBits(New Rectangle(0, 0, info.Width, info.Height), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
                tif.SetField(TiffTag.IMAGEWIDTH, info.Width)
                tif.SetField(TiffTag.IMAGELENGTH, info.Height)
                tif.SetField(TiffTag.SAMPLESPERPIXEL, 3)
                tif.SetField(TiffTag.BITSPERSAMPLE, 8)
                tif.SetField(TiffTag.PHOTOMETRIC, Photometric.RGB)
                tif.SetField(TiffTag.PLANARCONFIG, PlanarConfig.CONTIG)
                tif.SetField(TiffTag.SUBFILETYPE, FileType.PAGE)
                ' The page number is zero-based, with the page count as the second value; for
                ' three pages the tags are 0/3, 1/3 and 2/3.
                tif.SetField(TiffTag.PAGENUMBER, j, listBox1.Items.Count)
                ' The buffer is one full padded row. Only the first Width*3 bytes are swapped; a
                ' 3-pixel row has 9 data bytes in a 12-byte stride.
                Dim row(bits.Stride - 1) As Byte
                For y = 0 To info.Height - 1
                    ' GDI+ keeps each pixel as blue, green, red; TIFF wants red, green, blue.
                    Marshal.Copy(bits.Scan0 + y * bits.Stride, row, 0, bits.Stride)
                    For x = 0 To info.Width * 3 - 1 Step 3
                        Dim b As Byte = row(x) : row(x) = row(x + 2) : row(x + 2) = b
                    Next
                    tif.WriteScanline(row, y)
                Next
                ' Unlocking copies nothing back, since the lock was read-only; it just frees the
                ' bitmap for later use.
                info.UnlockBits(bits)
                tif.WriteDirectory()
            Next
            tif.Close()
        Else
            'the listbox count is only 1
            DirectCast(listBox1.Items(0), ImageItem2).Image.Save(DLG.FileName, ImageFormat.Tiff)

        End If

        ' Errors from either branch are gathered here through On Error Resume Next; after one, the
        ' file names and title are left as they were.
        If Err.Number <> 0 Then
            MsgBox(Err.Description)
            Exit Sub
        End If
        FileNameHold = DLG.FileName
        CurrentFileName = DLG.FileName
        Me.Text = CurrentFileName

        ' Only a save the user started directly updates the last-file record, so automatic saves
        ' from Add, Insert and Remove leave it unchanged.
        If FromModify = False Then
            SaveOpenPath = Directory.GetCurrentDirectory

            Directory.SetCurrentDirectory(SaveCPath)
            FileOpen(33, LastFilePath & "\NetDrawWorkFiles\LasttiffFileSaved.txt", OpenMode.Output)
            Print(33, CurrentFileName)
            PrintLine(33, " ")
            Print(33, CurrentFileName)
            FileClose(33)

            Directory.SetCurrentDirectory(SaveOpenPath)
        End If

    End Sub
    Private Sub DoOpen(ByVal filename As String)
        On Error Resume Next
        'Delete the ImageItems that are already in the listbox
        ClearItems()

        'Read the TIFF file into an Image object and save the whole file in an image
        Dim fstr As FileStream
        Dim ifile As Image       ' Current image file
        Dim iframeinfo As Image

        Err.Clear()
        fstr = File.Open(filename, FileMode.Open, FileAccess.Read)
        Dim BMPHolder As Image
        ' The stream must stay open while pages are selected from the Image, so it is closed only
        ' after every page has been copied.
        ifile = Image.FromStream(fstr)
        BMPHolder = ifile
        If ifile.GetFrameCount(FrameDimension.Page) = 0 Then

        Else


            If ifile.GetFrameCount(FrameDimension.Page) > 0 Then
                Dim index As Integer
                ' Each page is drawn unscaled into a new Bitmap of the same size, so the list's
                ' images stay valid after the source image and stream are released.
                For index = 0 To ifile.GetFrameCount(FrameDimension.Page) - 1
                    ifile.SelectActiveFrame(FrameDimension.Page, index)
                    Dim bm2 As New Bitmap(ifile.Width, ifile.Height)
                    Dim g As Graphics = Graphics.FromImage(bm2)
                    g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                    g.DrawImageUnscaled(ifile, 0, 0)
                    g.Dispose()
                    Me.AddFrameToList(bm2, -1)


                    ' The first page is also scaled to the current size of Form1.picDrawOn2,
                    ' copied into MyCopyHoldBitMap and shown there, and FromForm28 is set.
                    If index = 0 Then

                        iframeinfo = New Bitmap(ifile, Form1.picDrawOn2.Width, Form1.picDrawOn2.Height)

                        Dim CopyHolder As New Bitmap(iframeinfo)
                        MyCopyHoldBitMap = CopyHolder


                        Dim rec As New Rectangle(0, 0, MyCopyHoldBitMap.Width, MyCopyHoldBitMap.Height)
                        Form1.picDrawOn2.Width = MyCopyHoldBitMap.Width
                        Form1.picDrawOn2.Height = MyCopyHoldBitMap.Height
                        Form1.picDrawOn2.Image = MyCopyHoldBitMap
                        FromForm28 = True
                    End If
                Next
            Else

                Me.AddFrameToList(ifile, 0)
            End If
        End If
        fstr.Close()
        ' BMPHolder refers to the same Image as ifile, so this releases the decoded file.
        BMPHolder.Dispose()

        ' On any error the partly filled list is emptied and FileNameHold keeps its old value.
        If Err.Number <> 0 Then
            MsgBox(Err.Description)
            ClearItems()
            Exit Sub
        End If
        FileNameHold = filename
    End Sub
    ''' <summary>
    ''' Each page's Bitmap is disposed before the list is cleared, since clearing alone would leave
    ''' the image handles open.
    ''' </summary>
    Private Sub ClearItems()
        On Error Resume Next
        'Free the images
        Dim i As Integer
        For i = 0 To listBox1.Items.Count - 1
            Dim itemToFree As ImageItem2 = DirectCast(listBox1.Items(i), ImageItem2)
            itemToFree.Image.Dispose()
        Next i

        'Clear() lets the GC free the ImageItems
        listBox1.Items.Clear()
    End Sub

    Private Sub butAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd.Click
        On Error Resume Next

        ' The copy keeps the drawing's aspect: with an 800x600 image the ratio is 0.75, so the new
        ' frame is 800 by 800*0.75 = 600, the same size as the drawing.
        Yratio28 = Form1.picDrawOn2.Image.Height / Form1.picDrawOn2.Image.Width
        Xratio28 = 1.0#
        newwidth = Form1.picDrawOn2.Image.Width
        newheight = newwidth * Yratio28
        Dim bm As New Bitmap(Form1.picDrawOn2.Image, newwidth, newheight)

        ' The frame is appended at the end and the file is then rewritten through the save handler
        ' with FromModify set, which skips the dialog.
        AddFrameToList(bm, -1)
        NewLayer = True
        FromModify = True
        butSaveFrame_Click(sender, e)
        FromModify = False
    End Sub

    Private Sub numFrameNumber_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numFrameNumber.ValueChanged
        On Error Resume Next
        ' Keeps the frame number within the list's last index; for three items, a value of 3 or
        ' more is set back to 2.
        If numFrameNumber.Value >= listBox1.Items.Count Then
            numFrameNumber.Value = listBox1.Items.Count - 1
        End If
    End Sub

    Private Sub butInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butInsert.Click
        On Error Resume Next
        Yratio28 = Form1.picDrawOn2.Image.Height / Form1.picDrawOn2.Image.Width
        Xratio28 = 1.0#
        ' Inserted frames are always 200 wide, with the drawing's aspect: an 800x600 drawing gives
        ' a 200x150 frame, inserted at the position in numFrameNumber.
        newwidth = 200
        newheight = newwidth * Yratio28
        Dim bm As New Bitmap(Form1.picDrawOn2.Image, newwidth, newheight)
        AddFrameToList(bm, numFrameNumber.Value)
        FromModify = True
        butSaveFrame_Click(sender, e)
        FromModify = False


    End Sub

    Private Sub butRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemove.Click
        On Error Resume Next
        RemoveThisLayer = True
        RemoveLayerNumber = listBox1.Items.Count + 1

        ' The item is taken before removal so its Bitmap can be disposed once it is out of the
        ' list.
        Dim removedItem As ImageItem2 = DirectCast(listBox1.Items(numFrameNumber.Value), ImageItem2)
        listBox1.Items.RemoveAt(numFrameNumber.Value)
        removedItem.Image.Dispose()

        ' With no pages left, the buttons that need a page are disabled and no save is made.
        If listBox1.Items.Count = 0 Then

            numFrameNumber.Enabled = False
            butInsert.Enabled = False
            butRemove.Enabled = False
            butSaveFrame.Enabled = False
            butExtract.Enabled = False
            butNewScreenStart.Enabled = False
            Exit Sub
        End If
        ' Moves the frame number back into range when the last item was removed.
        If numFrameNumber.Value >= listBox1.Items.Count Then
            numFrameNumber.Value = listBox1.Items.Count - 1

        End If
        FromModify = True
        butSaveFrame_Click(sender, e)
        FromModify = False
    End Sub

    Private Sub butHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butHide.Click
        On Error Resume Next

        frmLayers.Hide()

    End Sub

    Private Sub listBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listBox1.SelectedIndexChanged
        On Error Resume Next

        ' SelectedIndex is -1 while the list is cleared or has no selection, and that must not be
        ' copied into the frame number.
        If listBox1.SelectedIndex = -1 Then Exit Sub
        numFrameNumber.Value = listBox1.SelectedIndex
    End Sub

    Private Sub butNewScreenStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNewScreenStart.Click
        On Error Resume Next

        ' Marks the next save as a new file written under DirReset.
        NewTiff = True

        listBox1.SelectedIndex = 0

        ClearItems()
        FromNewStart = True
        ' Running Load again with FromNewStart set disables the page buttons but skips reopening
        ' the last recorded file.
        Form28_Load(sender, e)
        FromNewStart = False

        ' The new work file is named TempTiff2.tiff inside DirReset; it becomes the target of the
        ' next save.
        FileNameNewStartHold = DirReset & "/TempTiff2.tiff"

        FileNameHold = FileNameNewStartHold
        CurrentFileName = FileNameHold
        Me.Text = FileNameNewStartHold
        FromForm28 = True

        FromForm28 = False
    End Sub

    Private Sub Form28_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' The setup runs on the first load or on a new start; the lines after the If run on every
        ' call.
        If firstLoad = True Or FromNewStart = True Then
            firstLoad = False
            firstAct = True
            numFrameNumber.Enabled = False
            butInsert.Enabled = False
            butRemove.Enabled = False
            butSaveFrame.Enabled = False
            butExtract.Enabled = False
            butNewScreenStart.Enabled = False

            CPath5 = Directory.GetCurrentDirectory
            If FromNewStart <> True Then

                FileNameNewStartHold = "C:\TempTiff2.tiff"
                ' On the first load only, the recorded last file is reopened if both the record
                ' and the file it names still exist; otherwise the default name set above is kept.
                If File.Exists(LastFilePath & "\NetDrawWorkFiles\LasttiffFileSaved.txt") Then
                    FileOpen(1, LastFilePath & "\NetDrawWorkFiles\LasttiffFileSaved.txt", OpenMode.Input)
                    Dim HoldPath As String
                    HoldPath = RTrim(LineInput(1))

                    If File.Exists(HoldPath) = False Then

                        FileClose(1)


                    Else

                        NewTiff = False
                        FileNameNewStartHold = HoldPath
                        FileClose(1)

                        FromLoad = True

                        ' With FromLoad set, the Show handler opens FileNameNewStartHold directly
                        ' instead of asking, and FileDirReset then sets DirReset from its folder.
                        butShowFrame1_Click(sender, e)
                        FromLoad = False
                        FileDirReset(sender, e)

                    End If

                End If
            End If


        End If

        ' The save target, current name and title are all taken from FileNameNewStartHold, whether
        ' it came from the record or from the default.
        NewPath2 = FileNameNewStartHold
        Me.Text = FileNameNewStartHold
        FileNameHold = NewPath2
        CurrentFileName = FileNameHold
        Button1.Select()
        ' The extract width is reset to the 500 preset each time, matching Button1's highlight.
        ExtractWidth = 500
        Button1.BackColor = Color.LightGreen
        Button2.BackColor = Color.MistyRose
        Button3.BackColor = Color.MistyRose

    End Sub

    Private Sub AddFrameToList(ByVal i As Image, ByVal pos As Integer)
        On Error Resume Next

        ' -1 appends and any other value inserts at that index; the page buttons are then enabled
        ' because the list now has an item.
        If pos = -1 Then
            listBox1.Items.Add(New ImageItem2(i))
        Else
            listBox1.Items.Insert(pos, New ImageItem2(i))
        End If

        numFrameNumber.Enabled = True
        butInsert.Enabled = True
        butRemove.Enabled = True
        butSaveFrame.Enabled = True
        butExtract.Enabled = True
        butNewScreenStart.Enabled = True

    End Sub
    ''' <summary>
    ''' Enables the page buttons, then appends the current drawing through butAdd_Click, which also
    ''' saves. After the first time it also removes the frame at numFrameNumber through
    ''' butRemove_Click.
    ''' </summary>
    Private Sub Form28_ActivatedOld(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        resizer = False

        Dim imgItem As ImageItem2 = DirectCast(listBox1.Items(0), ImageItem2)
        Dim myImage As Image
        Dim myBitmap As Bitmap
        firstAct = False
        numFrameNumber.Enabled = True
        butInsert.Enabled = True
        butRemove.Enabled = True
        butSaveFrame.Enabled = True
        butExtract.Enabled = True
        butNewScreenStart.Enabled = True
        Yratio28 = Form1.picDrawOn2.Image.Height / Form1.picDrawOn2.Image.Width
        Xratio28 = 1.0#
        ' The preview is a fifth of the drawing's width with the same aspect, for example 160x120
        ' for an 800x600 drawing.
        newwidth = Form1.picDrawOn2.Image.Width / 5
        newheight = newwidth * Yratio28
        myImage = New Bitmap(Form1.picDrawOn2.Image, newwidth, newheight)

        myBitmap = myImage
        If firstLoad = True Then
            firstLoad = False
            butAdd_Click(sender, e)
            listBox1.Refresh()
            Exit Sub
        End If
        butAdd_Click(sender, e)
        listBox1.Refresh()
        butRemove_Click(sender, e)

    End Sub
    Private Sub Form28_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated


    End Sub

    Private Sub butExtract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExtract.Click
        On Error Resume Next
        ' Extraction reads the page from the file on disk, not from the list; each edit has
        ' already been saved there.
        DoExtract(CurrentFileName)
    End Sub
    Private Sub DoExtract(ByVal filename As String)
        On Error Resume Next

        'Read the TIFF file into an Image object and save the whole file in an image
        Dim fstr As FileStream
        Dim ifile As Image       ' Current image file
        Dim ifile2 As Bitmap       ' Current image file

        Dim iframeinfo As Image
        Dim rec1 As Rectangle

        fstr = File.Open(filename, FileMode.Open, FileAccess.Read)
        ifile = image.FromStream(fstr)
        ifile2 = ifile

        ' The page is chosen by numFrameNumber and scaled to ExtractWidth keeping its aspect: a
        ' 1000x750 page at width 500 gives a ratio of 0.75 and a 500x375 bitmap.
        ifile2.SelectActiveFrame(FrameDimension.Page, numFrameNumber.Value)
        Yratio28 = ifile2.Height / ifile2.Width
        Xratio28 = 1.0#
        newheight2 = ExtractWidth * Yratio28
        bmwidth = ExtractWidth

        iframeinfo = New Bitmap(ifile2, bmwidth, newheight2)

        ' A separate copy is kept so that the scaled bitmap can be disposed right away.
        Dim CopyHolder As New Bitmap(iframeinfo)
        iframeinfo.Dispose()
        MyCopyHoldBitMap = CopyHolder


        rec1 = New Rectangle(0, 0, MyCopyHoldBitMap.Width, MyCopyHoldBitMap.Height)
        ' All three of Form1's picture boxes are sized to the extracted page and show the same
        ' MyCopyHoldBitMap object.
        Form1.picDrawOn2.Width = bmwidth '(READ)
        Form1.picDrawOn2.Height = newheight2
        Form1.copyHold2.Width = bmwidth
        Form1.copyHold2.Height = newheight2
        Form1.picHold2.Width = bmwidth
        Form1.picHold2.Height = newheight2


        Form1.picDrawOn2.Image = MyCopyHoldBitMap
        Form1.copyHold2.Image = MyCopyHoldBitMap
        Form1.picHold2.Image = MyCopyHoldBitMap


        FromForm28 = True

        ' The clipboard gets a copy of the page, so later drawing on picDrawOn2 does not change
        ' what was copied.
        Clipboard.SetDataObject(New Bitmap(Form1.picDrawOn2.Image))

        fstr.Close()

        ifile2.Dispose()

    End Sub

    ''' <summary>
    ''' Gives the PictureBox a new blank bitmap of its own size and returns a Graphics drawing on
    ''' it. The old image is not copied, and the caller should dispose the Graphics.
    ''' </summary>
    Public Function GetGRaphicsObject(ByVal PBox As PictureBox) As Graphics

        On Error Resume Next
        Dim bmp As New Bitmap(PBox.Width, PBox.Height)

        PBox.Image = bmp
        Dim gr As Graphics = Graphics.FromImage(bmp)

        'If you want to retain the image curently in the Picturebox, 
        'load it into the new bitmap
        'using ... g.DrawImage (PBox.Image, 0, 0)
        Return gr
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        Button1.Select()
        ' Presets for the extract width used by DoExtract; the green button is the active one.
        ExtractWidth = 500
        Button1.BackColor = Color.LightGreen
        Button2.BackColor = Color.MistyRose
        Button3.BackColor = Color.MistyRose
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        Button2.Select()
        ExtractWidth = 800
        Button2.BackColor = Color.LightGreen
        Button1.BackColor = Color.MistyRose
        Button3.BackColor = Color.MistyRose
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        Button3.Select()
        ' 800 stays the width if the user cancels or leaves the box empty.
        ExtractWidth = 800
        Button3.BackColor = Color.LightGreen
        Button1.BackColor = Color.MistyRose
        Button2.BackColor = Color.MistyRose

        On Error Resume Next
        ValidWidthValue = False
Begin3:
        'Get width value from User
        Dim PromptString, Input, Title As String
        Dim NewCursorPosition As Point
        ' Moves the cursor to half of XResOriginal plus 135 across and half of YResOriginal plus 5
        ' down, near where the input box opens.
        NewCursorPosition = New Point(XResOriginal / 2 + 135, YResOriginal / 2 + 5)
        Cursor.Position = NewCursorPosition
        PromptString = "Enter a Number Between  16 and 2000                   " & Chr(13) & Chr(13) & _
                               "                                " & Chr(13) & Chr(13) & _
                               "                                   " & Chr(13) & Chr(13) & _
                               "[                                                                           ]" & Chr(13) & Chr(13) & " "

        Title = "   Enter Desired Width Value" ' Set title.
        Input = " " ' Set default value.
        ' Display message, title, and default value.
        Input = InputBox(PromptString, Title, Input)
        If Len(Input) = 0 Then Exit Sub
        ' Val reads the leading number, so " 300" gives 300 and text with no number gives 0, which
        ' fails the range check.
        InputWidth = Val(Input)
        ' Accepts 16 through 2000; anything else shows the error and asks again until a valid
        ' value or an empty answer is given.
        If InputWidth > 15 And InputWidth < 2001 Then
            ValidWidthValue = True
        Else
            ValidWidthValue = False
            MsgBox("Input Number is Not Valid" & Chr(13) & Chr(13) & _
                   "Width Must Be Within 16 and 2000" & Chr(13) & Chr(13) & _
                   "     1.  You Typed a Value of: " & Input & Chr(13) & Chr(13) & _
                   "     2.  Please ReEnter a Pen Width Value", _
                   , "     INPUT DATA ERROR")

            GoTo Begin3
        End If

        ExtractWidth = InputWidth
    End Sub
    Private Sub FileDirReset(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim FilePath As String = ""
        Dim NewPosition As Integer
        NewPosition = InStrRev(FileNameNewStartHold, "\")
        Me.Text = CStr(NewPosition) & CStr(Len(FileNameNewStartHold))
        ' This is the folder part of the path. For example, C:\Pics\a.tif gives C:\Pics.
        FilePath = Path.GetDirectoryName(FileNameNewStartHold)
        Me.Text = FilePath
        ' DirReset is later used as the working directory for saves after a new start and as the
        ' folder for TempTiff2.tiff.
        DirReset = FilePath
    End Sub

End Class
