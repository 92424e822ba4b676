Public Class Form23

    Private Sub Form23_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' CallTwentyThree makes this setup run once, even though Activated calls this handler on every
        ' activation.
        If CallTwentyThree = True Then
            ' Moves the cursor onto the ruler so the tips appear without the user searching for
            ' it.
            Cursor.Position = New Point(Me.Location.X + 13, Me.Location.Y + 50)
            CallTwentyThree = False ' only call once
            toolTip23.AutoPopDelay = 5000
            toolTip23.InitialDelay = 1000
            toolTip23.ReshowDelay = 500
            toolTip23.ShowAlways = True

            toolTip232.AutoPopDelay = 5000
            toolTip232.InitialDelay = 1000
            toolTip232.ReshowDelay = 500
            toolTip232.ShowAlways = True


            toolTip233.AutoPopDelay = 5000
            toolTip233.InitialDelay = 1000
            toolTip233.ReshowDelay = 500
            toolTip233.ShowAlways = True


            toolTip23.SetToolTip((Me), "CLICK RULER TOO HIDE !!!")
            toolTip232.SetToolTip((Me), "HOLD LEFT MOUSE DOWN ON RULER TO DRAG !!!")
            toolTip233.SetToolTip((Me), "     DRAG BOTTOM END TO SHORTEN / LENGHTEN RULER !!!")
        End If
    End Sub
    Private Sub Form23_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated


        ' Reuses the Load logic; the CallTwentyThree guard keeps it from repeating.
        Form23_Load(sender, e)

    End Sub

    Private Sub Form23_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.Visible = False
        SeeForm23 = False
    End Sub

    ''' <summary>
    ''' Clicking the ruler hides it and clears SeeForm23 so other code sees it as hidden.
    ''' </summary>
    Private Sub Form23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Me.Visible = False : SeeForm23 = False
    End Sub
End Class
