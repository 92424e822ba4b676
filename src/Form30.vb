''' <summary>
''' Turns the picture in Form1.copyHold2 into either a black-and-white threshold image or an
''' embossed image, and shows the result in Form1.picDrawOn2. Each tool copies the source into the
''' shared MyCopyHoldBitMap and puts that copy back into copyHold2. It then reads pixels from a
''' second copy and writes the results into the first. Pressing a track bar first restores both
''' picture boxes from Form1.picHold2, and releasing it reruns the matching tool. Each slider change
''' therefore starts from the restored image rather than from the last result.
''' </summary>
Public Class Form30

    Private SatConstant As Single = 0.003921569
    Private FirstCalc As Boolean = True
    Private img As Drawing.Image
    Private _saturation As Single = 1


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The caption and colour change is repainted at once with Refresh, because the pixel loop
        ' that follows runs on the UI thread and blocks normal painting until it ends.
        Button1.Text = "PLEASE WAIT"
        Button1.BackColor = Color.SeaGreen
        Button1.Refresh()
        NewCalcImage()
    End Sub
    Private Sub Emboss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emboss.Click
        Emboss.Text = "PLEASE WAIT"
        Emboss.BackColor = Color.SeaGreen
        Emboss.Refresh()
        EmbossImage()

    End Sub
    Private Sub EmbossImage()

        On Error Resume Next
        Dim Startpoint As Integer
        Dim r, g, b, rt, gt, bt As Integer
        Dim EndI, EndJ As Integer
        Dim p As Bitmap
        Dim g1 As Graphics
        Cursor.Current = Cursors.WaitCursor
        ' Replacing copyHold2's image with this new bitmap means that repeated runs build on the
        ' previous result, unless Button3_Click has restored picHold2 first.
        MyCopyHoldBitMap = New Bitmap(Form1.copyHold2.Image)
        Form1.copyHold2.Image = MyCopyHoldBitMap
        g1 = Graphics.FromImage(MyCopyHoldBitMap)
        p = New Bitmap(Form1.copyHold2.Image)
        ' The loops run from 2 to Width-2 and Height-2, so reading the neighbour at (J+1, I+1)
        ' reaches at most Width-1 and Height-1 and stays in bounds. The outer two-pixel border
        ' keeps its source colours.
        EndI = p.Width - 2
        EndJ = p.Height - 2
        Startpoint = 2
        For I = Startpoint To EndJ
            For J = 2 To EndI
                CurPixel = p.GetPixel(J, I)
                TargetPixel = p.GetPixel(J + 1, I + 1)
                ' The lighting offset is |TrackBar2.Value - 280|. For example, a value of 152
                ' gives 128, so flat areas where a pixel equals its neighbour come out mid-grey.
                LightConstant = System.Math.Abs(-280 + TrackBar2.Value)
                r = CurPixel.R
                g = CurPixel.G
                b = CurPixel.B
                rt = TargetPixel.R
                gt = TargetPixel.G
                bt = TargetPixel.B
                ' Each channel becomes the pixel minus its lower-right neighbour plus the offset.
                ' For example, r=100, rt=60 and an offset of 128 give 168. Results are then
                ' clamped to 0..255.
                rr = r - rt + LightConstant
                gg = g - gt + LightConstant
                bb = b - bt + LightConstant
                If rr > 255 Then rr = 255
                If gg > 255 Then gg = 255
                If bb > 255 Then bb = 255
                If rr < 0 Then rr = 0
                If gg < 0 Then gg = 0
                If bb < 0 Then bb = 0
                If rr > 160 And rr < 170 And gg > 160 And gg < 170 And bb > 160 And bb < 170 Then
                    r = 170
                    g = 170
                    b = 170
                    MyCopyHoldBitMap.SetPixel(J, I, Color.FromArgb(r, g, b))
                Else
                    If rr > 170 And rr < 190 And gg > 170 And gg < 190 And bb > 170 And bb < 190 Then
                        r = 255
                        g = 255
                        b = 255
                        MyCopyHoldBitMap.SetPixel(J, I, Color.FromArgb(r, g, b))
                    End If
                    MyCopyHoldBitMap.SetPixel(J, I, Color.FromArgb(255, rr, gg, bb))
                End If
                MyCopyHoldBitMap.SetPixel(J, I, Color.FromArgb(255, rr, gg, bb))
            Next
        Next
        Form1.picDrawOn2.Image = MyCopyHoldBitMap
        Emboss.Text = "Emboss Now"
        Emboss.BackColor = Color.Beige
        Emboss.Refresh()
        Form1.picDrawOn2.Image = MyCopyHoldBitMap
        Form1.picDrawOn2.Refresh()
        g1.Dispose()
        FromForm28 = True
        FromForm30 = True
        p.Dispose()
        Label3.Text = CStr(TrackBar2.Value)
    End Sub
    Private Sub NewCalcImage()
        Dim BitMapStart As System.Drawing.Bitmap
        Dim backBitmap As New Bitmap(Form1.picDrawOn2.Width, Form1.picDrawOn2.Height)
        Dim TargetGraphics As Graphics
        Dim FinalColor As Color
        Dim red, blue, green As Integer
        Dim startJ, startI As Integer
        Dim endJ, endI As Integer
        Dim currentpix As System.Drawing.Color


        TargetGraphics = System.Drawing.Graphics.FromImage(backBitmap)
        ' Pixels are read from BitMapStart, a separate copy, while MyCopyHoldBitMap receives the
        ' output.
        MyCopyHoldBitMap = New System.Drawing.Bitmap(Form1.copyHold2.Image)
        Form1.copyHold2.Image = MyCopyHoldBitMap
        BitMapStart = New System.Drawing.Bitmap(Form1.copyHold2.Image)
        endJ = BitMapStart.Width - 1
        endI = BitMapStart.Height - 1
        startJ = 0
        startI = 0
        For I = startI To endI
            For J = startJ To endJ
                currentpix = BitMapStart.GetPixel(J, I)
                red = currentpix.R
                currentpix = BitMapStart.GetPixel(J, I)
                green = currentpix.G
                currentpix = BitMapStart.GetPixel(J, I)
                blue = currentpix.B
                ' A pixel turns white if any one channel reaches the TrackBar1 threshold, and
                ' black only when all three are below it. With a threshold of 212, (220,10,10)
                ' becomes white and (200,200,200) becomes black.
                If red >= TrackBar1.Value Then
                    FinalColor = Color.White
                Else
                    If green >= TrackBar1.Value Then
                        FinalColor = Color.White
                    Else
                        If blue >= TrackBar1.Value Then
                            FinalColor = Color.White
                        Else
                            FinalColor = Color.Black
                        End If
                    End If
                End If
                ' FromArgb(255, ...) forces every output pixel to be fully opaque.
                MyCopyHoldBitMap.SetPixel(J, I, Color.FromArgb(255, FinalColor))
            Next
        Next


        Form1.picDrawOn2.Image = backBitmap
        Button1.Text = "Change To Black and White"
        Button1.BackColor = Color.Beige
        Button1.Refresh()
        Form1.picDrawOn2.Image = MyCopyHoldBitMap
        Form1.picDrawOn2.Refresh()
        TargetGraphics.Dispose()
        backBitmap.Dispose()
        FromForm28 = True
        FromForm30 = True
        BitMapStart.Dispose()
        Label3.Text = CStr(TrackBar1.Value)

    End Sub
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        ' Label3 is shared by both sliders, so it shows whichever slider was moved last.
        Label3.Text = CStr(TrackBar1.Value)
        TrackBar1.Refresh()
    End Sub

    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        Label3.Text = CStr(TrackBar2.Value)
        TrackBar2.Refresh()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The form is only hidden, not closed, so its slider values remain for the next time it is
        ' shown.
        Me.Visible = False
        FromStop30 = True
        Dim p As New Point(150, 150)
        ' Cursor.Position uses screen coordinates, so the pointer moves to (150,150) on the
        ' screen, not within the form.
        Cursor.Position = p
    End Sub

    Private Sub Form30_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 212 is the starting threshold for the black-and-white tool.
        TrackBar1.Value = 212
    End Sub
    Private Sub Form30_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        img = Form1.picDrawOn2.Image
        ' The threshold is reset only once per FromStart30 request, because the flag is cleared
        ' here. Later activations keep the user's slider value.
        If FromStart30 = True Then
            FromStart30 = False
            TrackBar1.Value = 212
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Visible = True
        ' Both picture boxes are given the picHold2 image object itself. The tools copy it with
        ' New Bitmap before writing, so the picHold2 image is not drawn on.
        Form1.picDrawOn2.Image = Form1.picHold2.Image
        Form1.picDrawOn2.Refresh()
        Form1.copyHold2.Image = Form1.picHold2.Image
        Form1.copyHold2.Refresh()
        img = Form1.picDrawOn2.Image
        FirstCalc = True
    End Sub

    Private Sub TrackBar1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar1.MouseUp
        ' Releasing the slider reruns the threshold at its new value. The matching MouseDown has
        ' already restored the unprocessed image.
        Button1_Click(sender, e)
    End Sub

    Private Sub TrackBar2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar2.MouseUp
        Emboss_Click(sender, e)
    End Sub

    Private Sub TrackBar1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar1.MouseDown
        ' Pressing either slider restores the original image first, so the effect applied on
        ' release does not stack on earlier results.
        Button3_Click(sender, e)
    End Sub

    Private Sub TrackBar2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar2.MouseDown
        Button3_Click(sender, e)
    End Sub


End Class
