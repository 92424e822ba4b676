''' <summary>
''' Lets the user pick a texture from a list or browse for an image file, shows a preview in
''' PictureBox1, and records the choice in TextureFile and in flags on Aug_17_2008. Each ordinary
''' list item names a GIF under SaveCPath/TexturePictures. The browse item opens a file dialog
''' instead. Hiding keeps the form alive and clears SeeForm9, while closing disposes the shared
''' frmTexture.
''' </summary>
Public Class Form9
    Private Sub labTextureHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labTextureHide.Click
        Aug_17_2008.frmTexture.Hide()
        Aug_17_2008.SeeForm9 = False
    End Sub
    Private Sub lBoxTexture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lBoxTexture.Click
        ' Any failing statement is skipped. If LoadImageCopy throws, for example because the file
        ' is missing, i keeps the image read from PictureBox1 just before the call. Then old Is i,
        ' nothing is disposed, and the preview stays unchanged.
        On Error Resume Next
        Dim TextureNum As Integer = lBoxTexture.SelectedIndex
        Dim TextureName As String = lBoxTexture.SelectedItem
        Me.Text = TextureName
        If MyOwnTexture = True Then
            Aug_17_2008.MyTexture = True
            Aug_17_2008.FirstPaintObject = True
            Aug_17_2008.MyOwnTexture = False
        End If
        Me.Text = TextureName
        ' An item such as "Stone" becomes "Stone.gif". This runs before the browse check, so if
        ' the dialog is cancelled, TextureFile keeps "Browse For My Textures.gif".
        TextureFile = TextureName & ".gif"
        If TextureName = "Browse For My Textures" Then
            ' This is set only after a file is chosen in the dialog.
            OpenFileDialog1.Filter = "Images|*.GIF;*.TIF;*.JPG;*.BMP"
            If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            If OpenFileDialog1.FileName = "" Then Exit Sub
            Aug_17_2008.MyOwnTexture = True
            TextureFile = OpenFileDialog1.FileName
            Dim i As Image = PictureBox1.Image
            i = LoadImageCopy(TextureFile)
            Dim old As Image = PictureBox1.Image
            PictureBox1.Image() = i
            ' The new bitmap is put in place before the old one is disposed, so the box never
            ' holds a disposed image. The identity check stops the image on display from being
            ' disposed.
            If old IsNot Nothing AndAlso old IsNot i Then old.Dispose()


            PictureBox1.Refresh()
        Else
            Dim i As Image = PictureBox1.Image
            Dim FullFilePath As String = Aug_17_2008.SaveCPath & "/TexturePictures/" & TextureFile
            i = LoadImageCopy(FullFilePath)
            Dim old As Image = PictureBox1.Image
            PictureBox1.Image() = i
            If old IsNot Nothing AndAlso old IsNot i Then old.Dispose()
            PictureBox1.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Image.FromFile keeps the file open for as long as the image lives. Copying it into a new
    ''' Bitmap and disposing the source right away releases the file while the copy stays usable.
    ''' </summary>
    Private Function LoadImageCopy(ByVal path As String) As Image
        Using src As Image = Image.FromFile(path)
            Return New Bitmap(src)
        End Using
    End Function

    Private Sub Form9_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Aug_17_2008.frmTexture.Hide()
        Aug_17_2008.frmTexture.Dispose()
    End Sub
End Class
