' Handles one part of the paint form's drawing and menus. MM_Texture stamps a texture picture at
' the pointer, either as a clipped fill or as an alpha-blended copy. The menu handlers each pick a
' drawing mode by clearing shared flags and check marks, then setting the mode's flag, pen width,
' colours, transparency value and status messages, and recording the LastMenu/LastFunction pair.
' Those shared fields are the only link between the handlers and the painting code, so each
' handler must finish setting them before the next pointer event. The remaining handlers
' owner-draw menu headings, set form opacity for tracing and choose a paint volume.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub MM_Texture()
        If MyTexture = True Then 'Paint picture loaded by user
            ' The first click after this mode is chosen only gives the form focus and paints
            ' nothing, so a user sees no mark until the second click.
            If FirstClick Then '<- First click is used to set focus to Form1.  Texture will be painted in subsequent clicks
                FirstClick = False
                Exit Sub
            End If
            ' From here on, any failing statement is skipped. If Image.FromFile throws on a
            ' missing file, the previous image stays in holdCurrentBitMap and FirstPaintObject is
            ' still cleared, so the next click paints the old picture.
            On Error Resume Next
            If LineSmoothing = True Then
                G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand
            ShowCursor()
            ' The picture is loaded from disk only once per selection. Later clicks reuse
            ' holdCurrentBitMap.Image until FirstPaintObject is set true again.
            If FirstPaintObject Then
                If MyOwnTexture = True Then
                    TPath = TextureFile
                    holdCurrentBitMap.Image = Image.FromFile(TPath)
                Else
                    ' Built-in textures are found relative to the process's current directory, so
                    ' changing the working directory elsewhere changes which folder is searched.
                    TPath = System.IO.Directory.GetCurrentDirectory '<- Blue Folder
                    TPath = TPath & "/TexturePictures/" & TextureFile
                    holdCurrentBitMap.Image = Image.FromFile(TPath)
                End If
                FirstPaintObject = False
                ' The offsets are fixed when the picture loads. With PenWidth 20 the stamp covers
                ' xx-10 to xx+10; changing PenWidth later without reloading leaves the old
                ' half-width in place.
                xmod = PenWidth / 2 'Used to center the pisture on the pointer
                ymod = PenWidth / 2 '"
            End If
            ' A TextureBrush tiles the image from the graphics origin, so each filled shape shows
            ' the part of the picture lying under the pointer, not the picture's top-left corner.
            ' The brush is created on both paths but only used on the opaque one.
            Dim br As New Drawing.TextureBrush(holdCurrentBitMap.Image)
            If MyTransTexture Then
                ' Declared As Object, so SetColorMatrix and Matrix33 are resolved by late binding
                ' at run time.
                Dim ia As Object = New Imaging.ImageAttributes
                Dim cm As Object = New Imaging.ColorMatrix
                ' Example: a soft value of 55 gives 200, so alpha is scaled to 200/255, about 0.78
                ' of full opacity.
                Dim Value As Integer = System.Math.Abs(ColorSoftValue - 255) '<-  Text box entry subtracted from 255
                ' The two clamps keep the alpha factor away from fully invisible and fully opaque.
                ' A soft value of 255 gives 0, raised to 1 (alpha about 0.004); a soft value of 0
                ' gives 255, lowered to 250 (about 0.98).
                If Value = 0 Then Value = 1
                If Value = 255 Then Value = 250
                ' Matrix33 is the colour matrix entry that scales the alpha channel, as a
                ' fraction of 1.
                cm.Matrix33 = Value / 255 '  But line-drawing is jerky
                ia.SetColorMatrix(cm)
                ' The source rectangle equals the destination rectangle, so the same pixels of the
                ' picture are copied 1:1 to the screen under the pointer, matching what the brush
                ' path shows. The shape is always square here, whatever DrawSquareEnds says.
                G.DrawImage(holdCurrentBitMap.Image, _
            New Rectangle(xx - xmod, yy - ymod, PenWidth, PenWidth), _
            xx - xmod, yy - ymod, PenWidth, PenWidth, _
            GraphicsUnit.Pixel, ia)
            Else
                ' On the opaque path DrawSquareEnds picks the stamp shape: a circle of diameter
                ' PenWidth, or a square of side PenWidth.
                If DrawSquareEnds = False Then
                    G.FillEllipse(br, xx - xmod, yy - ymod, PenWidth, PenWidth)
                Else
                    G.FillRectangle(br, xx - xmod, yy - ymod, PenWidth, PenWidth)
                End If
            End If
            ' The drawing surface is redrawn before the brush is released, so every click shows
            ' immediately.
            picDrawOn.Refresh()
            br.Dispose()
        End If
    End Sub

    Private Sub mnuFileOpenTransNoClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileOpenTransNoClipboard.Click
        ' If the intro screen is still showing, it is switched to the normal view and marked saved
        ' before the file dialog opens, so the open does not treat the intro as unsaved work.
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
            IsSaved = True
        End If
        ' Only one file-open mode may be marked, so every file item's check and bold default state
        ' is cleared before this item and its parent are marked.
        AllFileChecksOFF()
        mnuFileOpenTransNoClipboard.Checked = True
        mnuFileOpenTransparent.DefaultItem = True
        mnuFileOpenTransNoClipboard.DefaultItem = True
        ' The mode flag is set, and MyCopyHolding cleared, before mnuFileOpen is called, so both
        ' are already in place while the open runs.
        MyTransNoClipBoard = True
        MyCopyHolding = False
        mnuFileOpen(sender, e)
        setMenuWhite(sender, e)
        menuRedraw()
    End Sub

    Private Sub mnuFileOpenTransScreenAndClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileOpenTransScreenAndClipboard.Click
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
            IsSaved = True
        End If
        AllFileChecksOFF()
        mnuFileOpenTransScreenAndClipboard.Checked = True
        mnuFileOpenTransparent.DefaultItem = True
        mnuFileOpenTransScreenAndClipboard.DefaultItem = True
        ' This item shares the parent Transparent submenu with the no-clipboard variant, so the
        ' parent is made bold by both handlers.
        MyTransScreenAndClipBoard = True
        MyCopyHolding = False
        mnuFileOpen(sender, e)
        setMenuWhite(sender, e)
        menuRedraw()
    End Sub

    ''' <summary>
    ''' Resets Checked and DefaultItem (shown in bold) on the file menu items. The open and save
    ''' handlers call it before they mark their own item.
    ''' </summary>
    Private Sub AllFileChecksOFF()
        mnuFileOpenReplaceClipboard.Checked = False
        mnuFileOpenNoClipboard.Checked = False
        mnuFileOpenReplaceClipboardOnly.Checked = False
        mnuFileOpenTransNoClipboard.Checked = False
        mnuFileOpenTransScreenAndClipboard.Checked = False
        mnuFileOpenLastSaved.Checked = False
        mnuFileHoldSwapping2.Checked = False
        mnuFileHoldSwapping.Checked = False
        mnuFileSaveAs.Checked = False
        mnuFileSaveNewSize.Checked = False
        mnuFilePrint.Checked = False
        mnuFileOpenReplaceClipboardOnly.DefaultItem = False
        mnuFileOpenNoClipboard.DefaultItem = False
        mnuFileOpenTransparent.DefaultItem = False
        mnuFileOpenTransNoClipboard.DefaultItem = False
        mnuFileOpenTransScreenAndClipboard.DefaultItem = False
        mnuFileOpenReplaceClipboard.DefaultItem = False
        mnuFileOpenLastSaved.DefaultItem = False
        mnuFileSaveAs.DefaultItem = False
        mnuFileHoldSwapping2.DefaultItem = False
        mnuFileHoldSwapping.DefaultItem = False
        mnuFileSaveNewSize.DefaultItem = False
        mnuFilePrint.DefaultItem = False
    End Sub

    Private Sub mnuPaintingTransObjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaintingTransObjects.Click
        ' The shared painting setup runs first, and only then is the transparency flag raised.
        ' That flag makes MM_Texture take the alpha-blended DrawImage path instead of the brush
        ' fill.
        CommonPaintingObjects(sender, e)
        mnuPaintingTransObjects.Checked = True
        mnuPaintingTransObjects.DefaultItem = True
        MyTransTexture = True
        LastMenu = 3
        LastFunction = 36
    End Sub

    ''' <summary>
    ''' Clears check marks on the leaf items and bold defaults on both leaves and their parent
    ''' submenus of the Things menu, so the caller can mark exactly one choice.
    ''' </summary>
    Private Sub AllThingsChecksOFF()
        mnuThingsBushesThinOrig.Checked = False
        mnuThingsBushesRegularOrig.Checked = False
        mnuThingsBushesThickOrig.Checked = False
        mnuThingsBushesThinLast.Checked = False
        mnuThingsBushesRegularLast.Checked = False
        mnuThingsBushesThickLast.Checked = False
        mnuThingsCloudsLight1.Checked = False
        mnuThingsCloudsLight2.Checked = False
        mnuThingsCloudsDark1.Checked = False
        mnuThingsCloudsDark2.Checked = False
        mnuThingsWWUSmall.Checked = False
        mnuThingsWWUMedium.Checked = False
        mnuThingsWWULarge.Checked = False
        mnuThingsSmoothWWUSmall.Checked = False
        mnuThingsSmoothWWUMedium.Checked = False
        mnuThingsSmoothWWULarge.Checked = False
        mnuThingsSnowLight.Checked = False
        mnuThingsSnowMedium.Checked = False
        mnuThingsSnowDark.Checked = False
        mnuThingsHairStrandsShort.Checked = False
        mnuThingsHairStrandsLonger.Checked = False
        mnuThingsHairStraightLeft.Checked = False
        mnuThingsHairStraightRight.Checked = False
        mnuThingsHairCurlyRight.Checked = False
        mnuThingsHairCurlyLeft.Checked = False
        mnuThingsGrassTall.Checked = False
        mnuThingsGrassShort.Checked = False
        mnuBushes.DefaultItem = False
        mnuThingsBushesThinOrig.DefaultItem = False
        mnuThingsBushesRegularOrig.DefaultItem = False
        mnuThingsBushesThickOrig.DefaultItem = False
        mnuBushesLast.DefaultItem = False
        mnuThingsBushesThinLast.DefaultItem = False
        mnuThingsBushesRegularLast.DefaultItem = False
        mnuThingsBushesThickLast.DefaultItem = False
        mnuThingsCloudsRoundOrig.DefaultItem = False
        mnuThingsCloudsLight1.DefaultItem = False
        mnuThingsCloudsLight2.DefaultItem = False
        mnuThingsCloudsDark1.DefaultItem = False
        mnuThingsCloudsDark2.DefaultItem = False
        mnuThingsGrass.DefaultItem = False
        mnuWaterWavesSmooth.DefaultItem = False
        mnuThingsSmoothWWUSmall.DefaultItem = False
        mnuThingsSmoothWWUMedium.DefaultItem = False
        mnuThingsSmoothWWULarge.DefaultItem = False
        mnuWaterWavesRough.DefaultItem = False
        mnuThingsWWUSmall.DefaultItem = False
        mnuThingsWWUMedium.DefaultItem = False
        mnuThingsWWULarge.DefaultItem = False
        mnuThingsSnow.DefaultItem = False
        mnuThingsSnowLight.DefaultItem = False
        mnuThingsSnowMedium.DefaultItem = False
        mnuThingsSnowDark.DefaultItem = False
        mnuThingsHairCurly.DefaultItem = False
        mnuThingsHairCurlyLeft.DefaultItem = False
        mnuThingsHairCurlyRight.DefaultItem = False
        mnuThingsHairStrands.DefaultItem = False
        mnuThingsHairStrandsShort.DefaultItem = False
        mnuThingsHairStrandsLonger.DefaultItem = False
        mnuThingsHairStraight.DefaultItem = False
        mnuThingsHairStraightLeft.DefaultItem = False
        mnuThingsHairStraightRight.DefaultItem = False
    End Sub

    Private Sub mnuEditSavePathHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditSavePathHeading.DrawItem
        '  Problem is:  The e.GetBounds returns a bounds.  You need x, y, width and height for GraphHPath.
        Dim fnt As New Font("*** MOVE LAST SAVED COPY  PATH ***", 8, FontStyle.Bold)
        ' The item bounds are an integer Rectangle and are copied into a RectangleF, so DrawString
        ' lays out and clips the heading inside the menu item's area.
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("*** MOVE LAST SAVED COPY  PATH ***", fnt, Brushes.Red, rec)
    End Sub

    ''' <summary>
    ''' The heading's pixel size is measured into the shared controlsSize field. The SizeF values
    ''' are implicitly converted to the Integer item sizes, so a measured height of 13.6 becomes 14.
    ''' </summary>
    Private Sub mnuEditSavePathHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditSavePathHeading.MeasureItem
        Dim fnt As New Font("*** MOVE LAST SAVED COPY  PATH ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("*** MOVE LAST SAVED COPY  PATH ***", fnt)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub

    Private Sub mnuEditCursorHeading_DrawItem1(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditCursorHeading.DrawItem
        '  Problem is:  The e.GetBounds returns a bounds.  You need x, y, width and height for GraphHPath.
        Dim fnt As New Font("***  USEFUL FOR PRECISE TRACING ***", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, rec)
        e.Graphics.DrawString("***  USEFUL FOR PRECISE TRACING ***", fnt, Brushes.Red, rec)
    End Sub

    Private Sub mnuEditCursorHeading_MeasureItem1(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditCursorHeading.MeasureItem
        Dim fnt As New Font("***  USEFUL FOR PRECISE TRACING ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***  USEFUL FOR PRECISE TRACING ***", fnt)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub

    ''' <summary>
    ''' The three trace levels act as one exclusive choice; each level handler clears all three
    ''' marks before marking its own.
    ''' </summary>
    Private Sub TraceChecksOFF()
        mnuTraceHigh.Checked = False
        mnuTraceMedium.Checked = False
        mnuTraceLow.Checked = False
    End Sub

    Private Sub mnuTraceHigh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTraceHigh.Click
        TraceChecksOFF()
        mnuTraceHigh.Checked = True
        ' High tracing gives the least opaque form (30%), so more of the window underneath shows
        ' through for tracing. Medium is 50% and Low 70%. The value is copied to SaveOpacity for
        ' other code to read.
        Me.Opacity = 0.3
        SaveOpacity = Me.Opacity
    End Sub

    Private Sub mnuTraceMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTraceMedium.Click
        TraceChecksOFF()
        mnuTraceMedium.Checked = True
        Me.Opacity = 0.5
        SaveOpacity = Me.Opacity
    End Sub

    Private Sub mnuTraceLow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTraceLow.Click
        TraceChecksOFF()
        mnuTraceLow.Checked = True
        Me.Opacity = 0.7
        SaveOpacity = Me.Opacity
    End Sub

    ''' <summary>
    ''' The same owner-draw pattern as the yellow headings, but with a ghost-white background and
    ''' blue text.
    ''' </summary>
    Private Sub mnuEraserNote_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEraserNote.DrawItem
        Dim fnt As New Font("* ERASERS / Undo,  ReDo,  Etc. *", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.GhostWhite, rec)
        e.Graphics.DrawString("* ERASERS / Undo,  ReDo,  Etc. *", fnt, Brushes.Blue, rec)
    End Sub

    Private Sub mnuEraserNote_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEraserNote.MeasureItem
        Dim fnt As New Font("* ERASERS / Undo,  ReDo,  Etc. *", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("* ERASERS / Undo,  ReDo,  Etc. *", fnt)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub

    Private Sub mnuViewJustClick_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuViewJustClick.DrawItem
        Dim fnt As New Font("    * Or Just Right Click Screen *", 8, FontStyle.Bold)
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.GhostWhite, rec)
        e.Graphics.DrawString("    * Or Just Right Click Screen *", fnt, Brushes.Blue, rec)
    End Sub

    ''' <summary>
    ''' Sizes the item to the measured text, rounded to whole pixels when the SizeF is stored into
    ''' the Integer fields.
    ''' </summary>
    Private Sub mnuViewJustClick_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuViewJustClick.MeasureItem
        Dim fnt As New Font("    * Or Just Right Click Screen *", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("    * Or Just Right Click Screen *", fnt)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub

    Private Sub mnuEraserNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEraserNote.Click
        ' Cursor.Position uses screen coordinates, so the pointer moves to a fixed point on the
        ' screen whatever the form's location.
        Dim p As New Point(130, 150)
        System.Windows.Forms.Cursor.Position = p
        ' The context menu's position is relative to the form's client area, so it opens 100 right
        ' and 55 down from the form's top-left.
        Dim mypoint As New Point(100, 55)
        Me.ContextMenu1.Show(Me, mypoint)
    End Sub

    Private Sub mnuThingsRipplesSmall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuThingsRipplesSmall.Click
        ' TurnOff runs first so flags left by the previous mode are cleared before the ripple flag
        ' is raised.
        TurnOff()
        MyRipples = True
        AllThingsChecksOFF()
        mnuThingsRipplesSmall.Checked = True
        mnuThingsRipples.DefaultItem = True
        mnuThingsRipplesSmall.DefaultItem = True
        ' All three ripple sizes share the LWR colour and transparency values and differ only in
        ' width, message and function number.
        PenColor = LWRCC
        PrevColor = LWRPC
        ColorSoftValue = LWRT
        ' The width index is PenWidth minus one in each ripple size: 0/1 here, 2/3 for medium, 4/5
        ' for large.
        CurrentWidthIndex = 0
        PenWidth = 1
        WidthMsg = "  Ripples are Small"
        LastMenu = 5
        LastFunction = 18
    End Sub

    Private Sub mnuThingsRipplesMedium_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuThingsRipplesMedium.Click
        TurnOff()
        MyRipples = True
        AllThingsChecksOFF()
        mnuThingsRipplesMedium.Checked = True
        mnuThingsRipples.DefaultItem = True
        mnuThingsRipplesMedium.DefaultItem = True
        PenColor = LWRCC
        PrevColor = LWRPC
        ColorSoftValue = LWRT
        CurrentWidthIndex = 2
        PenWidth = 3
        WidthMsg = "  Ripples are Medium"
        LastMenu = 5
        LastFunction = 19
    End Sub

    Private Sub mnuThingsRipplesLarge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuThingsRipplesLarge.Click
        TurnOff()
        MyRipples = True
        AllThingsChecksOFF()
        mnuThingsRipplesLarge.Checked = True
        mnuThingsRipples.DefaultItem = True
        mnuThingsRipplesLarge.DefaultItem = True
        PenColor = LWRCC
        PrevColor = LWRPC
        ColorSoftValue = LWRT
        CurrentWidthIndex = 4
        PenWidth = 5
        WidthMsg = "  Ripples are Large"
        LastMenu = 5
        LastFunction = 20
    End Sub

    Private Sub mnuKidsDesignDrawSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKidsDesignDrawSmall.Click
        TurnOff()
        MyDesignDraw = True
        SmallDesign = True
        mnuKidsDesignDrawSmall.Checked = True
        ' This handler takes width, index and colours from the LDD values.
        PenWidth = LDDW
        PenColor = LDDCC
        PrevColor = LDDPC
        ColorSoftValue = LDDT
        CurrentWidthIndex = LDDI
        WidthMsg = "  Width = " & LDDW
        TransparencyMsg = "  Small Design = " & LDDT
        mnuKidsDesignDraw.DefaultItem = True
        mnuKidsDesignDrawSmall.DefaultItem = True
    End Sub

    Private Sub mnuKidsDesignDrawSmall_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKidsDesignDrawSmall.Click
        TurnOff()
        MyDesignDraw = True
        SmallDesign = True
        mnuKidsDesignDrawSmall.Checked = True
        ' This handler uses a fixed width of 1 with index 0, and sets the LastMenu/LastFunction
        ' pair.
        PenWidth = 1
        PenColor = LDDCC
        PrevColor = LDDPC
        ColorSoftValue = LDDT
        CurrentWidthIndex = 0
        WidthMsg = "  Width = 1"
        TransparencyMsg = "  Small Design = " & LDDT
        mnuKidsDesignDraw.DefaultItem = True
        mnuKidsDesignDrawSmall.DefaultItem = True
        LastMenu = 7
        LastFunction = 30
    End Sub

    Private Sub mnuKidsDesignDrawMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKidsDesignDrawMedium.Click
        TurnOff()
        MyDesignDraw = True
        ' Medium is width 2 at index 1, keeping index = width − 1 as in the small and large sizes.
        MediumDesign = True
        mnuKidsDesignDrawMedium.Checked = True
        PenWidth = 2
        PenColor = LDDCC
        PrevColor = LDDPC
        ColorSoftValue = LDDT
        CurrentWidthIndex = 1
        WidthMsg = "  Width = 2"
        TransparencyMsg = "  Medium Design = " & LDDT
        mnuKidsDesignDraw.DefaultItem = True
        mnuKidsDesignDrawMedium.DefaultItem = True
        LastMenu = 7
        LastFunction = 31
    End Sub

    Private Sub mnuKidsDesignDrawLarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKidsDesignDrawLarge.Click
        TurnOff()
        MyDesignDraw = True
        LargeDesign = True
        mnuKidsDesignDrawLarge.Checked = True
        PenWidth = 3
        PenColor = LDDCC
        PrevColor = LDDPC
        ColorSoftValue = LDDT
        CurrentWidthIndex = 2
        WidthMsg = "  Width = 3"
        TransparencyMsg = "  LargeDesign = " & LDDT
        mnuKidsDesignDraw.DefaultItem = True
        mnuKidsDesignDrawLarge.DefaultItem = True
        LastMenu = 7
        LastFunction = 32
    End Sub

    Private Sub mnuKidsDesignDrawLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKidsDesignDrawLines.Click
        TurnOff()
        MyDesignDraw = True
        LargeDesign = True
        ' Flat lines keep the large-design flag and add a direction flag: only FlatRight here,
        ' only FlatLeft in the Left variant, and both in the Both variant.
        FlatLines = True
        FlatRight = True
        mnuKidsDesignDrawLines.Checked = True
        ' The flat-line variants share the LFL width, index, colours and transparency, so their
        ' output differs only through the direction flags.
        PenWidth = LFLW
        PenColor = LFLCC
        PrevColor = LFLPC
        ColorSoftValue = LFLT
        CurrentWidthIndex = LFLI
        WidthMsg = "  Width = " & LFLW
        TransparencyMsg = "  Transparency = " & LFLT
        mnuKidsDesignDraw.DefaultItem = True
        mnuKidsDesignDrawLines.DefaultItem = True
        LastMenu = 7
        LastFunction = 33
    End Sub

    Private Sub mnuKidsDesignDrawLinesLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKidsDesignDrawLinesLeft.Click
        TurnOff()
        MyDesignDraw = True
        LargeDesign = True
        FlatLines = True
        FlatLeft = True
        mnuKidsDesignDrawLinesLeft.Checked = True
        PenWidth = LFLW
        PenColor = LFLCC
        PrevColor = LFLPC
        ColorSoftValue = LFLT
        CurrentWidthIndex = LFLI
        WidthMsg = "  Width = " & LFLW
        TransparencyMsg = "  Transparency = " & LFLT
        mnuKidsDesignDraw.DefaultItem = True
        mnuKidsDesignDrawLinesLeft.DefaultItem = True
        LastMenu = 7
        LastFunction = 34
    End Sub

    Private Sub mnuKidsDesignDrawLinesBoth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKidsDesignDrawLinesBoth.Click
        TurnOff()
        MyDesignDraw = True
        LargeDesign = True
        FlatLines = True
        FlatLeft = True
        FlatRight = True
        mnuKidsDesignDrawLinesBoth.Checked = True
        PenWidth = LFLW
        PenColor = LFLCC
        PrevColor = LFLPC
        ColorSoftValue = LFLT
        CurrentWidthIndex = LFLI
        WidthMsg = "  Width = " & LFLW
        TransparencyMsg = "  Transparency = " & LFLT
        mnuKidsDesignDraw.DefaultItem = True
        mnuKidsDesignDrawLinesBoth.DefaultItem = True
        LastMenu = 7
        LastFunction = 35
    End Sub

    Private Sub mnuDrawLandScapeRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawLandScapeRight.Click
        ' The matching flat-line handler is called first to set up all drawing state. Its menu
        ' marks are then undone and its LastMenu/LastFunction values overwritten, so this order
        ' must stay: reversing it would leave the flat-line item marked and its function number
        ' recorded.
        mnuKidsDesignDrawLines_Click(sender, e)
        mnuKidsDesignDraw.DefaultItem = False
        mnuKidsDesignDrawLines.DefaultItem = False
        mnuKidsDesignDrawLines.Checked = False
        mnuDrawLandScapeRight.Checked = True
        LastMenu = 2
        LastFunction = 8
        ' F271 is raised only by this handler and is set after the flat-line setup; the Left and
        ' Both handlers raise F272 and F273.
        F271 = True
        mnuDrawLandScape.DefaultItem = True
        mnuDrawLandScapeRight.DefaultItem = True
    End Sub

    Private Sub mnuDrawLandScapeLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawLandScapeLeft.Click
        ' Same pattern as the right-hand landscape handler, but built on the left-only flat-line
        ' setup.
        mnuKidsDesignDrawLinesLeft_Click(sender, e)
        mnuKidsDesignDraw.DefaultItem = False
        mnuKidsDesignDrawLinesLeft.DefaultItem = False
        mnuKidsDesignDrawLinesLeft.Checked = False
        mnuDrawLandScapeLeft.Checked = True
        LastMenu = 2
        LastFunction = 9
        F272 = True
        mnuDrawLandScape.DefaultItem = True
        mnuDrawLandScapeLeft.DefaultItem = True
    End Sub

    Private Sub mnuDrawLandScapeBoth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawLandScapeBoth.Click
        ' Same pattern again, built on the two-direction flat-line setup, so both FlatLeft and
        ' FlatRight end up true.
        mnuKidsDesignDrawLinesBoth_Click(sender, e)
        mnuKidsDesignDraw.DefaultItem = False
        mnuKidsDesignDrawLinesBoth.DefaultItem = False
        mnuKidsDesignDrawLinesBoth.Checked = False
        mnuDrawLandScapeBoth.Checked = True
        LastMenu = 2
        LastFunction = 10
        F273 = True
        mnuDrawLandScape.DefaultItem = True
        mnuDrawLandScapeBoth.DefaultItem = True
    End Sub

    Private Sub mnuPaintSetLow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaintSetLow.Click
        ' Low and High act as a two-way switch: each sets PaintLowVolume and moves the single
        ' check mark, with no further state change.
        PaintLowVolume = True
        mnuPaintSetLow.Checked = True
        mnuPaintSetHigh.Checked = False
    End Sub

    Private Sub mnuPaintSetHigh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaintSetHigh.Click
        PaintLowVolume = False
        mnuPaintSetLow.Checked = False
        mnuPaintSetHigh.Checked = True
    End Sub

End Class
