' Switches Form1 between its drawing modes, mostly by setting shared form-level Boolean flags and
' the matching menu check marks, and then acts on those flags from mouse handlers. Menu handlers
' first clear competing modes through TurnOff or CloseMovers, then turn on their own flag and load
' saved pen settings. On mouse down, MD_PathCopy snapshots the canvas. MU_PathCopy then clips that
' snapshot to the traced path, crops it into CopyHold, puts it on the clipboard and switches to
' move mode. MM_Measure and MU_Measure draw a live distance line and can turn the measured length
' into the pen width. Input-box helpers check typed numbers into shared fields that their callers
' read afterwards.
Imports System.IO
Imports System.Drawing.Drawing2D
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears every moving or transforming copy mode (copy, move, cube, warp, resize, stretch,
    ''' brightness) along with its menu check and default marks, and stops TheRaces. It leaves
    ''' MyMeasure and MyGetColor untouched, so callers may set those before or after calling it.
    ''' </summary>
    Private Sub CloseMovers()
        'CLOSE MOVING COPIES
        MyCopy = False
        mnuEditSelectCopy.Checked = False
        mnuEditSelectCopy.DefaultItem = False

        MyMoveNow = False
        mnuEditMove.Checked = False
        mnuEditMove.DefaultItem = False

        MyCubeNow = False
        mnuEditCubeRight.Checked = False
        mnuEditCubeLeft.Checked = False
        mnuEditCube.DefaultItem = False
        mnuEditCubeRight.DefaultItem = False
        mnuEditCubeLeft.DefaultItem = False

        MyCopyWarp = False
        mnuEditWarp.Checked = False
        mnuEditWarp.DefaultItem = False

        MyResize = False
        mnuEditResize.Checked = False
        mnuEditResize.DefaultItem = False

        MyStretch = False
        mnuEditStretch.Checked = False
        mnuEditStretch.DefaultItem = False

        MyBrightness = False
        mnuEditBrighten.Checked = False
        mnuEditBrighten.DefaultItem = False


        TheRaces = False

    End Sub


    ''' <summary>
    ''' Warp mode turns on only when CheckForBitMap finds a bitmap on the clipboard; otherwise the
    ''' flag and pen width stay as they were.
    ''' </summary>
    Private Sub EditWarp_Click()
        Call CheckForBitMap()
        If BitMaped = True Then
            MyCopyWarp = True
            PenWidth = 3
        End If
        picDrawOn.Refresh()
    End Sub
    ''' <summary>
    ''' Unlike EnterWidthValue, this prompts only once and does not loop, so callers must check
    ''' ValidRotateValue themselves. Val returns 0 for blank or non-numeric text, so Cancel or the
    ''' default single space yields a valid rotation of 0 degrees.
    ''' </summary>
    Private Sub EnterRotateValue()
        On Error Resume Next
        Dim X, Y As System.Drawing.Point
        Dim Msg As String
        Dim Title As String
        Dim X2 As String
        Dim DefaultMy As String

        ' Places the cursor 135 pixels right of and 5 pixels below the centre of the original
        ' screen resolution, next to where the input box appears.
        X = New System.Drawing.Point((XResOriginal / 2 + 135), (YResOriginal / 2 + 5))
        System.Windows.Forms.Cursor.Position = X
        Call ShowCursor()

        Msg = "            Enter a Number Between -360 and 360"
        Title = "      Enter Number of Degrees To Rotate Right"
        DefaultMy = " "
        X2 = InputBox(Msg, Title, DefaultMy, -1, -1)
        InputRotateDegrees = Val(X2)
        ' Accepts -360 through 360 inclusive; for example, 400 sets ValidRotateValue False and
        ' shows the error box.
        If InputRotateDegrees > -361 And InputRotateDegrees < 361 Then
            ValidRotateValue = True
        Else
            ValidRotateValue = False
            Call ShowCursor()
            MsgBox("Input Number is Not Valid" & ControlChars.Cr _
                     & ControlChars.Cr & "Degrees Must Be Between -360 and +360" & ControlChars.Cr _
                     & ControlChars.Cr & "     1.  You Typed a Value of: " & X2 _
                     & ControlChars.Cr & ControlChars.Cr & "     2.  Please ReEnter a Rotation Value", MsgBoxStyle.OKOnly _
                     , "     INPUT DATA ERROR")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Leaves BitMaped True only when the clipboard holds bitmap data. Otherwise it shows the
    ''' warning, unless F27Move, F27FlipHor or F27Resizing is set, in which case the check fails
    ''' without a message.
    ''' </summary>
    Private Sub CheckForBitMap()
        Dim X As System.Drawing.Point
        BitMaped = False
        If Clipboard.GetDataObject.GetDataPresent((System.Windows.Forms.DataFormats.Bitmap)) Then
            BitMaped = True
        Else
            setMenuWhiteTrue()
            ' The empty Then branch suppresses the message box while any of these F27 modes is
            ' active.
            If F27Move = True Or F27FlipHor = True Or F27Resizing = True Then
            Else
                X = New System.Drawing.Point(XResOriginal / 2 - 10, YResOriginal / 2 + 120)
                System.Windows.Forms.Cursor.Position = X
                Call ShowCursor()
                MsgBox("The Clipboard DOES NOT contain a bitmap!" & ControlChars.Cr _
                     & ControlChars.Cr & "To  a bitmap you must either: " & ControlChars.Cr _
                     & ControlChars.Cr & "     1.  Select and Copy and area from the screen, or" & ControlChars.Cr _
                     & ControlChars.Cr & "     2.  Open Image with File Open ( Place on ClipBoard )", MsgBoxStyle.OKOnly _
                     , "        NO BITMAP IMAGE AVAILABLE")
                BitMaped = False
            End If
        End If

        ' Runs whichever branch was taken, so the canvas repaints after the dialog closes.
        picDrawOn.Refresh()
    End Sub
    Private Sub GetFrompicHold()

        ' Assigns the Image reference; no clone is made here.
        picHold.Image = CopyHold.Image

    End Sub

    Private Sub SizeChangeSave()
        On Error Resume Next
        Dim mydirectory As String
        Dim InputFile As String
        Dim PictureHold As System.Drawing.Image

        ' This Bitmap constructor scales the current canvas image to MyScreenWidth by
        ' MyScreenHeight, for example shrinking a 1600×1200 canvas to 800×600.
        PictureHold = New System.Drawing.Bitmap(picDrawOn.Image, MyScreenWidth, MyScreenHeight)
        mydirectory = System.IO.Directory.GetCurrentDirectory
        InputFile = mydirectory & "/NetDrawWorkFiles/QuickHoldPic.bmp"

        ' Writes to the NetDrawWorkFiles folder under the current directory. If the save fails, On
        ' Error Resume Next carries on regardless.
        PictureHold.Save(InputFile)

        picDrawOn.Image = PictureHold
        picDrawOn.Refresh()

        MakePermenant()
        PictureHold.Dispose()

    End Sub


    ''' <summary>
    ''' Short and long hair strands share the same SetHairStrands setup. These two handlers differ
    ''' only in which menu item they check and in the LastFunction code they record (24 or 25).
    ''' </summary>
    Private Sub mnuThingsHairStrandsShort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsHairStrandsShort.Click

        TurnOff()
        Call SetHairStrands()

        ' The checks are set after AllThingsChecksOFF runs, so whatever it clears cannot undo
        ' them.
        AllThingsChecksOFF()
        mnuThingsHairStrandsShort.Checked = True
        mnuThingsHairStrands.DefaultItem = True
        mnuThingsHairStrandsShort.DefaultItem = True
        ' LastMenu and LastFunction record the chosen tool as the pair 5/24.
        LastMenu = 5
        LastFunction = 24
    End Sub
    Private Sub mnuThingsHairStrandsLonger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsHairStrandsLonger.Click
        TurnOff()
        Call SetHairStrands()
        AllThingsChecksOFF()
        mnuThingsHairStrandsLonger.Checked = True
        mnuThingsHairStrands.DefaultItem = True
        mnuThingsHairStrandsLonger.DefaultItem = True
        LastMenu = 5
        LastFunction = 25
    End Sub
    ''' <summary>
    ''' Turns on blob drawing in hair-strand mode and loads the LHS* pen settings into the live pen.
    ''' </summary>
    Private Sub SetHairStrands()
        MyBlobs = True
        MyHairStrands = True
        ' BlobColor must capture PenColor before PenColor is overwritten with LHSCC on the next
        ' step.
        Pxx = xx
        BlobColor = PenColor

        PenColor = LHSCC
        PrevColor = LHSPC
        ColorSoftValue = LHST
        PenWidth = LHSW
        CurrentWidthIndex = LHSI
        WidthMsg = "  Width = " & LHSW
        TransparencyMsg = "  Transparency = " & LHST

        picDrawOn.Refresh()
    End Sub

    ''' <summary>
    ''' Clears moving-copy modes and arms colour picking. While MyGetColor is True, MD_PathCopy
    ''' skips its canvas snapshot.
    ''' </summary>
    Private Sub mnuCgetColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCgetColor.Click
        Call CloseMovers()

        MyGetColor = True
    End Sub
    ''' <summary>
    ''' Same as mnuCgetColor_Click, but also sets MyGetColorPrev.
    ''' </summary>
    Private Sub mnuCgetPcolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCgetPcolor.Click
        Call CloseMovers()

        MyGetColor = True
        MyGetColorPrev = True
    End Sub

    ''' <summary>
    ''' Loops until a width above 15 and below 2001 is typed. An empty string, which InputBox
    ''' returns on Cancel, exits with ValidWidthValue still False.
    ''' </summary>
    Private Sub EnterWidthValue()
        Dim X, Y As System.Drawing.Point
        Dim Msg As String
        Dim Title As String
        Dim X2 As String
        Dim DefaultMy As String

        ValidWidthValue = False
        Do
            X = New System.Drawing.Point((XResOriginal / 2 + 135), (YResOriginal / 2 + 5))
            System.Windows.Forms.Cursor.Position = X
            Call setMenuWhiteTrue()
            Msg = "            Enter a Width Between 32 and 2000"
            Title = "      Enter Desired Width -  Height Will Be Calculated"
            DefaultMy = " "
            ' The default text is a single space, so pressing OK without typing gives Val 0. That
            ' value is rejected and the prompt repeats.
            X2 = InputBox(Msg, Title, DefaultMy, -1, -1)
            If Len(X2) = 0 Then
                Exit Sub
            End If
            InputWidth = Val(X2)
            ' For example, "640" is accepted, while "abc" or "10" is rejected.
            If InputWidth > 15 And InputWidth < 2001 Then
                ValidWidthValue = True
            Else
                ValidWidthValue = False
                Call ShowCursor()
                MsgBox("Input Number is Not Valid" & ControlChars.Cr _
                                     & ControlChars.Cr & "Width Must Be Between 16 and 2000" & ControlChars.Cr _
                                     & ControlChars.Cr & "     1.  You Typed a Value of: " & X2 _
                                     & ControlChars.Cr & ControlChars.Cr & "     2.  Please ReEnter a Width Value", MsgBoxStyle.OKOnly _
                                     , "     INPUT DATA ERROR")
            End If
        Loop Until ValidWidthValue = True
    End Sub
    ''' <summary>
    ''' MyWidth is True only for the duration of the Save As call and is reset right after.
    ''' AllFileChecksOFF and the check mark run whether or not a width was entered.
    ''' </summary>
    Private Sub mnuFileSaveNewSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveNewSize.Click
        Call EnterWidthValue()
        If ValidWidthValue = True Then
            MyWidth = True
            Call mnuFileSaveAs_Click(sender, e)
        End If
        MyWidth = False
        Call AllFileChecksOFF()
        mnuFileSaveNewSize.Checked = True
        mnuFileSaveNewSize.DefaultItem = True
    End Sub
    ''' <summary>
    ''' Color.FromArgb(alpha, baseColor) keeps the RGB values and replaces only the alpha. For
    ''' example, ColorSoftValue 128 turns red (255,0,0) into (128,255,0,0). ColorSoftValue must lie
    ''' in 0..255, or FromArgb raises an ArgumentException.
    ''' </summary>
    Private Sub CsoftChange()
        PenColor = color.FromArgb(ColorSoftValue, PenColor)
        PrevColor = color.FromArgb(ColorSoftValue, PrevColor)
        HoldColor = PenColor
        HoldPrevious = PrevColor
        ' rr, gg and bb receive only the RGB parts, so they are unchanged by the new alpha.
        rr = PenColor.R
        gg = PenColor.G
        bb = PenColor.B
        TransparencyMsg = "  Transparency = " & ColorSoftValue
        Trans = ColorSoftValue
    End Sub


    ''' <summary>
    ''' Runs on mouse move while spray-streak mode is on and the button is held. It skips the stroke
    ''' when AutoClick is on and the cursor has not left the press point.
    ''' </summary>
    Private Sub MM_SprayStreak()
        Dim DX As Single
        Dim DY As Single
        Dim RA As Integer
        Dim SetX As Integer
        Dim SetY As Integer

        If MySprayStreak = True Then
            On Error Resume Next
            If AutoClick = True And Xdown = xx And Ydown = yy Then
                ' No Action
            Else
                If MMdown = True Then
                    On Error Resume Next
                    System.Windows.Forms.Cursor.Current = Cursors.UpArrow
                    ShowCursor()
                    ' Records the current pen state into the LSP* and LD* fields, which
                    ' mnuPaintingSprayStreak_Click later restores when the tool is chosen again.
                    LSPI = CurrentWidthIndex
                    LSPW = PenWidth
                    LSPCC = PenColor
                    LSPPC = PrevColor
                    LSPT = ColorSoftValue
                    LDI = CurrentWidthIndex
                    LDW = PenWidth
                    LDCC = PenColor
                    LDPC = PrevColor
                    LDT = ColorSoftValue
                    ' With ColorFade on, the fade colours and transparency are recorded instead of
                    ' the live ones.
                    If ColorFade = True Then
                        LSPT = ColorFadeTrans
                        LDT = ColorFadeTrans
                        LSPCC = ColorFadeColor
                        LSPPC = ColorFadePrevious

                        LDCC = ColorFadeColor
                        LDPC = ColorFadePrevious

                    End If
                    ' Spraying into a copy of the canvas image lets SetPixel write pixels directly
                    ' before the result is drawn back in one DrawImage call.
                    Dim tempSBitmap As New Bitmap(picDrawOn.Image)
                    ' Forty passes with three SetPixel calls each give 120 dots. Each dot lies up
                    ' to PenWidth right of and above the cursor, because Rnd returns values in
                    ' [0,1). For PenWidth 10, a dot lands within about 10 pixels of (xx, yy),
                    ' toward the upper right.
                    For I = 1 To 40
                        DX = RND()
                        DY = RND()
                        xmod = DX * PenWidth
                        ymod = DY * PenWidth
                        ' A dot whose coordinates fall outside the bitmap raises an error, which
                        ' On Error Resume Next skips, so that dot is simply lost.
                        tempSBitmap.SetPixel(xx + xmod, yy - ymod, PenColor)

                        DX = RND()
                        DY = RND()
                        xmod = DX * PenWidth
                        ymod = DY * PenWidth
                        tempSBitmap.SetPixel(xx + xmod, yy - ymod, PenColor)

                        DX = RND()
                        DY = RND()
                        xmod = DX * PenWidth
                        ymod = DY * PenWidth
                        tempSBitmap.SetPixel(xx + xmod, yy - ymod, PenColor)

                        DX = RND()
                        DY = RND()
                        xmod = DX * PenWidth
                        ymod = DY * PenWidth
                    Next
                    ' SetPixel stores PenColor including its alpha. Drawing the copy through G
                    ' then blends those pixels with alpha.
                    G.DrawImage(tempSBitmap, 0, 0, tempSBitmap.Width, tempSBitmap.Height)
                    tempSBitmap.Dispose()

                    P.Width = 3
                    P.Color = Color.BlueViolet
                    ' The short BlueViolet mark uses the xmod and ymod left over from the last
                    ' random pass.
                    G.DrawLine(P, xx - xmod, yy - ymod + 1, xx - xmod + 1, yy - ymod + 1)
                    If MySprayStreak = True Then
                    End If

                    picDrawOn.Refresh()

                Else
                    'No Action
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Selecting the tool restores the pen width, colours, transparency and width index last
    ''' recorded by MM_SprayStreak.
    ''' </summary>
    Private Sub mnuPaintingSprayStreak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaintingSprayStreak.Click
        TurnOff()

        MySprayStreak = True
        mnuPaintingSprayStreak.Checked = True
        mnuPaintSprayFunctions.DefaultItem = True
        mnuPaintingSprayStreak.DefaultItem = True
        WidthMsg = "  Width = " & LSPW
        PenWidth = LSPW
        PenColor = LSPCC
        PrevColor = LSPPC
        ColorSoftValue = LSPT
        CurrentWidthIndex = LSPI
        TransparencyMsg = "  Transparency = " & LSPT
        LastMenu = 3
        LastFunction = 33
    End Sub

    ''' <summary>
    ''' Prompts until a width from 1 to 600 is entered; a blank entry on Cancel leaves the pen
    ''' unchanged.
    ''' </summary>
    Private Sub mnuCenterWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCenterWidth.Click
        On Error Resume Next
        Dim X, Y As System.Drawing.Point
        Dim Msg As String
        Dim Title As String
        Dim X2 As String
        Dim DefaultMy As String
        ValidWidthValue = False
        Do
            X = New System.Drawing.Point((XResOriginal / 2 + 135), (YResOriginal / 2 + 5))
            System.Windows.Forms.Cursor.Position = X
            Call ShowCursor()
            Msg = "Enter a Number Between  1 and 600                   " & ControlChars.Cr _
                    & ControlChars.Cr & "                                " & ControlChars.Cr _
                    & ControlChars.Cr & "                                   " & ControlChars.Cr _
                    & ControlChars.Cr & "[                                                                           ]" & ControlChars.Cr _
                    & ControlChars.Cr & " "
            Title = "   Enter Desired Width Value"
            DefaultMy = " "
            X2 = InputBox(Msg, Title, DefaultMy, -1, -1)
            If Len(X2) = 0 Then
                Exit Sub
            End If
            InputWidth = Val(X2)
            If InputWidth > 0 And InputWidth < 601 Then
                ValidWidthValue = True
            Else
                ValidWidthValue = False
                Call ShowCursor()
                MsgBox("Input Number is Not Valid" & ControlChars.Cr _
                             & ControlChars.Cr & "Width Must Be Between 1 and 600" & ControlChars.Cr _
                             & ControlChars.Cr & "     1.  You Typed a Value of: " & X2 _
                             & ControlChars.Cr & ControlChars.Cr & "     2.  Please ReEnter a Pen Width Value", MsgBoxStyle.OKOnly _
                             , "     INPUT DATA ERROR")
            End If
        Loop Until ValidWidthValue = True

        ' CurrentWidthIndex ends at 43, because the 0 written just before it is overwritten.
        PenWidth = InputWidth
        CurrentWidthIndex = 0
        WidthMsg = "  Width = " & PenWidth
        TPW2 = PenWidth
        CurrentWidthIndex = 43
        ' WidthValChange is raised only for the 3D, crop-circle, shadow and cartoon-cloud modes.
        If Draw3D Or MyCropCircles Or ShadowDraw Or CartoonClouds = True Then
            WidthValChange = True
        End If
    End Sub

    ''' <summary>
    ''' Builds a width from number-pad digits typed one key at a time; Enter applies it. For
    ''' example, NumPad1, NumPad2 then Enter sets PenWidth to 12. Digits outside 1..600 are
    ''' discarded.
    ''' </summary>
    Private Sub Form1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        If e.KeyCode = Keys.NumPad0 Then
            MyStringWidth = MyStringWidth & "0"
        ElseIf e.KeyCode = Keys.NumPad1 Then
            MyStringWidth = MyStringWidth & "1"
        ElseIf e.KeyCode = Keys.NumPad2 Then
            MyStringWidth = MyStringWidth & "2"
        ElseIf e.KeyCode = Keys.NumPad3 Then
            MyStringWidth = MyStringWidth & "3"
        ElseIf e.KeyCode = Keys.NumPad4 Then
            MyStringWidth = MyStringWidth & "4"
        ElseIf e.KeyCode = Keys.NumPad5 Then
            MyStringWidth = MyStringWidth & "5"
        ElseIf e.KeyCode = Keys.NumPad6 Then
            MyStringWidth = MyStringWidth & "6"
        ElseIf e.KeyCode = Keys.NumPad7 Then
            MyStringWidth = MyStringWidth & "7"
        ElseIf e.KeyCode = Keys.NumPad8 Then
            MyStringWidth = MyStringWidth & "8"
        ElseIf e.KeyCode = Keys.NumPad9 Then
            MyStringWidth = MyStringWidth & "9"
        Else
            ' The A key stops Timer1 and resets InputGamma to 1, then falls to the final Else
            ' below, which also clears the typed digits.
            If e.KeyCode = Keys.A Then
                Timer1.Stop()
                InputGamma = 1
            End If


            If e.KeyCode = Keys.Enter And Len(MyNumericWidth) < 1 Then
                MyStringWidth = ""
            ElseIf e.KeyCode = Keys.Enter Then
                MyNumericWidth = Val(MyStringWidth)
                If MyNumericWidth > 0 And MyNumericWidth < 601 Then
                    PenWidth = MyNumericWidth
                    WidthMsg = "  Width = " & PenWidth
                    MyStringWidth = ""
                Else
                    MyStringWidth = ""
                End If
            Else
                ' Any other key discards the digits collected so far.
                MyStringWidth = ""
            End If
        End If

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Reuses the full path-copy setup and then adjusts it. MyPathMaskCopy must be set after that
    ''' call, because mnuEditPathCopy_Click resets it to False.
    ''' </summary>
    Private Sub mnuEditMaskCopyFreeForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditMaskCopyFreeForm.Click
        Call mnuEditPathCopy_Click(sender, e)
        mnuEditPathCopy.Checked = False
        mnuEditSelCopy.DefaultItem = False
        mnuEditMaskCopyEllipse.Checked = False
        mnuEditMaskCopyFreeForm.Checked = True
        mnuEditMasking.DefaultItem = True
        MyPathMaskCopy = True

    End Sub

    ''' <summary>
    ''' Resets all mask flags and enters freeform path-copy mode with a thin 2-pixel pen and small
    ''' points for tracing the outline.
    ''' </summary>
    Private Sub mnuEditPathCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditPathCopy.Click
        On Error Resume Next

        TurnOff()
        MyPathMaskCopy = False
        MyMaskCopy = False
        MyMaskCopyScreen = False
        Masking = False

        MyPathCopy = True
        MyPath = True
        mnuEditSelCopy.DefaultItem = True
        mnuEditPathCopy.Checked = True
        CurrentWidthIndex = 1
        PenWidth = 2
        SmallPoints = True
        LargePoints = False
        UseXpath2 = False


    End Sub
    ''' <summary>
    ''' Runs on mouse up in path-copy mode. It relies on MD_PathCopy having stored the canvas in
    ''' picCurrent at mouse down, and on MyTracePath plus the LeftX/TopY/RightX/BottomY bounds
    ''' having been built while tracing.
    ''' </summary>
    Sub MU_PathCopy(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If MyPathCopy = True Then
            On Error Resume Next
            Dim tmpBmpCopy2 As Bitmap
            Dim tmpBitmapPath As Bitmap
            Dim tmpBitmapCurrent As Bitmap

            tmpBitmapCurrent = CType(picCurrent.Image.Clone, Bitmap)
            Dim CurrentG As Graphics = Graphics.FromImage(tmpBitmapCurrent)
            ' The new bitmap is cleared to fully transparent black. With the clip set to
            ' MyTracePath, drawing picCurrent copies only the pixels inside the traced outline and
            ' leaves the rest transparent.
            tmpBmpCopy2 = New Bitmap(tmpBitmapCurrent.Width, tmpBitmapCurrent.Height)
            Dim PathG As Graphics = Graphics.FromImage(tmpBmpCopy2)
            PathG.Clear(Color.FromArgb(0, 0, 0, 0))
            PathG.SetClip(MyTracePath)
            PathG.DrawImage(picCurrent.Image, 0, 0)
            holdCurrentBitMap.Image = tmpBmpCopy2
            holdCurrentBitMap.Refresh()
            MU_PathOneColor()
            MyTracePath.Reset()
            ' CropTracedAreaToCopyHold sets CopyHold.Image, so it must run before the clipboard copy below.
            Call CropTracedAreaToCopyHold()

            Clipboard.SetDataObject(CType(CopyHold.Image.Clone, Bitmap), True)
            FromPathCopy = True   'TURN ON PASTE ABILITY
            ' After the copy, control goes straight into move mode so the cut-out can be placed.
            Call mnuEditMove_Click(sender, e)
            CurrentG.Dispose()
            PathG.Dispose()
            tmpBitmapCurrent.Dispose()
            tmpBmpCopy2.Dispose()

            ' In mask mode, every pixel exactly equal to PenColor at the current ColorSoftValue
            ' alpha becomes transparent. Only an exact ARGB match is affected.
            If MyPathMaskCopy = True Then
                Dim tmpBitmapMask As Bitmap
                tmpBitmapMask = New Bitmap(CopyHold.Image)
                tmpBitmapMask.MakeTransparent(Color.FromArgb(ColorSoftValue, PenColor))
                CopyHold.Image = tmpBitmapMask
                picHold.Image = CopyHold.Image
                TempMaskON = True
            End If

            Call SetUpForSwirl(sender, e)
            If MyAdjustableCopy = True Then
                Call mnuEditAdjustableCopy_Click(sender, e)
            End If
            If MyAdjustableCurves = True Then
                Call mnuShapesClosedCurve_Click(sender, e)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Crops holdCurrentBitMap to the traced bounding box and puts the result in picHold, CopyHold
    ''' and the clipboard. For example, LeftX 100, RightX 250, TopY 40 and BottomY 120 give a 150×80
    ''' crop at (100,40).
    ''' </summary>
    Private Sub CropTracedAreaToCopyHold()
        On Error Resume Next
        Dim cloneRectHold As Rectangle
        Dim R4Width, R4Height As Integer
        Dim format As System.Drawing.Imaging.PixelFormat

        PXdown = LeftX
        PYdown = TopY
        Pwidth = RightX - LeftX
        Pheight = BottomY - TopY
        Dim RG As Graphics = holdCurrentBitMap.CreateGraphics
        ' The outline is drawn on the control surface, not into its Image, so the Refresh removes
        ' it and it never reaches the cropped copy.
        RG.DrawRectangle(P, LeftX, TopY, Pwidth, Pheight)
        RG.Dispose()
        holdCurrentBitMap.Refresh()
        Dim MyImage As New Bitmap(holdCurrentBitMap.Image)
        R4Width = Pwidth
        R4Height = Pheight

        ' The P* drag values are zeroed once their width and height have been kept in R4Width and
        ' R4Height.
        PXdown = 0
        PYdown = 0
        Pwidth = 0
        Pheight = 0

        cloneRectHold = New Rectangle(LeftX, TopY, R4Width, R4Height)
        format = MyImage.PixelFormat
        ' If the rectangle is empty or extends past the image, Clone fails. On Error Resume Next
        ' then skips the assignment, and cloneBitmap keeps its previous bitmap.
        cloneBitmap = MyImage.Clone(cloneRectHold, format)
        MyImage.Dispose()
        picHold.Width = R4Width
        picHold.Height = R4Height
        picHold.Image = cloneBitmap
        picHold.Refresh()
        CopyHold.Width = R4Width
        CopyHold.Height = R4Height
        CopyHold.Image = cloneBitmap
        CopyHold.Refresh()
        ' Passing True keeps the clipboard data available after the application exits.
        Clipboard.SetDataObject(CType(CopyHold.Image.Clone, Bitmap), True)
        Fcopy = True

    End Sub
    ''' <summary>
    ''' On mouse down in path, heart or star copy mode, stores two independent clones of the canvas.
    ''' MU_PathCopy later reads picCurrent from these. No snapshot is taken while colour picking is
    ''' armed.
    ''' </summary>
    Private Sub MD_PathCopy()
        On Error Resume Next

        If MyPathCopy = True Or MyHeartCopy = True Or MyStarCopy = True Then
            If MyGetColor = True Then
            Else
                picCurrent.Image = CType(picDrawOn.Image.Clone, Bitmap)
                picCurrent.Refresh()
                picBackground.Image = CType(picDrawOn.Image.Clone, Bitmap)
                picBackground.Refresh()

                FromFileRead = False
                mnuEditSavePath.Checked = False

            End If
        End If
    End Sub

    ''' <summary>
    ''' MyMeasure survives the following CloseMovers call, because CloseMovers does not reset it.
    ''' </summary>
    Private Sub mnuCMeasure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCMeasure.Click
        MyMeasure = True
        Call CloseMovers()
    End Sub

    ''' <summary>
    ''' MyMeasureSetWidth makes MU_Measure apply the measured length as the pen width.
    ''' </summary>
    Private Sub mnuCmeasureSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCmeasureSet.Click
        MyMeasure = True
        MyMeasureSetWidth = True
        Call CloseMovers()
    End Sub
    ''' <summary>
    ''' While dragging, draws the line from the press point to the cursor and shows its length on
    ''' Button3.
    ''' </summary>
    Private Sub MM_Measure()
        If MyMeasure = True And MMdown = True Then
            On Error Resume Next
            System.Windows.Forms.Cursor.Current = Cursors.Cross
            FirstTime = False
            ' PathColor steps 0→1→2→3 and then wraps to 0, so successive moves draw the line in
            ' black, red, then white.
            PathColor = PathColor + 1
            If PathColor = 1 Then
                P.Color = Color.Black
            End If
            If PathColor = 2 Then
                P.Color = Color.Red
            End If
            If PathColor = 3 Then
                P.Color = Color.White
            End If
            If PathColor > 2 Then
                PathColor = 0
            End If
            P.Width = 3
            Dim MG As Graphics = picDrawOn.CreateGraphics
            MG.DrawLine(P, xx, yy, Xdown, Ydown)  'Draw Current Line
            MG.Dispose()
            ' Refresh repaints the control from its image and wipes the line just drawn, so the
            ' line is drawn again afterwards to stay visible.
            picDrawOn.Refresh()

            MG = picDrawOn.CreateGraphics
            MG.DrawLine(P, xx, yy, Xdown, Ydown)  'Draw Current Line
            MG.Dispose()
            ' The Euclidean distance between the points; for example, a 3-pixel horizontal and
            ' 4-pixel vertical offset gives C = 5.
            a = Math.Abs(xx - Xdown)
            b = Math.Abs(yy - Ydown)
            If b = 0 Then
                C = a
            Else
                C = Math.Sqrt((a * a + b * b))
            End If

            ' The label sits 50 pixels right of and below the cursor, flipping to the left when xx
            ' is 700 or more and upward when yy is 500 or more.
            If xx < 700 Then
                xmod = 50
            Else
                xmod = -50

            End If
            If yy < 500 Then
                ymod = 50
            Else
                ymod = -50
            End If

            Button3.Visible = True
            Button3.Text = C
            Button3.Location = New System.Drawing.Point(xx + xmod, yy + ymod)

        End If
    End Sub
    ''' <summary>
    ''' On mouse up, recomputes the final length, hides the label and records the end points of the
    ''' measured line.
    ''' </summary>
    Private Sub MU_Measure()
        If MyMeasure = True Then
            On Error Resume Next

            a = Math.Abs(xx - Xdown)
            b = Math.Abs(yy - Ydown)
            If b = 0 Then
                C = a
            Else
                C = Math.Sqrt((a * a + b * b))
            End If

            Button3.Visible = False
            Button3.Text = C

            ' The length is read back from the button text. In set-width mode, a value above 0 and
            ' below 601 becomes PenWidth and ends measuring; for example, a 6-by-8 drag sets a
            ' width of 10.
            MyNumericWidth = Button3.Text
            If MyMeasureSetWidth = True Then
                If MyNumericWidth > 0 And MyNumericWidth < 601 Then
                    PenWidth = MyNumericWidth
                    WidthMsg = "  Width = " & PenWidth
                    CurrentWidthIndex = 43
                    MyMeasure = False

                End If
            End If
            P.Color = Color.BlueViolet
            P.Width = 1
            ' This line is drawn only on the control surface and disappears at the next repaint.
            picDrawOn.CreateGraphics.DrawLine(P, xx, yy, Xdown, Ydown)
            LastXmeasure = xx
            LastYmeasure = yy
            LastXdownMeasure = Xdown
            LastYdownMeasure = Ydown
        End If
    End Sub


    ''' <summary>
    ''' Same setup as mnuEditPathCopy_Click, but it sets FreeCopyCut, uses a 3-pixel pen, and leaves
    ''' MyPathMaskCopy as it was.
    ''' </summary>
    Private Sub mnuEditPathCopyCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditPathCopyCut.Click
        On Error Resume Next

        TurnOff()
        MyMaskCopy = False
        MyMaskCopyScreen = False
        Masking = False

        MyPathCopy = True
        MyPath = True
        FreeCopyCut = True
        mnuEditPathCopyCut.Checked = True
        CurrentWidthIndex = 2
        PenWidth = 3

    End Sub

    ''' <summary>
    ''' The three race handlers differ only in RaceSpeed (1, 3 or 5) and in which menu item they
    ''' check.
    ''' </summary>
    Private Sub mnuPlayingBugsRaceSlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlayingBugsRaceSlow.Click

        labLeader.Visible = False
        RaceSpeed = 1
        Call mnuKidsBugsVisible_Click(sender, e)
        Call mnuPlayingBugsRaces_Click(sender, e)
        mnuPlayingBugsRaceSlow.Checked = True
        mnuPlayingBugsRaceSlow.DefaultItem = True
        mnuPlayingBugsRaces.DefaultItem = True

    End Sub
    Private Sub mnuPlayingBugsRaceNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlayingBugsRaceNormal.Click
        labLeader.Visible = False
        RaceSpeed = 3
        Call mnuKidsBugsVisible_Click(sender, e)
        Call mnuPlayingBugsRaces_Click(sender, e)
        mnuPlayingBugsRaceNormal.Checked = True
        mnuPlayingBugsRaceNormal.DefaultItem = True
        mnuPlayingBugsRaces.DefaultItem = True
    End Sub
    Private Sub mnuPlayingBugsRaceFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlayingBugsRaceFast.Click
        labLeader.Visible = False
        RaceSpeed = 5
        Call mnuKidsBugsVisible_Click(sender, e)
        Call mnuPlayingBugsRaces_Click(sender, e)
        mnuPlayingBugsRaceFast.Checked = True
        mnuPlayingBugsRaceFast.DefaultItem = True
        mnuPlayingBugsRaces.DefaultItem = True
    End Sub

    ''' <summary>
    ''' After a race finishes, clicking the leader label restarts it at the same speed. Any
    ''' RaceSpeed other than 1, 3 or 5 does nothing.
    ''' </summary>
    Private Sub labLeader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labLeader.Click
        If TheRacesFinished = True And RaceSpeed = 1 Then
            TheRacesFinished = False
            Call mnuPlayingBugsRaceSlow_Click(sender, e)
        ElseIf TheRacesFinished = True And RaceSpeed = 3 Then
            TheRacesFinished = False
            Call mnuPlayingBugsRaceNormal_Click(sender, e)
        ElseIf TheRacesFinished = True And RaceSpeed = 5 Then
            TheRacesFinished = False
            Call mnuPlayingBugsRaceFast_Click(sender, e)
        Else
        End If
    End Sub
End Class
