''' <summary>
''' Hides itself and clears SeeForm20 when clicked or closed. On load or activation, it moves the
''' cursor onto the form and sets up three tooltips, but only while CallTwenty is True.
''' </summary>
Public Class Form20

    Private Sub Form20_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Activated calls this handler again, so the flag limits the cursor move and tooltip setup
        ' to once each time CallTwenty is set True elsewhere.
        If CallTwenty = True Then
            ' Puts the cursor 50 pixels right of and 40 pixels below the form's top-left corner.
            Cursor.Position = New Point(Me.Location.X + 50, Me.Location.Y + 40)
            CallTwenty = False ' only call once
            ' The delays are in milliseconds: the tip appears after 1 second and stays for 5
            ' seconds.
            toolTip20.AutoPopDelay = 5000
            toolTip20.InitialDelay = 1000
            toolTip20.ReshowDelay = 500
            toolTip20.ShowAlways = True

            toolTip202.AutoPopDelay = 5000
            toolTip202.InitialDelay = 1000
            toolTip202.ReshowDelay = 500
            toolTip202.ShowAlways = True


            toolTip203.AutoPopDelay = 5000
            toolTip203.InitialDelay = 1000
            toolTip203.ReshowDelay = 500
            toolTip203.ShowAlways = True


            ' All three tooltips are attached to the form itself.
            toolTip20.SetToolTip((Me), "CLICK RULER TOO HIDE !!!")
            toolTip202.SetToolTip((Me), "HOLD LEFT MOUSE DOWN ON TOP OF RULER TO DRAG !!!")
            toolTip203.SetToolTip((Me), "     DRAG RIGHT END TO SHORTEN / LENGHTEN RULER !!!")
        End If
    End Sub
    Private Sub Form20_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated


        Form20_Load(sender, e)

    End Sub

    Private Sub Form20_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.Visible = False
        SeeForm20 = False
    End Sub

    Private Sub Form20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Me.Visible = False : SeeForm20 = False
    End Sub
End Class
