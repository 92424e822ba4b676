Partial Class form31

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
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lboxWidth As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labSoftValue As System.Windows.Forms.Label
    Friend WithEvents labSofter As System.Windows.Forms.Label
    Friend WithEvents labHarder As System.Windows.Forms.Label
    Friend WithEvents ColorSoft As System.Windows.Forms.TrackBar
    Friend WithEvents showCurrent As System.Windows.Forms.Label
    Friend WithEvents showPrevious As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents lblG As System.Windows.Forms.Label
    Friend WithEvents picColorBar As System.Windows.Forms.PictureBox
    Friend WithEvents lblR As System.Windows.Forms.Label
    Friend WithEvents lblSmall As System.Windows.Forms.Label
    Friend WithEvents lblColorPreview As System.Windows.Forms.Label
    Friend WithEvents butNamedColors As System.Windows.Forms.Button
    Friend WithEvents lblLarge As System.Windows.Forms.Label
    Friend WithEvents butSelectCurrent As System.Windows.Forms.Button
    Friend WithEvents butSelectPrevious As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BarTracker As System.Windows.Forms.Label
    Friend WithEvents showPreviouswTrans As System.Windows.Forms.Label
    Friend WithEvents showCurrentwTrans As System.Windows.Forms.Label
    Friend WithEvents lblSave8 As System.Windows.Forms.Label
    Friend WithEvents lblSave6 As System.Windows.Forms.Label
    Friend WithEvents lblSave5 As System.Windows.Forms.Label
    Friend WithEvents lblSave4 As System.Windows.Forms.Label
    Friend WithEvents lblSave3 As System.Windows.Forms.Label
    Friend WithEvents lblSave2 As System.Windows.Forms.Label
    Friend WithEvents lblSave1 As System.Windows.Forms.Label
    Friend WithEvents lblSave7 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(form31))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.butSelectCurrent = New System.Windows.Forms.Button
        Me.butSelectPrevious = New System.Windows.Forms.Button
        Me.lboxWidth = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.labSoftValue = New System.Windows.Forms.Label
        Me.labSofter = New System.Windows.Forms.Label
        Me.labHarder = New System.Windows.Forms.Label
        Me.ColorSoft = New System.Windows.Forms.TrackBar
        Me.showCurrent = New System.Windows.Forms.Label
        Me.showPrevious = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblColorPreview = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblB = New System.Windows.Forms.Label
        Me.lblG = New System.Windows.Forms.Label
        Me.lblR = New System.Windows.Forms.Label
        Me.picColorBar = New System.Windows.Forms.PictureBox
        Me.lblSmall = New System.Windows.Forms.Label
        Me.lblLarge = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.BarTracker = New System.Windows.Forms.Label
        Me.showPreviouswTrans = New System.Windows.Forms.Label
        Me.showCurrentwTrans = New System.Windows.Forms.Label
        Me.lblSave8 = New System.Windows.Forms.Label
        Me.lblSave7 = New System.Windows.Forms.Label
        Me.lblSave6 = New System.Windows.Forms.Label
        Me.lblSave5 = New System.Windows.Forms.Label
        Me.lblSave4 = New System.Windows.Forms.Label
        Me.lblSave3 = New System.Windows.Forms.Label
        Me.lblSave2 = New System.Windows.Forms.Label
        Me.lblSave1 = New System.Windows.Forms.Label
        Me.butNamedColors = New System.Windows.Forms.Button
        CType(Me.ColorSoft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(256, 224)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Tag = ""
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Red
        Me.Button1.Location = New System.Drawing.Point(136, 432)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(48, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "HIDE"
        '
        'butSelectCurrent
        '
        Me.butSelectCurrent.ForeColor = System.Drawing.Color.ForestGreen
        Me.butSelectCurrent.Location = New System.Drawing.Point(72, 256)
        Me.butSelectCurrent.Name = "butSelectCurrent"
        Me.butSelectCurrent.Size = New System.Drawing.Size(56, 56)
        Me.butSelectCurrent.TabIndex = 2
        Me.butSelectCurrent.Text = "Click To Select  Current   Color"
        '
        'butSelectPrevious
        '
        Me.butSelectPrevious.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.butSelectPrevious.Location = New System.Drawing.Point(8, 256)
        Me.butSelectPrevious.Name = "butSelectPrevious"
        Me.butSelectPrevious.Size = New System.Drawing.Size(56, 56)
        Me.butSelectPrevious.TabIndex = 3
        Me.butSelectPrevious.Text = "Click To Select Previous    Color"
        '
        'lboxWidth
        '
        Me.lboxWidth.BackColor = System.Drawing.SystemColors.Info
        Me.lboxWidth.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "15", "20", "25", "30", "35", "40", "45", "50", "60", "70", "80", "90", "100", "125", "150", "175", "200", "225", "250", "275", "300", "325", "350", "375", "400", "425", "450", "475", "500", "525", "550", "575", "600", "600"})
        Me.lboxWidth.Location = New System.Drawing.Point(192, 272)
        Me.lboxWidth.Name = "lboxWidth"
        Me.lboxWidth.Size = New System.Drawing.Size(48, 134)
        Me.lboxWidth.TabIndex = 42
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(192, 256)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "PenWidth"
        '
        'labSoftValue
        '
        Me.labSoftValue.BackColor = System.Drawing.SystemColors.Info
        Me.labSoftValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labSoftValue.Location = New System.Drawing.Point(136, 256)
        Me.labSoftValue.Name = "labSoftValue"
        Me.labSoftValue.Size = New System.Drawing.Size(40, 16)
        Me.labSoftValue.TabIndex = 47
        Me.labSoftValue.Text = " 255"
        '
        'labSofter
        '
        Me.labSofter.BackColor = System.Drawing.SystemColors.Control
        Me.labSofter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSofter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.labSofter.Location = New System.Drawing.Point(144, 416)
        Me.labSofter.Name = "labSofter"
        Me.labSofter.Size = New System.Drawing.Size(45, 16)
        Me.labSofter.TabIndex = 46
        Me.labSofter.Text = "Softer"
        '
        'labHarder
        '
        Me.labHarder.BackColor = System.Drawing.SystemColors.Control
        Me.labHarder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labHarder.ForeColor = System.Drawing.Color.Blue
        Me.labHarder.Location = New System.Drawing.Point(136, 272)
        Me.labHarder.Name = "labHarder"
        Me.labHarder.Size = New System.Drawing.Size(45, 16)
        Me.labHarder.TabIndex = 45
        Me.labHarder.Text = "Harder"
        '
        'ColorSoft
        '
        Me.ColorSoft.BackColor = System.Drawing.SystemColors.Control
        Me.ColorSoft.LargeChange = 1
        Me.ColorSoft.Location = New System.Drawing.Point(144, 288)
        Me.ColorSoft.Maximum = 255
        Me.ColorSoft.Name = "ColorSoft"
        Me.ColorSoft.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.ColorSoft.Size = New System.Drawing.Size(45, 120)
        Me.ColorSoft.TabIndex = 44
        Me.ColorSoft.Value = 255
        '
        'showCurrent
        '
        Me.showCurrent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.showCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showCurrent.Location = New System.Drawing.Point(72, 312)
        Me.showCurrent.Name = "showCurrent"
        Me.showCurrent.Size = New System.Drawing.Size(56, 24)
        Me.showCurrent.TabIndex = 48
        Me.showCurrent.Text = "Transparent Color"
        Me.showCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'showPrevious
        '
        Me.showPrevious.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.showPrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showPrevious.Location = New System.Drawing.Point(8, 312)
        Me.showPrevious.Name = "showPrevious"
        Me.showPrevious.Size = New System.Drawing.Size(56, 24)
        Me.showPrevious.TabIndex = 49
        Me.showPrevious.Text = "Transparent Color"
        Me.showPrevious.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 360)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "         Color Preview "
        '
        'lblColorPreview
        '
        Me.lblColorPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColorPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorPreview.ForeColor = System.Drawing.Color.Magenta
        Me.lblColorPreview.Location = New System.Drawing.Point(8, 376)
        Me.lblColorPreview.Name = "lblColorPreview"
        Me.lblColorPreview.Size = New System.Drawing.Size(128, 56)
        Me.lblColorPreview.TabIndex = 51
        Me.lblColorPreview.Text = "   Drag Mouse On Color Wheel/Bars Or  Click To Select"
        Me.lblColorPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(136, 288)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(8, 136)
        Me.Label4.TabIndex = 64
        Me.Label4.Text = "TRANSPARENCY"
        '
        'lblB
        '
        Me.lblB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblB.Location = New System.Drawing.Point(88, 432)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(32, 16)
        Me.lblB.TabIndex = 73
        '
        'lblG
        '
        Me.lblG.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblG.Location = New System.Drawing.Point(48, 432)
        Me.lblG.Name = "lblG"
        Me.lblG.Size = New System.Drawing.Size(32, 16)
        Me.lblG.TabIndex = 72
        '
        'lblR
        '
        Me.lblR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblR.ForeColor = System.Drawing.Color.Black
        Me.lblR.Location = New System.Drawing.Point(8, 432)
        Me.lblR.Name = "lblR"
        Me.lblR.Size = New System.Drawing.Size(32, 16)
        Me.lblR.TabIndex = 71
        '
        'picColorBar
        '
        Me.picColorBar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picColorBar.Location = New System.Drawing.Point(0, 224)
        Me.picColorBar.Name = "picColorBar"
        Me.picColorBar.Size = New System.Drawing.Size(256, 25)
        Me.picColorBar.TabIndex = 74
        Me.picColorBar.TabStop = False
        Me.picColorBar.Tag = ""
        '
        'lblSmall
        '
        Me.lblSmall.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSmall.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSmall.Enabled = False
        Me.lblSmall.Location = New System.Drawing.Point(40, 0)
        Me.lblSmall.Name = "lblSmall"
        Me.lblSmall.Size = New System.Drawing.Size(40, 16)
        Me.lblSmall.TabIndex = 96
        Me.lblSmall.Text = "Small"
        Me.lblSmall.Visible = False
        '
        'lblLarge
        '
        Me.lblLarge.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLarge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLarge.Enabled = False
        Me.lblLarge.Location = New System.Drawing.Point(0, 0)
        Me.lblLarge.Name = "lblLarge"
        Me.lblLarge.Size = New System.Drawing.Size(32, 16)
        Me.lblLarge.TabIndex = 97
        Me.lblLarge.Text = "Full"
        Me.lblLarge.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(88, 216)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 8)
        Me.Label5.TabIndex = 110
        Me.Label5.Text = " Color Bar"
        '
        'BarTracker
        '
        Me.BarTracker.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BarTracker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarTracker.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.BarTracker.Location = New System.Drawing.Point(129, 230)
        Me.BarTracker.Name = "BarTracker"
        Me.BarTracker.Size = New System.Drawing.Size(1, 13)
        Me.BarTracker.TabIndex = 114
        Me.BarTracker.Text = "/"
        '
        'showPreviouswTrans
        '
        Me.showPreviouswTrans.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.showPreviouswTrans.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showPreviouswTrans.Location = New System.Drawing.Point(8, 336)
        Me.showPreviouswTrans.Name = "showPreviouswTrans"
        Me.showPreviouswTrans.Size = New System.Drawing.Size(56, 24)
        Me.showPreviouswTrans.TabIndex = 115
        Me.showPreviouswTrans.Text = "Selected Color"
        Me.showPreviouswTrans.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'showCurrentwTrans
        '
        Me.showCurrentwTrans.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.showCurrentwTrans.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showCurrentwTrans.Location = New System.Drawing.Point(72, 336)
        Me.showCurrentwTrans.Name = "showCurrentwTrans"
        Me.showCurrentwTrans.Size = New System.Drawing.Size(56, 24)
        Me.showCurrentwTrans.TabIndex = 117
        Me.showCurrentwTrans.Text = "Selected Color"
        Me.showCurrentwTrans.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSave8
        '
        Me.lblSave8.BackColor = System.Drawing.Color.Maroon
        Me.lblSave8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave8.Location = New System.Drawing.Point(248, 160)
        Me.lblSave8.Name = "lblSave8"
        Me.lblSave8.Size = New System.Drawing.Size(6, 24)
        Me.lblSave8.TabIndex = 126
        '
        'lblSave7
        '
        Me.lblSave7.BackColor = System.Drawing.Color.Red
        Me.lblSave7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave7.Location = New System.Drawing.Point(248, 136)
        Me.lblSave7.Name = "lblSave7"
        Me.lblSave7.Size = New System.Drawing.Size(6, 24)
        Me.lblSave7.TabIndex = 125
        '
        'lblSave6
        '
        Me.lblSave6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSave6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave6.Location = New System.Drawing.Point(248, 184)
        Me.lblSave6.Name = "lblSave6"
        Me.lblSave6.Size = New System.Drawing.Size(6, 40)
        Me.lblSave6.TabIndex = 124
        '
        'lblSave5
        '
        Me.lblSave5.BackColor = System.Drawing.Color.Yellow
        Me.lblSave5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave5.Location = New System.Drawing.Point(248, 0)
        Me.lblSave5.Name = "lblSave5"
        Me.lblSave5.Size = New System.Drawing.Size(6, 40)
        Me.lblSave5.TabIndex = 123
        '
        'lblSave4
        '
        Me.lblSave4.BackColor = System.Drawing.Color.Lime
        Me.lblSave4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave4.Location = New System.Drawing.Point(248, 40)
        Me.lblSave4.Name = "lblSave4"
        Me.lblSave4.Size = New System.Drawing.Size(6, 24)
        Me.lblSave4.TabIndex = 122
        '
        'lblSave3
        '
        Me.lblSave3.BackColor = System.Drawing.Color.Aqua
        Me.lblSave3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave3.Location = New System.Drawing.Point(248, 64)
        Me.lblSave3.Name = "lblSave3"
        Me.lblSave3.Size = New System.Drawing.Size(6, 24)
        Me.lblSave3.TabIndex = 121
        '
        'lblSave2
        '
        Me.lblSave2.BackColor = System.Drawing.Color.Blue
        Me.lblSave2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave2.Location = New System.Drawing.Point(248, 88)
        Me.lblSave2.Name = "lblSave2"
        Me.lblSave2.Size = New System.Drawing.Size(6, 24)
        Me.lblSave2.TabIndex = 120
        '
        'lblSave1
        '
        Me.lblSave1.BackColor = System.Drawing.Color.Magenta
        Me.lblSave1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave1.Location = New System.Drawing.Point(248, 112)
        Me.lblSave1.Name = "lblSave1"
        Me.lblSave1.Size = New System.Drawing.Size(6, 24)
        Me.lblSave1.TabIndex = 119
        '
        'butNamedColors
        '
        Me.butNamedColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butNamedColors.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butNamedColors.Location = New System.Drawing.Point(192, 416)
        Me.butNamedColors.Name = "butNamedColors"
        Me.butNamedColors.Size = New System.Drawing.Size(56, 40)
        Me.butNamedColors.TabIndex = 127
        Me.butNamedColors.Text = "Get Named Colors"
        '
        'form31
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(255, 464)
        Me.ControlBox = False
        Me.Controls.Add(Me.butNamedColors)
        Me.Controls.Add(Me.lblSave8)
        Me.Controls.Add(Me.lblSave7)
        Me.Controls.Add(Me.lblSave6)
        Me.Controls.Add(Me.lblSave5)
        Me.Controls.Add(Me.lblSave4)
        Me.Controls.Add(Me.lblSave3)
        Me.Controls.Add(Me.lblSave2)
        Me.Controls.Add(Me.lblSave1)
        Me.Controls.Add(Me.showCurrentwTrans)
        Me.Controls.Add(Me.showPreviouswTrans)
        Me.Controls.Add(Me.BarTracker)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblLarge)
        Me.Controls.Add(Me.lblSmall)
        Me.Controls.Add(Me.picColorBar)
        Me.Controls.Add(Me.lblB)
        Me.Controls.Add(Me.lblG)
        Me.Controls.Add(Me.lblR)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblColorPreview)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.showPrevious)
        Me.Controls.Add(Me.showCurrent)
        Me.Controls.Add(Me.labSoftValue)
        Me.Controls.Add(Me.labSofter)
        Me.Controls.Add(Me.labHarder)
        Me.Controls.Add(Me.ColorSoft)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lboxWidth)
        Me.Controls.Add(Me.butSelectPrevious)
        Me.Controls.Add(Me.butSelectCurrent)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "form31"
        Me.Text = "MouseDown HERE and Drag to Move Controls"
        CType(Me.ColorSoft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
