' Starts the main drawing form. The Load handler asks the licence control for the trial status and
' then either ends the program or hands off to LoadBehindLicense. That routine sizes the form and
' canvas to the primary screen, blanks the undo and swap bitmaps on disk and shows a randomly
' chosen intro picture. It then sets the starting pen, colour and mode state, reads one-line
' default files from NetDrawWorkFiles and replays the matching menu click handlers. Every path is
' resolved against the current working directory, so NetDrawWorkFiles, TempUndo and LicenseFile
' must sit there, and the state it sets lives in form-level fields shared with the handlers it
' calls.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region 
	
    ''' <summary>
    ''' Runs on form Load and gates everything else on the trial status.
    ''' </summary>
    Private Sub Form1_(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
        Dim AppPath As String = System.IO.Directory.GetCurrentDirectory
        Dim TransferMsg As String
		
        TransferMsg = LockIt1.GetUserName
        ' The user name reported by LockIt1 becomes Button1's caption.
        Button1.Text = LockIt1.GetUserName
		LockIt1.Visible = False

		' below code must be used with every program
		LockIt1.SetPath(AppPath)
		Dim chk As Integer
		chk = LockIt1.GetTrialStatus
		' A status of -1 or 4 continues. A status of 0, 1 or 3 shows a message and then End stops
		' the process at once. A status of 2 ends with no message. A value not listed here matches
		' no Case and also continues to LoadBehindLicense.
		Select Case chk
			Case -1
				'keep going for registered users
			Case 0
				MsgBox("The License File is Missing." & vbCr & vbCr & " ", , "      MISSING LICENSE.DAT.")
				End
			Case 1
				MsgBox("FOR CONTINUED USE, YOU MUST PURCHASE THIS PRODUCT." & vbCr & vbCr & " ", , "      FREE TRIAL PERIOD HAS EXPIRED.")
				End
			Case 2
				'unrestricted trial users
				End
			Case 3
				MsgBox("FOR CONTINUED USE, YOU MUST PURCHASE THIS PRODUCT." & vbCr & vbCr & " ", , "        MAXIMUM EVALUATION USES HAVE BEEN EXCEEDED")
				End
			Case 4
				'restricted trial users keep going
		End Select
		' Only reached when the status did not lead to End. The Load sender and e are passed on so
		' the menu handlers replayed later receive them.
		LoadBehindLicense(sender, e)
    End Sub

    ''' <summary>
    ''' The rest of Load, run once the licence check above lets the program go on.
    ''' </summary>
    Private Sub LoadBehindLicense(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim RecentCount As Integer
        Dim RecentLine As String
        Dim MyLoop As Integer
		Dim FetchPath As String
		Dim FetchColorIndex As String
        Dim MyImage As System.Drawing.Image
		Dim MyIntroFileFolder As String
		Dim MyOrigin As Point
        Dim ResponseLine As String
        Dim NextAngle As Single
		Dim TempValue As String
		
        picDrawOn2 = picDrawOn
		copyHold2 = CopyHold
		picHold2 = picHold
		button32 = Button3
		
		'GET THE DESKTOP SIZE ENTIRE SCREEN AREA
        XRes = Screen.PrimaryScreen.Bounds.Width
        YRes = Screen.PrimaryScreen.Bounds.Height
        MyScreenWidth = XRes
        MyScreenHeight = YRes
		
		' The height drops by 47 pixels before it sizes the form and canvas, so a 1920x1080 screen
		' gives a 1920x1033 window. MyScreenWidth and MyScreenHeight keep the full values, while
		' XResOriginal and YResOriginal keep the reduced ones.
		YRes = YRes - 47 'make room for task bar
		XResOriginal = XRes
		YResOriginal = YRes
		
		'SET FORM AND PICDRAWON TO DESKTOP SIZE
        Me.Width = XRes
        Me.Height = YRes
		
		picDrawOn.Width = XRes 'full screen
		picDrawOn.Height = YRes 'full screen
		
		'CLEAR NETDRAW  AND MAKE NETDRAW BACKGROUND COLOR THE DEFAULT CONTROL COLOR
		G = GetGRaphicsObject(picDrawOn)
		G.Clear(picDrawOn.BackColor)
		RainBowMsg = "  RainBow Is OFF >>"
        ' The title built here is replaced further down by the licence response text.
        Me.Text = FileNameMsg & SavedMsg & " >> " & TransparencyMsg & WidthMsg
        mnuDrawRainBowOn.Checked = False
		mnuDrawRainBowOFF.Checked = True
		
        MyOrigin = New Point(0, 0)
		
		'MAIN PATH
		FetchPath = System.IO.Directory.GetCurrentDirectory
        ' The save, texture and wheel paths all start as the working directory.
        SaveCPath = FetchPath
		
		MyOwnTextureCPath = FetchPath
		Button4.Text = MyOwnTextureCPath
		
        MyImage = picDrawOn.Image
		
		FetchPath = System.IO.Directory.GetCurrentDirectory
		WheelPath = FetchPath
		' This must run before the intro image is loaded, because it saves whatever picDrawOn
		' holds at that moment. Moving it after FromFile would fill every undo and swap file with
		' the intro picture.
		BlankSwapAndUndoAreas(sender, e)

	' Get a pseudo-random number.
        Randomize()
        ' Rnd lies in [0,1), so Rnd * 28 lies in [0,28), and CInt rounds to the nearest integer,
        ' giving MyLoop a value from 0 to 28. For example, Rnd 0.5 gives 14 and screenintro15.jpg,
        ' while Rnd 0.99 gives 27.72, which rounds to 28 and picks screenintro29.jpg. Randomize
        ' without an argument seeds from the timer, so each launch differs.
        MyLoop = CInt(Rnd() * 28)
		
		' Each value n picks screenintro(n+1).jpg, except 0, which picks screenintro.jpg. The Else
		' falls back to screenintro.jpg as well.
		If MyLoop = 0 Then
            MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro.jpg"
        ElseIf MyLoop = 1 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro2.jpg"
		ElseIf MyLoop = 2 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro3.jpg"
		ElseIf MyLoop = 3 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro4.jpg"
		ElseIf MyLoop = 4 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro5.jpg"
		ElseIf MyLoop = 5 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro6.jpg"
		ElseIf MyLoop = 6 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro7.jpg"
		ElseIf MyLoop = 7 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro8.jpg"
		ElseIf MyLoop = 8 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro9.jpg"
		ElseIf MyLoop = 9 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro10.jpg"
		ElseIf MyLoop = 10 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro11.jpg"
		ElseIf MyLoop = 11 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro12.jpg"
		ElseIf MyLoop = 12 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro13.jpg"
		ElseIf MyLoop = 13 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro14.jpg"
		ElseIf MyLoop = 14 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro15.jpg"
		ElseIf MyLoop = 15 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro16.jpg"
		ElseIf MyLoop = 16 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro17.jpg"
		ElseIf MyLoop = 17 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro18.jpg"
		ElseIf MyLoop = 18 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro19.jpg"
		ElseIf MyLoop = 19 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro20.jpg"
		ElseIf MyLoop = 20 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro21.jpg"
		ElseIf MyLoop = 21 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro22.jpg"
		ElseIf MyLoop = 22 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro23.jpg"
		ElseIf MyLoop = 23 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro24.jpg"
		ElseIf MyLoop = 24 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro25.jpg"
		ElseIf MyLoop = 25 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro26.jpg"
		ElseIf MyLoop = 26 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro27.jpg"
		ElseIf MyLoop = 27 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro28.jpg"
		ElseIf MyLoop = 28 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro29.jpg"
		ElseIf MyLoop = 29 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro30.jpg"
		ElseIf MyLoop = 30 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro31.jpg"
		ElseIf MyLoop = 31 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro32.jpg"
		ElseIf MyLoop = 32 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro33.jpg"
		ElseIf MyLoop = 33 Then 
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro34.jpg"
		Else
			MyIntroFileFolder = FetchPath & "/NetDrawWorkFiles/screenintro.jpg"
		End If
		
        ' FromFile raises an error if the chosen picture is missing, and nothing here handles it.
        ' The file stays locked for as long as the image is in use.
        picDrawOn.Image = System.Drawing.Bitmap.FromFile(MyIntroFileFolder)
        MyIntroON = True
        LastFilePath = FetchPath
		RecentFilePath = FetchPath
        picDrawOn.Refresh()

        'SET UP STARTING COLORS
        PenColor = Color.Red
		PrevColor = Color.Blue
		HoldColor = PenColor
		HoldPrevious = PrevColor
		' A value of 255 means fully opaque. rr, gg and bb take the red pen's components, which
		' are 255, 0 and 0.
		ColorSoftValue = 255 'initial set to opaque drawon color
		rr = PenColor.R
		gg = PenColor.G
		bb = PenColor.B
		TransparencyMsg = "" & "  Transparency = " & ColorSoftValue
		
		'SET UP THE FIRST WIDTH CHOICE
		PenWidth = 30
		CurrentWidthIndex = 13
		
		'STARTING PLAY MODE
		mnuShapesNoPointers.Checked = True
		mnuShapesLineArrow.Checked = True 'default
		MyOutlined = True 'WITH SOFT EDGE
		mnuShapesSetOutline_Click(sender, e)
		mnuPlayingSetMulti_Click(sender, e)
		mnuShapesNoCopy_Click(sender, e)
		
		'INITIALIZE PICDRAWON WITH UPFRONT COLORS INITIALIZED IN DIALOG BOXES
		picDrawOn.Refresh()
		'SET LATER TO KEEP FROM INTERFERING WITH PICDRAWON
        picCurrent.Image = CType(picDrawOn.Image.Clone(), Bitmap)
		
        picBackground.Image = CType(picDrawOn.Image.Clone(), Bitmap)
		
		'INITIALIZE START COLOR SPECTRUM TO NORMAL
		mnuPaintingColorNormal.Checked = True
		NormalColors = True
		
		Button4.Text = SaveFileName
		MyBlends = True
        MyTwoColor = True 'FOR LOAD FILE
        MyLGMtype = "lgmf"
        PointersZero = True 'reset
        MyArrowPointer = True
		
		F13Changed = True 'EMPTY PASTE DESTINATION

        'SET UP DEFAULT COLOR CONTROLS
		mnuOptionsStandardControls.Checked = False
		StdControls = False
		mnuOptionsColorWheel.Checked = False
		ColorWheelControls = False
		mnuOptionsColorWheelvertical.Checked = False
		mnuOptionsPortraitControls.Checked = False
		PortraitControls = False
        mnuOptionsKidsControls.Checked = False
		KidsControls = False
		FetchPath = System.IO.Directory.GetCurrentDirectory
        ' File number 5 is closed before it is reused for the smoothing file, since opening a
        ' number that is still open raises an error. A missing default file also raises an error
        ' at FileOpen.
        FileOpen(5, SaveCPath & "\NetDrawWorkFiles\DefaultColorControl.txt", OpenMode.Input)
        TempValue = LineInput(5)
		' StrComp returns 0 for an exact match, and 0 converts to False. So the empty Then branch
		' is taken on any mismatch, and the Else branch runs only when the line equals the value.
		' For example, a line of "2" skips this block and enters the colour wheel one, while " 2"
		' matches no block.
		If StrComp(TempValue, "1") Then
        Else
			mnuOptionsStandardControls.Checked = True
			mnuOptionsStandardControls_Click(sender, e)
        End If
        ' Every test compares the same single line, so at most one of these branches fires.
        If StrComp(TempValue, "2") Then
        Else
			mnuOptionsColorWheel.Checked = True
			mnuOptionsColorWheel_Click(sender, e)
        End If
        If StrComp(TempValue, "3") Then
        Else
			mnuOptionsKidsControls.Checked = True
			mnuOptionsKidsControls_Click(sender, e)
        End If
        If StrComp(TempValue, "4") Then
        Else
			mnuOptionsPortraitControls.Checked = True
			mnuOptionsPortraitControls_Click(sender, e)
        End If
        If StrComp(TempValue, "5") Then
        Else
			mnuOptionsColorWheelvertical.Checked = True
			mnuOptionsColorWheelvertical_Click(sender, e)
		End If
		FileClose(5)
		
		'SET UP KIDS CONTROLS LOCKED OR UNLOCKED
		mnuOptionsLockFileMenu.Checked = False
		mnuOptionsUnlockFileMenu.Checked = False
        ' In this file, 1 unlocks the file menu and 2 locks it.
        FileOpen(6, SaveCPath & "\NetDrawWorkFiles\KIDsDefault.txt", OpenMode.Input)
        TempValue = LineInput(6)
		If StrComp(TempValue, "1") Then
        Else
			mnuOptionsUnlockFileMenu.Checked = True
			mnuOptionsUnlockFileMenu_Click(sender, e)
        End If
        If StrComp(TempValue, "2") Then
        Else
			mnuOptionsLockFileMenu.Checked = True
			mnuOptionsLockFileMenu_Click(sender, e)
		End If
		FileClose(6)
		
        'SET UP DEFAULT FILETYPE
        mnuOptiongif.Checked = False
        mnuOptionjpg.Checked = False
        mnuOptionbmp.Checked = False
        ' In this file, 1 selects jpg, 2 gif and 3 bmp.
        FileOpen(7, SaveCPath & "\NetDrawWorkFiles\FileTypeDefault.txt", OpenMode.Input)
        TempValue = LineInput(7)
		If StrComp(TempValue, "1") Then
        Else
			mnuOptionjpg.Checked = True
			mnuOptionjpg_Click(sender, e)
        End If
        If StrComp(TempValue, "2") Then
        Else
            mnuOptiongif.Checked = True
            mnuOptiongif_Click(sender, e)
        End If
        If StrComp(TempValue, "3") Then
        Else
            mnuOptionbmp.Checked = True
            mnuOptionbmp_Click(sender, e)
		End If
		FileClose(7)
		
		'SET UP DEFAULT PEN START,END DRAWING TYPE
		
		mnuDrawingOptionsRound.Checked = False
		mnuDrawingOptionsSquare.Checked = False
		
		F16Changed = False
		
        FetchPath = ""
        ' FetchPath is reused here to hold the pen-end value: 1 selects round and 2 selects
        ' square. Only the handlers are called here; the menus' Checked flags are not set in this
        ' method.
        FileOpen(2, SaveCPath & "\NetDrawWorkFiles\PenEndTypeDefault.txt", OpenMode.Input)
        FetchPath = LineInput(2)
		If StrComp(FetchPath, "1") Then
        Else
			mnuDrawingOptionsRound_Click(sender, e)
        End If
        If StrComp(FetchPath, "2") Then
        Else
			mnuDrawingOptionsSquare_Click(sender, e)
		End If
		FileClose(2)
		
		'SET UP DEFAULT SMOOTHING ON OFF
		
		mnuOptionsSmoothingON.Checked = False
		mnuOptionsSmoothingOFF.Checked = False
        FileOpen(5, SaveCPath & "\NetDrawWorkFiles\SmoothingDefault.txt", OpenMode.Input)
        FetchColorIndex = LineInput(5)
		' The mapping here is reversed from the tooltip and notice files: 1 turns smoothing OFF
		' and 2 turns it ON.
		If StrComp(FetchColorIndex, "1") Then
        Else
			mnuOptionsSmoothingOFF.Checked = True
			mnuOptionsSmoothingOFF_Click(sender, e)
        End If
        If StrComp(FetchColorIndex, "2") Then
        Else
			mnuOptionsSmoothingON.Checked = True
			mnuOptionsSmoothingON_Click(sender, e)
		End If
		FileClose(5)
		
		'SET UP DEFAULT TOOLTIPS YES or NO
		
		mnuOptionsDefaultToolTipsON.Checked = False
		mnuOptionsDefaultToolTipsOFF.Checked = False
        FileOpen(9, SaveCPath & "\NetDrawWorkFiles\ToolTipsDefault.txt", OpenMode.Input)
        FetchColorIndex = LineInput(9)
		If StrComp(FetchColorIndex, "1") Then
        Else
			mnuOptionsDefaultToolTipsON.Checked = True
			mnuOptionsDefaultToolTipsON_Click(sender, e)
        End If
        If StrComp(FetchColorIndex, "2") Then
        Else
			mnuOptionsDefaultToolTipsOFF.Checked = True
			mnuOptionsDefaultToolTipsOFF_Click(sender, e)
		End If
		FileClose(9)
		
		'SET UP DEFAULT SHOWFORMS YES or NO
		
        FileOpen(9, SaveCPath & "\NetDrawWorkFiles\ShowFormsDefault.txt", OpenMode.Input)
        FetchColorIndex = LineInput(9)
		If StrComp(FetchColorIndex, "1") Then
        Else
			mnuOptionsDefaultFormsNo.Checked = True
			mnuOptionsDefaultFormsNo_Click(sender, e)
        End If
        If StrComp(FetchColorIndex, "2") Then
        Else
			mnuOptionsDefaultFormsYes.Checked = True
			mnuOptionsDefaultFormsYes_Click(sender, e)
        End If
		FileClose(9)
		
		'SET DEFAULT AUTOCLICK
		mnuOptionAutoClickOFF.Checked = False
		mnuOptionCurrent.Checked = False
		mnuOptionPrevious.Checked = False
		mnuOptionCurPrev.Checked = False
        FileOpen(10, SaveCPath & "\NetDrawWorkFiles\AutoClickDefault.txt", OpenMode.Input)
        FetchColorIndex = LineInput(10)
		' In this file, 1 turns autoclick off, 2 selects current, 3 previous and 4 both.
		If StrComp(FetchColorIndex, "1") Then
		Else
			mnuOptionAutoClickOFF.Checked = True
			mnuOptionAutoClickOFF_Click(sender, e)
		End If
		If StrComp(FetchColorIndex, "2") Then
		Else
			mnuOptionCurrent.Checked = True
			mnuOptionCurrent_Click(sender, e)
		End If
		If StrComp(FetchColorIndex, "3") Then
		Else
			mnuOptionPrevious.Checked = True
			mnuOptionPrevious_Click(sender, e)
		End If
		If StrComp(FetchColorIndex, "4") Then
		Else
			mnuOptionCurPrev.Checked = True
			mnuOptionCurPrev_Click(sender, e)
		End If
		FileClose(10)
		F15Changed = False
		
		'SET DEFAULT AUTOCLICKNOTICE
		mnuOptionsDefaultNoticeON.Checked = False
		mnuOptionsDefaultNoticeOFF.Checked = False
        FileOpen(11, SaveCPath & "\NetDrawWorkFiles\AutoClickNoticeDefault.txt", OpenMode.Input)
        FetchColorIndex = LineInput(11)
		If StrComp(FetchColorIndex, "1") Then
		Else
			mnuOptionsDefaultNoticeON.Checked = True
			mnuOptionsDefaultNoticeON_Click(sender, e)
		End If
		If StrComp(FetchColorIndex, "2") Then
		Else
			mnuOptionsDefaultNoticeOFF.Checked = True
			mnuOptionsDefaultNoticeOFF_Click(sender, e)
		End If
		FileClose(11)

		'READ THE LICENSE RESPONSE
		FetchPath = System.IO.Directory.GetCurrentDirectory
        ' The first line of Response.txt replaces the window title, shown between dashes, so a
        ' line ABC gives -ABC-. The file-name and width title set earlier is lost.
        FileOpen(1, FetchPath & "\LicenseFile\Response.txt", OpenMode.Input)
        ResponseLine = LineInput(1)
        Response = ResponseLine
        FileClose(1)
        Me.Text = "-" & Response & "-"

        'RECENTFILES READ
        If FirstRecentsLoad Then
            FirstRecentsLoad = False
            If System.IO.File.Exists(RecentFilePath & "\NetDrawWorkFiles\RecentFiles.txt") Then
                FileOpen(2, RecentFilePath & "\NetDrawWorkFiles\RecentFiles.txt", OpenMode.Input)
                RecentLine = ""
                Do While Not EOF(2)
                    RecentCount = RecentCount + 1
                    If RecentCount > 6 Then Exit Do
                    RecentLine = RTrim(LineInput(2))
                    RecentPaths(RecentCount) = RecentLine
                    NumberRecents = NumberRecents + 1
                Loop
                FileClose(2)
            End If
        End If
RecentsDone:
        ' All the change flags end False, whatever the replayed handlers above set them to.
        F13Changed = False
        F14Changed = False
        F15Changed = False
        F16Changed = False
        F17Changed = False
        F18Changed = False

        'START WITH SOFT EDGE DRAWON
        Frame5ON = True
        mnuShapesSetVeryThin.Checked = True
        MyDrawOn = True
        MyDrawOnSoft = True
        ' The LDAB values replace the red pen, width 30 and opacity 255 chosen earlier. Me.Text is
        ' not rebuilt from the new WidthMsg and TransparencyMsg here.
        PenWidth = LDABW
        PenColor = LDABCC
        PrevColor = LDABPC
        ColorSoftValue = LDABT
        CurrentWidthIndex = LDABI
        WidthMsg = "  Width = " & LDABW
        TransparencyMsg = "  Transparency = " & LDABT
        mnuDrawOnSoftEdges.Checked = True
        mnuDrawOnSoftEdges.DefaultItem = True
        LastMenu = 2
        LastFunction = 41

        'SET UP CROP ANGLES
        NextAngle = 6.3F
        ' CropAngle(1) is 6.3 and each later entry adds dtheta, so CropAngle(n) = 6.3 + (n-1) *
        ' dtheta for n from 1 to 120. The CropAngle array must therefore accept index 120.
        For I = 1 To 120
            CropAngle(I) = NextAngle
            NextAngle = NextAngle + dtheta
        Next

End Sub

    ''' <summary>
    ''' Overwrites the undo files Temp1 to Temp10 and TempRes in TempUndo, and the swap files
    ''' Swapit1 to Swapit4 in NetDrawWorkFiles, with the image picDrawOn holds after BlankScreen.
    ''' This replaces whatever earlier sessions left in them. On Error Resume Next skips any failing
    ''' statement, such as a save into a missing folder, and carries on to the next one.
    ''' </summary>
    Private Sub BlankSwapAndUndoAreas(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        BlankScreen()
        Dim SavePath As String = SaveCPath
        Dim SaveImage As System.Drawing.Image = picDrawOn.Image
        Dim SaveName As String

        'BLANK THE UNDO AREAS
        For I = 1 To 10
            TempName = "Temp" & I
            SaveName = SavePath & "/TempUndo/" & TempName & ".bmp"
            SaveImage.Save(SaveName, System.Drawing.Imaging.ImageFormat.Bmp)
        Next
        SaveName = SavePath & "/TempUndo/TempRes.bmp"
        SaveImage.Save(SaveName, System.Drawing.Imaging.ImageFormat.Bmp)

        'BLANK THE SWAP AREAS
        For I = 1 To 4
            TempName = "Swapit" & I
            SaveName = SavePath & "/NetDrawWorkFiles/" & TempName & ".bmp"
            SaveImage.Save(SaveName, System.Drawing.Imaging.ImageFormat.Bmp)
        Next

        ' SavePath switches to the working directory for the licence file. When called from Load,
        ' SaveCPath already equals that directory.
        SavePath = System.IO.Directory.GetCurrentDirectory
        FileOpen(3, SavePath & "\LicenseFile\Response.txt", OpenMode.Input)
        Dim ResponseLine As String = LineInput(3)
        Response = ResponseLine
        FileClose(3)
    End Sub

    ''' <summary>
    ''' Gives PBox a new blank bitmap at its present size and returns a Graphics that draws into
    ''' that bitmap. A box with zero width or height makes the Bitmap constructor throw. If
    ''' PBox.Image is replaced later, this Graphics still draws into the old bitmap.
    ''' </summary>
    Public Function GetGRaphicsObject(ByVal PBox As System.Windows.Forms.PictureBox) As System.Drawing.Graphics
        Dim BoxBitmap As New System.Drawing.Bitmap(PBox.Width, PBox.Height)
        PBox.Image = BoxBitmap
        Return System.Drawing.Graphics.FromImage(BoxBitmap)
    End Function
End Class
