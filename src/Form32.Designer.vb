Partial Class Form32
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txtTension As System.Windows.Forms.ListBox
    Friend WithEvents butAccept As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents butAddApoint As System.Windows.Forms.Button
    Friend WithEvents butHide As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents CCoutline As System.Windows.Forms.MenuItem
    Friend WithEvents CCsolid As System.Windows.Forms.MenuItem
    Friend WithEvents CCsurround As System.Windows.Forms.MenuItem
    Friend WithEvents CCsolidOutlined As System.Windows.Forms.MenuItem
    Friend WithEvents CCblended As System.Windows.Forms.MenuItem
    Friend WithEvents labPoints As System.Windows.Forms.Label
    Friend WithEvents labTension As System.Windows.Forms.Label
    Friend WithEvents labNrPoints As System.Windows.Forms.Label
    Friend WithEvents butEnough As System.Windows.Forms.Button
    Friend WithEvents mnuCurveType As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenCurve As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClosedCurve As System.Windows.Forms.MenuItem
    Friend WithEvents butFinalize As System.Windows.Forms.Button
    Friend WithEvents mnuPoints As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSingleClick As System.Windows.Forms.MenuItem
    Friend WithEvents mnuString10 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuString50 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuString30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents labStep2 As System.Windows.Forms.Label
    Friend WithEvents labStep3 As System.Windows.Forms.Label
    Friend WithEvents labStep4 As System.Windows.Forms.Label
    Friend WithEvents mnuPointSize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPtSizeSmall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPtSizeLarge As System.Windows.Forms.MenuItem
    Friend WithEvents butCopy As System.Windows.Forms.Button
    Friend WithEvents butStartNew As System.Windows.Forms.Button
    Friend WithEvents butView As System.Windows.Forms.Button
    Friend WithEvents mnuColor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile32 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile32OpenPath As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile32SavePath As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile32MovePath As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile32PathCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile32CopyPath As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile32PreviewPath As System.Windows.Forms.MenuItem
    Friend WithEvents butResume As System.Windows.Forms.Button
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents butRemoveControlpoint As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtTension = New System.Windows.Forms.ListBox()
        Me.labPoints = New System.Windows.Forms.Label()
        Me.butAccept = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.butAddApoint = New System.Windows.Forms.Button()
        Me.butHide = New System.Windows.Forms.Button()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.mnuFile32 = New System.Windows.Forms.MenuItem()
        Me.mnuFile32OpenPath = New System.Windows.Forms.MenuItem()
        Me.mnuFile32SavePath = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuFile32MovePath = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuFile32CopyPath = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.mnuFile32PreviewPath = New System.Windows.Forms.MenuItem()
        Me.mnuColor = New System.Windows.Forms.MenuItem()
        Me.CCoutline = New System.Windows.Forms.MenuItem()
        Me.CCsolid = New System.Windows.Forms.MenuItem()
        Me.CCsolidOutlined = New System.Windows.Forms.MenuItem()
        Me.CCsurround = New System.Windows.Forms.MenuItem()
        Me.CCblended = New System.Windows.Forms.MenuItem()
        Me.mnuCurveType = New System.Windows.Forms.MenuItem()
        Me.mnuOpenCurve = New System.Windows.Forms.MenuItem()
        Me.mnuClosedCurve = New System.Windows.Forms.MenuItem()
        Me.mnuPoints = New System.Windows.Forms.MenuItem()
        Me.mnuSingleClick = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuString10 = New System.Windows.Forms.MenuItem()
        Me.mnuString30 = New System.Windows.Forms.MenuItem()
        Me.mnuString50 = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuFile32PathCopy = New System.Windows.Forms.MenuItem()
        Me.mnuPointSize = New System.Windows.Forms.MenuItem()
        Me.mnuPtSizeSmall = New System.Windows.Forms.MenuItem()
        Me.mnuPtSizeLarge = New System.Windows.Forms.MenuItem()
        Me.labTension = New System.Windows.Forms.Label()
        Me.labNrPoints = New System.Windows.Forms.Label()
        Me.butEnough = New System.Windows.Forms.Button()
        Me.butFinalize = New System.Windows.Forms.Button()
        Me.labStep2 = New System.Windows.Forms.Label()
        Me.labStep3 = New System.Windows.Forms.Label()
        Me.labStep4 = New System.Windows.Forms.Label()
        Me.butCopy = New System.Windows.Forms.Button()
        Me.butStartNew = New System.Windows.Forms.Button()
        Me.butView = New System.Windows.Forms.Button()
        Me.butResume = New System.Windows.Forms.Button()
        Me.butRemoveControlpoint = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtTension
        '
        Me.txtTension.DisplayMember = "4"
        Me.txtTension.ItemHeight = 12
        Me.txtTension.Items.AddRange(New Object() {"0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "0.9", "1.0", "1.1", "1.2", "1.3", "1.4", "1.5", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.txtTension.Location = New System.Drawing.Point(2, 40)
        Me.txtTension.Name = "txtTension"
        Me.txtTension.Size = New System.Drawing.Size(48, 88)
        Me.txtTension.TabIndex = 61
        '
        'labPoints
        '
        Me.labPoints.BackColor = System.Drawing.Color.White
        Me.labPoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPoints.Location = New System.Drawing.Point(140, 40)
        Me.labPoints.Name = "labPoints"
        Me.labPoints.Size = New System.Drawing.Size(32, 32)
        Me.labPoints.TabIndex = 106
        Me.labPoints.Text = " 0"
        Me.labPoints.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'butAccept
        '
        Me.butAccept.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.butAccept.Enabled = False
        Me.butAccept.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAccept.Location = New System.Drawing.Point(80, 40)
        Me.butAccept.Name = "butAccept"
        Me.butAccept.Size = New System.Drawing.Size(8, 16)
        Me.butAccept.TabIndex = 107
        Me.butAccept.Text = "Trial Accept Curve"
        Me.butAccept.Visible = False
        '
        'butCancel
        '
        Me.butCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.butCancel.Font = New System.Drawing.Font("Arial", 6.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCancel.Location = New System.Drawing.Point(56, 72)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(64, 24)
        Me.butCancel.TabIndex = 108
        Me.butCancel.Text = "CANCEL"
        '
        'butAddApoint
        '
        Me.butAddApoint.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.butAddApoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAddApoint.Location = New System.Drawing.Point(56, 96)
        Me.butAddApoint.Name = "butAddApoint"
        Me.butAddApoint.Size = New System.Drawing.Size(136, 16)
        Me.butAddApoint.TabIndex = 109
        Me.butAddApoint.Text = "Add  New Control Point"
        '
        'butHide
        '
        Me.butHide.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.butHide.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butHide.ForeColor = System.Drawing.Color.Red
        Me.butHide.Location = New System.Drawing.Point(128, 72)
        Me.butHide.Name = "butHide"
        Me.butHide.Size = New System.Drawing.Size(64, 24)
        Me.butHide.TabIndex = 110
        Me.butHide.Text = "HIDE"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile32, Me.mnuColor, Me.mnuCurveType, Me.mnuPoints, Me.mnuPointSize})
        '
        'mnuFile32
        '
        Me.mnuFile32.Index = 0
        Me.mnuFile32.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile32OpenPath, Me.mnuFile32SavePath, Me.MenuItem3, Me.mnuFile32MovePath, Me.MenuItem4, Me.mnuFile32CopyPath, Me.MenuItem5, Me.mnuFile32PreviewPath})
        Me.mnuFile32.Text = "File"
        '
        'mnuFile32OpenPath
        '
        Me.mnuFile32OpenPath.Index = 0
        Me.mnuFile32OpenPath.Text = "OPEN  Path"
        '
        'mnuFile32SavePath
        '
        Me.mnuFile32SavePath.Index = 1
        Me.mnuFile32SavePath.Text = "SAVE  Path"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'mnuFile32MovePath
        '
        Me.mnuFile32MovePath.Index = 3
        Me.mnuFile32MovePath.Text = "MOVE  Path"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 4
        Me.MenuItem4.Text = "-"
        '
        'mnuFile32CopyPath
        '
        Me.mnuFile32CopyPath.Index = 5
        Me.mnuFile32CopyPath.Text = "COPY  Image"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 6
        Me.MenuItem5.Text = "-"
        '
        'mnuFile32PreviewPath
        '
        Me.mnuFile32PreviewPath.Index = 7
        Me.mnuFile32PreviewPath.Text = "PREVIEW  Image"
        '
        'mnuColor
        '
        Me.mnuColor.Index = 1
        Me.mnuColor.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CCoutline, Me.CCsolid, Me.CCsolidOutlined, Me.CCsurround, Me.CCblended})
        Me.mnuColor.Text = "Color"
        '
        'CCoutline
        '
        Me.CCoutline.Checked = True
        Me.CCoutline.Index = 0
        Me.CCoutline.Text = "Outline"
        '
        'CCsolid
        '
        Me.CCsolid.Index = 1
        Me.CCsolid.Text = "Solid "
        '
        'CCsolidOutlined
        '
        Me.CCsolidOutlined.Index = 2
        Me.CCsolidOutlined.Text = "Solid with Outline"
        '
        'CCsurround
        '
        Me.CCsurround.Index = 3
        Me.CCsurround.Text = "Surround"
        '
        'CCblended
        '
        Me.CCblended.Index = 4
        Me.CCblended.Text = "Blended"
        Me.CCblended.Visible = False
        '
        'mnuCurveType
        '
        Me.mnuCurveType.Index = 2
        Me.mnuCurveType.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOpenCurve, Me.mnuClosedCurve})
        Me.mnuCurveType.Text = "Type "
        '
        'mnuOpenCurve
        '
        Me.mnuOpenCurve.Index = 0
        Me.mnuOpenCurve.Text = "Open  (Curved Line)"
        '
        'mnuClosedCurve
        '
        Me.mnuClosedCurve.Checked = True
        Me.mnuClosedCurve.Index = 1
        Me.mnuClosedCurve.Text = "Closed Curve"
        '
        'mnuPoints
        '
        Me.mnuPoints.Index = 3
        Me.mnuPoints.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSingleClick, Me.MenuItem2, Me.mnuString10, Me.mnuString30, Me.mnuString50, Me.MenuItem1, Me.mnuFile32PathCopy})
        Me.mnuPoints.Text = "Points"
        '
        'mnuSingleClick
        '
        Me.mnuSingleClick.Checked = True
        Me.mnuSingleClick.Index = 0
        Me.mnuSingleClick.Text = "SingleClick"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'mnuString10
        '
        Me.mnuString10.Index = 2
        Me.mnuString10.Text = "String 10"
        '
        'mnuString30
        '
        Me.mnuString30.Index = 3
        Me.mnuString30.Text = "String 30"
        '
        'mnuString50
        '
        Me.mnuString50.Index = 4
        Me.mnuString50.Text = "String 50"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 5
        Me.MenuItem1.Text = "-"
        '
        'mnuFile32PathCopy
        '
        Me.mnuFile32PathCopy.Index = 6
        Me.mnuFile32PathCopy.Text = "Max Number"
        '
        'mnuPointSize
        '
        Me.mnuPointSize.Index = 4
        Me.mnuPointSize.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPtSizeSmall, Me.mnuPtSizeLarge})
        Me.mnuPointSize.Text = "PtSize"
        '
        'mnuPtSizeSmall
        '
        Me.mnuPtSizeSmall.Index = 0
        Me.mnuPtSizeSmall.Text = "Small"
        '
        'mnuPtSizeLarge
        '
        Me.mnuPtSizeLarge.Checked = True
        Me.mnuPtSizeLarge.Index = 1
        Me.mnuPtSizeLarge.Text = "Large"
        '
        'labTension
        '
        Me.labTension.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labTension.Location = New System.Drawing.Point(2, 24)
        Me.labTension.Name = "labTension"
        Me.labTension.Size = New System.Drawing.Size(48, 16)
        Me.labTension.TabIndex = 112
        Me.labTension.Text = "Tension"
        Me.labTension.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labNrPoints
        '
        Me.labNrPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labNrPoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNrPoints.Location = New System.Drawing.Point(140, 16)
        Me.labNrPoints.Name = "labNrPoints"
        Me.labNrPoints.Size = New System.Drawing.Size(32, 24)
        Me.labNrPoints.TabIndex = 113
        Me.labNrPoints.Text = " Points"
        Me.labNrPoints.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'butEnough
        '
        Me.butEnough.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.butEnough.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butEnough.Location = New System.Drawing.Point(56, 40)
        Me.butEnough.Name = "butEnough"
        Me.butEnough.Size = New System.Drawing.Size(40, 32)
        Me.butEnough.TabIndex = 114
        Me.butEnough.Text = "Show Curve "
        '
        'butFinalize
        '
        Me.butFinalize.BackColor = System.Drawing.Color.Lime
        Me.butFinalize.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butFinalize.Location = New System.Drawing.Point(96, 40)
        Me.butFinalize.Name = "butFinalize"
        Me.butFinalize.Size = New System.Drawing.Size(40, 32)
        Me.butFinalize.TabIndex = 115
        Me.butFinalize.Text = "Accept Curve"
        '
        'labStep2
        '
        Me.labStep2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labStep2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStep2.Location = New System.Drawing.Point(56, 24)
        Me.labStep2.Name = "labStep2"
        Me.labStep2.Size = New System.Drawing.Size(40, 16)
        Me.labStep2.TabIndex = 117
        Me.labStep2.Text = "Step 2:"
        Me.labStep2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labStep3
        '
        Me.labStep3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.labStep3.Enabled = False
        Me.labStep3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStep3.Location = New System.Drawing.Point(80, 24)
        Me.labStep3.Name = "labStep3"
        Me.labStep3.Size = New System.Drawing.Size(8, 16)
        Me.labStep3.TabIndex = 118
        Me.labStep3.Text = "Step 3:"
        Me.labStep3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.labStep3.Visible = False
        '
        'labStep4
        '
        Me.labStep4.BackColor = System.Drawing.Color.Lime
        Me.labStep4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStep4.Location = New System.Drawing.Point(96, 24)
        Me.labStep4.Name = "labStep4"
        Me.labStep4.Size = New System.Drawing.Size(40, 16)
        Me.labStep4.TabIndex = 119
        Me.labStep4.Text = "Step 3:"
        Me.labStep4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'butCopy
        '
        Me.butCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCopy.ForeColor = System.Drawing.Color.Navy
        Me.butCopy.Location = New System.Drawing.Point(96, 40)
        Me.butCopy.Name = "butCopy"
        Me.butCopy.Size = New System.Drawing.Size(40, 32)
        Me.butCopy.TabIndex = 120
        Me.butCopy.Text = "COPY"
        Me.butCopy.Visible = False
        '
        'butStartNew
        '
        Me.butStartNew.BackColor = System.Drawing.Color.LightCyan
        Me.butStartNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butStartNew.Location = New System.Drawing.Point(0, 4)
        Me.butStartNew.Name = "butStartNew"
        Me.butStartNew.Size = New System.Drawing.Size(176, 18)
        Me.butStartNew.TabIndex = 121
        Me.butStartNew.Text = "  Step 1: Click Here to Start a New Path"
        Me.butStartNew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'butView
        '
        Me.butView.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butView.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butView.ForeColor = System.Drawing.Color.Navy
        Me.butView.Location = New System.Drawing.Point(152, 56)
        Me.butView.Name = "butView"
        Me.butView.Size = New System.Drawing.Size(16, 64)
        Me.butView.TabIndex = 122
        Me.butView.Text = "VIEW"
        Me.butView.Visible = False
        '
        'butResume
        '
        Me.butResume.BackColor = System.Drawing.Color.PaleTurquoise
        Me.butResume.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butResume.Location = New System.Drawing.Point(176, 0)
        Me.butResume.Name = "butResume"
        Me.butResume.Size = New System.Drawing.Size(16, 72)
        Me.butResume.TabIndex = 123
        Me.butResume.Text = "RESUME"
        '
        'butRemoveControlpoint
        '
        Me.butRemoveControlpoint.BackColor = System.Drawing.Color.DarkSalmon
        Me.butRemoveControlpoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butRemoveControlpoint.Location = New System.Drawing.Point(56, 112)
        Me.butRemoveControlpoint.Name = "butRemoveControlpoint"
        Me.butRemoveControlpoint.Size = New System.Drawing.Size(136, 16)
        Me.butRemoveControlpoint.TabIndex = 124
        Me.butRemoveControlpoint.Text = "Remove Last Control Point"
        '
        'Form32
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(4, 11)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(198, 127)
        Me.ControlBox = False
        Me.Controls.Add(Me.butRemoveControlpoint)
        Me.Controls.Add(Me.butResume)
        Me.Controls.Add(Me.butStartNew)
        Me.Controls.Add(Me.labStep4)
        Me.Controls.Add(Me.labStep2)
        Me.Controls.Add(Me.butFinalize)
        Me.Controls.Add(Me.butEnough)
        Me.Controls.Add(Me.labNrPoints)
        Me.Controls.Add(Me.labTension)
        Me.Controls.Add(Me.butAddApoint)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butAccept)
        Me.Controls.Add(Me.labPoints)
        Me.Controls.Add(Me.txtTension)
        Me.Controls.Add(Me.butHide)
        Me.Controls.Add(Me.labStep3)
        Me.Controls.Add(Me.butView)
        Me.Controls.Add(Me.butCopy)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Location = New System.Drawing.Point(50, 53)
        Me.Menu = Me.MainMenu1
        Me.Name = "Form32"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "             Curve Controls  "
        Me.ResumeLayout(False)

    End Sub

End Class
