' Draws owner-drawn heading rows for the form's menus. Each heading menu item has two handlers: a
' MeasureItem handler that sizes the row to fit a bold 8-point string, and a DrawItem handler that
' paints the same string in red on a light yellow band. Windows Forms raises MeasureItem before
' DrawItem for an owner-drawn item, so the width and height chosen in the first handler reach the
' second as e.Bounds. Each measure handler also stores its result in the form-level controlsSize
' field, so that field holds the size of whichever heading was measured last. A small helper,
' menuRedraw, toggles mnuOptions off and on.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The text measured here must match, character for character, the text painted by the paired
    ''' DrawItem handler below. Otherwise the row is sized for one string and painted with another.
    ''' </summary>
    Private Sub mnuPrintprintHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuPrintprintHeading.MeasureItem
        ' The Font arguments (first argument, size 8, Bold) must be identical in the DrawItem
        ' twin. A different size or style would make the measured box too small or too large for
        ' the text that is painted.
        Dim f As New Font("*** MOVE MOUSE TO PRINT ***", 8, FontStyle.Bold)
        ' MeasureString returns a SizeF in the page units of this Graphics, with a little padding
        ' beyond the glyphs. The result overwrites controlsSize, which every measure handler in
        ' this class shares.
        controlsSize = e.Graphics.MeasureString("*** MOVE MOUSE TO PRINT ***", f)
        ' The Font is released as soon as the size is known, so only the float values in
        ' controlsSize outlive this call.
        f.Dispose()
        ' CInt rounds to the nearest whole number, and exact halves go to the even neighbour. A
        ' measured height of 13.6 becomes 14, and 12.5 becomes 12. The row can therefore be up to
        ' half a unit smaller than the measurement.
        e.ItemHeight = CInt(controlsSize.Height)
        ' Width is rounded the same way; for example, 187.3 becomes 187. This value arrives as
        ' e.Bounds.Width in the matching DrawItem handler.
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the heading inside the bounds set by the matching MeasureItem. e.State is never read,
    ''' so the row looks the same whether it is highlighted or not.
    ''' </summary>
    Private Sub mnuPrintprintHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuPrintprintHeading.DrawItem
        Dim f As New Font("*** MOVE MOUSE TO PRINT ***", 8, FontStyle.Bold)
        ' e.Bounds is an integer Rectangle. Copying it into a RectangleF lets one box serve both
        ' the fill and the DrawString overload that lays text out inside a rectangle.
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        ' The background is filled first so the text drawn next sits on top of it. Swapping the
        ' two calls would cover the text with yellow.
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        ' Brushes.Red and Brushes.LightYellow are shared system brushes and are used without
        ' Dispose. Only the Font made here belongs to this handler. With a layout rectangle,
        ' DrawString keeps the text inside the box and wraps it at word breaks if it does not fit.
        e.Graphics.DrawString("*** MOVE MOUSE TO PRINT ***", f, Brushes.Red, rec)
        ' e.Graphics belongs to the menu system and is not disposed here; only the locally created
        ' Font is.
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Same measure-then-draw pattern as the print heading above, for another string. After this
    ''' call, controlsSize holds this string's size until another heading is measured.
    ''' </summary>
    Private Sub mnuPrintDrawHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuPrintDrawHeading.MeasureItem
        Dim f As New Font("*** MAKE YOUR OWN BRUSHES ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** MAKE YOUR OWN BRUSHES ***", f)
        f.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Twin of the measure handler above. If the text changes, it must change in four places: the
    ''' two Font arguments, the MeasureString text and the DrawString text.
    ''' </summary>
    Private Sub mnuPrintDrawHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuPrintDrawHeading.DrawItem
        Dim f As New Font("*** MAKE YOUR OWN BRUSHES ***", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("*** MAKE YOUR OWN BRUSHES ***", f, Brushes.Red, rec)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Each handler builds and disposes its own Font, so no Font object has to be kept alive
    ''' between MeasureItem and DrawItem.
    ''' </summary>
    Private Sub mnuPrintFontHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuPrintFontHeading.MeasureItem
        Dim f As New Font("*** CALLS STANDARD FONT FORMS ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** CALLS STANDARD FONT FORMS ***", f)
        f.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Fill first, then text, as in every draw handler here. The brushes are not created here, so
    ''' the Font is the only object to release.
    ''' </summary>
    Private Sub mnuPrintFontHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuPrintFontHeading.DrawItem
        Dim f As New Font("*** CALLS STANDARD FONT FORMS ***", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("*** CALLS STANDARD FONT FORMS ***", f, Brushes.Red, rec)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' A longer string gives a larger measured width, and that width is what the menu is told this
    ''' row needs.
    ''' </summary>
    Private Sub mnuPrintWidthHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuPrintWidthHeading.MeasureItem
        Dim f As New Font("*** CHANGE PEN WIDTH FIRST ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** CHANGE PEN WIDTH FIRST ***", f)
        f.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Draws into the width granted by the measure handler above. If that width was rounded down,
    ''' DrawString may wrap the last word inside the rectangle.
    ''' </summary>
    Private Sub mnuPrintWidthHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuPrintWidthHeading.DrawItem
        Dim f As New Font("*** CHANGE PEN WIDTH FIRST ***", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("*** CHANGE PEN WIDTH FIRST ***", f, Brushes.Red, rec)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Turns mnuOptions off and then back on, so it always ends enabled, whatever its state was
    ''' before. Reversing the two assignments would leave it disabled.
    ''' </summary>
    Private Sub menuRedraw()
        mnuOptions.Enabled = False
        mnuOptions.Enabled = True
    End Sub

    ''' <summary>
    ''' The leading space is measured along with the text, so it widens the row and shifts the
    ''' visible words right. MeasureString's default format ignores trailing spaces, but leading
    ''' ones count.
    ''' </summary>
    Private Sub mnuFillTot1Heading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuFillTot1Heading.MeasureItem
        Dim TDfont2 As New Font(" ***  Screen and BackGround Are ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString(" ***  Screen and BackGround Are ***", TDfont2)
        TDfont2.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' The double space inside the text is drawn as two spaces, matching the width measured for it.
    ''' DrawString does not collapse runs of whitespace.
    ''' </summary>
    Private Sub mnuFillTot1Heading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuFillTot1Heading.DrawItem
        Dim TDfont2 As New Font(" ***  Screen and BackGround Are ***", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString(" ***  Screen and BackGround Are ***", TDfont2, Brushes.Red, rec)
        TDfont2.Dispose()
    End Sub

    ''' <summary>
    ''' This heading and the ones next to it are separate one-line items, each with its own
    ''' measure/draw pair. Each row grows only as tall as one line of its own text.
    ''' </summary>
    Private Sub mnuFillTot2Heading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuFillTot2Heading.MeasureItem
        Dim TDfont4 As New Font("** Changed To The  Current Color**", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("** Changed To The  Current Color**", TDfont4)
        TDfont4.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints with the same Font arguments as its measure handler, so the string fits the bounds it
    ''' was given.
    ''' </summary>
    Private Sub mnuFillTot2Heading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuFillTot2Heading.DrawItem
        Dim TDfont4 As New Font("** Changed To The  Current Color**", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("** Changed To The  Current Color**", TDfont4, Brushes.Red, rec)
        TDfont4.Dispose()
    End Sub

    ''' <summary>
    ''' Measured width includes the leading space. The string ends in an asterisk, so no trailing
    ''' spaces are dropped from the measurement.
    ''' </summary>
    Private Sub mnuFillTot3Heading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuFillTot3Heading.MeasureItem
        Dim TDfont5 As New Font(" * CLICK  Anywhere On The Screen*", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString(" * CLICK  Anywhere On The Screen*", TDfont5)
        TDfont5.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Drawn in the same red-on-yellow style as its neighbours, so the three consecutive headings
    ''' read as one block.
    ''' </summary>
    Private Sub mnuFillTot3Heading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuFillTot3Heading.DrawItem
        Dim TDfont5 As New Font(" * CLICK  Anywhere On The Screen*", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString(" * CLICK  Anywhere On The Screen*", TDfont5, Brushes.Red, rec)
        TDfont5.Dispose()
    End Sub

    ''' <summary>
    ''' The two leading spaces are part of the measured text. Removing them here but not in DrawItem
    ''' would make the drawn text wider than its row, and DrawString would then wrap it inside the
    ''' rectangle.
    ''' </summary>
    Private Sub mnuFillSome2Heading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuFillSome2Heading.MeasureItem
        Dim TDfont2 As New Font("  ** Change Color Clicked To Current Colpr**", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("  ** Change Color Clicked To Current Colpr**", TDfont2)
        TDfont2.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Keeps the exact string of the measure handler, including its spelling, so the measured and
    ''' drawn widths stay equal.
    ''' </summary>
    Private Sub mnuFillSome2Heading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuFillSome2Heading.DrawItem
        Dim TDfont2 As New Font("  ** Change Color Clicked To Current Colpr**", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("  ** Change Color Clicked To Current Colpr**", TDfont2, Brushes.Red, rec)
        TDfont2.Dispose()
    End Sub

    ''' <summary>
    ''' One of the longer headings here, so its measured width can exceed that of the other items in
    ''' its menu.
    ''' </summary>
    Private Sub mnuFillPath1Heading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuFillPath1Heading.MeasureItem
        Dim TDfont2 As New Font("*** Trace Path To Fill With Current Color ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** Trace Path To Fill With Current Color ***", TDfont2)
        TDfont2.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Draws the same long string into the bounds produced by the measure handler above.
    ''' </summary>
    Private Sub mnuFillPath1Heading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuFillPath1Heading.DrawItem
        Dim TDfont2 As New Font("*** Trace Path To Fill With Current Color ***", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("*** Trace Path To Fill With Current Color ***", TDfont2, Brushes.Red, rec)
        TDfont2.Dispose()
    End Sub

    ''' <summary>
    ''' The 17 leading spaces make up a large share of the measured width. They indent the visible
    ''' words, and the row is as wide as the spaces plus the text.
    ''' </summary>
    Private Sub mnuFillPath2Heading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuFillPath2Heading.MeasureItem
        Dim TDfont3 As New Font("                 ** Fill Closed Area**", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("                 ** Fill Closed Area**", TDfont3)
        TDfont3.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' The spaces are drawn as blank space inside the yellow fill, so the band stretches left of
    ''' the words.
    ''' </summary>
    Private Sub mnuFillPath2Heading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuFillPath2Heading.DrawItem
        Dim TDfont3 As New Font("                 ** Fill Closed Area**", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("                 ** Fill Closed Area**", TDfont3, Brushes.Red, rec)
        TDfont3.Dispose()
    End Sub

    ''' <summary>
    ''' TDfont5 is a local in each handler that uses the name. Handlers that share a variable name
    ''' share no object.
    ''' </summary>
    Private Sub mnuEditAlterHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditAlterHeading.MeasureItem
        Dim TDfont5 As New Font("***ALTER/SHOW HOLD AREA IMAGE***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***ALTER/SHOW HOLD AREA IMAGE***", TDfont5)
        TDfont5.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Same fill-then-text sequence, with the Font disposed only after DrawString has finished
    ''' using it.
    ''' </summary>
    Private Sub mnuEditAlterHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditAlterHeading.DrawItem
        Dim TDfont5 As New Font("***ALTER/SHOW HOLD AREA IMAGE***", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("***ALTER/SHOW HOLD AREA IMAGE***", TDfont5, Brushes.Red, rec)
        TDfont5.Dispose()
    End Sub

    ''' <summary>
    ''' Measured and drawn by the same code as the other headings, with TDfont9 again a local
    ''' created and disposed within the call.
    ''' </summary>
    Private Sub mnuEditSpinHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditSpinHeading.MeasureItem
        Dim TDfont9 As New Font("*** For Precise Positioning ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** For Precise Positioning ***", TDfont9)
        TDfont9.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Disposing TDfont9 before DrawString would leave the call with a released Font, so Dispose
    ''' must stay last.
    ''' </summary>
    Private Sub mnuEditSpinHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditSpinHeading.DrawItem
        Dim TDfont9 As New Font("*** For Precise Positioning ***", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("*** For Precise Positioning ***", TDfont9, Brushes.Red, rec)
        TDfont9.Dispose()
    End Sub

    ''' <summary>
    ''' Its paired draw handler below paints the same string; the two must change together.
    ''' </summary>
    Private Sub mnuEditSpinHeading2_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditSpinHeading2.MeasureItem
        Dim TDfont9 As New Font("*** SPINS Just For Fun ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** SPINS Just For Fun ***", TDfont9)
        TDfont9.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Uses the bounds computed from the measurement above, so a longer string here alone would no
    ''' longer fit.
    ''' </summary>
    Private Sub mnuEditSpinHeading2_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditSpinHeading2.DrawItem
        Dim TDfont9 As New Font("*** SPINS Just For Fun ***", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("*** SPINS Just For Fun ***", TDfont9, Brushes.Red, rec)
        TDfont9.Dispose()
    End Sub

    ''' <summary>
    ''' Upper-case text is generally wider than mixed case at the same size, and the measured width
    ''' reflects that automatically.
    ''' </summary>
    Private Sub mnuTraceHeading1_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuTraceHeading1.MeasureItem
        Dim TDfont6 As New Font("***SCREEN BECOMES TRANSPARENT AND***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***SCREEN BECOMES TRANSPARENT AND***", TDfont6)
        TDfont6.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' The rectangle passed to DrawString is the full item bounds, so the text starts at the
    ''' top-left of the row.
    ''' </summary>
    Private Sub mnuTraceHeading1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuTraceHeading1.DrawItem
        Dim TDfont6 As New Font("***SCREEN BECOMES TRANSPARENT AND***", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("***SCREEN BECOMES TRANSPARENT AND***", TDfont6, Brushes.Red, rec)
        TDfont6.Dispose()
    End Sub

    ''' <summary>
    ''' The three leading spaces count toward the measured width and indent the text when drawn.
    ''' </summary>
    Private Sub mnuTraceHeading2_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuTraceHeading2.MeasureItem
        Dim TDfont7 As New Font("   **PICTURE BENEATH CAN BE TRACED**", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("   **PICTURE BENEATH CAN BE TRACED**", TDfont7)
        TDfont7.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Draws the same string, spaces included, so the indent matches what was measured.
    ''' </summary>
    Private Sub mnuTraceHeading2_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuTraceHeading2.DrawItem
        Dim TDfont7 As New Font("   **PICTURE BENEATH CAN BE TRACED**", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("   **PICTURE BENEATH CAN BE TRACED**", TDfont7, Brushes.Red, rec)
        TDfont7.Dispose()
    End Sub

    ''' <summary>
    ''' One of the widest headings in this file, measured like the others.
    ''' </summary>
    Private Sub mnuTraceHeading3_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuTraceHeading3.MeasureItem
        Dim TDfont8 As New Font("***USE TO OBTAIN ACCESS TO TRACE IMAGE***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***USE TO OBTAIN ACCESS TO TRACE IMAGE***", TDfont8)
        TDfont8.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Same Font arguments and text as the measure handler above, so the bounds fit the drawn
    ''' string.
    ''' </summary>
    Private Sub mnuTraceHeading3_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuTraceHeading3.DrawItem
        Dim TDfont8 As New Font("***USE TO OBTAIN ACCESS TO TRACE IMAGE***", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("***USE TO OBTAIN ACCESS TO TRACE IMAGE***", TDfont8, Brushes.Red, rec)
        TDfont8.Dispose()
    End Sub

    ''' <summary>
    ''' TDfont89 is a per-call local. Three later handlers reuse the name, but each creates its own
    ''' Font.
    ''' </summary>
    Private Sub mnuTraceHeading32_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuTraceHeading32.MeasureItem
        Dim TDfont89 As New Font("**CHANGE IMAGE SEEN BEHIND TRACE IMAGE**", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("**CHANGE IMAGE SEEN BEHIND TRACE IMAGE**", TDfont89)
        TDfont89.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' The pair keeps identical text and font settings, so MeasureItem and DrawItem agree on size.
    ''' </summary>
    Private Sub mnuTraceHeading32_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuTraceHeading32.DrawItem
        Dim TDfont89 As New Font("**CHANGE IMAGE SEEN BEHIND TRACE IMAGE**", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("**CHANGE IMAGE SEEN BEHIND TRACE IMAGE**", TDfont89, Brushes.Red, rec)
        TDfont89.Dispose()
    End Sub

    ''' <summary>
    ''' The runs of spaces between words are measured as they stand, which spreads the words across
    ''' a wider row.
    ''' </summary>
    Private Sub mnuTraceHeading4_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuTraceHeading4.MeasureItem
        Dim TDfont89 As New Font("**RETURN    TO   REGULAR   SCREEN   DRAWING**", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("**RETURN    TO   REGULAR   SCREEN   DRAWING**", TDfont89)
        TDfont89.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Draws the same spaced-out string, so the gaps match the width reserved for them.
    ''' </summary>
    Private Sub mnuTraceHeading4_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuTraceHeading4.DrawItem
        Dim TDfont89 As New Font("**RETURN    TO   REGULAR   SCREEN   DRAWING**", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("**RETURN    TO   REGULAR   SCREEN   DRAWING**", TDfont89, Brushes.Red, rec)
        TDfont89.Dispose()
    End Sub

    ''' <summary>
    ''' Measures this heading with its own Font and stores the result in controlsSize like every
    ''' other measure handler.
    ''' </summary>
    Private Sub mnuPicSeeThroughHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuPicSeeThroughHeading.MeasureItem
        Dim TDfont89 As New Font("***ADJUST OPACITY FOR TRACING***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***ADJUST OPACITY FOR TRACING***", TDfont89)
        TDfont89.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Fill, then red text, then release of the Font, as in the other draw handlers.
    ''' </summary>
    Private Sub mnuPicSeeThroughHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuPicSeeThroughHeading.DrawItem
        Dim TDfont89 As New Font("***ADJUST OPACITY FOR TRACING***", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("***ADJUST OPACITY FOR TRACING***", TDfont89, Brushes.Red, rec)
        TDfont89.Dispose()
    End Sub
    ''' <summary>
    ''' This DrawItem is written before its MeasureItem, but the framework still raises MeasureItem
    ''' first. The order in which the handlers appear in the class does not matter.
    ''' </summary>
    Private Sub mnuEditSelectAreaHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditSelectAreaHeading.DrawItem
        Dim TDfont9 As New Font("         *** Select Image To Change ***", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("         *** Select Image To Change ***", TDfont9, Brushes.Red, rec)
        TDfont9.Dispose()

    End Sub

    ''' <summary>
    ''' The nine leading spaces are included in the measured width and indent the text drawn by the
    ''' handler above.
    ''' </summary>
    Private Sub mnuEditSelectAreaHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditSelectAreaHeading.MeasureItem
        Dim TDfont9 As New Font("         *** Select Image To Change ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("         *** Select Image To Change ***", TDfont9)
        TDfont9.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)

    End Sub

    ''' <summary>
    ''' Measures with the same nine leading spaces that its draw handler paints.
    ''' </summary>
    Private Sub mnuEditBlurHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditBlurHeading.MeasureItem
        Dim TDfont9 As New Font("         *** BLUR The Focus of the Image***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("         *** BLUR The Focus of the Image***", TDfont9)
        TDfont9.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)

    End Sub

    ''' <summary>
    ''' Its bounds come from the measure handler just above, so the pair must keep the same string.
    ''' </summary>
    Private Sub mnuEditBlurHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditBlurHeading.DrawItem
        Dim TDfont9 As New Font("         *** BLUR The Focus of the Image***", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("         *** BLUR The Focus of the Image***", TDfont9, Brushes.Red, rec)
        TDfont9.Dispose()

    End Sub

    ''' <summary>
    ''' Again the draw handler comes first in the class, and again MeasureItem still runs first at
    ''' run time.
    ''' </summary>
    Private Sub mnuEffectsBrightHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEffectsBrightHeading.DrawItem
        Dim TDfont9 As New Font("         *** Brighten / Darken the Image***", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("         *** Brighten / Darken the Image***", TDfont9, Brushes.Red, rec)
        TDfont9.Dispose()

    End Sub

    ''' <summary>
    ''' The last measure handler here. Its size is stored in controlsSize like the others and
    ''' rounded by CInt before being given to the menu.
    ''' </summary>
    Private Sub mnuEffectsBrightHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEffectsBrightHeading.MeasureItem
        Dim TDfont9 As New Font("         *** Brighten / Darken the Image***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("         *** Brighten / Darken the Image***", TDfont9)
        TDfont9.Dispose()
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)

    End Sub


End Class
