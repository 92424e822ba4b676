Public Class Form9
    Private Sub labTextureHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labTextureHide.Click
        Aug_17_2008.frmTexture.Hide()
        Aug_17_2008.SeeForm9 = False
    End Sub
    Private Sub lBoxTexture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lBoxTexture.Click
        ' A missing or unreadable image file makes the load fail without an error message, and the
        ' preview shows the previous image.
        On Error Resume Next
        Dim TextureNum As Integer = lBoxTexture.SelectedIndex
        Dim TextureName As String = lBoxTexture.SelectedItem
        Me.Text = TextureName
        ' The flag set by an earlier browse is turned into MyTexture and FirstPaintObject on the
        ' next click, and then cleared.
        If MyOwnTexture = True Then
            Aug_17_2008.MyTexture = True
            Aug_17_2008.FirstPaintObject = True
            Aug_17_2008.MyOwnTexture = False
        End If
        Me.Text = TextureName
        ' Preset rows name GIF files. For example, "Clouds 1" loads
        ' SaveCPath\TexturePictures\Clouds 1.gif.
        TextureFile = TextureName & ".gif"
        If TextureName = "Browse For My Textures" Then
            ' This is set before the dialog opens, so it stays True even if no file is chosen.
            Aug_17_2008.MyOwnTexture = True
            OpenFileDialog1.Filter = "Images|*.GIF;*.TIF;*.JPG;*.BMP"
            OpenFileDialog1.ShowDialog()
            If OpenFileDialog1.FileName = "" Then Exit Sub
            TextureFile = OpenFileDialog1.FileName
            Dim i As Image = PictureBox1.Image
            i = Image.FromFile(TextureFile)
            PictureBox1.Image() = i


            PictureBox1.Refresh()
        Else
            Dim i As Image = PictureBox1.Image
            Dim FullFilePath As String = Aug_17_2008.SaveCPath & "/TexturePictures/" & TextureFile
            i = Image.FromFile(FullFilePath)
            PictureBox1.Image() = i
            PictureBox1.Refresh()
        End If

    End Sub

    Private Sub Form9_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Aug_17_2008.frmTexture.Hide()
        Aug_17_2008.frmTexture.Dispose()
    End Sub
End Class
