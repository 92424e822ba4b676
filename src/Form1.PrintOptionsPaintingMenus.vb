' Handles the main form's print, help, option and painting-tool menu clicks, mostly by writing
' shared form-level fields that the drawing code reads later. Each print item hands a
' PrintDocument to a preview dialog, and that document's PrintPage handler draws either the canvas
' picture or the CopyHold picture. Each painting-tool handler first calls a shared setup routine
' that runs TurnOff and loads the tool's stored width, colour and transparency, then adds its own
' thickness and spray-loop values, checks its menu item, and records LastMenu and LastFunction.
' Helper windows are created only when their form reference is Nothing, then activated and shown,
' and a matching SeeForm flag is set.
Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
#Region "Windows Code"
	
	''' <summary>
	''' Opens a print preview of PrintDocument1, whose page handler draws the canvas image. The
	''' fuzzy brush and picture menu modes are switched off first so they are not active while the
	''' dialog is up.
	''' </summary>
	Private Sub mnuFilePrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFilePrint.Click
        ShowCursor()
        MyFuzzyBrush = False 'TURNS OFF FUZZY BRUSH
		TheRaces = False 'TURNS OFF PICTURE MENU



        ' A failure to build or show the preview is reported in a message box rather than thrown,
        ' and the menu updates below still run afterwards.
        Try
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MsgBox("Print operation failed" & vbNewLine + ex.Message)
        End Try
		
		' All file-menu checks are cleared before the print item is checked, so that print is the
		' only checked file item.
		AllFileChecksOFF()
		mnuFilePrint.Checked = True
		mnuFilePrint.DefaultItem = True
		
	End Sub
	
	''' <summary>
	''' Previews the held copy through PrintDocument2. CheckForBitMap runs first, and nothing
	''' happens unless BitMaped is True after it, so there is an image to show.
	''' </summary>
	Private Sub mnuEditPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPreview.Click
        ShowCursor()
        CheckForBitMap()

        If BitMaped = True Then
            MyFuzzyBrush = False 'TURNS OFF FUZZY BRUSH
            TheRaces = False 'TURNS OFF PICTURE MENU


            Try
                PrintPreviewDialog2.Document = PrintDocument2
                PrintPreviewDialog2.ShowDialog()
            Catch ex As Exception
                MsgBox("Print operation failed" & vbNewLine + ex.Message)
            End Try
           
        End If
	End Sub
	
	''' <summary>
	''' Centres the canvas image on the page in each direction where it is smaller than the paper,
	''' and otherwise starts it at the edge. For example, paper 850 wide and a picture 450 wide give
	''' iXStart = (850 - 450) / 2 = 200. The Double quotient is converted to Integer under Option
	''' Strict Off, so a .5 result is rounded.
	''' </summary>
	Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
		'Process a page--just draw the image
		Dim iXStart, iYStart As Integer
        Dim IntWidth As Integer = picDrawOn.Width
        Dim IntHeight As Integer = picDrawOn.Height
        Dim PrinterSize As System.Drawing.Printing.PaperSize = PrintDocument1.DefaultPageSettings.PaperSize
        Dim DestRectangle As System.Drawing.Rectangle
        Dim SourceRectangle As System.Drawing.Rectangle

		
		If IntWidth < PrinterSize.Width Then
			iXStart = _
				(PrinterSize.Width - IntWidth) / 2
		Else
			iXStart = 0
		End If
		If IntHeight < PrinterSize.Height Then
			iYStart = (PrinterSize.Height - IntHeight) / 2
		Else
			iYStart = 0
		End If
        ' The image is drawn into this rectangle at the picture's own width and height, offset by
        ' the computed margins.
        DestRectangle = New Rectangle(iXStart, iYStart, IntWidth, IntHeight)
        SourceRectangle = DestRectangle

		
		'Source is whole picture image
		e.Graphics.DrawImage(picDrawOn.Image, SourceRectangle)
	End Sub
	
	''' <summary>
	''' Prints the CopyHold picture at its own size.
	''' </summary>
	Private Sub PrintDocument2_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
		'Process a page--just draw the image
		Dim iXStart, iYStart As Integer
		Dim IntWidth As Integer = CopyHold.Width
		Dim IntHeight As Integer = CopyHold.Height
        Dim PrinterSize As System.Drawing.Printing.PaperSize = PrintDocument2.DefaultPageSettings.PaperSize
        Dim DestRectangle As System.Drawing.Rectangle
        Dim SourceRectangle As System.Drawing.Rectangle


		' Both branches of each test assign 20, so the copy always starts 20 units in from the
		' top-left corner whatever its size.
		If IntWidth < PrinterSize.Width Then
			iXStart = 20
		Else
			iXStart = 20
		End If
		If IntHeight < PrinterSize.Height Then
			iYStart = 20
		Else
			iYStart = 20
		End If
        DestRectangle = New Rectangle(iXStart, iYStart, IntWidth, IntHeight)
        SourceRectangle = DestRectangle


		'Source is whole picture image
		e.Graphics.DrawImage(CopyHold.Image, SourceRectangle)
	End Sub
	
	''' <summary>
	''' Shows the help window. If the intro view is still on, it is turned off and the normal
	''' picture view is restored first.
	''' </summary>
	Private Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
		Dim frm As Form2
		
		
		If MyIntroON = True Then
			MyIntroON = False
			mnuPicViewNormal_Click(eventSender, eventArgs)
		End If
		
		CallTwo = True
		
		' A Form2 is created only when frmHelp is Nothing. frmHelp is used directly afterwards, so
		' it must refer to a form by the time these lines run.
		If frmHelp Is Nothing Then
			frm = New Form2
		End If
		
		
		
		frmHelp.Activate()
		SeeForm2 = True 'SEE IF THE FORM IS OPEN
		frmHelp.Visible = True
		
		' setMenuWhite runs both before and after menuRedraw, so the menu is left in that state
		' once the redraw is done.
		setMenuWhite(eventSender, eventArgs)
		Call menuRedraw()
		setMenuWhite(eventSender, eventArgs)
		
		' Moves the mouse pointer to screen point (10, 50), near the top-left of the screen.
		Dim MoveMouse As New Point(10, 50)
		Cursor.Position = MoveMouse
		
	End Sub
	
	''' <summary>
	''' The lock and unlock items form a pair. Each handler sets KidsLockON and checks itself while
	''' unchecking the other.
	''' </summary>
	Private Sub mnuOptionsLockFileMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsLockFileMenu.Click
		KidsLockON = True
		mnuOptionsLockFileMenu.Checked = True
		mnuOptionsUnlockFileMenu.Checked = False
	End Sub
	
	Private Sub mnuOptionsUnlockFileMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsUnlockFileMenu.Click
		KidsLockON = False
		mnuOptionsUnlockFileMenu.Checked = True
		mnuOptionsLockFileMenu.Checked = False
	End Sub
	
	''' <summary>
	''' Choosing No hides and disables mnuOptionsForm as well as flipping the two flags. The Yes
	''' handler below reverses every one of these settings.
	''' </summary>
	Private Sub mnuOptionsDefaultFormsNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsDefaultFormsNo.Click
		ShowFormsNO = True
		ShowFormsYES = False
		mnuOptionsDefaultFormsNo.Checked = True
		mnuOptionsDefaultFormsYes.Checked = False
		mnuOptionsForm.Enabled = False
		mnuOptionsForm.Visible = False
	End Sub
	
	Private Sub mnuOptionsDefaultFormsYes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsDefaultFormsYes.Click
		ShowFormsNO = False
		ShowFormsYES = True
		mnuOptionsDefaultFormsNo.Checked = False
		mnuOptionsDefaultFormsYes.Checked = True
		mnuOptionsForm.Enabled = True
		mnuOptionsForm.Visible = True
	End Sub
	
	''' <summary>
	''' The three file-type items act as one exclusive choice: each sets its own flag and check,
	''' clears the other two, and stores a SaveOption code (BMP = 1, GIF = 2, JPG = 3).
	''' </summary>
	Private Sub mnuOptiongif_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptiongif.Click
