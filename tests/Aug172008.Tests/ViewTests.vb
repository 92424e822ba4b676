Imports System.IO

Public Class ViewTests

    ''' <summary>Paints a red square at the canvas' top left, as a picture to keep or clear.</summary>
    Private Shared Sub PaintRed(ByVal f As Form1)
        Using g = Graphics.FromImage(f.picDrawOn.Image)
            g.FillRectangle(Brushes.Red, 0, 0, 40, 40)
        End Using
    End Sub

    Private Shared Function IsRed(ByVal f As Form1) As Boolean
        Return DirectCast(f.picDrawOn.Image, Bitmap).GetPixel(20, 20).ToArgb() = Color.Red.ToArgb()
    End Function

    Private Shared Sub ClickAnswered(ByVal Item As MenuItem, ByVal Title As String)
        Answer(Title, Sub(q) ClickButton(q, "No"))
        Item.PerformClick()
    End Sub

    <Fact>
    Public Sub CanvasSizeItemsResizeAndKeepOrClearThePicture()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            ClickAnswered(f.mnuEditClearScreen, "SCREEN WILL BE ERASED")
            Assert.Equal(New Size(XRes, YRes), f.picDrawOn.Size)
            PaintRed(f)
            Dim W = f.picDrawOn.Width, H = f.picDrawOn.Height
            ClickAnswered(f.mnuChangePicSize, "IMAGE SIZE WILL BE ALTERED")
            Assert.True(frmPicSize.Visible And f.mnuChangePicSize.Checked)
            frmPicSize.PicSizeIncrease.PerformClick()
            Mouse(f.picDrawOn, "MouseMove", 300, 300)
            Assert.Equal(New Size(Int(W * 1.1), Int(H * 1.1)), f.picDrawOn.Size)
            frmPicSize.PicSizeDecrease.PerformClick()
            Mouse(f.picDrawOn, "MouseMove", 300, 300)
            Assert.Equal(New Size(Int(Int(W * 1.1) / 1.1), Int(Int(H * 1.1) / 1.1)), f.picDrawOn.Size)
            Assert.True(IsRed(f))
            frmPicSize.PicSizeAccept.PerformClick()
            Mouse(f.picDrawOn, "MouseMove", 300, 300)
            Assert.False(f.mnuChangePicSize.Checked)
            Dim Kept = f.picDrawOn.Size
            ClickAnswered(f.mnuEditClearScreenPicSize, "SCREEN WILL BE ERASED")
            Assert.Equal(Kept, f.picDrawOn.Size)
            Assert.False(IsRed(f))
            PaintRed(f)
            ClickAnswered(f.mnuPicViewSetSize, "IMAGE SIZE WILL BE ALTERED")
            Assert.True(frmScreen.Visible)
            frmScreen.R800.Checked = True
            frmScreen.ScreenWidthAccept.PerformClick()
            Mouse(f.picDrawOn, "MouseMove", 300, 300)
            Assert.Equal(New Size(800, 600), f.picDrawOn.Size)
            Assert.True(IsRed(f))
            ClickAnswered(f.mnuPicViewNormal, "SCREEN WILL BE ERASED")
            Assert.Equal(New Size(XResOriginal, YResOriginal), f.picDrawOn.Size)
            Assert.False(IsRed(f))
        Finally
            frmScreen.Hide()
            f.Dispose()
        End Try
    End Sub
End Class
