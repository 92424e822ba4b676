<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form22
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents BWcontrols As System.Windows.Forms.GroupBox
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents showBlue As System.Windows.Forms.Label
    Friend WithEvents showGreen As System.Windows.Forms.Label
    Friend WithEvents showRed As System.Windows.Forms.Label
    Friend WithEvents blue As System.Windows.Forms.VScrollBar
    Friend WithEvents green As System.Windows.Forms.VScrollBar
    Friend WithEvents labBWcontrols As System.Windows.Forms.Label
    Friend WithEvents red As System.Windows.Forms.VScrollBar
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblRestore As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BWcontrols = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.butClose = New System.Windows.Forms.Button
        Me.showBlue = New System.Windows.Forms.Label
        Me.showGreen = New System.Windows.Forms.Label
        Me.showRed = New System.Windows.Forms.Label
        Me.blue = New System.Windows.Forms.VScrollBar
        Me.green = New System.Windows.Forms.VScrollBar
        Me.labBWcontrols = New System.Windows.Forms.Label
        Me.red = New System.Windows.Forms.VScrollBar
        Me.lblRestore = New System.Windows.Forms.Label
        Me.BWcontrols.SuspendLayout()
        Me.SuspendLayout()
        '
        'BWcontrols
        '
        Me.BWcontrols.Controls.Add(Me.Button1)
        Me.BWcontrols.Controls.Add(Me.butClose)
        Me.BWcontrols.Controls.Add(Me.showBlue)
        Me.BWcontrols.Controls.Add(Me.showGreen)
        Me.BWcontrols.Controls.Add(Me.showRed)
        Me.BWcontrols.Controls.Add(Me.blue)
        Me.BWcontrols.Controls.Add(Me.green)
        Me.BWcontrols.Controls.Add(Me.labBWcontrols)
        Me.BWcontrols.Controls.Add(Me.red)
        Me.BWcontrols.Location = New System.Drawing.Point(8, 8)
        Me.BWcontrols.Name = "BWcontrols"
        Me.BWcontrols.Size = New System.Drawing.Size(168, 168)
        Me.BWcontrols.TabIndex = 69
        Me.BWcontrols.TabStop = False
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.DarkGreen
        Me.Button1.Location = New System.Drawing.Point(136, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 64)
        Me.Button1.TabIndex = 75
        Me.Button1.Text = "TINT"
        '
        'butClose
        '
        Me.butClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butClose.ForeColor = System.Drawing.Color.Red
        Me.butClose.Location = New System.Drawing.Point(136, 83)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(24, 80)
        Me.butClose.TabIndex = 74
        Me.butClose.Text = "ACCEPT"
        '
        'showBlue
        '
        Me.showBlue.BackColor = System.Drawing.SystemColors.Info
        Me.showBlue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.showBlue.Location = New System.Drawing.Point(88, 16)
        Me.showBlue.Name = "showBlue"
        Me.showBlue.Size = New System.Drawing.Size(32, 16)
        Me.showBlue.TabIndex = 73
        Me.showBlue.Text = "255"
        '
        'showGreen
        '
        Me.showGreen.BackColor = System.Drawing.SystemColors.Info
        Me.showGreen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.showGreen.Location = New System.Drawing.Point(48, 16)
        Me.showGreen.Name = "showGreen"
        Me.showGreen.Size = New System.Drawing.Size(32, 16)
        Me.showGreen.TabIndex = 72
        Me.showGreen.Text = "255"
        '
        'showRed
        '
        Me.showRed.BackColor = System.Drawing.SystemColors.Info
        Me.showRed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.showRed.Location = New System.Drawing.Point(8, 16)
        Me.showRed.Name = "showRed"
        Me.showRed.Size = New System.Drawing.Size(32, 16)
        Me.showRed.TabIndex = 71
        Me.showRed.Text = "255"
        '
        'blue
        '
        Me.blue.LargeChange = 1
        Me.blue.Location = New System.Drawing.Point(96, 72)
        Me.blue.Maximum = 255
        Me.blue.Minimum = 1
        Me.blue.Name = "blue"
        Me.blue.Size = New System.Drawing.Size(16, 80)
        Me.blue.TabIndex = 70
        Me.blue.Value = 255
        '
        'green
        '
        Me.green.LargeChange = 1
        Me.green.Location = New System.Drawing.Point(56, 72)
        Me.green.Maximum = 255
        Me.green.Minimum = 1
        Me.green.Name = "green"
        Me.green.Size = New System.Drawing.Size(16, 80)
        Me.green.TabIndex = 69
        Me.green.Value = 255
        '
        'labBWcontrols
        '
        Me.labBWcontrols.BackColor = System.Drawing.SystemColors.ControlLight
        Me.labBWcontrols.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labBWcontrols.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labBWcontrols.ForeColor = System.Drawing.Color.Magenta
        Me.labBWcontrols.Location = New System.Drawing.Point(8, 48)
        Me.labBWcontrols.Name = "labBWcontrols"
        Me.labBWcontrols.Size = New System.Drawing.Size(120, 23)
        Me.labBWcontrols.TabIndex = 68
        Me.labBWcontrols.Text = "Red      Green    Blue"
        '
        'red
        '
        Me.red.LargeChange = 1
        Me.red.Location = New System.Drawing.Point(16, 72)
        Me.red.Maximum = 255
        Me.red.Name = "red"
        Me.red.Size = New System.Drawing.Size(16, 80)
        Me.red.TabIndex = 67
        Me.red.Value = 255
        '
        'lblRestore
        '
        Me.lblRestore.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblRestore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRestore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestore.ForeColor = System.Drawing.Color.Teal
        Me.lblRestore.Location = New System.Drawing.Point(24, 184)
        Me.lblRestore.Name = "lblRestore"
        Me.lblRestore.Size = New System.Drawing.Size(136, 16)
        Me.lblRestore.TabIndex = 70
        Me.lblRestore.Text = " RESTORE  Last  Image"
        '
        'Form22
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(176, 206)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblRestore)
        Me.Controls.Add(Me.BWcontrols)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form22"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "     ADD Tint to Image"
        Me.BWcontrols.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
