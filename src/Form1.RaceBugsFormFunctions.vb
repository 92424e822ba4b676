' Draws an animated beetle at the shared position xx, yy and ranks six racers by where they
' crossed fixed rows, showing the leader's name and lane colour in labLeader. It also holds small
' handlers: pen end style, reopening the last saved file, picking a colour on a still click,
' clearing the canvas, rescaling the picture, and running work that flag fields (Form7…, Form11…)
' ask for. All of them share the form's fields, chiefly xx, yy, PrevXX, PrevYY, PenColor, the pen
' P and the graphics G. RaceBugs depends on earlier calls: it compares xx, yy with PrevXX, PrevYY
' to orient the beetle, then stores yy as PrevYY for the next call.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
#Region "Declarations"
#End Region
	Private Sub RaceBugs(ByVal sender As Object, ByVal e As System.EventArgs)
		On Error Resume Next
		' Scales to an 800x600 layout; for example XRes 1024 gives Xratio 1.28, so the cursor X
		' below is 300 * 1.28 = 384.
		Xratio = XRes / 800
		Yratio = YRes / 600
		Dim Thickness As Integer
		Dim K As Integer
		Dim MyBrush As System.Drawing.SolidBrush
		Dim MyBrush2 As System.Drawing.SolidBrush
		Dim MyBrush3 As System.Drawing.SolidBrush
		Dim RadiusX As Integer
		Dim Xpos As Integer
		Dim Ypos As Integer
		Dim PointPosX As Integer
		Dim PointPosY As Integer
		Dim PointPos1X As Integer
		Dim PointPos1Y As Integer
		Dim PointPos2X As Integer
		Dim PointPos2Y As Integer
		Dim Offset As Integer
		Dim NewPoint1 As Point
		NewPoint1.X = 300 * Xratio
		NewPoint1.Y = 55
		Me.Cursor.Position = NewPoint1
		labLeader.Visible = True
		' The size is chosen from the screen width; a width of 650 passes the 800 and 700 tests
		' but not 600, so PenWidth ends at 7. It is set back to 5 at the end of the call.
		PenWidth = 10
		If MyScreenWidth < 800 Then PenWidth = 8
		If MyScreenWidth < 700 Then PenWidth = 7
		If MyScreenWidth < 600 Then PenWidth = 5
		If MyScreenWidth < 500 Then PenWidth = 4
		Randomize()
		
		' Rnd returns a value in [0, 1), so X offsets fall in 0..PenWidth and Y offsets in
		' 0..2*PenWidth; storing them in Integers rounds them, e.g. 0.47 * 10 gives 5.
		xmod = Rnd() * PenWidth
		ymod = Rnd() * 2 * PenWidth
		xmod2 = Rnd() * PenWidth
		ymod2 = Rnd() * 2 * PenWidth
		
		
		PointPosX = Rnd() * PenWidth
		PointPosY = Rnd() * 2 * PenWidth
		PointPos1X = Rnd() * PenWidth
		PointPos1Y = Rnd() * 2 * PenWidth
		PointPos2X = Rnd() * PenWidth
		PointPos2Y = Rnd() * 2 * PenWidth
		
		RadiusX = PenWidth
		' rmod changes only when PenWidth is above 5; otherwise it keeps its last value.
		If PenWidth > 5 Then rmod = Int(PenWidth * Rnd + 5)
		
		MyBrush = New System.Drawing.SolidBrush(PenColor)
		
		' Integer conversion rounds half to even, so PenWidth 7 gives Xpos 4 and PenWidth 5 gives
		' 2.
		Xpos = PenWidth / 2
		Ypos = PenWidth / 2
		Thickness = 4 * PaintThickness
		
		' Eye offsets come from the direction of movement since the last call; when the menu item
		' is unchecked, the offsets from earlier calls stay in use.
		If mnuThingsBeetle.Checked Then
			If xx > PrevXX Then
				EyeXdiff = -20
				EyeX2diff = -10
			End If
			If xx = PrevXX Then
				EyeXdiff = 0
				EyeX2diff = 0
			End If
			If xx < PrevXX Then
				EyeXdiff = 10
				EyeX2diff = 0
			End If
			
			If yy > PrevYY Then
				EyeYdiff = -20
				EyeY2diff = -10
			End If
			If yy = PrevYY Then
				EyeYdiff = 0
				EyeY2diff = 0
			End If
			If yy < PrevYY Then
				EyeYdiff = 5
				EyeY2diff = 0
			End If
		End If
		' ScreenG paints straight onto the control's surface, so anything it draws is wiped the
		' next time picDrawOn repaints.
		Dim ScreenG As Graphics = Me.picDrawOn.CreateGraphics
		ScreenG.FillEllipse(MyBrush, xx + Xpos + EyeXdiff, yy - Ypos + EyeYdiff, Thickness, Thickness)
		ScreenG.FillEllipse(MyBrush, xx + Xpos + EyeX2diff, yy - 3 * Ypos + EyeY2diff, Thickness, Thickness)
		MyBrush2 = New System.Drawing.SolidBrush(Color.Yellow)
		Thickness = 2 * PaintThickness
		' When the beetle moves down, the yellow pupils are drawn 5 pixels lower inside the eyes.
		If yy > PrevYY Then K = 5 Else K = 0
		ScreenG.FillEllipse(MyBrush2, xx + Xpos + EyeXdiff, yy - Ypos + EyeYdiff + K, Thickness, Thickness)
		ScreenG.FillEllipse(MyBrush2, xx + Xpos + EyeX2diff, yy - 3 * Ypos + EyeY2diff + K, Thickness, Thickness)
		
		MyBrush3 = New System.Drawing.SolidBrush(PenColor)
		ScreenG.FillEllipse(MyBrush3, xx + xmod, yy - ymod, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx - xmod, yy - ymod, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx - xmod2, yy - ymod2, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx + xmod2, yy - ymod2, PaintThickness, PaintThickness)
		
		ScreenG.FillEllipse(MyBrush3, xx - PointPosX, yy - PointPosY, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx + PointPosX, yy - PointPosY, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx - PointPos1X, yy - PointPos1Y, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx + PointPos1X, yy - PointPos1Y, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx - PointPos2X, yy - PointPos2Y, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx + PointPos2X, yy - PointPos2Y, PaintThickness, PaintThickness)
		' The repaint erases everything ScreenG drew above; the same ellipses drawn again below
		' are what stay on screen until the next repaint.
		picDrawOn.Refresh()
		ScreenG.FillEllipse(MyBrush3, xx + xmod, yy - ymod, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx - xmod, yy - ymod, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx - xmod2, yy - ymod2, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx + xmod2, yy - ymod2, PaintThickness, PaintThickness)
		
		ScreenG.FillEllipse(MyBrush3, xx - PointPosX, yy - PointPosY, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx + PointPosX, yy - PointPosY, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx - PointPos1X, yy - PointPos1Y, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx + PointPos1X, yy - PointPos1Y, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx - PointPos2X, yy - PointPos2Y, PaintThickness, PaintThickness)
		ScreenG.FillEllipse(MyBrush3, xx + PointPos2X, yy - PointPos2Y, PaintThickness, PaintThickness)
		
		Thickness = 4 * PaintThickness
		ScreenG.FillEllipse(MyBrush, xx + Xpos + EyeXdiff, yy - Ypos + EyeYdiff, Thickness, Thickness)
		ScreenG.FillEllipse(MyBrush, xx + Xpos + EyeX2diff, yy - 3 * Ypos + EyeY2diff, Thickness, Thickness)
		Thickness = 2 * PaintThickness
		ScreenG.FillEllipse(MyBrush2, xx + Xpos + EyeXdiff, yy - Ypos + EyeYdiff + K, Thickness, Thickness)
		ScreenG.FillEllipse(MyBrush2, xx + Xpos + EyeX2diff, yy - 3 * Ypos + EyeY2diff + K, Thickness, Thickness)
		' The brushes are released here; the leg loop below draws only with the shared pen P.
		MyBrush2.Dispose()
		MyBrush.Dispose()
		MyBrush3.Dispose()
		
		' Offset moves the lower pair of legs up by twice the pen width; the loop draws four sets
		' of random legs.
		Offset = 2 * PenWidth
		For I = 1 To 4
			
			Randomize()
			Xpos1 = Rnd() * PenWidth
			Ypos1 = Rnd() * PenWidth + 5
			Xpos2 = Rnd() * PenWidth / 4
			Ypos2 = Rnd() * PenWidth / 4
			
			P.Color = PrevColor
			P.Width = 1
			P.Color = Color.Red
			' The antennae point left when the beetle moved left since the last call, and right
			' otherwise.
			If PrevXX > xx Then
				ScreenG.DrawLine(P, xx + Xpos, yy - Ypos, xx - 10 * Xpos2, yy + 7 * Ypos2)
				ScreenG.DrawLine(P, xx + Xpos, yy - 2 * Ypos, xx - 10 * Xpos2, yy - 7 * Ypos2 - Offset)
			Else
				ScreenG.DrawLine(P, xx + Xpos, yy - Ypos, xx + 10 * Xpos2, yy + 7 * Ypos2)
				ScreenG.DrawLine(P, xx + Xpos, yy - 2 * Ypos, xx + 10 * Xpos2, yy - 7 * Ypos2 - Offset)
			End If
			ScreenG.DrawLine(P, xx - Xpos1, yy - Ypos1, xx - Xpos2, yy - Ypos2)
			ScreenG.DrawLine(P, xx + Xpos1, yy - Ypos1, xx + Xpos2, yy - Ypos2)
			ScreenG.DrawLine(P, xx - Xpos1, yy + Ypos1 - Offset, xx - Xpos2, yy + Ypos2 - Offset)
			ScreenG.DrawLine(P, xx + Xpos1, yy + Ypos1 - Offset, xx + Xpos2, yy + Ypos2 - Offset)
			
			' The red lines drawn by ScreenG vanish on the next repaint, but these PenColor lines
			' go through the shared G, the same object BlankScreen clears.
			P.Color = PenColor
			G.DrawLine(P, xx - Xpos1, yy - Ypos1, xx - Xpos2, yy - Ypos2)
			G.DrawLine(P, xx + Xpos1, yy - Ypos1, xx + Xpos2, yy - Ypos2)
			G.DrawLine(P, xx - Xpos1, yy + Ypos1 - Offset, xx - Xpos2, yy + Ypos2 - Offset)
			G.DrawLine(P, xx + Xpos1, yy + Ypos1 - Offset, xx + Xpos2, yy + Ypos2 - Offset)
			
			' Shifts the history of Y positions. After this step PrevYY equals yy, so the next
			' call's direction checks measure movement from this position.
			PrevYY3 = PrevYY2
			PrevYY2 = PrevYY
			PrevYY = yy
			' Each racer's X is recorded only when yy lands exactly on its row; the six rows are
			' 120 to 370, 50 apart.
			If PrevYY = 120 Then PrevXX1 = xx
			If PrevYY = 170 Then PrevXX2 = xx
			If PrevYY = 220 Then PrevXX3 = xx
			If PrevYY = 270 Then PrevXX4 = xx
			If PrevYY = 320 Then PrevXX5 = xx
			If PrevYY = 370 Then PrevXX6 = xx
			RaceResults(1) = PrevXX1
			RaceResults(2) = PrevXX2
			RaceResults(3) = PrevXX3
			RaceResults(4) = PrevXX4
			RaceResults(5) = PrevXX5
			RaceResults(6) = PrevXX6
			
			' pass 1
			Dim First As Integer
			' Finds the largest X, meaning the racer furthest along. Because the tests use a
			' strict >, a tie goes to the lower lane: for the values 300, 450, 450, 0, 0, 0 the
			' result is lane 2.
			First = RaceResults(1)
			Dim WhichFirst As Integer
			WhichFirst = 1
			If RaceResults(2) > First Then
				First = RaceResults(2)
				WhichFirst = 2
			End If
			If RaceResults(3) > First Then
				First = RaceResults(3)
				WhichFirst = 3
			End If
			If RaceResults(4) > First Then
				First = RaceResults(4)
				WhichFirst = 4
			End If
			If RaceResults(5) > First Then
				First = RaceResults(5)
				WhichFirst = 5
			End If
			If RaceResults(6) > First Then
				First = RaceResults(6)
				WhichFirst = 6
			End If
			' RanBeeNames is indexed from zero, so lane n uses entry n - 1.
			SavedMsg = "Leading the Beetle Pack is    " & RanBeeNames(WhichFirst - 1)
			If WhichFirst = 1 Then labLeader.BackColor = Color.Red
			If WhichFirst = 2 Then labLeader.BackColor = Color.Blue
			If WhichFirst = 3 Then labLeader.BackColor = Color.Black
			If WhichFirst = 4 Then labLeader.BackColor = Color.Yellow
			If WhichFirst = 5 Then labLeader.BackColor = Color.Snow
			If WhichFirst = 6 Then labLeader.BackColor = Color.LimeGreen
			labLeader.Refresh()
			' The winner's value is set to 0 so the next pass finds the next largest. When all the
			' values left are 0, a pass falls back to lane 1.
			RaceResults(WhichFirst) = 0
			
			' pass 2
			Dim WhichSecond As Integer
			' The local First hides the form field, so Me is needed to store the leading lane
			' there.
			Me.First = WhichFirst
			' The Second field first holds the largest value during the scan and then, at the end,
			' the lane number.
			Second = RaceResults(1)
			WhichSecond = 1
			If RaceResults(2) > Second Then
				Second = RaceResults(2)
				WhichSecond = 2
			End If
			If RaceResults(3) > Second Then
				Second = RaceResults(3)
				WhichSecond = 3
			End If
			If RaceResults(4) > Second Then
				Second = RaceResults(4)
				WhichSecond = 4
			End If
			If RaceResults(5) > Second Then
				Second = RaceResults(5)
				WhichSecond = 5
			End If
			If RaceResults(6) > Second Then
				Second = RaceResults(6)
				WhichSecond = 6
			End If
			RaceResults(WhichSecond) = 0 ' zero it now
			Second = WhichSecond
			
			' pass 3
			Dim WhichThird As Integer
			' This works like pass 2: Third holds the value during the scan and then the lane
			' number.
			Third = RaceResults(1)
			WhichThird = 1
			If RaceResults(2) > Third Then
				Third = RaceResults(2)
				WhichThird = 2
			End If
			If RaceResults(3) > Third Then
				Third = RaceResults(3)
				WhichThird = 3
			End If
			If RaceResults(4) > Third Then
				Third = RaceResults(4)
				WhichThird = 4
			End If
			If RaceResults(5) > Third Then
				Third = RaceResults(5)
				WhichThird = 5
			End If
			If RaceResults(6) > Third Then
				Third = RaceResults(6)
				WhichThird = 6
			End If
			RaceResults(WhichThird) = 0 ' zero it now
			Third = WhichThird
			
			BugsReady = True
			If TheRaces Then
				' 100 * Yratio is below 50 only when YRes is under 300; in that case the cursor
				' goes to a fixed Y of 70 rather than a scaled one.
				If 100 * Yratio < 50 Then
					NewPoint1.X = 300 * Xratio
					NewPoint1.Y = 70
					Me.Cursor.Position = NewPoint1
				Else
					
					NewPoint1.X = 300 * Xratio
					NewPoint1.Y = 100 * Yratio
					Me.Cursor.Position = NewPoint1
				End If
			End If
		Next I
		
		' After j passes 20, that is on every 21st call, a full repaint clears the sprites that
		' have built up from ScreenG.
		j = j + 1
		If j > 20 Then
			Me.picDrawOn.Refresh()
			j = 0
		End If
		PenWidth = 5
		ScreenG.Dispose()
	End Sub
	Private Sub mnuDrawingOptionsSquare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawingOptionsSquare.Click
		' DrawSquareEnds is the flag both handlers set in opposite ways, and their two menu checks
		' are kept mutually exclusive.
		SquarePen = True
		DrawSquareEnds = True
		mnuDrawingOptionsSquare.Checked = True
		mnuDrawingOptionsRound.Checked = False
	End Sub
	Private Sub mnuDrawingOptionsRound_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawingOptionsRound.Click
		RoundPen = True
		DrawSquareEnds = False
		mnuDrawingOptionsSquare.Checked = False
		mnuDrawingOptionsRound.Checked = True
	End Sub
