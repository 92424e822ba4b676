' Paints owner-drawn menu items: colored heading rows in the effect and context menus, and the
' FILE, EDIT, VIEW and Options top-level captions. It also handles the clicks that choose a
' color-fade speed. Every owner-drawn item has a pair of handlers. MeasureItem sizes the item from
' MeasureString of its caption, and DrawItem then paints inside the bounds the menu gives back, so
' each caption string must match between the two. The heading measure handlers pass their result
' through the shared form field controlsSize, while the Options measure handler uses a local. The
' top-level painters keep a flag and a color pair per menu across calls and read MenuMouseY to
' alternate between a white and a gradient background.
Imports System.IO
Imports VB = Microsoft.VisualBasic                '2005

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " ****  FORM CONTROLS  ****  "

    '              *** EMBOSS Image***     EMBOSS IMAGE HEADING 
    Private Sub mnuEditBWHeeading_MeasureItem _
        (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
        Handles mnuEditBWHeeading.MeasureItem

        ' The Font constructor's first argument is a family name, and here it is the heading text
        ' itself. The size of 8 points and the Bold style apply to whatever family GDI+ resolves
        ' for that name. The draw handler builds its font from the same arguments, so the measured
        ' size matches what gets painted.
        Dim f As New Font("                      *** EMBOSS Image***", 8, FontStyle.Bold)
        ' MeasureString counts the leading spaces, so the padding in front of the asterisks widens
        ' the item. The result lands in controlsSize, a form-level field that every heading
        ' measure handler overwrites, so it only ever holds the latest measurement.
        controlsSize = e.Graphics.MeasureString("                      *** EMBOSS Image***", f)
        ' ItemHeight and ItemWidth are Integer properties, so the Single measurements are rounded
        ' on assignment; a measured 13.6 by 187.4 becomes 14 by 187.
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    ''' <summary>
    ''' Nothing here reads e.State, so the emboss heading is painted the same way whether
    ''' highlighted or not: a light yellow block with red bold text.
    ''' </summary>
    Private Sub mnuEditBWHeeading_DrawItem _
     (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
     Handles mnuEditBWHeeading.DrawItem

        Dim f As New Font("                      *** EMBOSS Image***", 8, FontStyle.Bold)

        ' Copying the integer Bounds into a RectangleF lets DrawString lay the text out inside the
        ' item, wrapping and clipping at its edges instead of running past them.
        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)
        ' The fill must come before the text; drawn the other way round, the opaque yellow would
        ' cover the caption.
        e.Graphics.FillRectangle(Brushes.LightYellow, rect)
        ' Text starts at the rectangle's top-left corner, so the leading spaces that widened the
        ' item in the measure handler now push the visible words to the right.
        e.Graphics.DrawString("                      *** EMBOSS Image***", f, Brushes.Red, rect)

    End Sub

    '           *** REFINE  Focus of the Image***      REFINE  HEADING 
    Private Sub mnuEditRefineHeading_MeasureItem _
          (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
          Handles mnuEditRefineHeading.MeasureItem

        ' This caption carries less leading padding than the emboss heading, so more of its width
        ' comes from the longer wording; padding and words together decide the measured width.
        Dim f As New Font("           *** REFINE  Focus of the Image***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("           *** REFINE  Focus of the Image***", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    ''' <summary>
    ''' Uses the same paint order as the emboss heading, background first and then text, so a change
    ''' to the heading look has to be repeated in each draw handler.
    ''' </summary>
    Private Sub mnuEditRefineHeading_DrawItem _
     (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
     Handles mnuEditRefineHeading.DrawItem

        Dim f As New Font("           *** REFINE  Focus of the Image***", 8, FontStyle.Bold)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rect)
        ' The string must match the measured one character for character, or the drawn text no
        ' longer fits the item it was sized for.
        e.Graphics.DrawString("           *** REFINE  Focus of the Image***", f, Brushes.Red, rect)

    End Sub

    '                  *** BLEND Image Colors***        BLEND  IMAGE HEADING 
    Private Sub mnuEditBlendHeading_MeasureItem _
          (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
          Handles mnuEditBlendHeading.MeasureItem

        ' The font and the string are rebuilt on every measure call; controlsSize is the only
        ' value this handler leaves behind, and its draw partner does not read it.
        Dim f As New Font("                  *** BLEND Image Colors***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("                  *** BLEND Image Colors***", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    Private Sub mnuEditBlendHeading_DrawItem _
      (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
      Handles mnuEditBlendHeading.DrawItem

        Dim f As New Font("                  *** BLEND Image Colors***", 8, FontStyle.Bold)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)
        ' The light yellow fill covers the whole item bounds, so no system menu background shows
        ' around the blend heading.
        e.Graphics.FillRectangle(Brushes.LightYellow, rect)
        e.Graphics.DrawString("                  *** BLEND Image Colors***", f, Brushes.Red, rect)

    End Sub

    '*** SCREEN IMAGE COLOR CONTROLS ***     TINTING CONTROLS HEADING 
    Private Sub mnuEditTintingControlsHeading_MeasureItem _
              (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
              Handles mnuEditTintingControlsHeading.MeasureItem

        ' This caption has no leading spaces, so the item is exactly as wide as the text and the
        ' words start flush at the item's left edge.
        Dim f As New Font("*** SCREEN IMAGE COLOR CONTROLS ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** SCREEN IMAGE COLOR CONTROLS ***", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    Private Sub mnuEditTintingControlsHeading_DrawItem _
          (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
          Handles mnuEditTintingControlsHeading.DrawItem

        Dim f As New Font("*** SCREEN IMAGE COLOR CONTROLS ***", 8, FontStyle.Bold)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rect)
        ' Red text on light yellow matches every other heading painter in this region.
        e.Graphics.DrawString("*** SCREEN IMAGE COLOR CONTROLS ***", f, Brushes.Red, rect)

    End Sub

    '************** DrawONPANEL TAPER HEADINGS 
    Private Sub mnuDrawTaperHeading1_MeasureItem _
    (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
    Handles mnuDrawTaperHeading1.MeasureItem

        ' Each taper heading line is a separate menu item measured on its own. A drop-down takes
        ' its width from its widest item, so the longer of the two lines sets the menu width.
        Dim f As New Font("***  LINE TAPERS Small to Large Till MouseUP ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***  LINE TAPERS Small to Large Till MouseUP ***", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    Private Sub mnuDrawTaperHeading1_DrawItem _
    (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
    Handles mnuDrawTaperHeading1.DrawItem

        Dim f As New Font("***  LINE TAPERS Small to Large Till MouseUP ***", 8, FontStyle.Bold)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rect)
        e.Graphics.DrawString("***  LINE TAPERS Small to Large Till MouseUP ***", f, Brushes.Red, rect)

    End Sub

    '************** DrawONPANEL TAPER HEADINGS 
    Private Sub mnuDrawTaperHeading2_MeasureItem _
    (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
    Handles mnuDrawTaperHeading2.MeasureItem

        ' The second taper line is measured independently of the first, so rewording one line does
        ' not resize the other item.
        Dim f As New Font("**  On MouseDown, Returns Large to Small **", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("**  On MouseDown, Returns Large to Small **", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    Private Sub mnuDrawTaperHeading2_DrawItem _
    (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
    Handles mnuDrawTaperHeading2.DrawItem

        Dim f As New Font("**  On MouseDown, Returns Large to Small **", 8, FontStyle.Bold)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rect)
        e.Graphics.DrawString("**  On MouseDown, Returns Large to Small **", f, Brushes.Red, rect)

    End Sub


    '****  DrawONPANEL STATIC DRAWING HEADINGS ****
    Private Sub mnuDrawStaticHeading1_MeasureItem _
    (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
    Handles mnuDrawStaticHeading1.MeasureItem

        ' As in the other headings, the caption doubles as the font family name. Editing the
        ' wording here means updating four places: the Font and MeasureString calls here, and the
        ' Font and DrawString calls in the draw handler.
        Dim f As New Font("***  Use Transparancy Slide to Set Color ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***  Use Transparancy Slide to Set Color ***", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    Private Sub mnuDrawStaticHeading1_DrawItem _
    (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
    Handles mnuDrawStaticHeading1.DrawItem

        Dim f As New Font("***  Use Transparancy Slide to Set Color ***", 8, FontStyle.Bold)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rect)
        e.Graphics.DrawString("***  Use Transparancy Slide to Set Color ***", f, Brushes.Red, rect)

    End Sub

    '****  DrawONPANEL STATIC 2 DRAWING HEADINGS ****
    Private Sub mnuDrawStaticHeading2_MeasureItem _
    (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
    Handles mnuDrawStaticHeading2.MeasureItem

        ' A single leading space gives only a narrow margin before the asterisks.
        Dim f As New Font(" ***  Blend 2 Colors By Angle ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString(" ***  Blend 2 Colors By Angle ***", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    Private Sub mnuDrawStaticHeading2_DrawItem _
    (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
    Handles mnuDrawStaticHeading2.DrawItem

        Dim f As New Font(" ***  Blend 2 Colors By Angle ***", 8, FontStyle.Bold)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rect)
        e.Graphics.DrawString(" ***  Blend 2 Colors By Angle ***", f, Brushes.Red, rect)

    End Sub

    '                *** SCREEN  FUNCTIONS ***    SCREEN FUNCTION HEADING 
    Private Sub mnuCscreenHeading_MeasureItem _
          (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
          Handles mnuCscreenHeading.MeasureItem

        ' The screen and color headings use the same five-space padding, so their asterisks start
        ' at the same offset from the item's left edge.
        Dim f As New Font("     *** SCREEN  FUNCTIONS ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("     *** SCREEN  FUNCTIONS ***", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    Private Sub mnuCscreenHeading_DrawItem _
      (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
      Handles mnuCscreenHeading.DrawItem

        Dim f As New Font("     *** SCREEN  FUNCTIONS ***", 8, FontStyle.Bold)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rect)
        e.Graphics.DrawString("     *** SCREEN  FUNCTIONS ***", f, Brushes.Red, rect)

    End Sub

    '                *** COLOR  FUNCTIONS ***        COLOR FUNCTION HEADING 
    Private Sub mnuCcolorHeading_MeasureItem _
          (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
          Handles mnuCcolorHeading.MeasureItem

        Dim f As New Font("     *** COLOR  FUNCTIONS ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("     *** COLOR  FUNCTIONS ***", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    Private Sub mnuCcolorHeading_DrawItem _
      (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
      Handles mnuCcolorHeading.DrawItem

        Dim f As New Font("     *** COLOR  FUNCTIONS ***", 8, FontStyle.Bold)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rect)
        e.Graphics.DrawString("     *** COLOR  FUNCTIONS ***", f, Brushes.Red, rect)

    End Sub

    '                *** WIDTH / TRANS   FUNCTIONS ***   WIDTH TRANS HEADING 
    Private Sub mnuCwidthHeading_MeasureItem _
          (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
          Handles mnuCwidthHeading.MeasureItem

        Dim f As New Font("  *** WIDTH / TRANS   FUNCTIONS ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("  *** WIDTH / TRANS   FUNCTIONS ***", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    Private Sub mnuCwidthHeading_DrawItem _
      (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
      Handles mnuCwidthHeading.DrawItem

        Dim f As New Font("  *** WIDTH / TRANS  FUNCTIONS ***", 8, FontStyle.Bold)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rect)
        e.Graphics.DrawString("  *** WIDTH / TRANS  FUNCTIONS ***", f, Brushes.Red, rect)

    End Sub

    '                            *** ESCAPE  FUNCTION ***      ESCAPE HEADING 
    Private Sub mnuCescapeHeading_MeasureItem _
          (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
          Handles mnuCescapeHeading.MeasureItem

        ' The escape heading is measured from its padded caption exactly like the other headings,
        ' and the width includes the leading spaces.
        Dim f As New Font("     *** ESCAPE  FUNCTION ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("     *** ESCAPE  FUNCTION ***", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    Private Sub mnuCescapeHeading_DrawItem _
      (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
      Handles mnuCescapeHeading.DrawItem

        Dim f As New Font("     *** ESCAPE  FUNCTION ***", 8, FontStyle.Bold)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rect)
        e.Graphics.DrawString("     *** ESCAPE  FUNCTION ***", f, Brushes.Red, rect)

    End Sub

    '                        *** SQUARE ERASERS ***      SQUARE ERASER HEADING 
    Private Sub mnuCerasersHeading_MeasureItem _
          (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
          Handles mnuCerasersHeading.MeasureItem

        ' The seven leading spaces are part of both the measured width and the drawn text
        ' position.
        Dim f As New Font("       *** SQUARE ERASERS ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("       *** SQUARE ERASERS ***", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    Private Sub mnuCerasersHeading_DrawItem _
      (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
      Handles mnuCerasersHeading.DrawItem

        Dim f As New Font("       *** SQUARE ERASERS ***", 8, FontStyle.Bold)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rect)
        e.Graphics.DrawString("       *** SQUARE ERASERS ***", f, Brushes.Red, rect)

    End Sub

    '                *** ERASE WITHIN TRACE PATH ***         ERASE CONTROLS HEADING 
    Private Sub mnuCeraseHeading_MeasureItem _
          (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
          Handles mnuCeraseHeading.MeasureItem

        ' With no padding, the erase heading's width is that of the caption alone.
        Dim f As New Font("*** ERASE WITHIN TRACE PATH ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** ERASE WITHIN TRACE PATH ***", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    Private Sub mnuCeraseHeading_DrawItem _
      (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
      Handles mnuCeraseHeading.DrawItem

        Dim f As New Font("*** ERASE WITHIN TRACE PATH ***", 8, FontStyle.Bold)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rect)
        ' This is the last heading painter; all of them share the fill-then-text sequence and the
        ' same two stock brushes.
        e.Graphics.DrawString("*** ERASE WITHIN TRACE PATH ***", f, Brushes.Red, rect)

    End Sub

#End Region

#Region " ****  FADE COLORS AT FORMLOAD  ****  "

    '______________fades colors__________
    Private Sub mnuOptionsFadeSlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsFadeSlow.Click
        ' ColorFade switches fading on, and ColorFadeSpeed carries the rate: 2 here, 4 for medium,
        ' 6 for fast. The three named flags keep exactly one of slow, medium or fast true.
        ColorFade = True
        ColorFadeSpeed = 2
        ColorFadeSlow = True : ColorFadeMedium = False : ColorFadeFast = False
        ' The four check marks behave like a radio group; each fade click handler sets one true
        ' and the other three false.
        mnuOptionsFadeSlow.Checked = True : mnuOptionsFadeMedium.Checked = False : mnuOptionsFadeFast.Checked = False : mnuOptionsFadeOFF.Checked = False
        ' menuRedraw is called last, after the flags, the speed and the check marks already hold
        ' the new choice.
        menuRedraw()
    End Sub
    Private Sub mnuOptionsFadeMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsFadeMedium.Click
        ColorFade = True
        ColorFadeSpeed = 4
        ColorFadeSlow = False : ColorFadeMedium = True : ColorFadeFast = False
        mnuOptionsFadeSlow.Checked = False : mnuOptionsFadeMedium.Checked = True : mnuOptionsFadeFast.Checked = False : mnuOptionsFadeOFF.Checked = False
        menuRedraw()
    End Sub
    ''' <summary>
    ''' Fast uses speed 6, three times the slow setting of 2.
    ''' </summary>
    Private Sub mnuOptionsFadeFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsFadeFast.Click
        ColorFade = True
        ColorFadeSpeed = 6
        ColorFadeSlow = False : ColorFadeMedium = False : ColorFadeFast = True
        mnuOptionsFadeSlow.Checked = False : mnuOptionsFadeMedium.Checked = False : mnuOptionsFadeFast.Checked = True : mnuOptionsFadeOFF.Checked = False
        menuRedraw()
    End Sub
    Private Sub mnuOptionsFadeOFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsFadeOFF.Click
        ' Turning fading off only clears ColorFade. ColorFadeSpeed and the slow, medium and fast
        ' flags keep the last chosen values.
        ColorFade = False
        ' Only the OFF entry is left checked, even though the speed flags still hold their
        ' previous values.
        mnuOptionsFadeSlow.Checked = False : mnuOptionsFadeMedium.Checked = False : mnuOptionsFadeFast.Checked = False : mnuOptionsFadeOFF.Checked = True
        menuRedraw()
    End Sub

#End Region


#Region " ****  MAIN MENUS ****  "

    '                       *** FILE  *** 
    '   *** main menus ***   tabmenu heading
    Private Sub mnuFile_MeasureItem _
    (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
    Handles mnuFile.MeasureItem

        ' The FILE caption is measured at 8 points italic with no padding, so the top-level item
        ' is as wide as the word.
        Dim f As New Font("FILE", 8, FontStyle.Italic)
        controlsSize = e.Graphics.MeasureString("FILE", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    '*** main menus ***   tabmenu heading
    Private Sub mnuFile_DrawItem _
      (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
      Handles mnuFile.DrawItem

        Dim f As New Font("arial black", 8, FontStyle.Italic)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)

        ' The flag makes successive draws alternate while MenuMouseY stays below 50. For example,
        ' with MenuMouseY at 30 and the flag False, this draw is white and sets the flag; the next
        ' draw takes the Else branch, paints pink to blue and clears it; the draw after that is
        ' white again. At 50 or above, every draw is pink to blue.
        If MenuMouseY < 50 And mnuWhitefile = False Then
            M1Cfile = Color.White
            M2Cfile = Color.White
            mnuWhitefile = True
        Else
            ' Any draw that skips the white branch resets the flag, so a white draw is always
            ' followed by a colored one.
            mnuWhitefile = False
            M1Cfile = Color.LightPink
            M2Cfile = Color.LightSkyBlue
        End If


        ' ForwardDiagonal runs the blend from the upper-left corner (first color) to the
        ' lower-right (second color). The brush needs a rectangle with nonzero width and height.
        Dim myLinearGradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush _
        (rect, _
        M1Cfile, M2Cfile, _
        Drawing2D.LinearGradientMode.ForwardDiagonal)

        ' rotation              ' Constructs the Brush object.
        e.Graphics.FillRectangle(myLinearGradientBrush, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        'set focus rectangle
        e.DrawFocusRectangle()
        ' The gradient brush is freed right after the fill; the text that follows uses stock
        ' brushes, which are not disposed.
        myLinearGradientBrush.Dispose()

        ' Black FILE is drawn first and red F second at the same origin with the same font, so the
        ' red letter lands exactly over the first black letter.
        e.Graphics.DrawString("FILE", f, Brushes.Black, rect)
        e.Graphics.DrawString("F", f, Brushes.Red, rect)

    End Sub

    '                  *** EDIT  *** 
    '*** main menus ***   tabmenu heading
    Private Sub mnuEdit_MeasureItem _
    (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
    Handles mnuEdit.MeasureItem

        ' The EDIT item is measured the same way as FILE.
        Dim f As New Font("EDIT", 8, FontStyle.Italic)
        controlsSize = e.Graphics.MeasureString("EDIT", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    '*** main menus ***   tabmenu heading
    Private Sub mnuEdit_DrawItem _
      (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
      Handles mnuEdit.DrawItem

        Dim f As New Font("arial black", 8, FontStyle.Italic)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)

        ' The same alternating scheme as FILE, with its own flag and colors, so the EDIT caption's
        ' alternation runs independently of the other menus.
        If MenuMouseY < 50 And mnuWhiteedit = False Then
            M1Cedit = Color.White
            M2Cedit = Color.White
            mnuWhiteedit = True
        Else
            mnuWhiteedit = False
            M1Cedit = Color.Yellow
            M2Cedit = Color.LightSkyBlue
        End If


        Dim myLinearGradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush _
        (rect, _
        M1Cedit, M2Cedit, _
        Drawing2D.LinearGradientMode.ForwardDiagonal)

        ' rotation              ' Constructs the Brush object.
        e.Graphics.FillRectangle(myLinearGradientBrush, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        ' Unlike FILE, EDIT draws no focus rectangle before disposing the brush.
        myLinearGradientBrush.Dispose()

        e.Graphics.DrawString("EDIT", f, Brushes.Black, rect)
        ' The red E overlays the first letter of the black caption.
        e.Graphics.DrawString("E", f, Brushes.Red, rect)

    End Sub

    '                *** PIC VIEWS *** 
    '*** main menus ***   tabmenu heading
    Private Sub mnuPicView_MeasureItem _
    (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
    Handles mnuPicView.MeasureItem

        Dim f As New Font("VIEW", 8, FontStyle.Italic)
        controlsSize = e.Graphics.MeasureString("VIEW", f)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width

    End Sub
    '*** main menus ***   tabmenu heading
    Private Sub mnuPicView_DrawItem _
      (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
      Handles mnuPicView.DrawItem

        Dim f As New Font("arial black", 8, FontStyle.Italic)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)

        ' The VIEW flag and color pair follow the FILE pattern, including the pink-to-blue colored
        ' state.
        If MenuMouseY < 50 And mnuWhiteview = False Then
            M1Cview = Color.White
            M2Cview = Color.White
            mnuWhiteview = True
        Else
            mnuWhiteview = False
            M1Cview = Color.LightPink
            M2Cview = Color.LightSkyBlue
        End If


        Dim myLinearGradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush _
        (rect, _
        M1Cview, M2Cview, _
        Drawing2D.LinearGradientMode.ForwardDiagonal)

        ' rotation              ' Constructs the Brush object.
        e.Graphics.FillRectangle(myLinearGradientBrush, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        myLinearGradientBrush.Dispose()

        e.Graphics.DrawString("VIEW", f, Brushes.Black, rect)

        ' X + 0 keeps the red letter aligned with the start of the black caption. The 11-pixel
        ' width clips the red drawing to the area of the first letter.
        Dim rectA As New RectangleF(e.Bounds.X + 0, e.Bounds.Y, 11, e.Bounds.Height)
        e.Graphics.DrawString("V", f, Brushes.Red, rectA)

    End Sub

    '                  *** VARIOUS OPTIONS ***
    Private Sub mnuOptions_DrawItem _
    (ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
           Handles mnuOptions.DrawItem

        Dim f As New Font(" Options-NO", 8, FontStyle.Bold)

        Dim rect As New RectangleF(e.Bounds.X, _
                                   e.Bounds.Y, _
                                   e.Bounds.Width, _
                                   e.Bounds.Height)

        ' The Options painter alternates white and yellow-to-blue draws by the same MenuMouseY
        ' rule as the other top-level captions.
        If MenuMouseY < 50 And mnuWhiteoptions = False Then
            M1Coptions = Color.White
            M2Coptions = Color.White
            mnuWhiteoptions = True
        Else
            mnuWhiteoptions = False
            M1Coptions = Color.Yellow
            M2Coptions = Color.LightSkyBlue
        End If


        Dim myLinearGradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush _
        (rect, _
        M1Coptions, M2Coptions, _
        Drawing2D.LinearGradientMode.ForwardDiagonal)

        ' rotation              ' Constructs the Brush object.
        e.Graphics.FillRectangle(myLinearGradientBrush, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        ' The gradient is painted in every case; the ON state then covers it completely.
        myLinearGradientBrush.Dispose()

        'show options as on when rainbow, color fade or tinting is in use
        If MyRainBow = True Or _
           ColorFade = True Or _
           NormalColors = False Then
            ' The caption shows ON when rainbow or color fade is active or NormalColors is False.
            ' The PaleGreen fill hides the gradient, so an active option is visible at a glance.
            e.Graphics.FillRectangle(Brushes.PaleGreen, rect)
            e.Graphics.DrawString("Options-ON", f, Brushes.Black, rect)
        Else
            ' When no option is active, the gradient stays visible behind the NO caption.
            e.Graphics.DrawString("Options-NO", f, Brushes.Black, rect)
        End If

        ' The red O is drawn over the first letter in both states, since both captions begin with
        ' the same letter.
        e.Graphics.DrawString("O", f, Brushes.Red, rect)

    End Sub
    Private Sub mnuOptions_MeasureItem _
    (ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) _
    Handles mnuOptions.MeasureItem

        ' Only Options-NO is measured. Options-ON uses the same ten characters in a different
        ' order, so the one width fits either label.
        Dim f As New Font("Options-NO", 8, FontStyle.Bold)
        ' A local SizeF is used here, so this handler leaves controlsSize untouched.
        Dim SizeX As System.Drawing.SizeF = e.Graphics.MeasureString("Options-NO", f)
        ' The Single sizes are rounded to Integer, as in the heading handlers.
        e.ItemHeight = SizeX.Height
        e.ItemWidth = SizeX.Width

    End Sub

#End Region

End Class
