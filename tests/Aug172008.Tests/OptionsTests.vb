Imports System.IO

Public Class OptionsTests

    ''' <summary>A press and some moves on the canvas; the colour options act on each move.</summary>
    Private Sub Stroke(ByVal f As Form1, ByVal Moves As Integer)
        Mouse(f.picDrawOn, "MouseDown", 100, 300, MouseButtons.Left)
        For I = 1 To Moves
            Mouse(f.picDrawOn, "MouseMove", 100 + 5 * I, 300, MouseButtons.Left)
        Next
    End Sub

    <Fact>
    Public Sub GlobalOptionsWindowAppliesItsChoicesThroughTheMenus()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            Assert.True(f.mnuOptionsForm.Visible)
            f.mnuOptionsForm.PerformClick()
            Assert.True(frmGlobalOptions.Visible)
            ' One radio is set per group, and APPLY and HIDE must carry each choice over to the
            ' matching menu item and shared flag.
            frmGlobalOptions.radBMP.Checked = True
            frmGlobalOptions.radSquare.Checked = True
            frmGlobalOptions.radSmoothingOFF.Checked = True
            frmGlobalOptions.radAutoBoth.Checked = True
            frmGlobalOptions.radRainBowON.Checked = True
            frmGlobalOptions.radColorFadeON.Checked = True
            frmGlobalOptions.radFast.Checked = True
            ClickButton(frmGlobalOptions, "APPLY and HIDE")
            Assert.False(frmGlobalOptions.Visible)
            Assert.False(SeeForm15)
            ' The mouse move over the canvas lets the program react after the window hides;
            ' F15Changed must then be False.
            Mouse(f.picDrawOn, "MouseMove", 200, 200)
            Assert.False(F15Changed)
            Assert.True(f.mnuOptionbmp.Checked)
            Assert.True(f.mnuDrawingOptionsSquare.Checked And DrawSquareEnds)
            Assert.True(f.mnuOptionsSmoothingOFF.Checked)
            Assert.True(f.mnuOptionCurPrev.Checked)
            Assert.True(f.mnuDrawRainBowOn.Checked And MyRainBow)
            Assert.True(f.mnuOptionsFadeFast.Checked And ColorFade)
            f.mnuOptionsForm.PerformClick()
            ' Closing only hides the window, so it stays usable later in the process.
            frmGlobalOptions.Close()
            Assert.False(frmGlobalOptions.IsDisposed Or frmGlobalOptions.Visible Or SeeForm15)
        Finally
            ' Rainbow and fade are shared flags, so they are switched off here to keep them from
            ' leaking into later tests.
            f.mnuDrawRainBowOFF.PerformClick()
            f.mnuOptionsFadeOFF.PerformClick()
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ColourOptionsChangeTheColoursOfTheFollowingStroke()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            f.mnuDrawOn.PerformClick()
            f.mnuDrawRainBowOn.PerformClick()
            Stroke(f, 3)
            Dim First = PenColor
            ' With rainbow on, a new stroke changes PenColor.
            Stroke(f, 1)
            Assert.NotEqual(First, PenColor)
            f.mnuDrawRainBowOFF.PerformClick()

            f.mnuOptionsFadeFast.PerformClick()
            Stroke(f, 5)
            ' Fast fade lowers ColorSoftValue from 255 by 30 over one press and five moves.
            Assert.Equal(255 - 5 * 6, ColorSoftValue)
            f.mnuOptionsFadeOFF.PerformClick()

            f.mnuPaintingColorsDark.PerformClick()
            Stroke(f, 10)
            Assert.True(PenColor.R < 150 And PenColor.G < 150 And PenColor.B < 150)
            f.mnuPaintingColorsRocks.PerformClick()
            Stroke(f, 20)
            ' ToArgb is masked with &HFFFFFF so only RGB is compared and alpha is ignored; the
            ' rocks colours must differ from light grey.
            Assert.NotEqual(Color.LightGray.ToArgb() And &HFFFFFF, PenColor.ToArgb() And &HFFFFFF)
            ' The oil brush takes a new colour at every press, and with Fall it is a fall colour.
            f.mnuDrawOil1.PerformClick()
            f.mnuPaintingColorsFall.PerformClick()
            Mouse(f.picDrawOn, "MouseDown", 100, 300, MouseButtons.Left)
            Mouse(f.picDrawOn, "MouseUp", 100, 300, MouseButtons.Left)
            Assert.Contains(PenColor.ToArgb() And &HFFFFFF, {Color.OrangeRed, Color.DarkOrange, Color.Goldenrod, Color.Firebrick, Color.SaddleBrown, Color.Peru, Color.Chocolate, Color.DarkRed, Color.Olive, Color.Sienna}.Select(Function(C) C.ToArgb() And &HFFFFFF))
            f.mnuDrawOn.PerformClick()

            f.mnuPaintingColorNormal.PerformClick()
            f.mnuOptionsDarkenFast.PerformClick()
            ' A stroke with no moves is just a press, which gives a starting colour to compare
            ' against.
            Stroke(f, 0)
            Dim Before = PenColor
            Stroke(f, 4)
            Assert.True(PenColor.GetBrightness() < Before.GetBrightness())
        Finally
            ' The colour scheme is shared state, so it is put back to normal for later tests.
            f.mnuPaintingColorNormal.PerformClick()
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DefaultsAreKeptAtExitAndReadBackAtTheNextStart()
        Dim Folder = NewWorkFolder()
        Dim f = StartBehindLicense()
        ' Saved reads a file from NetDrawWorkFiles and trims it, so a trailing newline does not
        ' matter.
        Dim Saved = Function(Name As String) File.ReadAllText(Path.Combine(Folder, "NetDrawWorkFiles", Name)).Trim()
        Try
            f.mnuOptionsColorWheel.PerformClick()
            f.mnuOptionsLockFileMenu.PerformClick()
            f.mnuOptionsDefaultFormsNo.PerformClick()
            f.mnuOptiongif.PerformClick()
            f.mnuDrawingOptionsSquare.PerformClick()
            f.mnuOptionsSmoothingOFF.PerformClick()
            f.mnuOptionsDefaultToolTipsOFF.PerformClick()
            f.mnuOptionPrevious.PerformClick()
            f.mnuOptionsDefaultNoticeOFF.PerformClick()
            Assert.True(ColorWheelControls And KidsLockON And DrawSquareEnds And AutoPrev And SmoothingOFF)
            Assert.False(f.mnuOptionsForm.Visible Or ToolTipsOnOff)

            ' Cancel at the final prompt keeps the form open; the same prompt then gets OK, and
            ' Close disposes the form.
            Answer("FINAL CHANCE", Sub(q) ClickButton(q, "Cancel"))
            f.mnuFileExit.PerformClick()
            Assert.False(f.IsDisposed)
            Answer("FINAL CHANCE", Sub(q) ClickButton(q, "OK"))
            f.Close()
            Assert.True(f.IsDisposed)
            ' These files are written at exit, and their values are read back at the next start.
            Assert.Equal("2", Saved("DefaultColorControl.txt"))
            Assert.Equal("2", Saved("FileTypeDefault.txt"))
            Assert.Equal("1", Saved("SmoothingDefault.txt"))
            Assert.Equal("3", Saved("AutoClickDefault.txt"))
        Finally
            f.Dispose()
        End Try

        ' The second start reads the defaults back, so the same menu items must be checked again.
        Dim Again = StartBehindLicense()
        Try
            Assert.True(Again.mnuOptionsColorWheel.Checked And Again.mnuOptionsLockFileMenu.Checked)
            Assert.True(Again.mnuOptionsDefaultFormsNo.Checked And Again.mnuOptiongif.Checked)
            Assert.True(Again.mnuDrawingOptionsSquare.Checked And Again.mnuOptionsSmoothingOFF.Checked)
            Assert.True(Again.mnuOptionsDefaultToolTipsOFF.Checked And Again.mnuOptionPrevious.Checked)
            Assert.True(Again.mnuOptionsDefaultNoticeOFF.Checked)
            Assert.False(Again.mnuOptionsForm.Visible)
        Finally
            Again.Dispose()
        End Try
    End Sub
End Class