#Region "If a previous file was saved, open it up in Paint"
	Private Sub mnuFileOpenLastSaved_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenLastSaved.Click
		On Error Resume Next
		Dim Q As String
		Q = Directory.GetCurrentDirectory
		' The file name comes from the second line of the text file; the first line is read and
		' discarded. With On Error Resume Next, a missing file leaves C unset, File.Exists returns
		' False, and nothing else happens.
		FileOpen(1, LastFilePath & "\NetDrawWorkFiles\LastFileSaved.txt", OpenMode.Input)
		Dim C As String
		C = LineInput(1)
		C = LineInput(1)
		FileClose(1)
		Dim Result As Boolean
		Result = File.Exists(C)
		If Result = True Then
			' The name fields and FromLastFileSaved are set before the open handler is called, so
			' that handler sees the file to load.
			TheLastFileSaved = C
			Me.Text = TheLastFileSaved
			SaveFileNameIn = TheLastFileSaved
			SaveFileName = TheLastFileSaved
			FromLastFileSaved = True
			mnuFileOpenNoClipboard_Click(sender, e)
			FileNameIn = SaveFileName
			picDrawOn.Refresh()
			AllFileChecksOFF()
			mnuFileOpenLastSaved.Checked = True
			mnuFileOpenLastSaved.DefaultItem = True
		End If
	End Sub
