Partial Class Form4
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents BezierLabel2 As System.Windows.Forms.Label
    Friend WithEvents Bezier1 As System.Windows.Forms.RadioButton
    Friend WithEvents Bezier2 As System.Windows.Forms.RadioButton
    Friend WithEvents Bezier3 As System.Windows.Forms.RadioButton
    Friend WithEvents Bezier4 As System.Windows.Forms.RadioButton
    Friend WithEvents LockCurve As System.Windows.Forms.Button
    Friend WithEvents Obar As System.Windows.Forms.VScrollBar
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Bezier1 = New System.Windows.Forms.RadioButton
        Me.Bezier2 = New System.Windows.Forms.RadioButton
        Me.Bezier3 = New System.Windows.Forms.RadioButton
        Me.Bezier4 = New System.Windows.Forms.RadioButton
        Me.BezierLabel2 = New System.Windows.Forms.Label
        Me.LockCurve = New System.Windows.Forms.Button
        Me.Obar = New System.Windows.Forms.VScrollBar
        Me.SuspendLayout()
        '
        'Bezier1
        '
        Me.Bezier1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bezier1.Location = New System.Drawing.Point(24, 16)
        Me.Bezier1.Name = "Bezier1"
        Me.Bezier1.Size = New System.Drawing.Size(136, 24)
        Me.Bezier1.TabIndex = 0
        Me.Bezier1.Text = "Activate Control 1"
        '
        'Bezier2
        '
        Me.Bezier2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bezier2.Location = New System.Drawing.Point(24, 53)
        Me.Bezier2.Name = "Bezier2"
        Me.Bezier2.Size = New System.Drawing.Size(136, 24)
        Me.Bezier2.TabIndex = 1
        Me.Bezier2.Text = "Activate Control 2"
        '
        'Bezier3
        '
        Me.Bezier3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bezier3.Location = New System.Drawing.Point(24, 90)
        Me.Bezier3.Name = "Bezier3"
        Me.Bezier3.Size = New System.Drawing.Size(136, 24)
        Me.Bezier3.TabIndex = 2
        Me.Bezier3.Text = "Activate Control 3"
        '
        'Bezier4
        '
        Me.Bezier4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bezier4.Location = New System.Drawing.Point(24, 127)
        Me.Bezier4.Name = "Bezier4"
        Me.Bezier4.Size = New System.Drawing.Size(136, 24)
        Me.Bezier4.TabIndex = 3
        Me.Bezier4.Text = "Activate Control 4"
        '
        'BezierLabel2
        '
        Me.BezierLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.BezierLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezierLabel2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BezierLabel2.Location = New System.Drawing.Point(8, 168)
        Me.BezierLabel2.Name = "BezierLabel2"
        Me.BezierLabel2.Size = New System.Drawing.Size(184, 72)
        Me.BezierLabel2.TabIndex = 28
        Me.BezierLabel2.Text = "Click  4  Different  Screen Positions  For  First  Curve.   Then,  Click  One of t" & _
            "he Above Controls  and  Drag  Curve With Mouse On Green Square"
        '
        'LockCurve
        '
        Me.LockCurve.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LockCurve.ForeColor = System.Drawing.Color.Red
        Me.LockCurve.Location = New System.Drawing.Point(16, 248)
        Me.LockCurve.Name = "LockCurve"
        Me.LockCurve.Size = New System.Drawing.Size(152, 40)
        Me.LockCurve.TabIndex = 29
        Me.LockCurve.Text = "Lock Curve In Place"
        '
        'Obar
        '
        Me.Obar.LargeChange = 1
        Me.Obar.Location = New System.Drawing.Point(184, 24)
        Me.Obar.Minimum = 50
        Me.Obar.Name = "Obar"
        Me.Obar.Size = New System.Drawing.Size(8, 120)
        Me.Obar.TabIndex = 33
        Me.Obar.Value = 100
        '
        'Form4
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(200, 296)
        Me.ControlBox = False
        Me.Controls.Add(Me.Obar)
        Me.Controls.Add(Me.LockCurve)
        Me.Controls.Add(Me.BezierLabel2)
        Me.Controls.Add(Me.Bezier4)
        Me.Controls.Add(Me.Bezier3)
        Me.Controls.Add(Me.Bezier2)
        Me.Controls.Add(Me.Bezier1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form4"
        Me.Text = "Curve Control"
        Me.ResumeLayout(False)

    End Sub

End Class
