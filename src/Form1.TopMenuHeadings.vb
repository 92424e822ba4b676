' Owner-draws the form's top-level menu headings, giving each one a diagonal gradient background
' and a caption with one letter overdrawn in a contrasting colour. Each heading has a MeasureItem
' handler that sizes it from its caption text and a DrawItem handler that paints it. All of these
' handlers write the shared controlsSize field or read the shared MenuMouseY position. For each
' heading, a Boolean mnuWhite flag and a pair of colour fields choose between an all-white fill
' and the heading's normal colours, and setMenuWhite and setMenuWhiteTrue reset all the flags at
' once. The remaining handlers set mode flags before delegating to other Edit menu handlers,
' switch the cursor option, and show a folder dialog.
Imports System
Imports System.Drawing.Image
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.runtime.InteropServices
Imports System.Windows.Forms.MenuItem.MenuItemCollection
Imports System.Windows.Forms
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reports the DRAW heading's size to the menu. The result goes into the form-level
    ''' controlsSize field, which every MeasureItem handler here overwrites, so that field holds
    ''' only the most recently measured heading.
    ''' </summary>
    Private Sub mnuDraw_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuDraw.MeasureItem
        Dim mnuFont As New Font("DRAW ", 8, FontStyle.Italic)
        ' MeasureString returns a floating-point SizeF for the caption in the font built on the
        ' line above.
        controlsSize = e.Graphics.MeasureString("DRAW ", mnuFont)
        mnuFont.Dispose()
        ' CInt rounds each dimension to the nearest whole number, with ties going to even. For
        ' example, a measured 31.6 x 13.4 becomes an item of 32 x 13.
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the DRAW heading each time the menu asks for it. It chooses a colour pair, fills the
    ''' item bounds with a gradient, draws the black caption, then overdraws its first letter in
    ''' red.
    ''' </summary>
    Private Sub mnuDraw_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuDraw.DrawItem
        Dim Textfont, DrawItems As Font
        Dim rec As RectangleF
        DrawItems = New Font("arial black", 8, FontStyle.Italic)
        ' The float rectangle copies e.Bounds, so the same area serves as both the gradient extent
        ' and the text layout box.
        rec = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        ' Toggle rule shared by every heading: when MenuMouseY is under 50 and the flag is clear,
        ' the item is filled white and the flag is set; any other call restores the normal colours
        ' and clears the flag. So while MenuMouseY stays under 50, successive redraws alternate
        ' white, coloured, white. When MenuMouseY is 50 or more, every redraw is coloured.
        If MenuMouseY < 50 And mnuWhitedraw = False Then
            M1Cdraw = Color.White
            M2Cdraw = Color.White
            mnuWhitedraw = True
        Else
            M1Cdraw = Color.LightPink
            M2Cdraw = Color.LightSkyBlue
            mnuWhitedraw = False
        End If
        ' ForwardDiagonal blends from the first colour at the top-left corner to the second at the
        ' bottom-right. With both colours set to White, the fill is plain white.
        Dim linearBrush As New Drawing2D.LinearGradientBrush(rec, _
                            M1Cdraw, M2Cdraw, LinearGradientMode.ForwardDiagonal)
        e.Graphics.FillRectangle(linearBrush, e.Bounds.X, e.Bounds.Y, _
        e.Bounds.Width, e.Bounds.Height)
        ' The brush is disposed right after the fill, because a new one is created on every
        ' redraw.
        linearBrush.Dispose()
        e.Graphics.DrawString("DRAW", DrawItems, Brushes.Black, rec)
        ' Both strings start at the same origin in the same font, so the single red letter lands
        ' over the first character of the black word and highlights the initial.
        e.Graphics.DrawString("D", DrawItems, Brushes.Red, rec)
        DrawItems.Dispose()
    End Sub
    ''' <summary>
    ''' Sizes the PAINT heading the same way as DRAW: the measured caption size, rounded to whole
    ''' pixels.
    ''' </summary>
    Private Sub mnuPainting_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuPainting.MeasureItem
        Dim mnuFont As New Font("PAINT", 8, FontStyle.Italic)
        controlsSize = e.Graphics.MeasureString("PAINT", mnuFont)
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the PAINT heading with the same white/normal toggle, driven by mnuWhitepaint. The
    ''' normal gradient runs from yellow to light sky blue, and the dark blue caption has its P
    ''' overdrawn in red.
    ''' </summary>
    Private Sub mnuPainting_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuPainting.DrawItem
        Dim Textfont, DrawItems As Font
        Dim rec As RectangleF
        DrawItems = New Font("arial black", 8, FontStyle.Italic)
        rec = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        If MenuMouseY < 50 And mnuWhitepaint = False Then
            M1Cpaint = Color.White
            M2Cpaint = Color.White
            mnuWhitepaint = True
        Else
            mnuWhitepaint = False
            M1Cpaint = Color.Yellow
            M2Cpaint = Color.LightSkyBlue
        End If
        Dim linearBrush As New Drawing2D.LinearGradientBrush(rec, _
                            M1Cpaint, M2Cpaint, LinearGradientMode.ForwardDiagonal)
        e.Graphics.FillRectangle(linearBrush, e.Bounds.X, e.Bounds.Y, _
        e.Bounds.Width, e.Bounds.Height)
        linearBrush.Dispose()
        e.Graphics.DrawString("PAINT", DrawItems, Brushes.DarkBlue, rec)
        e.Graphics.DrawString("P", DrawItems, Brushes.Red, rec)
    End Sub
    ''' <summary>
    ''' KIDS is measured at 9 points rather than the 8 used for most headings, matching the larger
    ''' font its painter draws with.
    ''' </summary>
    Private Sub mnuKidsMenu_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuKidsMenu.MeasureItem
        Dim mnuFont As New Font("KIDS", 9, FontStyle.Italic)
        controlsSize = e.Graphics.MeasureString("KIDS", mnuFont)
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the KIDS heading. Both normal colours are light pink, so the gradient brush produces
    ''' a flat fill, and the caption is bold rather than italic.
    ''' </summary>
    Private Sub mnuKidsMenu_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuKidsMenu.DrawItem
        Dim Textfont, DrawItems As Font
        Dim rec As RectangleF
        DrawItems = New Font("arial black", 9, FontStyle.Bold)
        rec = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        If MenuMouseY < 50 And mnuWhitekids = False Then
            M1Ckids = Color.White
            M2Ckids = Color.White
            mnuWhitekids = True
        Else
            mnuWhitekids = False
            M1Ckids = Color.LightPink
            M2Ckids = Color.LightPink
        End If
        Dim linearBrush As New Drawing2D.LinearGradientBrush(rec, _
                            M1Ckids, M2Ckids, LinearGradientMode.ForwardDiagonal)
        e.Graphics.FillRectangle(linearBrush, e.Bounds.X, e.Bounds.Y, _
        e.Bounds.Width, e.Bounds.Height)
        linearBrush.Dispose()
        e.Graphics.DrawString("KIDS", DrawItems, Brushes.Black, rec)
        e.Graphics.DrawString("K", DrawItems, Brushes.Red, rec)
    End Sub
    ''' <summary>
    ''' CONTROLS is measured bold at 9 points, the same size and style its painter uses.
    ''' </summary>
    Private Sub mnuControlsSwitch_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuControlsSwitch.MeasureItem
        Dim mnuFont As New Font("CONTROLS", 9, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("CONTROLS", mnuFont)
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the CONTROLS heading in a heavier 9-point bold face. The normal fill runs from light
    ''' yellow to yellow, and the red caption has its C overdrawn in purple.
    ''' </summary>
    Private Sub mnuControlsSwitch_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuControlsSwitch.DrawItem
        Dim Textfont, DrawItems As Font
        Dim rec As RectangleF
        DrawItems = New Font("rockwell extra bold", 9, FontStyle.Bold)
        rec = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        If MenuMouseY < 50 And mnuWhitecontrols = False Then
            M1Ccontrols = Color.White
            M2Ccontrols = Color.White
            mnuWhitecontrols = True
        Else
            mnuWhitecontrols = False
            M1Ccontrols = Color.LightYellow
            M2Ccontrols = Color.Yellow
        End If
        Dim linearBrush As New Drawing2D.LinearGradientBrush(rec, _
                            M1Ccontrols, M2Ccontrols, LinearGradientMode.ForwardDiagonal)
        e.Graphics.FillRectangle(linearBrush, e.Bounds.X, e.Bounds.Y, _
        e.Bounds.Width, e.Bounds.Height)
        linearBrush.Dispose()
        e.Graphics.DrawString("CONTROLS", DrawItems, Brushes.Red, rec)
        e.Graphics.DrawString("C", DrawItems, Brushes.Purple, rec)
    End Sub
    ''' <summary>
    ''' Sizes the SHAPES heading with the common measure-and-round pattern.
    ''' </summary>
    Private Sub mnuShapes_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuShapes.MeasureItem
        Dim mnuFont As New Font("SHAPES", 8, FontStyle.Italic)
        controlsSize = e.Graphics.MeasureString("SHAPES", mnuFont)
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the SHAPES heading with the pink-to-sky-blue normal gradient and a red S over the
    ''' black caption; its toggle state is kept in mnuWhiteshapes.
    ''' </summary>
    Private Sub mnuShapes_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuShapes.DrawItem
        Dim Textfont, DrawItems As Font
        Dim rec As RectangleF
        DrawItems = New Font("arial black", 8, FontStyle.Italic)
        rec = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        If MenuMouseY < 50 And mnuWhiteshapes = False Then
            M1Cshapes = Color.White
            M2Cshapes = Color.White
            mnuWhiteshapes = True
        Else
            mnuWhiteshapes = False
            M1Cshapes = Color.LightPink
            M2Cshapes = Color.LightSkyBlue
        End If
        Dim linearBrush As New Drawing2D.LinearGradientBrush(rec, _
                            M1Cshapes, M2Cshapes, LinearGradientMode.ForwardDiagonal)
        e.Graphics.FillRectangle(linearBrush, e.Bounds.X, e.Bounds.Y, _
        e.Bounds.Width, e.Bounds.Height)
        linearBrush.Dispose()
        e.Graphics.DrawString("SHAPES", DrawItems, Brushes.Black, rec)
        e.Graphics.DrawString("S", DrawItems, Brushes.Red, rec)
    End Sub
    ''' <summary>
    ''' Sizes the THINGS heading from its 8-point italic caption measurement.
    ''' </summary>
    Private Sub mnuThings_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuThings.MeasureItem
        Dim mnuFont As New Font("THINGS", 8, FontStyle.Italic)
        controlsSize = e.Graphics.MeasureString("THINGS", mnuFont)
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the THINGS heading with a yellow-to-light-sky-blue normal gradient and a red T over
    ''' the black caption; its toggle state is kept in mnuWhitethings.
    ''' </summary>
    Private Sub mnuThings_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuThings.DrawItem
        Dim Textfont, DrawItems As Font
        Dim rec As RectangleF
        DrawItems = New Font("arial black", 8, FontStyle.Italic)
        rec = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        If MenuMouseY < 50 And mnuWhitethings = False Then
            M1Cthings = Color.White
            M2Cthings = Color.White
            mnuWhitethings = True
        Else
            mnuWhitethings = False
            M1Cthings = Color.Yellow
            M2Cthings = Color.LightSkyBlue
        End If
        Dim linearBrush As New Drawing2D.LinearGradientBrush(rec, _
                            M1Cthings, M2Cthings, LinearGradientMode.ForwardDiagonal)
        e.Graphics.FillRectangle(linearBrush, e.Bounds.X, e.Bounds.Y, _
        e.Bounds.Width, e.Bounds.Height)
        linearBrush.Dispose()
        e.Graphics.DrawString("THINGS", DrawItems, Brushes.Black, rec)
        e.Graphics.DrawString("T", DrawItems, Brushes.Red, rec)
    End Sub
    ''' <summary>
    ''' Sizes the TRACE heading from its caption measurement.
    ''' </summary>
    Private Sub mnuTrace_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuTrace.MeasureItem
        Dim mnuFont As New Font("TRACE", 8, FontStyle.Italic)
        controlsSize = e.Graphics.MeasureString("TRACE", mnuFont)
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the TRACE heading. Instead of the first letter, it highlights a later one by drawing
    ''' into a separate narrow rectangle.
    ''' </summary>
    Private Sub mnuTrace_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuTrace.DrawItem
        Dim Textfont, DrawItems As Font
        Dim rec As RectangleF, recR As RectangleF
        DrawItems = New Font("arial black", 8, FontStyle.Italic)
        rec = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)

        If MenuMouseY < 50 And mnuWhitetrace = False Then
            M1Ctrace = Color.White
            M2Ctrace = Color.White
            mnuWhitetrace = True
        Else
            mnuWhitetrace = False
            M1Ctrace = Color.LightPink
            M2Ctrace = Color.LightSkyBlue
        End If
        Dim linearBrush As New Drawing2D.LinearGradientBrush(rec, _
                            M1Ctrace, M2Ctrace, LinearGradientMode.ForwardDiagonal)
        e.Graphics.FillRectangle(linearBrush, e.Bounds.X, e.Bounds.Y, _
        e.Bounds.Width, e.Bounds.Height)
        linearBrush.Dispose()
        e.Graphics.DrawString("TRACE", DrawItems, Brushes.Black, rec)
        ' recR starts 9 pixels right of the item's left edge and is 11 pixels wide, so the red R
        ' is drawn over a later character of the black word rather than over the T. If the font or
        ' size changes, the letters shift and these fixed offsets would need retuning.
        recR = New RectangleF(e.Bounds.X + 9, e.Bounds.Y, 11, e.Bounds.Height)
        e.Graphics.DrawString("R", DrawItems, Brushes.Red, recR)
    End Sub
    ''' <summary>
    ''' Sizes the heading that displays TEXT, using the same measure-and-round pattern.
    ''' </summary>
    Private Sub mnuPrinting_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuPrinting.MeasureItem
        Dim mnuFont As New Font("TEXT", 8, FontStyle.Italic)
        controlsSize = e.Graphics.MeasureString("TEXT", mnuFont)
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the TEXT heading with a yellow-to-light-sky-blue normal gradient and a red highlight
    ''' placed at a fixed offset.
    ''' </summary>
    Private Sub mnuPrinting_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuPrinting.DrawItem
        Dim Textfont, DrawItems As Font
        Dim rec As RectangleF, recX As RectangleF
        DrawItems = New Font("arial black", 8, FontStyle.Italic)
        rec = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)

        If MenuMouseY < 50 And mnuWhitetext = False Then
            M1Ctext = Color.White
            M2Ctext = Color.White
            mnuWhitetext = True
        Else
            mnuWhitetext = False
            M1Ctext = Color.Yellow
            M2Ctext = Color.LightSkyBlue
        End If
        Dim linearBrush As New Drawing2D.LinearGradientBrush(rec, _
                            M1Ctext, M2Ctext, LinearGradientMode.ForwardDiagonal)
        e.Graphics.FillRectangle(linearBrush, e.Bounds.X, e.Bounds.Y, _
        e.Bounds.Width, e.Bounds.Height)
        linearBrush.Dispose()
        e.Graphics.DrawString("TEXT", DrawItems, Brushes.Black, rec)
        ' The X rectangle begins 15 pixels in, further than TRACE's 9, because the highlighted
        ' letter sits later in the word. It is 11 pixels wide like the other offset highlights.
        recX = New RectangleF(e.Bounds.X + 15, e.Bounds.Y, 11, e.Bounds.Height)
        e.Graphics.DrawString("X", DrawItems, Brushes.Red, recX)

    End Sub
    ''' <summary>
    ''' The FILL caption is measured with its trailing space, the same string its painter draws.
    ''' </summary>
    Private Sub mnuScreenFillTop_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuScreenFillTop.MeasureItem
        Dim mnuFont As New Font("FILL ", 8, FontStyle.Italic)
        controlsSize = e.Graphics.MeasureString("FILL ", mnuFont)
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the FILL heading, highlighting a letter at a fixed offset like TRACE and TEXT.
    ''' </summary>
    Private Sub mnuScreenFillTop_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuScreenFillTop.DrawItem
        Dim Textfont, DrawItems As Font
        Dim rec As RectangleF, recL As RectangleF
        DrawItems = New Font("arial black", 8, FontStyle.Italic)
        rec = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        If MenuMouseY < 50 And mnuWhitefill = False Then
            M1Cfill = Color.White
            M2Cfill = Color.White
            mnuWhitefill = True
        Else
            mnuWhitefill = False
            M1Cfill = Color.LightPink
            M2Cfill = Color.LightSkyBlue
        End If
        Dim linearBrush As New Drawing2D.LinearGradientBrush(rec, _
                            M1Cfill, M2Cfill, LinearGradientMode.ForwardDiagonal)
        e.Graphics.FillRectangle(linearBrush, e.Bounds.X, e.Bounds.Y, _
        e.Bounds.Width, e.Bounds.Height)
        linearBrush.Dispose()
        e.Graphics.DrawString("FILL ", DrawItems, Brushes.Black, rec)
        ' recL starts 12 pixels in from the item edge and is 11 pixels wide, so the red L overlays
        ' a letter after the F.
        recL = New RectangleF(e.Bounds.X + 12, e.Bounds.Y, 11, e.Bounds.Height)
        e.Graphics.DrawString("L", DrawItems, Brushes.Red, recL)
    End Sub
    ''' <summary>
    ''' HELP is measured bold at 9 points, the same size and style its painter uses.
    ''' </summary>
    Private Sub mnuHelp_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuHelp.MeasureItem
        Dim mnuFont As New Font("HELP", 9, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("HELP", mnuFont)
        e.ItemHeight = CInt(controlsSize.Height)
        e.ItemWidth = CInt(controlsSize.Width)
    End Sub

    ''' <summary>
    ''' Paints the HELP heading with the same colours and fonts as CONTROLS, but its white branch
    ''' also requires MenuMouseYY below 50.
    ''' </summary>
    Private Sub mnuHelp_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuHelp.DrawItem
        Dim Textfont, DrawItems As Font
        Dim rec As RectangleF
        DrawItems = New Font("rockwell extra bold", 9, FontStyle.Bold)
        rec = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        ' Both mouse coordinates must be under 50 here. For example, MenuMouseY 20 with
        ' MenuMouseYY 80 falls to the else branch, so the heading shows its yellow colours and
        ' mnuWhitehelp is cleared.
        If MenuMouseY < 50 And MenuMouseYY < 50 And mnuWhitehelp = False Then
            M1Chelp = Color.White
            M2Chelp = Color.White
            mnuWhitehelp = True
        Else
            mnuWhitehelp = False
            M1Chelp = Color.LightYellow
            M2Chelp = Color.Yellow
        End If
        Dim linearBrush As New Drawing2D.LinearGradientBrush(rec, _
                            M1Chelp, M2Chelp, LinearGradientMode.ForwardDiagonal)
        e.Graphics.FillRectangle(linearBrush, e.Bounds.X, e.Bounds.Y, _
        e.Bounds.Width, e.Bounds.Height)
        linearBrush.Dispose()
        e.Graphics.DrawString("HELP", DrawItems, Brushes.Red, rec)
        e.Graphics.DrawString("H", DrawItems, Brushes.Purple, rec)
    End Sub
    ''' <summary>
    ''' Clears all fifteen white flags, so the next redraw of each heading takes the white branch if
    ''' MenuMouseY is under 50 at that moment. Its sender and EventArgs signature lets it be
    ''' attached as an ordinary event handler.
    ''' </summary>
    Private Sub setMenuWhite(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mnuWhitefile = False
        mnuWhiteedit = False
        mnuWhiteedit2 = False
        mnuWhiteview = False
        mnuWhiteoptions = False
        mnuWhitedraw = False
        mnuWhitepaint = False
        mnuWhitekids = False
        mnuWhitecontrols = False
        mnuWhiteshapes = False
        mnuWhitethings = False
        mnuWhitetrace = False
        mnuWhitetext = False
        mnuWhitefill = False
        mnuWhitehelp = False
    End Sub
    ''' <summary>
    ''' Sets all fifteen white flags, so the next redraw of every heading takes the normal-colour
    ''' branch regardless of the mouse position, and that redraw clears the flag again.
    ''' </summary>
    Private Sub setMenuWhiteTrue()
        mnuWhitefile = True
        mnuWhiteedit = True
        mnuWhiteedit2 = True
        mnuWhiteview = True
        mnuWhiteoptions = True
        mnuWhitedraw = True
        mnuWhitepaint = True
        mnuWhitekids = True
        mnuWhitecontrols = True
        mnuWhiteshapes = True
        mnuWhitethings = True
        mnuWhitetrace = True
        mnuWhitetext = True
        mnuWhitefill = True
        mnuWhitehelp = True
    End Sub

    ''' <summary>
    ''' Moves the mouse pointer, makes the headings use their normal colours on their next redraw,
    ''' then shows the folder browser.
    ''' </summary>
    Private Sub mnuBrozer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBrozer.Click
        Dim pt As New Point()
        ' The target is the form's screen location offset by half of XRes and half of YRes. The
        ' "/" operator yields a Double, which is converted to Integer when stored in the Point.
        ' For example, location (100, 50) with XRes 800 and YRes 600 puts the pointer at (500,
        ' 350).
        pt.X = Me.Location.X + XRes / 2 : pt.Y = Me.Location.Y + YRes / 2
        Cursor.Position = pt
        ' This runs before the modal dialog opens, so headings repainted while the dialog is up
        ' use their normal colours.
        setMenuWhiteTrue()
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then

        End If
    End Sub

    Private Sub picDrawOn_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDrawOn.GotFocus
    End Sub

    Private Sub picDrawOn_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDrawOn.LostFocus
    End Sub

    ''' <summary>
    ''' Puts the Edit menu into save-path mode by clearing the alternate-path, masking and mask-copy
    ''' flags, setting SavePath2, and then reusing the path-copy handler.
    ''' </summary>
    Private Sub mnuEditSavePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSavePath.Click
        HaveSavedPath2 = False
        UseXpath3 = False
        UseXpath2 = False
        Masking = False
        MyMaskCopy = False
        MyMaskCopyScreen = False
        SavePath2 = True
        ' The flags are set before this call so they are already in place when
        ' mnuEditPathCopy_Click runs; setting them after the call would leave that handler seeing
        ' the previous mode.
        mnuEditPathCopy_Click(sender, e)
        ' The check mark is set here, after the delegated handler has returned, so this handler
        ' has the last word on that item's check state.
        mnuEditSavePath.Checked = True
    End Sub

    ''' <summary>
    ''' Retrieves a saved copy path through the shared retrieve-paths handler, with the copy flag
    ''' set rather than the drawing flag.
    ''' </summary>
    Private Sub mnuEditRetrievePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditRetrievePath.Click
        ' Guard: if there is no saved copy path, it shows the message and returns before any flag
        ' is changed, leaving the current mode untouched.
        If HaveNotSavedCopyPath Then
            NoSavedCopyPathMessage()
            Exit Sub
        End If
        UseXpath3 = False
        UseXpath2 = False

        Masking = False
        RetrieveDrawing = False
        ' These two flags are set before delegating, so mnuEditRetrievePaths_Click, called with
        ' the same sender and arguments, runs with the copy choice already in place.
        RetrieveCopy = True
        mnuEditRetrievePaths_Click(sender, e)

    End Sub
    ''' <summary>
    ''' The OFF and ON handlers keep the two check marks mutually exclusive and store the choice in
    ''' CursorOptionOn.
    ''' </summary>
    Private Sub mnuOptionsCursorOFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsCursorOFF.Click
        CursorOptionOn = False
        mnuOptionsCursorOFF.Checked = True
        mnuOptionsCursorON.Checked = False
    End Sub

    ''' <summary>
    ''' Mirror of the OFF handler: turns the option on and moves the check mark to the ON item.
    ''' </summary>
    Private Sub mnuOptionsCursorON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsCursorON.Click
        CursorOptionOn = True
        mnuOptionsCursorOFF.Checked = False
        mnuOptionsCursorON.Checked = True
    End Sub
End Class
