' Draws the heading rows of the form's menus as owner-drawn items, each heading having a
' MeasureItem handler that sizes it and a DrawItem handler that paints it. The menu raises
' MeasureItem to learn the item's size, then hands the resulting rectangle to DrawItem as
' e.Bounds, so the two handlers of a pair must use the same text and the same 8-point bold font or
' the painted text will not fit the space reserved for it. Every DrawItem handler fills its bounds
' light yellow and writes its text in red, without looking at hover or selection state, so the
' headings look set apart from ordinary items. Every MeasureItem handler also stores its result in
' the form-level field controlsSize, which therefore holds the size of whichever heading was
' measured most recently. Fonts are made fresh for each event and disposed before the handler
' returns, while the brushes are shared stock brushes.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sizes the picture-size heading; the pixel size set on e here is what the menu later passes
    ''' to the DrawItem partner below as e.Bounds.
    ''' </summary>
    Private Sub mnuPicResHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuPicResHeading.MeasureItem
        Dim drawFont As Font
        ' Built on each call at 8 points, bold; the DrawItem partner builds the same font, and the
        ' two must stay identical or the measured space and the painted text will disagree.
        drawFont = New System.Drawing.Font(" * PIC SIZE and RESOLUTION*", 8, FontStyle.Bold)
        ' MeasureString returns a SizeF for the string in this font on the menu's Graphics; it is
        ' kept in the shared field controlsSize rather than a local, so the next heading measured
        ' overwrites it.
        controlsSize = e.Graphics.MeasureString(" * PIC SIZE and RESOLUTION*", drawFont)
        ' Disposed as soon as the measurement is taken, because a new font is created every time
        ' the item is measured.
        drawFont.Dispose()
        ' CInt rounds to the nearest whole number, sending halves to the even neighbour: a
        ' measured 182.5 by 13.6 gives ItemWidth 182 and ItemHeight 14.
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the picture-size heading inside the rectangle the menu built from the MeasureItem
    ''' result above.
    ''' </summary>
    Private Sub mnuPicResHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuPicResHeading.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font(" * PIC SIZE and RESOLUTION*", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        ' e.Bounds is an integer Rectangle; converting it once gives the fill and the text the
        ' same float rectangle, so background and text cover one area.
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        ' Fills the whole item without checking e.State, so hovering over or selecting the heading
        ' leaves it looking unchanged.
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        ' The text is laid out inside drawRectangle and must be the same string measured in
        ' MeasureItem, leading space included, or it will not match the width that was reserved.
        e.Graphics.DrawString(" * PIC SIZE and RESOLUTION*", drawFont, Brushes.Red, drawRectangle)
        ' Only the font is disposed; Brushes.LightYellow and Brushes.Red are shared stock brushes
        ' that this handler does not own.
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the trace heading by the same steps; the two spaces after the first asterisks are part
    ''' of the string and add to the measured width.
    ''' </summary>
    Private Sub mnuEditTraceHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditTraceHeading.MeasureItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("***  TRACE PATH OF IMAGE TO BE COPIED ***", 8, FontStyle.Bold)
        ' Measured with the font just created, so any change to the font size or style above
        ' changes ItemHeight and ItemWidth too.
        controlsSize = e.Graphics.MeasureString("***  TRACE PATH OF IMAGE TO BE COPIED ***", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the trace heading; its string matches mnuEditTraceHeading_MeasureItem character for
    ''' character, so editing one means editing both.
    ''' </summary>
    Private Sub mnuEditTraceHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditTraceHeading.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("***  TRACE PATH OF IMAGE TO BE COPIED ***", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        ' Red text on the light yellow fill drawn just before it; reversing these two calls would
        ' cover the text with the fill.
        e.Graphics.DrawString("***  TRACE PATH OF IMAGE TO BE COPIED ***", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Carries no Handles clause, so it sizes the clip heading only when attached to a MeasureItem
    ''' event with AddHandler.
    ''' </summary>
    Private Sub mnuEditClipHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("*** MOVE LAST SAVED COPY  PATH ***", 8, FontStyle.Bold)
        ' The doubled space before PATH is measured as written and widens the item slightly.
        controlsSize = e.Graphics.MeasureString("*** MOVE LAST SAVED COPY  PATH ***", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Also has no Handles clause; it has to be attached to the same menu item as its MeasureItem
    ''' partner so the bounds it receives were computed from this text.
    ''' </summary>
    Private Sub mnuEditClipHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("*** MOVE LAST SAVED COPY  PATH ***", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("*** MOVE LAST SAVED COPY  PATH ***", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the cursor heading; with no Handles clause it runs only once connected to an event by
    ''' AddHandler.
    ''' </summary>
    Private Sub mnuEditCursorHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("***  USEFUL FOR PRECISE TRACING ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***  USEFUL FOR PRECISE TRACING ***", drawFont)
        drawFont.Dispose()
        ' Height and width come straight from the rounded measurement, with no padding added, so
        ' the heading is exactly as tall as one line of its text.
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the cursor heading, also without a Handles clause, using the string measured in
    ''' mnuEditCursorHeading_MeasureItem.
    ''' </summary>
    Private Sub mnuEditCursorHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("***  USEFUL FOR PRECISE TRACING ***", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("***  USEFUL FOR PRECISE TRACING ***", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the cut heading, the longest string among these headings by character count.
    ''' </summary>
    Private Sub mnuEditCutHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditCutHeading.MeasureItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("***  REPLACE CUT AREA WITH PREVIOUS COLOR ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***  REPLACE CUT AREA WITH PREVIOUS COLOR ***", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the cut heading; a string that differed from the measured one would either run short
    ''' of the reserved width or be squeezed into it.
    ''' </summary>
    Private Sub mnuEditCutHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditCutHeading.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("***  REPLACE CUT AREA WITH PREVIOUS COLOR ***", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("***  REPLACE CUT AREA WITH PREVIOUS COLOR ***", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the anchor heading through the Handles clause on mnuEditAnchorHeading.
    ''' </summary>
    Private Sub mnuEditAnchorHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditAnchorHeading.MeasureItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("*** ANCHORED POINT REMAINS STILL ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** ANCHORED POINT REMAINS STILL ***", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the anchor heading in the light yellow and red scheme shared by every heading in this
    ''' class.
    ''' </summary>
    Private Sub mnuEditAnchorHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditAnchorHeading.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("*** ANCHORED POINT REMAINS STILL ***", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("*** ANCHORED POINT REMAINS STILL ***", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the resize heading; lacking a Handles clause, it runs only when wired with AddHandler.
    ''' </summary>
    Private Sub mnuEditResizeHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("*** CHANGE PEN WIDTH TO CHANGE SIZE ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** CHANGE PEN WIDTH TO CHANGE SIZE ***", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the resize heading, again relying on AddHandler wiring rather than a Handles clause.
    ''' </summary>
    Private Sub mnuEditResizeHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("*** CHANGE PEN WIDTH TO CHANGE SIZE ***", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("*** CHANGE PEN WIDTH TO CHANGE SIZE ***", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the first warp heading; its text mixes cases, and because MeasureString measures the
    ''' actual glyphs, the case of each letter affects the width.
    ''' </summary>
    Private Sub mnuEditWarp1Heading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("***  Warping Will NOT BLANK SCREEN  ***", 8, FontStyle.Bold)
        ' The two spaces on each side inside the asterisks are kept in the measurement: leading
        ' ones widen it directly, and the string does not end in a space, so no trailing spaces
        ' are dropped.
        controlsSize = e.Graphics.MeasureString("***  Warping Will NOT BLANK SCREEN  ***", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the first warp heading, wired like the other handlers without a Handles clause.
    ''' </summary>
    Private Sub mnuEditWarp1Heading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("***  Warping Will NOT BLANK SCREEN  ***", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("***  Warping Will NOT BLANK SCREEN  ***", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the stretch heading with the same font settings as every other heading, so all heading
    ''' rows share one text height.
    ''' </summary>
    Private Sub mnuEditStretchHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("***  Stretching Will BLANK SCREEN  ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***  Stretching Will BLANK SCREEN  ***", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the stretch heading, again with no Handles clause.
    ''' </summary>
    Private Sub mnuEditStretchHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("***  Stretching Will BLANK SCREEN  ***", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("***  Stretching Will BLANK SCREEN  ***", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the cube heading; no Handles clause, so AddHandler has to connect it.
    ''' </summary>
    Private Sub mnuEditCubeHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("***  Makes A 3 Sided Image BLOCK  ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***  Makes A 3 Sided Image BLOCK  ***", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the cube heading inside the bounds sized from the same text.
    ''' </summary>
    Private Sub mnuEditCubeHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("***  Makes A 3 Sided Image BLOCK  ***", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("***  Makes A 3 Sided Image BLOCK  ***", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the first of two option headings; each line is a separate menu item with its own
    ''' handler pair, so the message is split across two items.
    ''' </summary>
    Private Sub mnuOptions1Heading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuOptions1Heading.MeasureItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("**  OPTIONS Remain ON **", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("**  OPTIONS Remain ON **", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    Private Sub mnuOptions1Heading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuOptions1Heading.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("**  OPTIONS Remain ON **", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("**  OPTIONS Remain ON **", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the second option line; the run of leading spaces is measured along with the words, so
    ''' the item is wider than the words alone.
    ''' </summary>
    Private Sub mnuOptions2Heading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuOptions2Heading.MeasureItem
        Dim drawFont As Font
        ' The leading spaces shift the words right, so they sit indented below the first option
        ' line.
        drawFont = New System.Drawing.Font("           Untill Clicked OFF", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("           Untill Clicked OFF", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the second option line; DrawString keeps the leading spaces as blank advance, so the
    ''' red words start to the right of the item's left edge.
    ''' </summary>
    Private Sub mnuOptions2Heading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuOptions2Heading.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("           Untill Clicked OFF", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("           Untill Clicked OFF", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the file-open heading through the Handles clause on mnuFileOpenHeading.
    ''' </summary>
    Private Sub mnuFileOpenHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuFileOpenHeading.MeasureItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("***  USE FILE IMAGE OPTIONS ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***  USE FILE IMAGE OPTIONS ***", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the file-open heading; like the other DrawItem handlers it does not call
    ''' e.DrawBackground or e.DrawFocusRectangle, so the yellow fill is the only background.
    ''' </summary>
    Private Sub mnuFileOpenHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuFileOpenHeading.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("***  USE FILE IMAGE OPTIONS ***", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("***  USE FILE IMAGE OPTIONS ***", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the switch heading; the measured size also lands in controlsSize, replacing whatever
    ''' heading was measured before it.
    ''' </summary>
    Private Sub mnuFileSwitchHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuFileSwitchHeading.MeasureItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("*** SWITCH Screen and Temp Screen ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** SWITCH Screen and Temp Screen ***", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the switch heading with the same font arguments used to measure it.
    ''' </summary>
    Private Sub mnuFileSwitchHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuFileSwitchHeading.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("*** SWITCH Screen and Temp Screen ***", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("*** SWITCH Screen and Temp Screen ***", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the save heading; the spaces around the hyphen are measured as written.
    ''' </summary>
    Private Sub mnuFileSaveHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuFileSaveHeading.MeasureItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("*** NORMAL SAVE - Current Screen ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** NORMAL SAVE - Current Screen ***", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the save heading into the float rectangle built from e.Bounds.
    ''' </summary>
    Private Sub mnuFileSaveHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuFileSaveHeading.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("*** NORMAL SAVE - Current Screen ***", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("*** NORMAL SAVE - Current Screen ***", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the file resize heading, which is separate from the edit resize heading above and has
    ''' its own text.
    ''' </summary>
    Private Sub mnuFileResizeHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuFileResizeHeading.MeasureItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("*** Proportional Height SAVE ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** Proportional Height SAVE ***", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the file resize heading; the font is released right after drawing, since a new one is
    ''' made for each paint.
    ''' </summary>
    Private Sub mnuFileResizeHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuFileResizeHeading.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("*** Proportional Height SAVE ***", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("*** Proportional Height SAVE ***", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the first of two bush headings; with the second it forms a two-line note, each line a
    ''' separate item.
    ''' </summary>
    Private Sub mnuThingsBushHeading1_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuThingsBushHeading1.MeasureItem
        Dim drawFont As Font
        ' No spaces sit between the asterisks and the words, so this line measures narrower than
        ' its length in characters might suggest next to the spaced headings.
        drawFont = New System.Drawing.Font("*Branches/Limbs=Previous Color*", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*Branches/Limbs=Previous Color*", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the first bush heading line.
    ''' </summary>
    Private Sub mnuThingsBushHeading1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuThingsBushHeading1.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("*Branches/Limbs=Previous Color*", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("*Branches/Limbs=Previous Color*", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the second bush heading line; the single leading space counts toward its width.
    ''' </summary>
    Private Sub mnuThingsBushHeading2_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuThingsBushHeading2.MeasureItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font(" Leaves/Flowers = Current Color", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString(" Leaves/Flowers = Current Color", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the second bush heading line; its leading space is drawn as a small indent.
    ''' </summary>
    Private Sub mnuThingsBushHeading2_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuThingsBushHeading2.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font(" Leaves/Flowers = Current Color", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString(" Leaves/Flowers = Current Color", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the cloud heading, measured through mnuThingsCloudHeading's MeasureItem event.
    ''' </summary>
    Private Sub mnuThingsCloudHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuThingsCloudHeading.MeasureItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("* Cloud Colors Are Fixed *", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("* Cloud Colors Are Fixed *", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the cloud heading in the standard heading colors.
    ''' </summary>
    Private Sub mnuThingsCloudHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuThingsCloudHeading.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("* Cloud Colors Are Fixed *", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("* Cloud Colors Are Fixed *", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the grass heading from its own string and font.
    ''' </summary>
    Private Sub mnuThingsGrassHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuThingsGrassHeading.MeasureItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("* Uses Current Color Only *", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("* Uses Current Color Only *", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the grass heading using the string measured in mnuThingsGrassHeading_MeasureItem.
    ''' </summary>
    Private Sub mnuThingsGrassHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuThingsGrassHeading.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("* Uses Current Color Only *", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("* Uses Current Color Only *", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the heading attached to mnuThingsWWHeading; the spaces around the slash are part of
    ''' the measured text.
    ''' </summary>
    Private Sub mnuThingsWWHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuThingsWWHeading.MeasureItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("* Uses Curr / Previous Colors *", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("* Uses Curr / Previous Colors *", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the mnuThingsWWHeading heading with the text that was measured for it.
    ''' </summary>
    Private Sub mnuThingsWWHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuThingsWWHeading.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("* Uses Curr / Previous Colors *", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("* Uses Curr / Previous Colors *", drawFont, Brushes.Red, drawRectangle)
        drawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the text-entry heading on the print menu; as in every MeasureItem handler here, the
    ''' result is also written to controlsSize.
    ''' </summary>
    Private Sub mnuPrintEnterHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuPrintEnterHeading.MeasureItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("*** TEXT Will Remain Until Replaced ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** TEXT Will Remain Until Replaced ***", drawFont)
        drawFont.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the text-entry heading, the last of the DrawItem handlers, following the same
    ''' fill-then-text order as the rest.
    ''' </summary>
    Private Sub mnuPrintEnterHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuPrintEnterHeading.DrawItem
        Dim drawFont As Font
        drawFont = New System.Drawing.Font("*** TEXT Will Remain Until Replaced ***", 8, FontStyle.Bold)
        Dim drawRectangle As RectangleF
        drawRectangle = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawRectangle)
        e.Graphics.DrawString("*** TEXT Will Remain Until Replaced ***", drawFont, Brushes.Red, drawRectangle)
        ' The font created for this paint is disposed here; nothing in the handler keeps a
        ' reference to it.
        drawFont.Dispose()
    End Sub

End Class