'OPTION VB FILETYPE
		mnuOptiongif.Checked = True
		mnuOptionjpg.Checked = False
		mnuOptionbmp.Checked = False
		JPG = False
		GIF = True
		BMP = False
		SaveOption = 2
	End Sub
	
	Private Sub mnuOptionjpg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionjpg.Click
		mnuOptiongif.Checked = False
		mnuOptionjpg.Checked = True
		mnuOptionbmp.Checked = False
		JPG = True
		GIF = False
		BMP = False
		SaveOption = 3
	End Sub
	
	Private Sub mnuOptionbmp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionbmp.Click
		mnuOptiongif.Checked = False
		mnuOptionjpg.Checked = False
		mnuOptionbmp.Checked = True
		JPG = False
		GIF = False
		BMP = True
		SaveOption = 1
	End Sub
	
	''' <summary>
	''' Selects the one-colour brush at small width. The four size handlers differ only in their
	''' size flag, message, PaintThickness (2, 3, 4 or 5) and LastFunction (1 to 4).
	''' </summary>
	Private Sub mnuPaintBrushSmall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintBrushSmall.Click
		
		Common1ColorPaintBrush()
		
		SmallPB = True
		WidthMsg = "  Width = Small Brush"
		PaintThickness = 2
		SprayLoops = 15
		mnuPaintBrushSmall.Checked = True
		mnuPaintBrushSmall.DefaultItem = True
		
		' LastMenu 3 with LastFunction 1 records which painting tool was picked last.
		LastMenu = 3
		LastFunction = 1
		
	End Sub
	
	''' <summary>
	''' Shared setup for the one-colour brush. It loads the stored LPB1 colour, previous colour and
	''' transparency, and resets CurrentWidthIndex to 0.
	''' </summary>
	Private Sub Common1ColorPaintBrush()
		' TurnOff is called before any of the tool flags are set, so the assignments that follow
		' are made after it.
		TurnOff()
		MyPaintBrush = True
		MyPaintBrush1 = True
		
		Pxx = xx
		CurrentWidthIndex = 0
		PenColor = LPB1CC
		PrevColor = LPB1PC
		ColorSoftValue = LPB1T
		' TransparencyMsg holds the transparency as text. For example, LPB1T = 128 gives "
		' Transparency = 128".
		TransparencyMsg = "  Transparency = " & CStr(LPB1T)
		mnuPaintBrush1.DefaultItem = True
		mnuPaintPBfunctions.DefaultItem = True
		
	End Sub
	
	Private Sub mnuPaintBrushMedium_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintBrushMedium.Click
		
		Common1ColorPaintBrush()
		
		MediumPB = True
		WidthMsg = "  Width = Medium Brush"
		PaintThickness = 3
		SprayLoops = 15
		mnuPaintBrushMedium.Checked = True
		mnuPaintBrushMedium.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 2
		
	End Sub
	
	Private Sub mnuPaintBrushLarge_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintBrushLarge.Click
		
		Common1ColorPaintBrush()
		LargePB = True
		WidthMsg = "  Width = Large Brush"
		PaintThickness = 4
		SprayLoops = 15
		mnuPaintBrushLarge.Checked = True
		mnuPaintBrushLarge.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 3
		
	End Sub
	
	''' <summary>
	''' The larger size sets both LargePB and LargerPB, with the Large width message and
	''' PaintThickness 5.
	''' </summary>
	Private Sub mnuPaintBrushLarger_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintBrushLarger.Click
		
		Common1ColorPaintBrush()
		LargePB = True
		LargerPB = True
		WidthMsg = "  Width = Large Brush"
		PaintThickness = 5
		SprayLoops = 15
		mnuPaintBrushLarger.Checked = True
		mnuPaintBrushLarger.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 4
		
	End Sub
	''' <summary>
	''' Two-colour brush sizes mirror the one-colour ones, with the same thicknesses, but use
	''' LastFunction 5 to 8 and the LPB2 settings.
	''' </summary>
	Private Sub mnuPaintBrush2Small_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintBrush2Small.Click
		
		Common2ColorPaintBrush()
		mnuPaintBrush2Small.Checked = True
		SmallPB = True
		WidthMsg = "  Width = Small Brush"
		PaintThickness = 2
		SprayLoops = 15
		mnuPaintBrush2Small.Checked = True
		mnuPaintBrush2Small.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 5
		
	End Sub
	''' <summary>
	''' Same as the one-colour setup but with MyPaintBrush2 and the LPB2 colour, previous colour and
	''' transparency.
	''' </summary>
	Private Sub Common2ColorPaintBrush()
		
		TurnOff()
		
		MyPaintBrush = True
		MyPaintBrush2 = True
		Pxx = xx
		PenColor = LPB2CC
		PrevColor = LPB2PC
		
		ColorSoftValue = LPB2T
		TransparencyMsg = "  Transparency = " & CStr(LPB2T)
		
		CurrentWidthIndex = 0
		
		mnuPaintBrush2.DefaultItem = True
		mnuPaintPBfunctions.DefaultItem = True
		
	End Sub
	
	Private Sub mnuPaintBrush2Medium_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintBrush2Medium.Click
		
		Common2ColorPaintBrush()
		MediumPB = True
		WidthMsg = "  Width = Medium Brush"
		PaintThickness = 3
		SprayLoops = 15
		mnuPaintBrush2Medium.Checked = True
		mnuPaintBrush2Medium.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 6
		
		
	End Sub
	Private Sub mnuPaintBrush2Large_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintBrush2Large.Click
		
		
		Common2ColorPaintBrush()
		LargePB = True
		WidthMsg = "  Width = Large Brush"
		PaintThickness = 4
		SprayLoops = 15
		mnuPaintBrush2Large.Checked = True
		mnuPaintBrush2Large.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 7
		
		
		
	End Sub
	
	Private Sub mnuPaintBrush2Larger_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintBrush2Larger.Click
		
		
		Common2ColorPaintBrush()
		LargePB = True
		LargerPB = True
		WidthMsg = "  Width = Large Brush"
		PaintThickness = 5
		SprayLoops = 15
		mnuPaintBrush2Larger.Checked = True
		mnuPaintBrush2Larger.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 8
		
	End Sub
	
	''' <summary>
	''' Shared setup for the painting-objects tool, which opens the texture window (Form9).
	''' </summary>
	Private Sub CommonPaintingObjects(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim frm As Form9
		If MyIntroON = True Then
			MyIntroON = False
			mnuPicViewNormal_Click(eventSender, eventArgs)
		End If
		
		' The width is reset to index 18 and pen width 60 only when the item is not already
		' checked, so choosing it again keeps the width the user picked.
		If Not mnuPaintingObjects.Checked = True Then
			CurrentWidthIndex = 18
			PenWidth = 60
			WidthMsg = "  Width = 60"
		End If

        ' Unlike the patterns setup below, TurnOff here runs every time, even when the item is
        ' already checked.
        TurnOff()

        MyTexture = True

        If frmTexture Is Nothing Then
            frm = New Form9
        End If

        frmTexture.Activate()
        ' SeeForm9 and SeeForm8 are set in opposite ways here and in the patterns setup, so at
        ' most one of the texture and hatch windows is flagged as open.
        SeeForm9 = True 'SEE IF THE FORM IS OPEN
        SeeForm8 = False
        frmTexture.Visible = True

        FirstPaintObject = True
	End Sub
	
	''' <summary>
	''' Shared setup runs first, then the item is checked and LastFunction 35 is recorded.
	''' </summary>
	Private Sub mnuPaintingObjects_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingObjects.Click
		
		CommonPaintingObjects(eventSender, eventArgs)
		
		mnuPaintingObjects.Checked = True
		mnuPaintingObjects.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 35
		
		
	End Sub
	
	''' <summary>
	''' Same sequence as the objects item, but for the hatch patterns window, with LastFunction 34.
	''' </summary>
	Private Sub mnuPaintingPatterns_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingPatterns.Click
		
		
		CommonPaintingPatterns(eventSender, eventArgs)
		
		mnuPaintingPatterns.Checked = True
		mnuPaintingPatterns.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 34
		
	End Sub
	
	Private Sub CommonPaintingPatterns(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim frm As Form8
		If MyIntroON = True Then
			MyIntroON = False
			mnuPicViewNormal_Click(eventSender, eventArgs)
		End If
		
		' TurnOff and the width reset to 60 happen only when patterns was not already checked, so
		' reselecting it leaves the current tool state alone.
		If Not mnuPaintingPatterns.Checked = True Then
			
			TurnOff()
			CurrentWidthIndex = 18
			PenWidth = 60
			WidthMsg = "  Width = 60"
			
		End If
		
		MyHatch = True
		
		If frmHatch Is Nothing Then
			frm = New Form8
		End If
		
		frmHatch.Activate()
		SeeForm8 = True 'SEE IF THE FORM IS OPEN
		SeeForm9 = False
		frmHatch.Visible = True
		
		
	End Sub
	
	''' <summary>
	''' Selects the soft-square brush using the stored LPB3 width, index and colours, with
	''' ColorSoftValue fixed at 255 and a variable-colour message.
	''' </summary>
	Private Sub mnuPaintingSoftSquare_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSoftSquare.Click
		TurnOff()
		MySoftColorBrush = True
		Pxx = xx
		i = 100
		' flip is also read by the two resize handlers below, where True skips their save prompt.
		flip = True
		mnuPaintingSoftSquare.Checked = True
		WidthMsg = "  Width = " & CStr(LPB3W)
		PenWidth = LPB3W
		PenColor = LPB3CC
		PrevColor = LPB3PC
		ColorSoftValue = 255
		
		LastMenu = 3
		LastFunction = 9
		F271 = True
		CurrentWidthIndex = LPB3I
		WidthMsg = "  Width = " & CStr(LPB3W)
		TransparencyMsg = "  Color = Variable"
		
		
		mnuPaintSomeEffects.DefaultItem = True
		mnuPaintingSoftSquare.DefaultItem = True
		mnuPaintPBfunctions.DefaultItem = True
		
	End Sub
	
	''' <summary>
	''' One-colour fine spray: shared spray setup, then pixel spraying.
	''' </summary>
	Private Sub mnuPaintingSprayFine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSprayFine.Click
		
		CommonSpray1ColorPainting()
		MySprayPixels = True
		mnuPaintingSprayFine.Checked = True
		mnuPaintingSprayFine.DefaultItem = True
		
		' The second assignment overwrites the first, so after this handler runs LastFunction is
		' 24. The thin, regular, thick and pen-width handlers below likewise end with 25 to 28.
		LastMenu = 3
		LastFunction = 17
		
		LastMenu = 3
		LastFunction = 24
		
	End Sub
	
	''' <summary>
	''' Shared setup for the one-colour spray. It loads the LSP width index, width, colours and
	''' transparency and builds the width and transparency messages.
	''' </summary>
	Private Sub CommonSpray1ColorPainting()
		TurnOff()
		
		mnuPaintSprayFunctions.DefaultItem = True
		mnuPaintingSprayPaint.DefaultItem = True
		
		MySpray1Painter = True
		CurrentWidthIndex = LSPI
		PenWidth = LSPW
		
		PenColor = LSPCC
		PrevColor = LSPPC
		ColorSoftValue = LSPT
		TransparencyMsg = "  Transparency = " & CStr(LSPT)
		
		WidthMsg = "  Width = " & CStr(LSPW)
		
	End Sub
	
	''' <summary>
	''' Thin, regular and thick spray set PaintThickness to 2, 3 and 4, each with 15 spray loops.
	''' </summary>
	Private Sub mnuPaintingSprayThin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSprayThin.Click
		
		
		CommonSpray1ColorPainting()
		MySpray = True
		PaintThickness = 2
		SprayLoops = 15
		mnuPaintingSprayThin.Checked = True
		mnuPaintingSprayThin.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 18
		
		LastMenu = 3
		LastFunction = 25
	End Sub
	
	Private Sub mnuPaintingSprayRegular_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSprayRegular.Click
		
		
		CommonSpray1ColorPainting()
		MySpray = True
		PaintThickness = 3
		SprayLoops = 15
		mnuPaintingSprayRegular.Checked = True
		mnuPaintingSprayRegular.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 19
		
		LastMenu = 3
		LastFunction = 26
		
		
	End Sub
	
	Private Sub mnuPaintingSprayThick_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSprayThick.Click
		
		
		CommonSpray1ColorPainting()
		MySpray = True
		PaintThickness = 4
		SprayLoops = 15
		mnuPaintingSprayThick.Checked = True
		mnuPaintingSprayThick.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 20
		
		LastMenu = 3
		LastFunction = 27
		
		
	End Sub
	
	''' <summary>
	''' The spray thickness follows the current PenWidth, which the shared setup has just set to
	''' LSPW, and PenThick is set to mark this mode.
	''' </summary>
	Private Sub mnuPaintingSprayPenWidth_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSprayPenWidth.Click
		
		
		CommonSpray1ColorPainting()
		MySpray = True
		PaintThickness = PenWidth
		PenThick = True
		SprayLoops = 15
		mnuPaintingSprayPenWidth.Checked = True
		mnuPaintingSprayPenWidth.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 21
		
		LastMenu = 3
		LastFunction = 28
		
	End Sub
	
	''' <summary>
	''' The two-colour spray handlers use the same sizes as the one-colour ones. They also set
	''' MySpray2 and one of the F27 flags, and record LastFunction 24 to 28.
	''' </summary>
	Private Sub mnuPaintingSpray2Fine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSpray2Fine.Click
		
		
		
		
		CommonSpray2ColorPainting()
		MySprayPixels = True
		mnuPaintingSpray2Fine.Checked = True
		mnuPaintingSpray2Fine.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 24
		F271 = True
		
	End Sub
	
	Private Sub mnuPaintingSpray2Thin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSpray2Thin.Click
		
		
		
		CommonSpray2ColorPainting()
		MySpray = True
		MySpray2 = True
		PaintThickness = 2
		SprayLoops = 15
		mnuPaintingSpray2Thin.Checked = True
		mnuPaintingSpray2Thin.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 25
		F272 = True
	End Sub
	
	''' <summary>
	''' Same stored LSP settings as the one-colour spray, with MySpray2 and MySpray2Painter set. The
	''' canvas is refreshed after the settings change.
	''' </summary>
	Private Sub CommonSpray2ColorPainting()
		TurnOff()
		
		mnuPaintSprayFunctions.DefaultItem = True
		mnuPaintSpray2Color.DefaultItem = True
		
		MySpray2 = True
		MySpray2Painter = True
		CurrentWidthIndex = LSPI
		PenWidth = LSPW
		PenColor = LSPCC
		PrevColor = LSPPC
		ColorSoftValue = LSPT
		TransparencyMsg = "  Transparency = " & CStr(LSPT)
		WidthMsg = "  Width = " & CStr(LSPW)
		
		
		picDrawOn.Refresh()
	End Sub
	
	Private Sub mnuPaintingSpray2Regular_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSpray2Regular.Click
		
		
		CommonSpray2ColorPainting()
		MySpray = True
		MySpray2 = True
		F27Spray = True
		PaintThickness = 3
		SprayLoops = 15
		mnuPaintingSpray2Regular.Checked = True
		mnuPaintingSpray2Regular.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 26
		F273 = True
		
	End Sub
	
	Private Sub mnuPaintingSpray2Thick_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSpray2Thick.Click
		
		
		
		CommonSpray2ColorPainting()
		MySpray = True
		MySpray2 = True
		PaintThickness = 4
		SprayLoops = 15
		mnuPaintingSpray2Thick.Checked = True
		mnuPaintingSpray2Thick.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 27
		F274 = True
		
	End Sub
	
	''' <summary>
	''' As in the one-colour version, the spray thickness is taken from PenWidth, which is LSPW at
	''' this point.
	''' </summary>
	Private Sub mnuPaintingSpray2PenWidth_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSpray2PenWidth.Click
		
		
		CommonSpray2ColorPainting()
		MySpray = True
		MySpray2 = True
		PenThick = True
		PaintThickness = PenWidth
		SprayLoops = 15
		mnuPaintingSpray2PenWidth.Checked = True
		mnuPaintingSpray2PenWidth.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 28
		F275 = True
		
	End Sub
	
	''' <summary>
	''' Multicolour spray. Its setup sets no PenColor or PrevColor, only the LSPM width and
	''' transparency.
	''' </summary>
	Private Sub mnuPaintingSprayColorsFine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSprayColorsFine.Click
		
		
		CommonSprayColorsPainting()
		MySprayPixels = True
		mnuPaintingSprayColorsFine.Checked = True
		mnuPaintingSprayColorsFine.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 29
		
	End Sub
	
	''' <summary>
	''' Shared multicolour setup. It reads the LSPM width index, width and transparency and makes
	''' them current.
	''' </summary>
	Private Sub CommonSprayColorsPainting()
		TurnOff()
		MyMultiColorSpray = True

		CurrentWidthIndex = LSPMI
		PenWidth = LSPMW
		ColorSoftValue = LSPMT
		TransparencyMsg = "  Transparency = " & CStr(LSPMT)
		WidthMsg = "  Width = " & CStr(LSPMW)
		
		mnuPaintSprayFunctions.DefaultItem = True
		mnuPaintingSprayColors.DefaultItem = True
		
	End Sub
	
	''' <summary>
	''' Multicolour sizes use 10 spray loops and thicknesses 3, 5 and 8, recorded as LastFunction 30
	''' to 32.
	''' </summary>
	Private Sub mnuPaintingSprayColorsThin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSprayColorsThin.Click
		
		
		CommonSprayColorsPainting()
		PaintThickness = 3
		SprayLoops = 10
		mnuPaintingSprayColorsThin.Checked = True
		mnuPaintingSprayColorsThin.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 30
		
	End Sub
	
	Private Sub mnuPaintingSprayColorsRegular_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSprayColorsRegular.Click
		
		
		CommonSprayColorsPainting()
		PaintThickness = 5
		SprayLoops = 10
		mnuPaintingSprayColorsRegular.Checked = True
		mnuPaintingSprayColorsRegular.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 31
		
	End Sub
	
	Private Sub mnuPaintingSprayColorsThick_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSprayColorsThick.Click
		
		
		CommonSprayColorsPainting()
		PaintThickness = 8
		SprayLoops = 10
		mnuPaintingSprayColorsThick.Checked = True
		mnuPaintingSprayColorsThick.DefaultItem = True
		
		LastMenu = 3
		LastFunction = 32
		
	End Sub
	
	''' <summary>
	''' Shared textured-spray setup, loading the LSPT width, colours and transparency.
	''' </summary>
	Private Sub CommonSprayTexturedPainting()
		TurnOff()
		MyTexturedSpray = True
		
		CurrentWidthIndex = LSPTI
		PenWidth = LSPTW
		
		PenColor = LSPTCC
		PrevColor = LSPTPC
		ColorSoftValue = LSPTT
		TransparencyMsg = "  Transparency = " & CStr(LSPTT)
		
		WidthMsg = "  Width = " & CStr(LSPTW)
		
		
		mnuPaintingSprayTextured.DefaultItem = True
		
	End Sub
	
	''' <summary>
	''' Textured spray sizes use thicknesses 4, 8 and 16 with 10 loops, recorded as LastFunction 39
	''' to 41.
	''' </summary>
	Private Sub mnuPaintingSprayTexturedSmall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSprayTexturedSmall.Click

        Call CommonSprayTexturedPainting()
        PaintThickness = 4
        SprayLoops = 10
        mnuPaintingSprayTexturedSmall.Checked = True
        mnuPaintingSprayTexturedSmall.DefaultItem = True

        LastMenu = 3
        LastFunction = 39

    End Sub

    Private Sub mnuPaintingSprayTexturedMedium_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSprayTexturedMedium.Click

        Call CommonSprayTexturedPainting()
        PaintThickness = 8
        SprayLoops = 10
        mnuPaintingSprayTexturedMedium.Checked = True
        mnuPaintingSprayTexturedMedium.DefaultItem = True

        LastMenu = 3
        LastFunction = 40

    End Sub

    Private Sub mnuPaintingSprayTexturedLarge_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSprayTexturedLarge.Click

        Call CommonSprayTexturedPainting()
        PaintThickness = 16
        SprayLoops = 10
        mnuPaintingSprayTexturedLarge.Checked = True
        mnuPaintingSprayTexturedLarge.DefaultItem = True

        LastMenu = 3
        LastFunction = 41

    End Sub


    ''' <summary>
    ''' Same as the textured setup but also sets MySpray2, and makes the two-colour textured item
    ''' the menu default. It shares the same LSPT stored values.
    ''' </summary>
    Private Sub CommonSprayTextured2Painting()
        TurnOff()
        MyTexturedSpray = True
        MySpray2 = True

        CurrentWidthIndex = LSPTI
        PenWidth = LSPTW

        PenColor = LSPTCC
        PrevColor = LSPTPC
        ColorSoftValue = LSPTT
        TransparencyMsg = "  Transparency = " & CStr(LSPTT)

        WidthMsg = "  Width = " & CStr(LSPTW)


        mnuPaintingSpray2Textured.DefaultItem = True

    End Sub

    ''' <summary>
    ''' Two-colour textured sizes reuse 4, 8 and 16, recorded as LastFunction 42 to 44.
    ''' </summary>
    Private Sub mnuPaintingSprayTextured2Small_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSprayTextured2Small.Click


        Call CommonSprayTextured2Painting()
        PaintThickness = 4
        SprayLoops = 10
        mnuPaintingSprayTextured2Small.Checked = True
        mnuPaintingSprayTextured2Small.DefaultItem = True

        LastMenu = 3
        LastFunction = 42

    End Sub

    Private Sub mnuPaintingSprayTextured2Medium_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSprayTextured2Medium.Click


        Call CommonSprayTextured2Painting()
        PaintThickness = 8
        SprayLoops = 10
        mnuPaintingSprayTextured2Medium.Checked = True
        mnuPaintingSprayTextured2Medium.DefaultItem = True

        LastMenu = 3
        LastFunction = 43

    End Sub

    Private Sub mnuPaintingSprayTextured2Large_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaintingSprayTextured2Large.Click


        Call CommonSprayTextured2Painting()
        PaintThickness = 16
        SprayLoops = 10
        mnuPaintingSprayTextured2Large.Checked = True
        mnuPaintingSprayTextured2Large.DefaultItem = True

        LastMenu = 3
        LastFunction = 44

    End Sub

    ''' <summary>
    ''' Opens the picture-size window (Form11). An unsaved image is offered a save first, because
    ''' the image size will be altered.
    ''' </summary>
    Private Sub mnuChangePicSize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuChangePicSize.Click
		Dim frm As Form11


        Call setMenuWhiteTrue()

		' The prompt appears only when the image is unsaved and flip is False. Yes runs Save As
		' and then carries on, No carries on without saving, and Cancel leaves before any menu or
		' window change.
		If IsSaved = False And flip = False Then
			' Places the pointer relative to the original screen centre. For example, a 1024 x 768
			' original gives the point (442, 464).
			Dim MoveMouse As New Point((XResOriginal / 2) - 70, (YResOriginal / 2) + 80)
			Cursor.Position = MoveMouse 'MOUSE ARROW GOES TO AREA OF FILE SELECTION
			Call ShowCursor()
			Dim Ans23 As Microsoft.VisualBasic.MsgBoxResult
			Ans23 = MsgBox("Do you want to SAVE this screen before changing?", MsgBoxStyle.YesNoCancel, "  IMAGE SIZE WILL BE ALTERED")
            If Ans23 = MsgBoxResult.Yes Then
                mnuFileSaveAs_Click(eventSender, eventArgs)
            End If

            If Ans23 = MsgBoxResult.Cancel Then
                Exit Sub
            End If
		End If
		
		mnuChangePicSize.Checked = True
		
		
		
		If MyIntroON = True Then
			MyIntroON = False
			mnuPicViewNormal_Click(eventSender, eventArgs)
			
		End If
		
		
		' The current screen size is stored before the size window opens, so the earlier values
		' are still available after it changes them.
		SaveScreenWidth = MyScreenWidth
		SaveScreenHeight = MyScreenHeight
		If frmPicSize Is Nothing Then
			frm = New Form11
		End If
		
		frmPicSize.Activate()
		SeeForm11 = True 'SEE IF THE FORM IS OPEN
		frmPicSize.Visible = True
		
		' The menus are disabled while the size window is open, except the picture-view menu,
		' which is re-enabled straight after.
		Call MenuDissable()
		
		mnuPicView.Enabled = True
		frmPicSize.Location = New Point(50, 50)
		
		Dim MoveMouse2 As New Point(10, 50)
		Cursor.Position = MoveMouse2
		
	End Sub
	
	''' <summary>
	''' Opens the screen-size window (Form3) after the same save prompt as the picture-size item.
	''' CallThree marks that the call came from the menu.
	''' </summary>
	Private Sub mnuPicViewSetSize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPicViewSetSize.Click
        Dim frm As Form3
		
		
        Call setMenuWhiteTrue()

		If IsSaved = False And flip = False Then
			Dim MoveMouse As New Point((XResOriginal / 2) - 70, (YResOriginal / 2) + 80)
			Cursor.Position = MoveMouse 'MOUSE ARROW GOES TO AREA OF FILE SELECTION
			Call ShowCursor()
			Dim Ans23 As Microsoft.VisualBasic.MsgBoxResult
			Ans23 = MsgBox("Do you want to SAVE this screen before changing?", MsgBoxStyle.YesNoCancel, "  IMAGE SIZE WILL BE ALTERED")
            If Ans23 = MsgBoxResult.Yes Then
                mnuFileSaveAs_Click(eventSender, eventArgs)
            End If

            If Ans23 = MsgBoxResult.Cancel Then
                Exit Sub
            End If
		End If
		
		CallThree = True 'CALLED FROM MENU
        If frmScreen Is Nothing Then
            frm = New Form3
        End If
		
		frmScreen.Activate()
		frmScreen.Visible = True
		SeeForm3 = True 'SEE IF THE FORM IS OPEN
		
	End Sub
#End Region 
End Class
