' Draws Form1's owner-drawn menu entries as fixed labels. Each entry has a MeasureItem handler
' that sizes the item from its text and a DrawItem handler that fills the item's bounds and writes
' the same text. For an owner-drawn MenuItem, MeasureItem is raised before the item is painted, so
' the size chosen there sets the box that DrawItem later fills. Every MeasureItem handler passes
' its result through the form-level controlsSize field, and each one overwrites it. Three colour
' schemes appear: Bisque with black text for the three "FORM" entries, LightYellow with red for
' section headings, and AntiqueWhite with navy for the numbered kids menu entries.
Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
    

	''' <summary>
	''' Paints the options-form entry in the Bisque/black scheme. It fills the whole item rectangle
	''' first so none of the default menu background shows, then draws the label inside it. e.State
	''' is never read, so the entry looks the same whether highlighted or not.
	''' </summary>
	Private Sub mnuOptionsForm_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuOptionsForm.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("+ GLOBAL OPTIONS FORM +", 8, FontStyle.Bold)
		
		' Copying the integer Bounds into a RectangleF gives DrawString a layout box. The text
		' then wraps at word breaks and clips inside the item instead of running past its right
		' edge.
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.Bisque, rec)
        e.Graphics.DrawString("+ GLOBAL OPTIONS FORM +", myFont, Brushes.Black, rec)
        ' The font is released only after DrawString has used it. Moving this line above the draw
        ' call would make DrawString throw, because a disposed Font cannot be drawn with.
        myFont.Dispose()
		
	End Sub
	''' <summary>
	''' Sizes the lines/curves entry to fit its label. MeasureString returns a SizeF for the text in
	''' this bold 8-point font, and that size becomes the item's height and width.
	''' </summary>
	Private Sub mnuShapesLinesCurves_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("+ LINES/CURVES  FORM +", 8, FontStyle.Bold)
		
		' controlsSize is shared by the whole form, so this result replaces whatever the
		' previously run measure handler left there.
		controlsSize = e.Graphics.MeasureString("+ LINES/CURVES  FORM +", myFont)
		
		' With Option Strict Off, the Single values convert to Integer by VB's round-to-nearest,
		' ties-to-even. A measured 13.8 by 150.4 becomes 14 by 150, and a height of 12.5 becomes
		' 12.
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
		
	End Sub
	
	''' <summary>
	''' Draws the lines/curves entry with the same literal used when it was measured. If the two
	''' strings drift apart, the item box no longer matches the text drawn into it.
	''' </summary>
	Private Sub mnuShapesLinesCurves_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("+ LINES/CURVES  FORM +", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.Bisque, rec)
        e.Graphics.DrawString("+ LINES/CURVES  FORM +", myFont, Brushes.Black, rec)
		
	End Sub
	''' <summary>
	''' The doubled spaces inside this label are real characters to MeasureString, so they add to
	''' the measured width just like letters.
	''' </summary>
	Private Sub mnuShapesFixedShapes_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("+  FIXED SHAPES  FORM +", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("+  FIXED SHAPES  FORM +", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
		
	End Sub
	
	''' <summary>
	''' The Bisque fill and black text match the two form entries above, so the three read as one
	''' group.
	''' </summary>
	Private Sub mnuShapesFixedShapes_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("+  FIXED SHAPES  FORM +", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.Bisque, rec)
        e.Graphics.DrawString("+  FIXED SHAPES  FORM +", myFont, Brushes.Black, rec)
	End Sub
	
	''' <summary>
	''' Measures the paint-brushes heading and frees its font straight after MeasureString. This is
	''' fine because only the returned size is used after that point.
	''' </summary>
	Private Sub mnuBrushHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuBrushHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  PAINT  BRUSHES ***", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("***  PAINT  BRUSHES ***", myFont)
		myFont.Dispose()
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
	End Sub
	
	''' <summary>
	''' Section-heading style, LightYellow fill with red text, shared by every heading drawn in this
	''' file.
	''' </summary>
	Private Sub mnuBrushHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuBrushHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  PAINT  BRUSHES ***", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		' e.Bounds spans the full menu width, which can exceed this label's measured width when a
		' wider item sits in the same menu. Filling it keeps the heading's background continuous
		' across the row.
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("***  PAINT  BRUSHES ***", myFont, Brushes.Red, rec)
        ' Only the Font is disposed; Brushes.LightYellow and Brushes.Red are shared system brushes
        ' and stay alive.
        myFont.Dispose()
	End Sub
	''' <summary>
	''' The 8 is in points, while MeasureString on the menu's Graphics returns device pixels. On a
	''' 120-DPI display the same label measures 1.25 times what it does at 96 DPI.
	''' </summary>
	Private Sub mnuSprayHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuSprayHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("*** SPRAY  PAINTS ***", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("*** SPRAY  PAINTS ***", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
	End Sub
	
	''' <summary>
	''' Runs each time the menu repaints this item, building a new Font on every call.
	''' </summary>
	Private Sub mnuSprayHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuSprayHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("*** SPRAY  PAINTS ***", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("*** SPRAY  PAINTS ***", myFont, Brushes.Red, rec)
	End Sub
	
	''' <summary>
	''' Here the draw handler comes before its measure handler. Method order in the file has no
	''' effect, since each runs only when its own event is raised.
	''' </summary>
	Private Sub mnuEffectsHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEffectsHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("*** EFFECTS ***", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("*** EFFECTS ***", myFont, Brushes.Red, rec)
		
	End Sub
	''' <summary>
	''' MeasureString adds a little padding around the glyphs, so the item comes out slightly taller
	''' and wider than the bare text.
	''' </summary>
	Private Sub mnuEffectsHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEffectsHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("*** EFFECTS ***", 8, FontStyle.Bold)
		controlsSize = e.Graphics.MeasureString("*** EFFECTS ***", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
	End Sub
	''' <summary>
	''' Same measure steps for the uncover-image heading. The two spaces after the leading asterisks
	''' are counted in the width.
	''' </summary>
	Private Sub mnuObjectHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuObjectHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  UNCOVER IMAGE ***", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("***  UNCOVER IMAGE ***", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
	End Sub
	''' <summary>
	''' e.Bounds.X and e.Bounds.Y give the item's position inside the menu, so the fill and the text
	''' land on this row, not at the menu's top-left.
	''' </summary>
	Private Sub mnuObjectHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuObjectHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  UNCOVER IMAGE ***", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("***  UNCOVER IMAGE ***", myFont, Brushes.Red, rec)
	End Sub
	''' <summary>
	''' Sizes the drag-to-size heading; the measured height decides how tall this row is in the
	''' menu.
	''' </summary>
	Private Sub mnuSizeableHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuSizeableHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("*  DRAG MOUSE TO SIZE *", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("*  DRAG MOUSE TO SIZE *", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
		
	End Sub
	
	''' <summary>
	''' Red on LightYellow, like the other headings; only the label text sets it apart from them.
	''' </summary>
	Private Sub mnuSizeableHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuSizeableHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("*  DRAG MOUSE TO SIZE *", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("*  DRAG MOUSE TO SIZE *", myFont, Brushes.Red, rec)
	End Sub
	
	''' <summary>
	''' Draws the complex-curves heading. Its text must stay the same as in the measure handler
	''' below, or the drawn label may wrap or clip.
	''' </summary>
	Private Sub mnuShapesCurvesHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuShapesCurvesHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("* New - COMPLEX  CURVES *", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("* New - COMPLEX  CURVES *", myFont, Brushes.Red, rec)
	End Sub
	
	''' <summary>
	''' Measures the same label the draw handler above paints.
	''' </summary>
	Private Sub mnuShapesCurvesHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuShapesCurvesHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("* New - COMPLEX  CURVES *", 8, FontStyle.Bold)
		controlsSize = e.Graphics.MeasureString("* New - COMPLEX  CURVES *", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
	End Sub
	
	''' <summary>
	''' Draws the decorative-shapes heading into the full item rectangle.
	''' </summary>
	Private Sub mnuDecorativeHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuDecorativeHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("*  DECORATIVE  SHAPES *", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("*  DECORATIVE  SHAPES *", myFont, Brushes.Red, rec)
	End Sub
	''' <summary>
	''' Measures the decorative-shapes heading; the result again passes through controlsSize before
	''' reaching the event arguments.
	''' </summary>
	Private Sub mnuDecorativeHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuDecorativeHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("*  DECORATIVE  SHAPES *", 8, FontStyle.Bold)
		controlsSize = e.Graphics.MeasureString("*  DECORATIVE  SHAPES *", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
	End Sub
	
	''' <summary>
	''' The spaces around each slash are measured, which widens this item compared with writing the
	''' label without them.
	''' </summary>
	Private Sub mnuLinesHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuLinesHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("* LINES / ENDS / CURVES *", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("* LINES / ENDS / CURVES *", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
	End Sub
	
	''' <summary>
	''' DrawString starts at the rectangle's top-left, so the label is left-aligned with no margin
	''' beyond MeasureString's padding.
	''' </summary>
	Private Sub mnuLinesHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuLinesHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("* LINES / ENDS / CURVES *", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("* LINES / ENDS / CURVES *", myFont, Brushes.Red, rec)
	End Sub
	
	''' <summary>
	''' Measures the repeatable-shapes heading from its literal text.
	''' </summary>
	Private Sub mnuFixedHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuFixedHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  REPEATABLE  SHAPES ***", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("***  REPEATABLE  SHAPES ***", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
		
	End Sub
	
	''' <summary>
	''' Paints the repeatable-shapes heading with the same fill-then-text order as the others, so
	''' the text ends up on top.
	''' </summary>
	Private Sub mnuFixedHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuFixedHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  REPEATABLE  SHAPES ***", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("***  REPEATABLE  SHAPES ***", myFont, Brushes.Red, rec)
	End Sub
	
	''' <summary>
	''' This label mixes upper and lower case. MeasureString measures the actual glyphs, so the
	''' lowercase letters take up less width than an all-caps label of the same length would.
	''' </summary>
	Private Sub mnuSidesHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuSidesHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  Draw or Click 2 Sides ***", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("***  Draw or Click 2 Sides ***", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
		
	End Sub
	
	''' <summary>
	''' Draws the two-sides heading; the wording shown here must stay identical to the measured
	''' wording.
	''' </summary>
	Private Sub mnuSidesHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuSidesHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  Draw or Click 2 Sides ***", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("***  Draw or Click 2 Sides ***", myFont, Brushes.Red, rec)
	End Sub
	''' <summary>
	''' Measures the next-line heading; the slash and double space are counted like letters.
	''' </summary>
	Private Sub mnuClickLineHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuClickLineHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  Draw/Click Next Line ***", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("***  Draw/Click Next Line ***", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
		
	End Sub
	
	''' <summary>
	''' Paints the next-line heading in the shared heading colours.
	''' </summary>
	Private Sub mnuClickLineHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuClickLineHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  Draw/Click Next Line ***", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("***  Draw/Click Next Line ***", myFont, Brushes.Red, rec)
	End Sub
	''' <summary>
	''' Measures the kids picture menus heading.
	''' </summary>
	Private Sub mnuKidsPicHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuKidsPicHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  KIDS  PICTURE  MENUS ***", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("***  KIDS  PICTURE  MENUS ***", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
		
	End Sub
	
	''' <summary>
	''' The heading colours here separate this label from the AntiqueWhite numbered entries that
	''' follow.
	''' </summary>
	Private Sub mnuKidsPicHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuKidsPicHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  KIDS  PICTURE  MENUS ***", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("***  KIDS  PICTURE  MENUS ***", myFont, Brushes.Red, rec)
	End Sub
	
	''' <summary>
	''' Measures the more-kids heading.
	''' </summary>
	Private Sub mnuKidsMoreHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuKidsMoreHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  MORE  KIDS  STUFF ***", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("***  MORE  KIDS  STUFF ***", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
		
	End Sub
	
	''' <summary>
	''' Paints the more-kids heading.
	''' </summary>
	Private Sub mnuKidsMoreHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuKidsMoreHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("***  MORE  KIDS  STUFF ***", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("***  MORE  KIDS  STUFF ***", myFont, Brushes.Red, rec)
	End Sub
	
	''' <summary>
	''' The run of spaces before "(MENU 1)" is measured like any other characters and widens the
	''' item. With a proportional font, where the bracketed part ends up still depends on how wide
	''' each label's first words are.
	''' </summary>
	Private Sub mnuKidsMenu1_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuKidsMenu1.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("1.  FILE / EDIT          (MENU 1)", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("1.  FILE / EDIT          (MENU 1)", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
		
	End Sub
	
	''' <summary>
	''' The AntiqueWhite fill with navy text marks the three numbered kids entries, setting them
	''' apart from the red headings.
	''' </summary>
	Private Sub mnuKidsMenu1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuKidsMenu1.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("1.  FILE / EDIT          (MENU 1)", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.AntiqueWhite, rec)
        e.Graphics.DrawString("1.  FILE / EDIT          (MENU 1)", myFont, Brushes.Navy, rec)
	End Sub
	
	''' <summary>
	''' Fewer padding spaces than entry 1, because "DRAW / PAINT" is longer than "FILE / EDIT"; the
	''' total measured width still follows the actual glyph widths.
	''' </summary>
	Private Sub mnuKidsMenu2_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuKidsMenu2.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("2.  DRAW / PAINT    (MENU 2)", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("2.  DRAW / PAINT    (MENU 2)", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
		
	End Sub
	
	''' <summary>
	''' Paints entry 2 in the numbered-entry colours.
	''' </summary>
	Private Sub mnuKidsMenu2_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuKidsMenu2.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("2.  DRAW / PAINT    (MENU 2)", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.AntiqueWhite, rec)
        e.Graphics.DrawString("2.  DRAW / PAINT    (MENU 2)", myFont, Brushes.Navy, rec)
	End Sub
	
	''' <summary>
	''' Measures entry 3, including its doubled and padding spaces.
	''' </summary>
	Private Sub mnuKidsMenu3_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuKidsMenu3.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("3.  BUILD  SHAPES    (MENU 3)", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("3.  BUILD  SHAPES    (MENU 3)", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
		
	End Sub
	
	''' <summary>
	''' Paints entry 3; its literal must match the one measured above.
	''' </summary>
	Private Sub mnuKidsMenu3_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuKidsMenu3.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("3.  BUILD  SHAPES    (MENU 3)", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.AntiqueWhite, rec)
        e.Graphics.DrawString("3.  BUILD  SHAPES    (MENU 3)", myFont, Brushes.Navy, rec)
	End Sub
	
	''' <summary>
	''' Of the labels in this file, this one has the most characters. Mixed case and spaces affect
	''' its width, so the character count alone doesn't fix its measured size.
	''' </summary>
	Private Sub mnuCopyHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuCopyHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("** COPY to ClipBoard and  HOLD AREA **", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("** COPY to ClipBoard and  HOLD AREA **", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
		
	End Sub
	
	''' <summary>
	''' Paints the copy heading with the shared heading colours.
	''' </summary>
	Private Sub mnuCopyHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuCopyHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("** COPY to ClipBoard and  HOLD AREA **", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("** COPY to ClipBoard and  HOLD AREA **", myFont, Brushes.Red, rec)
	End Sub
	''' <summary>
	''' Measures the change-hold-area heading.
	''' </summary>
	Private Sub mnuEditChangeHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditChangeHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("*** CHANGE HOLD AREA IMAGE ***", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("*** CHANGE HOLD AREA IMAGE ***", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
		
	End Sub
	
	''' <summary>
	''' Paints the change-hold-area heading.
	''' </summary>
	Private Sub mnuEditChangeHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditChangeHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("*** CHANGE HOLD AREA IMAGE ***", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("*** CHANGE HOLD AREA IMAGE ***", myFont, Brushes.Red, rec)
	End Sub
	
	''' <summary>
	''' The five leading spaces are measured and drawn, so the visible text starts indented while
	''' the item still fits. Trailing spaces would not count, since MeasureString's default format
	''' leaves them out.
	''' </summary>
	Private Sub mnuEditShowHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditShowHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("     *** SHOW HOLD AREA IMAGE ***", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("     *** SHOW HOLD AREA IMAGE ***", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
		
	End Sub
	
	''' <summary>
	''' Draws the indented label exactly as measured, so the leading spaces push the text right
	''' inside the filled row.
	''' </summary>
	Private Sub mnuEditShowHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditShowHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("     *** SHOW HOLD AREA IMAGE ***", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("     *** SHOW HOLD AREA IMAGE ***", myFont, Brushes.Red, rec)
	End Sub
	
	''' <summary>
	''' Six leading spaces, one more than the show-hold heading, indent this label slightly further.
	''' </summary>
	Private Sub mnuPicClearHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuPicClearHeading.MeasureItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("      ***  CLEAR  SCREEN ***", 8, FontStyle.Bold)
		
		controlsSize = e.Graphics.MeasureString("      ***  CLEAR  SCREEN ***", myFont)
		
		e.ItemHeight = controlsSize.Height
		e.ItemWidth = controlsSize.Width
		
	End Sub
	
	''' <summary>
	''' Paints the clear-screen heading, the last of the owner-drawn entries handled here.
	''' </summary>
	Private Sub mnuPicClearHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuPicClearHeading.DrawItem
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("      ***  CLEAR  SCREEN ***", 8, FontStyle.Bold)
		
		Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
		e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("      ***  CLEAR  SCREEN ***", myFont, Brushes.Red, rec)
	End Sub
End Class
