''' <summary>
''' The PAINT menu. Its draw functions read Control.MouseButtons, so strokes are made with real X
''' input (xdotool) on the shown window, and the canvas pixels are read back.
''' </summary>
Public Class PaintTests

    ''' <summary>Drags the pointer with the left button held from one canvas point to another.</summary>
    Private Shared Sub Drag(ByVal f As Form1, ByVal X0 As Integer, ByVal Y0 As Integer, ByVal X1 As Integer, ByVal Y1 As Integer)
        Behind.Drag(f, Enumerable.Range(0, 26).Select(Function(I) New Point(X0 + (X1 - X0) * I \ 25, Y0 + (Y1 - Y0) * I \ 25)).ToArray())
    End Sub

    ''' <summary>The canvas pixels of a band of rows that are not the blank canvas colour.</summary>
    Private Shared Function Ink(ByVal f As Form1, ByVal Top As Integer, ByVal Bottom As Integer, Optional ByVal Left As Integer = 450, Optional ByVal Right As Integer = 950) As List(Of Color)
        Dim Canvas = DirectCast(f.picDrawOn.Image, Bitmap), Found As New List(Of Color)
        For Y = Top To Bottom
            For X = Left To Right
                Dim C = Canvas.GetPixel(X, Y)
                If C.ToArgb() <> Color.White.ToArgb() Then Found.Add(C)
            Next
        Next
        Return Found
    End Function

    Private Shared Sub Paint(ByVal f As Form1, ByVal Item As MenuItem, ByVal Row As Integer)
        Item.PerformClick()
        Drag(f, 500, Row, 900, Row)
    End Sub

    ''' <summary>Pixels that are more blue than red, and more red than blue.</summary>
    Private Shared Function Blue(ByVal Found As List(Of Color)) As Integer
        Return Found.FindAll(Function(C) C.B > C.R + 10).Count
    End Function

    Private Shared Function Red(ByVal Found As List(Of Color)) As Integer
        Return Found.FindAll(Function(C) C.R > C.B + 10).Count
    End Function

    ''' <summary>How dark the painted pixels are on average, 0 to 765.</summary>
    Private Shared Function Mean(ByVal Found As List(Of Color)) As Double
        Return Found.Average(Function(C) 765 - CInt(C.R) - C.G - C.B)
    End Function

    ''' <summary>The spray items start from the last spray colours, which earlier tests in this process change.</summary>
    Private Shared Sub LastSprayColours()
        LSPCC = Color.Black
        LSPPC = Color.Orange
        LSPT = 55
    End Sub

    <Fact>
    Public Sub PaintBrushesPaintOneAndTwoColours()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            Paint(f, f.mnuPaintBrushLarge, 200)
            Assert.True(f.mnuPaintBrushLarge.Checked)
            Dim One = Ink(f, 170, 230)
            Assert.True(Red(One) > 500)
            Assert.Equal(0, Blue(One))
            Paint(f, f.mnuPaintBrush2Larger, 350)
            Assert.False(f.mnuPaintBrushLarge.Checked)
            Assert.True(f.mnuPaintBrush2Larger.Checked)
            Dim Two = Ink(f, 320, 380)
            Assert.True(Red(Two) > 200 AndAlso Blue(Two) > 200)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SprayVolumeAndBlendChangeTheSpray()
        NewWorkFolder()
        LastSprayColours()
        Dim f = StartBehindLicense()
        Try
            f.mnuPaintingSprayRegular.PerformClick()
            f.mnuPaintSetLow.PerformClick()
            Drag(f, 500, 200, 900, 200)
            Assert.True(PaintLowVolume AndAlso f.mnuPaintSetLow.Checked AndAlso Not f.mnuPaintSetHigh.Checked)
            f.mnuPaintSetHigh.PerformClick()
            Drag(f, 500, 350, 900, 350)
            Assert.True(Not PaintLowVolume AndAlso f.mnuPaintSetHigh.Checked AndAlso Not f.mnuPaintSetLow.Checked)
            Assert.True(Ink(f, 300, 370).Count > 3 * Ink(f, 150, 220).Count)
            ' The spray reaches up to its pen width of 40 above the pointer.
            Assert.True(Ink(f, 315, 335).Count > 100)

            ' A fast blend fades the spray along the stroke; slow and medium blend too, but slower.
            f.mnuPaintBlendFast.PerformClick()
            Assert.True(SprayBlend AndAlso BlendSpeed = 0 AndAlso f.mnuPaintBlendFast.Checked AndAlso Not f.mnuPaintBlendOFF.Checked)
            Drag(f, 500, 500, 900, 500)
            Assert.True(Mean(Ink(f, 450, 520, 480, 600)) > 1.15 * Mean(Ink(f, 450, 520, 780, 900)))
            f.mnuPaintBlendSlow.PerformClick()
            Assert.True(SlowSprayBlend AndAlso BlendSpeed = 3 AndAlso f.mnuPaintBlendSlow.Checked AndAlso Not f.mnuPaintBlendFast.Checked)
            f.mnuPaintBlendMedium.PerformClick()
            Assert.True(MediumSprayBlend AndAlso Not SlowSprayBlend AndAlso f.mnuPaintBlendMedium.Checked)
            f.mnuPaintBlendOFF.PerformClick()
            Assert.True(Not SprayBlend AndAlso Not BlendToPrevious AndAlso f.mnuPaintBlendOFF.Checked AndAlso Not f.mnuPaintBlendMedium.Checked)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SprayPaintsStreaksOneTwoAndManyColours()
        NewWorkFolder()
        LastSprayColours()
        Dim f = StartBehindLicense()
        Try
            Paint(f, f.mnuPaintingSprayStreak, 130)
            Assert.True(Ink(f, 80, 150).FindAll(Function(C) C.ToArgb() = Color.BlueViolet.ToArgb()).Count > 20)
            Paint(f, f.mnuPaintingSprayFine, 230)
            Dim Fine = Ink(f, 180, 250)
            Assert.True(Fine.Count > 300 AndAlso Fine.TrueForAll(Function(C) C.R = C.G AndAlso C.G = C.B))
            Paint(f, f.mnuPaintingSpray2Thick, 330)
            Assert.True(Ink(f, 280, 350).FindAll(Function(C) C.R > C.B + 80).Count > 100)
            Paint(f, f.mnuPaintingKnife90, 430)
            Assert.True(Ink(f, 380, 450).Count > 100)
            Paint(f, f.mnuPaintingSprayTextured2Large, 530)
            Assert.True(Ink(f, 460, 560).Count > 300)
            Paint(f, f.mnuPaintingSprayColorsThin, 630)
            Dim Many = Ink(f, 580, 660).ConvertAll(Function(C) C.ToArgb())
            Assert.True(Many.Distinct().Count() > 30)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub OilChalkWaterGlazeAndSmudge()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            Paint(f, f.mnuPaintOilBrush, 150)
            Assert.True(Red(Ink(f, 110, 200)) > 5000)
            Paint(f, f.mnPaintChalkHard, 300)
            Assert.True(Ink(f, 260, 340).Count > 3000)
            Paint(f, f.mnuPaintWater, 450)
            Assert.True(Blue(Ink(f, 400, 500)) > 3000)
            Paint(f, f.mnuPaintingSoftSquare, 600)
            Assert.True(Blue(Ink(f, 560, 640)) > 3000)
            ' Smudging to the right towards the oil paint picks up its red ahead of the stroke and
            ' lays it on the blank canvas before the paint.
            f.mnuPaintSmudge.PerformClick()
            Dim Before = Red(Ink(f, 100, 200, 300, 470))
            Drag(f, 300, 125, 520, 125)
            Assert.True(Red(Ink(f, 100, 200, 300, 470)) > Before + 100)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PatternsPaintTheChosenHatch()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        ' Leaving the intro asks to save the canvas that earlier tests left unsaved.
        Dim Unsaved = Answer("SCREEN WILL BE ERASED", Sub(w) ClickButton(w, "No"))
        Try
            f.mnuPaintingPatterns.PerformClick()
            Assert.True(frmHatch.Visible AndAlso SeeForm8 AndAlso MyHatch)
            frmHatch.lBoxHatch.SelectedIndex = 1
            Mouse(frmHatch.lBoxHatch, "Click", 0, 0)
            Assert.Equal(4, HatchNumber)
            Drag(f, 500, 400, 900, 400)
            Dim Hatch = Ink(f, 340, 460)
            Assert.True(Hatch.Count > 1000)
            Mouse(frmHatch.labHatchHide, "Click", 0, 0)
            Assert.False(frmHatch.Visible)
        Finally
            Unsaved.Stop()
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ObjectsPaintTheChosenTexturePicture()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        ' Leaving the intro asks to save the canvas that earlier tests left unsaved.
        Dim Unsaved = Answer("SCREEN WILL BE ERASED", Sub(w) ClickButton(w, "No"))
        Try
            f.mnuPaintingObjects.PerformClick()
            Assert.True(frmTexture.Visible AndAlso SeeForm9 AndAlso MyTexture)
            frmTexture.lBoxTexture.SelectedIndex = 3
            Mouse(frmTexture.lBoxTexture, "Click", 0, 0)
            Assert.Equal("Clouds 1", frmTexture.Text)
            Dim Picture = DirectCast(frmTexture.PictureBox1.Image, Bitmap).GetPixel(1, 1).ToArgb()
            Drag(f, 500, 400, 900, 400)
            Assert.True(Ink(f, 340, 460).FindAll(Function(C) C.ToArgb() = Picture).Count > 5000)
            ' The see-through objects blend the part of the user's picture under the pointer into
            ' the canvas by the transparency value (a plain blue picture as large as the canvas
            ' here: libgdiplus draws no indexed GIF through a colour matrix).
            Dim Own = IO.Path.Combine(IO.Directory.GetCurrentDirectory(), "blue.bmp")
            Using Plain As New Bitmap(1000, 800, Imaging.PixelFormat.Format24bppRgb), Gb = Graphics.FromImage(Plain)
                Gb.Clear(Color.Blue)
                Plain.Save(Own, Imaging.ImageFormat.Bmp)
            End Using
            f.mnuPaintingTransObjects.PerformClick()
            ColorSoftValue = 200
            PickFile("Open", Own)
            frmTexture.lBoxTexture.SelectedIndex = 0
            Mouse(frmTexture.lBoxTexture, "Click", 0, 0)
            Drag(f, 500, 600, 900, 600)
            Dim Blended = Ink(f, 540, 660)
            Assert.True(Blended.Count > 5000)
            Assert.Empty(Blended.FindAll(Function(C) C.B = 255 And C.R < 40))
        Finally
            Unsaved.Stop()
            frmTexture.Hide()
            f.Dispose()
        End Try
    End Sub
End Class
