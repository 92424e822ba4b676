''' <summary>
''' Edits the pen's current and previous colors, their shared transparency, the pen width, the
''' rainbow toggle and this window's own opacity, keeping each change in shared variables declared
''' outside this class. The transparency slider ColorSoft is the hub: its value becomes the alpha of
''' both colors while their RGB stays as it is, and Load, VisibleChanged, Activated and the mouse
''' wheel handler each set its value from ColorSoftValue, which goes through ColorSoft_ValueChanged
''' whenever that value differs from the slider's. Handlers raise ColorValChange, TransValChange or
''' WidthValChange after a change. Most handlers also hide frm5Controls and give focus back to the
''' slider, so the wheel keeps adjusting transparency.
''' </summary>
Public Class Form5

    Public Shared labSoftValue2 As Label
    Public Shared ColorSoft2 As TrackBar

    Private Sub changePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles changePrevious.Click
        ' FullOpen shows the custom-color panel at once. AllowFullOpen must be True or that panel
        ' cannot be shown.
        ColorDialog1.AllowFullOpen = True
        ColorDialog1.FullOpen = True
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            ' Color.FromArgb(alpha, color) keeps the picked RGB and takes the alpha from the
            ' slider, e.g. slider 128 with pure red picked gives (128, 255, 0, 0).
            PrevColor = Color.FromArgb(ColorSoft.Value, ColorDialog1.Color)
            showPrevious.BackColor = PrevColor
            HoldPrevious = PrevColor
            ColorValChange = True
        End If
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Opening this window clears the visibility flags of the other tool windows.
        SeeForm10 = False
        SeeForm6 = False
        SeeForm7 = False
        SeeForm11 = False

        BlendSoftStartValue = ColorSoftValue
        labSoftValue.Text = ColorSoftValue
        ColorSoft.Value = ColorSoftValue
        ColorSoft.Refresh()
        labSoftValue.Refresh()

        showCurrent.BackColor = PenColor
        showPrevious.BackColor = PrevColor

        ' The width list starts at entry 13. VisibleChanged and Activated later restore
        ' CurrentWidthIndex instead.
        lboxWidth.SelectedIndex = 13

        If MyRainBow = True Then RainBowMsg = "RainBow Color is ON >>" Else RainBowMsg = "RainBow Is OFF >>"
        If MyRainBow = True Then
            setRainBowON.BackColor = Color.LightSeaGreen
        Else
            setRainBowON.BackColor = Color.FromName("control")
        End If

        ' Obar is read as a percentage, e.g. 85 gives an opacity of 0.85.
        Opacity = Obar.Value * 0.01

        If CallFive = True Then
            ' The cursor is placed 140 pixels right of and 120 below the form's top-left corner.
            ' Clearing CallFive makes the move happen once per request.
            Cursor.Position = New Point(Me.Location.X + 140, Me.Location.Y + 120)
            CursorX = Cursor.Position.X
            CursorY = Cursor.Position.Y
            CallFive = False
        End If

        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Runs on user drags and also when other handlers assign ColorSoft.Value, so every
    ''' transparency change is applied to both colors here.
    ''' </summary>
    Private Sub ColorSoft_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorSoft.ValueChanged
        labSoftValue.Text = ColorSoft.Value
        ' Only the alpha changes: a pen color of (200, 0, 128, 255) with the slider at 90 becomes
        ' (90, 0, 128, 255).
        PenColor = Color.FromArgb(ColorSoft.Value, PenColor)
        showCurrent.BackColor = PenColor
        PrevColor = Color.FromArgb(ColorSoft.Value, PrevColor)
        showPrevious.BackColor = PrevColor
        HoldColor = PenColor
        HoldPrevious = PrevColor
        ColorSoftValue = ColorSoft.Value
        ' The RGB parts are kept apart from the color, so they stay the same while the alpha
        ' changes.
        rr = PenColor.R
        gg = PenColor.G
        bb = PenColor.B
        TransparencyMsg = "  Transparency = " & ColorSoftValue
        Trans = ColorSoftValue
        BlendSoftStartValue = ColorSoftValue
        TransValChange = True
    End Sub

    Private Sub lboxWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxWidth.Click
        selectedIndex = lboxWidth.SelectedIndex
        selectedItem = lboxWidth.SelectedItem
        ' SelectedIndex is -1 when nothing is selected, and PenWidth and CurrentWidthIndex then
        ' keep their earlier values. The width message and WidthValChange are still set.
        If lboxWidth.SelectedIndex > -1 Then
            ' The list item is converted implicitly to the PenWidth type, so items must hold
            ' numeric values.
            PenWidth = selectedItem
            CurrentWidthIndex = selectedIndex
        End If

        WidthMsg = "  Width = " & PenWidth
        TPW2 = PenWidth

        ColorSoft.Focus()
        ColorSoft.Select()

        WidthValChange = True

    End Sub

    Private Sub setRainBowON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles setRainBowON.Click
        MyRainBow = True
        RainBowMsg = "RainBow Color is ON >>"
        setRainBowON.BackColor = Color.LightSeaGreen
        ' Choosing either rainbow option also closes the frm5Controls window.
        frm5Controls.Hide()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub setRainBowOFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles setRainBowOFF.Click
        MyRainBow = False
        RainBowMsg = "RainBow Is OFF >>"
        setRainBowON.BackColor = Color.FromName("control")
        frm5Controls.Hide()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub Form5_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        frm5Controls.Hide()
        ' The companion frm5Controls window is disposed along with this one, not only hidden.
        frm5Controls.Dispose()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frm5Controls.Hide()
        SeeForm5 = False
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub Form5_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Each time the window is shown or hidden, the list, swatches and slider are reloaded from
        ' the shared values so they match changes made elsewhere.
        lboxWidth.SelectedIndex = CurrentWidthIndex

        showCurrent.BackColor = PenColor
        showPrevious.BackColor = PrevColor
        ColorSoft.Value = ColorSoftValue
    End Sub

    Private Sub showCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showCurrent.Click
        frm5Controls.Hide()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub Form5_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ColorSoft.Value = ColorSoftValue

        SeeForm10 = False
        SeeForm6 = False
        SeeForm7 = False
        SeeForm11 = False

        ' Activated does the same one-time cursor move as Load but does not record CursorX and
        ' CursorY.
        If CallFive = True Then
            Cursor.Position = New Point(Me.Location.X + 140, Me.Location.Y + 120)
            CallFive = False
        End If

        lboxWidth.SelectedIndex = CurrentWidthIndex

        ' Entry 43 holds a width that is not in the fixed list. It is replaced with the current
        ' PenWidth, e.g. 57, so the list shows that value. RemoveAt clears the selection, so it is
        ' set again afterward. The list must have at least 44 entries.
        If CurrentWidthIndex = 43 Then
            lboxWidth.Items.RemoveAt(43)
            lboxWidth.Items.Insert(43, PenWidth)
            lboxWidth.SelectedIndex = 43
        End If


        showCurrent.BackColor = PenColor
        showPrevious.BackColor = PrevColor

        If MyRainBow = True Then RainBowMsg = "RainBow Color is ON >>" Else RainBowMsg = "RainBow Is OFF >>"
        If MyRainBow = True Then
            setRainBowON.BackColor = Color.LightSeaGreen
        Else
            setRainBowON.BackColor = Color.FromName("control")
        End If
        Opacity = Obar.Value * 0.01

        ColorSoft.Focus()
        ColorSoft.Select()

    End Sub

    Private Sub KM1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KM1.Click
        ' Only a flag is raised here. Whatever KM1ON triggers is handled outside this class.
        KM1ON = True
        frm5Controls.Visible = False
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub KM2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KM2.Click
        KM2ON = True
        frm5Controls.Visible = False
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub KM3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KM3.Click
        KM3ON = True
        frm5Controls.Visible = False
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Changes only the current color. The previous color and its swatch stay as they are.
    ''' </summary>
    Private Sub changeCurrentOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles changeCurrentOnly.Click
        ColorDialog1.AllowFullOpen = True
        ColorDialog1.FullOpen = True
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            PenColor = Color.FromArgb(ColorSoft.Value, ColorDialog1.Color)
            showCurrent.BackColor = PenColor
            HoldColor = PenColor
            ColorSoftValue = ColorSoft.Value
            rr = PenColor.R
            gg = PenColor.G
            bb = PenColor.B
            TransparencyMsg = "  Transparency = " & ColorSoftValue
            ToneHoldColor = PenColor
            ' Moves the cursor 100 pixels right of and 100 below the form's corner after the
            ' dialog closes.
            Cursor.Position = New Point(Me.Location.X + 100, Me.Location.Y + 100)
            ColorValChange = True
        End If
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub mnuC5currtoprev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuC5currtoprev.Click
        ColorDialog1.AllowFullOpen = True
        ColorDialog1.FullOpen = True
        If ColorDialog1.ShowDialog() = DialogResult.OK Then

            ' The old pen color must move to previous before PenColor is overwritten below. In the
            ' other order both swatches would show the new color.
            showPrevious.BackColor = PenColor
            PrevColor = PenColor
            HoldPrevious = PrevColor

            ' Nothing here changes when the dialog is canceled, so the old current color is not
            ' moved to previous.
            PenColor = Color.FromArgb(ColorSoft.Value, ColorDialog1.Color)
            showCurrent.BackColor = PenColor
            ToneHoldColor = PenColor
            HoldColor = PenColor
            ColorSoftValue = ColorSoft.Value
            rr = PenColor.R
            gg = PenColor.G
            bb = PenColor.B
            TransparencyMsg = "  Transparency = " & ColorSoftValue
        End If
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub mnuC5screenClickColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuC5screenClickColor.Click
        ' Only sets the flag. The screen pick for the current color happens outside this class.
        MyGetColor = True
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub mnu5screenClickPrevColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu5screenClickPrevColor.Click
        MyGetColor = True
        ' Both flags together send the screen pick to the previous color.
        MyGetColorPrev = True
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub mnuC5ColorListCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuC5ColorListCurrent.Click
        CurrentNamedColor = True
        PreviousNamedColor = False
        frm5Controls.Visible = False
        ' An existing color-list window is reused unless it was never made or has been disposed.
        If frmColors Is Nothing OrElse frmColors.IsDisposed Then frmColors = New Form10
        frmColors.Activate()
        SeeForm5 = False
        SeeForm6 = False
        SeeForm6 = False
        SeeForm7 = False
        SeeForm25 = False
        ' Of the listed tool-window flags, only the color list's flag ends True.
        SeeForm10 = True
        frmColors.Visible = True
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub Form5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        frm5Controls.Hide()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub showPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showPrevious.Click
        frm5Controls.Hide()
        ColorSoft.Focus()
        ColorSoft.Select()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        frm5Controls.Hide()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        frm5Controls.Hide()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub Obar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Obar.ValueChanged
        ' Obar is taken as a percentage, e.g. 50 gives half-transparent.
        Opacity = Obar.Value * 0.01
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub ColorSoft_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorSoft.MouseWheel

        ' The wheel moves by 1 below 21 or above 234 and by 10 between them. Starting anywhere
        ' from 1 to 255, the result also stays from 1 to 255.
        If e.Delta < 0 Then
            If ColorSoftValue < 21 Or ColorSoftValue > 234 Then
                ColorSoftValue = ColorSoftValue - 1
                ' Going down from 1 gives 0, which is raised back to 1. From 15 down the result is
                ' 14, and from 25 down it is 15.
                If ColorSoftValue <= 0 Then
                    ColorSoftValue = 1
                End If
            Else
                ColorSoftValue = ColorSoftValue - 10
            End If
        Else
            If ColorSoftValue > 234 Or ColorSoftValue < 21 Then
                ColorSoftValue = ColorSoftValue + 1
                ' Going up from 255 gives 256, which is held at 255. From 240 up the result is
                ' 241, and from 230 up it is 240.
                If ColorSoftValue >= 255 Then
                    ColorSoftValue = 255
                End If
            Else
                ColorSoftValue = ColorSoftValue + 10
            End If
        End If

        TransparencyMsg = "  Transparency = " & ColorSoftValue
        Trans = ColorSoftValue
        BlendSoftStartValue = ColorSoftValue
        labSoftValue.Text = ColorSoftValue
        ' When the new value differs, assigning it raises ColorSoft_ValueChanged, which applies
        ' the new alpha to both colors.
        ColorSoft.Value = ColorSoftValue
        ColorSoft.Refresh()
        labSoftValue.Refresh()
        ' Repaints the drawing surface on Form1 so the new transparency shows right away.
        Form1.picDrawOn2.Refresh()


        ' Flags the change for code outside this class, as ColorSoft_ValueChanged also does.
        TransValChange = True
    End Sub

    Private Sub Form5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave

    End Sub
End Class
