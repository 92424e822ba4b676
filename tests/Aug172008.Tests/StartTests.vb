Imports System.IO

Public Class StartTests

    <Fact>
    Public Sub StartReadsTheSettingsFilesIntoTheOptionsMenu()
        ' The settings files go into the NetDrawWorkFiles subfolder before the form is started, so
        ' the start-up finds these values already in place.
        Dim Folder = NewWorkFolder()
        File.WriteAllText(Path.Combine(Folder, "NetDrawWorkFiles", "FileTypeDefault.txt"), "3" & vbCrLf)
        File.WriteAllText(Path.Combine(Folder, "NetDrawWorkFiles", "SmoothingDefault.txt"), "1" & vbCrLf)
        File.WriteAllText(Path.Combine(Folder, "NetDrawWorkFiles", "AutoClickDefault.txt"), "3" & vbCrLf)
        Dim f = StartBehindLicense()
        Try
            ' Each check below is what the three values written above are expected to produce; the
            ' smoothing and file-type items come in pairs, so one of each pair is checked and the
            ' other is not.
            Assert.True(f.mnuOptionbmp.Checked)
            Assert.False(f.mnuOptionjpg.Checked)
            Assert.True(f.mnuOptionsSmoothingOFF.Checked)
            Assert.False(f.mnuOptionsSmoothingON.Checked)
            Assert.True(f.mnuOptionPrevious.Checked)
            Assert.True(f.mnuOptionsStandardControls.Checked)
            Assert.Equal(Screen.PrimaryScreen.Bounds.Width, f.picDrawOn.Width)
            ' Start-up is expected to create the undo and swap bitmaps in the work folder, not
            ' only to read it.
            Assert.True(File.Exists(Path.Combine(Folder, "TempUndo", "Temp10.bmp")))
            Assert.True(File.Exists(Path.Combine(Folder, "NetDrawWorkFiles", "Swapit4.bmp")))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AcceptingTheAgreementIsSavedAndReadBackAtTheNextStart()
        Dim Folder = NewWorkFolder(Accepted:=False)
        Dim f = StartBehindLicense()
        Try
            ' The answer is registered before the canvas mouse move below, so it is ready when
            ' that move brings the agreement window up.
            Answer("LICENSE AGREEMENT", Sub(w) ClickButton(w, "ACCEPT"))
            Mouse(f.picDrawOn, "MouseMove", 200, 200)
            Assert.Equal("ACCEPT", Response)
            Assert.Equal("ACCEPT", File.ReadAllText(Path.Combine(Folder, "LicenseFile", "Response.txt")).Trim())
        Finally
            f.Dispose()
        End Try
        ' Response is reset so that the ACCEPT asserted after the second start can only come from
        ' the saved Response.txt.
        Response = ""
        Dim Again = StartBehindLicense()
        Try
            Assert.Equal("ACCEPT", Response)
        Finally
            Again.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DecliningTheAgreementClosesTheProgram()
        Dim Folder = NewWorkFolder(Accepted:=False)
        Dim f = StartBehindLicense()
        ' The FINAL CHANCE answer is registered inside the first handler before DECLINE is
        ' pressed, so it is waiting when declining opens that second window.
        Answer("LICENSE AGREEMENT", Sub(w)
                                        Answer("FINAL CHANCE", Sub(q) ClickButton(q, "OK"))
                                        ClickButton(w, "DECLINE")
                                    End Sub)
        Mouse(f.picDrawOn, "MouseMove", 200, 200)
        Assert.Equal("DECLINE", File.ReadAllText(Path.Combine(Folder, "LicenseFile", "Response.txt")).Trim())
        ' No Finally disposes this form, because declining is expected to have disposed it
        ' already.
        Assert.True(f.IsDisposed)
    End Sub
End Class
