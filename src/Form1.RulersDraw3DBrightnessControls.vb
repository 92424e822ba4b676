' Handles menu and timer events for a drawing form. It opens the ruler windows, chooses the 3D
' ellipse, line, fill, smoothing and control-panel options, and applies gamma-based brightness to
' a captured image. Most tool handlers follow one pattern: call TurnOff, copy a tool's saved
' width, colour and transparency into the current pen fields, set LastMenu, LastFunction and the
' mode flags, then start drawing through mnuNewDraw_Click. For brightness, the menu handlers
' either get one value from EnterGammaValue or pick a preview mode, and then call MU_Brightness,
' which draws picHold's image onto G with a gamma of InputGamma/10. In preview mode Timer1 then
' redraws the image with InputGamma stepping from 1 to 99 and shows each value on Button3.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.IO.File
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Drawing.Imaging
Imports System.Data
Imports System.Drawing.Drawing2D
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub mnuCDotPoints_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCDotPoints.Click
        ' When all four remembered measurement coordinates are zero there is nothing to mark, so
        ' the handler leaves.
        If LastXmeasure = 0 And LastYmeasure = 0 And LastXdownMeasure = 0 And LastYdownMeasure = 0 Then Exit Sub
        P.Width = 3
        P.Color = BlueViolet
        ' Each line runs one pixel diagonally up and left from its point, so with the 3-pixel pen
        ' it leaves a small dot at the last measurement point and at its mouse-down point.
        G.DrawLine(P, LastXmeasure, LastYmeasure, LastXmeasure - 1, LastYmeasure - 1)
        G.DrawLine(P, LastXdownMeasure, LastYdownMeasure, LastXdownMeasure - 1, LastYdownMeasure - 1)
        picDrawOn.Refresh()
    End Sub

    Private Sub mnuCrulerHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuCrulerHeading.DrawItem
        ' The heading is owner-drawn: the whole item is filled light yellow and the caption is
        ' written in red. The item's size comes from the paired MeasureItem handler, which
        ' measures this same string and font.
        Dim Stng As String = "*** MEASUREMENT FUNCTIONS ***"
        Dim drawFont As New Font(Stng, 8, FontStyle.Bold)
        Dim RectangleBounds As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, RectangleBounds)
        e.Graphics.DrawString(Stng, drawFont, Brushes.Red, RectangleBounds)
        drawFont.Dispose()
    End Sub

    Private Sub mnuCrulerHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuCrulerHeading.MeasureItem
        Dim drawFont As New Font("*** MEASUREMENT FUNCTIONS ***", 8, FontStyle.Bold)
        ' MeasureString returns a SizeF, and assigning it to the Integer ItemHeight and ItemWidth
        ' rounds it. controlsSize is a form field that each MeasureItem handler in this class
        ' overwrites.
        controlsSize = e.Graphics.MeasureString("*** MEASUREMENT FUNCTIONS ***", drawFont)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub

    Private Sub mnuCruler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCruler.Click
        ' If the intro display is still on, it is switched off and the picture returns to normal
        ' view before the ruler window opens.
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
        End If

        CallTwenty = True
        If frmRuler Is Nothing Then
            Dim Form As Form20 = New Form20()
        End If
        frmRuler.Activate()
        SeeForm20 = True
        frmRuler.Visible = True
        setMenuWhite(sender, e)
        menuRedraw()
    End Sub

    ''' <summary>
    ''' Follows the same sequence as mnuCruler_Click, but for the vertical ruler window Form23 with
    ''' its CallTwentyThree and SeeForm23 flags.
    ''' </summary>
    Private Sub mnuCrulerV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCrulerV.Click
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
        End If

        CallTwentyThree = True
        If frmRulerV Is Nothing Then
            Dim Form As Form23 = New Form23()
        End If
        frmRulerV.Activate()
        SeeForm23 = True
        frmRulerV.Visible = True
        setMenuWhite(sender, e)
        menuRedraw()
    End Sub

    Private Sub mnuDrawEllipse3D_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawEllipse3D.Click

        ' Before the tool is chosen, leaving the intro restores the normal view and clears the
        ' picture.
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)   'Set to Normal View
            mnuEditClear_Click(sender, e) 'Erases Surrounding lines first
        End If
        picDrawOn.Refresh()
        ' TurnOff is called before any mode flag below is set, so whatever it changes, the
        ' assignments that follow are the ones left in effect.
        TurnOff()
        ' The LD3 fields hold the saved pen settings for the 3D tools: colour, previous colour,
        ' transparency, width and width index. Copying them into the current pen fields reloads
        ' that tool's settings, and the two messages show the width and transparency.
        PenColor = LD3CC
        PrevColor = LD3PC
        ColorSoftValue = LD3T
        PenWidth = LD3W
        ' PrevPenWithValue takes the new width only in this handler; the vertical ellipse handler
        ' does not set it.
        PrevPenWithValue = PenWidth
        CurrentWidthIndex = LD3I
        WidthMsg = "  Width = " & LD3W
        TransparencyMsg = "  Transparency = " & LD3T
        picDrawOn.Refresh()
        mnuDrawBlending.DefaultItem = True
        mnuDrawEllipse3D.Checked = True
        Draw3D = True
        mnuDraw3D.DefaultItem = True
        mnuDrawEllipse3D.DefaultItem = True
        ' This pair identifies the active tool: LastMenu 2 with LastFunction 23 for this ellipse
        ' and 22 for the vertical one. The line variants use LastMenu 4 with LastFunction 22 to
        ' 25.
        LastMenu = 2
        LastFunction = 23
        ' Exactly one of ThreeDellipse, ThreeDellipseV and ThreeDcircle is left True, which
        ' selects the ellipse orientation.
        ThreeDellipse = True
        ThreeDellipseV = False
        ThreeDcircle = False
        From3D = True
        ' mnuNewDraw_Click is called last, so it runs after every flag and pen value above is in
        ' place.
        mnuNewDraw_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Mirrors mnuDrawEllipse3D_Click but selects the vertical ellipse (ThreeDellipseV,
    ''' LastFunction 22).
    ''' </summary>
    Private Sub mnuDrawEllipseV3D_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawEllipseV3D.Click

        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)   'Set to Normal View
            mnuEditClear_Click(sender, e) 'Erases Surrounding lines first
        End If
        picDrawOn.Refresh()
        TurnOff()
        PenColor = LD3CC
        PrevColor = LD3PC
        ColorSoftValue = LD3T
        PenWidth = LD3W
        CurrentWidthIndex = LD3I
        WidthMsg = "  Width = " & LD3W
        TransparencyMsg = "  Transparency = " & LD3T
        picDrawOn.Refresh()
        mnuDrawBlending.DefaultItem = True
        mnuDrawEllipseV3D.Checked = True
        Draw3D = True
        mnuDraw3D.DefaultItem = True
        mnuDrawEllipseV3D.DefaultItem = True
        LastMenu = 2
        LastFunction = 22
        ThreeDellipseV = True
        ThreeDellipse = False
        ThreeDcircle = False
        From3D = True
        mnuNewDraw_Click(sender, e)
    End Sub

    Private Sub mnuDraw3Dheading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuDraw3Dheading.DrawItem
        Dim Stng As String = "***NOTE: Size with PenWidth***"
        Dim drawFont As New Font(Stng, 8, FontStyle.Bold)
        Dim RectangleBounds As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, RectangleBounds)
        e.Graphics.DrawString(Stng, drawFont, Brushes.Red, RectangleBounds)
    End Sub

    Private Sub mnuDraw3Dheading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuDraw3Dheading.MeasureItem
        Dim drawFont As New Font("***NOTE: Size with PenWidth***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***NOTE: Size with PenWidth***", drawFont)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub
    ''' <summary>
    ''' Unchecks all four 3D gradient-type items, so each type handler can then check only its own
    ''' item, which makes them behave as a radio group.
    ''' </summary>
    Private Sub TurnOffTypes()
        mnuDraw3DV.Checked = False
        mnuDraw3DH.Checked = False
        mnuDraw3DF.Checked = False
        mnuDraw3DB.Checked = False
    End Sub
    Private Sub mnuDraw3DV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDraw3DV.Click
        ' MyLGMtype is set to a four-letter code that depends on the item clicked ("lgmv", "lgmh",
        ' "lgmf" or "lgmb"). If 3D drawing is already active, mnuNewDraw_Click restarts it so the
        ' new type takes effect at once.
        TurnOffTypes()
        mnuDraw3DV.Checked = True
        MyLGMtype = "lgmv"
        If Draw3D = True Then mnuNewDraw_Click(sender, e)

        'Reposition mouse at top of pull down
        Dim MyPoint As New Point(270, 35)
        ' Cursor.Position uses screen coordinates, so the pointer goes to the fixed screen point
        ' (270, 35) wherever the form is.
        Cursor.Position = MyPoint
    End Sub

    Private Sub mnuDraw3DH_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDraw3DH.Click
        TurnOffTypes()
        mnuDraw3DH.Checked = True
        MyLGMtype = "lgmh"
        If Draw3D = True Then mnuNewDraw_Click(sender, e)

        'Reposition mouse at top of pull down
        Dim MyPoint As New Point(270, 35)
        Cursor.Position = MyPoint
    End Sub

    Private Sub mnuDraw3DF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDraw3DF.Click
        TurnOffTypes()
        mnuDraw3DF.Checked = True
        MyLGMtype = "lgmf"
        If Draw3D = True Then mnuNewDraw_Click(sender, e)

        'Reposition mouse at top of pull down
        Dim MyPoint As New Point(270, 35)
        Cursor.Position = MyPoint
    End Sub

    Private Sub mnuDraw3DB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDraw3DB.Click
        TurnOffTypes()
        mnuDraw3DB.Checked = True
        MyLGMtype = "lgmb"
        If Draw3D = True Then mnuNewDraw_Click(sender, e)

        'Reposition mouse at top of pull down
        Dim MyPoint As New Point(270, 35)
        Cursor.Position = MyPoint
    End Sub

    '___________OTHER_LINE_OPTIONS__________
    Private Sub mnuShapesLineOneColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesLineOneColor.Click

        ' Each line variant calls TurnOff, sets its own style flag, and then runs
        ' mnuShapesLineStraight_Click to load the line pen settings. That helper unchecks all four
        ' variant items, so the variant re-checks its own item only after the call. F271 to F274
        ' mark which variant is active.
        TurnOff()
        OneColorLine = True
        mnuShapesLineStraight_Click(sender, e)
        mnuShapesLineOneColor.DefaultItem = True
        mnuShapesLineOneColor.Checked = True
        LastMenu = 4
        LastFunction = 22
        F271 = True
    End Sub
    ''' <summary>
    ''' Has no Handles clause and runs only when a line variant calls it. It loads the saved LL pen
    ''' settings and sets F13Line with both curve flags cleared, which selects straight lines.
    ''' </summary>
    Private Sub mnuShapesLineStraight_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyLine = True

        PenWidth = LLW

        mnuShapesLineStraight.DefaultItem = True

        F13Line = True
        F13Curve1 = False
        F13Curve3 = False
        PenColor = LLCC
        PrevColor = LLPC
        ColorSoftValue = LLT
        CurrentWidthIndex = LLI
        WidthMsg = "  Width = " & LLW
        TransparencyMsg = "  Transparency = " & LLT
        mnuShapesLineStraight.DefaultItem = True
        mnuShapesLineSoftEdges.DefaultItem = False
        mnuShapesLineSoftEdges.Checked = False
        mnuShapesLineTwoColor.DefaultItem = False
        mnuShapesLineTwoColor.Checked = False
        mnuShapesLineOneColor.DefaultItem = False
        mnuShapesLineOneColor.Checked = False
        mnuShapesLineSurround.DefaultItem = False
        mnuShapesLineSurround.Checked = False
    End Sub
    ''' <summary>
    ''' Follows the same pattern as the one-colour line, with SurroundLine, LastFunction 25 and
    ''' F274.
    ''' </summary>
    Private Sub mnuShapesLineSurround_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesLineSurround.Click

        TurnOff()
        SurroundLine = True
        mnuShapesLineStraight_Click(sender, e)
        mnuShapesLineSurround.DefaultItem = True
        mnuShapesLineSurround.Checked = True
        LastMenu = 4
        LastFunction = 25
        F274 = True
    End Sub

    ''' <summary>
    ''' Follows the same pattern, with SoftLine, LastFunction 24 and F273.
    ''' </summary>
    Private Sub mnuShapesLineSoftEdges_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesLineSoftEdges.Click

        TurnOff()
        SoftLine = True
        mnuShapesLineStraight_Click(sender, e)
        mnuShapesLineSoftEdges.DefaultItem = True
        mnuShapesLineSoftEdges.Checked = True
        LastMenu = 4
        LastFunction = 24
        F273 = True
    End Sub

    ''' <summary>
    ''' Follows the same pattern, with TwoColorLine, LastFunction 23 and F272.
    ''' </summary>
    Private Sub mnuShapesLineTwoColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesLineTwoColor.Click
        TurnOff()
        TwoColorLine = True
        mnuShapesLineStraight_Click(sender, e)
        mnuShapesLineTwoColor.DefaultItem = True
        mnuShapesLineTwoColor.Checked = True
        LastMenu = 4
        LastFunction = 23
        F272 = True
    End Sub

    Private Sub mnuFillFill_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFillFill.Click
        TurnOff()
        ' MyFill and FirstFill turn on the fill tool with a cross cursor. The two screen-fill
        ' items are unchecked so that only this fill option shows as checked.
        MyFill = True
        FirstFill = True
        Cursor.Current = Cursors.Cross
        ShowCursor()
        mnuFillFill.DefaultItem = True
        mnuFillFill.Checked = True
        mnuScreenFill.Checked = False
        mnuScreenFill.DefaultItem = False
        mnuScreenFillPath.Checked = False
        mnuScreenFillPath.DefaultItem = False
        menuRedraw()
    End Sub

    Private Sub mnuEditPreviewSlow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditPreviewSlow.Click
        If BlankStartScreen Then
        End If
        'Now see if there is already an image active.
        If UserWillMove = True Then
            CheckForBitMap()
            If BitMaped = False Then Exit Sub
        End If
        If UserWillMove = False Then
            mnuEditScreenClipBoard_Click(sender, e)
        End If

        mnuEditPreviewFast.Checked = False
        mnuEditPreviewSlow.Checked = True
        mnuEditBrighten.Checked = False

        ' MU_Brightness and Timer1_Tick do nothing unless MyBrightness is True.
        MyBrightness = True
        If UserWillMove Then MyMoveNow = True
        WidthMsg = "  Brightness Value = " & InputGamma
        ' The preview always starts at 1, the brightest value (gamma 0.1), and Timer1 counts up
        ' from there.
        InputGamma = 1
        'Possible Active already PASTES at start.  need clipboard to work and  to skip screencopy 
        FastPreview = False
        ' With SlowPreview set, MU_Brightness starts Timer1 at a 250 ms interval.
        SlowPreview = True
        mnuEditPreviewFast.Checked = False
        mnuEditPreviewSlow.Checked = True

        mnuEditBright.DefaultItem = True
        mnuEditReview.DefaultItem = True
        mnuEditPreviewSlow.DefaultItem = True

        ' Only with corner placement is the image drawn and the timer started here.
        If UserWillMove = False Then
            MU_Brightness()
        End If
        MU_UnDoSave()
    End Sub

    Private Sub mnuEditBrighten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditBrighten.Click

        'Now see if there is already an image active.
        If UserWillMove = False Then
            mnuEditScreenClipBoard_Click(sender, e)
            BitMaped = True
        End If

        mnuEditPreviewFast.Checked = False
        mnuEditPreviewSlow.Checked = False
        mnuEditBrighten.Checked = True

        ' Clearing both preview flags makes EnterGammaValue prompt for a value, and makes
        ' MU_Brightness draw once without starting Timer1.
        FastPreview = False
        SlowPreview = False
        CheckForBitMap()
        If BitMaped = False Then Exit Sub
        EnterGammaValue()
        ' ValidWidthValue stays False when the user cancels or leaves the input box empty, so
        ' nothing is changed.
        If ValidWidthValue = False Then Exit Sub

        MU_UnDoSave()
        TurnOff()
        MyBrightness = True
        If UserWillMove Then MyMoveNow = True

        WidthMsg = "  Brightness Value = " & InputGamma
        mnuEditBrighten.Checked = True
        mnuEditBrighten.DefaultItem = True
        If UserWillMove = False Then
            MU_Brightness()
        End If
        MU_UnDoSave()
        If UserWillMove = False Then
            MU_Brightness()
        End If
        If UserWillMove = False Then mnuEditMoveOFF_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Same as the slow preview, except that the undo save and TurnOff come first, there is no
    ''' bitmap check for hand placement, and the timer interval is 125 ms.
    ''' </summary>
    Private Sub mnuEditPreviewFast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditPreviewFast.Click
        mnuEditPreviewFast.Checked = True
        mnuEditPreviewSlow.Checked = False
        mnuEditBrighten.Checked = False

        MU_UnDoSave()
        TurnOff()
        MyBrightness = True
        If UserWillMove Then MyMoveNow = True
        WidthMsg = "  Brightness Value = " & InputGamma
        If UserWillMove = False Then
            mnuEditScreenClipBoard_Click(sender, e)
            BitMaped = True
        End If

        ' Reset to 1 after the message has been built, so that the preview sweep starts at the
        ' brightest value.
        InputGamma = 1
        'Possible Active already PASTES at start.  need clipboard to work and  to skip screencopy 
        FastPreview = True
        SlowPreview = False
        mnuEditPreviewFast.Checked = True
        mnuEditPreviewSlow.Checked = False

        mnuEditBright.DefaultItem = True
        mnuEditReview.DefaultItem = True
        mnuEditPreviewFast.DefaultItem = True

        If UserWillMove = False Then
            MU_Brightness()
        End If

    End Sub

    '--------------IMAGE ACTUAL BRIGHTNESS TICKER------------------------

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Clicking the value button stops the sweep, leaving the image drawn at the value last
        ' shown, and hides the button.
        Timer1.Stop()

        TurnOff()
        Button3.Visible = False
        If UserWillMove = False Then mnuEditMoveOFF_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Hovering over or entering the button pauses the sweep, and leaving it resumes the sweep, so
    ''' the user can reach the button and click it on the value they want.
    ''' </summary>
    Private Sub Button3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.MouseHover
        Timer1.Stop()
    End Sub

    Private Sub Button3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.MouseEnter
        Timer1.Stop()
    End Sub

    Private Sub Button3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.MouseLeave
        Timer1.Start()
    End Sub

    Private Sub MU_Brightness()
        ' Returns at once unless a brightness mode is on.
        If MyBrightness = False Then Exit Sub
        ' On Error Resume Next skips any statement that raises and carries on with the next one,
        ' including the clipboard read and the drawing below.
        On Error Resume Next
        CheckForBitMap()
        If BitMaped = False Then Exit Sub

        '  The File in the Hold boxes will be used by the
        '   actual screen version of image changes.
        '   Fcopy = True will show the last version of the image.
        '	Fcopy = False will show the orginal image only.

        If Fcopy = True Then
            GetFrompicHold()
        Else
            ' With Fcopy False, picHold is reloaded from the bitmap currently on the clipboard,
            ' which is the screen copy taken by the caller.
            picHold.Image = Clipboard.GetDataObject.GetData(DataFormats.Bitmap)
        End If

        ' For hand placement the image is centred on the pointer position xx, yy, using CopyHold's
        ' size. For example, a 200x100 CopyHold with xx = 300 and yy = 250 gives a top-left corner
        ' of (200, 200). Otherwise it is drawn at the top-left corner.
        If UserWillMove Then
            xmid = xx - CopyHold.Width / 2
            ymid = yy - CopyHold.Height / 2
        Else
            xmid = 0
            ymid = 0
        End If

        Dim gamVal As Single
        Dim ia As New Imaging.ImageAttributes

        ' The gamma is the entered value divided by 10. A value of 10 gives gamma 1.0 and leaves
        ' the image unchanged, 5 gives 0.5 and brightens it, and 20 gives 2.0 and darkens it. The
        ' allowed range of 1 to 100 maps to 0.1 to 10.
        gamVal = (InputGamma) / 10
        ia.SetGamma(gamVal)

        ' The destination rectangle is the same size as the source rectangle, so the image is
        ' drawn without scaling.
        Dim rc As New Rectangle(xmid, ymid, picHold.Width, picHold.Height)
        G.DrawImage(picHold.Image, _
            rc, _
            0, 0, picHold.Width, picHold.Height, _
            GraphicsUnit.Pixel, _
            ia)

        picDrawOn.Refresh()
        ' The single-value path stops here. In the preview modes the slow interval is 250 ms and
        ' the fast one 125 ms, and a fast preview with FromFileRead set overrides that with 10 ms
        ' because its assignment comes last.
        If SlowPreview = False And FastPreview = False Then Exit Sub
        Timer1.Enabled = True
        If SlowPreview Then Timer1.Interval = 250
        If FastPreview Then Timer1.Interval = 125
        If FastPreview And FromFileRead Then Timer1.Interval = 10
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Each tick redraws picHold's image, which MU_Brightness loaded, with the current gamma over
    ''' the previous frame, shows the value on Button3 at (10, 10), and then increments it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If MyBrightness = False Then Exit Sub
        On Error Resume Next
        If UserWillMove Then
            xmid = xx - CopyHold.Width / 2
            ymid = yy - CopyHold.Height / 2
        Else
            xmid = 0
            ymid = 0
        End If

        Dim gamVal As Single
        Dim ia As New Imaging.ImageAttributes

        gamVal = (InputGamma) / 10
        ia.SetGamma(gamVal)

        Dim rc As New Rectangle(xmid, ymid, picHold.Width, picHold.Height)
        G.DrawImage(picHold.Image, _
            rc, _
            0, 0, picHold.Width, picHold.Height, _
            GraphicsUnit.Pixel, _
            ia)

        picDrawOn.Refresh()
        Button3.Visible = True
        Dim myPoint As New Point(10, 10)
        Button3.Location = myPoint
        Button3.Text = InputGamma
        Button3.Refresh()
        ' Starting from 1, ticks draw the values 1 to 99 (gamma 0.1 to 9.9). After the tick that
        ' draws 99 the value becomes 100, so the timer stops, the value goes back to 1 and the
        ' button is hidden. At 250 ms per tick a full slow sweep takes about 25 seconds.
        InputGamma += 1
        If InputGamma > 99 Then
            Timer1.Stop()
            InputGamma = 1
            Button3.Visible = False
        End If

    End Sub
    '----------------------------------BRIGHTNESS--------------------------------

    Private Sub EnterGammaValue()

        ' In a preview mode there is no prompt: the value is fixed at 1 and accepted. Otherwise
        ' the loop keeps asking until a value in range is given or the box is left empty.
        On Error Resume Next
        If SlowPreview Or FastPreview Then
            InputGamma = 1
            ValidWidthValue = True
            Exit Sub
        End If
        ValidWidthValue = False

        Do Until ValidWidthValue = True

            'IF THE FAST OR SLOW - DEFAULT VALUE IS A 1

            Dim myPoint As New Point(XResOriginal / 2 + 135, YResOriginal / 2 + 5)
            ' Places the pointer at an offset from the centre of the original screen resolution
            ' before the input box opens.
            Cursor.Position = myPoint

            ShowCursor()
            Dim prompt As String
            Dim DefAnswer As String
            Dim MyTitle As String
            Dim MyValue As String

            prompt = "Enter a Number Between  1 and 100 or accept '1'" & vbCrLf & _
                vbCrLf & _
                "Low Numbers    Make Image Brighter                                " & vbCrLf & _
                vbCrLf & _
                "Higher Numbers Make Image Darker                                  " & vbCrLf & _
                vbCrLf & _
                "[                              THEN                                      ]" & vbCrLf & _
                vbCrLf & _
                "CLICK SCREEN TO PREVIEW                           IF PLACING IMAGE, MOVE WITH MOUSE!"

            MyTitle = "   Enter Desired Brightness Value"   ' Set title.

            ' On the brighten path the preview items have already been unchecked, so the default
            ' offered is 10, which gives gamma 1.0 and leaves the image unchanged.
            If mnuEditPreviewFast.Checked = True Or mnuEditPreviewSlow.Checked = True Then
                DefAnswer = "1"
            Else
                DefAnswer = "10"   ' Set default value.
            End If
            ' Display message, title, and default value.
            MyValue = InputBox(prompt, MyTitle, DefAnswer, -1, -1)

            ' An empty reply, whether from Cancel or a cleared box, leaves ValidWidthValue False
            ' and ends the prompt.
            If Len(MyValue) = 0 Then Exit Sub
            ' Val reads only the leading number, so "25abc" gives 25, while text with no leading
            ' digits gives 0 and is rejected.
            InputGamma = Val(MyValue)
            ' The bounds accept any value from just under 1 up to just under 101. For example,
            ' 100.5 passes and 0.5 fails.
            If InputGamma > 0.999 And InputGamma < 101 Then
                ValidWidthValue = True
            Else
                ValidWidthValue = False
                ShowCursor()
                MsgBox("Input Number is Not Valid" & vbCrLf & vbCrLf & _
                "Width Must Be Between 1 and 100" & vbCrLf & vbCrLf & _
                "     1.  You Typed a Value of: " & MyValue & vbCrLf & vbCrLf & _
                "     2.  Please ReEnter a Width Value", 0, "     INPUT DATA ERROR")
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Owner-drawn heading over the image placement items, painted the same way as the other
    ''' headings.
    ''' </summary>
    Private Sub mnuEdit2BrightHeading_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEdit2BrightHeading.DrawItem
        Dim Stng As String = "***  Image Placement Options ***"
        Dim drawFont As New Font(Stng, 8, FontStyle.Bold)
        Dim RectangleBounds As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(Brushes.LightYellow, RectangleBounds)
        e.Graphics.DrawString(Stng, drawFont, Brushes.Red, RectangleBounds)
    End Sub
    Private Sub mnuEdit2BrightHeading_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEdit2BrightHeading.MeasureItem
        Dim drawFont As New Font("***  Image Placement Options ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***  Image Placement Options ***", drawFont)
        e.ItemHeight = controlsSize.Height
        e.ItemWidth = controlsSize.Width
    End Sub
    Private Sub mnuEdit2PlaaceLeftCorner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdit2PlaaceLeftCorner.Click
        ' The corner and hand-placement items act as a radio pair, and together they set
        ' UserWillMove, which the brightness code reads for both capture and positioning.
        UserWillMove = False
        mnuEdit2PlaaceLeftCorner.Checked = True
        mnuEdit2UserWillMove.Checked = False
    End Sub
    Private Sub mnuEdit2UserWillMove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdit2UserWillMove.Click
        UserWillMove = True
        mnuEdit2UserWillMove.Checked = True
        mnuEdit2PlaaceLeftCorner.Checked = False
    End Sub
    Private Sub mnuOptionsSmoothingON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsSmoothingON.Click

        ' The three smoothing fields and the two menu checks are always set together, so ON and
        ' OFF never disagree.
        LineSmoothing = True
        SmoothingON = True
        SmoothingOFF = False
        mnuOptionsSmoothingON.Checked = True
        mnuOptionsSmoothingOFF.Checked = False
    End Sub
    Private Sub mnuOptionsSmoothingOFF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsSmoothingOFF.Click

        LineSmoothing = False
        SmoothingOFF = True
        SmoothingON = False
        mnuOptionsSmoothingOFF.Checked = True
        mnuOptionsSmoothingON.Checked = False
    End Sub

    Private Sub mnuOptionsColorWheelvertical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsColorWheelvertical.Click
        ' These five handlers each check one control-layout item and set exactly one of the five
        ' layout flags. They only record the choice; mnuControlsSwitch_Click is what opens a
        ' window.
        mnuOptionsColorWheelvertical.Checked = True
        mnuOptionsStandardControls.Checked = False
        mnuOptionsColorWheel.Checked = False
        mnuOptionsKidsControls.Checked = False
        mnuOptionsPortraitControls.Checked = False
        KidsControls = False
        PortraitControls = False
        ColorWheelControlsVertical = True
        StdControls = False
        ColorWheelControls = False
    End Sub

    Private Sub mnuOptionsColorWheel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsColorWheel.Click
        mnuOptionsColorWheelvertical.Checked = False
        mnuOptionsStandardControls.Checked = False
        mnuOptionsColorWheel.Checked = True
        StdControls = False
        ColorWheelControls = True
        ColorWheelControlsVertical = False
        mnuOptionsColorWheel.Checked = True
        mnuOptionsStandardControls.Checked = False
        mnuOptionsKidsControls.Checked = False
        mnuOptionsPortraitControls.Checked = False
        KidsControls = False
        PortraitControls = False
    End Sub

    Private Sub mnuOptionsStandardControls_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsStandardControls.Click
        mnuOptionsColorWheelvertical.Checked = False
        mnuOptionsStandardControls.Checked = True
        mnuOptionsColorWheel.Checked = False
        mnuOptionsKidsControls.Checked = False
        mnuOptionsPortraitControls.Checked = False
        StdControls = True
        ColorWheelControls = False
        ColorWheelControlsVertical = False
        KidsControls = False
        PortraitControls = False
    End Sub
    Private Sub mnuOptionsKidsControls_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsKidsControls.Click
        mnuOptionsColorWheelvertical.Checked = False
        mnuOptionsColorWheel.Checked = False
        mnuOptionsStandardControls.Checked = False
        mnuOptionsKidsControls.Checked = True
        mnuOptionsPortraitControls.Checked = False
        StdControls = False
        ColorWheelControls = False
        ColorWheelControlsVertical = False
        KidsControls = True
        PortraitControls = False
    End Sub
    Private Sub mnuOptionsPortraitControls_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsPortraitControls.Click
        mnuOptionsColorWheelvertical.Checked = False
        mnuOptionsColorWheel.Checked = False
        mnuOptionsStandardControls.Checked = False
        mnuOptionsKidsControls.Checked = False
        mnuOptionsPortraitControls.Checked = True
        StdControls = False
        ColorWheelControls = False
        ColorWheelControlsVertical = False
        KidsControls = False
        PortraitControls = True
    End Sub
    Private Sub StandardControls(ByVal sender As Object, ByVal e As System.EventArgs)
        ' With On Error Resume Next, any statement here that raises is skipped, for example a Hide
        ' call on a wheel form reference that is Nothing.
        On Error Resume Next
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)   'Set to Normal View
        End If

        CallFive = True
        If frm5Controls Is Nothing Then
            Dim Form As Form5 = New Form5()
        End If
        frm5Controls.Activate()
        frm5Controls.Visible = True
        ' Form5 is marked as the visible control window, the other window flags are cleared, and
        ' both colour-wheel forms are hidden.
        SeeForm5 = True
        SeeForm6 = False
        SeeForm7 = False
        SeeForm25 = False
        SeeForm31 = False
        frmWheel.Hide()
        frmWheelVertical.Hide()
        setMenuWhite(sender, e)
        menuRedraw()
    End Sub
    Private Sub mnuControlsSwitch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuControlsSwitch.Click
        ' Opens the window for the checked layout option. Only the standard layout and the two
        ' colour-wheel layouts have a branch here.
        If mnuOptionsStandardControls.Checked Then
            StandardControls(sender, e)
        End If
        If mnuOptionsColorWheel.Checked Then
            mnuCgetColorWheel_Click(sender, e)
        End If
        If mnuOptionsColorWheelvertical.Checked Then
            mnuCgetColorWheelVertical_Click(sender, e)
        End If

        'Reposition mouse at center
        Dim MyPoint As New Point(10, 50)
        Cursor.Position = MyPoint
        ' The pointer ends at half the form's width and height, taken as screen coordinates. For
        ' example, a 1024x768 form gives the point (512, 384).
        MyPoint = New Point(Width / 2, Height / 2)
        Cursor.Position = MyPoint
    End Sub

End Class
