' Handles the paint-effect menu choices (oil brush, water, smudge), the mouse steps that draw the
' water and smudge strokes, the switches to the saturation and black-and-white views, and the
' crop-circle settings and redraws. Each menu handler calls TurnOff, then sets one mode flag
' (MyBlendWater, MySmudge, MyOilBlobs), which the mouse routines check before they draw. The pen
' state (PenColor, PrevColor, PenWidth, ColorSoftValue) is shared form state: the menu handlers
' load it, the mouse routines change it, and it is then saved into per-tool fields so the next
' menu click restores it. Strokes are painted through the form-level graphics G and made visible
' by picDrawOn.Refresh.
Imports System.Drawing.Drawing2D

Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	'LOCAL VARIABLES - MENU CROPCIRCLES
    'Draw ROTATING CropCircles and 3D variables
    'Add more Color New
    Private Sub DrawImageResizeNew(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Any failure, such as CopyHold having no image, is skipped and the following lines still
        ' run.
        On Error Resume Next

        ' With Xscale at 1, rec takes CopyHold's size before the resize below, so the copied image
        ' is drawn at the old size into a control that has grown.
        Dim Xscale As Long = 1
        Dim bm As New Bitmap(CopyHold.Image)
        Dim gra As Graphics = Graphics.FromImage(bm)
        gra.Dispose()
        gra = GetGRaphicsObject(CopyHold)
        Dim rec As New Rectangle(0, 0, CopyHold.Width * Xscale, CopyHold.Height * Xscale)
        ' The new size is 10% larger than the image, not the control. A 200x100 image gives a
        ' 220x110 control on each call.
        CopyHold.Width = Int(bm.Width * 1.1)
        CopyHold.Height = Int(bm.Height * 1.1)
        gra.DrawImage(bm, rec)
        gra.Dispose()
        bm.Dispose()
        CopyHold.Refresh()

    End Sub
    ''' <summary>
    ''' Each of these picDrawOn and form events does the same two steps: it resets the menu state,
    ''' then redraws the menu.
    ''' </summary>
    Private Sub picDrawOn_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles picDrawOn.ControlAdded
        setMenuWhiteTrue()
        menuRedraw()
    End Sub
    Private Sub picDrawOn_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles picDrawOn.ControlRemoved
        setMenuWhiteTrue()
        menuRedraw()
    End Sub
    Private Sub picDrawOn_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles picDrawOn.DragEnter
        setMenuWhiteTrue()
        menuRedraw()
    End Sub
    Private Sub picDrawOn_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDrawOn.DragLeave
        setMenuWhiteTrue()
        menuRedraw()
    End Sub
    Private Sub picDrawOn_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles picDrawOn.DragDrop
        setMenuWhiteTrue()
        menuRedraw()
    End Sub
    Private Sub Form1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        setMenuWhiteTrue()
        menuRedraw()
    End Sub
    Private Sub mnuPaintOilBrush_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaintOilBrush.Click
		' TurnOff clears any other active tool before the oil brush is set.
		TurnOff()
        MyOilBlobs = True
        Pxx = xx
        ' BlobColor takes the pen color from before the switch, because PenColor is only replaced
        ' with LOBCC further down.
        BlobColor = PenColor
        ColorSoftValue = 30
        CurrentWidthIndex = LOBI
        WidthMsg = "  Width = " & LOBW
        TransparencyMsg = "  Transparency = " & LOBT
        mnuPaintSomeEffects.DefaultItem = True

        mnuPaintOilBrush.Checked = True
        mnuPaintOilBrush.DefaultItem = True
        CurrentWidthIndex = LOBI
        PenWidth = LOBW
        ' Pen settings come from the LOB fields, so the oil brush starts with the values it last
        ' saved.
        PenColor = LOBCC
        PrevColor = LOBPC
        LastMenu = 3
        LastFunction = 37
    End Sub
    ''' <summary>
    ''' Runs on mouse move and draws only while MyBlendWater is set and the button is down (MMdown).
    ''' </summary>
    Private Sub MM_Water()
        If MyBlendWater Then
            On Error Resume Next
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.UpArrow
            ShowCursor()
            If MMdown Then

                ' Transparency rises by one step only every 11th move: FadeWait goes from 10 to 0
                ' while those moves are skipped, then the next move adds 1. From the start value
                ' of 4, it takes 26 steps (about 286 moves) to reach the cap of 30.
                If ColorSoftValue < 30 Then
                    If FadeWait <= 0 Then
                        FadeWait = 10
                    Else
                        FadeWait -= 1
                        GoTo SkipVal

                    End If
                    ColorSoftValue += 1
                    TransparencyMsg = "  Transparency = " & ColorSoftValue
                    Trans = ColorSoftValue
                    BlendSoftStartValue = Trans
                    picDrawOn.Refresh()


                Else
                    ColorSoftValue = 30
                End If
SkipVal:
                ' The pen keeps its RGB and takes ColorSoftValue as its alpha.
                PenColor = System.Drawing.Color.FromArgb(ColorSoftValue, PenColor)
                rr = PenColor.R
                gg = PenColor.G
                bb = PenColor.B
                Rbig = False
                Gbig = False
                Bbig = False
                ' Rbig and Gbig exclude each other, but Bbig can be added to either. For the pen
                ' (200,50,100): Rbig holds, and so does Bbig (100 >= 50). Rbig makes gg 200 and bb
                ' 140. Bbig makes gg 350, clamped to 250, and rr 240. PrevColor becomes
                ' (240,250,140).
                If rr > gg Then
                    Rbig = True
                Else
                    Gbig = True
                End If
                If bb > rr Or bb >= gg Then
                    Bbig = True
                End If
                If Rbig Then
                    gg += 150
                    ' A channel that goes over 254 is set to 250, not 255.
                    If gg > 254 Then
                        gg = 250
                    End If

                    bb += 40
                    If bb > 254 Then
                        bb = 250
                    End If
                End If
                If Gbig Then
                    rr += 150
                    If rr > 254 Then
                        rr = 250
                    End If

                    bb += 40
                    If bb > 254 Then
                        bb = 250
                    End If
                End If
                If Bbig Then
                    gg += 150
                    If gg > 254 Then
                        gg = 250
                    End If

                    rr += 40
                    If rr > 254 Then
                        rr = 250
                    End If

                End If
                PrevColor = System.Drawing.Color.FromArgb(ColorSoftValue, rr, gg, bb)

                ' The water settings are stored in the LWCM fields so that mnuPaintWater_Click
                ' restores them next time.
                LWCMT = ColorSoftValue
                LWCMCC = PenColor
                LWCMPC = PrevColor
                LWCMI = CurrentWidthIndex
                LWCMW = PenWidth

                Dim m As Integer
                ' PaintLowVolume cuts each move to one pair of blobs instead of 16.
                If PaintLowVolume Then

                    m = 1
                Else
                    m = 16
                End If
                ' The four blob sizes are picked once per move, each from 0 up to PenWidth. Only
                ' the offsets xmod and ymod change on each pass, so the blobs of one move share
                ' their sizes but spread out in position.
                Dim xmodb = (Rnd() * PenWidth)
                Dim ymoda = (Rnd() * PenWidth)
                Dim xmodc = (Rnd() * PenWidth)
                Dim ymodd = (Rnd() * PenWidth)

                Dim DirectionColorL, DirectionColorR As Color
                Dim MyBrush1, MyBrush2, MyBrush4 As System.Drawing.SolidBrush
                Dim MyBrushSize As Object
                For I = 1 To m Step 1

                    ' flip is form state, so the colors keep alternating left and right across
                    ' moves as well as across passes.
                    If flip = True Then
                        DirectionColorL = PenColor
                        DirectionColorR = PrevColor
                        flip = False
                    Else
                        DirectionColorL = PrevColor
                        DirectionColorR = PenColor
                        flip = True


                    End If

                    xmod = Rnd() * PenWidth
                    ymod = Rnd() * PenWidth

                    MyBrush1 = New System.Drawing.SolidBrush(DirectionColorL)
                    MyBrush2 = New System.Drawing.SolidBrush(DirectionColorR)
                    ' The left blob is offset left and the right blob right of the cursor, and
                    ' both sit 3 pixels higher.
                    G.FillEllipse(MyBrush1, xx - xmod, yy - ymod - 3, xmodb, ymoda)
                    G.FillEllipse(MyBrush2, xx + xmod, yy - ymod - 3, xmodc, ymodd)

                    ' After the first pass, PrevColor has alpha 1, so on later passes the blob
                    ' drawn in that color is almost invisible.
                    PrevColor = System.Drawing.Color.FromArgb(1, PrevColor)

                    MyBrush4 = New System.Drawing.SolidBrush(PrevColor)
                    MyBrushSize = PenWidth / 2

                    MyBrush4.Dispose()
                    MyBrush1.Dispose()
                    MyBrush2.Dispose()
                Next I


                ' The picture is refreshed once per move, after all passes.
                picDrawOn.Refresh()
            End If 'MMDOWN
        End If 'End MyBlendWater


    End Sub
    Private Sub mnuPaintWater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaintWater.Click
        TurnOff()

        MyBlendWater = True
        CurrentWidthIndex = LWCMI
        PenWidth = LWCMW
        ' ColorSoftValue and LWCMT are set to 4 further down, so water strokes start at alpha 4
        ' and MM_Water raises it toward 30.
        ColorSoftValue = 1
        LWCMT = 1
        PenColor = LWCMCC
        PrevColor = LWCMPC
        TransparencyMsg = "  Transparency = " & LWCMT
        WidthMsg = "  Width = " & LWCMW
        mnuPaintSomeEffects.DefaultItem = True
        mnuPaintWater.DefaultItem = True
        mnuPaintWater.Checked = True
        PaintThickness = 4
        SprayLoops = 10
        LastMenu = 3
        LastFunction = 38
        ColorSoftValue = 4
        LWCMT = 4
        picDrawOn.Refresh()
    End Sub
    Private Sub mnuPicViewChangeSaturation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicViewChangeSaturation.Click

        setMenuWhiteTrue()


        ' Both picture holders are given the current picDrawOn image before the saturation form
        ' works on it. The black-and-white form and its controls are hidden.
        CallTwentyNine = True

        If frmSaturation Is Nothing Then
            Dim frmSaturation As New Form29
        End If
        frmSaturation.Activate()
        frmSaturation.Visible = True
        ' Only one of the SeeForm flags for forms 22, 29 and 30 is left True.
        SeeForm29 = True
        SeeForm22 = False
        SeeForm30 = False
        frmBWcontrols.Hide()
        frmBW.Visible = False
        CopyHold.Image = picDrawOn.Image
        CopyHold.Refresh()
        picHold.Image = picDrawOn.Image
        picHold.Refresh()
        mnuPicViewChangeSaturation.Checked = True
        mnuPicViewChangeSaturation.DefaultItem = True
        FromStart29 = True
    End Sub
    Private Sub mnuPicViewBlackWhite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicViewBlackWhite.Click
        ' An active 3D mode is first ended through the soft-edges handler, and then TurnOff runs.
        If Draw3D Then

            mnuDrawOnSoftEdges_Click(sender, e)
        End If
		'RESET 3D FUNCTION
		TurnOff()
		setMenuWhiteTrue()
        MyMoveTransparent = False
        From3D = False
		CallThirty = True
		If frmBW Is Nothing Then
            Dim frmBW As New Form30
        End If
		frmBW.Activate()

        frmBW.Visible = True
        SeeForm30 = True
        SeeForm22 = False
        SeeForm29 = False
        frmBWcontrols.Hide()
        frmSaturation.Visible = False
        CopyHold.Image = picDrawOn.Image
        CopyHold.Refresh()
        picHold.Image = picDrawOn.Image
        picHold.Refresh()
        ' TransHold also gets the image here, which the saturation switch does not do.
        TransHold.Image = CopyHold.Image
        TransHold.Refresh()
        FromStart30 = True
        mnuPicViewBlackWhite.Checked = True
        mnuPicViewBlackWhite.DefaultItem = True
    End Sub
    ''' <summary>
    ''' On mouse down, the pixel under the cursor is read from a copy of the picture. At alpha 20,
    ''' it becomes both PenColor and PrevColor, so the smudge starts with the color already there.
    ''' </summary>
    Private Sub MD_Smudge()
        If MySmudge = True Then

            On Error Resume Next

            Dim bm As Bitmap = New Bitmap(picDrawOn.Image)
            Dim col As Color = bm.GetPixel(xx, yy)
            bm.Dispose()
            PenColor = System.Drawing.Color.FromArgb(20, col)
            PrevColor = PenColor
        End If
    End Sub
    Private Sub MM_Smudge()
        If MySmudge = True Then
            Dim bm As Bitmap
            On Error Resume Next
            ' With AutoClick set and the pointer still at the press point, nothing is drawn.
            If AutoClick = True And Xdown = xx And Ydown = yy Then

            Else
                ' The first move after a click only clears FirstClick and draws nothing.
                If FirstClick Then
                    FirstClick = False


                Else

                    'TEST FOR HORIZONTAL VS VERTICAL LINES
                    'A quick hack job
                    If Math.Abs(xx - Pxx) < Math.Abs(yy - Pyy) Then
                        ' The drawing direction changes only after more than five moves in a row
                        ' (the sixth) that are mostly vertical or mostly horizontal. On the first
                        ' move (FirstPB), the direction is chosen at once.
                        VertCtr += 1
                        HorCtr = 0
                        If VertCtr > 5 Then
                            VertCtr = 0
                            VerticalLines = True
                            HorizontalLines = False
                        End If
                        'Hack
                        If FirstPB Then
                            VertCtr = 0
                            FirstPB = False
                            VerticalLines = True
                            HorizontalLines = False
                        End If
                    Else
                        HorCtr += 1
                        VertCtr = 0
                        If HorCtr > 5 Then
                            HorCtr = 0
                            HorizontalLines = True
                            VerticalLines = False
                        End If
                        'Hack
                        If FirstPB Then
                            HorCtr = 0
                            FirstPB = False
                            HorizontalLines = True
                            VerticalLines = False
                        End If
                    End If
                    ' These flags start False. Horizontal and moving right samples to the right.
                    ' Horizontal and moving left sets no flag, so the top point is sampled.
                    ' Vertical and moving down samples below. Vertical and moving up keeps
                    ' LeftPush. With neither direction set, the top is sampled.
                    Dim RightPush As Boolean
                    Dim LeftPush As Boolean
                    Dim UpPush As Boolean
                    Dim DownPush As Boolean

                    If HorizontalLines Then
                        If xx > Pxx Then

                            RightPush = True
                            LeftPush = False
                            UpPush = False
                            DownPush = False
                        Else

                        End If
                    Else
                        RightPush = False
                        LeftPush = True
                        UpPush = False
                        DownPush = False

                    End If
                    'HORIZONTAL LINES======================
                    If VerticalLines Then
                        If yy > Pyy Then
                            RightPush = False
                            LeftPush = False
                            UpPush = False
                            DownPush = True

                        Else
                        End If

                    ElseIf Not HorizontalLines Then
                        RightPush = False
                        LeftPush = False
                        UpPush = True
                        DownPush = False
                    End If
                    'VERTICAL LINES======================
                    Dim YTop As Integer = (yy - (PenWidth / 2) - 5)
                    If YTop < 0 Or YTop > 550 Then
                        Exit Sub
                    End If
                    Dim YBot As Integer = (yy + (PenWidth / 2) + 5)
                    If YBot > 550 Or YBot < 0 Then
                        Exit Sub
                    End If
                    Dim XRight As Integer = (xx + (PenWidth / 2) + 5)
                    If XRight > 795 Or XRight < 5 Then
                        Exit Sub
                    End If
                    Dim XLeft As Integer = (xx - (PenWidth / 2) - 5)
                    If XLeft < 5 Or XLeft > 795 Then Exit Sub


                    ' The color is sampled on the push side at alpha 40, and the old pen color
                    ' becomes PrevColor. This pulls nearby paint into the stroke.
                    bm = New Bitmap(picDrawOn.Image)

                    'here we get the color: 
                    If RightPush Then
                        PrevColor = PenColor
                        Dim coll As Color = bm.GetPixel(XRight, yy)
                        PenColor = System.Drawing.Color.FromArgb(40, coll)
                    ElseIf LeftPush Then
                        PrevColor = PenColor
                        Dim col As Color = bm.GetPixel(XLeft, yy)
                        PenColor = System.Drawing.Color.FromArgb(40, col)
                    ElseIf DownPush Then
                        PrevColor = PenColor
                        Dim col As Color = bm.GetPixel(xx, YBot)
                        PenColor = System.Drawing.Color.FromArgb(40, col)
                    Else
                        PrevColor = PenColor
                        Dim coll As Color = bm.GetPixel(xx, YTop)
                        PenColor = System.Drawing.Color.FromArgb(40, coll)
                    End If

                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand

                    ShowCursor()

                    hatchit = HatchStyle.DashedHorizontal


                    ' A dashed hatch in the new and previous colors fills a circle one pen width
                    ' across, centered on the cursor.
                    Dim myHatchBrush As New HatchBrush(hatchit, PenColor, PrevColor)

                    xmod = (PenWidth / 2)
                    ymod = (PenWidth / 2)
                    G.FillEllipse(myHatchBrush, xx - xmod, yy - ymod, PenWidth, PenWidth)
                    myHatchBrush.Dispose()
                    picDrawOn.Refresh()
                End If
            End If
            bm.Dispose()
        End If

    End Sub
    Private Sub mnuPaintSmudge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaintSmudge.Click
        ' Leaving the intro first runs the normal-view handler, before TurnOff resets the tools.
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)

        End If
        TurnOff()
        ' Smudge always starts at width 40, whatever width was used before. LastFunction 38 is the
        ' same value the water tool uses.
        CurrentWidthIndex = 15
        PenWidth = 40
        WidthMsg = "  Width =" & PenWidth
        MySmudge = True
        ColorSoftValue = 15
        mnuPaintSomeEffects.DefaultItem = True
        mnuPaintSmudge.Checked = True
        mnuPaintSmudge.DefaultItem = True
        LastMenu = 3
        LastFunction = 38
    End Sub

    Private Sub CropCirclesChangeOnTheRun(ByVal sender As Object, ByVal e As System.EventArgs)
        'ALL CROP CIRCLES
        If (TransValChange Or ColorValChange Or WidthValChange) And (MyCropCircles Or ShadowDraw Or SmoothCircleIII Or CartoonClouds) Then
            ' Every active style stores the current pen settings in its own LD fields before any
            ' handler is called. All of them therefore get the same values, even if a handler
            ' later changes the pen.
            If SmoothCircle Then
                LDSCC = PenColor
                LDSPC = PrevColor
                LDST = ColorSoftValue
                LDSW = PenWidth
            End If
            If SmoothCircleII Then
                LDS2CC = PenColor
                LDS2PC = PrevColor
                LDS2T = ColorSoftValue
                LDS2W = PenWidth
            End If
            If SmoothCircleIII Then
                LDS3CC = PenColor
                LDS3PC = PrevColor
                LDS3T = ColorSoftValue
                LDS3W = PenWidth
            End If
            If ShadowDraw Then
                LDSHW = PenWidth
                LDSHCC = PenColor
                LDSHPC = PrevColor
                LDSHT = ColorSoftValue

            End If
            If OutlinedCircle Then
                LDCCC = PenColor
                LDCPC = PrevColor
                LDCT = ColorSoftValue
                LDCW = PenWidth
            End If
            If CartoonClouds Then
                LDC2CC = PenColor
                LDC2PC = PrevColor
                LDC2T = ColorSoftValue
                LDC2W = PenWidth
            End If
            If SwirlCircle Then
                LDRCC = PenColor
                LDRPC = PrevColor
                LDRT = ColorSoftValue
                LDRW = PenWidth
            End If
            If SmoothCircle Then
                mnuDrawSmoothLines_Click(sender, e)
            End If
            If SmoothCircleII Then
                mnuDrawSmoothLinesII_Click(sender, e)
            End If
            If SmoothCircleIII Then
                mnuDrawSmoothLinesIII_Click(sender, e)
            End If
            If ShadowDraw Then
                mnuDrawShadow_Click(sender, e)
            End If
            If OutlinedCircle Then
                mnuDrawOutlines_Click(sender, e)
            End If
            If CartoonClouds Then
                mnuThingsCartoonClouds_Click(sender, e)
            End If

            If SwirlCircle Then
                mnuDrawTwirlLines_Click(sender, e)
            End If
            ' Clearing the change flags means the handlers rerun once per change, not on every
            ' call.
            ColorValChange = False
            TransValChange = False
            WidthValChange = False
        End If
    End Sub
    Private Sub MM_RotateCropCircles(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next
        If MyCropCircles Then

            ' The rotation point is the center of the CopyHold area, measured from the press
            ' point. For a 100x60 CopyHold pressed at (10,20), it is (60,50).
            xmod = CopyHold.Width / 2
            ymod = CopyHold.Height / 2
            rotatePoint = New PointF(Xdown + xmod, Ydown + ymod)
            ' The image is drawn on the control's surface, not into picDrawOn.Image. Refresh
            ' repaints the control and removes the first copy, and the second drawing stays
            ' visible until the next repaint.
            Dim gr As Graphics = picDrawOn.CreateGraphics
            gr.DrawImage(CopyHold.Image, Xdown, Ydown)
            gr.Dispose()
            picDrawOn.Refresh()
            gr = picDrawOn.CreateGraphics
            gr.DrawImage(CopyHold.Image, Xdown, Ydown)
            gr.Dispose()
        End If

    End Sub
    Private Sub MD_CartoonClouds(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next
        ' The press point becomes the center for the crop circles or clouds, and k is set back to
        ' 1.
        If MyCropCircles = True Or CartoonClouds = True Then
            CenterX = Xdown
            CenterY = Ydown
            k = 1
        End If

    End Sub
End Class
