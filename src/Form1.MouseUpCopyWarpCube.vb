' Finishes mouse-up actions for several drawing modes, each gated by its own flag and run under On
' Error Resume Next. Circle and ellipse drawing works from the drag between (Xdown, Ydown) and
' (xx, yy), with solid, outline, linear-gradient and path-gradient styles. MU_Copy clones the
' dragged rectangle of picDrawOn.Image into picHold and CopyHold and puts it on the clipboard,
' with an optional colour mask and cut fill. MU_CopyWarp and MU_Cube redraw picHold.Image through
' three-point parallelograms, so they depend on a copy having filled picHold first.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Runs only in circle or ellipse mode, not while the right button is down, and only when
	''' FirstTime is False. Circle branches use Pwidth for both sides, so the circle's diameter
	''' comes from Pwidth alone.
	''' </summary>
	Private Sub MU_CircleOld()
		
		If MyCircle Or MyEllipse Then
			If System.Windows.Forms.Control.MouseButtons = System.Windows.Forms.MouseButtons.Right Then Exit Sub
			If FirstTime = False Then
				' Any drawing call that fails is skipped, and the next line runs.
				On Error Resume Next
				
				' Dragging left moves the start corner back by the marked width, e.g. Xdown=100,
				' xx=60, Pwidth=40 gives Xstart=60.
				If (xx - Xdown) < 0 Then
					Xstart = Xdown - Pwidth
				Else
					Xstart = Xdown
				End If
				
				If (yy - Ydown) < 0 Then
					Ystart = Ydown - Pheight
				Else
					Ystart = Ydown
				End If
				
				P.Color = PenColor
				P.Width = PenWidth
				Psolid.Color = PenColor
				If MyCircle And MySolidCircle Then
					G.FillEllipse(Psolid, Xstart, Ystart, Pwidth, Pwidth)
					picDrawOn.Refresh()
				End If
				
				If MyCircle And MyOutline And MyEllipse = False Then
					G.DrawEllipse(P, Xstart, Ystart, Pwidth, Pwidth)
					picDrawOn.Refresh()
				End If
				
				If MyCircle And MyTwoColor And MyEllipse = False Then
					Dim HoldColor, HoldColor2 As Color

					Dim rect As New Rectangle(Xstart, Ystart, Pwidth, Pwidth)
					
					Dim r As Rectangle = rect
					HoldColor = PenColor
					HoldColor2 = PrevColor
					' The gradient runs from PenColor to PrevColor across the circle's bounding
					' square, in the direction set by MyLGM.
					Dim l As New System.Drawing.Drawing2D.LinearGradientBrush(r, PenColor, PrevColor, MyLGM)
					G.FillEllipse(l, r)
					l.Dispose()
					
					' Put everything back
					PenColor = HoldColor
					PrevColor = HoldColor2
				End If
				
				If MyCircle And MySurround And MyEllipse = False Then
					MyTracePath.FillMode = FillMode.Winding
					Dim r2, radius As Integer
					Dim r1 As Integer
					Dim tt As Integer
					Dim neg As Integer
					Dim gradBrush As Drawing2D.PathGradientBrush
					tt = 1
					neg = 1
					' Radius is half the horizontal drag, converted to Integer with rounding, e.g.
					' a drag of -41 gives 20.5, which becomes 20.
					radius = Math.Abs(((xx - Xdown) / 2))
					If xx > Xdown Then
						' The centre works out to (xx - xmod, yy - ymod), e.g. Xdown=100 and
						' xx=140 give radius 20 and centre x 120.
						xmod = radius
					Else
						xmod = -1 * radius
					End If
					If yy > Ydown Then
						ymod = radius
					Else
						ymod = -1 * radius
					End If
					
					'Draw half circle balow the center line
					For I = radius To 1 Step -1
						' tt is the floored half-chord height at offset I, e.g. radius 5 and I=3
						' give Sqrt(25-9)=4, so the point is 3 right of and 4 below the centre.
						r1 = I * I
						r2 = radius * radius
						tt = Int(Math.Sqrt(Math.Abs(r2 - r1)))
						pt2 = New Point(I + xx - xmod, tt + yy - ymod)
						' flip makes each loop's first segment start at its own first point, not
						' at the previous loop's last point.
						If flip = False Then
							pt1 = pt2
							flip = True
						End If
						MyTracePath.AddLine(pt1, pt2)
						pt1 = pt2
					Next 
					flip = False
					
					'Draw half circle aBOVE the center line
					For I = 1 To -radius Step -1
						r1 = I * I
						r2 = radius * radius
						tt = Int(Math.Sqrt(Math.Abs(r2 - r1)))
						pt2 = New Point(I + xx - xmod, tt + yy - ymod)
						If flip = False Then
							pt1 = pt2
							flip = True
						End If
						MyTracePath.AddLine(pt1, pt2)
						pt1 = pt2
					Next 
					flip = False
					
					'Draw half circle above the center line
					For I = -radius To 1
						r1 = I * I
						r2 = radius * radius
						tt = -Int(Math.Sqrt(Math.Abs(r2 - r1)))
						pt2 = New Point(I + xx - xmod, tt + yy - ymod)
						If flip = False Then
							pt1 = pt2
							flip = True
						End If
						MyTracePath.AddLine(pt1, pt2)
						pt1 = pt2
					Next 
					flip = False
					
					'Draw the other half circle below the center line
					For I = 1 To radius
						r1 = I * I
						r2 = radius * radius
						tt = -Int(Math.Sqrt(Math.Abs(r2 - r1)))
						pt2 = New Point(I + xx - xmod, tt + yy - ymod)
						If flip = False Then
							pt1 = pt2
							flip = True
						End If
						MyTracePath.AddLine(pt1, pt2)
						pt1 = pt2
					Next 
					flip = False
					
					' The centre gets PenColor, and the single surround colour PrevColor applies
					' to every boundary point. MyTracePath is reset after filling so the next
					' shape does not append to this one.
					gradBrush = New Drawing2D.PathGradientBrush(MyTracePath)
					gradBrush.CenterColor = PenColor
					Dim colors() As Color = {PrevColor}
					gradBrush.SurroundColors = colors
					G.FillPath(gradBrush, MyTracePath)
					MyTracePath.Reset()
					gradBrush.Dispose()
				End If
				
				
				'ELLIPSE PART
				'
				
				If MyEllipse And MySolidEllipse Then
					' The bounding box starts at the press point and spans the raw drag
					' differences in x and y.
					G.FillEllipse(Psolid, Xdown, Ydown, xx - Xdown, yy - Ydown)
					picDrawOn.Refresh()
				End If
				
				If MyEllipse And MyOutline Then
					G.DrawEllipse(P, Xdown, Ydown, xx - Xdown, yy - Ydown)
					picDrawOn.Refresh()
				End If
				
				If MyEllipse And MyTwoColor Then
					Dim HoldColor, HoldColor2 As Color
					Dim rect As New Rectangle(Xdown, Ydown, (xx - Xdown), (yy - Ydown))
					Dim r As Rectangle = rect
					HoldColor = PenColor
					HoldColor2 = PrevColor
					Dim l As New System.Drawing.Drawing2D.LinearGradientBrush(r, PenColor, PrevColor, MyLGM)
					G.FillEllipse(l, r)
					l.Dispose()
					
					' Put everything back
					PenColor = HoldColor
					PrevColor = HoldColor2
				End If
				
				If MyEllipse And MySurround Then
					MyTracePath.FillMode = FillMode.Winding
					Dim r2 As Integer, slope As Double, radius As Integer
					Dim r1 As Integer
					Dim tt, neg As Integer
					Dim gradBrush As Drawing2D.PathGradientBrush
					Dim center As Integer
					tt = 1
					neg = 1
					radius = Math.Abs(((xx - Xdown) / 2))
					' slope is vertical drag over horizontal drag. Scaling each tt by it stretches
					' the circle into an ellipse, e.g. an 80-wide, 40-tall drag gives radius 40
					' and slope 0.5, so tt at I=0 becomes 20.
					slope = Math.Abs(((yy - Ydown) / (xx - Xdown)))
					If slope < 1 Then
						center = ((-1 * radius) / 2)
					Else
						center = -2 * radius
					End If
					If xx > Xdown Then
						xmod = radius
					Else
						xmod = -1 * radius
					End If
					If yy > Ydown Then
						ymod = center
					Else
						ymod = -1 * center
					End If
					' These two tests set ymod to half of Pheight, negative for a downward drag,
					' and the points use yy + ymod. For example, Pheight=40, Ydown=100 and yy=140
					' put the centre line at y=120.
					If Ydown <= yy Then
						ymod = -1 * Pheight / 2
					End If
					If Ydown > yy Then
						ymod = Pheight / 2
					End If
					
					'Draw half circle balow the center line
					For I = radius To 1 Step -1
						r1 = I * I
						r2 = radius * radius
						tt = Int(Math.Sqrt(Math.Abs(r2 - r1)))
						tt = slope * tt
						pt2 = New Point(I + xx - xmod, tt + yy + ymod)
						If flip = False Then
							pt1 = pt2
							flip = True
						End If
						MyTracePath.AddLine(pt1, pt2)
						pt1 = pt2
					Next 
					flip = False
					
					'Draw half circle aBOVE the center line
					For I = 1 To -radius Step -1
						r1 = I * I
						r2 = radius * radius
						tt = Int(Math.Sqrt(Math.Abs(r2 - r1)))
						tt = slope * tt
						pt2 = New Point(I + xx - xmod, tt + yy + ymod)
						If flip = False Then
							pt1 = pt2
							flip = True
						End If
						MyTracePath.AddLine(pt1, pt2)
						pt1 = pt2
					Next 
					flip = False
					
					'Draw half circle above the center line
					For I = -radius To 1
						r1 = I * I
						r2 = radius * radius
						tt = -Int(Math.Sqrt(Math.Abs(r2 - r1)))
						tt = slope * tt
						pt2 = New Point(I + xx - xmod, tt + yy + ymod)
						If flip = False Then
							pt1 = pt2
							flip = True
						End If
						MyTracePath.AddLine(pt1, pt2)
						pt1 = pt2
					Next 
					flip = False
					
					'Draw the other half circle below the center line
					For I = 1 To radius
						r1 = I * I
						r2 = radius * radius
						tt = -Int(Math.Sqrt(Math.Abs(r2 - r1)))
						tt = slope * tt
						pt2 = New Point(I + xx - xmod, tt + yy + ymod)
						If flip = False Then
							pt1 = pt2
							flip = True
						End If
						MyTracePath.AddLine(pt1, pt2)
						pt1 = pt2
					Next 
					flip = False
					Button1.text = radius
					Button4.text = Pheight
					
					gradBrush = New Drawing2D.PathGradientBrush(MyTracePath)
					gradBrush.CenterColor = PenColor
					Dim colors() As Color = {PrevColor}
					gradBrush.SurroundColors = colors
					G.FillPath(gradBrush, MyTracePath)
					gradBrush.Dispose()
					MyTracePath.Reset()
				End If
				
				
				' The marks are zeroed afterwards so the next drag starts without a mark.
				picDrawOn.Refresh()
				
				' Reset The Marks
				PXdown = 0
				PYdown = 0
				Pwidth = 0
				Pheight = 0
			End If
		End If
	End Sub
	
	''' <summary>
	''' Copy, cut and move share this path. The picture is cloned, then mnuEditMove_Click runs
	''' unless ScreenToClipBoard or MyCropCircles is set, and SetUpForSwirl always runs last.
	''' </summary>
	Private Sub MU_Copy(ByVal sender As System.Object, ByVal e As System.EventArgs)
		'   Used for mnuEditCopy_Click, mnuEditCut_Click, and mnuEditMove_Click
		If MyCopy Then
			On Error Resume Next
			
			' Clears Off The Rectangle Marks When You Cut Copy Or MOve
			If (KidsMenu1 = True And (MyCropCircles = False And ShadowDraw = False And CartoonClouds = False And SmoothCircleIII = False And OutlinedCircle = False)) Then
				KidsMenu1 = False
			Else
				' Graphics from CreateGraphics paints directly on the control surface, not into
				' picDrawOn.Image, so this outline is not kept in the image.
				Using markGraphics As Graphics = picDrawOn.CreateGraphics
					markGraphics.DrawRectangle(P, Xdown, Ydown, Pwidth, Pheight)
				End Using
				PXdown = Xdown
				PYdown = Ydown
				Pwidth = xx - Xdown + 0
				Pheight = yy - Ydown + 0
				
				PXdown = 0
				PYdown = 0
				Pwidth = 0
				Pheight = 0
				'Create sub image from image
				' The for copying, moving and cutting
				' Set up the copy
				Dim FirstCopyW, FirstCopyH As Integer
				FirstCopyW = Math.Abs(xx - Xdown)
				FirstCopyH = Math.Abs(yy - Ydown)
				' A separate Bitmap is cloned from and then disposed; Clone returns its own new
				' bitmap. For example, Xdown=50, xx=20, Ydown=10 and yy=40 give the rectangle
				' (20,10,30,30).
				Dim myBitmap As New Bitmap(picDrawOn.Image)
				' Clone needs a positive size inside the bitmap, so the rectangle starts at the
				' smaller corner, as the dragged outline does. If it fails, On Error Resume Next
				' skips it and cloneBitmap keeps its earlier image.
				Dim cloneRect As New RectangleF(Math.Min(Xdown, xx), Math.Min(Ydown, yy), FirstCopyW, FirstCopyH)
				Dim format As System.Drawing.Imaging.PixelFormat = myBitmap.PixelFormat
				cloneBitmap = myBitmap.Clone(cloneRect, format)
				myBitmap.Dispose()
				' picHold and CopyHold get the same cloneBitmap. MU_CopyWarp and MU_Cube later
				' read picHold.Image.
				picHold.Width = FirstCopyW + 0
				picHold.Height = FirstCopyH + 0
				picHold.Image = cloneBitmap
				
				CopyHold.Width = FirstCopyW + 0
				CopyHold.Height = FirstCopyH + 0
				CopyHold.Image = cloneBitmap
				
				' Part one Of this test
				If MyMaskCopy = True Or MyMaskCopyScreen = True Then
					Dim bmp As New Bitmap(CopyHold.Image)
					' Only pixels exactly equal to PenColor with alpha ColorSoftValue become
					' transparent. The masked bitmap goes to CopyHold only, so picHold keeps the
					' unmasked clone.
					bmp.MakeTransparent(Color.FromArgb(ColorSoftValue, PenColor))
					CopyHold.Image = bmp
					TempMaskON = True
				End If
				
				' The clipboard receives CopyHold's image, which is the masked one when masking is
				' on.
				Clipboard.SetDataObject(CopyHold.Image)
				P.DashStyle = Drawing.Drawing2D.DashStyle.Solid
				' A cut fills the same normalized rectangle that was cloned with PrevColor.
				If RectangleCut Then
					Dim OtherSB As New SolidBrush(PrevColor)
					Dim myRectangle As New Rectangle(Math.Min(Xdown, xx), Math.Min(Ydown, yy), FirstCopyW, FirstCopyH)
					G.FillRectangle(OtherSB, myRectangle)
					OtherSB.Dispose()
					picDrawOn.Refresh()
				End If
			End If
			
			If ScreenToClipBoard = False And MyCropCircles = False Then
				'  used For cut And copy
				mnuEditMove_Click(sender, e)
			End If
			SetUpForSwirl(sender, e)
		End If
	End Sub
	''' <summary>
	''' Three-point DrawImage maps the image's upper-left, upper-right and lower-left corners to
	''' points(0) to points(2), and the fourth corner completes a parallelogram. Each checked item
	''' assigns all three points, so a later checked item overrides an earlier one; if none is
	''' checked, all three stay at the origin.
	''' </summary>
	Public Sub MU_CopyWarp()
		' I Made a sub for this
		' Works
		If MyCopyWarp Then
			On Error Resume Next
			If KidsMenu1 = True Or MyKidsMenu = True Then Exit Sub
			Dim points(2) As Point
			Const ratio As Integer = 2
			' W is half of CopyHold's width, rounded, and H is its full height.
			Dim W As Integer = CopyHold.Width / ratio
			Dim H As Integer = CopyHold.Height
			'TOP LEFT
			If mnuEditWarpBottomLeft.Checked Then
				points(0) = New Point((xx - W), Ydown)
				points(1) = New Point(xx + W, yy)
				points(2) = New Point(Xdown - W, Ydown + H)
			End If
			
			'BOTTOM LEFT
			If mnuEditWarpTopRightResize.Checked Then
				points(0) = New Point(Xdown - W, yy)
				points(1) = New Point(xx + W, yy)
				points(2) = New Point(Xdown - W, Ydown + H)
			End If
			
			'TOP RIGHT SIDE
			If mnuEditWarpLeftSide.Checked Then
				points(0) = New Point(Xdown - W, Ydown)
				points(1) = New Point(xx + W, yy)
				points(2) = New Point(Xdown - W, Ydown + H)
			End If
			
			'TOP LEFT SIDE
			If mnuEditWarpRightSide.Checked Then
				points(0) = New Point((xx - W), yy)
				points(1) = New Point(Xdown + W, Ydown)
				points(2) = New Point((xx - W), yy + H)
			End If
			
			'BOTTOM LEFT SIDE
			If mnuEditWarpTop.Checked Then
				' For example, with CopyHold 60 by 40, press (100,50) and release (130,90), the
				' top edge runs from (70,50) to (130,50) and the lower-left corner lands at
				' (100,130).
				points(0) = New Point(Xdown + -W, Ydown)
				points(1) = New Point(Xdown + W, Ydown)
				points(2) = New Point(xx + -W, yy + H)
			End If
			
			'BOTTOM RIGHT SIDE
			If mnuEditWarpBottomLeftTopRight.Checked Then
				points(0) = New Point((xx - W), yy)
				points(1) = New Point(Xdown + W, Ydown)
				points(2) = New Point(Xdown - W, Ydown + H)
			End If
			
			'TOP RIGHT
			If mnuEditWarpTopLeft.Checked Then
				points(0) = New Point(Xdown - W, Ydown)
				points(1) = New Point(xx + W, yy)
				points(2) = New Point(xx - W, yy + H)
			End If
			
			'BOTTOM THRU
			If mnuEditWarpBottom.Checked Then
				points(0) = New Point(xx + -W, yy)
				points(1) = New Point(xx + W, yy)
				points(2) = New Point(Xdown - W, Ydown + H)
			End If
			
			G.DrawImage(picHold.Image, points)
			picDrawOn.Refresh()
			
		End If
	End Sub
	''' <summary>
	''' Works only when BitMaped is True after CheckForBitMap. Every offset is a multiple of
	''' PenWidth, so the cube grows with the pen.
	''' </summary>
	Public Sub MU_Cube()
		If MyCubeNow Then
			On Error Resume Next
			CheckForBitMap()
			If BitMaped = True Then
				
				HoldColor = PenColor
				
				Dim points(2) As Point
				Dim pp As Single = PenWidth
				
				' The front face is 32pp wide and 28pp tall around (xx, yy), e.g. PenWidth 2 gives
				' corners (xx-32, yy-8), (xx+32, yy-8) and (xx-32, yy+48).
				points(0) = New Point(xx - 16 * pp, yy - 4 * pp)
				points(1) = New Point(xx + 16 * pp, yy - 4 * pp)
				points(2) = New Point(xx - 16 * pp, yy + 24 * pp)
				
				
				Dim points2(2) As Point
				Dim points3(2) As Point
				
				If mnuEditCubeRight.Checked Then
					
					' The top face's lower-left corner is the front's upper-left, and its top edge
					' sits 9pp higher and 12pp further right. The side face spans from the front's
					' right edge up to (xx+28pp, yy-13pp).
					points2(0) = New Point(xx - 4 * pp, yy - 13 * pp)
					points2(1) = New Point(xx + 28 * pp, yy - 13 * pp)
					points2(2) = New Point(xx - 16 * pp, yy - 4 * pp)
					
					points3(0) = New Point(xx + 16 * pp, yy - 4 * pp)
					points3(1) = New Point(xx + 28 * pp, yy - 13 * pp)
					points3(2) = New Point(xx + 16 * pp, yy + 24 * pp)
					
				Else
					
					' The mirrored layout leans the top face 12pp to the left and attaches the
					' side face to the front's left edge.
					points2(0) = New Point(xx - 28 * pp, yy - 13 * pp)
					points2(1) = New Point(xx + 4 * pp, yy - 13 * pp)
					points2(2) = New Point(xx - 16 * pp, yy - 4 * pp)
					
					points3(0) = New Point(xx - 16 * pp, yy - 4 * pp)
					points3(1) = New Point(xx - 28 * pp, yy - 13 * pp)
					points3(2) = New Point(xx - 16 * pp, yy + 24 * pp)
				End If
				
				
				' The faces are drawn front, top, then side, so later faces paint over earlier
				' ones where they overlap.
				G.DrawImage(picHold.Image, points)
				G.DrawImage(picHold.Image, points2)
				G.DrawImage(picHold.Image, points3)
				
				
				picDrawOn.Refresh()
				PenColor = HoldColor
			End If
		End If
	End Sub
	
End Class
