' Menu handlers for the drawing form's edit, warp, move and file commands. The edit, warp and move
' handlers run only when CheckForBitMap leaves BitMaped True. They set mode flags, pen width and
' menu check marks for the mouse code to read. The file handlers save and open the picDrawOn
' image. mnuFileOpen is the common open path for the three Open commands and for the second swap
' command. The callers pass its options through shared flags (MyClipBoard, MyCopyHolding,
' FromLastFileSaved, FromSwap2), so these must be set before it runs; it clears MyClipBoard and
' FromLastFileSaved when it finishes. Opens and saves also leave the current directory at
' SaveCPath.
Option Strict Off
Option Explicit On


Imports System.IO
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Drawing.Text
Imports System.Drawing.Rectangle
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Rotates the held copy a quarter turn anticlockwise in place, switches to move mode, then
    ''' swaps CopyHold's width and height so the box fits the turned image; for example 200x100
    ''' becomes 100x200.
    ''' </summary>
    Private Sub mnuEditRotateLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditRotateLeft.Click
        Dim h As Integer
        On Error Resume Next
        CheckForBitMap()
        ' BitMaped is read right after CheckForBitMap, and the handler depends on that call to set
        ' it.
        If BitMaped = False Then Exit Sub
        CopyHold.Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
        CopyHold.Invalidate()

        ' Move mode is entered before the resize, so the move handler still sees the box at its
        ' old, unturned size.
        mnuEditMove_Click(sender, e)

        mnuEditRotateLeft.Checked = True
        h = CopyHold.Width
        CopyHold.Width = CopyHold.Height
        CopyHold.Height = h
    End Sub

    ''' <summary>
    ''' Same as the left rotation but a quarter turn clockwise; the width and height swap is needed
    ''' for the same reason.
    ''' </summary>
    Private Sub mnuEditRotateRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditRotateRight.Click
        Dim g As Integer
        On Error Resume Next
        CheckForBitMap()
        If BitMaped = False Then Exit Sub
        CopyHold.Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
        CopyHold.Invalidate()
        mnuEditMove_Click(sender, e)

        mnuEditRotateRight.Checked = True
        g = CopyHold.Width
        CopyHold.Width = CopyHold.Height
        CopyHold.Height = g
    End Sub
	
	''' <summary>
	''' Switches to plain rectangular copy selection by clearing both mask-copy modes and masking.
	''' It sets MyCopy and resets the width index to its first entry.
	''' </summary>
	Private Sub mnuEditSelectCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSelectCopy.Click


		On Error Resume Next
		TurnOff()
		MyMaskCopy = False
		MyMaskCopyScreen = False
        Masking = False
        MyCopy = True
        ' PenWidth and the pen P are set on their own, so the selection outline is drawn 2 wide
        ' while PenWidth reads 1.
        PenWidth = 1

		mnuEditSelCopy.DefaultItem = True
		mnuEditSelectCopy.Checked = True
		CurrentWidthIndex = 0
		P.Width = 2
		
	End Sub
	
	''' <summary>
	''' Each warp handler below has the same body. They differ only in the WidthMsg text, which the
	''' open and save code later appends to the window title, and in which submenu item they check
	''' and mark as default.
	''' </summary>
	Private Sub mnuEditWarpLeftSide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditWarpLeftSide.Click

		CheckForBitMap()
		If BitMaped = True Then
			TurnOff()
			MyCopyWarp = True
            ' Warp modes use pen width 3 with width index 2, where plain copy selection uses 1
            ' with index 0.
            PenWidth = 3
			CurrentWidthIndex = 2
			WidthMsg = "  Anchor = Left Side"
			mnuEditWarpLeftSide.Checked = True
			mnuEditWarp.DefaultItem = True
			mnuEditWarpLeftSide.DefaultItem = True
        End If
	End Sub
	
	Private Sub mnuEditWarpBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditWarpBottom.Click
		
		
		CheckForBitMap()
		If BitMaped = True Then
			TurnOff()
			MyCopyWarp = True
            PenWidth = 3
			CurrentWidthIndex = 2
			WidthMsg = "  Anchor = Bottom"
			mnuEditWarpBottom.Checked = True
			mnuEditWarp.DefaultItem = True
			mnuEditWarpBottom.DefaultItem = True
        End If
	End Sub
	
	Private Sub mnuEditWarpTopLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditWarpTopLeft.Click

		CheckForBitMap()
		If BitMaped = True Then
			TurnOff()
			MyCopyWarp = True
            PenWidth = 3
			CurrentWidthIndex = 2
			WidthMsg = "  Anchor = TopLeft"
			mnuEditWarpTopLeft.Checked = True
			mnuEditWarp.DefaultItem = True
			mnuEditWarpTopLeft.DefaultItem = True
        End If
	End Sub
	
	Private Sub mnuEditWarpBottomLeftTopRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditWarpBottomLeftTopRight.Click
		
		CheckForBitMap()
		If BitMaped = True Then
			TurnOff()
			MyCopyWarp = True
            PenWidth = 3
			CurrentWidthIndex = 2
			WidthMsg = "  Anchor = BotttomLeft/TopRight"
			mnuEditWarpBottomLeftTopRight.Checked = True
			mnuEditWarp.DefaultItem = True
			mnuEditWarpBottomLeftTopRight.DefaultItem = True
        End If
	End Sub
	
	Private Sub mnuEditWarpTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditWarpTop.Click

		CheckForBitMap()
		If BitMaped = True Then
			TurnOff()
			MyCopyWarp = True
            PenWidth = 3
			CurrentWidthIndex = 2
			WidthMsg = "  Anchor = Top"
			mnuEditWarpTop.Checked = True
			mnuEditWarp.DefaultItem = True
			mnuEditWarpTop.DefaultItem = True
        End If
	End Sub
	
	Private Sub mnuEditWarpRightSide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditWarpRightSide.Click

		CheckForBitMap()
		If BitMaped = True Then
			TurnOff()
			MyCopyWarp = True
            PenWidth = 3
			CurrentWidthIndex = 2
			WidthMsg = "  Anchor = Right Side"
			mnuEditWarpRightSide.Checked = True
			mnuEditWarp.DefaultItem = True
			mnuEditWarpRightSide.DefaultItem = True
        End If
	End Sub
	
	Private Sub mnuEditWarpTopRightResize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditWarpTopRightResize.Click

		CheckForBitMap()
		If BitMaped = True Then
			TurnOff()
			MyCopyWarp = True
            PenWidth = 3
			CurrentWidthIndex = 2
			WidthMsg = "  Anchor = TopRight Resize"
			mnuEditWarpTopRightResize.Checked = True
			mnuEditWarp.DefaultItem = True
			mnuEditWarpTopRightResize.DefaultItem = True
        End If
	End Sub
	
	Private Sub mnuEditWarpBottomLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditWarpBottomLeft.Click

		CheckForBitMap()
		If BitMaped = True Then
			TurnOff()
			MyCopyWarp = True
            PenWidth = 3
			CurrentWidthIndex = 2
			WidthMsg = "  Anchor = BottomLeft"
			mnuEditWarpBottomLeft.Checked = True
			mnuEditWarp.DefaultItem = True
			mnuEditWarpBottomLeft.DefaultItem = True
        End If
	End Sub
	
	''' <summary>
	''' Move-and-draw mode. The two sizing variants below add MoveByCopySize or MoveByEnterWidth on
	''' top of the same two flags.
	''' </summary>
	Private Sub mnuEditMoveDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditMoveDraw.Click
		On Error Resume Next
		CheckForBitMap()
		If BitMaped = False Then Exit Sub
		TurnOff()
        MyMoveNow = True
		MyMoveDrawNow = True
		mnuEditMoveDraw.Checked = True
		
	End Sub
	
	''' <summary>
	''' Same as move-and-draw, plus MoveByCopySize, and it marks both the parent and this item as
	''' default.
	''' </summary>
	Private Sub mnuEditMoveSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditMoveSize.Click
		On Error Resume Next
		CheckForBitMap()
		If BitMaped = False Then Exit Sub
		TurnOff()
        MyMoveNow = True
		MyMoveDrawNow = True
		MoveByCopySize = True
		mnuEditMoveSize.Checked = True
		mnuEditMoveDraw.DefaultItem = True
		mnuEditMoveSize.DefaultItem = True
		
	End Sub
	
	''' <summary>
	''' Same as move-and-draw, plus MoveByEnterWidth.
	''' </summary>
	Private Sub mnuEditMoveEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditMoveEnter.Click
		On Error Resume Next
		CheckForBitMap()
		If BitMaped = False Then Exit Sub
		TurnOff()
        MyMoveNow = True
		MyMoveDrawNow = True
		MoveByEnterWidth = True
		mnuEditMoveEnter.Checked = True
		mnuEditMoveDraw.DefaultItem = True
		mnuEditMoveEnter.DefaultItem = True
		
		
	End Sub
	
	''' <summary>
	''' Cycles the screen through four work files. It saves the current image to the next slot, then
	''' brings back the image stored in the slot before it. Errors are skipped by On Error Resume
	''' Next, including a missing file to read.
	''' </summary>
	Private Sub mnuFileHoldSwapping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileHoldSwapping.Click
		
		On Error Resume Next
        
		Dim MyImage As Image
		Dim MyImageIn As Image
		Dim mypath, mypath2, startupPath As String
        Dim ap As System.Drawing.Point
		MyImage = picDrawOn.Image
		mypath = System.IO.Directory.GetCurrentDirectory
		' Slots run 1 to 4 and wrap. From 4 the count goes to 5, resets to 1, and notfirst records
		' that every slot has been written once.
		SwapArea = SwapArea + 1
		If SwapArea > 4 Then
			SwapArea = 1
			notfirst = True
		End If
		Button1.Text = CStr(SwapArea)
		fnamesave = "Swapit" & CStr(SwapArea)
		' Work files live under NetDrawWorkFiles in the current directory, named Swapit1 to
		' Swapit4 with a .bmp extension.
		startupPath = mypath & "/NetDrawWorkFiles/" & fnamesave & ".bmp"
		Me.Text = startupPath
		MyImage.Save(startupPath)
		' Swapping is True only while the normal-view handler runs, so that handler can tell it
		' was called from here.
		Swapping = True
		mnuPicViewNormal_Click(sender, e)
		Swapping = False
		' The file read is the previous slot. After a wrap, slot 1 reads Swapit4. On the very
		' first pass it names Swapit0, which nothing here writes.
		fnameread = "Swapit" & CStr(SwapArea - 1)
		If SwapArea = 1 And notfirst = True Then fnameread = "Swapit4"
		startupPath = mypath & "/NetDrawWorkFiles/" & fnameread & ".bmp"
		If Swap = True Then
			Swap = False
		Else
			Swap = True
        End If
        ' Plain swap paints the stored image at the top left through G and sets the screen size to
        ' 800x553. The second swap command instead reopens the file through the no-clipboard open
        ' path.
        If FromSwap2 = False Then
            Dim MyPoint As New Point(0, 0)
            MyImageIn = Image.FromFile(startupPath)
            G.DrawImage(MyImageIn, MyPoint)
            MyScreenWidth = 800
            MyScreenHeight = 553
        Else
            ' FileNameIn is kept in SaveFileName and restored afterwards, so the swap file does
            ' not become the current document name. FromLastFileSaved makes mnuFileOpen skip its
            ' dialog and read TheLastFileSaved.
            SaveFileName = FileNameIn
            FileNameIn = startupPath
            TheLastFileSaved = startupPath
            FromLastFileSaved = True
            mnuFileOpenNoClipboard_Click(sender, e)
            FromSwap2 = False
            FileNameIn = SaveFileName

        End If


		picDrawOn.Refresh()
		' The swapped-in picture is recorded as an undo step before the old image object is
		' disposed.
		MU_UnDoSave()
		MyImage.Dispose()
        If FromSwap2 = False Then MyImageIn.Dispose()
        AllFileChecksOFF()

        mnuFileHoldSwapping.Checked = True
        mnuFileHoldSwapping.DefaultItem = True
        FromStart29 = True
    End Sub

    ''' <summary>
    ''' Runs the swap with FromSwap2 set, so the previous slot is loaded as a full file open, which
    ''' also resizes picDrawOn to the file. It then moves the check mark from the first swap item to
    ''' this one.
    ''' </summary>
    Private Sub mnuFileHoldSwapping2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileHoldSwapping2.Click
        On Error Resume Next

        FromSwap2 = True
        mnuFileHoldSwapping_Click(sender, e)
        AllFileChecksOFF()
        mnuFileHoldSwapping2.Checked = True
        mnuFileHoldSwapping2.DefaultItem = True


    End Sub

    ''' <summary>
    ''' Saves a resized copy of the screen image in the format picked in the dialog. It then updates
    ''' the window title and writes the saved name and path to LastFileSaved.txt for the reopen
    ''' feature.
    ''' </summary>
    Private Sub mnuFileSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveAs.Click

        setMenuWhiteTrue()
        MyFuzzyBrush = False
        TheRaces = False
		Dim MyMessage As String

        Dim MyImage As Image
        Dim path As String

        MyMessage = "An Error Occurred While Trying To Save the Current Image." & vbCr & vbCr & "You Cannot Save an Image to a File That Is OPEN!!!" & vbCr & vbCr & "Please CHANGE File Name to a Different Name Before Saving."

        ' With MyWidth set, the copy is scaled to InputWidth and keeps its aspect ratio. For
        ' example, 800x600 with InputWidth 400 gives a ratio of 0.75 and a height of 300.
        ' Otherwise the copy is sized to MyScreenWidth by MyScreenHeight.
        If MyWidth Then
            Dim rateimage As Single
            Dim newHeight As Integer
            rateimage = CSng(picDrawOn.Image.Height / picDrawOn.Image.Width)
            Dim rate As Single = 1
            newHeight = CType(InputWidth * rateimage, Integer)
            MyImage = New Bitmap(picDrawOn.Image, InputWidth, newHeight)
        Else
            MyImage = New Bitmap(picDrawOn.Image, MyScreenWidth, MyScreenHeight) 'CopyHold.Image.Clone 'clones it so aspect ratio is proper and you can paste as a copy in all areas
        End If

        Button4.Text = System.IO.Directory.GetCurrentDirectory
        Dim FileContent As String
        Dim Loc, LastLoc, Difference As Integer
        With sdlgImage
            .InitialDirectory = FileNameIn
            .FileName = FileNameIn
            .Filter = "Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg;*.jpeg| ICO (*.ico)|*.ico"
            ' SaveOption picks which filter is preselected. The FilterIndex tested below is
            ' 1-based, in the order of this filter list.
            .FilterIndex = SaveOption
        End With

        Dim location As New Point(625, 435)
        ' The cursor is moved to a fixed screen point before the dialog appears.
        Cursor.Position = location
        If sdlgImage.ShowDialog() = DialogResult.OK Then
            Try
                With sdlgImage
                    ' Index 1 is BMP, 2 is GIF and 4 is the icon path. Index 3, JPEG, falls
                    ' through to the final Else.
                    If .FilterIndex = 1 Then
                        MyImage.Save(.FileName, ImageFormat.Bmp)
                    ElseIf .FilterIndex = 2 Then
                        MyImage.Save(.FileName, ImageFormat.Gif)
                    ElseIf .FilterIndex = 4 Then
                        ' GDI+ has no icon encoder. An icon file may hold its picture as PNG data, so
                        ' the PNG goes behind a one-picture icon header, whose size bytes are 0 for
                        ' 256 pixels or more.
                        Dim IconPicture As New System.IO.MemoryStream
                        MyImage.Save(IconPicture, ImageFormat.Png)
                        Using IconFile As New System.IO.BinaryWriter(System.IO.File.Create(.FileName))
                            IconFile.Write(New Byte() {0, 0, 1, 0, 1, 0, CByte(If(MyImage.Width < 256, MyImage.Width, 0)), CByte(If(MyImage.Height < 256, MyImage.Height, 0)), 0, 0, 1, 0, 32, 0})
                            ' Next come the PNG byte count as a 4-byte Integer and then 22. That
                            ' is where the PNG data begins: 14 header bytes plus these two 4-byte
                            ' values.
                            IconFile.Write(CInt(IconPicture.Length))
                            IconFile.Write(22)
                            IconFile.Write(IconPicture.ToArray())
                        End Using
                    Else
                        MyImage.Save(.FileName, ImageFormat.Jpeg)
                    End If
                    FileContent = "Image successfully saved to " & .FileName

                    IsSaved = True
                    FileNameMsg = .FileName
                    ' Takes the file name from the last backslash to the end. For C:\a\pic.bmp,
                    ' LastIndexOf gives 4 and the length is 12, so the right 8 characters are
                    ' kept, "\pic.bmp", backslash included.
                    LastLoc = FileNameMsg.LastIndexOf("\")
                    Loc = Len(FileNameMsg)
                    Difference = Loc - LastLoc
                    FileNameMsg = " "
                    FileNameMsg = Strings.Right(sdlgImage.FileName, Difference)
                    SavedMsg = " Has Been Saved"
                    FileNameIn = sdlgImage.FileName
                    Me.Text = FileNameMsg & SavedMsg & " >> " & TransparencyMsg & WidthMsg

                    MessageBox.Show("Image successfully saved to " & sdlgImage.FileName, FileNameMsg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End With

                
            Catch myError As Exception
                ' Any failure while saving, such as the target file being locked, shows the one
                ' fixed message.
                MessageBox.Show(MyMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            SaveCanceled = True
        End If
        path = System.IO.Directory.GetCurrentDirectory
		' The dialog may change the current directory, so it is set back to SaveCPath, which
		' relative work-file paths depend on.
		System.IO.Directory.SetCurrentDirectory(SaveCPath)
		' SaveCanceled is a one-shot flag. A cancel clears it and skips the log; otherwise the
		' saved name and then the full path are written to file number 2, and the path joins the
		' recent list.
		If SaveCanceled = True Then
            SaveCanceled = False
        Else
            FileOpen(2, LastFilePath & "\NetDrawWorkFiles\LastFileSaved.txt", OpenMode.Output)
            Print(2, FileNameMsg)
            PrintLine(2, " ")
            Print(2, sdlgImage.FileName)
            FileClose(2)
            RecentPath = FileNameIn
            SaveRecentPaths()
        End If

        setMenuWhite(sender, e)
        menuRedraw()
        AllFileChecksOFF()
        mnuFileSaveAs.Checked = True
        mnuFileSaveAs.DefaultItem = True


    End Sub


    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Open that loads the file both onto the screen and into CopyHold. The screen's old image is
    ''' placed on the clipboard. Leaving the intro first switches to normal view and marks the image
    ''' saved, so no save prompt appears.
    ''' </summary>
    Private Sub mnuFileOpenReplaceClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenReplaceClipboard.Click

        If MyIntroON = True Then MyIntroON = False : mnuPicViewNormal_Click(sender, e) : IsSaved = True
        MyCopyHolding = False
        mnuFileOpen(sender, e)

        AllFileChecksOFF()
        mnuFileOpenReplaceClipboard.Checked = True
        mnuFileOpenReplaceClipboard.DefaultItem = True
        setMenuWhite(sender, e)
        menuRedraw()

    End Sub

    ''' <summary>
    ''' Open that only replaces the screen. MyCopyHolding True makes mnuFileOpen skip loading
    ''' CopyHold and the clipboard.
    ''' </summary>
    Private Sub mnuFileOpenNoClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenNoClipboard.Click

        If MyIntroON = True Then MyIntroON = False : mnuPicViewNormal_Click(sender, e) : IsSaved = True
        AllFileChecksOFF()

        mnuFileOpenNoClipboard.Checked = True
        mnuFileOpenNoClipboard.DefaultItem = True
        MyCopyHolding = True
        mnuFileOpen(sender, e)
        setMenuWhite(sender, e)
        menuRedraw()

        FromStart29 = True
    End Sub
    ''' <summary>
    ''' Open that loads the file into CopyHold and the clipboard only. With MyClipBoard True,
    ''' mnuFileOpen leaves the screen, title and recent paths untouched.
    ''' </summary>
    Private Sub mnuFileOpenReplaceClipboardOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenReplaceClipboardOnly.Click


        If MyIntroON = True Then MyIntroON = False : mnuPicViewNormal_Click(sender, e) : IsSaved = True
        AllFileChecksOFF()

        MyClipBoard = True
        mnuFileOpen(sender, e)
        mnuFileOpenReplaceClipboardOnly.Checked = True
        mnuFileOpenReplaceClipboardOnly.DefaultItem = True
        setMenuWhite(sender, e)
        menuRedraw()

    End Sub

    ''' <summary>
    ''' Shared open routine. What it does depends on the flags set by its callers. Labels let it
    ''' skip the dialog (OpenIt), the recent-path update (SkipConfusion), the CopyHold load
    ''' (SkipClipBoard) and screen drawing (ContinueFromClipBoard).
    ''' </summary>
    Private Sub mnuFileOpen(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim LastLoc, Loc, Difference As Integer
        Dim path, fn As String
        Dim MyMessage As String
        Dim MyImage As Bitmap
        Dim MyImageIn As Image
        Dim MyMessage2 As String


        MyMessage2 = "Do you want to Exit and SAVE this screen before Replacing It?"

        On Error Resume Next
        'on openfile dialog box there must be an additional filter IE *.bmp or *.jpg
        If FromLastFileSaved = True Then
            OpenFileDialog1.FileName = TheLastFileSaved 'assing filename
            GoTo OpenIt 'I want to short circuit the Showdialog box
        End If
        TheRaces = False
        labLeader.Visible = False
            ' Clipboard-only opens do not replace the screen, so they never ask about saving it.
            If MyClipBoard = True Then '#1
                setMenuWhiteTrue()
            Else

                setMenuWhiteTrue()
                If IsSaved = False And flip = False Then
                    Dim location As New Point(XResOriginal / 2 - 70, YResOriginal / 2 + 80)
                    Cursor.Position = location
                    ShowCursor()
                    ' Only No goes on to replace the image. Yes and Cancel both leave without
                    ' opening anything.
                    Select Case MsgBox(MyMessage2, MsgBoxStyle.YesNoCancel, "         THIS IMAGE WILL BE REPLACED")
                        Case MsgBoxResult.Yes
                            Exit Sub
                        Case MsgBoxResult.Cancel
                            Exit Sub
                    End Select
                End If
        End If

        Button4.Text = OpenFileDialog1.FileName

        If KidsMenu1 = True Then 'kids #20
            ' In the kids menu, opens after the first one start with the dialog set to
            ' SaveFileName.
            If FirstFileOpen = False Then 'secondtime through
                OpenFileDialog1.FileName = SaveFileName
            End If
        End If

        Dim location2 As New Point(625, 435)
        Cursor.Position = location2
        OpenFileDialog1.InitialDirectory = FileNameIn
        OpenFileDialog1.Title = "             OPEN an Image File "
        OpenFileDialog1.Filter = "Images|*.GIF;*.TIF;*.TIFF;*.JPG;*.BMP"
        ' A cancel leaves FileName as it was, so it is the dialog result that ends the open, and
        ' it also resets MyClipBoard as a finished open does.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then MyClipBoard = False : Exit Sub

OpenIt:

        ' An empty name ends the open. This check also covers the reopen path, which has no dialog
        ' result.
        If OpenFileDialog1.FileName = "" Then Exit Sub
        FirstFileOpen = False
        FileNameIn = OpenFileDialog1.FileName

         If MyClipBoard = False Then
            Loc = FileNameIn.LastIndexOf("\")
            LastLoc = Len(FileNameIn)
            Difference = LastLoc - Loc
            FileNameMsg = Strings.Right(FileNameIn, Difference)

            SavedMsg = " Has Been Saved "
            Me.Text = FileNameMsg & SavedMsg & " >> " & TransparencyMsg & WidthMsg 'updates picture name
            BlankStartScreen = False ''no more blank screen for this session

            ' Swap reloads and the kids-menu reopen do not add their file to the recent paths.
            If FromSwap2 = True Or FromKids3Menus = True Then GoTo SkipConfusion
            RecentPath = FileNameIn
            SaveRecentPaths()
SkipConfusion:
            ' The size is read from a separate image that is disposed at once, because
            ' Image.FromFile keeps the file locked while the image is alive.
            Dim SizeImage As Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
            MyScreenWidth = SizeImage.Width
            MyScreenHeight = SizeImage.Height
            SizeImage.Dispose()
        End If
        If KMreopen = False Then CloseMovers()


        ' Screen-only opens and transparent opens without clipboard go straight to drawing.
        If (MyCopyHolding = True And MyClipBoard = False) Or MyTransNoClipBoard = True Then GoTo SkipClipBoard

        Dim OpenedImage As Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
        CopyHold.Width = OpenedImage.Width
        CopyHold.Height = OpenedImage.Height
        CopyHold.Image = OpenedImage

        ' Clipboard-only opens put the new image on the clipboard and jump past all screen
        ' drawing.
        If MyClipBoard = True Then Clipboard.SetDataObject(CopyHold.Image) : FromFileRead = True : Fcopy = False : GoTo ContinueFromClipBoard

        ' This copies the screen's current image, before it is replaced, to the clipboard.
        Clipboard.SetDataObject(picDrawOn.Image)


SkipClipBoard:

        ' The image is copied into a new Bitmap and the file image is disposed, so the file stays
        ' unlocked and the Bitmap does not depend on it.
        MyImageIn = Image.FromFile(OpenFileDialog1.FileName)
        MyImage = New Bitmap(MyImageIn)
        MyImageIn.Dispose()
        Dim aRect As New Rectangle(0, 0, MyImage.Width, MyImage.Height)

        'THIS BELOW SIZES THE WINDOW TO THE PICTURE
        picDrawOn.Width = MyImage.Width
        ' picDrawOn takes the picture's size, and its graphics object G is fetched again after the
        ' resize.
        picDrawOn.Height = MyImage.Height
        G = GetGRaphicsObject(picDrawOn)

        If MyTransNoClipBoard = True Or MyTransScreenAndClipBoard = True Then
            MyTransNoClipBoard = False
            Dim imageAttributes As New ImageAttributes
            Dim colorMatrix As New ColorMatrix
            Dim ColorMatrixSelect = colorMatrix
            Dim fillerInteger As Integer
            ' ColorSoftValue sets the alpha scale in Matrix33, kept between 1/255 and 250/255. For
            ' example, 55 gives 200 and an alpha of about 0.78; 255 gives 0, which is raised to 1.
            fillerInteger = Math.Abs(ColorSoftValue - 255)
            If fillerInteger = 0 Then fillerInteger = 1
            If fillerInteger = 255 Then fillerInteger = 250
            ' ColorMatrixSelect refers to the same object as colorMatrix, so this change is the
            ' one passed to SetColorMatrix.
            ColorMatrixSelect.Matrix33 = fillerInteger / 255
            'imageAttributes As New ImageAttributes creates the VB default situation of nonChangeing image coloring
            'instead of doing it manually
            imageAttributes.SetColorMatrix(colorMatrix)
            G.DrawImage(MyImage, New Rectangle(0, 0, MyImage.Width, MyImage.Height), 0, 0, MyImage.Width, MyImage.Height, GraphicsUnit.Pixel, imageAttributes)
            picDrawOn.Refresh()
            ' Pwidth and Pheight give PutTransparencyFileInClipboard the area to copy.
            Pwidth = MyImage.Width
            Pheight = MyImage.Height
            If MyTransScreenAndClipBoard = True Then PutTransparencyFileInClipboard()
            MyTransScreenAndClipBoard = False
        Else
            G.DrawImage(MyImage, aRect)
        End If
        ' The dialog name is cleared, so the next open starts without the last file preselected.
        OpenFileDialog1.FileName = Nothing
        MyImage.Dispose()
        APictureExists = True
        IsSaved = True
        If FromLastFileSaved = False Then
            ' A reopen of the last saved file keeps the earlier SaveFileNameIn.
            SaveFileNameIn = FileNameIn 'new files will still get saved -- but doing a ctrl-L and saveing the lastfileSaved will save already saved arrangements to
            'the last file updated and saved in the LastFileSaved file
            'remember will get around to file saveing, with SaveFileName -- if cancel at initial is selected shouldn't save file anyway.
        End If
        picDrawOn.Refresh()

ContinueFromClipBoard:

        fn = System.IO.Directory.GetCurrentDirectory
        ' Puts the current directory back to SaveCPath, which the dialog may have changed.
        System.IO.Directory.SetCurrentDirectory(SaveCPath)
        fn = System.IO.Directory.GetCurrentDirectory
        ScreenColor = Color.White
        ' The undo save is called twice in a row after every open, including clipboard-only opens.
        MU_UnDoSave()
        MU_UnDoSave()

        ' Both one-shot flags are cleared here, so the next open shows its dialog and loads the
        ' screen again.
        If FromLastFileSaved = True Then OpenFileDialog1.FileName = ""
        FromLastFileSaved = False
        MyClipBoard = False

        ' When one of these tool forms is shown, the cursor is moved near the top-left of the
        ' screen.
        If SeeForm28 = True Then Dim location3 As New Point(10, 50) : Cursor.Position = location3
        If SeeForm3 = True Then
            Dim location4 As New Point(10, 50)
            Cursor.Position = location4
        End If
        If SeeForm22 = True Then
            If frmBWcontrols Is Nothing Then
                Dim frmBWcontrolsForm As New Form22
            End If

            frmBWcontrols.Activate()
        End If
        If SeeForm29 = True Then Dim location5 As New Point(10, 50) : Cursor.Position = location5
        If SeeForm30 = True Then Dim location6 As New Point(10, 50) : Cursor.Position = location6
        ' If the black-and-white or saturation forms are showing, their handlers run again for the
        ' new picture.
        If frmBW.Visible Then mnuPicViewBlackWhite_Click(sender, e)
        If frmSaturation.Visible Then mnuPicViewChangeSaturation_Click(sender, e)

        setMenuWhite(sender, e)
        menuRedraw()

    End Sub

    ''' <summary>
    ''' Copies the top-left Pwidth by Pheight area of the screen image into picHold, CopyHold and
    ''' the clipboard. After a transparent open this is the whole drawn picture.
    ''' </summary>
    Private Sub PutTransparencyFileInClipboard()
        On Error Resume Next
        Dim g1 As Graphics = picDrawOn.CreateGraphics()
        ' The border is drawn with CreateGraphics on the control's surface, so it is not part of
        ' picDrawOn.Image or of the clone.
        g1.DrawRectangle(P, Xdown, Ydown, Pwidth, Pheight) 'this just puts a black border around the selected area, so you can see the area
        Dim MWidth As Integer = Pwidth
        Dim MHeight As Integer = Pheight
        Dim bmp As New Bitmap(picDrawOn.Image) 'loads picDrawOn to bmp
        Dim myRect As New RectangleF(0, 0, MWidth, MHeight) 'sets the rectangle of selected size
        Dim bmpformat As Imaging.PixelFormat = bmp.PixelFormat 'sets format of bmp
        ' The same cloned bitmap instance is given to both picHold and CopyHold below.
        cloneBitmap = bmp.Clone(myRect, bmpformat) 'clones the selected "myRect" onto bmp
        bmp.Dispose()

        picHold.Width = MWidth 'sets picholder to size of selected image
        picHold.Height = MHeight
        picHold.Image = cloneBitmap 'puts a copy of newly cut image into picHold, and the result is accessed easy
        CopyHold.Width = MWidth 'sets copyHoldHolder to size of selected image
        CopyHold.Height = MHeight
        CopyHold.Image = cloneBitmap 'puts a copy into CopyHold, sits in background, where it is accessed easy
        Clipboard.SetDataObject(CopyHold.Image) 'puts newly cut image into cliipboard with interface with NT's 95

    End Sub

End Class
