Imports System.IO
Imports System.Reflection

Public Class ThingsKidsTests

    Private Shared Function Field(ByVal f As Form1, ByVal Name As String) As Object
        Return GetType(Form1).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    ''' <summary>The text of all labels on a message box.</summary>
    Private Shared Function Said(ByVal Box As Control) As String
        Dim S As String = ""
        For Each C As Control In Box.Controls
            If Not TypeOf C Is Button Then S &= C.Text
            S &= Said(C)
        Next
        Return S
    End Function

    <Fact>
    Public Sub ARaceRunsToItsEndAndSaysWhoWon()
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            Mouse(f.picDrawOn, "MouseDown", 5, 5, MouseButtons.Left)
            Mouse(f.picDrawOn, "MouseUp", 5, 5, MouseButtons.Left)
            IsSaved = True
            f.mnuPlayingBugsRaceFast.PerformClick()
            Assert.True(CBool(Field(f, "TheRaces")))
            Assert.Equal(New Size(800, 553), f.picDrawOn.Image.Size)
            Dim Told As String = Nothing
            ' One timer says No to the question after the race and to the clearing that follows.
            Dim T As New Timer With {.Interval = 100}
            AddHandler T.Tick, Sub()
                                   For Each Open As Form In Application.OpenForms
                                       If Open.Visible AndAlso Open.Modal Then
                                           If Open.Text.Contains("NEXT RACE CONTROL") Then Told = SavedMsg
                                           ClickButton(Open, "No")
                                           Exit For
                                       End If
                                   Next
                               End Sub
            T.Start()
            Dim Took = Diagnostics.Stopwatch.StartNew()
            Mouse(f.picDrawOn, "MouseDown", 480, 177, MouseButtons.Left)
            Assert.Matches("Win = (Red|Blue|Black|Yellow|Snow|LimeGreen) .*Place = \w+ .*Show = \w+", Told)
            Assert.True(CBool(Field(f, "TheRacesFinished")))
            T.Stop()
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
