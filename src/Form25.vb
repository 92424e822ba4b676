''' <summary>
''' Lets the user pick a pen color, an alpha value and a pen width, and writes them into shared
''' values such as PenColor, PrevColor, ColorSoftValue and PenWidth while raising flags like
''' ColorValChange, WidthValChange and TransValChange. A press on the color wheel or the shade bar
''' records coordinates, and mouse moves keep xpos and ypos current. The Click handler then reads
''' the pixel at that last position and stores it, with ColorSoftValue as alpha, in the current or
''' previous color, as chosen by the MyGetColorCurrent25/MyGetColorPrev25 pair. DoBar and DoBar2
''' paint the shade bar through G25G, which Load must create first. WheelSizeSmall switches between
''' a large layout and a compact one that shows a second set of controls.
''' </summary>
Public Class Form25
    ''' <summary>
    ''' HoldHardColorCur and HoldHardColorPrev are snapshots of PenColor and PrevColor that several
    ''' handlers paint into the wTrans swatches; they are refreshed on first load, on the
    ''' hard-change flags, on every committed pick and inside DoBar2. P is one pen reused for every
    ''' strip of the shade bar; its color and width are overwritten before each line, so its
    ''' starting PenColor and PenWidth do not matter for drawing.
    ''' </summary>
    Dim HoldHardColorCur As Color, HoldHardColorPrev As Color, P As New Pen(PenColor, PenWidth)
    ''' <summary>
    ''' G25G draws into the bitmap that Load puts in picColorBar, so DoBar and DoBar2 need Load to
    ''' have run first. MMdown is True between a mouse press and release on the wheel or the bar,
    ''' and it gates live sampling in both MouseMove handlers. pixelColor is the last sampled color
    ''' that DoBar builds the bar from. Xdown and Ydown hold the press position.
    ''' </summary>
    Dim G25G As Graphics, MMdown As Boolean, pixelColor As Color, Xdown As Integer, Ydown As Integer
    ''' <summary>
    ''' Pixel reads use xpos and ypos, which every mouse move updates, rather than the Click
    ''' arguments. The two MyGetColor flags choose whether a pick writes PenColor or PrevColor;
    ''' every select handler sets one True and the other False, with Current as the default.
    ''' </summary>
    Dim xpos As Integer, ypos As Integer, MyGetColorCurrent25 As Boolean = True, MyGetColorPrev25 As Boolean
    ''' <summary>
    ''' FromColorBar is True only while DoBar runs from a drag on the bar, so the bar is not redrawn
    ''' under the pointer. LastXcolor keeps the x of the last bar release so a size switch can put
    ''' BarTracker back at that spot.
    ''' </summary>
    Dim FromColorBar As Boolean, LastXcolor As Integer
    ''' <summary>
    ''' These decide whether a click on a saved-color slot stores the active color in the slot or
    ''' loads the slot into the active color; lblSaveColor and lblGetColor always set them to
    ''' opposite values.
    ''' </summary>
    Dim SaveMyColor As Boolean, GetMyColor As Boolean = True
    Dim ItemNumber As Integer
    ''' <summary>
    ''' FirstLoad is True until the first Load of this instance has taken its snapshot.
    ''' selectedIndex mirrors lboxWidth's selection.
    ''' </summary>
    Dim FirstLoad As Boolean = True, b1 As Integer = 0, selectedIndex As Integer = 0
    ''' <summary>
    ''' WheelSizeSmall selects the layout, the wheel image and the hit-test rectangles. ObarDimState
    ''' records which of the two labDim states, 30 or 100, was last applied to Obar.
    ''' </summary>
    Dim WheelSizeSmall As Boolean, ObarDimState As Boolean

    ''' <summary>
    ''' Stores the press position in the same Xdown/Ydown fields the wheel and the bar use. It then
    ''' hands focus back to ColorSoft, as almost every handler here does, so mouse-wheel input keeps
    ''' reaching ColorSoft_MouseWheel.
    ''' </summary>
    Private Sub lblSave1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblSave1.MouseDown
        On Error Resume Next
        Xdown = e.X
        Ydown = e.Y
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Switches to the compact layout: a 200 by 130 window, the small wheel image, and the bar,
    ''' tracker and hide label moved to fit.
    ''' </summary>
    Private Sub lblSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSmall.Click
        On Error Resume Next
        Me.SetBounds(135, 155, 200, 130)
        WheelSizeSmall = True
        lblSmall.BackColor = Color.LightGreen
        lblLarge.BackColor = Color.MistyRose

        ' The controls with a 2 suffix, the small wTrans swatches and labDim are shown only in
        ' compact mode. lblLarge_Click, Load and Activated hide them again whenever WheelSizeSmall
        ' is False.
        LabelW.Visible = True
        LabelW.Enabled = True
        lboxWidth2.Visible = True
        lboxWidth2.Enabled = True
        LabelT.Visible = True
        LabelT.Enabled = True
        labSoftValue2.Visible = True
        labSoftValue2.Enabled = True
        butSelectCurrent2.Visible = True
        butSelectCurrent2.Enabled = True
        showCurrent2.Visible = True
        showCurrent2.Enabled = True
        showCurrent2wTrans.Visible = True
        showCurrent2wTrans.Enabled = True
        butSelectPrevious2.Visible = True
        butSelectPrevious2.Enabled = True
        showPrevious2.Visible = True
        showPrevious2.Enabled = True
        showPrevious2wTrans.Visible = True
        showPrevious2wTrans.Enabled = True
        labDim.Visible = True
        labDim.Enabled = True

        ' A size switch always resets to the bright state, so labDim's text matches Obar; setting
        ' Obar to 100 fires Obar_ValueChanged, which sets full opacity.
        ObarDimState = False
        Obar.Value = 100
        labDim.Text = "B R I G H T"
        labDim.BackColor = Color.MistyRose

        Dim i2 As Image
        ' The image path is built from WheelPath plus a fixed subfolder. If the file cannot be
        ' read, On Error Resume Next moves on with i2 still Nothing, and the wheel box is cleared.
        Dim FullPath As String = WheelPath + "/NetDrawWorkFiles/colorwheel6.jpg"
        i2 = Image.FromFile(FullPath)
        PictureBox1.Image = i2
        PictureBox1.Refresh()
        ' In compact mode the bar sits at the left edge at y 94, and the tracker returns to the x
        ' of the last bar release.
        picColorBar.Location = New Point(0, 94)
        BarTracker.Location = New Point(LastXcolor, 94)

        ' smallHide moves down into view in compact mode; lblLarge_Click puts it back at the top.
        smallHide.Location = New Point(144, 80)
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Switches to the large layout: a 560 by 288 window, the large wheel image, the duplicate
    ''' compact controls hidden, and the bar placed at (8, 224).
    ''' </summary>
    Private Sub lblLarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLarge.Click
        On Error Resume Next
        Me.SetBounds(135, 155, 560, 288)
        WheelSizeSmall = False
        lblSmall.BackColor = Color.MistyRose
        lblLarge.BackColor = Color.LightGreen

        LabelW.Visible = False
        LabelW.Enabled = False
        lboxWidth2.Visible = False
        lboxWidth2.Enabled = False
        LabelT.Visible = False
        LabelT.Enabled = False
        labSoftValue2.Visible = False
        labSoftValue2.Enabled = False
        butSelectCurrent2.Visible = False
        butSelectCurrent2.Enabled = False
        showCurrent2.Visible = False
        showCurrent2.Enabled = False
        showCurrent2wTrans.Visible = False
        showCurrent2wTrans.Enabled = False
        butSelectPrevious2.Visible = False
        butSelectPrevious2.Enabled = False
        showPrevious2.Visible = False
        showPrevious2.Enabled = False
        showPrevious2wTrans.Visible = False
        showPrevious2wTrans.Enabled = False
        labDim.Visible = False
        labDim.Enabled = False

        ObarDimState = False
        Obar.Value = 100
        labDim.Text = "B R I G H T"
        labDim.BackColor = Color.MistyRose
        Dim i2 As Image
        Dim FullPath As String = WheelPath + "/NetDrawWorkFiles/colorwheel1.jpg"
        i2 = Image.FromFile(FullPath)
        PictureBox1.Image = i2
        PictureBox1.Refresh()
        ' The bar starts 8 pixels in from the left in this layout, which is why picColorBar_Click
        ' adds 8 to the tracker's x here.
        picColorBar.Location = New Point(8, 224)
        BarTracker.Location = New Point(LastXcolor, 230)
        smallHide.Location = New Point(144, 0)
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub


    ''' <summary>
    ''' Runs once when the form instance loads. It syncs the width controls and swatches from the
    ''' shared values and takes the first color snapshot. It then creates the bar's drawing surface,
    ''' applies the layout for WheelSizeSmall, sets up tooltips and loads the large wheel.
    ''' </summary>
    Private Sub Form25_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        SeeForm10 = False
        SeeForm5 = False
        SeeForm7 = False
        SeeForm11 = False
        ' When CallSix is set, the cursor jumps once to 100 by 225 pixels inside the form's
        ' top-left corner, and the flag is cleared so later loads do not move it.
        If CallSix Then
            Cursor.Position = New Point(Me.Location.X + 100, Me.Location.Y + 225)
            CallSix = False
        End If

        ' Widths above 600 are clamped before they reach lboxWidth2, and the clamp also changes
        ' the shared PenWidth. For example, 750 becomes 600 in both places, while 40 passes
        ' through unchanged.
        lboxWidth.SelectedIndex = CurrentWidthIndex
        If PenWidth > 600 Then
            PenWidth = 600
            lboxWidth2.Value = 600
        Else
            lboxWidth2.Value = PenWidth
        End If

        ' List position 43 holds the custom width that the lboxWidth2 handlers write. When that
        ' position is selected, its item is swapped for the current PenWidth, for example 37, and
        ' reselected so the list shows the real value. If the list has fewer than 44 items,
        ' RemoveAt raises and the resume skips it.
        If CurrentWidthIndex = 43 Then
            lboxWidth.Items.RemoveAt(43)
            lboxWidth.Items.Insert(43, PenWidth)
            lboxWidth.SelectedIndex = 43
        End If
        lboxWidth2.Value = PenWidth

        selectedItem = lboxWidth.SelectedItem
        selectedIndex = lboxWidth.SelectedIndex
        CurrentWidthIndex = selectedIndex

        ' On first load, the current and previous colors and the LastMenu/LastFunction pair are
        ' recorded. Activated compares against this pair to spot a change of menu or function.
        If FirstLoad Then
            HoldHardColorCur = PenColor
            HoldHardColorPrev = PrevColor
            LastMenuHold = LastMenu
            LastFunctionHold = LastFunction
        End If


        ' HardCurColorValChange and HardPrevColorValChange are consumed here: each is reset to
        ' False and its snapshot retaken from the shared color. Activated and VisibleChanged do
        ' the same, and whichever runs first uses the flag.
        If HardCurColorValChange Then
            HardCurColorValChange = False
            HoldHardColorCur = PenColor
        End If

        If HardPrevColorValChange Then
            HardPrevColorValChange = False
            HoldHardColorPrev = PrevColor
        End If


        showCurrent.BackColor = PenColor
        showCurrent.Refresh()
        showCurrent2.BackColor = PenColor
        showCurrent2.Refresh()
        showPrevious.BackColor = PrevColor
        showPrevious.Refresh()
        showPrevious2.BackColor = PrevColor
        showPrevious.Refresh()
        ' The integer ColorSoftValue is converted to text implicitly for the labels.
        labSoftValue.Text = ColorSoftValue
        labSoftValue.Refresh()
        labSoftValue2.Text = ColorSoftValue
        labSoftValue2.Refresh()

        LabelT.Refresh()
        ' This replaces picColorBar's image with a blank bitmap the size of the bar, so the bar
        ' stays empty until DoBar or DoBar2 paints it; Activated does that right after Load.
        G25G = GetGRaphicsObject(picColorBar)
        ' Re-applies the highlight for whichever target, current or previous, is active. Load's
        ' own sender and e are passed along.
        If MyGetColorCurrent25 Then butSelectCurrent_Click(sender, e)
        If MyGetColorPrev25 Then butSelectPrevious_Click(sender, e)

        If WheelSizeSmall = False Then
            LabelW.Visible = False
            LabelW.Enabled = False
            lboxWidth2.Visible = False
            lboxWidth2.Enabled = False
            LabelT.Visible = False
            LabelT.Enabled = False
            labSoftValue2.Visible = False
            labSoftValue2.Enabled = False
            butSelectCurrent2.Visible = False
            butSelectCurrent2.Enabled = False
            showCurrent2.Visible = False
            showCurrent2.Enabled = False
            showCurrent2wTrans.Visible = False
            showCurrent2wTrans.Enabled = False
            butSelectPrevious2.Visible = False
            butSelectPrevious2.Enabled = False
            showPrevious2.Visible = False
            showPrevious2.Enabled = False
            showPrevious2wTrans.Visible = False
            showPrevious2wTrans.Enabled = False
            labDim.Visible = False
            labDim.Enabled = False
        Else
            LabelW.Visible = True
            LabelW.Enabled = True
            lboxWidth2.Visible = True
            lboxWidth2.Enabled = True
            LabelT.Visible = True
            LabelT.Enabled = True
            labSoftValue2.Visible = True
            labSoftValue2.Enabled = True
            butSelectCurrent2.Visible = True
            butSelectCurrent2.Enabled = True
            showCurrent2.Visible = True
            showCurrent2.Enabled = True
            showCurrent2wTrans.Visible = True
            showCurrent2wTrans.Enabled = True
            butSelectPrevious2.Visible = True
            butSelectPrevious2.Enabled = True
            showPrevious2.Visible = True
            showPrevious2.Enabled = True
            showPrevious2wTrans.Visible = True
            showPrevious2wTrans.Enabled = True
            labDim.Visible = True
            labDim.Enabled = True

        End If

        ' The tooltip waits 1000 ms before appearing, stays 5000 ms, waits 500 ms between tips,
        ' and shows even when the form is not active.
        toolTip25.AutoPopDelay = 5000
        toolTip25.InitialDelay = 1000
        toolTip25.ReshowDelay = 500
        toolTip25.ShowAlways = True
        toolTip25.SetToolTip(Me.PictureBox1, "Click or Drag Mouse to Select Color and Build Color Bar Below !!!")
        toolTip25.SetToolTip(Me.picColorBar, "Click on Color Bar to Select Color !!!")
        toolTip25.SetToolTip(Me.lblColorPreview, "Shows The Color That Will Be Selected !!!")
        ' Clearing FirstLoad here, after the snapshot near the top, limits that snapshot to the
        ' first Load of this instance. b1 goes back to 0, the value the current-target handlers
        ' set.
        If FirstLoad Then
            FirstLoad = False
            b1 = 0
        End If
        ' Load always installs the large wheel and the large bar position. WheelSizeSmall starts
        ' False on a new instance, which matches this layout.
        Dim i2 As Image
        Dim FullPath As String = WheelPath + "/NetDrawWorkFiles/colorwheel1.jpg"
        i2 = Image.FromFile(FullPath)
        PictureBox1.Image = i2
        PictureBox1.Refresh()
        picColorBar.Location = New Point(8, 224)
        smallHide.Location = New Point(144, 0)
        ' Obar is a percentage, so 100 gives opacity 1.0 and 30 gives 0.3.
        Me.Opacity = Obar.Value * 0.01

        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Creates a blank bitmap the size of the box, makes it the box's image, and returns a Graphics
    ''' that draws into that same bitmap, so anything drawn appears after the box refreshes. If the
    ''' box has zero width or height the bitmap cannot be built, the statements fail under On Error
    ''' Resume Next, and Nothing is returned.
    ''' </summary>
    Function GetGRaphicsObject(ByVal PBox As PictureBox) As Graphics
        On Error Resume Next
        Dim TgtMap As New Bitmap(PBox.Width, PBox.Height)
        PBox.Image = TgtMap
        Return Graphics.FromImage(TgtMap)
    End Function

    ''' <summary>
    ''' A press on the wheel stores the press point for PictureBox1_Click's compact-mode hit test
    ''' and sets MMdown so MouseMove starts live sampling.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        On Error Resume Next
        Xdown = e.X
        Ydown = e.Y
        MMdown = True
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Ends the drag and previews the pixel under the last MouseMove position, without committing
    ''' it. The commit happens in PictureBox1_Click, which WinForms raises after MouseUp.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        On Error Resume Next

        MMdown = False
        Dim ok As Boolean = False

        ' Hit rectangles are exclusive: x 6 to 252 and y 6 to 221 on the large wheel, x 6 to 104
        ' and y 6 to 94 on the small one. For example, a release at (110, 50) in compact mode is
        ' ignored.
        If WheelSizeSmall = False Then
            If (e.X > 5 And e.X < 253) And (e.Y > 5 And e.Y < 222) Then ok = True
        End If

        If WheelSizeSmall Then
            If (e.X > 5 And e.X < 105) And (e.Y > 5 And e.Y < 95) Then ok = True
        End If

        If ok Then
            ' GetPixel needs a Bitmap, so the box's Image is copied into one and disposed once the
            ' single pixel has been read.
            Dim Bmap As New Bitmap(Me.PictureBox1.Image)
            pixelColor = Bmap.GetPixel(xpos, ypos)
            Bmap.Dispose()
            lblColorPreview.Text = ""
            lblColorPreview.BackColor = pixelColor
            ' DoBar shows pixelColor in the preview and the RGB labels, and repaints the shade bar
            ' around it.
            DoBar()
            picColorBar.Refresh()
            ' Each wTrans swatch copies its main swatch's color; this four-line sync is repeated
            ' across the handlers that change colors.
            showCurrentwTrans.BackColor = showCurrent.BackColor
            showCurrentwTrans.Refresh()
            showCurrent2wTrans.BackColor = showCurrent2.BackColor
            showCurrent2wTrans.Refresh()
            showPreviouswTrans.BackColor = showPrevious.BackColor
            showPreviouswTrans.Refresh()
            showPrevious2wTrans.BackColor = showPrevious2.BackColor
            showPrevious2wTrans.Refresh()
            ColorSoft.Focus()
            ColorSoft.Select()
        End If
    End Sub

    ''' <summary>
    ''' Every move records the position, even without a button held, because the Click handlers read
    ''' the pixel at xpos and ypos. Live preview runs only while MMdown is set.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        On Error Resume Next
        xpos = e.X
        ypos = e.Y
        If MMdown Then
            On Error Resume Next
            Dim ok As Boolean = False

            If WheelSizeSmall = False Then
                If (e.X > 5 And e.X < 253) And (e.Y > 5 And e.Y < 222) Then ok = True
            End If

            If WheelSizeSmall Then
                If (e.X > 5 And e.X < 105) And (e.Y > 5 And e.Y < 95) Then ok = True
            End If

            ' Inside the rectangle, the sampled pixel drives the preview and the bar. Outside it,
            ' the preview shows the hint text on beige instead.
            If ok Then
                Dim Bmap As New Bitmap(Me.PictureBox1.Image)
                pixelColor = Bmap.GetPixel(xpos, ypos)
                Bmap.Dispose()
                DoBar()
            Else
                lblColorPreview.BackColor = Color.Beige
                lblColorPreview.Text = "   Drag Mouse On Color Wheel/Bars Or  Click To Select"
            End If
            ok = False
            showCurrentwTrans.BackColor = showCurrent.BackColor
            showCurrentwTrans.Refresh()
            showCurrent2wTrans.BackColor = showCurrent2.BackColor
            showCurrent2wTrans.Refresh()
            showPreviouswTrans.BackColor = showPrevious.BackColor
            showPreviouswTrans.Refresh()
            showPrevious2wTrans.BackColor = showPrevious2.BackColor
            showPrevious2wTrans.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the wheel always puts back the hint text, even in the middle of a drag.
    ''' </summary>
    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        On Error Resume Next
        lblColorPreview.BackColor = Color.Beige
        lblColorPreview.Text = "   Drag Mouse On Color Wheel/Bars Or  Click To Select"
    End Sub

    ''' <summary>
    ''' On closing, frmWheel is hidden and then disposed.
    ''' </summary>
    Private Sub Form25_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        On Error Resume Next
        frmWheel.Hide()
        frmWheel.Dispose()
    End Sub

    ''' <summary>
    ''' Commits a wheel click into PrevColor or PenColor, using the pixel at the last mouse-move
    ''' position and ColorSoftValue as alpha.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        On Error Resume Next
        ' The two empty branches fall through and only the Else exits. In compact mode the press
        ' point from MouseDown must lie in x 6 to 104 and y 6 to 94, while in large mode every
        ' click goes on.
        If WheelSizeSmall AndAlso (Xdown > 5 AndAlso Xdown < 105) AndAlso (Ydown > 5 AndAlso Ydown < 95) Then
        ElseIf WheelSizeSmall = False Then
        Else
            Exit Sub
        End If


        ' Previous target: FromArgb with an alpha and a base color keeps the base RGB and replaces
        ' only alpha. For example, alpha 128 and pixel (200, 40, 40) give ARGB (128, 200, 40, 40).
        ' The current and previous snapshots are then realigned to the new pair.
        If MyGetColorPrev25 Then
            Dim Bmap As New Bitmap(Me.PictureBox1.Image)
            Dim pixelColor As Color = Bmap.GetPixel(xpos, ypos)
            PrevColor = System.Drawing.Color.FromArgb(ColorSoftValue, pixelColor)
            showPrevious.BackColor = PrevColor
            showPrevious2.BackColor = PrevColor
            showPreviouswTrans.BackColor = PrevColor
            showPrevious2wTrans.BackColor = PrevColor
            HoldColor = PenColor
            HoldPrevious = PrevColor
            HoldHardColorCur = PenColor
            HoldHardColorPrev = PrevColor
            Bmap.Dispose()
            ColorValChange = True
        Else
            Dim Bmap As New Bitmap(Me.PictureBox1.Image)
            Dim pixelColor As Color = Bmap.GetPixel(xpos, ypos)

            rr = pixelColor.R
            gg = pixelColor.G
            bb = pixelColor.B
            ' Near-white snaps to pure white only at full opacity. With ColorSoftValue 255, a
            ' pixel of (252, 251, 253) becomes (255, 255, 255); with 200, the same pixel stays as
            ' read.
            If ColorSoftValue = 255 And rr > 250 And gg > 250 And bb > 250 Then
                pixelColor = Color.FromArgb(ColorSoftValue, 255, 255, 255)
                ColorValChange = True
            End If

            ' The pen color is the sampled RGB with the present alpha, and every current swatch,
            ' ToneHoldColor and the Hold values take it.
            PenColor = System.Drawing.Color.FromArgb(ColorSoftValue, pixelColor)
            showCurrent.BackColor = PenColor
            showCurrent2.BackColor = PenColor
            showCurrentwTrans.BackColor = PenColor
            showCurrent2wTrans.BackColor = PenColor
            ToneHoldColor = PenColor
            HoldColor = PenColor
            HoldPrevious = PrevColor
            HoldHardColorCur = PenColor
            HoldHardColorPrev = PrevColor
            showCurrentwTrans.BackColor = HoldHardColorCur
            showCurrentwTrans.Refresh()
            ColorValChange = True

            Bmap.Dispose()

            Dim Bmap32 As New Bitmap(Me.PictureBox1.Image)
            pixelColor = Bmap.GetPixel(xpos, ypos)
            Bmap32.Dispose()
            ' DoBar rebuilds the shade bar so that its centre matches the newly picked color.
            DoBar()
            picColorBar.Refresh()
            showCurrentwTrans.BackColor = showCurrent.BackColor
            showCurrentwTrans.Refresh()
            showCurrent2wTrans.BackColor = showCurrent2.BackColor
            showCurrent2wTrans.Refresh()
            showPreviouswTrans.BackColor = showPrevious.BackColor
            showPreviouswTrans.Refresh()
            showPrevious2wTrans.BackColor = showPrevious2.BackColor
            showPrevious2wTrans.Refresh()
            ColorSoft.Focus()
            ColorSoft.Select()
        End If
    End Sub

    ''' <summary>
    ''' Hides frmWheel, clears SeeForm25, and resets the target to Current, so the next pick after
    ''' reopening goes to the pen color.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        frmWheel.Hide()
        SeeForm25 = False
        MyGetColorCurrent25 = True
        MyGetColorPrev25 = False
    End Sub

    ''' <summary>
    ''' Makes Current the pick target and highlights the current buttons in both layouts, so
    ''' whichever layout is visible shows the same choice. Load and Activated also call it to
    ''' restore the highlight.
    ''' </summary>
    Private Sub butSelectCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectCurrent.Click
        On Error Resume Next
        MyGetColorCurrent25 = True
        MyGetColorPrev25 = False
        b1 = 0
        butSelectCurrent.BackColor = Color.LightGreen
        butSelectPrevious.BackColor = Color.MistyRose
        butSelectCurrent2.BackColor = Color.LightGreen
        butSelectPrevious2.BackColor = Color.MistyRose
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Makes Previous the pick target, the mirror of butSelectCurrent_Click. b1 is set to 1 where
    ''' the current-target handlers set 0.
    ''' </summary>
    Private Sub butSelectPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectPrevious.Click
        On Error Resume Next
        MyGetColorCurrent25 = False
        MyGetColorPrev25 = True
        b1 = 1
        butSelectPrevious.BackColor = Color.LightGreen
        butSelectCurrent.BackColor = Color.MistyRose
        butSelectPrevious2.BackColor = Color.LightGreen
        butSelectCurrent2.BackColor = Color.MistyRose
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' The compact-layout current button, with the same effect as butSelectCurrent_Click.
    ''' </summary>
    Private Sub butSelectCurrent2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSelectCurrent2.Click
        On Error Resume Next
        MyGetColorCurrent25 = True
        MyGetColorPrev25 = False
        b1 = 0
        butSelectCurrent.BackColor = Color.LightGreen
        butSelectPrevious.BackColor = Color.MistyRose
        butSelectCurrent2.BackColor = Color.LightGreen
        butSelectPrevious2.BackColor = Color.MistyRose
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub
    ''' <summary>
    ''' Clicking the compact current swatch selects the current target, just as its button does.
    ''' </summary>
    Private Sub showCurrent2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles showCurrent2.Click
        On Error Resume Next
        butSelectCurrent2_Click(sender, e)
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' The compact-layout previous button, with the same effect as butSelectPrevious_Click.
    ''' </summary>
    Private Sub butSelectPrevious2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectPrevious2.Click
        On Error Resume Next
        MyGetColorCurrent25 = False
        MyGetColorPrev25 = True
        b1 = 1
        butSelectPrevious.BackColor = Color.LightGreen
        butSelectCurrent.BackColor = Color.MistyRose
        butSelectPrevious2.BackColor = Color.LightGreen
        butSelectCurrent2.BackColor = Color.MistyRose
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Clicking the compact previous swatch selects the previous target.
    ''' </summary>
    Private Sub showPrevious2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles showPrevious2.Click
        On Error Resume Next
        butSelectPrevious2_Click(sender, e)
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' A list click sets PenWidth from the chosen item, for example "12" gives 12, and mirrors it
    ''' into lboxWidth2. With no selection the index is -1, the width stays as it was, and WidthMsg
    ''' and TPW2 are rewritten with the old width.
    ''' </summary>
    Private Sub lboxWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxWidth.Click
        On Error Resume Next
        selectedIndex = lboxWidth.SelectedIndex
        selectedItem = lboxWidth.SelectedItem
        If lboxWidth.SelectedIndex > -1 Then
            PenWidth = CInt(selectedItem)
            CurrentWidthIndex = selectedIndex
            lboxWidth2.Value = PenWidth
            WidthValChange = True
        End If
        WidthMsg = "  Width = " & CStr(PenWidth)
        TPW2 = PenWidth
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Applies the compact numeric transparency. Setting ColorSoft.Value raises
    ''' ColorSoft_ValueChanged, which writes the same number back to labSoftValue2, and the exchange
    ''' stops there because that value is unchanged.
    ''' </summary>
    Private Sub labSoftValue2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labSoftValue2.ValueChanged
        On Error Resume Next

        labSoftValue.Text = labSoftValue2.Value
        ColorSoft.Value = CInt(labSoftValue2.Value)
        ' Transparency applies to both colors at once. For example, value 100 turns PenColor (255,
        ' 0, 0, 255) into (100, 0, 0, 255) and gives PrevColor alpha 100 as well.
        PenColor = System.Drawing.Color.FromArgb(ColorSoft.Value, PenColor)
        showCurrent.BackColor = PenColor
        showCurrent2.BackColor = PenColor

        PrevColor = System.Drawing.Color.FromArgb(ColorSoft.Value, PrevColor)
        showPrevious.BackColor = PrevColor
        showPrevious2.BackColor = PrevColor

        HoldColor = PenColor
        HoldPrevious = PrevColor
        ColorSoftValue = ColorSoft.Value
        rr = PenColor.R
        gg = PenColor.G
        bb = PenColor.B
        TransparencyMsg = "  Transparency = " & CStr(ColorSoftValue)
        Trans = ColorSoftValue
        TransValChange = True
    End Sub

    ''' <summary>
    ''' The main transparency handler. The new value becomes the alpha of both PenColor and
    ''' PrevColor and is copied into ColorSoftValue, Trans and BlendSoftStartValue, and
    ''' TransValChange is set.
    ''' </summary>
    Private Sub ColorSoft_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorSoft.ValueChanged
        On Error Resume Next
        labSoftValue.Text = ColorSoft.Value
        labSoftValue2.Value = ColorSoft.Value
        PenColor = System.Drawing.Color.FromArgb(ColorSoft.Value, PenColor)
        showCurrent.BackColor = PenColor
        showCurrent2.BackColor = PenColor

        PrevColor = System.Drawing.Color.FromArgb(ColorSoft.Value, PrevColor)
        showPrevious.BackColor = PrevColor
        showPrevious2.BackColor = PrevColor

        HoldColor = PenColor
        HoldPrevious = PrevColor
        ColorSoftValue = ColorSoft.Value
        ' rr, gg and bb take the pen color's RGB, without alpha.
        rr = PenColor.R
        gg = PenColor.G
        bb = PenColor.B
        TransparencyMsg = "  Transparency = " & CStr(ColorSoftValue)
        Trans = ColorSoftValue
        BlendSoftStartValue = ColorSoftValue
        TransValChange = True
    End Sub

    ''' <summary>
    ''' Runs each time the form becomes active. It re-syncs from the shared values: the slider,
    ''' opacity, target highlight, clamped width and position-43 custom width. It consumes the
    ''' hard-change flags, repaints the swatches and rebuilds the bar from PenColor. The snapshots
    ''' are retaken only when LastMenu or LastFunction has changed.
    ''' </summary>
    Private Sub Form25_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        On Error Resume Next
        ' If ColorSoftValue differs from the slider, this fires ColorSoft_ValueChanged, which
        ' re-applies that alpha to both colors before the swatches are painted.
        ColorSoft.Value = ColorSoftValue
        Me.Opacity = Obar.Value * 0.01
        If MyGetColorCurrent25 Then butSelectCurrent_Click(sender, e)
        If MyGetColorPrev25 Then butSelectPrevious_Click(sender, e)

        If PenWidth > 600 Then
            PenWidth = 600
            lboxWidth2.Value = 600
        Else
            lboxWidth2.Value = PenWidth
        End If
        lboxWidth.SelectedIndex = CurrentWidthIndex
        If CurrentWidthIndex = 43 Then
            lboxWidth.Items.RemoveAt(43)
            lboxWidth.Items.Insert(43, PenWidth)
            lboxWidth.SelectedIndex = 43
        End If

        If HardCurColorValChange Then
            HardCurColorValChange = False
            HoldHardColorCur = PenColor
        End If

        If HardPrevColorValChange Then
            HardPrevColorValChange = False
            HoldHardColorPrev = PrevColor
        End If

        showPrevious.BackColor = PrevColor
        showPrevious.Refresh()
        showCurrent.BackColor = PenColor
        showCurrent.Refresh()
        showPrevious2.BackColor = PrevColor
        showPrevious2.Refresh()
        showCurrent2.BackColor = PenColor
        showCurrent2.Refresh()
        ' Here the wTrans swatches show the snapshots rather than the live colors, so they can
        ' differ from the main swatches until something realigns them.
        showPreviouswTrans.BackColor = HoldHardColorPrev
        showPreviouswTrans.Refresh()
        showCurrentwTrans.BackColor = HoldHardColorCur
        showCurrentwTrans.Refresh()
        showPrevious2wTrans.BackColor = HoldHardColorPrev
        showPrevious2wTrans.Refresh()
        showCurrent2wTrans.BackColor = HoldHardColorCur
        showCurrent2wTrans.Refresh()

        labSoftValue.Text = ColorSoftValue
        labSoftValue.Refresh()
        labSoftValue2.Text = ColorSoftValue
        labSoftValue.Refresh()
        LabelT.Refresh()

        If WheelSizeSmall = False Then
            LabelW.Visible = False
            LabelW.Enabled = False
            lboxWidth2.Visible = False
            lboxWidth2.Enabled = False
            LabelT.Visible = False
            LabelT.Enabled = False
            labSoftValue2.Visible = False
            labSoftValue2.Enabled = False
            butSelectCurrent2.Visible = False
            butSelectCurrent2.Enabled = False
            showCurrent2.Visible = False
            showCurrent2.Enabled = False
            showCurrent2wTrans.Visible = False
            showCurrent2wTrans.Enabled = False
            butSelectPrevious2.Visible = False
            butSelectPrevious2.Enabled = False
            showPrevious2.Visible = False
            showPrevious2.Enabled = False
            showPrevious2wTrans.Visible = False
            showPrevious2wTrans.Enabled = False
            labDim.Visible = False
            labDim.Enabled = False
        Else
            LabelW.Visible = True
            LabelW.Enabled = True
            lboxWidth2.Visible = True
            lboxWidth2.Enabled = True
            LabelT.Visible = True
            LabelT.Enabled = True
            labSoftValue2.Visible = True
            labSoftValue2.Enabled = True
            butSelectCurrent2.Visible = True
            butSelectCurrent2.Enabled = True
            showCurrent2.Visible = True
            showCurrent2.Enabled = True
            showCurrent2wTrans.Visible = True
            showCurrent2wTrans.Enabled = True
            butSelectPrevious2.Visible = True
            butSelectPrevious2.Enabled = True
            showPrevious2.Visible = True
            showPrevious2.Enabled = True
            showPrevious2wTrans.Visible = True
            showPrevious2wTrans.Enabled = True
            labDim.Visible = True
            labDim.Enabled = True

        End If

        ' The bar is rebuilt around PenColor even when the previous color is the target.
        pixelColor = PenColor
        DoBar()
        picColorBar.Refresh()

        ColorSoft.Focus()
        ColorSoft.Select()

        ' If the menu and function are the same as last recorded, the snapshots are kept and
        ' activation ends here.
        If LastMenu = LastMenuHold And LastFunction = LastFunctionHold Then
            Exit Sub
        End If

        ' After a change of menu or function, the new pair is recorded and every swatch and both
        ' snapshots take the present PenColor and PrevColor.
        LastMenuHold = LastMenu
        LastFunctionHold = LastFunction
        showPreviouswTrans.BackColor = PrevColor
        showPreviouswTrans.Refresh()
        showCurrentwTrans.BackColor = PenColor
        showCurrentwTrans.Refresh()
        showPrevious2wTrans.BackColor = PrevColor
        showPrevious2wTrans.Refresh()
        showCurrent2wTrans.BackColor = PenColor
        showCurrent2wTrans.Refresh()
        showPrevious.BackColor = PrevColor
        showPrevious.Refresh()
        showCurrent.BackColor = PenColor
        showCurrent.Refresh()
        showPrevious2.BackColor = PrevColor
        showPrevious2.Refresh()
        showCurrent2.BackColor = PenColor
        showCurrent2.Refresh()

        HoldHardColorPrev = PrevColor
        showPreviouswTrans.Refresh()
        HoldHardColorCur = PenColor
        showCurrentwTrans.Refresh()

    End Sub

    ''' <summary>
    ''' Runs on both show and hide. It restores the width selection, consumes the hard-change flags
    ''' and moves the slider to ColorSoftValue, which fires ColorSoft_ValueChanged if the value
    ''' differs.
    ''' </summary>
    Private Sub Form25_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        On Error Resume Next

        lboxWidth.SelectedIndex = CurrentWidthIndex

        If HardCurColorValChange Then
            HardCurColorValChange = False
            HoldHardColorCur = PenColor
        End If

        If HardPrevColorValChange Then
            HardPrevColorValChange = False
            HoldHardColorPrev = PrevColor
        End If

        ColorSoft.Value = ColorSoftValue
    End Sub

    ''' <summary>
    ''' Obar works in percent, so 50 gives opacity 0.5; this handler has no error trap.
    ''' </summary>
    Private Sub Obar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Obar.ValueChanged
        Me.Opacity = Obar.Value * 0.01
    End Sub

    Private Sub ColorSoft_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorSoft.Scroll
    End Sub

    ''' <summary>
    ''' Builds the shade bar around pixelColor: the base is snapped, shown in lblR/lblG/lblB, then
    ''' lightened strip by strip to the right of centre and darkened to the left. When FromColorBar
    ''' is set, only the preview, LabelT and the RGB labels change and no line is drawn. The bar's
    ''' Graphics comes from Load.
    ''' </summary>
    Private Sub DoBar()
        On Error Resume Next
        lblColorPreview.BackColor = pixelColor
        lblColorPreview.Text = ""
        If FromColorBar Then LabelT.BackColor = pixelColor
        rr = pixelColor.R
        gg = pixelColor.G
        bb = pixelColor.B
        ' Snapping rules: if all three channels are above 250 the color becomes white; after that
        ' any channel above 244 becomes 255 on its own; if all three end up below 8 the color
        ' becomes black. For example, (246, 100, 3) becomes (255, 100, 3), and (5, 6, 7) becomes
        ' (0, 0, 0).
        If rr > 250 And gg > 250 And bb > 250 Then
            rr = 255
            gg = 255
            bb = 255
        End If
        If rr > 244 Then rr = 255
        If gg > 244 Then gg = 255
        If bb > 244 Then bb = 255

        If rr < 8 And gg < 8 And bb < 8 Then
            rr = 0
            gg = 0
            bb = 0
        End If

        lblR.Text = rr
        lblG.Text = gg
        lblB.Text = bb
        ' hr, hg and hb keep the snapped base, so the darkening pass below starts from the same
        ' color as the lightening pass.
        Dim hr, hg, hb As Integer

        hr = rr
        hg = gg
        hb = bb


        ' Each strip is a vertical line from y 0 to y 24 at x = startX, drawn 2 pixels wide; the
        ' starting EndY of 25 is overwritten inside the loop.
        Dim startX As Single = 0
        Dim startY As Single = 0
        Dim EndX As Single = 0
        Dim EndY As Single = 25

        ' Right half of the bar runs x = 128 to 254 in 2-pixel strips, 64 strips in all. Each strip
        ' lightens every channel by 4 toward white, stopping at 255. A channel starting at 128 reads
        ' 132 at x = 128 and 136 at x = 130. A channel already at 255 stays there because the < 255
        ' check skips it.
        For startX = 128 To 255 Step 2
            EndX = 0
            startY = 0
            EndY = 24
            EndX = startX

            If rr < 255 Then
                rr = Math.Min(rr + 4, 255)
            End If
            If gg < 255 Then
                gg = Math.Min(gg + 4, 255)
            End If
            If bb < 255 Then
                bb = Math.Min(bb + 4, 255)
            End If
            ' Strips are drawn fully opaque whatever ColorSoftValue is, so the bar shows plain
            ' shades; a click on the bar applies ColorSoftValue again when it commits.
            HoldColor = System.Drawing.Color.FromArgb(255, rr, gg, bb)
            P.Color = HoldColor
            P.Width = 2
            If FromColorBar = False Then G25G.DrawLine(P, startX, startY, EndX, EndY)
        Next
        ' The base is restored from hr, hg and hb before the darkening pass.
        rr = hr
        gg = hg
        bb = hb
        ' Left half runs x = 127 down to 1 and darkens from the same base by 4 per strip toward
        ' black, stopping at 0, so the picked color sits at the centre of the bar. A channel at 128
        ' reads 124 at x = 127 and 120 at x = 125.
        For startX = 127 To 0 Step -2
            EndX = 0
            startY = 0
            EndY = 24
            EndX = startX

            If rr > 0 Then
                rr = Math.Max(rr - 4, 0)
            End If
            If gg > 0 Then
                gg = Math.Max(gg - 4, 0)
            End If
            If bb > 0 Then
                bb = Math.Max(bb - 4, 0)
            End If
            HoldColor = System.Drawing.Color.FromArgb(255, rr, gg, bb)
            P.Color = HoldColor
            P.Width = 2
            If FromColorBar = False Then G25G.DrawLine(P, startX, startY, EndX, EndY)
        Next
        picColorBar.Refresh()
    End Sub

    ''' <summary>
    ''' Commits a click on the bar: the pixel at the last position on the bar becomes PrevColor or
    ''' PenColor with ColorSoftValue as alpha. Only the current target also updates the RGB labels
    ''' and moves BarTracker.
    ''' </summary>
    Private Sub picColorBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picColorBar.Click
        On Error Resume Next
        If MyGetColorPrev25 Then
            Dim Bmap As New Bitmap(Me.picColorBar.Image)
            Dim pixelColor As Color = Bmap.GetPixel(xpos, ypos)
            PrevColor = System.Drawing.Color.FromArgb(ColorSoftValue, pixelColor)
            showPrevious.BackColor = PrevColor
            showPrevious2.BackColor = PrevColor
            showPreviouswTrans.BackColor = PrevColor
            showPrevious2wTrans.BackColor = PrevColor
            ColorValChange = True
            HoldColor = PenColor
            HoldPrevious = PrevColor
            HoldHardColorCur = PenColor
            HoldHardColorPrev = PrevColor
            Bmap.Dispose()
        Else
            Dim Bmap As New Bitmap(Me.picColorBar.Image)
            Dim pixelColor As Color = Bmap.GetPixel(xpos, ypos)
            PenColor = System.Drawing.Color.FromArgb(ColorSoftValue, pixelColor)
            showCurrent.BackColor = PenColor
            showCurrent2.BackColor = PenColor
            ToneHoldColor = PenColor
            HoldColor = PenColor
            HoldPrevious = PrevColor
            HoldHardColorCur = PenColor
            HoldHardColorPrev = PrevColor
            ColorValChange = True
            Bmap.Dispose()
            ' The labels show the bar pixel as read, without DoBar's snapping.
            rr = pixelColor.R
            gg = pixelColor.G
            bb = pixelColor.B
            lblR.Text = rr
            lblR.Refresh()
            lblG.Text = gg
            lblG.Refresh()
            lblB.Text = bb
            lblB.Refresh()
            picColorBar.Refresh()
            ' The tracker's x is the press point, plus 8 in the large layout where the bar is
            ' inset by 8. It turns black over the light half, x above 128, and white over the dark
            ' half to stay visible. In compact mode the Red set first is always overwritten.
            If WheelSizeSmall = False Then
                BarTracker.Location = New Point(Xdown + 8, 230)
                If xpos > 128 Then
                    BarTracker.BackColor = Color.Black
                Else
                    BarTracker.BackColor = Color.White
                End If
            Else
                BarTracker.Location = New Point(Xdown, 97)
                BarTracker.BackColor = Color.Red
                If xpos > 128 Then
                    BarTracker.BackColor = Color.Black
                Else
                    BarTracker.BackColor = Color.White
                End If
            End If
            ColorSoft.Focus()
            ColorSoft.Select()
        End If
    End Sub

    ''' <summary>
    ''' Sets xpos and ypos here as well as in MouseMove, so a click without any movement still reads
    ''' the pixel under the press. This handler has no error trap.
    ''' </summary>
    Private Sub picColorBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picColorBar.MouseDown
        Xdown = e.X
        Ydown = e.Y
        xpos = e.X
        ypos = e.Y
        MMdown = True
    End Sub

    ''' <summary>
    ''' While dragging inside x 1 to 255 and y 1 to 25, the sampled shade drives the preview and RGB
    ''' labels with FromColorBar set. The bar is therefore not re-centred on each shade, which would
    ''' move the shades under the pointer. The flag is cleared right after so other DoBar callers
    ''' draw normally.
    ''' </summary>
    Private Sub picColorBar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picColorBar.MouseMove
        xpos = e.X
        ypos = e.Y
        If MMdown Then
            On Error Resume Next

            If (e.X > 0 And e.X < 256) And (e.Y > 0 And e.Y < 26) Then
                Dim Bmap As New Bitmap(Me.picColorBar.Image)
                pixelColor = Bmap.GetPixel(xpos, ypos)
                Bmap.Dispose()
                FromColorBar = True
                DoBar()
                FromColorBar = False
                If WheelSizeSmall = False Then
                    If xpos > 128 Then
                        BarTracker.BackColor = Color.Black
                    Else
                        BarTracker.BackColor = Color.White
                    End If
                Else
                    BarTracker.BackColor = Color.Red
                    If xpos > 128 Then
                        BarTracker.BackColor = Color.Black
                    Else
                        BarTracker.BackColor = Color.White
                    End If
                End If
            Else
                lblColorPreview.BackColor = Color.Beige
                lblColorPreview.Text = "   Drag Mouse On Color Wheel/Bars Or  Click To Select"
            End If
            showCurrentwTrans.BackColor = showCurrent.BackColor
            showCurrentwTrans.Refresh()
            showCurrent2wTrans.BackColor = showCurrent2.BackColor
            showCurrent2wTrans.Refresh()
            showPreviouswTrans.BackColor = showPrevious.BackColor
            showPreviouswTrans.Refresh()
            showPrevious2wTrans.BackColor = showPrevious2.BackColor
            showPrevious2wTrans.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Ends a bar drag and stores e.X in LastXcolor for the next size switch. Inside the bar it
    ''' previews the pixel, puts LabelT back to light yellow and places the tracker using the same
    ''' offsets and contrast rule as picColorBar_Click. The commit itself is done by
    ''' picColorBar_Click.
    ''' </summary>
    Private Sub picColorBar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picColorBar.MouseUp
        On Error Resume Next
        MMdown = False
        LastXcolor = e.X

        If (e.X > 0 And e.X < 256) And (e.Y > 0 And e.Y < 26) Then
            Dim Bmap As New Bitmap(Me.picColorBar.Image)
            pixelColor = Bmap.GetPixel(xpos, ypos)
            Bmap.Dispose()
            lblColorPreview.Text = ""
            lblColorPreview.BackColor = pixelColor
            LabelT.BackColor = Color.LightYellow
            If WheelSizeSmall = False Then
                BarTracker.Location = New Point(xpos + 8, 230)
                If xpos > 128 Then
                    BarTracker.BackColor = Color.Black
                Else
                    BarTracker.BackColor = Color.White
                End If
            Else
                BarTracker.Location = New Point(xpos, 97)
                BarTracker.BackColor = Color.Red
                If xpos > 128 Then
                    BarTracker.BackColor = Color.Black
                Else
                    BarTracker.BackColor = Color.White
                End If
            End If
            ColorSoft.Focus()
            ColorSoft.Select()
            showCurrentwTrans.BackColor = showCurrent.BackColor
            showCurrentwTrans.Refresh()
            showCurrent2wTrans.BackColor = showCurrent2.BackColor
            showCurrent2wTrans.Refresh()
            showPreviouswTrans.BackColor = showPrevious.BackColor
            showPreviouswTrans.Refresh()
            showPrevious2wTrans.BackColor = showPrevious2.BackColor
            showPrevious2wTrans.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Opens the named-color form: CurrentNamedColor is set, frmWheel is hidden, and a new Form10
    ''' is created when frmColors is missing or disposed. The SeeForm flags are then updated so that
    ''' only SeeForm10 is True, and frmColors is shown.
    ''' </summary>
    Private Sub butNamedColors_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butNamedColors.Click
        On Error Resume Next
        CurrentNamedColor = True
        PreviousNamedColor = False
        frmWheel.Visible = False
        If frmColors Is Nothing OrElse frmColors.IsDisposed Then
            frmColors = New Form10
        End If
        frmColors.Activate()
        SeeForm5 = False
        SeeForm6 = False
        SeeForm6 = False
        SeeForm7 = False
        SeeForm25 = False
        SeeForm10 = True
        frmColors.Visible = True
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Toggles MyRainBow and sets the matching button color and RainBowMsg text; frm5Controls is
    ''' hidden in both cases.
    ''' </summary>
    Private Sub butRainbow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butRainbow.Click
        On Error Resume Next

        If MyRainBow = False Then
            MyRainBow = True
            butRainbow.BackColor = Color.LightGreen
            RainBowMsg = "RainBow Color is ON >>"
            frm5Controls.Hide()
        Else
            MyRainBow = False
            butRainbow.BackColor = Color.MistyRose
            RainBowMsg = "RainBow Is OFF >>"
            frm5Controls.Hide()
        End If
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Puts the eight slots into save mode, where a slot click stores the active color.
    ''' </summary>
    Private Sub lblSaveColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSaveColor.Click
        On Error Resume Next
        lblSaveColor.BackColor = Color.LightGreen
        lblGetColor.BackColor = Color.MistyRose
        SaveMyColor = True
        GetMyColor = False
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Puts the eight slots into get mode, where a slot click loads the slot's color into the
    ''' active target; this is the starting mode.
    ''' </summary>
    Private Sub lblGetColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGetColor.Click
        On Error Resume Next
        lblSaveColor.BackColor = Color.MistyRose
        lblGetColor.BackColor = Color.LightGreen
        SaveMyColor = False
        GetMyColor = True
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Slot 1. In save mode the slot takes the color of the active target. In get mode the target
    ''' takes the slot's RGB with ColorSoftValue as alpha; for example, alpha 200 on a DeepPink slot
    ''' gives ARGB (200, 255, 20, 147). DoBar2 redraws the bar from the target color, and at the end
    ''' every wTrans swatch copies its main swatch.
    ''' </summary>
    Private Sub lblSave1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSave1.Click
        On Error Resume Next
        If SaveMyColor = True And MyGetColorCurrent25 = True Then
            lblSave1.BackColor = PenColor
            DoBar2()
        End If

        If SaveMyColor = True And MyGetColorPrev25 = True Then
            lblSave1.BackColor = PrevColor
            DoBar2()
        End If

        If GetMyColor = True And MyGetColorCurrent25 = True Then
            PenColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave1.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrent2.BackColor = PenColor
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            showCurrent2wTrans.BackColor = PenColor
            ColorValChange = True
        End If

        If GetMyColor = True And MyGetColorPrev25 = True Then
            PrevColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave1.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPrevious2.BackColor = PrevColor
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            showPrevious2wTrans.BackColor = PrevColor
            ColorValChange = True
        End If
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showCurrent2wTrans.BackColor = showCurrent2.BackColor
        showCurrent2wTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        showPrevious2wTrans.BackColor = showPrevious2.BackColor
        showPrevious2wTrans.Refresh()

        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Slot 2, with the same save/get rules as slot 1 applied to lblSave2.
    ''' </summary>
    Private Sub lblSave2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSave2.Click
        On Error Resume Next
        If SaveMyColor = True And MyGetColorCurrent25 = True Then
            lblSave2.BackColor = PenColor
            DoBar2()
        End If

        If SaveMyColor = True And MyGetColorPrev25 = True Then
            lblSave2.BackColor = PrevColor
            DoBar2()
        End If

        ' In get mode the slot's alpha is discarded and replaced by ColorSoftValue, so a slot
        ' saved at alpha 80 comes back at the present slider value.
        If GetMyColor = True And MyGetColorCurrent25 = True Then
            PenColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave2.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrent2.BackColor = PenColor
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            showCurrent2wTrans.BackColor = PenColor
            ColorValChange = True
        End If

        If GetMyColor = True And MyGetColorPrev25 = True Then
            PrevColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave2.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPrevious2.BackColor = PrevColor
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            showPrevious2wTrans.BackColor = PrevColor
            ColorValChange = True
        End If
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showCurrent2wTrans.BackColor = showCurrent2.BackColor
        showCurrent2wTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        showPrevious2wTrans.BackColor = showPrevious2.BackColor
        showPrevious2wTrans.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()

    End Sub

    ''' <summary>
    ''' Slot 3, with the same save/get rules applied to lblSave3.
    ''' </summary>
    Private Sub lblSave3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSave3.Click
        On Error Resume Next
        If SaveMyColor = True And MyGetColorCurrent25 = True Then
            lblSave3.BackColor = PenColor
            DoBar2()
        End If

        If SaveMyColor = True And MyGetColorPrev25 = True Then
            lblSave3.BackColor = PrevColor
            DoBar2()
        End If

        If GetMyColor = True And MyGetColorCurrent25 = True Then
            PenColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave3.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrent2.BackColor = PenColor
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            showCurrent2wTrans.BackColor = PenColor
            ColorValChange = True
        End If

        If GetMyColor = True And MyGetColorPrev25 = True Then
            PrevColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave3.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPrevious2.BackColor = PrevColor
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            showPrevious2wTrans.BackColor = PrevColor
            ColorValChange = True
        End If
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showCurrent2wTrans.BackColor = showCurrent2.BackColor
        showCurrent2wTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        showPrevious2wTrans.BackColor = showPrevious2.BackColor
        showPrevious2wTrans.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Slot 4, with the same save/get rules applied to lblSave4.
    ''' </summary>
    Private Sub lblSave4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSave4.Click
        On Error Resume Next
        If SaveMyColor = True And MyGetColorCurrent25 = True Then
            lblSave4.BackColor = PenColor
            DoBar2()
        End If

        If SaveMyColor = True And MyGetColorPrev25 = True Then
            lblSave4.BackColor = PrevColor
            DoBar2()
        End If

        If GetMyColor = True And MyGetColorCurrent25 = True Then
            PenColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave4.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrent2.BackColor = PenColor
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            showCurrent2wTrans.BackColor = PenColor
            ColorValChange = True
        End If

        If GetMyColor = True And MyGetColorPrev25 = True Then
            PrevColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave4.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPrevious2.BackColor = PrevColor
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            showPrevious2wTrans.BackColor = PrevColor
            ColorValChange = True
        End If
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showCurrent2wTrans.BackColor = showCurrent2.BackColor
        showCurrent2wTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        showPrevious2wTrans.BackColor = showPrevious2.BackColor
        showPrevious2wTrans.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Slot 5, with the same save/get rules applied to lblSave5.
    ''' </summary>
    Private Sub lblSave5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSave5.Click
        On Error Resume Next
        If SaveMyColor = True And MyGetColorCurrent25 = True Then
            lblSave5.BackColor = PenColor
            DoBar2()
        End If

        If SaveMyColor = True And MyGetColorPrev25 = True Then
            lblSave5.BackColor = PrevColor
            DoBar2()
        End If

        If GetMyColor = True And MyGetColorCurrent25 = True Then
            PenColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave5.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrent2.BackColor = PenColor
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            showCurrent2wTrans.BackColor = PenColor
            ColorValChange = True
        End If

        If GetMyColor = True And MyGetColorPrev25 = True Then
            PrevColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave5.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPrevious2.BackColor = PrevColor
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            showPrevious2wTrans.BackColor = PrevColor
            ColorValChange = True
        End If
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showCurrent2wTrans.BackColor = showCurrent2.BackColor
        showCurrent2wTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        showPrevious2wTrans.BackColor = showPrevious2.BackColor
        showPrevious2wTrans.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Slot 6, with the same save/get rules applied to lblSave6.
    ''' </summary>
    Private Sub lblSave6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSave6.Click
        On Error Resume Next
        If SaveMyColor = True And MyGetColorCurrent25 = True Then
            lblSave6.BackColor = PenColor
            DoBar2()
        End If

        If SaveMyColor = True And MyGetColorPrev25 = True Then
            lblSave6.BackColor = PrevColor
            DoBar2()
        End If

        If GetMyColor = True And MyGetColorCurrent25 = True Then
            PenColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave6.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrent2.BackColor = PenColor
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            showCurrent2wTrans.BackColor = PenColor
            ColorValChange = True
        End If

        If GetMyColor = True And MyGetColorPrev25 = True Then
            PrevColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave6.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPrevious2.BackColor = PrevColor
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            showPrevious2wTrans.BackColor = PrevColor
            ColorValChange = True
        End If
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showCurrent2wTrans.BackColor = showCurrent2.BackColor
        showCurrent2wTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        showPrevious2wTrans.BackColor = showPrevious2.BackColor
        showPrevious2wTrans.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Slot 7, with the same save/get rules applied to lblSave7.
    ''' </summary>
    Private Sub lblSave7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSave7.Click
        On Error Resume Next
        If SaveMyColor = True And MyGetColorCurrent25 = True Then
            lblSave7.BackColor = PenColor
            DoBar2()
        End If

        If SaveMyColor = True And MyGetColorPrev25 = True Then
            lblSave7.BackColor = PrevColor
            DoBar2()
        End If

        If GetMyColor = True And MyGetColorCurrent25 = True Then
            PenColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave7.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrent2.BackColor = PenColor
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            showCurrent2wTrans.BackColor = PenColor
            ColorValChange = True
        End If

        If GetMyColor = True And MyGetColorPrev25 = True Then
            PrevColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave7.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPrevious2.BackColor = PrevColor
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            showPrevious2wTrans.BackColor = PrevColor
            ColorValChange = True
        End If
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showCurrent2wTrans.BackColor = showCurrent2.BackColor
        showCurrent2wTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        showPrevious2wTrans.BackColor = showPrevious2.BackColor
        showPrevious2wTrans.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Slot 8, with the same save/get rules applied to lblSave8.
    ''' </summary>
    Private Sub lblSave8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSave8.Click
        On Error Resume Next
        If SaveMyColor = True And MyGetColorCurrent25 = True Then
            lblSave8.BackColor = PenColor
            DoBar2()
        End If

        If SaveMyColor = True And MyGetColorPrev25 = True Then
            lblSave8.BackColor = PrevColor
            DoBar2()
        End If

        If GetMyColor = True And MyGetColorCurrent25 = True Then
            PenColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave8.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrent2.BackColor = PenColor
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            showCurrent2wTrans.BackColor = PenColor
            ColorValChange = True
        End If

        If GetMyColor = True And MyGetColorPrev25 = True Then
            PrevColor = System.Drawing.Color.FromArgb(ColorSoftValue, lblSave8.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPrevious2.BackColor = PrevColor
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            showPrevious2wTrans.BackColor = PrevColor
            ColorValChange = True
        End If
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showCurrent2wTrans.BackColor = showCurrent2.BackColor
        showCurrent2wTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        showPrevious2wTrans.BackColor = showPrevious2.BackColor
        showPrevious2wTrans.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub
    ''' <summary>
    ''' Draws the shade bar from PenColor or PrevColor, depending on the target, instead of from
    ''' pixelColor, and always draws. The snapping and strip steps are the same as in DoBar. Each
    ''' strip also copies PenColor and PrevColor into the two snapshots, so after any call they
    ''' match the live colors, and the wTrans swatches are then synced to the main swatches.
    ''' </summary>
    Private Sub DoBar2()
        On Error Resume Next
        lblColorPreview.Text = ""
        If MyGetColorCurrent25 Then
            lblColorPreview.BackColor = PenColor
            LabelT.BackColor = PenColor
            LabelT.Refresh()
            rr = PenColor.R
            gg = PenColor.G
            bb = PenColor.B
        Else
            lblColorPreview.BackColor = PrevColor
            LabelT.BackColor = PenColor
            LabelT.Refresh()
            rr = PrevColor.R
            gg = PrevColor.G
            bb = PrevColor.B
        End If

        ' Same snapping as DoBar: all channels above 250 give white, a single channel above 244
        ' becomes 255, and all channels below 8 give black.
        If rr > 250 And gg > 250 And bb > 250 Then
            rr = 255
            gg = 255
            bb = 255
        End If
        If rr > 244 Then rr = 255
        If gg > 244 Then gg = 255
        If bb > 244 Then bb = 255

        If rr < 8 And gg < 8 And bb < 8 Then
            rr = 0
            gg = 0
            bb = 0
        End If

        lblR.Text = rr
        lblG.Text = gg
        lblB.Text = bb
        Dim hr, hg, hb As Integer

        hr = rr
        hg = gg
        hb = bb

        Dim startX As Single = 0
        Dim startY As Single = 0
        Dim EndX As Single = 0
        Dim EndY As Single = 25

        ' The right half lightens by 4 per 2-pixel strip up to 255, as in DoBar.
        For startX = 128 To 255 Step 2
            EndX = 0
            startY = 0
            EndY = 24
            EndX = startX

            If rr < 255 Then
                rr = Math.Min(rr + 4, 255)
            End If
            If gg < 255 Then
                gg = Math.Min(gg + 4, 255)
            End If
            If bb < 255 Then
                bb = Math.Min(bb + 4, 255)
            End If

            HoldColor = System.Drawing.Color.FromArgb(255, rr, gg, bb)
            P.Color = HoldColor
            P.Width = 2
            HoldHardColorCur = PenColor
            HoldHardColorPrev = PrevColor
            G25G.DrawLine(P, startX, startY, EndX, EndY)
        Next
        rr = hr
        gg = hg
        bb = hb
        ' The left half darkens from the saved base by 4 per strip down to 0, as in DoBar.
        For startX = 127 To 0 Step -2
            EndX = 0
            startY = 0
            EndY = 24
            EndX = startX

            If rr > 0 Then
                rr = Math.Max(rr - 4, 0)
            End If
            If gg > 0 Then
                gg = Math.Max(gg - 4, 0)
            End If
            If bb > 0 Then
                bb = Math.Max(bb - 4, 0)
            End If

            HoldColor = System.Drawing.Color.FromArgb(255, rr, gg, bb)
            P.Color = HoldColor
            P.Width = 2
            HoldHardColorCur = PenColor
            HoldHardColorPrev = PrevColor
            G25G.DrawLine(P, startX, startY, EndX, EndY)
        Next
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showCurrent2wTrans.BackColor = showCurrent2.BackColor
        showCurrent2wTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        showPrevious2wTrans.BackColor = showPrevious2.BackColor
        showPrevious2wTrans.Refresh()

        picColorBar.Refresh()
    End Sub

    ''' <summary>
    ''' Restores the eight slots to their starting colors; nothing else changes.
    ''' </summary>
    Private Sub lblReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblReset.Click
        On Error Resume Next
        lblSave1.BackColor = Color.DeepPink
        lblSave2.BackColor = Color.Blue
        lblSave3.BackColor = Color.DeepSkyBlue
        lblSave4.BackColor = Color.GreenYellow
        lblSave5.BackColor = Color.Yellow
        lblSave6.BackColor = Color.DarkOrange
        lblSave7.BackColor = Color.Red
        lblSave8.BackColor = Color.Brown
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Same as Button1_Click: hides frmWheel, clears SeeForm25 and resets the target to Current.
    ''' </summary>
    Private Sub smallHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smallHide.Click
        frmWheel.Hide()
        SeeForm25 = False
        MyGetColorCurrent25 = True
        MyGetColorPrev25 = False
    End Sub

    ''' <summary>
    ''' Commits the numeric width when the mouse is released over it. The value becomes PenWidth and
    ''' replaces list position 43, which is then selected; for example, 37 makes item 43 read 37.
    ''' WidthMsg, TPW2 and WidthValChange are updated to match.
    ''' </summary>
    Private Sub lboxWidth2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lboxWidth2.MouseUp
        On Error Resume Next
        PenWidth = lboxWidth2.Value
        CurrentWidthIndex = 43
        lboxWidth.Items.RemoveAt(43)
        lboxWidth.Items.Insert(43, PenWidth)
        lboxWidth.SelectedIndex = 43
        WidthMsg = "  Width = " & CStr(PenWidth)
        TPW2 = PenWidth
        ColorSoft.Focus()
        ColorSoft.Select()
        WidthValChange = True
    End Sub


    ''' <summary>
    ''' The keyboard version of lboxWidth2_MouseUp: a typed width is committed to PenWidth and list
    ''' position 43 when the key is released.
    ''' </summary>
    Private Sub lboxWidth2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lboxWidth2.KeyUp
        On Error Resume Next
        lboxWidth.Refresh()
        PenWidth = lboxWidth2.Value
        CurrentWidthIndex = 43
        lboxWidth.Items.RemoveAt(43)
        lboxWidth.Items.Insert(43, PenWidth)
        lboxWidth.SelectedIndex = 43
        WidthMsg = "  Width = " & CStr(PenWidth)
        TPW2 = PenWidth
        ColorSoft.Focus()
        ColorSoft.Select()
        WidthValChange = True
    End Sub

    ''' <summary>
    ''' The keyboard version of labSoftValue2_ValueChanged. In addition, the large wTrans swatches
    ''' show the snapshots and the compact ones show the new colors.
    ''' </summary>
    Private Sub labSoftValue2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles labSoftValue2.KeyUp
        On Error Resume Next
        labSoftValue.Text = labSoftValue2.Value
        ColorSoft.Value = CInt(labSoftValue2.Value)
        PenColor = System.Drawing.Color.FromArgb(ColorSoft.Value, PenColor)
        showCurrent.BackColor = PenColor
        showCurrent2.BackColor = PenColor
        showCurrentwTrans.BackColor = HoldHardColorCur
        showCurrent2wTrans.BackColor = PenColor

        PrevColor = System.Drawing.Color.FromArgb(ColorSoft.Value, PrevColor)
        showPrevious.BackColor = PrevColor
        showPrevious2.BackColor = PrevColor
        showPreviouswTrans.BackColor = HoldHardColorPrev
        showPrevious2wTrans.BackColor = PrevColor

        HoldColor = PenColor
        HoldPrevious = PrevColor
        ColorSoftValue = ColorSoft.Value
        rr = PenColor.R
        gg = PenColor.G
        bb = PenColor.B
        TransparencyMsg = "  Transparency = " & CStr(ColorSoftValue)
        Trans = ColorSoftValue
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' A click on the form body switches opacity: any Obar below 100, such as 30 from the dim
    ''' state, goes to 100, and 100 goes to 50. The large wTrans swatches are then repainted from
    ''' the snapshots.
    ''' </summary>
    Private Sub Form25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        On Error Resume Next
        If Obar.Value < 100 Then
            Obar.Value = 100
        Else
            Obar.Value = 50
        End If
        ColorSoft.Focus()
        ColorSoft.Select()

        showCurrentwTrans.BackColor = HoldHardColorCur
        showCurrentwTrans.Refresh()
        showPreviouswTrans.BackColor = HoldHardColorPrev
        showPreviouswTrans.Refresh()
    End Sub

    ''' <summary>
    ''' labDim switches between dim, Obar 30, and bright, Obar 100, and updates its own text and
    ''' color; Obar_ValueChanged applies the opacity.
    ''' </summary>
    Private Sub labDim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles labDim.Click
        On Error Resume Next
        If ObarDimState = False Then
            ObarDimState = True
            Obar.Value = 30
            labDim.Text = "   D I M"
            labDim.BackColor = Color.LightGreen
        Else
            ObarDimState = False
            Obar.Value = 100
            labDim.Text = "B R I G H T"
            labDim.BackColor = Color.MistyRose
        End If
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Steps transparency with the mouse wheel: by 1 near the ends (below 21 or above 234) and by
    ''' 10 in between. Downward it stops at 1 and upward at 255. For example, 25 goes down to 15, 15
    ''' to 14, 1 stays 1, 230 goes up to 240, 240 to 241, and 255 stays 255. The 10-step range stays
    ''' between 11 and 244, so it needs no clamp.
    ''' </summary>
    Private Sub ColorSoft_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorSoft.MouseWheel
        On Error Resume Next
        If e.Delta < 0 Then
            If ColorSoftValue < 21 Or ColorSoftValue > 234 Then
                ColorSoftValue = ColorSoftValue - 1
                If ColorSoftValue <= 0 Then
                    ColorSoftValue = 1
                End If
            Else
                ColorSoftValue = ColorSoftValue - 10
            End If
        Else
            If ColorSoftValue > 234 Or ColorSoftValue < 21 Then
                ColorSoftValue = ColorSoftValue + 1
                If ColorSoftValue >= 255 Then
                    ColorSoftValue = 255
                End If
            Else
                ColorSoftValue = ColorSoftValue + 10
            End If
        End If

        TransparencyMsg = "  Transparency = " & CStr(ColorSoftValue)
        Trans = ColorSoftValue
        BlendSoftStartValue = ColorSoftValue

        ' Setting ColorSoft.Value fires ColorSoft_ValueChanged when the value differs, and that
        ' handler re-applies the alpha to PenColor and PrevColor.
        labSoftValue.Text = ColorSoftValue
        ColorSoft.Value = ColorSoftValue
        ColorSoft.Refresh()
        labSoftValue.Refresh()

        showCurrentwTrans.BackColor = HoldHardColorCur
        showCurrentwTrans.Refresh()
        showCurrent2wTrans.BackColor = HoldHardColorCur
        showCurrent2wTrans.Refresh()
        showPreviouswTrans.BackColor = HoldHardColorPrev
        showPreviouswTrans.Refresh()
        showPrevious2wTrans.BackColor = HoldHardColorPrev
        showPrevious2wTrans.Refresh()

        ' Repaints Form1's picDrawOn2 so the new transparency shows there at once.
        Form1.picDrawOn2.Refresh()
    End Sub


End Class