#End Region
	Private Sub MU_AutoClick()
		' The colour is picked only on a click that did not move (the up position equals the down
		' position) and only outside colour-pick, Bezier, curve and fill modes.
		If MyGetColor Then Exit Sub
		If AutoClick = False Then Exit Sub
		If xx <> Xdown Or yy <> Ydown Then Exit Sub
		If MyBezier = True Or MyCurves = True Or MyFill = True Then Exit Sub
		Dim MyBitMap As Bitmap
		' The colour is read from a Bitmap copy of the image. FromArgb keeps the pixel's RGB and
		' uses ColorSoftValue as its alpha.
		MyBitMap = New Bitmap(picDrawOn.Image)
		Dim MyMapColor As Color
		MyMapColor = MyBitMap.GetPixel(Xdown, Ydown)
		PenColor = System.Drawing.Color.FromArgb(ColorSoftValue, MyMapColor)
		ToneHoldColor = PenColor
		HoldColor = PenColor
		MyBitMap.Dispose()
		picDrawOn.Refresh()
	End Sub
	Private Sub BlankScreen()
		G = GetGRaphicsObject(picDrawOn)
		' The canvas is cleared to the control's BackColor, but ScreenColor is recorded as White
		' whatever that BackColor is.
		G.Clear(picDrawOn.BackColor)
		picDrawOn.Refresh()
		ScreenColor = Color.White
	End Sub
