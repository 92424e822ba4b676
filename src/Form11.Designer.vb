<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form11
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PicSizeControls As System.Windows.Forms.GroupBox
    Friend WithEvents Obar As System.Windows.Forms.VScrollBar

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PicSizeControls = New System.Windows.Forms.GroupBox
        Me.Obar = New System.Windows.Forms.VScrollBar
        Me.PicSizeCancel = New System.Windows.Forms.Button
        Me.PicSizeAccept = New System.Windows.Forms.Button
        Me.PicSizeDecrease = New System.Windows.Forms.Button
        Me.PicSizeIncrease = New System.Windows.Forms.Button
        Me.PicSizeControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicSizeControls
        '
        Me.PicSizeControls.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicSizeControls.Controls.Add(Me.Obar)
        Me.PicSizeControls.Controls.Add(Me.PicSizeCancel)
        Me.PicSizeControls.Controls.Add(Me.PicSizeAccept)
        Me.PicSizeControls.Controls.Add(Me.PicSizeDecrease)
        Me.PicSizeControls.Controls.Add(Me.PicSizeIncrease)
        Me.PicSizeControls.Location = New System.Drawing.Point(5, 5)
        Me.PicSizeControls.Name = "PicSizeControls"
        Me.PicSizeControls.Size = New System.Drawing.Size(195, 168)
        Me.PicSizeControls.TabIndex = 44
        Me.PicSizeControls.TabStop = False
        '
        'Obar
        '
        Me.Obar.LargeChange = 1
        Me.Obar.Location = New System.Drawing.Point(176, 24)
        Me.Obar.Minimum = 50
        Me.Obar.Name = "Obar"
        Me.Obar.Size = New System.Drawing.Size(8, 120)
        Me.Obar.TabIndex = 63
        Me.Obar.Value = 100
        '
        'PicSizeCancel
        '
        Me.PicSizeCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PicSizeCancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PicSizeCancel.Location = New System.Drawing.Point(8, 96)
        Me.PicSizeCancel.Name = "PicSizeCancel"
        Me.PicSizeCancel.Size = New System.Drawing.Size(64, 56)
        Me.PicSizeCancel.TabIndex = 39
        Me.PicSizeCancel.Text = "Cancel  Size Change"
        '
        'PicSizeAccept
        '
        Me.PicSizeAccept.BackColor = System.Drawing.SystemColors.Control
        Me.PicSizeAccept.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PicSizeAccept.ForeColor = System.Drawing.Color.Green
        Me.PicSizeAccept.Location = New System.Drawing.Point(80, 96)
        Me.PicSizeAccept.Name = "PicSizeAccept"
        Me.PicSizeAccept.Size = New System.Drawing.Size(88, 56)
        Me.PicSizeAccept.TabIndex = 38
        Me.PicSizeAccept.Text = "Accept Size and HIDE Control"
        '
        'PicSizeDecrease
        '
        Me.PicSizeDecrease.BackColor = System.Drawing.SystemColors.Control
        Me.PicSizeDecrease.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PicSizeDecrease.ForeColor = System.Drawing.Color.Magenta
        Me.PicSizeDecrease.Location = New System.Drawing.Point(16, 48)
        Me.PicSizeDecrease.Name = "PicSizeDecrease"
        Me.PicSizeDecrease.Size = New System.Drawing.Size(144, 24)
        Me.PicSizeDecrease.TabIndex = 37
        Me.PicSizeDecrease.Text = "Decrease Size 10 %"
        '
        'PicSizeIncrease
        '
        Me.PicSizeIncrease.BackColor = System.Drawing.SystemColors.Control
        Me.PicSizeIncrease.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PicSizeIncrease.ForeColor = System.Drawing.Color.Blue
        Me.PicSizeIncrease.Location = New System.Drawing.Point(16, 16)
        Me.PicSizeIncrease.Name = "PicSizeIncrease"
        Me.PicSizeIncrease.Size = New System.Drawing.Size(144, 24)
        Me.PicSizeIncrease.TabIndex = 36
        Me.PicSizeIncrease.Text = "Increase Size 10 %"
        '
        'Form11
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(206, 164)
        Me.ControlBox = False
        Me.Controls.Add(Me.PicSizeControls)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Form11"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "          Picture Resolution "
        Me.PicSizeControls.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PicSizeDecrease As System.Windows.Forms.Button
    Friend WithEvents PicSizeAccept As System.Windows.Forms.Button
    Friend WithEvents PicSizeCancel As System.Windows.Forms.Button
    Friend WithEvents PicSizeIncrease As System.Windows.Forms.Button
End Class
