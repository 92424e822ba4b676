Imports VBOLock.VBOLock  'license product needs VBO.vbo in bin\debug folder
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub BezierHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Hiding the curve starts the point count again at 1 and clears all four point flags.
        Bcount = 1
        P1on = False
        P2on = False
        P3on = False
        P4on = False
        TurnOff()
    End Sub

    Private Sub SetTheColors()
        rr = PenColor.R
        gg = PenColor.G
        bb = PenColor.B

        ' Each channel steps up by 2 only while it is the smallest (ties count), and wraps to 0
        ' once 2 more would pass 255. Later checks see the earlier channel's new value: (10,10,30)
        ' gives rr = 12, then gg = 12, so the result is (12,12,30).
        If (rr + 2 > 255) Then 'inc red
            rr = 0
        ElseIf (rr <= gg And rr <= bb) Then
            rr = rr + 2
        End If

        If (gg + 2 > 255) Then 'inc green
            gg = 0
        ElseIf (gg <= rr And gg <= bb) Then
            gg = gg + 2
        End If

        If (bb + 2 > 255) Then 'inc blue
            bb = 0
        ElseIf (bb <= rr And bb <= gg) Then
            bb = bb + 2
        End If

        ' Once all three channels are above 200, a random colour with each channel in 0 to 255
        ' replaces the near-white result.
        If (rr > 200 And gg > 200 And bb > 200) Then
            Randomize()
            rr = Int(256 * Rnd())
            gg = Int(256 * Rnd())
            bb = Int(256 * Rnd())
        End If

        If rr > 255 Then
            rr = 255 : If gg > 255 Then
                gg = 255 : If bb > 255 Then bb = 255
            End If
        End If
        If rr < 0 Then
            rr = 0 : If gg < 0 Then
                gg = 0 : If bb < 0 Then bb = 0
            End If
        End If
        PenColor = Color.FromArgb(rr, gg, bb)
    End Sub

    Private Sub SetPrint()
        On Error Resume Next
        Dim InputString, st As String
        Dim txMsg As String
        ' The pointer is placed relative to the screen centre so it lands near the dialog about to
        ' open.
        Dim myPos As New Drawing.Point(XResOriginal / 2 + 135, YResOriginal / 2 + 5)
        Cursor.Position = myPos
        ShowCursor()

        ' The saved pen, font, colour and softness settings are restored before the prompt, even
        ' if it is then cancelled.
        MyFuzzyBrush = False
        TheRaces = False
        PenWidth = LPW
        CurrentWidthIndex = LPI
        picDrawOn.Font = LPF
        PenColor = LPCC
        PrevColor = LPPC
        ColorSoftValue = LPT
        setMenuWhiteTrue()

        txMsg = "Enter Words To Print On Screen"
        st = "   TYPE SCREEN PRINT INPUT HERE"
        InputString = " "
        InputString = InputBox(txMsg, st, InputString)
        ' Cancel returns an empty string and leaves the previous PrintString. OK with the default
        ' single space counts as input.
        If Len(InputString) = 0 Then
            Exit Sub
        End If
        PrintString = InputString
        myPos = New Drawing.Point(XResOriginal / 2 + 110, YResOriginal / 2 - 80)
        Cursor.Position = myPos

        FontDialog1.Font = picDrawOn.Font
        ' Cancelling the font dialog keeps the current font, and LPF is unchanged.
        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            picDrawOn.Font = FontDialog1.Font
            LPF = picDrawOn.Font
        End If
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        On Error Resume Next
        Dim myPos As New Drawing.Point(XResOriginal / 2 - 40, YResOriginal / 2 + 110)
        Cursor.Position = myPos
        ShowCursor()
        Dim MyResp As MsgBoxResult
        MyResp = MsgBox("Do You Really Want To Close The Program?" & Chr(13) & Chr(13) & "You Will Lose Any Screen Image Not Saved!!!" & Chr(13) & Chr(13) & "Click OK To Close Program", 1, "   FINAL CHANCE TO SAVE IMAGE")

        'SAVE STARTUP DEFAULTS
        Dim KNorS, KidsDefault, FormsDefault, FileTypeDefault, PenEndDefault As String
        Dim SmoothingDefault, NoticeDefault, ToolTipsDefault, AutoClickDefault As String
        ' MsgBoxResult.Ok has the value 1, so the swap and undo areas are blanked only when the
        ' close is confirmed.
        If MyResp = 1 Then
            BlankSwapAndUndoAreas(sender, e)
        End If
        If MyResp = MsgBoxResult.Ok Then
            e.Cancel = False
        End If
        If MyResp = MsgBoxResult.Cancel Then
            e.Cancel = True
        End If

        ' The preferences below are written whether or not the close was cancelled.
        Directory.SetCurrentDirectory(SaveCPath)
        FileOpen(4, SaveCPath & "\NetDrawWorkFiles\DefaultColorControl.txt", OpenMode.Output)
        ' If more than one item is checked, the last checked item in this list sets the value
        ' written.
        If mnuOptionsStandardControls.Checked Then KNorS = "1"
        If mnuOptionsColorWheel.Checked Then KNorS = "2"
        If mnuOptionsKidsControls.Checked Then KNorS = "3"
        If mnuOptionsPortraitControls.Checked Then KNorS = "4"
        If mnuOptionsColorWheelvertical.Checked Then KNorS = "5"
        PrintLine(4, KNorS)
        FileClose(4)
        FileOpen(4, SaveCPath & "\NetDrawWorkFiles\KIDsDefault.txt", OpenMode.Output)
        If mnuOptionsUnlockFileMenu.Checked Then KidsDefault = "1"
        If mnuOptionsLockFileMenu.Checked Then KidsDefault = "2"
        PrintLine(4, KidsDefault)
        FileClose(4)
        Directory.SetCurrentDirectory(SaveCPath)
        FileOpen(4, SaveCPath & "\NetDrawWorkFiles\ShowFormsDefault.txt", OpenMode.Output)
        If mnuOptionsDefaultFormsNo.Checked Then FormsDefault = "1"
        If mnuOptionsDefaultFormsYes.Checked Then FormsDefault = "2"
        PrintLine(4, FormsDefault)
        FileClose(4)
        Directory.SetCurrentDirectory(SaveCPath)
        FileOpen(4, SaveCPath & "\NetDrawWorkFiles\FileTypeDefault.txt", OpenMode.Output)
        If mnuOptionjpg.Checked Then FileTypeDefault = "1"
        If mnuOptiongif.Checked Then FileTypeDefault = "2"
        If mnuOptionbmp.Checked Then FileTypeDefault = "3"
        PrintLine(4, FileTypeDefault)
        FileClose(4)
        Directory.SetCurrentDirectory(SaveCPath)
        FileOpen(4, SaveCPath & "\NetDrawWorkFiles\PenEndTypeDefault.txt", OpenMode.Output)
        If DrawSquareEnds = False Then PenEndDefault = "1"
        If DrawSquareEnds = True Then PenEndDefault = "2"
        PrintLine(4, PenEndDefault)
        FileClose(4)

        Directory.SetCurrentDirectory(SaveCPath)
        FileOpen(4, SaveCPath & "\NetDrawWorkFiles\SmoothingDefault.txt", OpenMode.Output)
        If mnuOptionsSmoothingOFF.Checked Then SmoothingDefault = "1"
        If mnuOptionsSmoothingON.Checked Then SmoothingDefault = "2"
        PrintLine(4, SmoothingDefault)
        FileClose(4)
        Directory.SetCurrentDirectory(SaveCPath)
        FileOpen(4, SaveCPath & "\NetDrawWorkFiles\AutoClickNoticeDefault.txt", OpenMode.Output)
        If mnuOptionsDefaultNoticeON.Checked Then NoticeDefault = "1"
        If mnuOptionsDefaultNoticeOFF.Checked Then NoticeDefault = "2"
        PrintLine(4, NoticeDefault)
        FileClose(4)
        Directory.SetCurrentDirectory(SaveCPath)
        FileOpen(4, SaveCPath & "\NetDrawWorkFiles\ToolTipsDefault.txt", OpenMode.Output)
        If mnuOptionsDefaultToolTipsON.Checked Then ToolTipsDefault = "1"
        If mnuOptionsDefaultToolTipsOFF.Checked Then ToolTipsDefault = "2"
        PrintLine(4, ToolTipsDefault)
        FileClose(4)
        'AUTO CLICK DEFAULT SAVED HERE
        Directory.SetCurrentDirectory(SaveCPath)
        FileOpen(11, SaveCPath & "\NetDrawWorkFiles\AutoClickDefault.txt", OpenMode.Output)
        If mnuOptionAutoClickOFF.Checked Then AutoClickDefault = "1"
        If mnuOptionCurrent.Checked Then AutoClickDefault = "2"
        If mnuOptionPrevious.Checked Then AutoClickDefault = "3"
        If mnuOptionCurPrev.Checked Then AutoClickDefault = "4"
        PrintLine(11, AutoClickDefault)
        FileClose(11)

        ' With no recent files the existing RecentFiles.txt is left untouched, not emptied.
        If NumberRecents = 0 Then Exit Sub 'EXIT BECAUSE THERE ARE NO RECENT FILES FOR INI

        ' Deleting first, then opening for Append, leaves only this session's list in the file.
        If System.IO.File.Exists(RecentFilePath & "\NetDrawWorkFiles\RecentFiles.txt") Then
            System.IO.File.Delete(RecentFilePath & "\NetDrawWorkFiles\RecentFiles.txt")
        End If

        FileOpen(4, RecentFilePath & "\NetDrawWorkFiles\RecentFiles.txt", OpenMode.Append) 'open new file
        ' At most six recent paths are written, read from RecentPaths(1) onward.
        If NumberRecents >= 7 Then NumberRecents = 6
        For I = 1 To NumberRecents
            Print(4, RecentPaths(I))
            ' Each path is followed by a space and a line break.
            PrintLine(4, " ") ' New Line added for RichTextBox 
        Next
        FileClose(4)
    End Sub

    Private Sub mnuKidsMenu1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuKidsMenu1.Click
        On Error Resume Next
        TurnOff()
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
        End If
        mnuKidsMenu1.Checked = True
        mnuKidsMenu2.Checked = False
        mnuKidsMenu3.Checked = False
        MyKidsMenu = True
        KidsMenu1 = True
        KidsMenu2 = False
        KidsMenu3 = False

        Dim MyHoldImage As System.Drawing.Image = picDrawOn.Image
        ' Menu pictures and the temp copy are found relative to the current directory, so they
        ' depend on what it is set to when this runs.
        Dim tx As String = Directory.GetCurrentDirectory()
        Dim Sx As String = tx & "/NetDrawWorkFiles/QuickHold.bmp"

        'Write the current picture to file
        KidsSave()
        mnuEditClearScreen_Click(sender, e) 'clear picture in memory not on disk
        ' When KidsLockON is set, the locked version of menu one is shown.
        If KidsLockON Then
            Sx = tx & "/NetDrawWorkFiles/Menu1 Locked.gif"
        Else
            Sx = tx & "/NetDrawWorkFiles/Menu1.gif"
        End If
        ' Image.FromFile keeps the gif file locked while the picture uses it. If the file cannot
        ' be loaded, the error is skipped and the cleared screen stays.
        picDrawOn.Image = Image.FromFile(Sx)
        picDrawOn.Refresh()
        Me.Text = " This is MENU ONE "
        mnuKidsMenu1.Checked = True
    End Sub


    Private Sub mnuKidsMenu2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuKidsMenu2.Click
        On Error Resume Next
        TurnOff()
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
        End If
        CloseMovers()
        mnuKidsMenu1.Checked = False
        mnuKidsMenu2.Checked = True
        mnuKidsMenu3.Checked = False
        MyKidsMenu = True
        KidsMenu2 = True
        KidsMenu1 = False
        KidsMenu3 = False

        Dim MyHoldImage As System.Drawing.Image = picDrawOn.Image
        Dim tx As String = Directory.GetCurrentDirectory()
        Dim Sx As String = tx & "/NetDrawWorkFiles/QuickHold.bmp"

        'Write the current picture to file
        KidsSave()
        mnuEditClearScreen_Click(sender, e) 'clear picture in memory not on disk

        Sx = tx & "/NetDrawWorkFiles/Menu2.gif"
        picDrawOn.Image = Image.FromFile(Sx)
        picDrawOn.Refresh()
        Me.Text = " This is MENU TWO "
    End Sub

    Private Sub mnuKidsMenu3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuKidsMenu3.Click
        On Error Resume Next
        TurnOff()
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
        End If
        CloseMovers()
        mnuKidsMenu1.Checked = False
        mnuKidsMenu2.Checked = False
        mnuKidsMenu3.Checked = True
        MyKidsMenu = True
        KidsMenu3 = True
        KidsMenu1 = False
        KidsMenu2 = False
        LockBezier = False

        Dim MyHoldImage As System.Drawing.Image = picDrawOn.Image
        Dim tx As String = Directory.GetCurrentDirectory()
        Dim Sx As String = tx & "/NetDrawWorkFiles/QuickHold.bmp"

        'Write the current picture to file
        KidsSave()
        mnuEditClearScreen_Click(sender, e) 'clear picture in memory not on disk

        Sx = tx & "/NetDrawWorkFiles/Menu3.gif"
        picDrawOn.Image = Image.FromFile(Sx)
        picDrawOn.Refresh()
        Me.Text = " This is MENU THREE "
    End Sub

    Private Sub KidsSave()
        On Error Resume Next
        ' SaveNum cycles 1 to 10, so the eleventh save overwrites QuickHoldTemp1.bmp and at most
        ' ten temp files exist.
        SaveNum = SaveNum + 1
        If SaveNum = 11 Then SaveNum = 1
        TempName = "Temp" & SaveNum
        Dim MyHoldImage As System.Drawing.Image = picDrawOn.Image
        Dim tx As String = Directory.GetCurrentDirectory()
        Dim Sx As String = tx & "/NetDrawWorkFiles/QuickHold" & TempName & ".bmp"
        ' With no image loaded this call fails silently, but SaveNum has already advanced.
        MyHoldImage.Save(Sx)
    End Sub

    Private Sub SetCube()
        CheckForBitMap()
        ' Cube mode is entered only when CheckForBitMap sets BitMaped, but the picture is
        ' refreshed either way.
        If BitMaped = True Then
            MyCubeNow = True
            ' Width 3 and index 2 are set together so the width list and WidthMsg stay in step
            ' with the cube size.
            PenWidth = 3
            CurrentWidthIndex = 2
            WidthMsg = "  CubeSize = 3"
        End If
        picDrawOn.Refresh()
    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        ' Opening the context menu cancels TheRaces and makes sure the pointer is visible.
        TheRaces = False 'toggle back
        ShowCursor()
    End Sub

    Private Sub HideCursor()
        ' Cursor.Show and Cursor.Hide are counted by Windows, so CursorIsOn keeps them paired and
        ' repeated calls do not stack.
        If CursorIsOn Then Cursor.Hide()
        CursorIsOn = False
    End Sub

    Private Sub ShowCursor()
        If CursorIsOn = False Then Cursor.Show()
        CursorIsOn = True
    End Sub

    Private Sub MeTitle()
        Me.Text = FileNameMsg & SavedMsg & " >> " & TransparencyMsg & WidthMsg
    End Sub

    ''' <summary>
    ''' Every repaint rebuilds the window title from the status messages, so it replaces any title
    ''' set just before a Refresh.
    ''' </summary>
    Private Sub picDrawOn_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picDrawOn.Paint
        MeTitle()
    End Sub

End Class