#Region "Form3Functions"
	Private Sub Form3Functions(ByVal sender As Object, ByVal e As System.EventArgs)
		' this moves the call to Form3Functions to Form1
		On Error Resume Next
		JustChangedResolution = False
		Dim DirName As String
		Dim ToRect As Rectangle
		Dim MyNewFile As Image
		Dim MyNewBitMap As Bitmap
		Dim FinalHeight As Integer
		' Unless ExactResolution is set, the height follows the image's aspect ratio: an 800x600
		' image at MyScreenWidth 1024 has ratio 0.75 and becomes 1024x768, and that height is
		' stored in MyScreenHeight.
		If Not ExactResolution Then
			Dim NewWidth As Single
			Dim TheRatio As Single
			TheRatio = picDrawOn.Image.Height / picDrawOn.Image.Width
			NewWidth = 1
			FinalHeight = MyScreenWidth * TheRatio
			MyScreenHeight = FinalHeight
			MyNewFile = New Bitmap(picDrawOn.Image, MyScreenWidth, FinalHeight)
		Else
			MyNewFile = New Bitmap(picDrawOn.Image, MyScreenWidth, MyScreenHeight)
		End If
		' end of regular resolution change code
		DirName = System.IO.Directory.GetCurrentDirectory()
		TempName = "NewResHold"
		Dim PathAndFile As String
		' The resized image goes through a BMP file under TempUndo in the current directory and is
		' reloaded from there.
		PathAndFile = DirName & "/TempUndo/" & TempName & ".bmp"
		MyNewFile.Save(PathAndFile, System.Drawing.Imaging.ImageFormat.Bmp)
		MyNewFile.Dispose()
		Dim SavedImage As Image
		SavedImage = System.Drawing.Image.FromFile(PathAndFile)
		' The loaded image is copied into a new Bitmap and then disposed, because Image.FromFile
		' keeps the file locked until its image is disposed.
		MyNewBitMap = New Bitmap(SavedImage)
		SavedImage.Dispose()
		ToRect = New Rectangle(0, 0, MyScreenWidth, MyScreenHeight)
		' The picture box is resized before G is fetched, so the image is drawn onto a surface of
		' the new size.
		Me.picDrawOn.Width = MyScreenWidth
		Me.picDrawOn.Height = MyScreenHeight
		
		G = GetGRaphicsObject(picDrawOn)
		G.DrawImage(MyNewBitMap, ToRect)
		MyNewBitMap.Dispose()
		' An undo snapshot is taken only when SeeForm3 is set.
		If SeeForm3 = True Then
			MU_UnDoSave()
			JustChangedResolution = False
			Exit Sub
		End If
	End Sub
