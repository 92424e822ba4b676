<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.R800 = New System.Windows.Forms.RadioButton
        Me.R600 = New System.Windows.Forms.RadioButton
        Me.R1024 = New System.Windows.Forms.RadioButton
        Me.R1280 = New System.Windows.Forms.RadioButton
        Me.Rcustom = New System.Windows.Forms.RadioButton
        Me.WidthBox = New System.Windows.Forms.TextBox
        Me.HeightBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ScreenWidthAccept = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Rproportional = New System.Windows.Forms.RadioButton
        Me.Rexact = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Rscreensize = New System.Windows.Forms.RadioButton
        Me.Obar = New System.Windows.Forms.VScrollBar
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'R800
        '
        Me.R800.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.R800.Location = New System.Drawing.Point(8, 104)
        Me.R800.Name = "R800"
        Me.R800.Size = New System.Drawing.Size(80, 16)
        Me.R800.TabIndex = 0
        Me.R800.Text = "W 800  H 600"
        '
        'R600
        '
        Me.R600.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.R600.Location = New System.Drawing.Point(96, 104)
        Me.R600.Name = "R600"
        Me.R600.Size = New System.Drawing.Size(88, 16)
        Me.R600.TabIndex = 1
        Me.R600.Text = "W 600  H 400"
        '
        'R1024
        '
        Me.R1024.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.R1024.Location = New System.Drawing.Point(8, 128)
        Me.R1024.Name = "R1024"
        Me.R1024.Size = New System.Drawing.Size(88, 16)
        Me.R1024.TabIndex = 2
        Me.R1024.Text = "W 1024  H 768"
        '
        'R1280
        '
        Me.R1280.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.R1280.Location = New System.Drawing.Point(96, 128)
        Me.R1280.Name = "R1280"
        Me.R1280.Size = New System.Drawing.Size(88, 16)
        Me.R1280.TabIndex = 3
        Me.R1280.Text = "W 1280  H 1024"
        '
        'Rcustom
        '
        Me.Rcustom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rcustom.Location = New System.Drawing.Point(8, 152)
        Me.Rcustom.Name = "Rcustom"
        Me.Rcustom.Size = New System.Drawing.Size(168, 24)
        Me.Rcustom.TabIndex = 4
        Me.Rcustom.Text = "Type In Custom Size Below"
        '
        'WidthBox
        '
        Me.WidthBox.Location = New System.Drawing.Point(8, 192)
        Me.WidthBox.Name = "WidthBox"
        Me.WidthBox.Size = New System.Drawing.Size(56, 20)
        Me.WidthBox.TabIndex = 5
        Me.WidthBox.Text = "800"
        '
        'HeightBox
        '
        Me.HeightBox.Location = New System.Drawing.Point(104, 192)
        Me.HeightBox.Name = "HeightBox"
        Me.HeightBox.Size = New System.Drawing.Size(40, 20)
        Me.HeightBox.TabIndex = 6
        Me.HeightBox.Text = "600"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Width                Height"
        '
        'ScreenWidthAccept
        '
        Me.ScreenWidthAccept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScreenWidthAccept.Location = New System.Drawing.Point(0, 224)
        Me.ScreenWidthAccept.Name = "ScreenWidthAccept"
        Me.ScreenWidthAccept.Size = New System.Drawing.Size(75, 24)
        Me.ScreenWidthAccept.TabIndex = 9
        Me.ScreenWidthAccept.Text = "Accept"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(80, 224)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "HIDE"
        '
        'Rproportional
        '
        Me.Rproportional.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rproportional.Location = New System.Drawing.Point(96, 16)
        Me.Rproportional.Name = "Rproportional"
        Me.Rproportional.Size = New System.Drawing.Size(72, 40)
        Me.Rproportional.TabIndex = 12
        Me.Rproportional.Text = "Make Proportional To Width"
        '
        'Rexact
        '
        Me.Rexact.Checked = True
        Me.Rexact.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rexact.Location = New System.Drawing.Point(8, 16)
        Me.Rexact.Name = "Rexact"
        Me.Rexact.Size = New System.Drawing.Size(72, 40)
        Me.Rexact.TabIndex = 11
        Me.Rexact.TabStop = True
        Me.Rexact.Text = "Exact Numbers As Below"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Rexact)
        Me.GroupBox1.Controls.Add(Me.Rproportional)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 64)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Width and Height in Pixels"
        '
        'Rscreensize
        '
        Me.Rscreensize.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rscreensize.Location = New System.Drawing.Point(40, 72)
        Me.Rscreensize.Name = "Rscreensize"
        Me.Rscreensize.Size = New System.Drawing.Size(120, 24)
        Me.Rscreensize.TabIndex = 15
        Me.Rscreensize.Text = "Use My Screen Size"
        '
        'Obar
        '
        Me.Obar.LargeChange = 1
        Me.Obar.Location = New System.Drawing.Point(160, 184)
        Me.Obar.Minimum = 50
        Me.Obar.Name = "Obar"
        Me.Obar.Size = New System.Drawing.Size(8, 64)
        Me.Obar.TabIndex = 64
        Me.Obar.Value = 100
        '
        'Form3
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(186, 256)
        Me.ControlBox = False
        Me.Controls.Add(Me.Obar)
        Me.Controls.Add(Me.Rscreensize)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ScreenWidthAccept)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.HeightBox)
        Me.Controls.Add(Me.WidthBox)
        Me.Controls.Add(Me.Rcustom)
        Me.Controls.Add(Me.R1280)
        Me.Controls.Add(Me.R1024)
        Me.Controls.Add(Me.R600)
        Me.Controls.Add(Me.R800)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "     Change Screen Canvas Size "
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents R800 As System.Windows.Forms.RadioButton
    Friend WithEvents R600 As System.Windows.Forms.RadioButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Rscreensize As System.Windows.Forms.RadioButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents R1024 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ScreenWidthAccept As System.Windows.Forms.Button
    Friend WithEvents Rexact As System.Windows.Forms.RadioButton
    Friend WithEvents R1280 As System.Windows.Forms.RadioButton
    Friend WithEvents Rproportional As System.Windows.Forms.RadioButton
    Friend WithEvents WidthBox As System.Windows.Forms.TextBox
    Friend WithEvents HeightBox As System.Windows.Forms.TextBox
    Friend WithEvents Obar As System.Windows.Forms.VScrollBar
    Friend WithEvents Rcustom As System.Windows.Forms.RadioButton
End Class
