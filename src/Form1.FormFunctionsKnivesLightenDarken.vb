' Turns settings chosen on other forms into menu actions, and implements shape, knife,
' resize-cancel, image-load and auto lighten/darken tools for the drawing surface. The
' FormNNFunctions routines act only when their Changed flag is set: they replay the matching menu
' click handlers in a fixed order, then clear the flag. The auto lighten/darken tool needs three
' routines called in order. MD_AutoLightenDarken saves the pen color and resets the step counter,
' MM_AutoLightenDarken shifts PenColor by 3 per channel every ToneSpeed calls, and
' MU_AutoLightenDarken restores the saved color.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form15Functions(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Runs the whole batch only when the options form has flagged a change, so an unchanged
        ' form costs nothing. Handlers run top to bottom, so if both flags of a pair are set, the
        ' later handler runs last.
        If F15Changed Then
            If F15Standard Then
                mnuOptionsStandardControls_Click(sender, e)
            End If
            If F15Wheel Then
                mnuOptionsColorWheel_Click(sender, e)
            End If
            If F15Kids Then
                mnuOptionsKidsControls_Click(sender, e)
            End If
            If F15Portrait Then
                mnuOptionsPortraitControls_Click(sender, e)
            End If
            If F15JPG Then
                mnuOptionjpg_Click(sender, e)
            End If
            If F15GIF Then
                mnuOptiongif_Click(sender, e)
            End If
            If F15BMP Then
                mnuOptionbmp_Click(sender, e)
            End If
            If F15Round Then
                mnuDrawingOptionsRound_Click(sender, e)
            End If
            If F15Square Then
                mnuDrawingOptionsSquare_Click(sender, e)
            End If
            If F15SmoothingOFF Then
                mnuOptionsSmoothingOFF_Click(sender, e)
            End If
            If F15SmoothingON Then
                mnuOptionsSmoothingON_Click(sender, e)
            End If
            If F15ToolTipsOFF Then
                mnuOptionsDefaultToolTipsOFF_Click(sender, e)
            End If
            If F15ToolTipsON Then
                mnuOptionsDefaultToolTipsON_Click(sender, e)
            End If
            If F15AutoCurrent Then
                mnuOptionCurrent_Click(sender, e)
            End If
            If F15AutoPrevious Then
                mnuOptionPrevious_Click(sender, e)
            End If
            If F15AutoBoth Then
                mnuOptionCurPrev_Click(sender, e)
            End If
            If F15AutoClickOFF Then
                mnuOptionAutoClickOFF_Click(sender, e)
            End If

            If F15RainBowON Then
                mnuDrawRainBowOn_Click(sender, e)
            End If
            If F15RainBowOFF Then
                mnuDrawRainBowOFF_Click(sender, e)
            End If
            If F15Normal Then
                mnuPaintingColorNormal_Click(sender, e)
            End If
            If F15Bright Then
                mnuPaintingColorsBright_Click(sender, e)
            End If
            If F15Dark Then
                mnuPaintingColorsDark_Click(sender, e)
            End If
            If F15Fall Then
                mnuPaintingColorsFall_Click(sender, e)
            End If
            If F15Pastel Then
                mnuPaintingColorsPastel_Click(sender, e)
            End If
            If F15Rock Then
                mnuPaintingColorsRocks_Click(sender, e)
            End If

            ' Direction and speed are separate flags, and they are combined here to pick one of
            ' the nine lighten, darken or fade handlers. Lighten plus Medium, for example, calls
            ' only the medium lighten handler.
            If F15Lighten And F15Slow Then
                mnuOptionsLightenSlow_Click(sender, e)
            End If
            If F15Lighten And F15Medium Then
                mnuOptionsLightenMedium_Click(sender, e)
            End If
            If F15Lighten And F15Fast Then
                mnuOptionsLightenFast_Click(sender, e)
            End If
            If F15Darken And F15Slow Then
                mnuOptionsDarkenSlow_Click(sender, e)
            End If
            If F15Darken And F15Medium Then
                mnuOptionsDarkenMedium_Click(sender, e)
            End If
            If F15Darken And F15Fast Then
                mnuOptionsDarkenFast_Click(sender, e)
            End If
            If F15ColorFadeON And F15Slow Then
                mnuOptionsFadeSlow_Click(sender, e)
            End If
            If F15ColorFadeON And F15Medium Then
                mnuOptionsFadeMedium_Click(sender, e)
            End If
            If F15ColorFadeON And F15Fast Then
                mnuOptionsFadeFast_Click(sender, e)
            End If
            If F15ColorFadeOFF Then
                mnuOptionsFadeOFF_Click(sender, e)
            End If

            ' Clearing the flag ensures a later call does nothing until the form reports a new
            ' change.
            F15Changed = False
        End If

    End Sub

    Private Sub Form16Functions(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Most F16 flags stay set after replay, but BlendPath, DrawPath, Round and Square are
        ' cleared below once handled, so they act only once per change.
        If F16Changed Then
            If F163D Then
                mnuDrawCircle3D_Click(sender, e) 'ONLY ONE CIRCLE IN 3D PICTUREBOX
            End If
            If F16Bushes Then
                mnuThingsBushesRegularOrig_Click(sender, e)
            End If
            If F16Tapered Then
                mnuPaintingSoftTapered_Click(sender, e)
            End If
            If F16Textured Then
                mnuDrawOil1_Click(sender, e)
            End If
            If F16Landscape Then
                mnuDrawLandScapeBoth_Click(sender, e)
            End If

            If F16BlendStatic Then
                mnuDrawingBlendStatic_Click(sender, e)
            End If
            If F16BlendPtoC And F16Slow Then
                mnuDrawingBlendToCurrentSlow_Click(sender, e)
            End If
            If F16BlendPtoC And F16Medium Then
                mnuDrawingBlendToCurrentMedium_Click(sender, e)
            End If
            If F16BlendPtoC And F16Fast Then
                mnuDrawingBlendToCurrentFast_Click(sender, e)
            End If
            If F16BlendPath Then
                mnuDrawingBlendPath_Click(sender, e)
                F16BlendPath = False
            End If
            If F16BlendCtoP And F16Slow Then
                mnuDrawingBlendToPreviousSlow_Click(sender, e)
            End If
            If F16BlendCtoP And F16Medium Then
                mnuDrawingBlendToPreviousMedium_Click(sender, e)
            End If
            If F16BlendCtoP And F16Fast Then
                mnuDrawingBlendToPreviousFast_Click(sender, e)
            End If
            ' The taper-down and CPP taper handlers run only while TaperFlip is False. The one-way
            ' taper below has no such gate.
            If F16BlendTaperCtoP And F16Slow And TaperFlip = False Then
                mnuDrawingTaperBlendDownSlow_Click(sender, e)
            End If
            If F16BlendTaperCtoP And F16Medium And TaperFlip = False Then
                mnuDrawingTaperBlendDownMedium_Click(sender, e)
            End If
            If F16BlendTaperCtoP And F16Fast And TaperFlip = False Then
                mnuDrawingTaperBlendDownFast_Click(sender, e)
            End If
            If F16BlendTaperCtoC And F16Slow And TaperFlip = False Then
                mnuDrawTaperCPPslow_Click(sender, e)
            End If
            If F16BlendTaperCtoC And F16Medium And TaperFlip = False Then
                mnuDrawTaperCPPmedium_Click(sender, e)
            End If
            If F16BlendTaperCtoC And F16Fast And TaperFlip = False Then
                mnuDrawTaperCPPfast_Click(sender, e)
            End If
            If F16BlendTaper1Way And F16Slow Then
                mnuDrawingTaperBlendOneWaySlow_Click(sender, e)
            End If
            If F16BlendTaper1Way And F16Medium Then
                mnuDrawingTaperBlendOneWayMedium_Click(sender, e)
            End If
            If F16BlendTaper1Way And F16Fast Then
                mnuDrawingTaperBlendOneWayFast_Click(sender, e)
            End If

            If F16DrawNormal Then
                mnuDrawOn_Click(sender, e)
            End If
            If F16DrawErase Then
                mnuDrawOnErase_Click(sender, e)
            End If
            If F16DrawKnife And F16Ninty Then
                mnuDrawingKnifeFlat_Click(sender, e)
            End If
            If F16DrawKnife And F16FortyFive Then
                mnuDrawingKnifePlus45_Click(sender, e)
            End If
            If F16DrawKnife And F16MinusFortyFive Then
                mnuDrawingKnifeMinus45_Click(sender, e)
            End If
            If F16DrawKnife And F16Zero Then
                mnuDrawingKnife180_Click(sender, e)
            End If
            ' Because DrawPath is cleared right after the first match, only one of the One, Two or
            ' Multi path handlers can run per change, in that order of priority.
            If F16DrawPath And F16One Then
                mnuDrawPath_Click(sender, e)
                F16DrawPath = False
            End If
            If F16DrawPath And F16Two Then
                mnuDrawTwoColor_Click(sender, e)
                F16DrawPath = False
            End If
            If F16DrawPath And F16Multi Then
                mnuDrawMultiColorPath_Click(sender, e)
                F16DrawPath = False
            End If
            If F16Round Then
                mnuDrawingOptionsRound_Click(sender, e)
                F16Round = False
            End If
            If F16Square Then
                mnuDrawingOptionsSquare_Click(sender, e)
                F16Square = False
            End If
            F16Changed = False
        End If

    End Sub

    Private Sub Form18Functions(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Both F18TargetCopy and F18NoCopyPathSaved lead to the same copy-save-path handler, so
        ' setting either has the same effect.
        If F18Changed Then
            If F18One Then
                mnuDrawPath_Click(sender, e) 'drawpath 
            End If
            If F18Two Then
                mnuDrawTwoColor_Click(sender, e)
            End If
            If F18Multi Then
                mnuDrawMultiColorPath_Click(sender, e)
            End If
            If F18Blend Then
                mnuDrawingBlendPath_Click(sender, e)
            End If
            If F18TargetCopy Then
                mnuDrawingSetCopySavePath_Click(sender, e)
            End If
            If F18TargetFill Then
                mnuDrawingSetSavePath_Click(sender, e)
            End If
            If F18NoTarget Then
                mnuDrawingResumeNormalPath_Click(sender, e)
            End If
            If F18NoCopyPathSaved Then
                mnuDrawingSetCopySavePath_Click(sender, e)
            End If
            ' TraceSave is paired with the active path type to choose which save handler runs.
            ' With TraceSave and Two set, only the two-color save runs, unless several type flags
            ' are set.
            If F18TraceSave And F18One Then
                mnuDrawingSavePathOne_Click(sender, e)
            End If
            If F18TraceSave And F18Two Then
                mnuDrawingSavePathTwo_Click(sender, e)
            End If
            If F18TraceSave And F18Multi Then
                mnuDrawingSavePathMulti_Click(sender, e)
            End If
            If F18TraceSave And F18Blend Then
                mnuDrawingSavePathBlend_Click(sender, e)
            End If
            ' TraceMove is a one-shot request and is cleared as soon as the retrieve handler has
            ' run.
            If F18TraceMove Then
                mnuDrawingRetrievePath_Click(sender, e)
                F18TraceMove = False
            End If

            ' FunctionsOFF clears itself after the first matching path type. If both One and Multi
            ' are set, only mnuDrawPath_Click runs, and the later checks see FunctionsOFF as
            ' False.
            If F18FunctionsOFF And F18One Then
                mnuDrawPath_Click(sender, e)
                F18FunctionsOFF = False
            End If
            If F18FunctionsOFF And F18Two Then
                mnuDrawTwoColor_Click(sender, e)
                F18FunctionsOFF = False
            End If
            If F18FunctionsOFF And F18Multi Then
                mnuDrawMultiColorPath_Click(sender, e)
                F18FunctionsOFF = False
            End If
            If F18FunctionsOFF And F18Blend Then
                mnuDrawingBlendPath_Click(sender, e)
                F18FunctionsOFF = False
            End If
            F18Changed = False
        End If
    End Sub
    ' END OF CONTROL/RIBBON CODE
    Private Sub ShapesEllipse()
        ' The guard skips the reset when the ellipse mode is already on, so a repeated selection
        ' keeps the user's current width. TurnOff runs before MyEllipse is set, so the new flag is
        ' set last.
        If MyEllipse = False Then
            TurnOff()
            MyEllipse = True
            ' Switching into the mode resets the width to 2 with index 1, and WidthMsg is set to
            ' show the same width.
            PenWidth = 2
            Pwidth = 0
            Pheight = 0
            CurrentWidthIndex = 1
            WidthMsg = "  Width = 2"
        End If
    End Sub
    Private Sub ShapesRectangles()
        ' Follows the same pattern as ShapesEllipse, with only the mode flag changed.
        If MyRectangle = False Then
            TurnOff()
            MyRectangle = True
            PenWidth = 2
            Pwidth = 0
            Pheight = 0
            CurrentWidthIndex = 1
            WidthMsg = "  Width = 2"
        End If
    End Sub
    Private Sub ShapesCircles()
        ' Follows the same pattern as ShapesEllipse, with only the mode flag changed.
        If MyCircle = False Then
            TurnOff()
            MyCircle = True
            PenWidth = 2
            Pwidth = 0
            Pheight = 0
            CurrentWidthIndex = 1
            WidthMsg = "  Width = 2"
        End If
    End Sub
    Private Sub CancelSizeChange(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' ON ERROR NEED TO PRESERVE AND REUSE image IF AN ERROR
        On Error Resume Next
        ' Restores the size saved before the change. Any error on these lines is skipped silently
        ' because of On Error Resume Next.
        picDrawOn.Width = SaveScreenWidth
        picDrawOn.Height = SaveScreenHeight
        MyScreenWidth = picDrawOn.Width
        MyScreenHeight = picDrawOn.Height
        ' The current image is copied before the clear so the picture can be drawn back
        ' afterwards.
        Dim mybitmap As New Bitmap(picDrawOn.Image)
        Dim rect As New Rectangle(0, 0, MyScreenWidth, MyScreenHeight)
        ' flip and Decreasing are set only for the duration of mnuEditClear_Click and are reset
        ' straight after it.
        flip = True
        Decreasing = True
        mnuEditClear_Click(sender, e)
        flip = False 'reset
        Decreasing = False  'reset
        ' Draws the saved copy into a rectangle the size of the restored surface, so the image is
        ' scaled to fit that size.
        G.DrawImage(mybitmap, rect)
        APictureExists = True
        Dim myNewBitmap As Image = New Bitmap(picDrawOn.Width, picDrawOn.Height) ' WILL be same as original bit map
        myNewBitmap.Dispose()
        myNewBitmap = picDrawOn.Image
        mybitmap.Dispose()
        picDrawOn.Refresh()
        ' Records the restored size once the picture has been redrawn.
        SizeChangeSave()
    End Sub
    Private Sub MakeNewBitmap(ByVal filepath As Object)
        ' The current directory is captured so it can be reset at the end, whatever the load
        ' changes.
        Dim oldDir As String = Directory.GetCurrentDirectory
        SaveCPath = oldDir
        Dim my2savebitmap As Bitmap
        Dim MyPath As String = CStr(filepath)
        ' The file image is copied into a separate Bitmap inside Using, so the Image.FromFile
        ' handle, and its lock on the file, is released before drawing.
        Using srcImage As Image = System.Drawing.Image.FromFile(MyPath)
            my2savebitmap = New Bitmap(srcImage)
        End Using
        Dim rect As New Rectangle(0, 0, my2savebitmap.Width, my2savebitmap.Height)
        ' The drawing surface is resized to the image's exact pixel size before the graphics
        ' object is fetched, so the drawn rectangle covers it fully.
        picDrawOn.Width = my2savebitmap.Width
        picDrawOn.Height = my2savebitmap.Height
        G = GetGRaphicsObject(picDrawOn)
        G.DrawImage(my2savebitmap, rect)
        my2savebitmap.Dispose()
        oldDir = Directory.GetCurrentDirectory
        ' Restores the directory saved at the start.
        Directory.SetCurrentDirectory(SaveCPath)
        oldDir = Directory.GetCurrentDirectory
    End Sub
    Private Sub mnuPaintingKnife2Zero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaintingKnife2Zero.Click
        'common 2 color
        CommonSpray2ColorPainting()
        MySprayPixels = True
        KnifeTwo = True
        mnuPaintingKnife2Zero.Checked = True
        mnuPaintingKnife2Zero.DefaultItem = True
        mnuPaintingKnife2.DefaultItem = True
        ' LastMenu 3 with LastFunction 22 records this knife as the last tool used. The 90-degree
        ' variant below records 23.
        LastMenu = 3
        LastFunction = 22
    End Sub
    Private Sub mnuPaintingKnife290_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaintingKnife290.Click
        'common 2 color
        CommonSpray2ColorPainting()
        MySprayPixels = True
        KnifeTwo = True
        mnuPaintingKnife290.Checked = True
        mnuPaintingKnife290.DefaultItem = True
        mnuPaintingKnife2.DefaultItem = True
        LastMenu = 3 ' Painting Spray
        LastFunction = 23
    End Sub
    Private Sub mnuPaintingKnifeZero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaintingKnifeZero.Click
        ' One-color spray setup runs first. Knife0 picks the angle and KnifeOne marks the
        ' one-color knife group.
        CommonSpray1ColorPainting()

        MySprayPixels = True

        Knife0 = True
        KnifeOne = True
        ' this is required because of common menu structure for knives
        mnuPaintingKnifeZero.Checked = True
        mnuPaintingKnifeZero.DefaultItem = True
        mnuPaintingKnife1.DefaultItem = True
        LastMenu = 3
        LastFunction = 15

        LastMenu = 3

        LastFunction = 15
    End Sub
    ''' <summary>
    ''' Same as the zero-angle knife except that it sets Knife90 and records function 16.
    ''' </summary>
    Private Sub mnuPaintingKnife90_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaintingKnife90.Click
        CommonSpray1ColorPainting()
        MySprayPixels = True
        Knife90 = True
        KnifeOne = True
        mnuPaintingKnife90.Checked = True
        mnuPaintingKnife90.DefaultItem = True
        mnuPaintingKnife1.DefaultItem = True
        LastMenu = 3
        LastFunction = 16

        LastMenu = 3 ' Painting Spray
        LastFunction = 16
    End Sub
    Private Sub mnuDrawingKnifeFlat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawingKnifeFlat.Click
        ' TurnOff runs before the knife flags are set, and the stored LD values then set width,
        ' current and previous color, transparency and width index together.
        TurnOff()
        MyDrawOn = True
        PenWidth = LDW
        PenColor = LDCC
        PrevColor = LDPC
        ColorSoftValue = LDT
        CurrentWidthIndex = LDI

        Knife90 = True
        ' Both status messages are built from the same LD values that were just loaded, so the
        ' display matches the pen.
        WidthMsg = "  Width = " & CStr(LDW)

        TransparencyMsg = "  Transparency = " & CStr(LDT)
        mnuDrawingKnifeFlat.Checked = True
        mnuDrawEdges.DefaultItem = True
        mnuDrawingKnifeFlat.DefaultItem = True
        LastMenu = 2
        LastFunction = 11
    End Sub
    ''' <summary>
    ''' Same as the flat knife except that it sets Knife45 and records function 12.
    ''' </summary>
    Private Sub mnuDrawingKnifePlus45_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawingKnifePlus45.Click
        TurnOff()
        MyDrawOn = True
        PenWidth = LDW
        PenColor = LDCC
        PrevColor = LDPC
        ColorSoftValue = LDT
        CurrentWidthIndex = LDI

        Knife45 = True
        WidthMsg = "  Width = " & CStr(LDW)

        TransparencyMsg = "  Transparency = " & CStr(LDT)
        mnuDrawingKnifePlus45.Checked = True
        mnuDrawEdges.DefaultItem = True
        mnuDrawingKnifePlus45.DefaultItem = True
        LastMenu = 2
        LastFunction = 12
    End Sub
    ''' <summary>
    ''' Same as the flat knife except that it sets KnifeM45 and records function 13.
    ''' </summary>
    Private Sub mnuDrawingKnifeMinus45_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawingKnifeMinus45.Click
        TurnOff()
        MyDrawOn = True
        PenWidth = LDW
        PenColor = LDCC
        PrevColor = LDPC
        ColorSoftValue = LDT
        CurrentWidthIndex = LDI

        KnifeM45 = True
        WidthMsg = "  Width = " & CStr(LDW)

        TransparencyMsg = "  Transparency = " & CStr(LDT)
        mnuDrawingKnifeMinus45.Checked = True
        mnuDrawEdges.DefaultItem = True
        mnuDrawingKnifeMinus45.DefaultItem = True
        LastMenu = 2
        LastFunction = 13
    End Sub
    ''' <summary>
    ''' Same as the flat knife except that it sets Knife0 and records function 14.
    ''' </summary>
    Private Sub mnuDrawingKnife180_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawingKnife180.Click
        TurnOff()
        MyDrawOn = True
        PenWidth = LDW
        PenColor = LDCC
        PrevColor = LDPC
        ColorSoftValue = LDT
        CurrentWidthIndex = LDI
        Knife0 = True
        WidthMsg = "  Width = " & CStr(LDW)

        TransparencyMsg = "  Transparency = " & CStr(LDT)
        mnuDrawingKnife180.Checked = True
        mnuDrawEdges.DefaultItem = True
        mnuDrawingKnife180.DefaultItem = True
        LastMenu = 2
        LastFunction = 14
    End Sub
    Private Sub MU_RibbonWrite()
        ' In ribbon mode, a transparency of 0 is replaced with 59. ColorSoftValue becomes the
        ' alpha channel in MM_AutoLightenDarken, where 0 would draw nothing visible.
        If MyRibbon Then
            On Error Resume Next
            If ColorSoftValue = 0 Then
                ColorSoftValue = 59
            End If
        End If
    End Sub
    Private Sub MM_AutoLightenDarken()
        ' The dominant channel is chosen again on every call. If rr is greater than gg, Rbig is
        ' set; otherwise, including a tie, Gbig is set. For example, (200,100,50) sets Rbig.
        rr = PenColor.R
        gg = PenColor.G
        bb = PenColor.B
        Rbig = False
        Gbig = False
        Bbig = False
        If rr > gg Then
            Rbig = True
        Else
            Gbig = True
        End If
        ' ToneWait counts calls. With ToneSpeed 4, calls one to three only advance the counter,
        ' and the fourth reaches 4, resets it to 0 and shifts the color.
        ToneWait = ToneWait + 1
        If ToneWait >= ToneSpeed Then
            ToneWait = 0
            If AutoLighten Then
                ' Lightening raises the two non-dominant channels by 3, so (200,100,50) becomes
                ' (200,103,53) and the color moves toward white while keeping its main hue.
                If Rbig Then
                    If gg < 255 Then
                        gg = gg + 3
                    End If
                    If bb < 255 Then
                        bb = bb + 3
                    End If
                End If
                If Gbig Then
                    If rr < 255 Then
                        rr = rr + 3
                    End If
                    If bb < 255 Then
                        bb = bb + 3
                    End If
                End If
                If Bbig Then
                    If rr < 255 Then
                        rr = rr + 3
                    End If
                    If gg < 255 Then
                        gg = gg + 3
                    End If
                End If
            End If
            If AutoDarken Then
                ' Darkening lowers all three channels by 3, so (200,100,50) becomes (197,97,47).
                If Rbig Then
                    If rr > 0 Then
                        rr = rr - 3
                    End If
                    If gg > 0 Then
                        gg = gg - 3
                    End If
                    If bb > 0 Then
                        bb = bb - 3
                    End If
                End If
                If Gbig Then
                    If rr > 0 Then
                        rr = rr - 3
                    End If
                    If gg > 0 Then
                        gg = gg - 3
                    End If
                    If bb > 0 Then
                        bb = bb - 3
                    End If
                End If
                If Bbig Then
                    If rr > 0 Then
                        rr = rr - 3
                    End If
                    If gg > 0 Then
                        gg = gg - 3
                    End If
                    If bb > 0 Then
                        bb = bb - 3
                    End If
                End If
            End If
        End If
        ' The checks above test the value before adding or subtracting 3, so a channel can land
        ' outside 0 to 255. For example, 254 becomes 257 and 1 becomes -2. The clamp brings these
        ' back to 255 and 0 before Color.FromArgb, which accepts only 0 to 255. ColorSoftValue
        ' supplies the alpha.
        PenColor = Color.FromArgb(ColorSoftValue, Math.Min(255, Math.Max(0, rr)), Math.Min(255, Math.Max(0, gg)), Math.Min(255, Math.Max(0, bb)))
        ' The pen object is updated as well, so the next stroke uses the shifted color.
        P.Color = PenColor
    End Sub
    Private Sub MD_AutoLightenDarken()
        On Error Resume Next
        ' Saves the starting color so MU_AutoLightenDarken can put it back. ToneWait is reset so
        ' the first shift happens a full ToneSpeed calls later.
        ToneHoldColor = PenColor
        ToneWait = 0
        rr = PenColor.R
        gg = PenColor.G
        bb = PenColor.B
        Rbig = False
        Gbig = False
        Bbig = False
        If rr > gg Then
            Rbig = True
        Else
            Gbig = True
        End If
        ' With Rbig set, blue replaces red as dominant when bb is greater than rr. For
        ' (200,50,100), bb is not above rr but is above gg, so Bbig is set and Rbig stays set.
        If Rbig = True Then
            If bb > rr Then
                Bbig = True
                Rbig = False
            Else
                If bb > gg Then
                    Bbig = True
                    Gbig = False
                End If
            End If
        End If
    End Sub
    Private Sub MU_AutoLightenDarken()
        On Error Resume Next
        ' Restores the color saved by MD_AutoLightenDarken, so the shifting lasts only until this
        ' call.
        PenColor = ToneHoldColor
        ToneWait = 0
    End Sub
    Private Sub mnuOptionsLightenSlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsLightenSlow.Click
        ' The shared colors-option setup runs first, before the lighten settings below are
        ' applied.
        ColorsOptionsCommon(sender, e)
        ' ToneSpeed 4 makes MM_AutoLightenDarken shift the color on every fourth call.
        ToneSpeed = 4
        AutoLighten = True
        ' menuRedraw runs before the label and check marks are set, so these updates are not
        ' overwritten.
        menuRedraw()
        mnuOptionsLighten.Text = "Auto Lighten PenColor   ON"
        mnuOptionsLightenSlow.Checked = True
        mnuOptionsLighten.DefaultItem = True
        mnuOptionsLightenSlow.DefaultItem = True
    End Sub
End Class
