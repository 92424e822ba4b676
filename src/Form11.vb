''' <summary>
''' Offers a picture-size choice through four buttons. Each button records its choice in a shared
''' flag, hides frmPicSize, clears SeeForm11 and moves the cursor to screen point (10, 50). Increase
''' and Decrease also set a private flag, so the next activation returns the cursor near the button
''' used. The form's opacity follows Obar.
''' </summary>
Public Class Form11
    ''' <summary>
    ''' Set by Increase or Decrease, then read and cleared once by the next Activated event.
    ''' </summary>
    Private BackFromIncrease, BackFromDecrease As Boolean

    Private Sub Form11_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        SeeForm5 = False
        SeeForm6 = False
        SeeForm7 = False
        SeeForm10 = False


        If BackFromIncrease Then
            BackFromIncrease = False
            ' Offsets are relative to the form's screen location, so a form at (200, 300) puts the
            ' cursor at (280, 370).
            System.Windows.Forms.Cursor.Position = New Point(Me.Location.X + 80, Me.Location.Y + 70)
        End If

        If BackFromDecrease Then
            BackFromDecrease = False
            System.Windows.Forms.Cursor.Position = New Point(Me.Location.X + 80, Me.Location.Y + 100)
        End If

        ' Obar's value is read as a percentage, so 40 gives opacity 0.4.
        Me.Opacity = (Obar.Value * 0.01)

    End Sub

    Private Sub Form11_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SeeForm5 = False
        SeeForm6 = False
        SeeForm7 = False
        SeeForm10 = False

        Me.Opacity = (Obar.Value * 0.01)
    End Sub

    Private Sub PicSizeAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSizeAccept.Click
        frmPicSize.Hide()
        SeeForm11 = False
        ' Only Accept and Cancel set Form11MenuEnable; Increase and Decrease leave it unchanged.
        Form11MenuEnable = True
        Cursor.Position = New System.Drawing.Point(10, 50)
    End Sub

    Private Sub PicSizeIncrease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSizeIncrease.Click
        Form11Increase = True
        BackFromIncrease = True
        frmPicSize.Hide()
        SeeForm11 = False
        Cursor.Position = New System.Drawing.Point(10, 50)
    End Sub

    Private Sub PicSizeDecrease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSizeDecrease.Click
        Form11Decrease = True
        BackFromDecrease = True
        frmPicSize.Hide()
        SeeForm11 = False
        Cursor.Position = New System.Drawing.Point(10, 50)
    End Sub

    Private Sub PicSizeCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSizeCancel.Click
        Form11Cancel = True
        frmPicSize.Hide()
        SeeForm11 = False
        Form11MenuEnable = True
        Cursor.Position = New System.Drawing.Point(10, 50)
    End Sub

    Private Sub Obar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Obar.ValueChanged
        Me.Opacity = (Obar.Value * 0.01)

    End Sub
End Class
