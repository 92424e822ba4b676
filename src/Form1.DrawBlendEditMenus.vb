' Menu handlers on the main form switch the drawing tool, the blend mode, the palette or an edit
' operation by setting shared mode flags, pen settings and menu check marks. Most mode handlers
' call TurnOff first and only then set their own flags, so a flag set before that call would not
' be relied on. Drawing and blend handlers restore pen color, previous color, transparency, width
' and width index from stored per-mode values, rebuild WidthMsg and TransparencyMsg from the same
' values, and record the choice in LastMenu and LastFunction. Edit handlers that need a picture
' call CheckForBitMap and act only when BitMaped is True. The three clear commands set a one-shot
' size flag and then share mnuEditClear_Click, while undo and redo load numbered bitmaps from a
' TempUndo folder onto picDrawOn.
Imports System.Drawing.Drawing2D

Partial Public Class Form1
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' ColorsOptionsCommon clears every palette flag, PastelColors included, so the flag is set
    ''' only after it; menuRedraw then runs with Pastel as the only palette flag set.
    ''' </summary>
    Private Sub mnuPaintingColorsPastel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaintingColorsPastel.Click
        ColorsOptionsCommon(sender, e)
        PastelColors = True
        menuRedraw()
        PenColor = Color.LightGoldenrodYellow
        mnuPaintingColorsPastel.Checked = True
        mnuPaintingColorsPastel.DefaultItem = True

    End Sub
    ''' <summary>
    ''' Same sequence as the pastel handler, selecting the rock palette and a light gray pen.
    ''' </summary>
    Private Sub mnuPaintingColorsRocks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaintingColorsRocks.Click
        ColorsOptionsCommon(sender, e)
        RockColors = True
        menuRedraw()
        PenColor = Color.LightGray
        mnuPaintingColorsRocks.Checked = True
        mnuPaintingColorsRocks.DefaultItem = True


    End Sub
    ''' <summary>
    ''' Resets all six palette flags and their check marks, so the caller can then mark exactly one
    ''' palette. Choosing a palette also turns off auto lighten and auto darken, sets their status
    ''' text to OFF, and clears the default marking on every palette and speed item.
    ''' </summary>
    Private Sub ColorsOptionsCommon(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mnuPaintingColorNormal.Checked = False
        NormalColors = False
        mnuPaintingColorsBright.Checked = False
        BrightColors = False
        mnuPaintingColorsDark.Checked = False
        DarkColors = False
        mnuPaintingColorsFall.Checked = False
        FallColors = False
        mnuPaintingColorsPastel.Checked = False
        PastelColors = False
        mnuPaintingColorsRocks.Checked = False
        RockColors = False


        ' Auto lighten and auto darken are cancelled here, so any palette change stops automatic
        ' pen color drift until the user selects a speed again.
        mnuOptionsLightenSlow.Checked = False
        mnuOptionsLightenMedium.Checked = False
        mnuOptionsLightenFast.Checked = False
        AutoLighten = False
        mnuOptionsLighten.Text = "Auto Lighten PenColor   OFF"

        mnuOptionsDarkenSlow.Checked = False
        mnuOptionsDarkenMedium.Checked = False
        mnuOptionsDarkenFast.Checked = False
        AutoDarken = False
        mnuOptionsDarken.Text = "Auto Darken PenColor   OFF"

        mnuPaintingColorNormal.DefaultItem = False
        mnuPaintingColorsBright.DefaultItem = False
        mnuPaintingColorsDark.DefaultItem = False
        mnuPaintingColorsFall.DefaultItem = False
        mnuPaintingColorsPastel.DefaultItem = False
        mnuPaintingColorsRocks.DefaultItem = False

        mnuOptionsLightenSlow.DefaultItem = False
        mnuOptionsLightenMedium.DefaultItem = False
        mnuOptionsLightenFast.DefaultItem = False

        mnuOptionsDarkenSlow.DefaultItem = False
        mnuOptionsDarkenMedium.DefaultItem = False
        mnuOptionsDarkenFast.DefaultItem = False

        mnuOptionsLighten.DefaultItem = False
        mnuOptionsDarken.DefaultItem = False

    End Sub
    ''' <summary>
    ''' Path drawing always starts at width 1 with CurrentWidthIndex 0, keeping the index and the
    ''' WidthMsg text in step with PenWidth.
    ''' </summary>
    Private Sub mnuDrawTwoColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawTwoColor.Click
        TurnOff()
        MyTwoColorPath = True
        MyPath = True
        MyPath2 = True
        PenWidth = 1
        mnuDrawTwoColor.Checked = True
        LastDrawPath = 2
        CurrentWidthIndex = 0
        WidthMsg = "  Width = 1"
        ' Winding fill mode fills self-overlapping parts of the traced path instead of leaving
        ' alternating holes as the alternate mode would.
        MyTracePath.FillMode = FillMode.Winding
        mnuDrawTwoColor.DefaultItem = True
        LastMenu = 2
        ' LastFunction holds a numeric id for the tool just chosen, alongside LastMenu; each
        ' handler writes its own distinct value.
        LastFunction = 35
        F272 = True

    End Sub
    ''' <summary>
    ''' Same setup as the two-color path, but with the multicolor flags and its own LastDrawPath and
    ''' LastFunction values.
    ''' </summary>
    Private Sub mnuDrawMultiColorPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawMultiColorPath.Click

        TurnOff()
        MyMultiColorPath = True
        MyPath = True
        MyPath99 = True
        PenWidth = 1
        mnuDrawMultiColorPath.Checked = True
        LastDrawPath = 3
        CurrentWidthIndex = 0
        WidthMsg = "  Width = 1"
        MyTracePath.FillMode = FillMode.Winding
        mnuDrawMultiColorPath.DefaultItem = True
        LastMenu = 2
        LastFunction = 36
        F273 = True
    End Sub
    ''' <summary>
    ''' Plain drawing restores the LD* settings, so returning to this tool brings back its last
    ''' width, colors, transparency and width index. The status strings are built from the same
    ''' values, so the title text matches the active pen.
    ''' </summary>
    Private Sub mnuDrawOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawOn.Click
        TurnOff()
        MyDrawOn = True
        mnuDrawOn.Checked = True
        PenWidth = LDW
        PenColor = LDCC
        PrevColor = LDPC
        ColorSoftValue = LDT
        CurrentWidthIndex = LDI
        WidthMsg = "  Width = " & LDW

        TransparencyMsg = "  Transparency = " & LDT
        mnuDrawOn.DefaultItem = True
        LastMenu = 2
        LastFunction = 1
        F271 = True

    End Sub
    ''' <summary>
    ''' Soft-edge drawing keeps its own LDAB* settings, separate from plain drawing, so switching
    ''' between the two does not carry width or transparency across.
    ''' </summary>
    Private Sub mnuDrawOnSoftEdges_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawOnSoftEdges.Click
        TurnOff()
        MyDrawOn = True
        MyDrawOnSoft = True
        PenWidth = LDABW
        PenColor = LDABCC
        PrevColor = LDABPC
        ColorSoftValue = LDABT
        CurrentWidthIndex = LDABI
        WidthMsg = "  Width = " & LDABW

        TransparencyMsg = "  Transparency = " & LDABT
        mnuDrawOnSoftEdges.Checked = True
        mnuDrawOnSoftEdges.DefaultItem = True
        LastMenu = 2
        LastFunction = 41

    End Sub
    ''' <summary>
    ''' Neon-edge drawing uses a third settings group, LDNB*, in the same way.
    ''' </summary>
    Private Sub mnuDrawOnNeonEdges_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawOnNeonEdges.Click
        TurnOff()
        MyDrawOn = True
        MyDrawOnNeon = True
        PenWidth = LDNBW
        PenColor = LDNBCC
        PrevColor = LDNBPC
        ColorSoftValue = LDNBT
        CurrentWidthIndex = LDNBI
        WidthMsg = "  Width = " & LDNBW

        TransparencyMsg = "  Transparency = " & LDNBT
        mnuDrawOnNeonEdges.Checked = True
        mnuDrawOnNeonEdges.DefaultItem = True
        LastMenu = 2
        LastFunction = 43

    End Sub
    ''' <summary>
    ''' Erase drawing shares the LD* settings with plain drawing instead of keeping its own group.
    ''' </summary>
    Private Sub mnuDrawOnErase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawOnErase.Click

        TurnOff()
        MyDrawOn = True
        MyEraseDraw = True
        mnuDrawOnErase.Checked = True
        PenColor = LDCC
        PrevColor = LDPC
        ColorSoftValue = LDT
        PenWidth = LDW
        TransparencyMsg = "  Transparency = " & LDT
        CurrentWidthIndex = LDI
        WidthMsg = "  Width = " & LDW
        mnuDrawOnErase.DefaultItem = True
        LastMenu = 2
        LastFunction = 2

    End Sub

    ''' <summary>
    ''' The Slow, Medium and Fast blend-to-previous handlers differ only in BlendSpeed, set to 6, 3
    ''' and 0, and in the LastFunction id they record.
    ''' </summary>
    Private Sub mnuDrawingBlendToPreviousSlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        commonBlendToPrevious()
        BlendSpeed = 6
        LastMenu = 2
        LastFunction = 15

    End Sub
    Private Sub mnuDrawingBlendToPreviousMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        commonBlendToPrevious()
        BlendSpeed = 3
        LastMenu = 2
        LastFunction = 16

    End Sub
    Private Sub mnuDrawingBlendToPreviousFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        commonBlendToPrevious()
        BlendSpeed = 0
        LastMenu = 2
        LastFunction = 17

    End Sub
    ''' <summary>
    ''' After the shared blend setup, the tapered variants replace the LF* width and width index
    ''' with LFTW and LFTI, so tapered blending keeps a width of its own; WidthMsg is rewritten to
    ''' match.
    ''' </summary>
    Private Sub mnuDrawingTaperBlendDownSlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        commonBlendToPrevious()
        TaperBlend = True
        BlendSpeed = 6
        WidthMsg = "  Width = " & LFTW
        PenWidth = LFTW
        CurrentWidthIndex = LFTI
        mnuDrawTaperedLines.DefaultItem = True
        mnuThingsTaperedBlend.DefaultItem = True
        LastMenu = 2
        LastFunction = 27

    End Sub
    Private Sub mnuDrawingTaperBlendDownMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        commonBlendToPrevious()
        TaperBlend = True
        BlendSpeed = 3
        WidthMsg = "  Width = " & LFTW
        PenWidth = LFTW
        CurrentWidthIndex = LFTI
        mnuDrawTaperedLines.DefaultItem = True
        mnuThingsTaperedBlend.DefaultItem = True
        LastMenu = 2
        LastFunction = 28

    End Sub
    Private Sub mnuDrawingTaperBlendDownFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        commonBlendToPrevious()
        TaperBlend = True
        BlendSpeed = 0
        WidthMsg = "  Width = " & LFTW
        PenWidth = LFTW
        CurrentWidthIndex = LFTI
        mnuDrawTaperedLines.DefaultItem = True
        mnuThingsTaperedBlend.DefaultItem = True
        LastMenu = 2
        LastFunction = 29

    End Sub
    ''' <summary>
    ''' Shared setup for blending toward the previous color: it clears other modes, loads the LF*
    ''' color, transparency and width settings, and leaves pencolortemp and prevcolortemp equal to
    ''' the starting pair held in HoldColor and HoldPrevious.
    ''' </summary>
    Private Sub commonBlendToPrevious()
        TurnOff()
        MyBlend = True
        BlendToPrevious = True

        pencolortemp = LFCC
        prevcolortemp = LFPC

        PenColor = LFCC
        PrevColor = LFPC
        ' A stored transparency below 10 is replaced by 255 and written back to LFT, e.g. LFT 5
        ' becomes 255 for this and later selections, while LFT 10 stays 10.
        If LFT < 10 Then
            LFT = 255
        End If
        ' Whichever path is taken, BlendSoftStartValue and ColorSoftValue both end up equal to
        ' LFT.
        BlendSoftStartValue = LFT
        ColorSoftValue = LFT
        BlendSoftStartValue = ColorSoftValue
        PenWidth = LFW
        CurrentWidthIndex = LFI
        WidthMsg = "  Width = " & LFW
        TransparencyMsg = "  Transparency = " & LFT
        ' HoldColor and HoldPrevious keep the blend's starting colors, and the temps are reloaded
        ' from them so both copies agree when blending begins.
        HoldColor = LFCC
        HoldPrevious = LFPC
        pencolortemp = HoldColor
        prevcolortemp = HoldPrevious
    End Sub

    Private Sub mnuDrawingBlendToCurrentSlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        commonBlendToCurrent()
        BlendSpeed = 6
        LastMenu = 2
        LastFunction = 18

    End Sub
    Private Sub mnuDrawingBlendToCurrentMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        commonBlendToCurrent()
        BlendSpeed = 3
        LastMenu = 2
        LastFunction = 19

    End Sub
    Private Sub mnuDrawingBlendToCurrentFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        commonBlendToCurrent()
        BlendSpeed = 0
        LastMenu = 2
        LastFunction = 20
    End Sub
    ''' <summary>
    ''' Same setup as commonBlendToPrevious, but it sets BlendToCurrent, marks the blend-up menu as
    ''' default and refreshes picDrawOn at the end so the surface repaints.
    ''' </summary>
    Private Sub commonBlendToCurrent()
        TurnOff()
        MyBlend = True
        BlendToCurrent = True
        mnuDrawingBlendUp.DefaultItem = True
        pencolortemp = LFCC
        prevcolortemp = LFPC

        PenColor = LFCC
        PrevColor = LFPC
        If LFT < 10 Then
            LFT = 255
        End If
        BlendSoftStartValue = LFT
        ColorSoftValue = LFT
        BlendSoftStartValue = ColorSoftValue
        PenWidth = LFW
        CurrentWidthIndex = LFI
        WidthMsg = "  Width = " & LFW
        TransparencyMsg = "  Transparency = " & LFT
        HoldColor = LFCC
        HoldPrevious = LFPC
        pencolortemp = HoldColor
        prevcolortemp = HoldPrevious
        picDrawOn.Refresh()

    End Sub
    ''' <summary>
    ''' Static blend runs with BlendSpeed 0 and saves the transparency that was active before
    ''' switching in HoldStaticPrevSoft, read before ColorSoftValue is overwritten below.
    ''' </summary>
    Private Sub mnuDrawingBlendStatic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawingBlendStatic.Click

        TurnOff()

        MyBlend = True
        BlendStatic = True
        mnuDrawingBlendStatic.Checked = True
        mnuDrawingBlendStatic.DefaultItem = True
        BlendSpeed = 0
        HoldStaticPrevSoft = ColorSoftValue
        pencolortemp = LFCC
        prevcolortemp = LFPC
        ' Only the first static-blend selection forces LFT to 125; FirstBlendStatic then turns
        ' False, so later selections keep whatever LFT holds.
        If FirstBlendStatic = True Then
            LFT = 125
            FirstBlendStatic = False
        End If
        PenColor = LFCC
        PrevColor = LFPC
        ColorSoftValue = LFT
        PenWidth = LFW
        CurrentWidthIndex = LFI
        WidthMsg = "  Width = " & LFW
        LFT = ColorSoftValue
        TransparencyMsg = "  Transparency = " & LFT

        LastMenu = 2
        LastFunction = 33

    End Sub

    ''' <summary>
    ''' If cube-right is already active, only the direction check moves to left, keeping cube mode
    ''' and its current size. Otherwise cube mode starts fresh with size 3 and width index 2.
    ''' Nothing happens when no bitmap is present.
    ''' </summary>
    Private Sub mnuEditCubeLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditCubeLeft.Click
        CheckForBitMap()
        If BitMaped = True Then
            If mnuEditCubeRight.Checked = True Then
                mnuEditCubeRight.Checked = False
                mnuEditCubeLeft.Checked = True
            Else
                TurnOff()
                mnuEditCubeLeft.Checked = True
                MyCubeNow = True
                PenWidth = 3
                CurrentWidthIndex = 2
                WidthMsg = "  CubeSize = 3"
            End If
            mnuEditCubeRotate.DefaultItem = True
            mnuEditCubeLeft.DefaultItem = True
            mnuEditCube.DefaultItem = True
        End If

    End Sub
    ''' <summary>
    ''' Mirror of the cube-left handler with the directions swapped.
    ''' </summary>
    Private Sub mnuEditCubeRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditCubeRight.Click
        CheckForBitMap()
        If BitMaped = True Then
            If mnuEditCubeLeft.Checked = True Then
                mnuEditCubeLeft.Checked = False
                mnuEditCubeRight.Checked = True
            Else
                TurnOff()
                mnuEditCubeRight.Checked = True
                MyCubeNow = True
                PenWidth = 3
                CurrentWidthIndex = 2
                WidthMsg = "  CubeSize = 3"
            End If
            mnuEditCubeRotate.DefaultItem = True
            mnuEditCubeRight.DefaultItem = True
            mnuEditCube.DefaultItem = True
        End If

    End Sub
    ''' <summary>
    ''' Puts the original resolution back into the screen size and XRes/YRes before the shared
    ''' clear, which then resizes picDrawOn to those values.
    ''' </summary>
    Private Sub mnuPicViewNormal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPicViewNormal.Click
        OrigResSize = True
        MyScreenWidth = XResOriginal
        MyScreenHeight = YResOriginal
        XRes = XResOriginal
        YRes = YResOriginal
        mnuEditClear_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Clears at the current XRes/YRes size.
    ''' </summary>
    Private Sub mnuEditClearScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditClearScreen.Click
        CurResSize = True
        MyScreenWidth = XRes
        MyScreenHeight = YRes
        mnuEditClear_Click(sender, e)
    End Sub
    ''' <summary>
    ''' CurPicSize makes the shared clear skip its resize, so picDrawOn keeps its present
    ''' dimensions.
    ''' </summary>
    Private Sub mnuEditClearScreenPicSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditClearScreenPicSize.Click
        CurPicSize = True
        mnuEditClear_Click(sender, e)

    End Sub
    ''' <summary>
    ''' Shared clear used by the three clear commands. With On Error Resume Next, a failing
    ''' statement is skipped and the rest still runs. MU_UnDoSave is called twice before the prompts
    ''' and once after blanking, so undo snapshots exist on both sides of the clear.
    ''' </summary>
    Public Sub mnuEditClear_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        labLeader.Visible = False
        MU_UnDoSave()
        MU_UnDoSave()
        Dim DoSave As MsgBoxResult
        ' Jumps past both save prompts when none of the kids, swapping or race flags is set and
        ' one black-and-white option is checked, e.g. all five flags False and mnuEditBWdark
        ' checked.
        If KidsClear = False And MyKidsMenu = False And Swapping = False And TheRaces = False And FromRacing = False _
        And (mnuEditBWlight.Checked = True Or mnuEditBWmedium.Checked = True Or mnuEditBWdark.Checked = True _
        Or TheRaces = True Or FromRacing = True) Then GoTo AccessTest2
        ' An unsaved, unflipped screen triggers the save prompt: Yes runs save-as and then still
        ' clears, Cancel leaves without clearing, and No clears without saving.
        If IsSaved = False And flip = False Then
            setMenuWhiteTrue()
            ' Places the cursor just below the center of the original resolution, 10 px left and
            ' 80 px down, e.g. 1024 by 768 gives (502, 464), so it sits near the message box.
            Dim nPosition As New System.Drawing.Point(XResOriginal / 2 - 10, YResOriginal / 2 + 80)
            Cursor.Position = nPosition
            ShowCursor()
            DoSave = MsgBox("Do you want to SAVE this screen before clearing?", _
            MsgBoxStyle.YesNoCancel, "       SCREEN WILL BE ERASED")
            If DoSave = MsgBoxResult.Yes Then mnuFileSaveAs_Click(sender, e)
            If DoSave = MsgBoxResult.Cancel Then Exit Sub
        End If
        ' When SaveCanceled is True, it is reset and the user is asked again; No leaves the screen
        ' intact.
        If SaveCanceled Then
            Dim nPosition2 As New System.Drawing.Point(XResOriginal / 2 - 10, YResOriginal / 2 + 80)
            Cursor.Position = nPosition2
            Dim DoSave2 As MsgBoxResult
            SaveCanceled = False
            ShowCursor()
            DoSave2 = MsgBox("SAVE was Canceled. Do you still want to CLEAR this screen.?", _
            MsgBoxStyle.YesNo, "       SCREEN WILL BE ERASED")
            If DoSave2 = MsgBoxResult.No Then Exit Sub


        End If
AccessTest2:
        ' File name, saved state and title text are reset only when KidsClearClear is set or kids
        ' mode is off entirely.
        If KidsClearClear = True Or (KidsClear = False And MyKidsMenu = False) Then
            IsSaved = False
            APictureExists = False
            FileNameMsg = " Screen "
            SavedMsg = " Has Not Been Saved "

            Text = FileNameMsg & SavedMsg & " >> " & TransparencyMsg & WidthMsg
            FileNameIn = "Type File Name"
        End If
        If MyBezier = True Then
            BezierHide_Click(sender, e)
        End If
        ' picDrawOn is resized to XRes by YRes unless a picture-size clear or Decreasing is in
        ' effect.
        If CurPicSize = False And Decreasing = False Then
            picDrawOn.Width = XRes
            picDrawOn.Height = YRes
        End If

        ' These size flags last for a single clear; resetting them here makes the next clear use
        ' the default sizing.
        CurPicSize = False
        CurResSize = False
        OrigResSize = False

        BlankScreen()
        MU_UnDoSave()

    End Sub

    ''' <summary>
    ''' Enters stretch mode with width 3 and index 2, then asks about saving if the screen is
    ''' unsaved; Cancel runs TurnOff again instead of keeping the stretch setup.
    ''' </summary>
    Private Sub mnuEditStretch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditStretch.Click
        CheckForBitMap()
        If BitMaped = True Then
            TurnOff()
            MyStretch = True
            PenWidth = 3
            mnuEditStretch.Checked = True
            mnuEditStretch.DefaultItem = True
            CurrentWidthIndex = 2
            If IsSaved = False Then

                Dim DoSave As MsgBoxResult
                Dim nPosition As New System.Drawing.Point(XResOriginal / 2 - 40, YResOriginal / 2 + 130)
                Cursor.Position = nPosition
                ShowCursor()
                DoSave = MsgBox("WILL CLEAR SCREEN: Do you want to SAVE this screen before clearing?", _
                MsgBoxStyle.YesNoCancel, "       SCREEN WILL BE ERASED")


                If DoSave = MsgBoxResult.Yes Then mnuFileSaveAs_Click(sender, e)
                If DoSave = MsgBoxResult.Cancel Then TurnOff()

            End If
        End If
        picDrawOn.Refresh()

    End Sub
    ''' <summary>
    ''' Unchecks the other flip, black-and-white and blur options, flips the held copy across the
    ''' vertical axis and invalidates it so it repaints. It then hands off to move mode so the
    ''' flipped copy can be placed. The Horizontal check is set last, after mnuEditMove_Click has
    ''' made its own TurnOff call.
    ''' </summary>
    Private Sub mnuEditHorizontal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditHorizontal.Click
        On Error Resume Next
        CheckForBitMap()
        If BitMaped = False Then Exit Sub
        mnuEditVertical.Checked = False
        mnuEditBWlight.Checked = False
        mnuEditBWmedium.Checked = False
        mnuEditBWdark.Checked = False
        mnuEditBlur.Checked = False
        mnuEditBlur.DefaultItem = False
        CopyHold.Image = CopyHold.Image.Clone() ' Mono's GDI+ flips a drawn-on bitmap only as a fresh clone.
        CopyHold.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
        CopyHold.Invalidate()
        mnuEditMove_Click(sender, e)
        mnuEditHorizontal.Checked = True



    End Sub
    ''' <summary>
    ''' Vertical counterpart of the horizontal flip, flipping the held copy top to bottom.
    ''' </summary>
    Private Sub mnuEditVertical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditVertical.Click
        On Error Resume Next
        CheckForBitMap()
        If BitMaped = False Then Exit Sub
        mnuEditHorizontal.Checked = False
        mnuEditBWlight.Checked = False
        mnuEditBWmedium.Checked = False
        mnuEditBWdark.Checked = False
        mnuEditBlur.Checked = False
        mnuEditBlur.DefaultItem = False
        CopyHold.Image = CopyHold.Image.Clone() ' Mono's GDI+ flips a drawn-on bitmap only as a fresh clone.
        CopyHold.Image.RotateFlip(RotateFlipType.RotateNoneFlipY)
        CopyHold.Invalidate()
        mnuEditMove_Click(sender, e)
        mnuEditVertical.Checked = True

    End Sub
    ''' <summary>
    ''' Starts move mode and gives TransHold the same Image object as CopyHold, then sets
    ''' MyMoveTransparent after the TurnOff call.
    ''' </summary>
    Private Sub mnuEditMoveTransparent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditMoveTransparent.Click
        On Error Resume Next
        CheckForBitMap()
        If BitMaped = False Then Exit Sub
        TurnOff()
        MyMoveNow = True
        mnuEditMoveSpecial.DefaultItem = True
        mnuEditMoveTransparent.Checked = True
        mnuEditMoveTransparent.DefaultItem = True
        mnuEditMoveOFF.Checked = False
        TransHold.Image = CopyHold.Image
        TransHold.Refresh()
        MyMoveTransparent = True

    End Sub
    ''' <summary>
    ''' Starts move mode for the held copy; also used as the final step of both flip handlers.
    ''' </summary>
    Private Sub mnuEditMove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditMove.Click
        On Error Resume Next
        CheckForBitMap()
        If BitMaped = False Then Exit Sub
        TurnOff()
        MyMoveNow = True
        mnuEditMove.Checked = True
        mnuEditMove.DefaultItem = True
        mnuEditMoveOFF.Checked = False
    End Sub
    ''' <summary>
    ''' Switches to rectangle copy or cut at width 1, clearing the three mask flags so an earlier
    ''' masked copy does not carry over.
    ''' </summary>
    Private Sub mnuEditRectangleCopyCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditRectangleCopyCut.Click
        On Error Resume Next
        TurnOff()
        MyMaskCopy = False
        MyMaskCopyScreen = False
        Masking = False
        MyCopy = True
        PenWidth = 1
        RectangleCut = True
        mnuEditRectangleCopyCut.Checked = True
        CurrentWidthIndex = 0
        P.Width = 2
    End Sub


    ''' <summary>
    ''' Continues only if EnterRotateValue leaves ValidRotateValue True. myMatrix is reset to
    ''' identity so an earlier rotation is not compounded, then RotateDegrees takes the entered
    ''' value.
    ''' </summary>
    Private Sub mnuEditSpinDegrees_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditSpinDegrees.Click
        On Error Resume Next
        CheckForBitMap()

        If BitMaped = False Then Exit Sub
        EnterRotateValue()

        If ValidRotateValue = False Then Exit Sub
        TurnOff()
        MyRotateAt = True
        mnuEditCubeRotate.DefaultItem = True
        mnuEditSpinDegrees.Checked = True
        mnuEditRotate.DefaultItem = True
        mnuEditSpinDegrees.DefaultItem = True
        myMatrix.Reset()
        RotateDegrees = InputRotateDegrees
    End Sub

    ''' <summary>
    ''' Same validation and matrix reset as spin by degrees, selecting the mouse-driven spin item.
    ''' </summary>
    Private Sub mnuEditSpinMouse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditSpinMouse.Click
        CheckForBitMap()

        If BitMaped = True Then
            EnterRotateValue()

            If ValidRotateValue = True Then
                TurnOff()
                MyRotateAt = True
                mnuEditSpinMouse.Checked = True
                mnuEditRotate.DefaultItem = True
                mnuEditSpinMouse.DefaultItem = True
                myMatrix.Reset()
                RotateDegrees = InputRotateDegrees
            End If
        End If

    End Sub
    ''' <summary>
    ''' Uses the entered angle but sets MySpinCrazyDesign instead of MyRotateAt.
    ''' </summary>
    Private Sub mnuEditSpinCrazyDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditSpinCrazyDesign.Click
        CheckForBitMap()
        If BitMaped = True Then
            EnterRotateValue()
            If ValidRotateValue = True Then
                TurnOff()
                MySpinCrazyDesign = True
                mnuEditCubeRotate.DefaultItem = True
                mnuEditSpinCrazyDesign.Checked = True
                mnuEditRotate.DefaultItem = True
                mnuEditSpinCrazyDesign.DefaultItem = True
                myMatrix.Reset()
                RotateDegrees = InputRotateDegrees
            End If
        End If

    End Sub
    ''' <summary>
    ''' Skips the angle prompt and uses a fixed 5 degrees in both RotateDegrees and
    ''' InputRotateDegrees, with the same MySpinCrazyDesign flag as the crazy-design spin.
    ''' </summary>
    Private Sub mnuEditSpinWandering_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditSpinWandering.Click
        CheckForBitMap()
        If BitMaped = True Then
            TurnOff()
            MySpinCrazyDesign = True
            mnuEditSpinWandering.Checked = True
            mnuEditRotate.DefaultItem = True
            mnuEditSpinWandering.DefaultItem = True
            myMatrix.Reset()
            RotateDegrees = 5
            InputRotateDegrees = 5
        End If

    End Sub
    ''' <summary>
    ''' Undo always marks the screen unsaved in the title, then loads the previous snapshot.
    ''' </summary>
    Private Sub mnuEditUnDo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        SavedMsg = " Has Not Been Saved "
        Text = FileNameMsg & SavedMsg & " >> " & TransparencyMsg & WidthMsg
        ' Steps back through a ring of ten snapshots named Temp1 to Temp10: 5 becomes 4, and 1
        ' becomes 0 and then wraps to 10.
        If picNumber > 0 Then picNumber = picNumber - 1
        If picNumber = 0 Then picNumber = 10

        TempName = "Temp" & picNumber
        Dim MyTempPoint As New System.Drawing.Point(0, 0)
        Dim MyImagePoint As System.Drawing.Point = MyTempPoint
        Dim CurrentDirHold As String
        CurrentDirHold = System.IO.Directory.GetCurrentDirectory
        If MyOwnTexture = True Then
            CurrentDirHold = MyOwnTextureCPath
        End If
        CurrentDirHold = SaveCPath
        ' The file read has the form <dir>/TempUndo/TempN.bmp, where N is the new picNumber.
        Dim FName As String = CurrentDirHold & "/TempUndo/" & TempName & ".bmp"
        ' Image.FromFile keeps the file open while the image lives, so the pixels are copied into
        ' a new Bitmap and the loaded image is disposed right away.
        Dim UndoPicture As Image = System.Drawing.Image.FromFile(FName)
        Dim MyBitMap As New Bitmap(UndoPicture, UndoPicture.Width, UndoPicture.Height)
        UndoPicture.Dispose()
        Dim MyRectangle As New Rectangle(0, 0, MyBitMap.Width, MyBitMap.Height)
        ' picDrawOn takes the snapshot's size before drawing, so a snapshot made at another size
        ' fills the surface exactly.
        picDrawOn.Width = MyBitMap.Width
        picDrawOn.Height = MyBitMap.Height
        G = GetGRaphicsObject(picDrawOn)
        G.DrawImage(MyBitMap, MyRectangle)
        MyBitMap.Dispose()
    End Sub
    ''' <summary>
    ''' Redo moves forward through the same ring of ten snapshots and draws the next one onto
    ''' picDrawOn.
    ''' </summary>
    Private Sub mnuEditReDo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        SavedMsg = " Has Not Been Saved "
        Text = FileNameMsg & SavedMsg & " >> " & TransparencyMsg & WidthMsg
        ' Steps forward only from a positive number, wrapping 10 to 11 and then to 1, and stops
        ' without loading when the new number passes HighRedo, e.g. HighRedo 4 and picNumber 4
        ' give 5 and an exit.
        If picNumber > 0 Then picNumber = picNumber + 1
        If picNumber = 11 Then picNumber = 1
        If picNumber > HighRedo Then Exit Sub
        TempName = "Temp" & picNumber
        Dim MyTempPoint As New System.Drawing.Point(0, 0)
        Dim MyImagePoint As System.Drawing.Point = MyTempPoint
        Dim CurrentDirHold As String
        CurrentDirHold = System.IO.Directory.GetCurrentDirectory
        If MyOwnTexture = True Then
            CurrentDirHold = MyOwnTextureCPath
        End If

        ' The redo path reads TempUndo under the working directory, or under MyOwnTextureCPath
        ' when MyOwnTexture is set.
        Dim FName As String = CurrentDirHold & "/TempUndo/" & TempName & ".bmp"
        Dim UndoPicture As Image = System.Drawing.Image.FromFile(FName)
        Dim MyBitMap As New Bitmap(UndoPicture, UndoPicture.Width, UndoPicture.Height)
        UndoPicture.Dispose()
        Dim MyRectangle As New Rectangle(0, 0, MyBitMap.Width, MyBitMap.Height)
        picDrawOn.Width = MyBitMap.Width
        picDrawOn.Height = MyBitMap.Height
        G = GetGRaphicsObject(picDrawOn)
        G.DrawImage(MyBitMap, MyRectangle)
        MyBitMap.Dispose()
    End Sub

End Class
