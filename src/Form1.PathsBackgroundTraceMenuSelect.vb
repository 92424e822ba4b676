' Menu handlers on the main drawing form: they set the auto lighten and darken speed, turn on the
' blend-path drawing mode, save and retrieve freeform paths, set up blend alpha at the start and
' end of a stroke, prompt for a transparency value, manage the trace backdrop and image windows,
' keep the cursor off menus in kids mode, and run a lightened black-and-white edit. The methods
' talk through shared form-level fields rather than parameters, so the order of calls matters.
' Save items set SavePath3 and then enter a drawing mode. Retrieval loads xpath2 or xpath3 into
' MyTracePath and ends in move mode. Trace on and trace off trade pen settings through the LTR
' fields, so trace mode keeps its own width, colours and transparency.
Imports Microsoft.Win32
Imports System.IO
Imports System.Security.Permissions
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.SystemIcons


Partial Public Class Form1

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Medium sets ToneSpeed to 2, which lies between the Fast handlers' 0 and the Slow darken
    ''' handler's 4.
    ''' </summary>
    Private Sub mnuOptionsLightenMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsLightenMedium.Click

        ' ColorsOptionsCommon runs before the assignments below, so any change it makes to
        ' ToneSpeed, the auto flags or the menu checks is overwritten by this handler's values.
        ColorsOptionsCommon(sender, e)

        ToneSpeed = 2
        AutoLighten = True

        menuRedraw()

        mnuOptionsLighten.Text = "Auto Lighten PenColor  ON"
        mnuOptionsLightenMedium.Checked = True

        ' On a WinForms MenuItem, DefaultItem draws the item in bold. Bolding both the parent
        ' caption and the chosen speed shows which tone mode is active.
        mnuOptionsLighten.DefaultItem = True
        mnuOptionsLightenMedium.DefaultItem = True

    End Sub

    ''' <summary>
    ''' Fast uses ToneSpeed 0, the lowest value any handler in this file assigns.
    ''' </summary>
    Private Sub mnuOptionsLightenFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsLightenFast.Click

        ColorsOptionsCommon(sender, e)

        ToneSpeed = 0
        AutoLighten = True

        menuRedraw()

        mnuOptionsLighten.Text = "Auto Lighten PenColor  ON"
        mnuOptionsLightenFast.Checked = True

        mnuOptionsLighten.DefaultItem = True
        mnuOptionsLightenFast.DefaultItem = True

    End Sub

    ''' <summary>
    ''' Slow darken uses ToneSpeed 4, the highest value assigned here. The darken handlers mirror
    ''' the lighten ones but set AutoDarken and update mnuOptionsDarken.
    ''' </summary>
    Private Sub mnuOptionsDarkenSlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsDarkenSlow.Click

        ColorsOptionsCommon(sender, e)

        ToneSpeed = 4
        AutoDarken = True

        menuRedraw()

        mnuOptionsDarken.Text = "Auto Darken PenColor ON"
        mnuOptionsDarkenSlow.Checked = True

        mnuOptionsDarken.DefaultItem = True
        mnuOptionsDarkenSlow.DefaultItem = True

    End Sub

    Private Sub mnuOptionsDarkenMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsDarkenMedium.Click

        ColorsOptionsCommon(sender, e)

        ToneSpeed = 2
        AutoDarken = True

        menuRedraw()

        mnuOptionsDarken.Text = "Auto Darken PenColor   ON"
        mnuOptionsDarkenMedium.Checked = True

        mnuOptionsDarken.DefaultItem = True
        mnuOptionsDarkenMedium.DefaultItem = True

    End Sub

    Private Sub mnuOptionsDarkenFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsDarkenFast.Click

        ColorsOptionsCommon(sender, e)

        ToneSpeed = 0
        AutoDarken = True

        menuRedraw()

        mnuOptionsDarken.Text = "Auto Darken PenColor   ON"
        mnuOptionsDarkenFast.Checked = True

        mnuOptionsDarken.DefaultItem = True
        mnuOptionsDarkenFast.DefaultItem = True

    End Sub

    ''' <summary>
    ''' TurnOff runs first so that the flags set afterwards are not cleared by it. The pen is then
    ''' reset to width 1, width index 0 and the matching status text, whatever width was in use
    ''' before.
    ''' </summary>
    Private Sub mnuDrawingBlendPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawingBlendPath.Click
        TurnOff()
        MyTwoColorPath = True
        MyPath = True
        MyPath4 = True
        PenWidth = 1
        mnuDrawingBlendPath.Checked = True
        ' TurnOnLastDrawFill maps LastDrawPath 4 back to this handler, so copy or move mode can
        ' return here later.
        LastDrawPath = 4
        CurrentWidthIndex = 0
        WidthMsg = "  Width = 1"
        ' With Winding fill, areas where the traced freeform path crosses itself stay filled.
        ' Under Alternate fill, areas enclosed an even number of times would be left empty.
        MyTracePath.FillMode = Drawing2D.FillMode.Winding
        mnuDrawingBlendPath.DefaultItem = True
        MyFrm18Blend = True
        LastMenu = 2
        LastFunction = 37
        F274 = True

    End Sub

    ''' <summary>
    ''' If the intro view is showing, it is closed and normal view restored before the options form
    ''' is shown.
    ''' </summary>
    Private Sub mnuOptionsForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsForm.Click

        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
        End If
        CallFifteen = True
        ' The lines that follow use frmGlobalOptions directly, so they rely on constructing Form15
        ' to fill that field when it was Nothing.
        If frmGlobalOptions Is Nothing Then
            Dim by As New Form15
        End If
        frmGlobalOptions.Activate()
        SeeForm15 = True
        frmGlobalOptions.Visible = True
        setMenuWhite(sender, e)
        menuRedraw()

    End Sub

    ''' <summary>
    ''' If no drawing path has been saved, only the message is shown and no flags change. Otherwise
    ''' UseXpath3 is set and UseXpath2 cleared. The save, copy-save and retrieve handlers always
    ''' leave at most one of those two flags set.
    ''' </summary>
    Private Sub mnuDrawingSetSavePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If HaveNotSavedFillPath Then
            NoSavedDrawingPathMessage()
            Exit Sub
        End If
        ' If copy or move mode is active, it is switched off and the fill mode recorded in
        ' LastDrawPath is turned back on.
        If MyPathCopy = True Or MyMoveNow = True Then
            TurnOff()
            TurnOnLastDrawFill(sender, e)
        End If
        UseXpath3 = True
        UseXpath2 = False
        picDrawOn.Refresh()

    End Sub

    ''' <summary>
    ''' Only LastDrawPath values 1 to 4 select a mode. Any other value, such as 0, leaves every
    ''' drawing mode off.
    ''' </summary>
    Private Sub TurnOnLastDrawFill(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If LastDrawPath = 1 Then mnuDrawPath_Click(sender, e)
        If LastDrawPath = 2 Then mnuDrawTwoColor_Click(sender, e)
        If LastDrawPath = 3 Then mnuDrawMultiColorPath_Click(sender, e)
        If LastDrawPath = 4 Then mnuDrawingBlendPath_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Mirrors the drawing-path handler but selects xpath2 and does not repaint picDrawOn.
    ''' </summary>
    Private Sub mnuDrawingSetCopySavePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If HaveNotSavedCopyPath Then
            NoSavedCopyPathMessage()
            Exit Sub
        End If
        If (MyPathCopy = True Or MyMoveNow = True) Then
            TurnOff()
            TurnOnLastDrawFill(sender, e)
        End If
        UseXpath2 = True
        UseXpath3 = False

    End Sub

    ''' <summary>
    ''' Clearing both flags means neither saved path is selected.
    ''' </summary>
    Private Sub mnuDrawingResumeNormalPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        UseXpath3 = False
        UseXpath2 = False

    End Sub

    ''' <summary>
    ''' The flags are set so that mnuEditRetrievePaths_Click loads xpath3 and its saved bounds, not
    ''' the copy path.
    ''' </summary>
    Private Sub mnuDrawingRetrievePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        UseXpath3 = False
        UseXpath2 = False
        RetrieveDrawing = True
        RetrieveCopy = False
        mnuEditRetrievePaths_Click(sender, e)

    End Sub

    ''' <summary>
    ''' RetrieveCopy selects xpath2 and RetrieveDrawing selects xpath3. If both are true, the
    ''' drawing path wins because its checks come second. If neither is true, MyTracePath and the
    ''' bounds are left as they were.
    ''' </summary>
    Private Sub mnuEditRetrievePaths_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If RetrieveCopy = True Then
            UseXpath2 = True
            UseXpath3 = False
        End If
        If RetrieveDrawing = True Then
            UseXpath2 = False
            UseXpath3 = True
        End If
        ' The copy handler, MD_PathCopy, MU_PathCopy and the copy handler again run in this order
        ' before the saved path is loaded. MU_PathCopy then runs a second time after MyTracePath
        ' is replaced, so that pass sees the retrieved path.
        mnuEditPathCopy_Click(sender, e)
        MD_PathCopy()
        MU_PathCopy(sender, e)
        mnuEditPathCopy_Click(sender, e)
        If RetrieveCopy = True Then
            ' Clone makes a separate GraphicsPath, so later edits to MyTracePath leave xpath2
            ' intact and it can be retrieved again. The point count and the left, right, top and
            ' bottom bounds are restored together so they match the cloned path.
            MyTracePath = CType(xpath2.Clone, Drawing2D.GraphicsPath)
            NumOfPoints = SaveNumPointsPath2
            LeftX = SaveLeftXPath2
            RightX = SaveRightXPath2
            TopY = SaveTopYPath2
            BottomY = SaveBottomYPath2
        End If
        If RetrieveDrawing = True Then
            ' Same restore as for the copy path, using xpath3 and the Path3 copies of the point
            ' count and bounds.
            MyTracePath = CType(xpath3.Clone, Drawing2D.GraphicsPath)
            NumOfPoints = SaveNumPointsPath3
            LeftX = SaveLeftXPath3
            RightX = SaveRightXPath3
            TopY = SaveTopYPath3
            BottomY = SaveBottomYPath3
        End If
        MU_PathCopy(sender, e)
        picDrawOn.Refresh()
        ' After the repaint, other modes are turned off, the retrieve item is checked, and the
        ' handler ends in move mode.
        TurnOff()
        mnuEditRetrievePath.Checked = True
        mnuEditMove_Click(sender, e)

    End Sub

    ''' <summary>
    ''' The cursor is placed just below the middle of the screen before the message box opens. For a
    ''' 1024×768 screen it lands at (502, 504), from 512 − 10 and 384 + 120.
    ''' </summary>
    Private Sub NoSavedDrawingPathMessage()
        Dim p As New Point
        p.X = XResOriginal / 2 - 10
        p.Y = YResOriginal / 2 + 120
        Cursor.Position = p
        ShowCursor()
        ' Chr(13) is a carriage return, so each pair of them puts a blank line between the steps
        ' in the message.
        MsgBox("A FreeForm Drawing Path has NOT BEEN SAVED!" + Chr(13) + Chr(13) + _
               "To SAVE a Drawing Path you must : " + Chr(13) + Chr(13) + _
               "     1.  Click the SAVE PATH menu item above, and then" + Chr(13) + Chr(13) + _
               "     2.  Perform one of the 'DRAW ( FILL  a Freeform PATH )' functions)", , _
               "             NO SAVED PATH AVAILABLE")
        BitMaped = False
        picDrawOn.Refresh()

    End Sub

    ''' <summary>
    ''' Uses the same cursor placement as the drawing-path message, but the text tells the user how
    ''' to save a copy path.
    ''' </summary>
    Private Sub NoSavedCopyPathMessage()
        Dim p As New Point
        p.X = XResOriginal / 2 - 10
        p.Y = YResOriginal / 2 + 120
        Cursor.Position = p
        ShowCursor()
        MsgBox("A FreeForm Select and COPY Path has NOT BEEN SAVED!" + Chr(13) + Chr(13) + _
               "To SAVE a Copy Path you must : " + Chr(13) + Chr(13) + _
               "     1.  Click the 'SELECT, Copy and SAVE Path' EditMenuItem, and then" + Chr(13) + Chr(13) + _
               "     2.  Trace a Path on the Screen to be Copied)", , _
               "              NO SAVED PATH AVAILABLE")
        BitMaped = False
        picDrawOn.Refresh()

    End Sub

    ''' <summary>
    ''' Each of the four save items sets SavePath3 before switching drawing mode, so the flag is
    ''' already set when that mode's handler runs.
    ''' </summary>
    Private Sub mnuDrawingSavePathOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SavePath3 = True
        mnuDrawPath_Click(sender, e)

    End Sub
    Private Sub mnuDrawingSavePathTwo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SavePath3 = True
        mnuDrawTwoColor_Click(sender, e)

    End Sub
    Private Sub mnuDrawingSavePathMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SavePath3 = True
        mnuDrawMultiColorPath_Click(sender, e)

    End Sub
    Private Sub mnuDrawingSavePathBlend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SavePath3 = True
        mnuDrawingBlendPath_Click(sender, e)

    End Sub

    ''' <summary>
    ''' VB's And binds tighter than Or, so the test reads MyBlend Or (SprayBlend And (MySpray Or
    ''' MySprayPixels)). The whole method is skipped when TaperBlend and TaperFlip are both true.
    ''' </summary>
    Private Sub MD_Blend()
        If (MyBlend = True Or SprayBlend = True And (MySpray = True Or MySprayPixels = True)) And Not (TaperBlend = True And TaperFlip = True) Then
            If MyBlend = True Then
                If TaperBlend = True And TaperFlip = False Then
                    LFTW = PenWidth
                End If
                If TaperBlend = True And TaperFlip = True Then
                    BlendToPrevious = False
                    BlendToCurrent = True
                End If
                ' A non-static blend restarts its alpha from BlendSoftStartValue at each mouse
                ' down. A static blend keeps the current ColorSoftValue and records it in LFT,
                ' which MU_Blend later restores.
                If BlendStatic = False Then
                    ColorSoftValue = BlendSoftStartValue
                End If
                If BlendStatic = True Then
                    LFT = ColorSoftValue
                    LFTBS = ColorSoftValue
                End If
                ' Color.FromArgb(alpha, baseColor) keeps the base RGB and replaces only the alpha.
                ' For example, ColorSoftValue 128 on opaque red gives ARGB (128, 255, 0, 0). An
                ' alpha outside 0 to 255 raises ArgumentException.
                pencolortemp = Color.FromArgb(ColorSoftValue, PenColor)
                prevcolortemp = Color.FromArgb(ColorSoftValue, PrevColor)
                LFCC = PenColor
                LFPC = PrevColor
                ' The width and width index go into the taper slots (LFTW, LFTI) or the plain
                ' slots (LFW, LFI), depending on TaperBlend. The other pair keeps its earlier
                ' value.
                If TaperBlend = True Then
                    LFTW = PenWidth
                    LFTI = CurrentWidthIndex
                End If
                If TaperBlend = False Then
                    LFW = PenWidth
                    LFI = CurrentWidthIndex
                End If
                If BlendStatic = True Then
                    LFTBS = 255
                End If
            End If

            ' When MyBlend and SprayBlend are both set, this block runs as well and recomputes the
            ' same two alpha colours. It then stores the spray settings in the LSP fields.
            If SprayBlend = True Then
                If BlendStatic = False Then
                    ColorSoftValue = BlendSoftStartValue
                End If
                pencolortemp = Color.FromArgb(ColorSoftValue, PenColor)
                prevcolortemp = Color.FromArgb(ColorSoftValue, PrevColor)
                LSPCC = PenColor
                LSPPC = PrevColor
                LSPW = PenWidth
                LSPI = CurrentWidthIndex

            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike MD_Blend, this test skips the method whenever TaperFlip is true, whether or not
    ''' TaperBlend is set.
    ''' </summary>
    Private Sub MU_Blend()
        If (MyBlend = True Or SprayBlend = True And (MySpray = True Or MySprayPixels = True)) And TaperFlip = False Then
            pencolortemp = HoldColor
            prevcolortemp = HoldPrevious
            If BlendStatic = False Then
                ColorSoftValue = BlendSoftStartValue
            End If
            ' LFT holds the alpha captured in MD_Blend for a static blend, so the held colours
            ' return to the alpha the stroke began with.
            If BlendStatic = True Then
                ColorSoftValue = LFT
            End If
            pencolortemp = Color.FromArgb(ColorSoftValue, HoldColor)
            prevcolortemp = Color.FromArgb(ColorSoftValue, HoldPrevious)

        End If

    End Sub
    ''' <summary>
    ''' On Error Resume Next makes any runtime error in this handler continue at the next statement
    ''' instead of being raised.
    ''' </summary>
    Private Sub mnuCenterTrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCenterTrans.Click

        On Error Resume Next
        ValidWidthValue = False
        Do

            Dim myprompt As String
            Dim mytitle As String
            Dim myDefault As String
            Dim b As String
            Dim p As New Point
            p.X = XResOriginal / 2 + 135
            p.Y = YResOriginal / 2 + 5
            Cursor.Position = p
            ShowCursor()

            myprompt = "Enter a Number Between  1 and 255                   " + Chr(13) + Chr(13) + _
            "                                " + Chr(13) + Chr(13) + _
            "                                   " + Chr(13) + Chr(13) + _
            "[                                                                           ]" + _
            Chr(13) + Chr(13) + " "

            mytitle = "   Enter Desired Transparency Value"
            ' The default is a single space, so pressing OK without typing returns a string of
            ' length 1. Val gives 0 for it, which is rejected, and the prompt repeats.
            myDefault = " "
            b = InputBox(myprompt, mytitle, myDefault)
            ' An empty result, which InputBox returns on Cancel, leaves the handler with no colour
            ' or message changed.
            If Len(b) = 0 Then
                Exit Sub
            End If

            ' Val reads only the leading number: "12abc" gives 12 and is accepted, "abc" gives 0
            ' and "300" gives 300, and both of those are rejected and prompted again.
            InputWidth = Val(b)
            If InputWidth > 0 And InputWidth < 256 Then
                ValidWidthValue = True
            Else
                ValidWidthValue = False
                ShowCursor()
                MsgBox("Input Number is Not Valid" + Chr(13) + Chr(13) + _
                 "Width Must Be Between 1 and 255" + Chr(13) + Chr(13) + _
                 "     1.  You Typed a Value of: " + b + Chr(13) + Chr(13) + _
                 "     2.  Please ReEnter a Pen Width Value", , "     INPUT DATA ERROR")
            End If
        Loop Until ValidWidthValue = True
        ' The accepted value becomes the alpha of the pen and previous colours and is also stored
        ' as BlendSoftStartValue, so blends started in MD_Blend begin at it. FromArgb keeps RGB,
        ' so rr, gg and bb are the pen's unchanged colour components.
        ColorSoftValue = InputWidth
        Trans = ColorSoftValue
        PenColor = Color.FromArgb(ColorSoftValue, PenColor)
        PrevColor = Color.FromArgb(ColorSoftValue, PrevColor)
        HoldColor = PenColor
        rr = PenColor.R
        gg = PenColor.G
        bb = PenColor.B
        TransparencyMsg = "  Transparency = " + CStr(ColorSoftValue)
        Trans = ColorSoftValue
        BlendSoftStartValue = ColorSoftValue
        TransValChange = True
        picDrawOn.Refresh()

    End Sub

    ''' <summary>
    ''' All nine backdrop items are unchecked before the caller checks its own, so at most one stays
    ''' checked. The backdrop window is also sized to XResOriginal by YResOriginal each time.
    ''' </summary>
    Private Sub SetForm21ChecksOFF()
        mnuPicBlack.Checked = False
        mnuPicBlue.Checked = False
        mnuPicBrown.Checked = False
        mnuPicChocolate.Checked = False
        mnuPicGray.Checked = False
        mnuPicTan.Checked = False
        mnuPicTeal.Checked = False
        mnuPicTomato.Checked = False
        mnuPicWhite.Checked = False
        frmBackStop.Width = XResOriginal
        frmBackStop.Height = YResOriginal
    End Sub

    ''' <summary>
    ''' The GIF is loaded from NetDrawWorkFiles under SaveCPath. Image.FromFile raises
    ''' FileNotFoundException if the file is absent, and keeps the file locked while the image is in
    ''' use.
    ''' </summary>
    Private Sub mnuPicWhite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicWhite.Click
        frmBackStop.BackgroundImage = Image.FromFile(SaveCPath + "/NetDrawWorkFiles/BackDropWhite.gif")
        SetForm21ChecksOFF()
        mnuPicWhite.Checked = True

    End Sub
    Private Sub mnuPicBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicBlack.Click
        frmBackStop.BackgroundImage = Image.FromFile(SaveCPath + "/NetDrawWorkFiles/BackDropBlack.gif")
        SetForm21ChecksOFF()
        mnuPicBlack.Checked = True
    End Sub
    Private Sub mnuPicBlue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicBlue.Click
        frmBackStop.BackgroundImage = Image.FromFile(SaveCPath + "/NetDrawWorkFiles/BackDropBlue.gif")
        SetForm21ChecksOFF()
        mnuPicBlue.Checked = True
    End Sub
    Private Sub mnuPicBrown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicBrown.Click
        frmBackStop.BackgroundImage = Image.FromFile(SaveCPath + "/NetDrawWorkFiles/BackDropBrown.gif")
        SetForm21ChecksOFF()
        mnuPicBrown.Checked = True
    End Sub
    Private Sub mnuPicChocolate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicChocolate.Click
        frmBackStop.BackgroundImage = Image.FromFile(SaveCPath + "/NetDrawWorkFiles/BackDropChocolate.gif")
        SetForm21ChecksOFF()
        mnuPicChocolate.Checked = True
    End Sub
    Private Sub mnuPicGray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicGray.Click
        frmBackStop.BackgroundImage = Image.FromFile(SaveCPath + "/NetDrawWorkFiles/BackDropGray.gif")
        SetForm21ChecksOFF()
        mnuPicGray.Checked = True
    End Sub
    Private Sub mnuPicTan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicTan.Click
        frmBackStop.BackgroundImage = Image.FromFile(SaveCPath + "/NetDrawWorkFiles/BackDropTan.gif")
        SetForm21ChecksOFF()
        mnuPicTan.Checked = True
    End Sub
    Private Sub mnuPicTeal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicTeal.Click
        frmBackStop.BackgroundImage = Image.FromFile(SaveCPath + "/NetDrawWorkFiles/BackDropTeal.gif")
        SetForm21ChecksOFF()
        mnuPicTeal.Checked = True
    End Sub
    Private Sub mnuPicTomato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicTomato.Click
        frmBackStop.BackgroundImage = Image.FromFile(SaveCPath + "/NetDrawWorkFiles/BackDropTomato.gif")
        SetForm21ChecksOFF()
        mnuPicTomato.Checked = True
    End Sub

    ''' <summary>
    ''' Normal view is forced even when the intro is not showing. The backdrop window is sized to
    ''' the screen and sent behind everything, and this form is then brought in front of it.
    ''' </summary>
    Private Sub mnuTraceDoTrace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTraceDoTrace.Click
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
        End If
        mnuPicViewNormal_Click(sender, e)
        If frmBackStop Is Nothing Then
            Dim f As New Form21
        End If
        frmBackStop.Activate()
        With frmBackStop
            .Width = XResOriginal
            .Height = YResOriginal
            .Visible = True
            .SendToBack()
        End With
        Me.BringToFront()
        ' HoldOpacity was saved by mnuTraceOFF, so the form's Opacity from the last trace session
        ' comes back here.
        Opacity = HoldOpacity
        SaveOpacity = Opacity
        DoTrace = True
        picDrawOn.Refresh()
        mnuTraceDoTrace.Checked = True
        mnuTraceDoTrace.DefaultItem = True
        ' The LTR fields were filled by mnuTraceOFF, so trace mode resumes with its own width,
        ' colours and transparency. The status messages are rebuilt from the same values.
        PenWidth = LTRW
        PenColor = LTRCC
        PrevColor = LTRPC
        ColorSoftValue = LTRT
        CurrentWidthIndex = LTRI
        WidthMsg = "  Width = " + CStr(LTRW)
        TransparencyMsg = "  Transparency = " + CStr(LTRT)
        GetBackDrop(sender, e)

    End Sub

    ''' <summary>
    ''' Each backdrop handler unchecks all items and then rechecks only its own. After the first
    ''' checked item in list order reloads, the later tests fail, so at most one image is loaded. If
    ''' nothing is checked, no image is loaded.
    ''' </summary>
    Private Sub GetBackDrop(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If mnuPicBlack.Checked = True Then mnuPicBlack_Click(sender, e)
        If mnuPicBlue.Checked = True Then mnuPicBlue_Click(sender, e)
        If mnuPicBrown.Checked = True Then mnuPicBrown_Click(sender, e)
        If mnuPicChocolate.Checked = True Then mnuPicChocolate_Click(sender, e)
        If mnuPicGray.Checked = True Then mnuPicGray_Click(sender, e)
        If mnuPicTan.Checked = True Then mnuPicTan_Click(sender, e)
        If mnuPicTeal.Checked = True Then mnuPicTeal_Click(sender, e)
        If mnuPicTomato.Checked = True Then mnuPicTomato_Click(sender, e)
        If mnuPicWhite.Checked = True Then mnuPicWhite_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The image window is shown and sent to the back, and this form is sent behind the other
    ''' windows as well.
    ''' </summary>
    Private Sub mnuTraceGetImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTraceGetImage.Click
        On Error Resume Next
        If frmTempPic Is Nothing Then
            Dim f As New Form19
        End If
        frmTempPic.Activate()
        SeeForm19 = True
        frmTempPic.Visible = True
        Me.SendToBack()
        frmTempPic.SendToBack()
    End Sub

    Private Sub mnuTraceOFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTraceOFF.Click
        ' The current opacity is kept in HoldOpacity before the form is made fully opaque, so the
        ' next trace-on can restore it.
        HoldOpacity = Opacity
        Opacity = 1
        SaveOpacity = Opacity
        DoTrace = False
        mnuTraceDoTrace.Checked = False
        mnuTraceDoTrace.DefaultItem = False
        frmTempPic.Visible = False
        frmBackStop.Visible = False
        ' The current pen settings are saved to the LTR fields, which mnuTraceDoTrace_Click
        ' reloads the next time tracing is turned on.
        LTRW = PenWidth
        LTRI = CurrentWidthIndex
        LTRCC = PenColor
        LTRPC = PrevColor
        LTRT = ColorSoftValue
        Dim cp1 As String = Directory.GetCurrentDirectory()
        ' The working directory is set back to SaveCPath, the folder the backdrop GIF paths are
        ' built from.
        Directory.SetCurrentDirectory(SaveCPath)
        cp1 = Directory.GetCurrentDirectory()
    End Sub



    ''' <summary>
    ''' In kids mode, the cursor is moved to 20 pixels right of and 200 pixels below the form's
    ''' top-left corner. For a form at (100, 50) it goes to (120, 250). Every top-level Select
    ''' handler below except File calls this.
    ''' </summary>
    Private Sub KidsLockOut()
        If MyKidsMenu Then
            Dim p As New Point
            p = New Point(Me.Location.X + 20, Me.Location.Y + 200)
            Cursor.Position = p
        End If
    End Sub

    ''' <summary>
    ''' The File menu uses its own offset of 400 pixels down instead of KidsLockOut's 200.
    ''' </summary>
    Private Sub mnuFile_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFile.Select
        If MyKidsMenu Then
            Dim p As New Point
            p = New Point(Me.Location.X + 20, Me.Location.Y + 400)
            Cursor.Position = p
        End If
    End Sub

    Private Sub mnuEdit_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdit.Select
        KidsLockOut()
    End Sub

    Private Sub mnuEdit2_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdit.Select
        KidsLockOut()
    End Sub

    Private Sub mnuPicView_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPicView.Select
        KidsLockOut()
    End Sub

    Private Sub mnuOptions_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptions.Select
        KidsLockOut()
    End Sub

    Private Sub mnuDraw_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDraw.Select
        KidsLockOut()
    End Sub

    Private Sub mnuPainting_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPainting.Select
        KidsLockOut()
    End Sub

    Private Sub mnuControlsSwitch_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuControlsSwitch.Select
        KidsLockOut()
    End Sub

    Private Sub mnuKidsMenu_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuKidsMenu.Select
        KidsLockOut()
    End Sub

    Private Sub mnuShapes_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapes.Select
        KidsLockOut()
    End Sub

    Private Sub mnuThings_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuThings.Select
        KidsLockOut()
    End Sub

    Private Sub mnuTrace_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTrace.Select
        KidsLockOut()
    End Sub

    Private Sub mnuPrinting_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrinting.Select
        KidsLockOut()
    End Sub

    Private Sub mnuScreenFillTop_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuScreenFillTop.Select
        KidsLockOut()
    End Sub

    Private Sub mnuCenableMenus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCenableMenus.Click
        MenuEnable()
    End Sub

    ''' <summary>
    ''' Screen-work and hold-area work are kept as an exclusive pair of check marks, and each then
    ''' runs its own placement handler.
    ''' </summary>
    Private Sub mnuEditSelectScreenWork_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSelectScreenWork.Click
        mnuEditSelectScreenWork.Checked = True
        mnuEditSelectHoldAreaWork.Checked = False
        mnuEdit2PlaaceLeftCorner_Click(sender, e)
    End Sub

    Private Sub mnuEditSelectHoldAreaWork_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSelectHoldAreaWork.Click
        mnuEditSelectScreenWork.Checked = False
        mnuEditSelectHoldAreaWork.Checked = True
        mnuEdit2UserWillMove_Click(sender, e)
    End Sub

    Private Sub mnuEditBWlight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditBWlight.Click
        On Error Resume Next
        ' In screen-work mode, the screen is copied to the clipboard before the conversion and
        ' again after the wait label appears, and the result is sent back to the screen at the
        ' end.
        If mnuEditSelectScreenWork.Checked = True Then
            mnuEditScreenClipBoard_Click(sender, e)
        End If
        Dim p As New Point(222, 222)
        Cursor.Position = p

        ' Calling Refresh on the label and on picDrawOn repaints them at once, so "Please Wait" is
        ' visible before the conversion runs.
        labPleaseWait.Location = New Point(253, 253)
        labPleaseWait.Text = "Please Wait"
        labPleaseWait.Visible = True
        picDrawOn.Refresh()
        labPleaseWait.Refresh()
        ' LightConstant is set to 120 before mnuEditBlackWhite runs.
        LightConstant = 120
        If mnuEditSelectScreenWork.Checked = True Then
            mnuEditScreenClipBoard_Click(sender, e)
        End If
        mnuEditBlackWhite(sender, e)
        ' After the conversion, CopyHold is invalidated so it repaints, and the handler ends in
        ' move mode.
        CopyHold.Invalidate()
        mnuEditMove_Click(sender, e)
        mnuEditBWlight.Checked = True
        If mnuEditSelectScreenWork.Checked = True Then
            mnuEditClipBoardToScreen_Click(sender, e)
        End If
        mnuEditBWlight.Checked = True
    End Sub


End Class
