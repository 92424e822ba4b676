' Adjusts a tint through red, green and blue sliders. Each slider stores its value in Rset, Gset
' or Bset, shows the number, and previews the mixed colour in labBWcontrols. Button1 scales every
' pixel of Form1.copyHold2's image by those values and shows the result in Form1.picDrawOn2.
' lblRestore puts back picHold2's image instead. butClose resets all three sliders to 255 and
' hides frmBWcontrols.
Imports System.Drawing.Drawing2D
Public Class Form22

    Private Sub butClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClose.Click

        ' Setting every channel to 255 makes the next tint multiply each channel by 1, so the
        ' image is left unchanged.
        red.Value = 255 : showRed.Text = CStr(red.Value) : Rset = red.Value
        green.Value = 255 : showGreen.Text = CStr(green.Value) : Gset = green.Value
        blue.Value = 255 : showBlue.Text = CStr(blue.Value) : Bset = blue.Value : ShowColor()
        frmBWcontrols.Hide() : SeeForm22 = False : Cursor.Position = New Point(50, 50)
    End Sub
    ''' <summary>
    ''' The three scroll handlers keep the label text, the stored channel value and the preview
    ''' colour in step.
    ''' </summary>
    Private Sub red_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles red.Scroll

        showRed.Text = CStr(red.Value) : Rset = red.Value : ShowColor()

    End Sub
    Private Sub green_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles green.Scroll

        showGreen.Text = CStr(green.Value) : Gset = green.Value : ShowColor()

    End Sub
    Private Sub blue_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles blue.Scroll

        showBlue.Text = CStr(blue.Value) : Bset = blue.Value : ShowColor()

    End Sub
    Private Sub ShowColor()

        labBWcontrols.BackColor = Color.FromArgb(255, red.Value, green.Value, blue.Value)

    End Sub

    Private Sub NewCalcImage()
        Dim NewCopyHoldBitMap As New Bitmap(Form1.picDrawOn2.Width, Form1.picDrawOn2.Height)

        ' copyHold2 gets a fresh copy of its own image, and the loop writes into that copy. Reads
        ' come from a second copy, so already tinted pixels are never read back.
        MyCopyHoldBitMap = New Bitmap(Form1.copyHold2.Image)
        Form1.copyHold2.Image = MyCopyHoldBitMap
        Dim MyNEWmainPicBitMap As New Bitmap(Form1.copyHold2.Image)

        Dim ANWidth As Integer = MyNEWmainPicBitMap.Width - 1
        Dim AHeight As Integer = MyNEWmainPicBitMap.Height - 1


        ' Covers every pixel, from 0 to Width-1 and 0 to Height-1, one GetPixel and SetPixel call
        ' at a time.
        For I = 0 To AHeight
            For J = 0 To ANWidth

                ' Using / gives a Double ratio and Int truncates it. For example, Rset 128 on red
                ' 200 gives 128/255*200 = 100.39, which becomes 100.
                rr = Int((Rset / 255) * (MyNEWmainPicBitMap.GetPixel(J, I).R))
                gg = Int((Gset / 255) * (MyNEWmainPicBitMap.GetPixel(J, I).G))
                bb = Int((Bset / 255) * (MyNEWmainPicBitMap.GetPixel(J, I).B))

                ' Alpha is forced to 255, so any transparency in the source is lost.
                MyCopyHoldBitMap.SetPixel(J, I, Drawing.Color.FromArgb(255, rr, gg, bb))
            Next
        Next I

        Form1.picDrawOn2.Image = NewCopyHoldBitMap
        Button1.Text = "TINT" : Button1.BackColor = Color.Beige : Button1.Refresh()
        Form1.picDrawOn2.Image = MyCopyHoldBitMap : Form1.picDrawOn2.Refresh()
        ' These flags are set here for other code to read.
        FromForm28 = True : FromForm30 = True

        ' The read copy and the blank bitmap are disposed; MyCopyHoldBitMap stays shown in both picture boxes.
        MyNEWmainPicBitMap.Dispose() : NewCopyHoldBitMap.Dispose()
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The button text and colour are refreshed before the long loop runs, so the waiting state
        ' is visible.
        Button1.Text = "WAI T" : Button1.BackColor = Color.SeaGreen : Button1.Refresh()
        NewCalcImage()
    End Sub
    Private Sub lblRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRestore.Click
        Me.Visible = False : Cursor.Position = New Point(150, 150) : FromForm28 = True : Me.Visible = True
        Form1.picDrawOn2.Image = Form1.picHold2.Image : Form1.picDrawOn2.Refresh()
    End Sub

End Class
