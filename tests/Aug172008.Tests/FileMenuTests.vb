Imports System.IO

Public Class FileMenuTests

    Private Shared Iterator Function All(ByVal Parent As Control) As IEnumerable(Of Control)
        For Each C As Control In Parent.Controls
            Yield C
            For Each D In All(C)
                Yield D
            Next
        Next
    End Function

    ''' <summary>Answers the file dialog titled titlePart with this file name, or cancels it when Nothing.</summary>
    Private Shared Sub PickFile(ByVal titlePart As String, ByVal Name As String)
        Answer(titlePart, Sub(w)
                              For Each C In All(w)
                                  If TypeOf C Is ComboBox AndAlso DirectCast(C, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then C.Text = Name
                              Next
                              For Each C In All(w)
                                  If TypeOf C Is Button AndAlso (If(Name Is Nothing, C.Text = "Cancel", C.Text = "Open" Or C.Text = "Save")) Then DirectCast(C, Button).PerformClick() : Return
                              Next
                          End Sub)
    End Sub

    ''' <summary>Types into the InputBox titled titlePart and presses OK.</summary>
    Private Shared Sub TypeInto(ByVal titlePart As String, ByVal Text As String)
        Answer(titlePart, Sub(w)
                              For Each C In All(w)
                                  If TypeOf C Is TextBox Then C.Text = Text
                              Next
                              ClickButton(w, "OK")
                          End Sub)
    End Sub

    ''' <summary>Presses OK on the message box titled titlePart, passing over the main window, whose title holds it too.</summary>
    Private Shared Sub PressOK(ByVal titlePart As String, ByVal Main As Form)
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               For Each Open As Form In Application.OpenForms
                                   If Open IsNot Main AndAlso Open.Visible AndAlso Open.Text.Contains(titlePart) Then T.Stop() : ClickButton(Open, "OK") : Exit For
                               Next
                           End Sub
        T.Start()
    End Sub

    Private Shared Function Picture(ByVal Folder As String, ByVal Name As String, ByVal Back As Color, ByVal W As Integer, ByVal H As Integer) As String
        Dim Bmp As New Bitmap(W, H)
        Using G = Graphics.FromImage(Bmp)
            G.Clear(Back)
            G.FillRectangle(Brushes.Blue, 0, 0, W \ 2, H \ 2)
        End Using
        Dim P = Path.Combine(Folder, Name)
        Bmp.Save(P, Imaging.ImageFormat.Bmp)
        Bmp.Dispose()
        Return P
    End Function

    Private Shared Function Pixel(ByVal Box As PictureBox, ByVal X As Integer, ByVal Y As Integer) As Color
        Return DirectCast(Box.Image, Bitmap).GetPixel(X, Y)
    End Function

    Private Shared Sub Open(ByVal Item As MenuItem, ByVal Name As String)
        PickFile("OPEN an Image File", Name)
        Item.PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub OpenPlacesThePictureOnTheScreenOrTheClipboard()
        Dim Folder = NewWorkFolder()
        Dim Red = Picture(Folder, "red.bmp", Color.Red, 300, 200)
        Dim Green = Picture(Folder, "green.bmp", Color.Lime, 120, 80)
        Dim f = StartBehindLicense()
        Try
            Open(f.mnuFileOpenNoClipboard, Red)
            Assert.Equal(New Size(300, 200), f.picDrawOn.Size)
            Assert.Equal(Color.Red.ToArgb, Pixel(f.picDrawOn, 250, 150).ToArgb)
            Assert.Equal(Color.Blue.ToArgb, Pixel(f.picDrawOn, 10, 10).ToArgb)
            Assert.True(f.mnuFileOpenNoClipboard.Checked)

            Open(f.mnuFileOpenReplaceClipboard, Nothing)
            Assert.Equal(New Size(300, 200), f.picDrawOn.Size)
            Assert.Equal(Color.Red.ToArgb, Pixel(f.picDrawOn, 250, 150).ToArgb)

            Open(f.mnuFileOpenReplaceClipboardOnly, Green)
            Assert.Equal(New Size(300, 200), f.picDrawOn.Size)
            Assert.Equal(New Size(120, 80), f.CopyHold.Image.Size)
            Dim Held = DirectCast(Aug_17_2008.Clipboard.GetDataObject().GetData(DataFormats.Bitmap), Bitmap)
            Assert.Equal(Color.Lime.ToArgb, Held.GetPixel(100, 70).ToArgb)

            Open(f.mnuFileOpenReplaceClipboard, Green)
            Assert.Equal(New Size(120, 80), f.picDrawOn.Size)
            Assert.Equal(Color.Lime.ToArgb, Pixel(f.picDrawOn, 100, 70).ToArgb)

            ' 255 less the soft value, over 255, is the opacity the picture is drawn with.
            ColorSoftValue = 155
            Open(f.mnuFileOpenTransNoClipboard, Red)
            Assert.InRange(CInt(Pixel(f.picDrawOn, 250, 150).A), 95, 105)
            Open(f.mnuFileOpenTransScreenAndClipboard, Green)
            Assert.InRange(CInt(Pixel(f.picDrawOn, 100, 70).A), 95, 105)
            Assert.InRange(CInt(DirectCast(f.CopyHold.Image, Bitmap).GetPixel(100, 70).A), 95, 105)
            Assert.Equal(New Size(120, 80), f.picHold.Image.Size)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SavedAndOpenedPicturesAreListedAndReopen()
        Dim Folder = NewWorkFolder()
        Dim Red = Picture(Folder, "red.bmp", Color.Red, 300, 200)
        Dim Green = Picture(Folder, "green.bmp", Color.Lime, 120, 80)
        Dim Saved = Path.Combine(Folder, "saved.bmp")
        Dim f = StartBehindLicense()
        Try
            Open(f.mnuFileOpenNoClipboard, Red)
            f.mnuOptionbmp.PerformClick()
            PickFile("Save As", Saved)
            PressOK("saved.bmp", f)
            f.mnuFileSaveAs.PerformClick()
            Open(f.mnuFileOpenNoClipboard, Green)
            Assert.Equal(Saved, File.ReadAllLines(Path.Combine(Folder, "NetDrawWorkFiles", "LastFileSaved.txt"))(1))

            f.mnuFileOpenLastSaved.PerformClick()
            Assert.Equal(New Size(300, 200), f.picDrawOn.Size)
            Assert.Equal(Color.Red.ToArgb, Pixel(f.picDrawOn, 250, 150).ToArgb)

            Open(f.mnuFileOpenNoClipboard, Green)
            f.mnuFileOpenRecent.PerformClick()
            Application.DoEvents()
            Dim List = DirectCast(frmRecents.Controls.Find("listBox1", True)(0), ListBox)
            Assert.Equal(5, List.Items.Count)
            List.SelectedIndex = 1
            Mouse(f.picDrawOn, "MouseMove", 10, 10)
            Assert.Equal(New Size(300, 200), f.picDrawOn.Size)
            Assert.Equal(Color.Red.ToArgb, Pixel(f.picDrawOn, 250, 150).ToArgb)
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
