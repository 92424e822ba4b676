' Draws and reloads a user-built curve on picDrawOn, and saves it. SelPoint holds the curve's
' points and NumberOfPoints their count. SaveTracePath writes them to a comma-separated text file.
' OpenTracePath reads that file back into SelPoint and then calls reDrawComplexCurve to paint it.
' Both file methods use the shared TempPathFile.txt when SaveOpenMove is set, so a saved path can
' be reopened at a mouse position.
Imports VBOLock
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub reDrawComplexCurve(ByVal sender As Object, ByVal e As System.EventArgs)
        If MyClosedCurves = True Or MyOpenCurves = True Then
            ' Any failing statement below is skipped and drawing carries on, so a bad point array
            ' leaves a partial picture rather than an exception.
            On Error Resume Next
            If MovePathNow = True Then
                picDrawOn.Refresh()
            End If
            SetEnds()
            P.Width = PenWidth
            P.Color = PenColor
            Dim g As System.Drawing.Graphics = picDrawOn.CreateGraphics()
            ' While GetMorePoints is set, only the point markers are painted and no curve is drawn
            ' through them.
            If GetMorePoints = False Then
                If MyClosedCurves = True Then
                    g.DrawClosedCurve(P, SelPoint, CCtension, System.Drawing.Drawing2D.FillMode.Alternate)
                End If
                If MyOpenCurves = True Then
                    SetEnds()

                    g.DrawCurve(P, SelPoint, CCtension)
                End If
            End If
            ' The curve above is drawn from the whole array. The array is then cut or padded to
            ' exactly NumberOfPoints entries, so the marker loops stay inside its bounds.
            ReDim Preserve SelPoint(NumberOfPoints - 1)

            If LargePoints = True Then
                For I As Integer = 0 To NumberOfPoints - 1
                    If I = 0 Then
                        ' The square's corner is 3 pixels up and left of the point. A 5-pixel
                        ' square therefore spans the point from -3 to +2.
                        g.FillRectangle(System.Drawing.Brushes.Yellow, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                    End If
                    If I = NumberOfPoints - 1 Then
                        g.FillRectangle(System.Drawing.Brushes.LawnGreen, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                    End If
                    If I <> NumberOfPoints - 1 And I <> 0 Then
                        g.FillRectangle(System.Drawing.Brushes.Magenta, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                    End If
                    g.DrawRectangle(System.Drawing.Pens.Black, SelPoint(I).X - 3, SelPoint(I).Y - 3, 5, 5)
                Next I

            End If
            If SmallPoints = True Then
                For I As Integer = 0 To NumberOfPoints - 1
                    If I = 0 Then
                        g.FillRectangle(System.Drawing.Brushes.Yellow, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                    End If
                    If I = NumberOfPoints - 1 Then
                        g.FillRectangle(System.Drawing.Brushes.LawnGreen, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                    End If
                    If I <> NumberOfPoints - 1 And I <> 0 Then
                        g.FillRectangle(System.Drawing.Brushes.Magenta, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                    End If
                    g.DrawRectangle(System.Drawing.Pens.Black, SelPoint(I).X - 3, SelPoint(I).Y - 3, 3, 3)
                Next I

            End If
            g.Dispose()

        End If
    End Sub


    Private Sub OpenTracePath(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' If any read or conversion fails, control jumps to ReadFailed, which only closes file 6.
        On Error GoTo ReadFailed
        Dim savecp As String, myloop As Integer, TracePath As Pen, savedx As Integer, savedy As Integer, LineArray As String
        Dim myline As String, ListArray() As String, myitems As String, TagFirst As Integer, cntr2 As Integer, BufferSpace As Integer
        myline = ""
        picDrawOn.CreateGraphics().SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        TracePath = New Pen(PenColor, PenWidth)


        MyTracePath.FillMode = System.Drawing.Drawing2D.FillMode.Winding
        MyTracePath.Reset()


        savecp = SaveCPath
        Dim myclipicfileName As String = System.IO.Directory.GetCurrentDirectory()
        myclipicfileName = savecp & "\NetDrawWorkFiles\" & "TempPathFile.txt"
        If SaveOpenMove = True Then
            FileOpen(6, myclipicfileName, OpenMode.Input)
        Else
            FileOpen(6, OpenPathfilename, OpenMode.Input)
        End If

        ' The header line written by SaveTracePath is "Points", left, top, count. The left and top
        ' values become savedx and savedy.
        myline = LineInput(6)
        ListArray = Split(myline, ",")
        j = 0
        ' Read in the items from the line just read in.
        For Each myitems In ListArray
            j += 1
            ' Button4.Text holds the trimmed field, so the "Points" check ignores spaces around
            ' the word.
            Button4.Text = Trim(myitems)
            If j = 1 And Button4.Text <> "Points" Then GoTo FinishRead
            If j = 4 Then
                NumberOfPoints = CInt(myitems)
                NumOfPoints = NumberOfPoints
                Button4.Text = CStr(Val(myitems))
            End If

            If j = 2 Then savedx = Val(myitems)
            If j = 3 Then savedy = Val(myitems)

        Next
        ' The header count stays in NumOfPoints and sets how many point lines are read.
        ' NumberOfPoints is reset to 0 and counts up as each point is stored.
        NumberOfPoints = 0
        ReDim Preserve SelPoint(NumberOfPoints)
        For I = 1 To NumOfPoints
            myline = LineInput(6)
            ListArray = Split(myline, ",")
            j = 0
            ' Read in the items from the line just read in.
            For Each myitems In ListArray
                j += 1
                ' The 979797 marker is the fourth field of the "Last Point" line. By then that
                ' line's X and Y are already stored, so the last point is kept.
                If j = 4 And myitems = "979797" Then GoTo FinishRead
                If j = 2 Then TagFirst = CInt(myitems)
                If j = 3 Then
                    ReDim Preserve SelPoint(NumberOfPoints)
                    If SaveOpenMove = True Then
                        ' In move mode the path is shifted so that its saved top-left corner lands
                        ' 3 pixels past the mouse. For example, with savedx 100, a point at X 150
                        ' and e.X 40, the result is 150 - 100 + 3 + 40 = 93.
                        SelPoint(NumberOfPoints).X = Val((TagFirst - savedx) + 3 + e.X)
                        SelPoint(NumberOfPoints).Y = Val((CDbl(myitems) - savedy) + 3 + e.Y)
                    Else
                        SelPoint(NumberOfPoints).X = Val(TagFirst)
                        SelPoint(NumberOfPoints).Y = Val(myitems)
                    End If
                    NumberOfPoints += 1
                    FirstCurve = False
                End If

            Next
        Next
FinishRead:



        ' The count is taken from the header, not from the number of lines actually read.
        NumberOfPoints = NumOfPoints
        Form32.labPoints2.Text = CStr(NumOfPoints)
        FileClose(6)
        reDrawComplexCurve(sender, e)
        Exit Sub
ReadFailed:
        FileClose(6)
    End Sub

    Private Sub SaveTracePath(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim savecp As String, myloop As Integer, TracePath As Pen, LineArray As String
        Dim myline As String, ListArray() As String, myitems As String

        picDrawOn.CreateGraphics().SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

        MyTracePath.FillMode = System.Drawing.Drawing2D.FillMode.Winding
        MyTracePath.Reset()
        savecp = SaveCPath
        ' The search starts from XResOriginal and YResOriginal, so a saved corner is never greater
        ' than those values.
        LeftX = XResOriginal
        TopY = YResOriginal


        For I As Integer = 0 To NumberOfPoints - 1
            If SelPoint(I).X < LeftX Then LeftX = SelPoint(I).X
            If SelPoint(I).Y < TopY Then TopY = SelPoint(I).Y
        Next


        Dim myclipicfileName As String = System.IO.Directory.GetCurrentDirectory()
        myclipicfileName = savecp & "\NetDrawWorkFiles\" & "TempPathFile.txt"
        If SaveOpenMove = True Then
            FileOpen(4, myclipicfileName, OpenMode.Output)
        Else
            FileOpen(4, ClosePathfilename, OpenMode.Output)
        End If

        ' The corner written here is read back by OpenTracePath as savedx and savedy, which are
        ' its offset origin.
        PrintLine(4, "Points", ",", LeftX, ",", TopY, ",", NumberOfPoints)


        For I As Integer = 0 To NumberOfPoints - 2

            If SelPoint(I).X < LeftX Then LeftX = SelPoint(I).X
            ' RightX and BottomY are not reset before this loop, so they keep any larger values
            ' from before.
            If SelPoint(I).X > RightX Then RightX = SelPoint(I).X
            If SelPoint(I).Y < TopY Then TopY = SelPoint(I).Y
            If SelPoint(I).Y > BottomY Then BottomY = SelPoint(I).Y


            PrintLine(4, "Next Point", ",", SelPoint(I).X, ",", SelPoint(I).Y, ",", I + 1)
        Next
        ' The last point is written separately and tagged 979797 instead of an index.
        ' OpenTracePath stops reading when it sees this tag.
        PrintLine(4, "Last Point", ",", SelPoint(NumberOfPoints - 1).X, ",", SelPoint(NumberOfPoints - 1).Y, ",", "979797")
        FileClose(4)
        NumOfPoints = NumberOfPoints

    End Sub

End Class
