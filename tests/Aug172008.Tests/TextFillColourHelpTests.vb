Imports System.IO

Public Class TextFillColourHelpTests

    ''' <summary>Types into the first text box of an input box and presses its OK button.</summary>
    Private Shared Sub TypeAndOK(ByVal Box As Form, ByVal Text As String)
        ' Look searches depth-first through every nested control; the Found Is Nothing check keeps
        ' the first text box met, even though the walk still visits all children after that.
        Dim Found As TextBox = Nothing
        Dim Look As Action(Of Control) = Sub(c)
                                             For Each Child As Control In c.Controls
                                                 If Found Is Nothing AndAlso TypeOf Child Is TextBox Then Found = DirectCast(Child, TextBox)
                                                 Look(Child)
                                             Next
                                         End Sub
        Look(Box)
        ' If the input box holds no text box, Found stays Nothing and this line throws.
        Found.Text = Text
        Box.AcceptButton.PerformClick()
    End Sub

    Private Shared Function FormField(ByVal f As Form1, ByVal Name As String) As Object
        ' Reads a non-public instance field by its name; a name that does not match leaves
        ' GetField returning Nothing, and the GetValue call then throws.
        Return GetType(Form1).GetField(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
    End Function

    Private Shared Function Canvas(ByVal f As Form1) As Bitmap
        ' The copy is independent of the canvas, so a shot taken before a click still shows the
        ' old pixels after the program draws again.
        Return New Bitmap(f.picDrawOn.Image)
    End Function

    ''' <summary>How many pixels within the square around (X, Y) differ between two shots.</summary>
    Private Shared Function Changed(ByVal Before As Bitmap, ByVal After As Bitmap, ByVal X As Integer, ByVal Y As Integer, ByVal Half As Integer) As Integer
        ' The square has 2*Half+1 pixels a side: Half 40 gives 81 by 81, which is 6561 pixels.
        ' Every pixel in it has to lie inside both bitmaps, or GetPixel throws.
        Dim N As Integer
        For i = X - Half To X + Half
            For j = Y - Half To Y + Half
                If Before.GetPixel(i, j) <> After.GetPixel(i, j) Then N += 1
            Next
        Next
        Return N
    End Function

    Private Shared Sub ClickCanvas(ByVal f As Form1, ByVal X As Integer, ByVal Y As Integer)
        ' The move comes before the press so the program has the click point before MouseDown. The
        ' DoEvents lets any queued window messages be handled before the caller looks at the
        ' canvas.
        Mouse(f.picDrawOn, "MouseMove", X, Y)
        Mouse(f.picDrawOn, "MouseDown", X, Y, MouseButtons.Left)
        Mouse(f.picDrawOn, "MouseUp", X, Y, MouseButtons.Left)
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub HelpShowsEachPageAndCloses()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            f.mnuHelp.PerformClick()
            Assert.True(frmHelp.Visible)
            ' Each anonymous item pairs a list index with the title that page is expected to show
            ' in the rich text box.
            For Each Page In {New With {.Index = 3, .Text = "Customer Support"}, New With {.Index = 6, .Text = "OverView"}, New With {.Index = 7, .Text = "Screen Area"}, New With {.Index = 8, .Text = "Drawing Tips"}, New With {.Index = 11, .Text = "My Notes"}}
                frmHelp.ListBoxHelp.SelectedIndex = Page.Index
                ' ListBox has no PerformClick, so the protected OnClick is invoked through
                ' reflection. This raises Click after SelectedIndex has been set, as a user's
                ' click would.
                GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmHelp.ListBoxHelp, {EventArgs.Empty})
                Assert.Equal(Page.Text, frmHelp.RichTextBox1.Text.Trim())
            Next
            frmHelp.Button1.PerformClick()
            Assert.False(frmHelp.Visible)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub EachTextModeAndFontSizeIsUsedOnTheCanvas()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            ' The outer answer types AB and presses OK. The Font answer is registered first, so a
            ' font window that comes up after OK is cancelled.
            Answer("TYPE SCREEN PRINT INPUT HERE", Sub(w)
                                                       Answer("Font", Sub(d) d.DialogResult = DialogResult.Cancel)
                                                       TypeAndOK(w, "AB")
                                                   End Sub)
            f.mnuPrintingEnterText.PerformClick()
            Assert.Equal("AB", FormField(f, "PrintString"))
            ' A first canvas click clears the intro picture, so the mode checks below start on a
            ' blank canvas.
            ClickCanvas(f, 100, 100)
            Dim X = 200
            ' The print points move 120 pixels at a time: 200, 320, 440, 560 and 680. Each
            ' 81-pixel window around a point (Half 40) ends before the next one begins, so one
            ' mode's text never counts toward another's.
            For Each Item In {f.mnuPrintingOneColor, f.mnuPrintingTwoColor, f.mnuPrinting3D, f.mnuPrinting1colorDraw, f.mnuPrinting2colorDraw}
                Item.PerformClick()
                Assert.True(Item.Checked)
                Dim Before = Canvas(f)
                ClickCanvas(f, X, 300)
                Assert.True(Changed(Before, Canvas(f), X, 300, 40) > 10, Item.Text)
                X += 120
            Next
            ' The Size item is expected to take the font size from the shared PenWidth.
            PenWidth = 36
            f.mnuPrintingSize.PerformClick()
            Assert.Equal(36.0F, f.picDrawOn.Font.Size)
            ' Accepting the font window is expected to leave the size of 36 set above unchanged.
            Answer("Font", Sub(d) d.DialogResult = DialogResult.OK)
            f.mnuPrintingFont.PerformClick()
            Assert.Equal(36.0F, f.picDrawOn.Font.Size)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AnEmptyTextKeepsThePreviousText()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            Answer("TYPE SCREEN PRINT INPUT HERE", Sub(w)
                                                       Answer("Font", Sub(d) d.DialogResult = DialogResult.Cancel)
                                                       TypeAndOK(w, "FIRST")
                                                   End Sub)
            f.mnuPrintingEnterText.PerformClick()
            ' An empty entry is expected to leave PrintString as it was, and the assert below
            ' checks exactly that.
            Answer("TYPE SCREEN PRINT INPUT HERE", Sub(w) TypeAndOK(w, ""))
            f.mnuPrintingEnterText.PerformClick()
            Assert.Equal("FIRST", FormField(f, "PrintString"))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub FillsPaintTheScreenAndATracedPath()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            ClickCanvas(f, 5, 5)
            ' With the pen opaque and the soft value at 255, the filled pixel is expected to equal
            ' the pen's ARGB exactly.
            PenColor = Color.FromArgb(255, 0, 128, 0)
            ColorSoftValue = 255
            Answer("IMAGE WILL BE LOST", Sub(q) ClickButton(q, "No"))
            f.mnuScreenFill.PerformClick()
            Assert.Equal(PenColor.ToArgb(), Canvas(f).GetPixel(600, 500).ToArgb())
            f.mnuScreenFillPath.PerformClick()
            PenColor = Color.Blue
            Dim Before = Canvas(f)
            Mouse(f.picDrawOn, "MouseDown", 450, 300, MouseButtons.Left)
            ' k runs from 0 to 120 and the angle k*π/60 runs from 0 to 2π. This traces a full
            ' circle of radius 100 around (350, 300) that starts and ends at (450, 300), so the
            ' path closes around the centre pixel checked below.
            For k = 0 To 120
                Mouse(f.picDrawOn, "MouseMove", CInt(350 + 100 * Math.Cos(k * Math.PI / 60)), CInt(300 + 100 * Math.Sin(k * Math.PI / 60)), MouseButtons.Left)
            Next
            Mouse(f.picDrawOn, "MouseUp", 450, 301, MouseButtons.Left)
            Assert.NotEqual(Before.GetPixel(350, 300), Canvas(f).GetPixel(350, 300))
            f.mnuFillResume.PerformClick()
            ' Resume is expected to take the fill mode off, so later presses draw instead of fill.
            Assert.False(f.mnuFillFill.Checked)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub FillClosedAreaFillsTheClickedAreaOnlyAndOneUndoTakesItBack()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            ClickCanvas(f, 5, 5)
            Using G = Graphics.FromImage(f.picDrawOn.Image)
                ' This makes a blue square at x 600–700, y 300–400, with its left half, x 600–650,
                ' painted over in red.
                G.FillRectangle(Brushes.Blue, 600, 300, 100, 100)
                G.FillRectangle(Brushes.Red, 600, 300, 50, 100)
            End Using
            ColorSoftValue = 255
            PenColor = Color.Red
            f.mnuShapesRectangleOutline.PerformClick()
            ' A red outline runs from (300, 300) to (500, 450); its left side passes through (300,
            ' 375) and its right side through (500, 375).
            Drag(f, New Point(300, 300), New Point(305, 305), New Point(400, 375), New Point(500, 450))
            PenColor = Color.Lime
            f.mnuFillFill.PerformClick()
            ' A press with no moves acts as a click inside the outline, which is the area to fill.
            Drag(f, New Point(400, 375))
            Dim Shot = Canvas(f)
            Assert.Equal(Color.Lime.ToArgb(), Shot.GetPixel(400, 375).ToArgb())
            Assert.Equal(Color.Red.ToArgb(), Shot.GetPixel(300, 375).ToArgb())
            ' (250, 375) lies outside the outline and stays white, which shows the fill stopped at
            ' the red border.
            Assert.Equal(Color.White.ToArgb(), Shot.GetPixel(250, 375).ToArgb())
            ' A single undo is expected to remove only the fill, so the inside turns white again.
            f.mnuCundo.PerformClick()
            Assert.Equal(Color.White.ToArgb(), Canvas(f).GetPixel(400, 375).ToArgb())
            PenColor = Color.Yellow
            Drag(f, New Point(620, 350))
            Shot = Canvas(f)
            ' (649, 399) is the far corner of the red half, so the fill reached the whole red
            ' area. (650, 350) is in the blue half and stays blue. (500, 375) is on the outline's
            ' right side and is still red after the undo.
            Assert.Equal(Color.Yellow.ToArgb(), Shot.GetPixel(649, 399).ToArgb())
            Assert.Equal(Color.Blue.ToArgb(), Shot.GetPixel(650, 350).ToArgb())
            Assert.Equal(Color.Red.ToArgb(), Shot.GetPixel(500, 375).ToArgb())
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>Picks a grey from a colour wheel's picture and returns the shade bar built around it.</summary>
    Private Shared Function ShadeBar(ByVal Picture As PictureBox, ByVal Bar As PictureBox) As Bitmap
        ' A 10×10 grey block is painted at x 25–35, y 95–105, so the pick at (30, 100) lands on
        ' grey 130 whatever the wheel shows there.
        Using W = Graphics.FromImage(Picture.Image)
            W.FillRectangle(New SolidBrush(Color.FromArgb(130, 130, 130)), 25, 95, 10, 10)
        End Using
        Mouse(Picture, "MouseMove", 30, 100)
        Mouse(Picture, "MouseUp", 30, 100, MouseButtons.Left)
        Return New Bitmap(Bar.Image)
    End Function

    <Fact>
    Public Sub ColourControlsSetTheColourWidthAndTransparency()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            ClickCanvas(f, 5, 5)
            Answer("Enter Desired Width Value", Sub(w)
                                                    ' Answers are nested in the order the windows open.
                                                    ' The width 900 is refused, the error window's OK
                                                    ' reopens the width prompt, and 45 is typed there;
                                                    ' each answer is registered before the step that
                                                    ' opens its window.
                                                    Answer("INPUT DATA ERROR", Sub(q)
                                                                                   Answer("Enter Desired Width Value", Sub(w2) TypeAndOK(w2, "45"))
                                                                                   ClickButton(q, "OK")
                                                                               End Sub)
                                                    TypeAndOK(w, "900")
                                                End Sub)
            f.mnuCenterWidth.PerformClick()
            Assert.Equal(45, PenWidth)
            Answer("Enter Desired Transparency Value", Sub(w) TypeAndOK(w, "200"))
            f.mnuCenterTrans.PerformClick()
            Assert.Equal(200, ColorSoftValue)
            Using G = Graphics.FromImage(f.picDrawOn.Image)
                G.FillRectangle(Brushes.Orange, 500, 500, 50, 50)
            End Using
            f.mnuCgetColor.PerformClick()
            ClickCanvas(f, 520, 520)
            ' Masking with &HFFFFFF drops the alpha byte, so only red, green and blue are
            ' compared.
            Assert.Equal(Color.Orange.ToArgb() And &HFFFFFF, PenColor.ToArgb() And &HFFFFFF)
            f.mnuCgetcontrols.PerformClick()
            Assert.True(frm5Controls.Visible)
            f.mnuCgetNamedCurrent.PerformClick()
            Assert.True(frmColors.Visible)
            ' Closed with its title bar's close box, the named colours window opens again.
            frmColors.Close()
            f.mnuCgetNamedCurrent.PerformClick()
            Assert.True(frmColors.Visible And Not frmColors.IsDisposed)
            f.mnuCgetColorWheel.PerformClick()
            Assert.True(frmWheel.Visible)
            Mouse(frmWheel.PictureBox1, "MouseMove", 30, 100)
            ' OnClick is invoked through reflection, as with the help list, to raise the picture's
            ' Click at the point given by the move above.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmWheel.PictureBox1, {EventArgs.Empty})
            Assert.Equal(New Bitmap(frmWheel.PictureBox1.Image).GetPixel(30, 100).ToArgb() And &HFFFFFF, PenColor.ToArgb() And &HFFFFFF)
            Assert.NotEqual(Color.White.ToArgb() And &HFFFFFF, PenColor.ToArgb() And &HFFFFFF)
            f.mnuCgetColorWheelVertical.PerformClick()
            Assert.True(frmWheelVertical.Visible)
            ' The bar runs from black to white even when the grey's steps of 4 pass 0 and 255.
            For Each Bar In {ShadeBar(frmWheel.PictureBox1, frmWheel.picColorBar), ShadeBar(frmWheelVertical.PictureBox1, frmWheelVertical.picColorBar)}
                Assert.Equal(Color.Black.ToArgb(), Bar.GetPixel(1, 10).ToArgb())
                Assert.Equal(Color.White.ToArgb(), Bar.GetPixel(254, 10).ToArgb())
            Next
            frmColors.Close()
            ' With the named colours window closed, it is reopened here from the wheel's own
            ' button instead of from the menu.
            f.mnuCgetColorWheel.PerformClick()
            frmWheel.butNamedColors.PerformClick()
            Assert.True(frmColors.Visible And Not frmColors.IsDisposed)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ClearingAndErasersTakeTheDrawingAway()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            ClickCanvas(f, 5, 5)
            Using G = Graphics.FromImage(f.picDrawOn.Image)
                G.FillRectangle(Brushes.Black, 300, 300, 200, 200)
            End Using
            f.mnuSquareEraserLarge.PerformClick()
            ' The eraser stroke runs only from x 380 to 400 at y 400, inside the black square.
            Mouse(f.picDrawOn, "MouseDown", 380, 400, MouseButtons.Left)
            Mouse(f.picDrawOn, "MouseMove", 400, 400, MouseButtons.Left)
            Mouse(f.picDrawOn, "MouseUp", 400, 400, MouseButtons.Left)
            Assert.NotEqual(Color.Black.ToArgb(), Canvas(f).GetPixel(400, 400).ToArgb())
            f.mnuCeraserOFF.PerformClick()
            Answer("SCREEN WILL BE ERASED", Sub(q) ClickButton(q, "No"))
            f.mnuCclearscreen.PerformClick()
            Assert.Equal(0, Changed(New Bitmap(f.picDrawOn.Image), Canvas(f), 320, 320, 10))
            ' (320, 320) lies in the black square but away from the eraser stroke, so only
            ' clearing the screen can turn it from black.
            Assert.NotEqual(Color.Black.ToArgb(), Canvas(f).GetPixel(320, 320).ToArgb())
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
