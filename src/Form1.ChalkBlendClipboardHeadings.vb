' Menu click handlers that switch the drawing form between painting and editing modes, plus
' owner-drawn headings for the Edit menu. Each handler writes shared form fields and menu
' Checked/DefaultItem marks that other parts of Form1 read later. The clipboard and mask handlers
' call TurnOff first, raise flags such as mycopy, ScreenToClipBoard, MyMoveNow or MoveScreenHome,
' call a shared routine (MU_Copy or MU_Move), and then lower the flags, so the flags act as
' parameters for that one call. Some handlers call other handlers and then overwrite the menu
' marks those handlers set. Each heading pairs a MeasureItem handler, which sizes the item from
' its text, with a DrawItem handler that paints that text in red on light yellow.
Option Strict Off
Option Explicit On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Turn Off Menus"

#Region "Painting Menu"

    ''' <summary>
    ''' Reuses the spray pen-width handler's setup, then takes back that item's Checked and
    ''' DefaultItem marks below, so the chalk item is the one shown as chosen.
    ''' </summary>
    Private Sub mnuPaintChalkVeryLightly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaintChalkVeryLightly.Click
        mnuPaintingSpray2PenWidth_Click(sender, e)
        mnuPaintChalkVeryLightly.Checked = True
        MyChalkVeryLight = True
        mnuPaintPBfunctions.DefaultItem = True
        mnPaintChalk.DefaultItem = True
        mnuPaintChalkVeryLightly.DefaultItem = True
        mnuPaintSomeEffects.DefaultItem = True
        mnuPaintingSprayColors.DefaultItem = False
        mnuPaintingSpray2PenWidth.DefaultItem = False
        mnuPaintingSpray2PenWidth.Checked = False
        ' ColorSoftValue becomes the alpha of both colours. Color.FromArgb(alpha, color) keeps the
        ' RGB and replaces only the alpha, so red (255,0,0) becomes (1,255,0,0), which is almost
        ' transparent. The five chalk levels use 1, 2, 3, 15 and 20, all inside the 0–255 range
        ' that FromArgb accepts.
        ColorSoftValue = 1
        PenColor = Color.FromArgb(ColorSoftValue, PenColor)
        PrevColor = Color.FromArgb(ColorSoftValue, PrevColor)
        ' The chalk levels record menu 3 with functions 10 through 14, one number for each level.
        LastMenu = 3
        LastFunction = 10

    End Sub
    ''' <summary>
    ''' Same steps as the very-light chalk handler, with alpha 2 and function 11.
    ''' </summary>
    Private Sub mnuPaintChalkLightly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaintChalkLightly.Click
        mnuPaintingSpray2PenWidth_Click(sender, e)
        mnuPaintChalkLightly.Checked = True
        MyChalkLight = True
        mnuPaintPBfunctions.DefaultItem = True
        mnPaintChalk.DefaultItem = True
        mnuPaintChalkLightly.DefaultItem = True
        mnuPaintingSprayColors.DefaultItem = False
        mnuPaintingSpray2PenWidth.DefaultItem = False
        mnuPaintingSpray2PenWidth.Checked = False
        mnuPaintSomeEffects.DefaultItem = True
        ColorSoftValue = 2
        PenColor = Color.FromArgb(ColorSoftValue, PenColor)
        PrevColor = Color.FromArgb(ColorSoftValue, PrevColor)
        LastMenu = 3
        LastFunction = 11

    End Sub

    ''' <summary>
    ''' Same steps as the other chalk handlers, with alpha 3 and function 12.
    ''' </summary>
    Private Sub mnPaintChalkMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPaintChalkMedium.Click
        mnuPaintingSpray2PenWidth_Click(sender, e)
        mnPaintChalkMedium.Checked = True
        MyChalkMedium = True
        mnuPaintSomeEffects.DefaultItem = True
        mnuPaintPBfunctions.DefaultItem = True
        mnPaintChalk.DefaultItem = True
        mnPaintChalkMedium.DefaultItem = True
        mnuPaintingSprayColors.DefaultItem = False
        mnuPaintingSpray2PenWidth.DefaultItem = False
        mnuPaintingSpray2PenWidth.Checked = False
        ColorSoftValue = 3
        PenColor = Color.FromArgb(ColorSoftValue, PenColor)
        PrevColor = Color.FromArgb(ColorSoftValue, PrevColor)
        LastMenu = 3
        LastFunction = 12
    End Sub

    ''' <summary>
    ''' Hard chalk jumps to alpha 15, so each stroke is noticeably more opaque than the light levels
    ''' at 1–3.
    ''' </summary>
    Private Sub mnPaintChalkHard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPaintChalkHard.Click
        mnuPaintingSpray2PenWidth_Click(sender, e)
        mnPaintChalkHard.Checked = True
        MyChalkHard = True
        mnuPaintSomeEffects.DefaultItem = True
        mnuPaintPBfunctions.DefaultItem = True
        mnPaintChalk.DefaultItem = True
        mnPaintChalkHard.DefaultItem = True
        mnuPaintingSprayColors.DefaultItem = False
        mnuPaintingSpray2PenWidth.DefaultItem = False
        mnuPaintingSpray2PenWidth.Checked = False
        ColorSoftValue = 15
        PenColor = Color.FromArgb(ColorSoftValue, PenColor)
        PrevColor = Color.FromArgb(ColorSoftValue, PrevColor)
        LastMenu = 3
        LastFunction = 13
    End Sub

    ''' <summary>
    ''' Strongest chalk level: alpha 20, function 14.
    ''' </summary>
    Private Sub mnuPaintChalkVeryHard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaintChalkVeryHard.Click
        mnuPaintingSpray2PenWidth_Click(sender, e)
        mnuPaintChalkVeryHard.Checked = True
        MyChalkVeryHard = True
        mnuPaintSomeEffects.DefaultItem = True
        mnuPaintPBfunctions.DefaultItem = True
        mnPaintChalk.DefaultItem = True
        mnuPaintChalkVeryHard.DefaultItem = True
        mnuPaintingSprayColors.DefaultItem = False
        mnuPaintingSpray2PenWidth.DefaultItem = False
        mnuPaintingSpray2PenWidth.Checked = False
        ColorSoftValue = 20
        PenColor = Color.FromArgb(ColorSoftValue, PenColor)
        PrevColor = Color.FromArgb(ColorSoftValue, PrevColor)
        LastMenu = 3
        LastFunction = 14
    End Sub

#End Region

#Region "Blending Choices"
    ''' <summary>
    ''' The three blend speeds share one pattern. Exactly one of Slow/Medium/FastSprayBlend is set
    ''' True. HoldColor and HoldPrevious are snapshotted from LSPCC/LSPPC. The temp colours start
    ''' equal to that snapshot, and the soft start value is reset to 255, full opacity.
    ''' </summary>
    Private Sub mnuPaintBlendSlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaintBlendSlow.Click
        BlendToPrevious = True
        ' Slow and medium both use BlendSpeed 3 and differ only in which speed flag is set. Fast
        ' uses 0.
        BlendSpeed = 3
        SprayBlend = True
        SlowSprayBlend = True
        MediumSprayBlend = False
        FastSprayBlend = False
        HoldColor = LSPCC
        HoldPrevious = LSPPC
        pencolortemp = HoldColor
        prevcolortemp = HoldPrevious
        BlendSoftStartValue = 255
        mnuPaintBlendOFF.Checked = False
        mnuPaintBlendSlow.Checked = True
        mnuPaintBlendMedium.Checked = False
        mnuPaintBlendFast.Checked = False
        mnuPaintBlendSlow.DefaultItem = True
        mnuPaintBlendMedium.DefaultItem = False
        mnuPaintBlendFast.DefaultItem = False
    End Sub

    ''' <summary>
    ''' Medium blend: same state as slow except that MediumSprayBlend is the speed flag set.
    ''' </summary>
    Private Sub mnuPaintBlendMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaintBlendMedium.Click
        BlendToPrevious = True
        BlendSpeed = 3
        SprayBlend = True
        SlowSprayBlend = False
        MediumSprayBlend = True
        FastSprayBlend = False
        HoldColor = LSPCC
        HoldPrevious = LSPPC
        pencolortemp = HoldColor
        prevcolortemp = HoldPrevious
        BlendSoftStartValue = 255
        mnuPaintBlendOFF.Checked = False
        mnuPaintBlendSlow.Checked = False
        mnuPaintBlendMedium.Checked = True
        mnuPaintBlendFast.Checked = False
        mnuPaintBlendSlow.DefaultItem = False
        mnuPaintBlendMedium.DefaultItem = True
        mnuPaintBlendFast.DefaultItem = False
    End Sub

    ''' <summary>
    ''' Fast blend: BlendSpeed is 0 here, unlike the 3 used by slow and medium.
    ''' </summary>
    Private Sub mnuPaintBlendFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaintBlendFast.Click
        BlendToPrevious = True
        BlendSpeed = 0
        SprayBlend = True
        SlowSprayBlend = False
        MediumSprayBlend = False
        FastSprayBlend = True
        HoldColor = LSPCC
        HoldPrevious = LSPPC
        pencolortemp = HoldColor
        prevcolortemp = HoldPrevious
        BlendSoftStartValue = 255
        mnuPaintBlendOFF.Checked = False
        mnuPaintBlendSlow.Checked = False
        mnuPaintBlendMedium.Checked = False
        mnuPaintBlendFast.Checked = True
        mnuPaintBlendSlow.DefaultItem = False
        mnuPaintBlendMedium.DefaultItem = False
        mnuPaintBlendFast.DefaultItem = True
    End Sub

    ''' <summary>
    ''' Blend off clears every speed flag and mark. BlendToPrevious ends False whatever MyBlend
    ''' holds, because it is cleared unconditionally a few steps down. Hold and temp colours are
    ''' left as they were.
    ''' </summary>
    Private Sub mnuPaintBlendOFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaintBlendOFF.Click
        If MyBlend = False Then BlendToPrevious = False
        SprayBlend = False
        SlowSprayBlend = False
        MediumSprayBlend = False
        FastSprayBlend = False
        BlendToPrevious = False
        SprayBlend = False
        mnuPaintBlendOFF.Checked = True
        mnuPaintBlendSlow.Checked = False
        mnuPaintBlendSlow.DefaultItem = False
        mnuPaintBlendMedium.Checked = False
        mnuPaintBlendMedium.DefaultItem = False
        mnuPaintBlendFast.Checked = False
        mnuPaintBlendFast.DefaultItem = False
    End Sub

#End Region

#Region "Edit Maks and Screen"



    ''' <summary>
    ''' With On Error Resume Next, a runtime error in any step moves on to the next statement
    ''' instead of stopping, so the later flags are still set if an earlier call fails.
    ''' </summary>
    Private Sub mnuEditMaskCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditMaskCopy.Click
        On Error Resume Next
        ' TurnOff runs before the mask flags are set, so these assignments are what stays in force
        ' after this handler.
        TurnOff()
        Masking = True
        mycopy = True
        MyMaskCopy = True
        mnuEditMasking.DefaultItem = True
        mnuEditMaskCopy.Checked = True
        ' PenWidth and CurrentWidthIndex are kept as a pair: width 1 is index 0, and resize uses
        ' width 3 with index 2. P.Width is set on its own to 2.
        PenWidth = 1 'Set minimum to 1
        CurrentWidthIndex = 0
        P.Width = 2
    End Sub

    ''' <summary>
    ''' Copies the whole drawing image to the hold area, then opens move mode on it.
    ''' </summary>
    Private Sub mnuEditScreenClipBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditScreenClipBoard.Click
        On Error Resume Next
        TurnOff()
        mnuEditScreenClipBoard.Checked = True
        mnuEditScreenClipBoard.DefaultItem = True
        ' The mask-screen handler sets FromMasking True before calling here, which keeps the mask
        ' flags it just set. A plain menu click clears them.
        If FromMasking = False Then
            Masking = False
            MyMaskCopy = False
            MyMaskCopyScreen = False
        End If
        ' The copy region starts at 0,0 and spans the full image size. If picDrawOn.Image is
        ' Nothing, these reads raise errors that Resume Next skips, and the variables keep their
        ' earlier values.
        Xdown = 0
        Ydown = 0
        Pwidth = picDrawOn.Image.Width 'screenwidth
        Pheight = picDrawOn.Image.Height 'screenheight
        xx = picDrawOn.Image.Width 'screenwidth
        yy = picDrawOn.Image.Height  'screenheight



        ' Both flags are True only for the duration of MU_Copy, which tells that routine to take
        ' the full-screen path. They are cleared immediately after it returns.
        mycopy = True
        ScreenToClipBoard = True

        MU_Copy(sender, e)
        mycopy = False
        ScreenToClipBoard = False


        '************** Open up the move mode for the sceen information
        mnuEditMove_Click(sender, e)
        ' Refresh repaints after move mode opens, and only then are the rotate points set.
        picDrawOn.Refresh()
        MM_SetRotatePoints()
    End Sub

    ''' <summary>
    ''' Sets the mask flags and FromMasking, then runs the full-screen copy without clearing
    ''' masking. Afterward it clears the flags and moves the menu marks from the screen item to this
    ''' one.
    ''' </summary>
    Private Sub mnuEditMaskScreenToClipBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditMaskScreenToClipBoard.Click
        On Error Resume Next
        Masking = True
        MyMaskCopyScreen = True
        FromMasking = True
        mnuEditScreenClipBoard_Click(sender, e)
        FromMasking = False
        MyMaskCopy = False
        MyMaskCopyScreen = False
        mnuEditMasking.DefaultItem = True
        mnuEditScreenClipBoard.Checked = False
        mnuEditScreenClipBoard.DefaultItem = False
        mnuEditMaskScreenToClipBoard.Checked = True
        mnuEditMaskScreenToClipBoard.DefaultItem = True
        ' Masking is set True again because the nested handler path may have run TurnOff. The move
        ' handler then runs a second time, after the menu marks are updated.
        Masking = True
        mnuEditMasking.DefaultItem = True
        mnuEditMove_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Pastes the hold image at the home position, but only when BitMaped is True after
    ''' CheckForBitMap runs.
    ''' </summary>
    Private Sub mnuEditClipBoardToScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditClipBoardToScreen.Click
        On Error Resume Next
        CheckForBitMap()
        If BitMaped = True Then

            labPleaseWait.Visible = False
            TurnOff()
            xres = CopyHold.Width
            yres = CopyHold.Height
            ' The screen is cleared only when both FromForm28 and SeeForm22 are False. If either
            ' is set, the paste goes over the existing drawing.
            If FromForm28 = False And SeeForm22 = False Then
                mnuEditClearScreen_Click(sender, e)
            End If

            mnuEditPrepareOutput.DefaultItem = True
            mnuEditClipBoardToScreenMain.DefaultItem = True
            mnuEditClipBoardToScreen.Checked = True
            mnuEditClipBoardToScreen.DefaultItem = True
            ' MyMoveNow and MoveScreenHome are raised only around MU_Move, which selects its home
            ' placement, then lowered. The move item's marks are cleared so it does not appear as
            ' the active tool.
            MyMoveNow = True
            MoveScreenHome = True
            MU_Move()
            MyMoveNow = False
            MoveScreenHome = False
            mnuEditMove.Checked = False
            mnuEditMove.DefaultItem = False
            picDrawOn.Refresh()
        End If

        ' This runs even when no bitmap was found. With Option Strict Off, the Double results
        ' convert to Integer by banker's rounding: a 1921×1080 screen gives 960.5 → 960 and 590,
        ' so the cursor lands 50 pixels below centre.
        Dim pos As New Point(MyScreenWidth / 2, MyScreenHeight / 2 + 50)
        Cursor.Position = pos


    End Sub

    ''' <summary>
    ''' Centred paste. Unlike the home paste, it returns early when there is no bitmap, so in that
    ''' case the cursor is not moved. It clears the screen to the picture size rather than using the
    ''' full clear.
    ''' </summary>
    Private Sub mnuEditClipBoardToCenterScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditClipBoardToCenterScreen.Click
        On Error Resume Next
        CheckForBitMap()
        If BitMaped = False Then Exit Sub

            labPleaseWait.Visible = False
            TurnOff()
            mnuEditClearScreenPicSize_Click(sender, e)
            mnuEditPrepareOutput.DefaultItem = True
            mnuEditClipBoardToScreenMain.DefaultItem = True
            mnuEditClipBoardToCenterScreen.Checked = True
            mnuEditClipBoardToCenterScreen.DefaultItem = True
            MyMoveNow = True
            ' MoveScreenCenter replaces MoveScreenHome as the placement flag for MU_Move and is
            ' lowered right after the call.
            MoveScreenCenter = True
            MU_Move()
            MyMoveNow = False
            MoveScreenCenter = False
            mnuEditMove.Checked = False
            mnuEditMove.DefaultItem = False
            picDrawOn.Refresh()


        Dim pos As New Point(MyScreenWidth / 2, MyScreenHeight / 2 + 50)
        Cursor.Position = pos

    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached with AddHandler. It fills the item bounds
    ''' with light yellow and draws the red heading text over them.
    ''' </summary>
    Private Sub mnuEditSeeThruHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim MyFont As New Font("** MAKE SEE-THRU AREAS IN IMAGE**", 8, FontStyle.Bold)
        Dim drawrect As RectangleF = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawrect)
        e.Graphics.DrawString("** MAKE SEE-THRU AREAS IN IMAGE**", MyFont, Brushes.Red, drawrect)
    End Sub

    ''' <summary>
    ''' Shares the controlsSize field with the other measure handlers. The Single height and width
    ''' are narrowed to Integer implicitly under Option Strict Off.
    ''' </summary>
    Private Sub mnuEditSeeThruHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        Dim myfont As New Font("** MAKE SEE-THRU AREAS IN IMAGE**", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("** MAKE SEE-THRU AREAS IN IMAGE**", myfont)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub

    ''' <summary>
    ''' Paints the Effects menu title with a diagonal gradient that alternates between redraws. When
    ''' MenuMouseY is below 50 and the white flag is off, it paints white and sets the flag. Any
    ''' later redraw clears the flag and paints yellow to sky blue, even if the mouse is still below
    ''' 50.
    ''' </summary>
    Private Sub mnuEdit2_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEdit2.DrawItem
        Dim MyFont As New Font("arial black", 8, FontStyle.Italic)
        Dim drawrect As RectangleF = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        If MenuMouseY < 50 And mnuWhiteedit2 = False Then
            M1Cedit = Color.White
            M2Cedit = Color.White
            mnuWhiteedit2 = True
        Else
            mnuWhiteedit2 = False
            M1Cedit = Color.Yellow
            M2Cedit = Color.LightSkyBlue
        End If
        Dim myBrush As New Drawing2D.LinearGradientBrush(drawrect, M1Cedit, M2Cedit, Drawing2D.LinearGradientMode.ForwardDiagonal)
        e.Graphics.FillRectangle(myBrush, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        myBrush.Dispose()
        ' The red "E" is drawn at the same origin as "Effects", over its first letter, so the
        ' title shows a red initial.
        e.Graphics.DrawString("Effects", MyFont, Brushes.Black, drawrect)
        e.Graphics.DrawString("E", MyFont, Brushes.Red, drawrect)
        MyFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the Effects item from its text at size 8 italic. The assignments below narrow Single
    ''' to Integer implicitly.
    ''' </summary>
    Private Sub mnuEdit2_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEdit2.MeasureItem
        controlsSize = e.Graphics.MeasureString("Effects", New Font("Effects", 8, FontStyle.Italic))
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub

    ''' <summary>
    ''' Each heading's draw and measure handlers use the same string, size 8 and bold style, so the
    ''' measured item fits the drawn text.
    ''' </summary>
    Private Sub mnuEditComplexHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditComplexHeading.DrawItem
        Dim MyFont As New Font("****  COMPLEX  EDIT  FUNCTIONS  ****", 8, FontStyle.Bold)
        Dim drawrect As RectangleF = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawrect)
        e.Graphics.DrawString("****  COMPLEX  EDIT  FUNCTIONS  ****", MyFont, Brushes.Red, drawrect)
    End Sub

    ''' <summary>
    ''' The measured text size becomes the item size, so a longer heading string widens the whole
    ''' dropdown.
    ''' </summary>
    Private Sub mnuEditComplexHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditComplexHeading.MeasureItem
        controlsSize = e.Graphics.MeasureString("****  COMPLEX  EDIT  FUNCTIONS  ****", New Font("****  COMPLEX  EDIT  FUNCTIONS  ****", 8, FontStyle.Bold))
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub

    ''' <summary>
    ''' The leading spaces are part of the heading string, so they count toward both the measured
    ''' width and the drawn indent.
    ''' </summary>
    Private Sub mnuEditCopyNoMaskHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditCopyNoMaskHeading.DrawItem
        Dim MyFont As New Font("     **COPY IMAGE To HOLD AREA**", 8, FontStyle.Bold)
        Dim drawrect As RectangleF = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawrect)
        e.Graphics.DrawString("     **COPY IMAGE To HOLD AREA**", MyFont, Brushes.Red, drawrect)
    End Sub

    ''' <summary>
    ''' Measures the same padded string the draw handler paints, leading spaces included.
    ''' </summary>
    Private Sub mnuEditCopyNoMaskHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditCopyNoMaskHeading.MeasureItem
        controlsSize = e.Graphics.MeasureString("     **COPY IMAGE To HOLD AREA**", New Font("     **COPY IMAGE To HOLD AREA**", 8, FontStyle.Bold))
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub

    ''' <summary>
    ''' Fills the item with light yellow and draws the red heading text, the same way as the other
    ''' headings.
    ''' </summary>
    Private Sub mnuEditComplexChangeHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditComplexChangeHeading.DrawItem
        Dim MyFont As New Font("***  MODIFY IMAGE APPEARANCE ***", 8, FontStyle.Bold)
        Dim drawrect As RectangleF = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawrect)
        e.Graphics.DrawString("***  MODIFY IMAGE APPEARANCE ***", MyFont, Brushes.Red, drawrect)
    End Sub

    ''' <summary>
    ''' Sizes the item to the heading text at size 8 bold.
    ''' </summary>
    Private Sub mnuEditComplexChangeHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditComplexChangeHeading.MeasureItem
        controlsSize = e.Graphics.MeasureString("***  MODIFY IMAGE APPEARANCE ***", New Font("***  MODIFY IMAGE APPEARANCE ***", 8, FontStyle.Bold))
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub

    ''' <summary>
    ''' Heading above the see-through copy items, drawn red on light yellow.
    ''' </summary>
    Private Sub mnuEditCopyHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditCopyHeading.DrawItem
        Dim MyFont As New Font("* COPY SEE-THRU IMAGE To HOLD AREA *", 8, FontStyle.Bold)
        Dim drawrect As RectangleF = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawrect)
        e.Graphics.DrawString("* COPY SEE-THRU IMAGE To HOLD AREA *", MyFont, Brushes.Red, drawrect)
    End Sub

    ''' <summary>
    ''' Sizes the item to the see-through copy heading text.
    ''' </summary>
    Private Sub mnuEditCopyHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditCopyHeading.MeasureItem
        controlsSize = e.Graphics.MeasureString("* COPY SEE-THRU IMAGE To HOLD AREA *", New Font("* COPY SEE-THRU IMAGE To HOLD AREA *", 8, FontStyle.Bold))
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub

    ''' <summary>
    ''' Heading for the complex copy group, drawn red on light yellow.
    ''' </summary>
    Private Sub mnuEditComplexCopyHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditComplexCopyHeading.DrawItem
        Dim MyFont As New Font("***  COPY IMAGE  To HOLD AREA ***", 8, FontStyle.Bold)
        Dim drawrect As RectangleF = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawrect)
        e.Graphics.DrawString("***  COPY IMAGE  To HOLD AREA ***", MyFont, Brushes.Red, drawrect)
    End Sub


    ''' <summary>
    ''' Sizes the item to the complex copy heading text.
    ''' </summary>
    Private Sub mnuEditComplexCopyHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditComplexCopyHeading.MeasureItem
        controlsSize = e.Graphics.MeasureString("***  COPY IMAGE  To HOLD AREA ***", New Font("***  COPY IMAGE  To HOLD AREA ***", 8, FontStyle.Bold))
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub


    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached with AddHandler.
    ''' </summary>
    Private Sub mnuEditComplexShowHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim MyFont As New Font("*** SHOW HOLD AREA IMAGE ***", 8, FontStyle.Bold)
        Dim drawrect As RectangleF = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawrect)
        e.Graphics.DrawString("*** SHOW HOLD AREA IMAGE ***", MyFont, Brushes.Red, drawrect)
    End Sub


    ''' <summary>
    ''' Has no Handles clause, like its draw handler, so it also runs only if attached with
    ''' AddHandler.
    ''' </summary>
    Private Sub mnuEditComplexShowHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        controlsSize = e.Graphics.MeasureString("*** SHOW HOLD AREA IMAGE ***", New Font("*** SHOW HOLD AREA IMAGE ***", 8, FontStyle.Bold))
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub

    ''' <summary>
    ''' The leading spaces are part of the heading string and shift the drawn text right.
    ''' </summary>
    Private Sub mnuEditStandardHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditStandardHeading.DrawItem
        Dim MyFont As New Font("  *** STANDARD EDIT FUNCTIONS ***", 8, FontStyle.Bold)
        Dim drawrect As RectangleF = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawrect)
        e.Graphics.DrawString("  *** STANDARD EDIT FUNCTIONS ***", MyFont, Brushes.Red, drawrect)
    End Sub

    ''' <summary>
    ''' Sizes the item to the padded standard-edit heading text.
    ''' </summary>
    Private Sub mnuEditStandardHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditStandardHeading.MeasureItem
        controlsSize = e.Graphics.MeasureString("  *** STANDARD EDIT FUNCTIONS ***", New Font("  *** STANDARD EDIT FUNCTIONS ***", 8, FontStyle.Bold))
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub


    ''' <summary>
    ''' The two bug items behave like a radio pair. KeepBugs follows whichever one was clicked, and
    ''' the other item is unchecked.
    ''' </summary>
    Private Sub mnuKidsBugsVisible_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKidsBugsVisible.Click
        KeepBugs = True
        mnuKidsBugsVisible.Checked = True
        mnuKidsBugsErase.Checked = False
    End Sub

    ''' <summary>
    ''' Clears KeepBugs and moves the check mark to the erase item.
    ''' </summary>
    Private Sub mnuKidsBugsErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKidsBugsErase.Click
        KeepBugs = False
        mnuKidsBugsErase.Checked = True
        mnuKidsBugsVisible.Checked = False
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached with AddHandler.
    ''' </summary>
    Private Sub mnuEditAlterShowHeading_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim MyFont As New Font("***ALTER/SHOW HOLD AREA IMAGE***", 8, FontStyle.Bold)
        Dim drawrect As RectangleF = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, drawrect)
        e.Graphics.DrawString("***ALTER/SHOW HOLD AREA IMAGE***", MyFont, Brushes.Red, drawrect)
    End Sub

    ''' <summary>
    ''' Measure counterpart of the alter/show heading. It also has no Handles clause.
    ''' </summary>
    Private Sub mnuEditAlterShowHeading_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        controlsSize = e.Graphics.MeasureString("***ALTER/SHOW HOLD AREA IMAGE***", New Font("***ALTER/SHOW HOLD AREA IMAGE***", 8, FontStyle.Bold))
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub
    ''' <summary>
    ''' Enters resize mode only when a bitmap exists. The refresh at the end runs either way.
    ''' </summary>
    Private Sub mnuEditResize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditResize.Click
        CheckForBitMap()
        If BitMaped = True Then
            TurnOff()
            MyResize = True

            ' Width 3 goes with index 2 and the matching status text, and all three are kept in
            ' step.
            PenWidth = 3
            CurrentWidthIndex = 2
            WidthMsg = "  Width = 3"
            mnuEditResize.Checked = True
            mnuEditResize.DefaultItem = True
            ' F271 marks plain resize, while stretch sets F272 instead. Both set F27Resizing.
            F271 = True
            F27Resizing = True
        End If

        picDrawOn.Refresh()
    End Sub
    ''' <summary>
    ''' Stretch reuses the warp top-right resize handler. It keeps that item checked but moves the
    ''' default mark from the warp items to the stretch item.
    ''' </summary>
    Private Sub mnuEditStretchResize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditStretchResize.Click
        mnuEditWarpTopRightResize_Click(sender, e)
        mnuEditWarpTopRightResize.Checked = True
        mnuEditWarp.DefaultItem = False
        mnuEditWarpTopRightResize.DefaultItem = False
        mnuEditStretchResize.Checked = True
        mnuEditStretchResize.DefaultItem = True
        F272 = True
        F27Resizing = True
    End Sub

#End Region

#End Region

End Class
