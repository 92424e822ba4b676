Public Class Form24

    ''' <summary>
    ''' The answer is kept in Response and written to LicenseFile\Response.txt, which Load and
    ''' BlankSwapAndUndoAreas read back; Form1 closes itself on "DECLINE".
    ''' </summary>
    Private Sub SaveResponse(ByVal Answer As String)
        Dim FileNumber As Integer = FreeFile()
        Response = Answer
        FileOpen(FileNumber, System.IO.Directory.GetCurrentDirectory & "\LicenseFile\Response.txt", OpenMode.Output)
        PrintLine(FileNumber, Response)
        FileClose(FileNumber)
        Me.Close()
    End Sub

    Private Sub butAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAccept.Click
        SaveResponse("ACCEPT")
    End Sub

    Private Sub butDecline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDecline.Click
        SaveResponse("DECLINE")
    End Sub
End Class
