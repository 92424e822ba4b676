<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form25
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form25))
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
        Me.Obar = New System.Windows.Forms.VScrollBar
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblB = New System.Windows.Forms.Label
        Me.lblG = New System.Windows.Forms.Label
        Me.lblR = New System.Windows.Forms.Label
        Me.picColorBar = New System.Windows.Forms.PictureBox
        Me.butNamedColors = New System.Windows.Forms.Button
        Me.butRainbow = New System.Windows.Forms.Button
        Me.lblSave3 = New System.Windows.Forms.Label
        Me.lblSave2 = New System.Windows.Forms.Label
        Me.lblSave1 = New System.Windows.Forms.Label
        Me.lblSave6 = New System.Windows.Forms.Label
        Me.lblSave5 = New System.Windows.Forms.Label
        Me.lblSave4 = New System.Windows.Forms.Label
        Me.lblSave8 = New System.Windows.Forms.Label
        Me.lblSave7 = New System.Windows.Forms.Label
        Me.lblSaveColor = New System.Windows.Forms.Label
        Me.lblGetColor = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblSmall = New System.Windows.Forms.Label
        Me.lblLarge = New System.Windows.Forms.Label
        Me.lblReset = New System.Windows.Forms.Label
        Me.smallHide = New System.Windows.Forms.Button
        Me.labSoftValue2 = New System.Windows.Forms.NumericUpDown
        Me.lboxWidth2 = New System.Windows.Forms.NumericUpDown
        Me.showPrevious2 = New System.Windows.Forms.Label
        Me.butSelectPrevious2 = New System.Windows.Forms.Label
        Me.LabelT = New System.Windows.Forms.Label
        Me.LabelW = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.butSelectCurrent2 = New System.Windows.Forms.Label
        Me.showCurrent2 = New System.Windows.Forms.Label
        Me.labDim = New System.Windows.Forms.Label
        Me.BarTracker = New System.Windows.Forms.Label
        Me.showPreviouswTrans = New System.Windows.Forms.Label
        Me.showPrevious2wTrans = New System.Windows.Forms.Label
        Me.showCurrentwTrans = New System.Windows.Forms.Label
        Me.showCurrent2wTrans = New System.Windows.Forms.Label
        CType(Me.ColorSoft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labSoftValue2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lboxWidth2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Button1.Location = New System.Drawing.Point(464, 216)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 32)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "HIDE"
        '
        'butSelectCurrent
        '
        Me.butSelectCurrent.ForeColor = System.Drawing.Color.ForestGreen
        Me.butSelectCurrent.Location = New System.Drawing.Point(328, 0)
        Me.butSelectCurrent.Name = "butSelectCurrent"
        Me.butSelectCurrent.Size = New System.Drawing.Size(56, 56)
        Me.butSelectCurrent.TabIndex = 2
        Me.butSelectCurrent.Text = "Click To Select  Current   Color"
        '
        'butSelectPrevious
        '
        Me.butSelectPrevious.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.butSelectPrevious.Location = New System.Drawing.Point(264, 0)
        Me.butSelectPrevious.Name = "butSelectPrevious"
        Me.butSelectPrevious.Size = New System.Drawing.Size(56, 56)
        Me.butSelectPrevious.TabIndex = 3
        Me.butSelectPrevious.Text = "Click To Select Previous    Color"
        '
        'lboxWidth
        '
        Me.lboxWidth.BackColor = System.Drawing.SystemColors.Info
        Me.lboxWidth.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "15", "20", "25", "30", "35", "40", "45", "50", "60", "70", "80", "90", "100", "125", "150", "175", "200", "225", "250", "275", "300", "325", "350", "375", "400", "425", "450", "475", "500", "525", "550", "575", "600", "600"})
        Me.lboxWidth.Location = New System.Drawing.Point(464, 16)
        Me.lboxWidth.Name = "lboxWidth"
        Me.lboxWidth.Size = New System.Drawing.Size(56, 147)
        Me.lboxWidth.TabIndex = 42
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(464, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "PenWidth"
        '
        'labSoftValue
        '
        Me.labSoftValue.BackColor = System.Drawing.SystemColors.Info
        Me.labSoftValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labSoftValue.Location = New System.Drawing.Point(400, 0)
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
        Me.labSofter.Location = New System.Drawing.Point(408, 152)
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
        Me.labHarder.Location = New System.Drawing.Point(400, 16)
        Me.labHarder.Name = "labHarder"
        Me.labHarder.Size = New System.Drawing.Size(45, 16)
        Me.labHarder.TabIndex = 45
        Me.labHarder.Text = "Harder"
        '
        'ColorSoft
        '
        Me.ColorSoft.BackColor = System.Drawing.SystemColors.Control
        Me.ColorSoft.LargeChange = 1
        Me.ColorSoft.Location = New System.Drawing.Point(408, 32)
        Me.ColorSoft.Maximum = 255
        Me.ColorSoft.Name = "ColorSoft"
        Me.ColorSoft.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.ColorSoft.Size = New System.Drawing.Size(45, 112)
        Me.ColorSoft.TabIndex = 44
        Me.ColorSoft.Value = 255
        '
        'showCurrent
        '
        Me.showCurrent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.showCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showCurrent.Location = New System.Drawing.Point(328, 56)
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
        Me.showPrevious.Location = New System.Drawing.Point(264, 56)
        Me.showPrevious.Name = "showPrevious"
        Me.showPrevious.Size = New System.Drawing.Size(56, 24)
        Me.showPrevious.TabIndex = 49
        Me.showPrevious.Text = "Transparent Color"
        Me.showPrevious.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(272, 104)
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
        Me.lblColorPreview.Location = New System.Drawing.Point(264, 120)
        Me.lblColorPreview.Name = "lblColorPreview"
        Me.lblColorPreview.Size = New System.Drawing.Size(128, 56)
        Me.lblColorPreview.TabIndex = 51
        Me.lblColorPreview.Text = "   Drag Mouse On Color Wheel/Bars Or  Click To Select"
        Me.lblColorPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Obar
        '
        Me.Obar.LargeChange = 1
        Me.Obar.Location = New System.Drawing.Point(528, 16)
        Me.Obar.Minimum = 30
        Me.Obar.Name = "Obar"
        Me.Obar.Size = New System.Drawing.Size(8, 192)
        Me.Obar.TabIndex = 62
        Me.Obar.Value = 100
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(400, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(8, 136)
        Me.Label4.TabIndex = 64
        Me.Label4.Text = "TRANSPARENCY"
        '
        'lblB
        '
        Me.lblB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblB.Location = New System.Drawing.Point(344, 176)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(32, 16)
        Me.lblB.TabIndex = 73
        '
        'lblG
        '
        Me.lblG.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblG.Location = New System.Drawing.Point(304, 176)
        Me.lblG.Name = "lblG"
        Me.lblG.Size = New System.Drawing.Size(32, 16)
        Me.lblG.TabIndex = 72
        '
        'lblR
        '
        Me.lblR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblR.ForeColor = System.Drawing.Color.Black
        Me.lblR.Location = New System.Drawing.Point(264, 176)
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
        'butNamedColors
        '
        Me.butNamedColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butNamedColors.Location = New System.Drawing.Point(464, 168)
        Me.butNamedColors.Name = "butNamedColors"
        Me.butNamedColors.Size = New System.Drawing.Size(56, 48)
        Me.butNamedColors.TabIndex = 75
        Me.butNamedColors.Text = "Get Named Colors"
        '
        'butRainbow
        '
        Me.butRainbow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.butRainbow.Location = New System.Drawing.Point(392, 168)
        Me.butRainbow.Name = "butRainbow"
        Me.butRainbow.Size = New System.Drawing.Size(64, 32)
        Me.butRainbow.TabIndex = 76
        Me.butRainbow.Text = "RainBow On/Off"
        '
        'lblSave3
        '
        Me.lblSave3.BackColor = System.Drawing.Color.Aqua
        Me.lblSave3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave3.Location = New System.Drawing.Point(296, 216)
        Me.lblSave3.Name = "lblSave3"
        Me.lblSave3.Size = New System.Drawing.Size(8, 32)
        Me.lblSave3.TabIndex = 84
        '
        'lblSave2
        '
        Me.lblSave2.BackColor = System.Drawing.Color.Blue
        Me.lblSave2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave2.Location = New System.Drawing.Point(280, 216)
        Me.lblSave2.Name = "lblSave2"
        Me.lblSave2.Size = New System.Drawing.Size(8, 32)
        Me.lblSave2.TabIndex = 83
        '
        'lblSave1
        '
        Me.lblSave1.BackColor = System.Drawing.Color.Magenta
        Me.lblSave1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave1.Location = New System.Drawing.Point(264, 216)
        Me.lblSave1.Name = "lblSave1"
        Me.lblSave1.Size = New System.Drawing.Size(8, 32)
        Me.lblSave1.TabIndex = 82
        '
        'lblSave6
        '
        Me.lblSave6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSave6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave6.Location = New System.Drawing.Point(344, 216)
        Me.lblSave6.Name = "lblSave6"
        Me.lblSave6.Size = New System.Drawing.Size(8, 32)
        Me.lblSave6.TabIndex = 88
        '
        'lblSave5
        '
        Me.lblSave5.BackColor = System.Drawing.Color.Yellow
        Me.lblSave5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave5.Location = New System.Drawing.Point(328, 216)
        Me.lblSave5.Name = "lblSave5"
        Me.lblSave5.Size = New System.Drawing.Size(8, 32)
        Me.lblSave5.TabIndex = 87
        '
        'lblSave4
        '
        Me.lblSave4.BackColor = System.Drawing.Color.Lime
        Me.lblSave4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave4.Location = New System.Drawing.Point(312, 216)
        Me.lblSave4.Name = "lblSave4"
        Me.lblSave4.Size = New System.Drawing.Size(8, 32)
        Me.lblSave4.TabIndex = 86
        '
        'lblSave8
        '
        Me.lblSave8.BackColor = System.Drawing.Color.Maroon
        Me.lblSave8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave8.Location = New System.Drawing.Point(376, 216)
        Me.lblSave8.Name = "lblSave8"
        Me.lblSave8.Size = New System.Drawing.Size(8, 32)
        Me.lblSave8.TabIndex = 91
        '
        'lblSave7
        '
        Me.lblSave7.BackColor = System.Drawing.Color.Red
        Me.lblSave7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave7.Location = New System.Drawing.Point(360, 216)
        Me.lblSave7.Name = "lblSave7"
        Me.lblSave7.Size = New System.Drawing.Size(8, 32)
        Me.lblSave7.TabIndex = 90
        '
        'lblSaveColor
        '
        Me.lblSaveColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSaveColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveColor.Location = New System.Drawing.Point(392, 232)
        Me.lblSaveColor.Name = "lblSaveColor"
        Me.lblSaveColor.Size = New System.Drawing.Size(72, 16)
        Me.lblSaveColor.TabIndex = 93
        Me.lblSaveColor.Text = "< SaveColor"
        '
        'lblGetColor
        '
        Me.lblGetColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGetColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGetColor.Location = New System.Drawing.Point(392, 216)
        Me.lblGetColor.Name = "lblGetColor"
        Me.lblGetColor.Size = New System.Drawing.Size(72, 16)
        Me.lblGetColor.TabIndex = 94
        Me.lblGetColor.Text = "< GetColor"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(264, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.TabIndex = 95
        Me.Label3.Text = "MyTemporaryPalette"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSmall
        '
        Me.lblSmall.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSmall.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSmall.Location = New System.Drawing.Point(40, 0)
        Me.lblSmall.Name = "lblSmall"
        Me.lblSmall.Size = New System.Drawing.Size(40, 16)
        Me.lblSmall.TabIndex = 96
        Me.lblSmall.Text = "Small"
        '
        'lblLarge
        '
        Me.lblLarge.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLarge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLarge.Location = New System.Drawing.Point(0, 0)
        Me.lblLarge.Name = "lblLarge"
        Me.lblLarge.Size = New System.Drawing.Size(32, 16)
        Me.lblLarge.TabIndex = 97
        Me.lblLarge.Text = "Full"
        '
        'lblReset
        '
        Me.lblReset.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblReset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReset.Location = New System.Drawing.Point(392, 200)
        Me.lblReset.Name = "lblReset"
        Me.lblReset.Size = New System.Drawing.Size(72, 16)
        Me.lblReset.TabIndex = 100
        Me.lblReset.Text = "< Reset"
        '
        'smallHide
        '
        Me.smallHide.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.smallHide.ForeColor = System.Drawing.Color.Red
        Me.smallHide.Location = New System.Drawing.Point(144, 80)
        Me.smallHide.Name = "smallHide"
        Me.smallHide.Size = New System.Drawing.Size(40, 16)
        Me.smallHide.TabIndex = 101
        Me.smallHide.Text = "HIDE"
        '
        'labSoftValue2
        '
        Me.labSoftValue2.BackColor = System.Drawing.SystemColors.Info
        Me.labSoftValue2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labSoftValue2.Location = New System.Drawing.Point(144, 60)
        Me.labSoftValue2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.labSoftValue2.Name = "labSoftValue2"
        Me.labSoftValue2.Size = New System.Drawing.Size(40, 20)
        Me.labSoftValue2.TabIndex = 102
        Me.labSoftValue2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lboxWidth2
        '
        Me.lboxWidth2.BackColor = System.Drawing.SystemColors.Info
        Me.lboxWidth2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lboxWidth2.Location = New System.Drawing.Point(144, 20)
        Me.lboxWidth2.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.lboxWidth2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.lboxWidth2.Name = "lboxWidth2"
        Me.lboxWidth2.Size = New System.Drawing.Size(40, 20)
        Me.lboxWidth2.TabIndex = 103
        Me.lboxWidth2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'showPrevious2
        '
        Me.showPrevious2.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.showPrevious2.Location = New System.Drawing.Point(104, 64)
        Me.showPrevious2.Name = "showPrevious2"
        Me.showPrevious2.Size = New System.Drawing.Size(30, 16)
        Me.showPrevious2.TabIndex = 104
        '
        'butSelectPrevious2
        '
        Me.butSelectPrevious2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.butSelectPrevious2.Enabled = False
        Me.butSelectPrevious2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butSelectPrevious2.Location = New System.Drawing.Point(104, 48)
        Me.butSelectPrevious2.Name = "butSelectPrevious2"
        Me.butSelectPrevious2.Size = New System.Drawing.Size(32, 16)
        Me.butSelectPrevious2.TabIndex = 106
        Me.butSelectPrevious2.Text = " Prev"
        Me.butSelectPrevious2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butSelectPrevious2.Visible = False
        '
        'LabelT
        '
        Me.LabelT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelT.Location = New System.Drawing.Point(140, 44)
        Me.LabelT.Name = "LabelT"
        Me.LabelT.Size = New System.Drawing.Size(44, 16)
        Me.LabelT.TabIndex = 108
        Me.LabelT.Text = "Trans"
        '
        'LabelW
        '
        Me.LabelW.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelW.Location = New System.Drawing.Point(140, 0)
        Me.LabelW.Name = "LabelW"
        Me.LabelW.Size = New System.Drawing.Size(44, 16)
        Me.LabelW.TabIndex = 109
        Me.LabelW.Text = "Width"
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
        'butSelectCurrent2
        '
        Me.butSelectCurrent2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.butSelectCurrent2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butSelectCurrent2.Location = New System.Drawing.Point(104, 0)
        Me.butSelectCurrent2.Name = "butSelectCurrent2"
        Me.butSelectCurrent2.Size = New System.Drawing.Size(32, 16)
        Me.butSelectCurrent2.TabIndex = 112
        Me.butSelectCurrent2.Text = "Curr"
        '
        'showCurrent2
        '
        Me.showCurrent2.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.showCurrent2.Location = New System.Drawing.Point(104, 16)
        Me.showCurrent2.Name = "showCurrent2"
        Me.showCurrent2.Size = New System.Drawing.Size(30, 16)
        Me.showCurrent2.TabIndex = 111
        '
        'labDim
        '
        Me.labDim.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDim.Location = New System.Drawing.Point(184, 0)
        Me.labDim.Name = "labDim"
        Me.labDim.Size = New System.Drawing.Size(9, 93)
        Me.labDim.TabIndex = 113
        Me.labDim.Text = "B R I G H T"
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
        Me.showPreviouswTrans.Location = New System.Drawing.Point(264, 80)
        Me.showPreviouswTrans.Name = "showPreviouswTrans"
        Me.showPreviouswTrans.Size = New System.Drawing.Size(56, 24)
        Me.showPreviouswTrans.TabIndex = 115
        Me.showPreviouswTrans.Text = "Selected Color"
        Me.showPreviouswTrans.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'showPrevious2wTrans
        '
        Me.showPrevious2wTrans.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.showPrevious2wTrans.Location = New System.Drawing.Point(104, 80)
        Me.showPrevious2wTrans.Name = "showPrevious2wTrans"
        Me.showPrevious2wTrans.Size = New System.Drawing.Size(30, 16)
        Me.showPrevious2wTrans.TabIndex = 116
        '
        'showCurrentwTrans
        '
        Me.showCurrentwTrans.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.showCurrentwTrans.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showCurrentwTrans.Location = New System.Drawing.Point(328, 80)
        Me.showCurrentwTrans.Name = "showCurrentwTrans"
        Me.showCurrentwTrans.Size = New System.Drawing.Size(56, 24)
        Me.showCurrentwTrans.TabIndex = 117
        Me.showCurrentwTrans.Text = "Selected Color"
        Me.showCurrentwTrans.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'showCurrent2wTrans
        '
        Me.showCurrent2wTrans.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.showCurrent2wTrans.Location = New System.Drawing.Point(104, 32)
        Me.showCurrent2wTrans.Name = "showCurrent2wTrans"
        Me.showCurrent2wTrans.Size = New System.Drawing.Size(30, 16)
        Me.showCurrent2wTrans.TabIndex = 118
        '
        'Form25
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(538, 248)
        Me.ControlBox = False
        Me.Controls.Add(Me.showCurrent2wTrans)
        Me.Controls.Add(Me.showCurrentwTrans)
        Me.Controls.Add(Me.showPrevious2wTrans)
        Me.Controls.Add(Me.showPreviouswTrans)
        Me.Controls.Add(Me.BarTracker)
        Me.Controls.Add(Me.labDim)
        Me.Controls.Add(Me.butSelectCurrent2)
        Me.Controls.Add(Me.showCurrent2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LabelW)
        Me.Controls.Add(Me.LabelT)
        Me.Controls.Add(Me.butSelectPrevious2)
        Me.Controls.Add(Me.showPrevious2)
        Me.Controls.Add(Me.lboxWidth2)
        Me.Controls.Add(Me.labSoftValue2)
        Me.Controls.Add(Me.smallHide)
        Me.Controls.Add(Me.lblReset)
        Me.Controls.Add(Me.lblLarge)
        Me.Controls.Add(Me.lblSmall)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblGetColor)
        Me.Controls.Add(Me.lblSaveColor)
        Me.Controls.Add(Me.lblSave8)
        Me.Controls.Add(Me.lblSave7)
        Me.Controls.Add(Me.lblSave6)
        Me.Controls.Add(Me.lblSave5)
        Me.Controls.Add(Me.lblSave4)
        Me.Controls.Add(Me.lblSave3)
        Me.Controls.Add(Me.lblSave2)
        Me.Controls.Add(Me.lblSave1)
        Me.Controls.Add(Me.butRainbow)
        Me.Controls.Add(Me.butNamedColors)
        Me.Controls.Add(Me.picColorBar)
        Me.Controls.Add(Me.lblB)
        Me.Controls.Add(Me.lblG)
        Me.Controls.Add(Me.lblR)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Obar)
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
        Me.Name = "Form25"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " C O L O R   W H E E L"
        CType(Me.ColorSoft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labSoftValue2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lboxWidth2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents butSelectCurrent As System.Windows.Forms.Button
    Friend WithEvents butSelectPrevious As System.Windows.Forms.Button
    Friend WithEvents lboxWidth As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labSoftValue As System.Windows.Forms.Label
    Friend WithEvents labSofter As System.Windows.Forms.Label
    Friend WithEvents labHarder As System.Windows.Forms.Label
    Friend WithEvents ColorSoft As System.Windows.Forms.TrackBar
    Friend WithEvents showCurrent As System.Windows.Forms.Label
    Friend WithEvents showPrevious As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Obar As System.Windows.Forms.VScrollBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents lblG As System.Windows.Forms.Label
    Friend WithEvents picColorBar As System.Windows.Forms.PictureBox
    Friend WithEvents lblR As System.Windows.Forms.Label
    Friend WithEvents lblColorPreview As System.Windows.Forms.Label
    Friend WithEvents butNamedColors As System.Windows.Forms.Button
    Friend WithEvents butRainbow As System.Windows.Forms.Button
    Friend WithEvents lblSaveColor As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblGetColor As System.Windows.Forms.Label
    Friend WithEvents lblSave1 As System.Windows.Forms.Label
    Friend WithEvents lblSave2 As System.Windows.Forms.Label
    Friend WithEvents lblSave3 As System.Windows.Forms.Label
    Friend WithEvents lblSave6 As System.Windows.Forms.Label
    Friend WithEvents lblSave5 As System.Windows.Forms.Label
    Friend WithEvents lblSave4 As System.Windows.Forms.Label
    Friend WithEvents lblSave8 As System.Windows.Forms.Label
    Friend WithEvents lblSave7 As System.Windows.Forms.Label
    Friend WithEvents lblLarge As System.Windows.Forms.Label
    Friend WithEvents lblSmall As System.Windows.Forms.Label
    Friend WithEvents lblReset As System.Windows.Forms.Label
    Friend WithEvents smallHide As System.Windows.Forms.Button
    Friend WithEvents labSoftValue2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lboxWidth2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents showPrevious2 As System.Windows.Forms.Label
    Friend WithEvents LabelT As System.Windows.Forms.Label
    Friend WithEvents LabelW As System.Windows.Forms.Label
    Friend WithEvents butSelectPrevious2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents butSelectCurrent2 As System.Windows.Forms.Label
    Friend WithEvents showCurrent2 As System.Windows.Forms.Label
    Friend WithEvents labDim As System.Windows.Forms.Label
    Friend WithEvents BarTracker As System.Windows.Forms.Label
    Friend WithEvents showPreviouswTrans As System.Windows.Forms.Label
    Friend WithEvents showPrevious2wTrans As System.Windows.Forms.Label
    Friend WithEvents showCurrentwTrans As System.Windows.Forms.Label
    Friend WithEvents showCurrent2wTrans As System.Windows.Forms.Label
End Class
