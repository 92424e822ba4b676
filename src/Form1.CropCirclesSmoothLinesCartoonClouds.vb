' Builds round brush stamps and loads the pen presets that go with them. Each generator runs only
' when its mode flag is already True. It calls MU_Copy and takes a bitmap copy of CopyHold's
' image, then paints a disk of radius PenWidth/2 one quadrant at a time, mirroring each point into
' four pixels and making pixels on or beyond the radius fully transparent. The finished stamp is
' shown in CopyHold and picHold, put on the clipboard, and handed to mnuEditDraw_Click. The three
' menu handlers copy a stored preset into the shared pen state, set the mode flag and call their
' generator.
Option Strict Off
Option Explicit On
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Random-filled disk stamp, which does nothing unless MyCropCircles is True; SmoothCircleII,
	''' SwirlCircle and SmoothCircle choose how the inside is filled.
	''' </summary>
	Private Sub MM_CropCircles(ByVal sender As System.Object, ByVal e As System.EventArgs)
		' From here on, a failing statement, such as a SetPixel outside the bitmap, is skipped and
		' the next one runs.
		On Error Resume Next
		
		If MyCropCircles = True Then
			
			' State MU_Copy is called with: a span of PenWidth+50 from a corner at 50,50, with
			' MyCopy raised only for the duration of that call.
			xx = PenWidth + 50
			yy = PenWidth + 50
			Xdown = 50
			Ydown = 50
			
			MyCopy = True
			MU_Copy(sender, e)
			MyCopy = False
			
			picHold.Image = CopyHold.Image
			CopyHold.Refresh()
			picHold.Refresh()
			
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			
			' Painting is done on MyColorBitMap, a separate copy, which replaces CopyHold's image
			' only when assigned below.
			MyCopyHoldBitMap = New Bitmap(CopyHold.Image)
			CopyHold.Image = MyCopyHoldBitMap
			
			Dim MyColorBitMap As New Bitmap(CopyHold.Image)
			
			Randomize()
			Dim Worky As Integer
			Dim Workx As Integer
			Dim w As Integer
			Dim v
			
			' w is the radius and (w,w) the centre; v is a Double at 0.8w, e.g. PenWidth 100 gives
			' w 50 and v 40.
			w = Int(PenWidth / 2)
			v = w - w / 5
			
			Dim x As Integer
			Dim y As Integer
			Dim z As Integer
			
			' Only one quadrant is walked; each point (Workx,Worky) is written to (w±Workx,
			' w±Worky), so the disk covers 0 to 2w on both axes.
			For Workx = 0 To w
				For Worky = 0 To w
					
					' Squared-distance test, so no square root is needed; Worky = w always lands
					' here, so the last step of every column is outside.
					If Workx * Workx + Worky * Worky >= w * w Then
						x = Int(255 * Rnd())
						MyColorBitMap.SetPixel(w + Workx, w + Worky, Color.FromArgb(0, Color.Transparent))
						MyColorBitMap.SetPixel(w - Workx, w - Worky, Color.FromArgb(0, Color.Transparent))
						MyColorBitMap.SetPixel(w + Workx, w - Worky, Color.FromArgb(0, Color.Transparent))
						MyColorBitMap.SetPixel(w - Workx, w + Worky, Color.FromArgb(0, Color.Transparent))
					Else
						If SwirlCircle = False AndAlso Worky = w Then
							MyColorBitMap.SetPixel(w + Workx, w + Worky, Color.FromArgb(33, PenColor))
							MyColorBitMap.SetPixel(w - Workx, w - Worky, Color.FromArgb(33, PenColor))
							MyColorBitMap.SetPixel(w + Workx, w - Worky, Color.FromArgb(33, PenColor))
							MyColorBitMap.SetPixel(w - Workx, w + Worky, Color.FromArgb(33, PenColor))
							
						Else
							
							' One colour and alpha per quadrant point, shared by all four mirrors,
							' so the texture is four-fold symmetric; CInt(Rnd() * 1) rounds to 0
							' or 1 about evenly, and Continue For skips the z update.
							If SmoothCircleII = True Then
								x = CInt(Rnd() * ColorSoftValue)
								y = CInt(Rnd() * 1)
								If y = 1 Then
									WorkColor = PrevColor
								Else
									WorkColor = PenColor
								End If
								MyColorBitMap.SetPixel(w + Workx, w + Worky, Color.FromArgb(x, WorkColor))
								MyColorBitMap.SetPixel(w - Workx, w - Worky, Color.FromArgb(x, WorkColor))
								MyColorBitMap.SetPixel(w + Workx, w - Worky, Color.FromArgb(x, WorkColor))
								MyColorBitMap.SetPixel(w - Workx, w + Worky, Color.FromArgb(x, WorkColor))
								Continue For
							Else
								' Each mirrored pixel gets its own draw: CInt(Rnd() * 4) gives 0
								' to 4 and only 2 picks PrevColor, roughly a quarter of pixels,
								' with alpha from 0 to ColorSoftValue.
								y = CInt(Rnd() * 4)
								If y = 2 Then
									WorkColor = PrevColor
								Else
									WorkColor = PenColor
								End If
								x = CInt(Rnd() * ColorSoftValue)
								
								' With SwirlCircle, alpha is fixed at 25 once either offset passes
								' v, a band outside a square of half-side v rather than a ring;
								' with w 50, Workx 41 to 49 qualifies.
								If (Worky > v Or Workx > v) And SwirlCircle = True Then
									x = 25
								End If
								
								MyColorBitMap.SetPixel(w + Workx, w + Worky, Color.FromArgb(x, WorkColor))
								
								y = CInt(Rnd() * 4)
								If y = 2 Then
									WorkColor = PrevColor
								Else
									WorkColor = PenColor
								End If
								x = CInt(Rnd() * ColorSoftValue)
								
								If (Worky > v Or Workx > v) And SwirlCircle = True Then
									x = 25
								End If
								
								MyColorBitMap.SetPixel(w - Workx, w - Worky, Color.FromArgb(x, WorkColor))
								
								y = CInt(Rnd() * 4)
								If y = 2 Then
									WorkColor = PrevColor
								Else
									WorkColor = PenColor
								End If
								x = CInt(Rnd() * ColorSoftValue)
								
								If (Worky > v Or Workx > v) And SwirlCircle = True Then
									x = 25
								End If
								
								MyColorBitMap.SetPixel(w + Workx, w - Worky, Color.FromArgb(x, WorkColor))
								
								y = CInt(Rnd() * 4)
								If y = 2 Then
									WorkColor = PrevColor
								Else
									WorkColor = PenColor
								End If
								x = CInt(Rnd() * ColorSoftValue)
								
								If (Worky > v Or Workx > v) And SwirlCircle = True Then
									x = 25
								End If
								
								MyColorBitMap.SetPixel(w - Workx, w + Worky, Color.FromArgb(x, WorkColor))
								
							End If
						End If
						' z ends as the last row inside the circle for this column; the column
						' Workx = w has none, so it keeps the previous column's value.
						z = Worky
					End If
				Next Worky
				
				Dim offset As Integer
				
				' Plain mode only: short diagonal runs stepping up from row w+z at both w+Workx
				' and w-Workx, three pixels in PrevColor and two in whichever WorkColor was picked
				' last, all at alpha ColorSoftValue.
				If SmoothCircle = False And SmoothCircleII = False And SwirlCircle = False Then
					
					For offset = 1 To 4
						
						MyColorBitMap.SetPixel(w + Workx - offset, w + z - 1, Color.FromArgb(ColorSoftValue, PrevColor))
						MyColorBitMap.SetPixel(w + Workx - offset - 1, w + z - 1, Color.FromArgb(ColorSoftValue, PrevColor))
						MyColorBitMap.SetPixel(w + Workx - offset - 2, w + z - 2, Color.FromArgb(ColorSoftValue, PrevColor))
						MyColorBitMap.SetPixel(w + Workx - offset - 3, w + z - 3, Color.FromArgb(ColorSoftValue, WorkColor))
						MyColorBitMap.SetPixel(w + Workx - offset - 4, w + z - 4, Color.FromArgb(ColorSoftValue, WorkColor))
						
						MyColorBitMap.SetPixel(w - Workx + offset, w + z - 1, Color.FromArgb(ColorSoftValue, PrevColor))
						MyColorBitMap.SetPixel(w - Workx + offset + 1, w + z - 1, Color.FromArgb(ColorSoftValue, PrevColor))
						MyColorBitMap.SetPixel(w - Workx + offset + 2, w + z - 2, Color.FromArgb(ColorSoftValue, PrevColor))
						MyColorBitMap.SetPixel(w - Workx + offset + 3, w + z - 3, Color.FromArgb(ColorSoftValue, WorkColor))
						MyColorBitMap.SetPixel(w - Workx + offset + 4, w + z - 4, Color.FromArgb(ColorSoftValue, WorkColor))
					Next offset
					
					' Reassigned after every column so the stamp appears while it is being built.
					CopyHold.Image = MyColorBitMap
					CopyHold.Refresh()
					picHold.Image = MyColorBitMap
					picHold.Refresh()
					
				End If
			Next Workx
			
			CopyHold.Image = MyColorBitMap
			CopyHold.Refresh()
			picHold.Image = MyColorBitMap
			picHold.Refresh()
			
			' The stamp goes to the clipboard before mnuEditDraw_Click runs.
			Clipboard.SetDataObject(CopyHold.Image)
			
			mnuEditDraw_Click(sender, e)
			
			MyCropCircles = True
			
		End If
	End Sub

	''' <summary>
	''' Errors raised before the On Error statement below, including in mnuPicViewNormal_Click, are
	''' not covered by it.
	''' </summary>
	Private Sub mnuDrawSmoothLinesII_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawSmoothLinesII.Click
		
		If MyIntroON = True Then
			MyIntroON = False
			
			mnuPicViewNormal_Click(sender, e)
		End If
		
		On Error Resume Next
		
		Call TurnOff()
		
		' The LDS2 preset becomes the shared pen state that MM_CropCircles reads; the width and
		' transparency messages come from the same values.
		PenColor = LDS2CC
		PrevColor = LDS2PC
		ColorSoftValue = LDS2T
		PenWidth = LDS2W
		CurrentWidthIndex = LDS2I
		WidthMsg = "  Width = " & LDS2W
		TransparencyMsg = "  Transparency = " & LDS2T
		picDrawOn.Refresh()
		LastMenu = 2
		LastFunction = 48
		
		' MyCropCircles lets MM_CropCircles run and SmoothCircleII selects its shared-colour fill;
		' both are set again after the call so they are True on return whatever changed them
		' during it.
		MyCropCircles = True
		SmoothCircleII = True
		MM_CropCircles(sender, e)
		SmoothCircleII = True
		MyCropCircles = True
		mnuDrawSmoothTextures.DefaultItem = True
		mnuDrawSmoothLinesII.DefaultItem = True
		mnuDrawSmoothLinesII.Checked = True
		
	End Sub

	''' <summary>
	''' Captures CopyHold's image as a rotation source and sizes a square destination bitmap around
	''' it, resetting myMatrix first.
	''' </summary>
	Private Sub MM_SetRotatePoints()
		
		On Error Resume Next
		
		myMatrix.Reset()
		
		m_SourceBm = New Bitmap(CopyHold.Image)
		
		m_SourceWid = m_SourceBm.Width
		m_SourceHgt = m_SourceBm.Height
		m_SourceCx = m_SourceWid / 2
		m_SourceCy = m_SourceHgt / 2
		m_SourceCorners = New PointF() {New PointF(0, 0), New PointF(m_SourceWid, 0), New PointF(0, m_SourceHgt), New PointF(m_SourceWid, m_SourceHgt)}
		' The square's side is the source diagonal, so the image fits at any angle; 30×40 gives a
		' 50×50 square centred at 25,25.
		m_DestWid = CInt(Math.Sqrt(m_SourceWid * m_SourceWid + m_SourceHgt * m_SourceHgt))
		m_DestHgt = m_DestWid
		m_DestCx = m_DestWid / 2
		m_DestCy = m_DestHgt / 2
		m_DestBm = New Bitmap(m_DestWid, m_DestHgt)
		
		Dim i As Long
		' Corners become offsets from the source centre, ordered top-left, top-right, bottom-left,
		' bottom-right, so a rotation about the origin turns the image about its middle; 30×40
		' gives (-15,-20), (15,-20), (-15,20), (15,20).
		For i = 0 To 3
			m_SourceCorners(i).X = m_SourceCorners(i).X - m_SourceCx
			m_SourceCorners(i).Y = m_SourceCorners(i).Y - m_SourceCy
		Next i


	End Sub
	''' <summary>
	''' Stamp with no randomness, shaded in concentric bands by squared distance; it does nothing
	''' unless SmoothCircleIII is True.
	''' </summary>
	Private Sub MM_SmoothCircleIII(ByVal sender As System.Object, ByVal e As System.EventArgs)
		On Error Resume Next
		
		If SmoothCircleIII = True Then
			
			
			' Module1. is required here because locals named xx and yy are declared later in this
			' method.
			Module1.xx = PenWidth + 50
			Module1.yy = PenWidth + 50
			Xdown = 50
			Ydown = 50
			
			MyCopy = True
			MU_Copy(sender, e)
			MyCopy = False
			
			picHold.Image = CopyHold.Image
			CopyHold.Refresh()
			picHold.Refresh()
			
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			
			MyCopyHoldBitMap = New Bitmap(CopyHold.Image)
			CopyHold.Image = MyCopyHoldBitMap
			
			Dim MyColorBitMap As New Bitmap(CopyHold.Image)
			
			Dim w As Integer
			w = Int(PenWidth / 2)
			Dim v As Integer = ColorSoftValue
			Dim L As Integer
			Dim u As Integer
			Dim f As Integer
			Dim d As Integer
			
			' Squared band radii, d < f < u < L < w²; with w 60 they come to about 1111, 1406,
			' 1837 and 2500, against 3600.
			L = CInt((w / 1.2) * (w / 1.2)) 'midrangeinner
			u = CInt((w / 1.4) * (w / 1.4)) 'midrangeouter
			f = CInt((w / 1.6) * (w / 1.6)) 'lowrange
			d = CInt((w / 1.8) * (w / 1.8)) 'very outside
			Dim xx As Integer
			Dim yy As Integer
			Dim zz As Integer
			Dim x As Integer
			Dim y As Integer
			Dim z As Integer
			Dim LastY As Integer
			
			For xx = 0 To w
				For yy = 0 To w
					
					y = xx * xx
					z = yy * yy
					zz = w * w
					
					x = y + z
					If y + z >= zz Then
						MyColorBitMap.SetPixel(w + xx, w + yy, Color.FromArgb(0, Color.Transparent))
						MyColorBitMap.SetPixel(w - xx, w - yy, Color.FromArgb(0, Color.Transparent))
						MyColorBitMap.SetPixel(w + xx, w - yy, Color.FromArgb(0, Color.Transparent))
						MyColorBitMap.SetPixel(w - xx, w + yy, Color.FromArgb(0, Color.Transparent))
						
					Else
						
						' This divide-by-8 value is always replaced, because every distance falls
						' into one branch of the chain below.
						v = Int(ColorSoftValue / 8)
						
						If v < 5 Then v = 5
						WorkColor = Color.FromArgb(v, PenColor)
						
						' Alpha divisor by band: /4 inside d, then /5, /6, /7, and /10 from L out
						' to the edge, floored at 5. With ColorSoftValue 200 and w 60, distance²
						' 1000 gives 50 and 3000 gives 20; ColorSoftValue 30 in the outer band
						' gives 3, raised to 5.
						If x >= u And x < L Then
							v = Int(ColorSoftValue / 7)
							If v < 5 Then v = 5
							WorkColor = Color.FromArgb(v, PenColor)
							
						ElseIf x >= f And x < u Then
							v = Int(ColorSoftValue / 6)
							If v < 5 Then v = 5
							WorkColor = Color.FromArgb(v, PenColor)
							
						ElseIf x >= d And x < f Then
							v = Int(ColorSoftValue / 5)
							If v < 5 Then v = 5
							WorkColor = Color.FromArgb(v, PenColor)
							
						ElseIf x < d Then
							v = Int(ColorSoftValue / 4)
							If v < 5 Then v = 5
							WorkColor = Color.FromArgb(v, PenColor)
							
						Else
							v = Int(ColorSoftValue / 10)
							If v < 5 Then v = 5
							WorkColor = Color.FromArgb(v, PenColor)
							
						End If
						' FromArgb(v, WorkColor) replaces WorkColor's alpha with v, so the alpha
						' is the band value.
						MyColorBitMap.SetPixel(w + xx, w + yy, Color.FromArgb(v, WorkColor))
						MyColorBitMap.SetPixel(w - xx, w - yy, Color.FromArgb(v, WorkColor))
						MyColorBitMap.SetPixel(w + xx, w - yy, Color.FromArgb(v, WorkColor))
						MyColorBitMap.SetPixel(w - xx, w + yy, Color.FromArgb(v, WorkColor))
						
						LastY = yy
					End If
					
				Next yy
				
			Next xx
			picDrawOn.Refresh()
			CopyHold.Image = MyColorBitMap
			CopyHold.Refresh()
			picHold.Image = MyColorBitMap
			picHold.Refresh()
			
			Clipboard.SetDataObject(CopyHold.Image)
			
			mnuEditDraw_Click(sender, e)
			
			SmoothCircleIII = True
			
		End If
	End Sub

	''' <summary>
	''' Same sequence as the SmoothLinesII handler, using the LDS3 preset and function number 49.
	''' </summary>
	Private Sub mnuDrawSmoothLinesIII_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawSmoothLinesIII.Click
		
		If MyIntroON = True Then
			MyIntroON = False
			
			mnuPicViewNormal_Click(sender, e)
		End If
		
		On Error Resume Next
		
		Call TurnOff()
		
		PenColor = LDS3CC
		PrevColor = LDS3PC
		ColorSoftValue = LDS3T
		PenWidth = LDS3W
		CurrentWidthIndex = LDS3I
		WidthMsg = "  Width = " & LDS3W
		TransparencyMsg = "  Transparency = " & LDS3T
		picDrawOn.Refresh()
		LastMenu = 2
		LastFunction = 49
		
		SmoothCircleIII = True
		MM_SmoothCircleIII(sender, e)
		mnuDrawSmoothTextures.DefaultItem = True
		mnuDrawSmoothLinesIII.DefaultItem = True
		mnuDrawSmoothLinesIII.Checked = True
		SmoothCircleIII = True
		
	End Sub

	''' <summary>
	''' Loads the LDC2 preset, records function 50, then builds the cloud stamp.
	''' </summary>
	Private Sub mnuThingsCartoonClouds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsCartoonClouds.Click
		
		If MyIntroON = True Then
			MyIntroON = False
			
			mnuPicViewNormal_Click(sender, e)
		End If
		
		On Error Resume Next
		
		Call TurnOff()
		
		PenColor = LDC2CC
		PrevColor = LDC2PC
		ColorSoftValue = LDC2T
		PenWidth = LDC2W
		CurrentWidthIndex = LDC2I
		WidthMsg = "  Width = " & LDC2W
		TransparencyMsg = "  Transparency = " & LDC2T
		picDrawOn.Refresh()
		mnuThingsCartoonClouds.DefaultItem = True
		mnuThingsCartoonClouds.Checked = True
		LastMenu = 2
		LastFunction = 50
		
		CartoonClouds = True
		MM_CartoonClouds(sender, e)
		CartoonClouds = True
		' Must follow MM_CartoonClouds so the rotation source read from CopyHold is the finished
		' cloud stamp.
		MM_SetRotatePoints()
	End Sub

	''' <summary>
	''' Random two-colour disk with a dark rim drawn along its upper-left edge column by column; it
	''' does nothing unless CartoonClouds is True.
	''' </summary>
	Private Sub MM_CartoonClouds(ByVal sender As System.Object, ByVal e As System.EventArgs)
		On Error Resume Next
		
		If CartoonClouds = True Then
			
			Beep()
			
			Module1.xx = PenWidth + 50
			Module1.yy = PenWidth + 50
			Xdown = 50
			Ydown = 50
			
			MyCopy = True
			MU_Copy(sender, e)
			MyCopy = False
			
			picHold.Image = CopyHold.Image
			CopyHold.Refresh()
			picHold.Refresh()
			
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			
			MyCopyHoldBitMap = New Bitmap(CopyHold.Image)
			CopyHold.Image = MyCopyHoldBitMap
			
			Dim MyColorBitMap As New Bitmap(CopyHold.Image)
			
			Randomize()
			Dim w As Integer
			Dim v
			
			Dim xx As Integer
			Dim yy As Integer
			
			' Same radius and 0.8w band as the crop-circle stamp.
			w = Int(PenWidth / 2)
			v = w - w / 5
			
			Dim y As Integer
			Dim z As Integer
			
			For xx = 0 To w
				For yy = 0 To w
					
					If xx * xx + yy * yy >= w * w Then
						y = Int(255 * Rnd())
						MyColorBitMap.SetPixel(w + xx, w + yy, Color.FromArgb(0, Color.Transparent))
						MyColorBitMap.SetPixel(w - xx, w - yy, Color.FromArgb(0, Color.Transparent))
						MyColorBitMap.SetPixel(w + xx, w - yy, Color.FromArgb(0, Color.Transparent))
						MyColorBitMap.SetPixel(w - xx, w + yy, Color.FromArgb(0, Color.Transparent))
					Else
						' CInt(Rnd() * 2) gives 0, 1 or 2, and only 2 picks PrevColor, which
						' happens when Rnd() is 0.75 or more.
						z = CInt(Rnd() * 2)
						
						If z = 2 Then
							WorkColor = PrevColor
						Else
							WorkColor = PenColor
						End If
						y = CInt(Rnd() * ColorSoftValue)
						' Beyond v on either axis the alpha is fixed at 25.
						If yy > v Or xx > v Then y = 25
						MyColorBitMap.SetPixel(w + xx, w + yy, Color.FromArgb(y, WorkColor))
						
						z = CInt(Rnd() * 2)
						
						If z = 2 Then
							WorkColor = PrevColor
						Else
							WorkColor = PenColor
						End If
						y = CInt(Rnd() * ColorSoftValue)
						If yy > v Or xx > v Then y = 25
						MyColorBitMap.SetPixel(w - xx, w - yy, Color.FromArgb(y, WorkColor))
						
						z = CInt(Rnd() * 2)
						
						If z = 2 Then
							WorkColor = PrevColor
						Else
							WorkColor = PenColor
						End If
						y = CInt(Rnd() * ColorSoftValue)
						If yy > v Or xx > v Then y = 25
						MyColorBitMap.SetPixel(w + xx, w - yy, Color.FromArgb(y, WorkColor))
						
						z = CInt(Rnd() * 2)
						
						If z = 2 Then
							WorkColor = PrevColor
						Else
							WorkColor = PenColor
						End If
						y = CInt(Rnd() * ColorSoftValue)
						If yy > v Or xx > v Then y = 25
						MyColorBitMap.SetPixel(w - xx, w + yy, Color.FromArgb(y, WorkColor))
						' Set after the random draws that reuse z, so z ends as the last row
						' inside the circle.
						z = yy
					End If
				Next yy
				' y always comes from the outside branch here, since yy = w is outside in every
				' column, so it is 0 to 254; 1.2 times that can reach 304, hence the cap, e.g. 220
				' gives 264 and then 255.
				Dim edgeAlpha As Integer = Int(y * 1.2)
				If edgeAlpha > 255 Then edgeAlpha = 255
				' Four DarkSlateGray pixels on the row just above the mirrored top edge (w - z -
				' 1), stepping right from w - xx.
				For offset As Integer = 1 To 4
					MyColorBitMap.SetPixel(w - xx + offset, w - z - 1, Color.FromArgb(edgeAlpha, Color.DarkSlateGray))
				Next offset
				
				CopyHold.Image = MyColorBitMap
				CopyHold.Refresh()
				picHold.Image = MyColorBitMap
				picHold.Refresh()
				
			Next xx
			
			CopyHold.Image = MyColorBitMap
			CopyHold.Refresh()
			picHold.Image = MyColorBitMap
			picHold.Refresh()
			
			' Clipboard first, then mnuEditDraw_Click, as in the other generators.
			Clipboard.SetDataObject(CopyHold.Image)
			
			mnuEditDraw_Click(sender, e)
			
			CartoonClouds = True
			mnuThingsCartoonClouds.DefaultItem = True
			mnuThingsCartoonClouds.Checked = True
			
		End If
	End Sub
	
End Class