#End Region
#Region "Form7Functions"
	Private Sub Form7Functions(ByVal sender As Object, ByVal e As System.EventArgs)
		' Each flag is cleared before its handler runs, so a call made from that handler does not
		' repeat the action. Several flags can fire in one call, in the order written here.
		If Form7UnDo = True Then
			Form7UnDo = False
			mnuEditUnDo_Click(sender, e)
		End If
		If Form7ReDo = True Then
			Form7ReDo = False
			mnuEditReDo_Click(sender, e)
		End If
		If Form7FuzzyGobbler = True Then
			Form7FuzzyGobbler = False
			mnuThingsFuzzy_Click(sender, e)
		End If
		If Form7FuzzyWorm = True Then
			Form7FuzzyWorm = False
			mnuThingsFuzzyWorm_Click(sender, e)
		End If
		If Form7Beetle = True Then
			Form7Beetle = False
			mnuThingsBeetle_Click(sender, e)
		End If
		If Form7BeetleEater = True Then
			Form7BeetleEater = False
			mnuThingsBeetleEater_Click(sender, e)
		End If
	End Sub
#End Region
	
#Region "Form11Functions"
	Private Sub Form11Functions(ByVal sender As Object, ByVal e As System.EventArgs)
		If Form11Increase = True Then
			Form11Increase = False
			butSizeIncrease_Click(sender, e)
			' The size form is created if it does not exist yet and is shown again after each
			' increase.
			If frmPicSize Is Nothing Then frmPicSize = New Form11
			frmPicSize.Activate()
			SeeForm11 = True
			frmPicSize.Visible = True
		End If
		If Form11Decrease = True Then
			Form11Decrease = False
			butSizeDecrease_Click(sender, e)
			If frmPicSize Is Nothing Then frmPicSize = New Form11
			frmPicSize.Activate()
			SeeForm11 = True
			frmPicSize.Visible = True
		End If
		' Ending a size change turns the menus back on and records an undo snapshot; cancelling
		' instead runs CancelSizeChange with no snapshot.
		If Form11MenuEnable = True Then
			MenuEnable()
			Form11MenuEnable = False
			mnuChangePicSize.Checked = False
			MU_UnDoSave()
		End If
		If Form11Cancel = True Then
			Form11Cancel = False
			CancelSizeChange(sender, e)
			mnuChangePicSize.Checked = False
		End If
	End Sub
#End Region
	
End Class
