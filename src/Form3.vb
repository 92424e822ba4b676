''' <summary>
''' A dialog for choosing the size of Form1.picDrawOn2: one of several preset sizes, the original
''' screen resolution, or a custom width and height that can be kept in the image's aspect ratio.
''' The preset radio handlers only fill WidthBox and HeightBox. ScreenWidthAccept_Click reads the
''' choice, resizes the picture box, and writes the result into the shared values MyScreenWidth,
''' MyScreenHeight, XRes, YRes and JustChangedResolution. Load, Activated, VisibleChanged and
''' Validated each reload the boxes from the picture box's current size, so the dialog shows what is
''' actually applied. The form's opacity follows the Obar slider as a percentage.
''' </summary>
Public Class Form3

    ''' <summary>
    ''' Shared copies of the instance text boxes, assigned in Form3_Load, so other code can reach
    ''' them without a Form3 reference; they stay Nothing until the form has loaded.
    ''' </summary>
    Public Shared WidthBox2 As System.Windows.Forms.TextBox
    Public Shared HeightBox2 As System.Windows.Forms.TextBox

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Hides rather than closes, so the form and its control state persist for the next
        ' showing.
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Creates a new blank bitmap the size of the box and installs it as the box's Image, replacing
    ''' whatever was shown; drawing with the returned Graphics lands in that bitmap, and disposing
    ''' the Graphics is left to the caller.
    ''' </summary>
    Function GetGRaphicsObject(ByVal PBox As PictureBox) As System.Drawing.Graphics


        'Modified to get the graphics object just like the normal way PaintBoxes/PictureBoxes work
        Dim bmap As New Bitmap(PBox.Width, PBox.Height)
        PBox.Image = bmap
        Dim g As Graphics
        g = Graphics.FromImage(bmap)


        Return g


    End Function

    Private Sub ScreenWidthAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScreenWidthAccept.Click


        ' Any failing line, such as a comparison or conversion on non-numeric box text, is skipped
        ' and execution continues, leaving the previous size values in place.
        On Error Resume Next

        ' These checks run in order, so if more than one button were checked, the later line's
        ' size would win.
        If Rscreensize.Checked Then MyScreenWidth = XResOriginal : MyScreenHeight = YResOriginal
        If R600.Checked Then MyScreenWidth = 600 : MyScreenHeight = 400
        If R800.Checked Then MyScreenWidth = 800 : MyScreenHeight = 600
        If R1024.Checked Then MyScreenWidth = 1024 : MyScreenHeight = 768
        If R1280.Checked Then MyScreenWidth = 1280 : MyScreenHeight = 1024
        If Rcustom.Checked Then
            ' The box text is compared as a number; 5000 or more is clamped, e.g. "6000" sets both
            ' the box and the width to 5000.
            If WidthBox.Text < 5000 Then MyScreenWidth = WidthBox.Text Else WidthBox.Text = 5000 : MyScreenWidth = 5000
            If HeightBox.Text < 5000 Then MyScreenHeight = HeightBox.Text Else HeightBox.Text = 5000 : MyScreenHeight = 5000
            If Rproportional.Checked Then
                Dim proheight As Integer
                Dim mult As Single
                Dim rateheight, multheight As Single
                ' Height-to-width ratio of the current image, e.g. 600/800 = 0.75; with a custom
                ' width of 1000, the height becomes 750 and replaces the typed height.
                mult = (Form1.picDrawOn2.Image.Height / Form1.picDrawOn2.Image.Width)
                rateheight = 1
                proheight = MyScreenWidth * mult
                MyScreenHeight = proheight
                HeightBox.Text = proheight
                MyScreenWidth = WidthBox.Text
            End If
        End If
        Dim tempImage As Image
        tempImage = Form1.picDrawOn2.Image
        ' Resizing the box does not scale its Image; the same image object is reassigned
        ' afterwards.
        Form1.picDrawOn2.Width = MyScreenWidth
        Form1.picDrawOn2.Height = MyScreenHeight
        tempImage = Form1.picDrawOn2.Image
        XRes = MyScreenWidth
        YRes = MyScreenHeight

        Form1.picDrawOn2.Image = tempImage

        Form1.picDrawOn2.Refresh()
        Form.ActiveForm?.Refresh()
        ' The size is read back from the control so the boxes and shared values match the size it
        ' actually took.
        MyScreenWidth = Form1.picDrawOn2.Width
        MyScreenHeight = Form1.picDrawOn2.Height

        WidthBox.Text = MyScreenWidth
        HeightBox.Text = MyScreenHeight

        Form1.picDrawOn2.Refresh()
        Form.ActiveForm?.Refresh()
        JustChangedResolution = True
        ' Moves the mouse pointer 25 pixels left of this form's left edge and 100 pixels below its
        ' top.
        System.Windows.Forms.Cursor.Position = New Point((Me.Location.X - 25), Me.Location.Y + 100)

    End Sub
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        WidthBox2 = WidthBox
        HeightBox2 = HeightBox
        MyScreenWidth = Form1.picDrawOn2.Width
        MyScreenHeight = Form1.picDrawOn2.Height
        WidthBox.Text = MyScreenWidth
        HeightBox.Text = MyScreenHeight

        If Rscreensize.Checked Then
            Rscreensize.Checked = True
        End If
        ' With the screen-size preset checked, the boxes show the original resolution instead of
        ' the picture box's current size.
        If Rscreensize.Checked Then WidthBox.Text = XResOriginal : HeightBox.Text = YResOriginal

        Form1.picDrawOn2.Refresh()
        Form.ActiveForm?.Refresh()

        ' The slider value is a percentage, e.g. 75 gives 0.75 opacity.
        Me.Opacity = Obar.Value * 0.01

    End Sub


    Private Sub R800_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R800.CheckedChanged

        ' The If guards against the event that also fires on unchecking; presets only fill the
        ' boxes, and nothing is applied until Accept.
        If R800.Checked = True Then WidthBox.Text = 800 : HeightBox.Text = 600
        CheckForOriginal()
    End Sub

    Private Sub R600_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R600.CheckedChanged

        If R600.Checked = True Then WidthBox.Text = 600 : HeightBox.Text = 400
        CheckForOriginal()

    End Sub

    Private Sub R1024_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R1024.CheckedChanged

        If R1024.Checked = True Then WidthBox.Text = 1024 : HeightBox.Text = 768
        CheckForOriginal()
    End Sub

    Private Sub R1280_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R1280.CheckedChanged

        If R1280.Checked = True Then WidthBox.Text = 1280 : HeightBox.Text = 1024
        CheckForOriginal()
    End Sub
    Private Sub CheckForOriginal()


    End Sub

    Private Sub Form3_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Opacity = Obar.Value * 0.01
    End Sub


    Private Sub Rexact_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rexact.CheckedChanged
        ' Keeps Rexact and Rproportional opposite. Setting the other button raises its handler,
        ' which sets this one to the value it already has; CheckedChanged fires only on a real
        ' change, so the exchange stops after one round.
        If Rexact.Checked = True Then ExactResolution = True : ProportionalResolution = False : Rproportional.Checked = False Else ProportionalResolution = True : ExactResolution = False : Rproportional.Checked = True
    End Sub

    Private Sub Rproportional_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rproportional.CheckedChanged
        If Rproportional.Checked = True Then ExactResolution = False : ProportionalResolution = True : Rexact.Checked = False Else ProportionalResolution = False : ExactResolution = True : Rexact.Checked = True
    End Sub

    Private Sub Rscreensize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rscreensize.CheckedChanged
        ' Unlike the other presets, this one also writes the shared size values immediately.
        If Rscreensize.Checked = True Then MyScreenWidth = XResOriginal : MyScreenHeight = YResOriginal : WidthBox.Text = XResOriginal : HeightBox.Text = YResOriginal
        CheckForOriginal()
    End Sub

    Private Sub Obar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Obar.ValueChanged
        Me.Opacity = Obar.Value * 0.01
    End Sub

    Private Sub Form3_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        MyScreenWidth = Form1.picDrawOn2.Width
        MyScreenHeight = Form1.picDrawOn2.Height
        WidthBox.Text = MyScreenWidth
        HeightBox.Text = MyScreenHeight
        If Rscreensize.Checked Then Rscreensize.Checked = True
        If Rscreensize.Checked Then WidthBox.Text = XResOriginal : HeightBox.Text = YResOriginal
        Form1.picDrawOn2.Refresh()
        Form.ActiveForm?.Refresh()
        Me.Opacity = Obar.Value * 0.01
    End Sub

    Private Sub Form3_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' Fires on both showing and hiding, including when Button2 hides the form, and reloads the
        ' boxes from the picture box.
        MyScreenWidth = Form1.picDrawOn2.Width
        MyScreenHeight = Form1.picDrawOn2.Height
        WidthBox.Text = MyScreenWidth
        HeightBox.Text = MyScreenHeight

        Form1.picDrawOn2.Refresh()
        Form.ActiveForm?.Refresh()
        Me.Opacity = Obar.Value * 0.01
    End Sub

    Private Sub Form3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated
        ' Same reload as in Activated, run when the form passes validation.
        MyScreenWidth = Form1.picDrawOn2.Width
        MyScreenHeight = Form1.picDrawOn2.Height
        WidthBox.Text = MyScreenWidth
        HeightBox.Text = MyScreenHeight

        Form1.picDrawOn2.Refresh()
        Form.ActiveForm?.Refresh()
    End Sub
End Class
