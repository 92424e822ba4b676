Public Class Form15

    Private Sub Form15_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The pointer is moved onto the window only once per CallFifteen request.
        If CallFifteen Then
            Cursor.Position = New Point(Me.Location.X + 100, Me.Location.Y + 60)
            CallFifteen = False
        End If
    End Sub

    ''' <summary>
    ''' Each flag takes its button's state; Form15Functions applies them through the menu handlers
    ''' on the next mouse move over the picture. A group left with no button checked changes nothing.
    ''' </summary>
    Private Sub butApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butApply.Click
        F15Standard = radStandard.Checked : F15Wheel = radWheel.Checked
        F15Kids = radKids.Checked : F15Portrait = radPortrait.Checked
        F15JPG = radJPG.Checked : F15GIF = radGIF.Checked : F15BMP = radBMP.Checked
        F15Round = radRound.Checked : F15Square = radSquare.Checked
        F15SmoothingON = radSmoothingON.Checked : F15SmoothingOFF = radSmoothingOFF.Checked
        F15ToolTipsON = radToolTipsON.Checked : F15ToolTipsOFF = radToolTipsOFF.Checked
        F15AutoCurrent = radAutoCurrent.Checked : F15AutoPrevious = radAutoPrevious.Checked
        F15AutoBoth = radAutoBoth.Checked : F15AutoClickOFF = radAutoClickOFF.Checked
        F15RainBowON = radRainBowON.Checked : F15RainBowOFF = radRainBowOFF.Checked
        F15Normal = radNormal.Checked : F15Bright = radBright.Checked : F15Dark = radDark.Checked
        F15Fall = radFall.Checked : F15Pastel = radPastel.Checked : F15Rock = radRock.Checked
        F15Lighten = radLighten.Checked : F15Darken = radDarken.Checked
        F15ColorFadeON = radColorFadeON.Checked : F15ColorFadeOFF = radColorFadeOFF.Checked
        F15Slow = radSlow.Checked : F15Medium = radMedium.Checked : F15Fast = radFast.Checked
        F15Changed = True
        butHide_Click(sender, e)
    End Sub

    Private Sub butHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butHide.Click
        frmGlobalOptions.Hide()
        SeeForm15 = False
        Cursor.Position = New System.Drawing.Point(10, 50)
    End Sub

    ''' <summary>
    ''' Closing the window only hides it, so frmGlobalOptions stays usable.
    ''' </summary>
    Private Sub Form15_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = True
        frmGlobalOptions.Hide()
        SeeForm15 = False
    End Sub
End Class
