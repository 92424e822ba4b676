' Drives a floating control panel for a four-point Bezier curve, working only through flags it
' shares with the rest of the program. Each Bezier1 to Bezier4 click selects one point flag, sets
' GreenPoint and hides frmCurve1. LockCurve and closing the form set LockBezier, and LockCurve
' also sets ExitBezierRoutine. Loading places the cursor once per CallFour or CurveReady request,
' and opacity follows Obar as a percentage.
Option Strict Off
Option Explicit On
Public Class Form4
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
#End Region

    Private Sub LockCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LockCurve.Click
        LockBezier = True
        ExitBezierRoutine = True
        frmCurve1.Hide()
        BezierLabel2.Text = "Click  4  Different  Screen Positions  For  First  Curve.   Then,  Click  One of t" & _
            "he Above Controls  and  Drag  Curve With Mouse On Green Square"
    End Sub
    Private Sub Form4_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' LockBezier is set before frmCurve1 is disposed.
        LockBezier = True
        frmCurve1.Hide()
        frmCurve1.Dispose()
    End Sub
    Private Sub Form4_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If MyBezierSetting Then
            ' Clearing all four point flags and checkboxes leaves no point selected when the panel
            ' is reactivated with MyBezierSetting set.
            P1on = False : P2on = False : P3on = False : P4on = False
            Bezier1.Checked = False
            Bezier2.Checked = False
            Bezier3.Checked = False
            Bezier4.Checked = False
            BezierLabel2.Visible = True
        Else
            BezierLabel2.Text = "MouseDown On Green Square and Drag Mouse or Select a Different Control Listed Above."
        End If
        ' Obar is read as a percentage: a value of 75 gives an Opacity of 0.75.
        Opacity = (Obar.Value * 0.01)
    End Sub
    Private Sub Form4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        frmCurve1.Hide()
    End Sub

    Private Sub Bezier1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bezier1.Click
        ' Each of the four Bezier handlers leaves exactly one of P1on to P4on true and sets
        ' GreenPoint.
        P1on = True : P2on = False : P3on = False : P4on = False
        If P1on Then frmCurve1.Hide()
        GreenPoint = True
    End Sub
    Private Sub Bezier2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bezier2.Click
        P1on = False : P2on = True : P3on = False : P4on = False
        If P2on Then frmCurve1.Hide()
        GreenPoint = True
    End Sub
    Private Sub Bezier3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bezier3.Click
        P1on = False : P2on = False : P3on = True : P4on = False
        If P3on Then frmCurve1.Hide()
        GreenPoint = True
    End Sub
    Private Sub Bezier4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bezier4.Click
        P1on = False : P2on = False : P3on = False : P4on = True
        If P4on Then frmCurve1.Hide()
        GreenPoint = True
    End Sub

    Private Sub Form4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If CallFour Then
            ' The cursor is moved 175 pixels right of the form's corner and 250 pixels down for
            ' CallFour or 150 for CurveReady. Each flag is cleared, so the move happens once per
            ' request. If both flags are set, the CurveReady position wins.
            Dim pnt As New Point(Me.Location.X + 175, Me.Location.Y + 250)
            Windows.Forms.Cursor.Position = pnt
            Windows.Forms.Cursor.Show()
            CallFour = False
        End If
        If CurveReady Then
            Dim pnt As New Point(Me.Location.X + 175, Me.Location.Y + 150)
            Windows.Forms.Cursor.Position = pnt
            Windows.Forms.Cursor.Show()
            CurveReady = False
        End If
        Opacity = (Obar.Value * 0.01)
    End Sub

    Private Sub Obar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Obar.ValueChanged
        Opacity = (Obar.Value * 0.01)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExitBezierRoutine = True
    End Sub

End Class
