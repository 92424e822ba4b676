''' <summary>
''' Turns the position picked in the hatch list box into a number stored in the shared
''' Aug_17_2008.HatchNumber, where other code can read it. The list order does not follow the
''' numbering, so a chain of Select Case blocks maps each index to its own value. The hide label
''' keeps the form alive and clears Aug_17_2008.SeeForm8. Closing the form hides and disposes the
''' instance held in Aug_17_2008.frmHatch.
''' </summary>
Public Class Form8
    Private Sub lBoxHatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lBoxHatch.Click
        ' SelectedIndex is -1 when nothing is selected. No Case matches -1 or any index above 55,
        ' so in those cases HatchNumber keeps its previous value.
        Dim HatchNum As Integer = (lBoxHatch.SelectedIndex())
        Dim HatchName As String = lBoxHatch.SelectedItem
        ' Every block tests the same HatchNum, and no index appears in more than one block, so at
        ' most one assignment runs. For example, index 4 falls through the first block, matches
        ' Case 4 in the second and sets 21, and no later block matches it.
        Select Case HatchNum
            Case 0
                Aug_17_2008.HatchNumber = 3
            Case 1
                Aug_17_2008.HatchNumber = 4
            Case 2
                Aug_17_2008.HatchNumber = 20
        End Select
        Select Case HatchNum
            Case 3
                Aug_17_2008.HatchNumber = 29
            Case 4
                Aug_17_2008.HatchNumber = 21
            Case 5
                Aug_17_2008.HatchNumber = 28
        End Select
        Select Case HatchNum
            Case 6
                Aug_17_2008.HatchNumber = 30
            Case 7
                Aug_17_2008.HatchNumber = 32
            Case 8
                Aug_17_2008.HatchNumber = 31
        End Select
        Select Case HatchNum
            Case 9
                Aug_17_2008.HatchNumber = 33
            Case 10
                Aug_17_2008.HatchNumber = 38
            Case 11
                Aug_17_2008.HatchNumber = 5
        End Select
        Select Case HatchNum
            Case 12
                Aug_17_2008.HatchNumber = 42
            Case 13
                Aug_17_2008.HatchNumber = 44
            Case 14
                Aug_17_2008.HatchNumber = 43
        End Select

        Select Case HatchNum
            Case 15
                Aug_17_2008.HatchNumber = 2
            Case 16
                Aug_17_2008.HatchNumber = 0
            Case 17
                Aug_17_2008.HatchNumber = 39
        End Select

        Select Case HatchNum
            Case 18
                Aug_17_2008.HatchNumber = 50
            Case 19
                Aug_17_2008.HatchNumber = 35
            Case 20
                Aug_17_2008.HatchNumber = 4
        End Select
        Select Case HatchNum
            Case 21
                Aug_17_2008.HatchNumber = 18
            Case 22
                Aug_17_2008.HatchNumber = 25
            Case 23
                Aug_17_2008.HatchNumber = 19
        End Select
        Select Case HatchNum
            Case 24
                Aug_17_2008.HatchNumber = 24
            Case 25
                Aug_17_2008.HatchNumber = 27
            Case 26
                Aug_17_2008.HatchNumber = 26
        End Select
        Select Case HatchNum
            Case 27
                Aug_17_2008.HatchNumber = 51
            ' Indexes 28 and 29 assign nothing, so selecting either of them leaves HatchNumber at
            ' whatever the last pick set.
            Case 28
                'End of more sensible, alphabetical listing of patterns.
            Case 29
                'Real pain trying to get this(custom ColorBlend) working with the other patterns.
        End Select
        ' For indexes 30 through 41, the number is the index minus 24. For example, index 35 gives
        ' 11.
        Select Case HatchNum
            Case 30
                Aug_17_2008.HatchNumber = 6
            Case 31
                Aug_17_2008.HatchNumber = 7
            Case 32
                Aug_17_2008.HatchNumber = 8
        End Select
        Select Case HatchNum
            Case 33
                Aug_17_2008.HatchNumber = 9
            Case 34
                Aug_17_2008.HatchNumber = 10
            Case 35
                Aug_17_2008.HatchNumber = 11
        End Select
        Select Case HatchNum
            Case 36
                Aug_17_2008.HatchNumber = 12
            Case 37
                Aug_17_2008.HatchNumber = 13
            Case 38
                Aug_17_2008.HatchNumber = 14
        End Select
        Select Case HatchNum
            Case 39
                Aug_17_2008.HatchNumber = 15
            Case 40
                Aug_17_2008.HatchNumber = 16
            Case 41
                Aug_17_2008.HatchNumber = 17
        End Select
        ' From index 42 on, the values no longer follow the index and have to be read case by
        ' case.
        Select Case HatchNum
            Case 42
                Aug_17_2008.HatchNumber = 41
            Case 43
                Aug_17_2008.HatchNumber = 45
            Case 44
                Aug_17_2008.HatchNumber = 49
        End Select
        Select Case HatchNum
            Case 45
                Aug_17_2008.HatchNumber = 34
            Case 46
                Aug_17_2008.HatchNumber = 48
            Case 47
                Aug_17_2008.HatchNumber = 52
        End Select
        Select Case HatchNum
            Case 48
                Aug_17_2008.HatchNumber = 47
            Case 49
                Aug_17_2008.HatchNumber = 46
            Case 50
                Aug_17_2008.HatchNumber = 1
        End Select
        Select Case HatchNum
            Case 51
                Aug_17_2008.HatchNumber = 37
            Case 52
                Aug_17_2008.HatchNumber = 40
            Case 53
                Aug_17_2008.HatchNumber = 22
        End Select
        Select Case HatchNum
            Case 54
                Aug_17_2008.HatchNumber = 23
            Case 55
                Aug_17_2008.HatchNumber = 36
        End Select

    End Sub

    ''' <summary>
    ''' Hiding instead of closing keeps the form instance and its list selection for the next time
    ''' it is shown. SeeForm8 = False records for other code that the form is no longer visible.
    ''' </summary>
    Private Sub labHatchHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labHatchHide.Click
        Aug_17_2008.frmHatch.Hide()
        Aug_17_2008.SeeForm8 = False
    End Sub

    ''' <summary>
    ''' Once Aug_17_2008.frmHatch is disposed it cannot be shown again, so any later use needs a new
    ''' instance.
    ''' </summary>
    Private Sub Form8_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Aug_17_2008.frmHatch.Hide()
        Aug_17_2008.frmHatch.Dispose()
    End Sub
End Class
