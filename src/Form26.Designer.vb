Partial Class Form26
    Inherits System.Windows.Forms.Form
    Private WithEvents listBox1 As System.Windows.Forms.ListBox
    Private WithEvents numFrameNumber As System.Windows.Forms.NumericUpDown
    Private WithEvents butHide As System.Windows.Forms.Button
    Friend WithEvents butNewScreenStart As System.Windows.Forms.Button

    Private components As System.ComponentModel.Container = Nothing      'AUG 17 2008  ADDITION ADDED = NOTHING
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        On Error Resume Next
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.listBox1 = New System.Windows.Forms.ListBox
        Me.numFrameNumber = New System.Windows.Forms.NumericUpDown
        Me.butHide = New System.Windows.Forms.Button
        Me.butNewScreenStart = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        CType(Me.numFrameNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'listBox1
        '
        Me.listBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.listBox1.IntegralHeight = False
        Me.listBox1.Location = New System.Drawing.Point(0, 0)
        Me.listBox1.Name = "listBox1"
        Me.listBox1.Size = New System.Drawing.Size(50, 305)
        Me.listBox1.TabIndex = 0
        '
        'numFrameNumber
        '
        Me.numFrameNumber.Enabled = False
        Me.numFrameNumber.Location = New System.Drawing.Point(48, 312)
        Me.numFrameNumber.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numFrameNumber.Name = "numFrameNumber"
        Me.numFrameNumber.Size = New System.Drawing.Size(40, 20)
        Me.numFrameNumber.TabIndex = 3
        Me.numFrameNumber.Visible = False
        '
        'butHide
        '
        Me.butHide.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butHide.Location = New System.Drawing.Point(48, 312)
        Me.butHide.Name = "butHide"
        Me.butHide.Size = New System.Drawing.Size(50, 23)
        Me.butHide.TabIndex = 2
        Me.butHide.Text = "CANCEL"
        '
        'butNewScreenStart
        '
        Me.butNewScreenStart.Location = New System.Drawing.Point(0, 312)
        Me.butNewScreenStart.Name = "butNewScreenStart"
        Me.butNewScreenStart.Size = New System.Drawing.Size(40, 24)
        Me.butNewScreenStart.TabIndex = 4
        Me.butNewScreenStart.Text = "Clear"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(56, 264)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 23)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "  Most Recent"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(64, 216)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 15)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "5"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(64, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 15)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "4"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(64, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "3"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(64, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 15)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "2"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(56, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 23)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "  Least Recent"
        '
        'Form26
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(98, 344)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.butNewScreenStart)
        Me.Controls.Add(Me.numFrameNumber)
        Me.Controls.Add(Me.listBox1)
        Me.Controls.Add(Me.butHide)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "Form26"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Recent Images"
        CType(Me.numFrameNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
