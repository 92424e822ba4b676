Partial Class Form5
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.labSoftValue = New System.Windows.Forms.Label
        Me.labSofter = New System.Windows.Forms.Label
        Me.labHarder = New System.Windows.Forms.Label
        Me.ColorSoft = New System.Windows.Forms.TrackBar
        Me.changePrevious = New System.Windows.Forms.Button
        Me.lab2Width = New System.Windows.Forms.Label
        Me.lboxWidth = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.showPrevious = New System.Windows.Forms.Label
        Me.showCurrent = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.setRainBowON = New System.Windows.Forms.Button
        Me.setRainBowOFF = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.KM1 = New System.Windows.Forms.Button
        Me.KM2 = New System.Windows.Forms.Button
        Me.KM3 = New System.Windows.Forms.Button
        Me.Form5ColorOptions = New System.Windows.Forms.Button
        Me.changeCurrentOnly = New System.Windows.Forms.Button
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuC5currtoprev = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuC5screenClickColor = New System.Windows.Forms.MenuItem
        Me.mnu5screenClickPrevColor = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuC5ColorListCurrent = New System.Windows.Forms.MenuItem
        Me.Obar = New System.Windows.Forms.VScrollBar
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me.ColorSoft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labSoftValue
        '
        Me.labSoftValue.BackColor = System.Drawing.SystemColors.Info
        Me.labSoftValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labSoftValue.Location = New System.Drawing.Point(24, 8)
        Me.labSoftValue.Name = "labSoftValue"
        Me.labSoftValue.Size = New System.Drawing.Size(40, 16)
        Me.labSoftValue.TabIndex = 17
        Me.labSoftValue.Text = " 255"
        '
        'labSofter
        '
        Me.labSofter.BackColor = System.Drawing.SystemColors.Control
        Me.labSofter.Location = New System.Drawing.Point(24, 120)
        Me.labSofter.Name = "labSofter"
        Me.labSofter.Size = New System.Drawing.Size(45, 16)
        Me.labSofter.TabIndex = 16
        Me.labSofter.Text = "Softer"
        '
        'labHarder
        '
        Me.labHarder.BackColor = System.Drawing.SystemColors.Control
        Me.labHarder.Location = New System.Drawing.Point(24, 24)
        Me.labHarder.Name = "labHarder"
        Me.labHarder.Size = New System.Drawing.Size(45, 16)
        Me.labHarder.TabIndex = 15
        Me.labHarder.Text = "Harder"
        '
        'ColorSoft
        '
        Me.ColorSoft.BackColor = System.Drawing.SystemColors.Control
        Me.ColorSoft.LargeChange = 1
        Me.ColorSoft.Location = New System.Drawing.Point(24, 40)
        Me.ColorSoft.Maximum = 255
        Me.ColorSoft.Name = "ColorSoft"
        Me.ColorSoft.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.ColorSoft.Size = New System.Drawing.Size(45, 80)
        Me.ColorSoft.TabIndex = 14
        Me.ColorSoft.Value = 255
        '
        'changePrevious
        '
        Me.changePrevious.Location = New System.Drawing.Point(128, 104)
        Me.changePrevious.Name = "changePrevious"
        Me.changePrevious.Size = New System.Drawing.Size(88, 32)
        Me.changePrevious.TabIndex = 44
        Me.changePrevious.Text = "Get Previous Color"
        '
        'lab2Width
        '
        Me.lab2Width.BackColor = System.Drawing.SystemColors.Control
        Me.lab2Width.Location = New System.Drawing.Point(72, 8)
        Me.lab2Width.Name = "lab2Width"
        Me.lab2Width.Size = New System.Drawing.Size(56, 20)
        Me.lab2Width.TabIndex = 43
        Me.lab2Width.Text = " WIDTH"
        '
        'lboxWidth
        '
        Me.lboxWidth.BackColor = System.Drawing.SystemColors.Info
        Me.lboxWidth.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "15", "20", "25", "30", "35", "40", "45", "50", "60", "70", "80", "90", "100", "125", "150", "175", "200", "225", "250", "275", "300", "325", "350", "375", "400", "425", "450", "475", "500", "525", "550", "575", "600", "600"})
        Me.lboxWidth.Location = New System.Drawing.Point(72, 24)
        Me.lboxWidth.Name = "lboxWidth"
        Me.lboxWidth.Size = New System.Drawing.Size(56, 108)
        Me.lboxWidth.TabIndex = 41
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 176)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Previous Color"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(120, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Current Color"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'showPrevious
        '
        Me.showPrevious.BackColor = System.Drawing.SystemColors.Highlight
        Me.showPrevious.Location = New System.Drawing.Point(8, 192)
        Me.showPrevious.Name = "showPrevious"
        Me.showPrevious.Size = New System.Drawing.Size(96, 24)
        Me.showPrevious.TabIndex = 48
        '
        'showCurrent
        '
        Me.showCurrent.BackColor = System.Drawing.SystemColors.Desktop
        Me.showCurrent.Location = New System.Drawing.Point(120, 192)
        Me.showCurrent.Name = "showCurrent"
        Me.showCurrent.Size = New System.Drawing.Size(88, 24)
        Me.showCurrent.TabIndex = 49
        '
        'setRainBowON
        '
        Me.setRainBowON.Location = New System.Drawing.Point(8, 232)
        Me.setRainBowON.Name = "setRainBowON"
        Me.setRainBowON.Size = New System.Drawing.Size(96, 23)
        Me.setRainBowON.TabIndex = 51
        Me.setRainBowON.Text = " RainBow ON"
        Me.setRainBowON.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'setRainBowOFF
        '
        Me.setRainBowOFF.Location = New System.Drawing.Point(120, 232)
        Me.setRainBowOFF.Name = "setRainBowOFF"
        Me.setRainBowOFF.Size = New System.Drawing.Size(88, 23)
        Me.setRainBowOFF.TabIndex = 52
        Me.setRainBowOFF.Text = " RainBow OFF"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Location = New System.Drawing.Point(224, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(16, 120)
        Me.Button1.TabIndex = 53
        Me.Button1.Text = "HIDE"
        '
        'KM1
        '
        Me.KM1.Location = New System.Drawing.Point(136, 8)
        Me.KM1.Name = "KM1"
        Me.KM1.Size = New System.Drawing.Size(16, 48)
        Me.KM1.TabIndex = 54
        Me.KM1.Text = "KM1"
        '
        'KM2
        '
        Me.KM2.Location = New System.Drawing.Point(168, 8)
        Me.KM2.Name = "KM2"
        Me.KM2.Size = New System.Drawing.Size(16, 48)
        Me.KM2.TabIndex = 55
        Me.KM2.Text = "KM2"
        '
        'KM3
        '
        Me.KM3.Location = New System.Drawing.Point(200, 8)
        Me.KM3.Name = "KM3"
        Me.KM3.Size = New System.Drawing.Size(16, 48)
        Me.KM3.TabIndex = 56
        Me.KM3.Text = "KM3"
        '
        'Form5ColorOptions
        '
        Me.Form5ColorOptions.Location = New System.Drawing.Point(8, 144)
        Me.Form5ColorOptions.Name = "Form5ColorOptions"
        Me.Form5ColorOptions.Size = New System.Drawing.Size(232, 24)
        Me.Form5ColorOptions.TabIndex = 59
        Me.Form5ColorOptions.Text = "RIGHT CLICK For More Color Options"
        Me.Form5ColorOptions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'changeCurrentOnly
        '
        Me.changeCurrentOnly.Location = New System.Drawing.Point(128, 64)
        Me.changeCurrentOnly.Name = "changeCurrentOnly"
        Me.changeCurrentOnly.Size = New System.Drawing.Size(88, 32)
        Me.changeCurrentOnly.TabIndex = 60
        Me.changeCurrentOnly.Text = "Get Current Color"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuC5currtoprev, Me.MenuItem2, Me.mnuC5screenClickColor, Me.mnu5screenClickPrevColor, Me.MenuItem1, Me.mnuC5ColorListCurrent})
        '
        'mnuC5currtoprev
        '
        Me.mnuC5currtoprev.Index = 0
        Me.mnuC5currtoprev.Text = "Get Current Color  --  Previous >> Old Current Color"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'mnuC5screenClickColor
        '
        Me.mnuC5screenClickColor.Index = 2
        Me.mnuC5screenClickColor.Text = "Get Current Color  by Clicking a  Color on the Screen"
        '
        'mnu5screenClickPrevColor
        '
        Me.mnu5screenClickPrevColor.Index = 3
        Me.mnu5screenClickPrevColor.Text = "Get Previous Color by Clicking a Color on the Screen"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 4
        Me.MenuItem1.Text = "-"
        '
        'mnuC5ColorListCurrent
        '
        Me.mnuC5ColorListCurrent.Index = 5
        Me.mnuC5ColorListCurrent.Text = "Get  NAMED COLORS Box for Color Selection"
        '
        'Obar
        '
        Me.Obar.LargeChange = 1
        Me.Obar.Location = New System.Drawing.Point(224, 184)
        Me.Obar.Minimum = 50
        Me.Obar.Name = "Obar"
        Me.Obar.Size = New System.Drawing.Size(8, 72)
        Me.Obar.TabIndex = 61
        Me.Obar.Value = 100
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(8, 112)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "TRANSPARENCY"
        '
        'Form5
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(242, 264)
        Me.ContextMenu = Me.ContextMenu1
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Obar)
        Me.Controls.Add(Me.changeCurrentOnly)
        Me.Controls.Add(Me.Form5ColorOptions)
        Me.Controls.Add(Me.KM3)
        Me.Controls.Add(Me.KM2)
        Me.Controls.Add(Me.KM1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.setRainBowOFF)
        Me.Controls.Add(Me.setRainBowON)
        Me.Controls.Add(Me.showCurrent)
        Me.Controls.Add(Me.showPrevious)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.changePrevious)
        Me.Controls.Add(Me.lab2Width)
        Me.Controls.Add(Me.lboxWidth)
        Me.Controls.Add(Me.labSoftValue)
        Me.Controls.Add(Me.labSofter)
        Me.Controls.Add(Me.labHarder)
        Me.Controls.Add(Me.ColorSoft)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(0, 200)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form5"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "    COLOR And WIDTH Controls"
        CType(Me.ColorSoft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents labSoftValue As System.Windows.Forms.Label
    Friend WithEvents labSofter As System.Windows.Forms.Label
    Friend WithEvents labHarder As System.Windows.Forms.Label
    Friend WithEvents ColorSoft As System.Windows.Forms.TrackBar
    Friend WithEvents lab2Width As System.Windows.Forms.Label
    Friend WithEvents lboxWidth As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents changePrevious As System.Windows.Forms.Button
    Friend WithEvents showPrevious As System.Windows.Forms.Label
    Friend WithEvents showCurrent As System.Windows.Forms.Label
    Friend WithEvents setRainBowON As System.Windows.Forms.Button
    Friend WithEvents setRainBowOFF As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents KM1 As System.Windows.Forms.Button
    Friend WithEvents KM2 As System.Windows.Forms.Button
    Friend WithEvents KM3 As System.Windows.Forms.Button
    Friend WithEvents changeCurrentOnly As System.Windows.Forms.Button
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuC5currtoprev As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuC5screenClickColor As System.Windows.Forms.MenuItem
    Friend WithEvents mnu5screenClickPrevColor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuC5ColorListCurrent As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Form5ColorOptions As System.Windows.Forms.Button
    Friend WithEvents Obar As System.Windows.Forms.VScrollBar
    Friend WithEvents Label3 As System.Windows.Forms.Label

#End Region

End Class
