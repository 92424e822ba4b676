<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form24
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblAgreement As System.Windows.Forms.Label
    Friend WithEvents butAccept As System.Windows.Forms.Button
    Friend WithEvents butDecline As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblAgreement = New System.Windows.Forms.Label
        Me.butAccept = New System.Windows.Forms.Button
        Me.butDecline = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblAgreement
        '
        Me.lblAgreement.Location = New System.Drawing.Point(16, 16)
        Me.lblAgreement.Name = "lblAgreement"
        Me.lblAgreement.Size = New System.Drawing.Size(392, 64)
        Me.lblAgreement.TabIndex = 0
        Me.lblAgreement.Text = "To use this program you must accept its licence agreement." & vbCrLf & vbCrLf & "Click ACCEPT to agree, or DECLINE to close the program."
        '
        'butAccept
        '
        Me.butAccept.Location = New System.Drawing.Point(96, 90)
        Me.butAccept.Name = "butAccept"
        Me.butAccept.Size = New System.Drawing.Size(100, 28)
        Me.butAccept.TabIndex = 1
        Me.butAccept.Text = "ACCEPT"
        '
        'butDecline
        '
        Me.butDecline.Location = New System.Drawing.Point(228, 90)
        Me.butDecline.Name = "butDecline"
        Me.butDecline.Size = New System.Drawing.Size(100, 28)
        Me.butDecline.TabIndex = 2
        Me.butDecline.Text = "DECLINE"
        '
        'Form24
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(424, 150)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAgreement)
        Me.Controls.Add(Me.butAccept)
        Me.Controls.Add(Me.butDecline)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Form24"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LICENSE AGREEMENT"
        Me.ResumeLayout(False)

    End Sub

End Class
