' Menu handlers for a painting form that re-run the last chosen tool, switch on the oil brush
' tools, draw the oil submenu headings themselves, and start the ellipse copy tools. Each oil
' handler calls TurnOff first, then fills shared class-level brush fields such as RadiusPoints,
' AnglePoints, ColorSoftValue, PenColor and PenWidth. Each oil handler also stores LastMenu = 2
' and its own LastFunction code, and mnuEditMoveOFF_Click reads that pair later to call the
' matching handler again. The heading items are owner drawn, and each DrawItem/MeasureItem pair
' must use the same caption and font so the measured size fits the painted text. The ellipse mask
' handler relies on the plain ellipse handler running first and then changes its flags and menu
' checks.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D

Imports Microsoft.Win32
Imports Microsoft.VisualBasic.ControlChars
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports VBOLock

Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Shared "resume" action: TurnOff runs, then LastMenu chooses which Get...Function dispatcher
	''' replays the tool recorded by LastFunction. The tests are separate Ifs, not ElseIf, and each
	''' one reads LastMenu again. If a replayed handler stores a higher LastMenu, a later If in this
	''' same call also fires. A LastMenu outside 1 to 7 leaves only the TurnOff effect.
	''' </summary>
	Private Sub mnuEditMoveOFF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditMoveOFF.Click
		
		' Runs before any dispatch, so the replayed handler starts from the state TurnOff leaves.
		TurnOff()
		
		'****************************************
		'THIS IS GETTING THE LAST FUNCTION'******
		'*****************************************
		
		
		If LastMenu = 1 Then
			GetLastEditFunction(sender, e)
		End If
		' The oil handlers in this file all store LastMenu = 2, so resuming after an oil tool goes
		' through GetLastDrawFunction.
		If LastMenu = 2 Then
			GetLastDrawFunction(sender, e)
		End If
		If LastMenu = 3 Then
			GetLastPaintFunction(sender, e)
		End If
		
		If LastMenu = 4 Then
			GetLastShapesFunction(sender, e)
		End If
		If LastMenu = 5 Then
			GetLastThingsFunction(sender, e)
		End If
		If LastMenu = 6 Then
			GetLastTextFunction(sender, e)
		End If
		If LastMenu = 7 Then
			GetLastKidsFunction(sender, e)
		End If
		
		
	End Sub
	''' <summary>
	''' Maps a LastFunction code to the handler that first set it, passing the original sender and e
	''' on. Codes 22 to 25, and any code below 1 or above 35, have no case and fall to
	''' mnuDrawOn_Click. For example, LastFunction = 24 turns drawing on instead of replaying a
	''' tool.
	''' </summary>
	Private Sub GetLastKidsFunction(ByVal sender As Object, ByVal e As System.EventArgs)
		Select Case LastFunction
			Case 1 : mnuShapesQuickBlocks_Click(sender, e)
			Case 2 : mnuShapesDash_Click(sender, e)
			Case 3 : mnuShapesDot_Click(sender, e)
				
			Case 4 : mnuShapesDashDot_Click(sender, e)
			Case 5 : mnuShapesDashDotDot_Click(sender, e)
			Case 6 : mnuShapesSolid_Click(sender, e)
				
			Case 7 : mnuShapesStar5Sized_Click(sender, e)
			Case 8 : mnuShapesStar6Sized_Click(sender, e)
			Case 9 : mnuThingsBlobs_Click(sender, e)
			Case 10 : mnuSnowFlakesNarrow_Click(sender, e)
			Case 11 : mnuSnowFlakesMedium_Click(sender, e)
			Case 12 : mnuSnowFlakesWide_Click(sender, e)
				
			Case 13 : mnuDrawTaperSolid_Click(sender, e)
			Case 14 : mnuDrawTaperChanging_Click(sender, e)
			Case 15 : mnuDrawingBlendToPreviousSlow_Click(sender, e)
			Case 16 : mnuThingsTubesWline_Click(sender, e)
				
			Case 17 : mnuPlayingRibbonWrite_Click(sender, e)
			Case 18 : mnuThingsKaleidoScopeSmall_Click(sender, e)
			Case 19 : mnuThingsKaleidoScopeMedium_Click(sender, e)
			Case 20 : mnuThingsKaleidoScopeLarge_Click(sender, e)
			Case 21 : mnuThingsWings_Click(sender, e)
				
				
			Case 26 : mnuThingsFuzzyWorm_Click(sender, e)
			Case 27 : mnuThingsFuzzy_Click(sender, e)
			Case 28 : mnuThingsBeetle_Click(sender, e)
			Case 29 : mnuThingsBeetleEater_Click(sender, e)
			' Code 30 calls the handler named with a _1 suffix, so a rename of that handler must
			' be followed here.
			Case 30 : mnuKidsDesignDrawSmall_Click_1(sender, e)
			Case 31 : mnuKidsDesignDrawMedium_Click(sender, e)
			Case 32 : mnuKidsDesignDrawLarge_Click(sender, e)
				
				
			Case 33 : mnuKidsDesignDrawLines_Click(sender, e)
			Case 34 : mnuKidsDesignDrawLinesLeft_Click(sender, e)
			Case 35 : mnuKidsDesignDrawLinesBoth_Click(sender, e)
				
				
				
			' Default for any unmatched code, so the resume action always ends with some tool
			' active.
			Case Else : mnuDrawOn_Click(sender, e)
		End Select
	End Sub
	''' <summary>
	''' One of three menu items that share the resume behaviour by forwarding their own sender and
	''' e.
	''' </summary>
	Private Sub mnuCreturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCreturn.Click
		mnuEditMoveOFF_Click(sender, e)
	End Sub
	
	Private Sub mnuCreturn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCreturn2.Click
		mnuEditMoveOFF_Click(sender, e)
	End Sub
	
	Private Sub mnuFillResume_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFillResume.Click
		mnuEditMoveOFF_Click(sender, e)
	End Sub
	
	''' <summary>
	''' Light one-colour oil brush. The fields set here are the brush shape: RadiusPoints 5 and
	''' AnglePoints 15, radius divisors 10 and 2, and an angle sweep from 1 to 360.
	''' </summary>
	Private Sub mnuDrawOil1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawOil1.Click
		TurnOff()
		MyOil = True
		MyOil1 = True
		PenWidth = 60
		PenColor = System.Drawing.Color.Yellow
		PointWidth = 1
		RadiusPoints = 5
		AnglePoints = 15
		radFromDiv = 10
		radToDiv = 2
		angleFrom = 1
		angleTo = 360
		OneColorOil = True
		' The LDOT value is overwritten at once, so ColorSoftValue ends at 50 for this tool.
		ColorSoftValue = LDOT
		ColorSoftValue = 50
		
		' Marks the new-lines parent and this item as default (bold) and checks this item, so the
		' menu shows which tool is active.
		mnuDrawNewLines.DefaultItem = True
		mnuDrawOil1.Checked = True
		mnuDrawOil1.DefaultItem = True
		
		
		' These stored values replace the Yellow colour and the width of 60 set above, so the
		' final pen comes from LDOCC and LDOW. The width index then matches that stored width.
		PenColor = LDOCC
		PrevColor = LDOPC
		CurrentWidthIndex = LDOI
		PenWidth = LDOW
		' The status text is built from the same LDOW as PenWidth, so LDOW = 60 gives "  Width =
		' 60".
		WidthMsg = "  Width = " & LDOW
		TransparencyMsg = "  Transparency = " & 50
		' LastMenu 2 with LastFunction 3 is the pair the resume handler reads to bring this tool
		' back.
		LastMenu = 2
		
		LastFunction = 3
		' Oil1 and Light2Oil1 both raise F271. Oil2 and Medium2Oil2 raise F273. The three Oil3
		' variants raise F272.
		F271 = True
	End Sub
	
	''' <summary>
	''' Medium one-colour oil: a denser shape than Oil1, with RadiusPoints 4 and AnglePoints 10. The
	''' second assignment at 164 leaves ColorSoftValue at 10.
	''' </summary>
	Private Sub mnuDrawOil2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawOil2.Click
		TurnOff()
		MyOil = True
		MyOil2 = True
		PenWidth = 60
		PenColor = System.Drawing.Color.Yellow
		PointWidth = 1
		RadiusPoints = 4
		AnglePoints = 10
		radFromDiv = 10
		radToDiv = 2
		angleFrom = 1
		angleTo = 360
		OneColorOil = True
		ColorSoftValue = LDOT
		ColorSoftValue = 10
		
		mnuDrawNewLines.DefaultItem = True
		mnuDrawOil2.Checked = True
		mnuDrawOil2.DefaultItem = True
		
		
		PenColor = LDOCC
		PrevColor = LDOPC
		CurrentWidthIndex = LDOI
		PenWidth = LDOW
		WidthMsg = "  Width = " & LDOW
		TransparencyMsg = "  Transparency = " & 7
		LastMenu = 2
		
		' Code 4 records this tool for the resume action.
		LastFunction = 4
		F273 = True
	End Sub
	
	''' <summary>
	''' Heavy one-colour oil: RadiusPoints 3 and AnglePoints 8, with ColorSoftValue ending at 70
	''' after the overwrite at 198.
	''' </summary>
	Private Sub mnuDrawOil3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawOil3.Click
		TurnOff()
		MyOil = True
		MyOil3 = True
		PenWidth = 60
		PenColor = System.Drawing.Color.Yellow
		PointWidth = 1
		RadiusPoints = 3
		AnglePoints = 8
		radFromDiv = 10
		radToDiv = 2
		angleFrom = 1
		angleTo = 360
		OneColorOil = True
		ColorSoftValue = LDOT
		ColorSoftValue = 70
		
		mnuDrawNewLines.DefaultItem = True
		mnuDrawOil3.Checked = True
		mnuDrawOil3.DefaultItem = True
		
		
		PenColor = LDOCC
		PrevColor = LDOPC
		CurrentWidthIndex = LDOI
		PenWidth = LDOW
		WidthMsg = "  Width = " & LDOW
		TransparencyMsg = "  Transparency = " & 4
		LastMenu = 2
		
		LastFunction = 5
		F272 = True
	End Sub
	
	''' <summary>
	''' Two-colour version of the light oil. TwoColorOil is set in place of OneColorOil, and MyOil1
	''' keeps the Oil1 stroke style.
	''' </summary>
	Private Sub mnuDrawLight2Oil1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawLight2Oil1.Click
		TurnOff()
		MyOil = True
		MyOil1 = True
		TwoColorOil = True
		PenColor = System.Drawing.Color.Yellow
		PenWidth = 60
		PointWidth = 1
		RadiusPoints = 3
		AnglePoints = 8
		radFromDiv = 10
		radToDiv = 2
		angleFrom = 1
		angleTo = 360
		ColorSoftValue = LDOT
		' The overwrite leaves ColorSoftValue at 50, the same as the one-colour light brush.
		ColorSoftValue = 50
		
		PenColor = LDOCC
		PrevColor = LDOPC
		CurrentWidthIndex = LDOI
		PenWidth = LDOW
		WidthMsg = "  Width = " & LDOW
		TransparencyMsg = "  Transparency = " & 50
		' Both new-lines submenu parents are marked default, so the bold path leads to this item
		' whichever parent holds it.
		mnuDrawNewLines.DefaultItem = True
		mnuDrawNewLines2.DefaultItem = True
		
		mnuDrawLight2Oil1.DefaultItem = True
		mnuDrawLight2Oil1.Checked = True
		LastMenu = 2
		
		' Two-colour tools use codes 38 to 42 instead of 3 to 5. The resume path can then tell
		' them apart from the one-colour tools that share the MyOil1/2/3 flags.
		LastFunction = 38
		F271 = True
	End Sub
	
	''' <summary>
	''' Two-colour medium oil. Width and colour come only from LDOW and LDOCC here, with no Yellow
	''' or 60 set first, and ColorSoftValue ends at 1.
	''' </summary>
	Private Sub mnuDrawMedium2Oil2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawMedium2Oil2.Click
		TurnOff()
		MyOil = True
		MyOil2 = True
		TwoColorOil = True
		PointWidth = 1
		RadiusPoints = 4
		AnglePoints = 10
		radFromDiv = 10
		radToDiv = 2
		angleFrom = 1
		angleTo = 360
		ColorSoftValue = LDOT
		ColorSoftValue = 1
		
		PenColor = LDOCC
		PrevColor = LDOPC
		CurrentWidthIndex = LDOI
		PenWidth = LDOW
		WidthMsg = "  Width = " & LDOW
		TransparencyMsg = "  Transparency = " & 1
		' Clears the default mark on the first new-lines parent, so only mnuDrawNewLines2 shows
		' bold for this tool.
		mnuDrawNewLines.DefaultItem = False
		mnuDrawNewLines2.DefaultItem = True
		
		mnuDrawMedium2Oil2.Checked = True
		mnuDrawMedium2Oil2.DefaultItem = True
		LastMenu = 2
		
		LastFunction = 39
		F273 = True
	End Sub
	
	''' <summary>
	''' Two-colour heavy oil with the same shape values as Oil3 (3 radius and 8 angle points,
	''' softness 70), recorded as code 40.
	''' </summary>
	Private Sub mnuDrawHeavy2Oil3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawHeavy2Oil3.Click
		TurnOff()
		MyOil = True
		MyOil3 = True
		TwoColorOil = True
		PenWidth = 60
		PointWidth = 1
		RadiusPoints = 3
		AnglePoints = 8
		radFromDiv = 10
		radToDiv = 2
		angleFrom = 1
		angleTo = 360
		ColorSoftValue = LDOT
		ColorSoftValue = 70
		
		PenColor = LDOCC
		PrevColor = LDOPC
		CurrentWidthIndex = LDOI
		PenWidth = LDOW
		WidthMsg = "  Width = " & LDOW
		TransparencyMsg = "  Transparency = " & 4
		mnuDrawNewLines2.DefaultItem = True
		
		mnuDrawHeavy2Oil3.Checked = True
		mnuDrawHeavy2Oil3.DefaultItem = True
		LastMenu = 2
		
		LastFunction = 40
		F272 = True
	End Sub
	
	''' <summary>
	''' Very heavy variant of the heavy brush. PointWidth is 2 instead of 1, and radFromDiv is 6
	''' instead of 10, while the other shape values and the code pattern stay the same.
	''' </summary>
	Private Sub mnuDrawVeryHeavy2Oil3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawVeryHeavy2Oil3.Click
		TurnOff()
		MyOil = True
		MyOil3 = True
		TwoColorOil = True
		PenWidth = 60
		PointWidth = 2
		RadiusPoints = 3
		AnglePoints = 8
		radFromDiv = 6
		radToDiv = 2
		angleFrom = 1
		angleTo = 360
		ColorSoftValue = LDOT
		ColorSoftValue = 70
		
		PenColor = LDOCC
		PrevColor = LDOPC
		CurrentWidthIndex = LDOI
		PenWidth = LDOW
		WidthMsg = "  Width = " & LDOW
		TransparencyMsg = "  Transparency = " & 4
		
		mnuDrawNewLines2.DefaultItem = True
		mnuDrawVeryHeavy2Oil3.Checked = True
		mnuDrawVeryHeavy2Oil3.DefaultItem = True
		LastMenu = 2
		
		' Code 42 records this tool, so resume can bring it back apart from the plain heavy brush.
		LastFunction = 42
		F272 = True
	End Sub
	''' <summary>
	''' Owner-drawn heading: fills the whole item rectangle light yellow, then draws the caption in
	''' red inside that rectangle. The font is passed the caption text as its family name, and when
	''' no installed family matches, .NET substitutes its default family, so the text shows in that
	''' family at 8pt bold.
	''' </summary>
	Private Sub mnuDrawHeading1Oil2_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuDrawHeading1Oil2.DrawItem
		Dim oItemBounds As System.Drawing.RectangleF
		
		Dim myFont As New Font("  * ^ TRANSPARENCY *", 8, FontStyle.Bold)
		oItemBounds = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, oItemBounds)
		
		
		e.Graphics.DrawString("  * ^ TRANSPARENCY *", myFont, Brushes.Red, oItemBounds)
		' The font is created on each paint and released here, while the stock Brushes are shared
		' system brushes and must not be disposed.
		myFont.Dispose()
		
	End Sub
	''' <summary>
	''' Sizes the item from the same caption and font that DrawItem uses. If the two strings drift
	''' apart, the text is clipped or leaves a gap.
	''' </summary>
	Private Sub mnuDrawHeading1Oil2_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuDrawHeading1Oil2.MeasureItem
		Dim toFont As Font = New Font("  * ^ TRANSPARENCY *", 8, FontStyle.Bold)
		' controlsSize is a class field that each MeasureItem here overwrites, so it only holds
		' the most recent measurement.
		controlsSize = e.Graphics.MeasureString("  * ^ TRANSPARENCY *", toFont)
		toFont.Dispose()
		' CInt rounds to the nearest whole number, so a measured 120.6 by 13.4 becomes a 121 by 13
		' item.
		e.ItemHeight = CInt(controlsSize.Height)
		e.ItemWidth = CInt(controlsSize.Width)
	End Sub
	''' <summary>
	''' Second heading in this oil submenu, built like the first with a different caption. Its
	''' MeasureItem must repeat the same text.
	''' </summary>
	Private Sub mnuDrawHeading2Oil2_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuDrawHeading2Oil2.DrawItem
		Dim oItemBounds As System.Drawing.RectangleF
		
		Dim myFont As New Font("* FOR MORE TEXTURE *", 8, FontStyle.Bold)
		oItemBounds = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, oItemBounds)
		
		
		e.Graphics.DrawString("* FOR MORE TEXTURE *", myFont, Brushes.Red, oItemBounds)
		myFont.Dispose()
		
	End Sub
	Private Sub mnuDrawHeading2Oil2_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuDrawHeading2Oil2.MeasureItem
		Dim toFont As Font = New Font("* FOR MORE TEXTURE *", 8, FontStyle.Bold)
		controlsSize = e.Graphics.MeasureString("* FOR MORE TEXTURE *", toFont)
		toFont.Dispose()
		e.ItemHeight = CInt(controlsSize.Height)
		e.ItemWidth = CInt(controlsSize.Width)
	End Sub
	''' <summary>
	''' The leading spaces are drawn and measured, so they push the caption right and widen the item
	''' by the width of those spaces.
	''' </summary>
	Private Sub mnuDrawHeading3Oil2_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuDrawHeading3Oil2.DrawItem
		Dim oItemBounds As System.Drawing.RectangleF
		
		Dim myFont As New Font("             *APPEARANCE *", 8, FontStyle.Bold)
		oItemBounds = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, oItemBounds)
		
		
		e.Graphics.DrawString("             *APPEARANCE *", myFont, Brushes.Red, oItemBounds)
		myFont.Dispose()
		
	End Sub
	Private Sub mnuDrawHeading3Oil2_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuDrawHeading3Oil2.MeasureItem
		Dim toFont As Font = New Font("             *APPEARANCE *", 8, FontStyle.Bold)
		controlsSize = e.Graphics.MeasureString("             *APPEARANCE *", toFont)
		toFont.Dispose()
		e.ItemHeight = CInt(controlsSize.Height)
		e.ItemWidth = CInt(controlsSize.Width)
	End Sub
	''' <summary>
	''' Same caption and drawing as mnuDrawHeading1Oil2 but wired to the other oil submenu. A
	''' caption change has to be made in both pairs.
	''' </summary>
	Private Sub mnuDrawOilHeading1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuDrawOilHeading1.DrawItem
		
		Dim oItemBounds As System.Drawing.RectangleF
		
		Dim myFont As New Font("  * ^ TRANSPARENCY *", 8, FontStyle.Bold)
		oItemBounds = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, oItemBounds)
		
		
		e.Graphics.DrawString("  * ^ TRANSPARENCY *", myFont, Brushes.Red, oItemBounds)
		myFont.Dispose()
		
	End Sub
	
	''' <summary>
	''' The measure uses the same caption as the DrawItem above, so the item width fits the painted
	''' text.
	''' </summary>
	Private Sub mnuDrawOilHeading1_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuDrawOilHeading1.MeasureItem
		Dim toFont As Font = New Font("  * ^ TRANSPARENCY *", 8, FontStyle.Bold)
		controlsSize = e.Graphics.MeasureString("  * ^ TRANSPARENCY *", toFont)
		toFont.Dispose()
		e.ItemHeight = CInt(controlsSize.Height)
		e.ItemWidth = CInt(controlsSize.Width)
		
	End Sub
	''' <summary>
	''' Matches mnuDrawHeading2Oil2 for the other submenu.
	''' </summary>
	Private Sub mnuDrawOilHeading2_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuDrawOilHeading2.DrawItem
		Dim oItemBounds As System.Drawing.RectangleF
		Dim myFont As New Font("* FOR MORE TEXTURE *", 8, FontStyle.Bold)
		oItemBounds = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, oItemBounds)
		
		
		e.Graphics.DrawString("* FOR MORE TEXTURE *", myFont, Brushes.Red, oItemBounds)
		myFont.Dispose()
		
	End Sub
	Private Sub mnuDrawOilHeading2_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuDrawOilHeading2.MeasureItem
		Dim toFont As Font = New Font("* FOR MORE TEXTURE *", 8, FontStyle.Bold)
		controlsSize = e.Graphics.MeasureString("* FOR MORE TEXTURE *", toFont)
		toFont.Dispose()
		e.ItemHeight = CInt(controlsSize.Height)
		e.ItemWidth = CInt(controlsSize.Width)
	End Sub
	''' <summary>
	''' Indented caption, the same as the third heading in the other submenu. The spaces set both
	''' its position and its measured width.
	''' </summary>
	Private Sub mnuDrawOilHeading3_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuDrawOilHeading3.DrawItem
		Dim oItemBounds As System.Drawing.RectangleF
		
		Dim myFont As New Font("             *APPEARANCE *", 8, FontStyle.Bold)
		oItemBounds = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, oItemBounds)
		
		
		e.Graphics.DrawString("             *APPEARANCE *", myFont, Brushes.Red, oItemBounds)
		myFont.Dispose()
		
	End Sub
	Private Sub mnuDrawOilHeading3_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuDrawOilHeading3.MeasureItem
		Dim toFont As Font = New Font("             *APPEARANCE *", 8, FontStyle.Bold)
		controlsSize = e.Graphics.MeasureString("             *APPEARANCE *", toFont)
		toFont.Dispose()
		e.ItemHeight = CInt(controlsSize.Height)
		e.ItemWidth = CInt(controlsSize.Width)
	End Sub
	''' <summary>
	''' Fourth heading, used only in the oil menus, with its own caption. The measure handler below
	''' must carry the same string.
	''' </summary>
	Private Sub mnuDrawOilHeading4_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuDrawOilHeading4.DrawItem
		Dim oItemBounds As System.Drawing.RectangleF
		
		Dim myFont As New Font("* LESS TRANSPARENCY *", 8, FontStyle.Bold)
		oItemBounds = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, oItemBounds)
		
		
		e.Graphics.DrawString("* LESS TRANSPARENCY *", myFont, Brushes.Red, oItemBounds)
		myFont.Dispose()
		
	End Sub
	Private Sub mnuDrawOilHeading4_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuDrawOilHeading4.MeasureItem
		Dim toFont As Font = New Font("* LESS TRANSPARENCY *", 8, FontStyle.Bold)
		controlsSize = e.Graphics.MeasureString("* LESS TRANSPARENCY *", toFont)
		toFont.Dispose()
		e.ItemHeight = CInt(controlsSize.Height)
		e.ItemWidth = CInt(controlsSize.Width)
	End Sub
	''' <summary>
	''' The single leading space is drawn and counted in the width like the rest of the caption.
	''' </summary>
	Private Sub mnuDrawOilHeading5_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuDrawOilHeading5.DrawItem
		Dim oItemBounds As System.Drawing.RectangleF
		
		Dim myFont As New Font(" * FOR MORE SPARKLE *", 8, FontStyle.Bold)
		oItemBounds = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, oItemBounds)
		
		
		e.Graphics.DrawString(" * FOR MORE SPARKLE *", myFont, Brushes.Red, oItemBounds)
		myFont.Dispose()
		
	End Sub
	Private Sub mnuDrawOilHeading5_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuDrawOilHeading5.MeasureItem
		Dim toFont As Font = New Font(" * FOR MORE SPARKLE *", 8, FontStyle.Bold)
		controlsSize = e.Graphics.MeasureString(" * FOR MORE SPARKLE *", toFont)
		toFont.Dispose()
		e.ItemHeight = CInt(controlsSize.Height)
		e.ItemWidth = CInt(controlsSize.Width)
	End Sub
	''' <summary>
	''' The other submenu's copy of the "LESS TRANSPARENCY" heading, kept in step with
	''' mnuDrawOilHeading4.
	''' </summary>
	Private Sub mnuDrawHeading4Oil2_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuDrawHeading4Oil2.DrawItem
		Dim oItemBounds As System.Drawing.RectangleF
		
		Dim myFont As New Font("* LESS TRANSPARENCY *", 8, FontStyle.Bold)
		oItemBounds = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, oItemBounds)
		
		
		e.Graphics.DrawString("* LESS TRANSPARENCY *", myFont, Brushes.Red, oItemBounds)
		myFont.Dispose()
		
	End Sub
	Private Sub mnuDrawHeading4Oil2_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuDrawHeading4Oil2.MeasureItem
		Dim toFont As Font = New Font("* LESS TRANSPARENCY *", 8, FontStyle.Bold)
		controlsSize = e.Graphics.MeasureString("* LESS TRANSPARENCY *", toFont)
		toFont.Dispose()
		e.ItemHeight = CInt(controlsSize.Height)
		e.ItemWidth = CInt(controlsSize.Width)
	End Sub
	''' <summary>
	''' The other submenu's copy of the "FOR MORE SPARKLE" heading, kept in step with
	''' mnuDrawOilHeading5.
	''' </summary>
	Private Sub mnuDrawHeading5Oil2_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuDrawHeading5Oil2.DrawItem
		Dim oItemBounds As System.Drawing.RectangleF
		
		Dim myFont As New Font(" * FOR MORE SPARKLE *", 8, FontStyle.Bold)
		oItemBounds = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, oItemBounds)
		
		
		e.Graphics.DrawString(" * FOR MORE SPARKLE *", myFont, Brushes.Red, oItemBounds)
		myFont.Dispose()
		
	End Sub
	Private Sub mnuDrawHeading5Oil2_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuDrawHeading5Oil2.MeasureItem
		Dim toFont As Font = New Font(" * FOR MORE SPARKLE *", 8, FontStyle.Bold)
		controlsSize = e.Graphics.MeasureString(" * FOR MORE SPARKLE *", toFont)
		toFont.Dispose()
		e.ItemHeight = CInt(controlsSize.Height)
		e.ItemWidth = CInt(controlsSize.Width)
	End Sub
	
	
	
	''' <summary>
	''' Builds masked ellipse copy on top of plain ellipse copy. The ellipse handler runs first, and
	''' its TurnOff and flag resets happen before MyEllipseMaskCopy is raised here. The menu marks
	''' are then moved from the selection-copy items to the masking items.
	''' </summary>
	Private Sub mnuEditMaskCopyEllipse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditMaskCopyEllipse.Click
		mnuEditEllipseCopy_Click(sender, e)
		mnuEditSelCopy.DefaultItem = False
		mnuEditEllipseCopy.Checked = False
		mnuEditMasking.DefaultItem = True
		mnuEditMaskCopyEllipse.Checked = True
		MyEllipseMaskCopy = True
	End Sub
	
	''' <summary>
	''' Starts ellipse-shaped copy. The mask and screen-copy flags are cleared so only MyEllipseCopy
	''' is active, and the width goes back to 1 with index 0.
	''' </summary>
	Private Sub mnuEditEllipseCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditEllipseCopy.Click
		' Any runtime error in the following statements is skipped and the next statement still
		' runs, so this handler never raises an error to its caller.
		On Error Resume Next
		
		TurnOff()
		
		
		MyMaskCopy = False
		MyMaskCopyScreen = False
		Masking = False
		MyEllipseCopy = True
		PenWidth = 1
		mnuEditSelCopy.DefaultItem = True
		mnuEditEllipseCopy.Checked = True
		
		CurrentWidthIndex = 0
		
		P.Width = 2
		
	End Sub
End Class
