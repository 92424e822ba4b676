Partial Class Form28
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    Private WithEvents listBox1 As System.Windows.Forms.ListBox
    Private WithEvents butShowFrame1 As System.Windows.Forms.Button
    Private WithEvents butAdd As System.Windows.Forms.Button
    Private WithEvents numFrameNumber As System.Windows.Forms.NumericUpDown
    Private WithEvents butInsert As System.Windows.Forms.Button
    Private WithEvents butSaveFrame As System.Windows.Forms.Button
    Private WithEvents butHide As System.Windows.Forms.Button
    Private WithEvents butRemove As System.Windows.Forms.Button
    Friend WithEvents butNewScreenStart As System.Windows.Forms.Button
    Friend WithEvents butExtract As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.listBox1 = New System.Windows.Forms.ListBox
        Me.butShowFrame1 = New System.Windows.Forms.Button
        Me.butAdd = New System.Windows.Forms.Button
        Me.numFrameNumber = New System.Windows.Forms.NumericUpDown
        Me.butInsert = New System.Windows.Forms.Button
        Me.butSaveFrame = New System.Windows.Forms.Button
        Me.butHide = New System.Windows.Forms.Button
        Me.butRemove = New System.Windows.Forms.Button
        Me.butNewScreenStart = New System.Windows.Forms.Button
        Me.butExtract = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        CType(Me.numFrameNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'listBox1
        '
        Me.listBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.listBox1.IntegralHeight = False
        Me.listBox1.Location = New System.Drawing.Point(88, 8)
        Me.listBox1.Name = "listBox1"
        Me.listBox1.Size = New System.Drawing.Size(176, 192)
        Me.listBox1.TabIndex = 0
        '
        'butShowFrame1
        '
        Me.butShowFrame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butShowFrame1.Location = New System.Drawing.Point(9, 8)
        Me.butShowFrame1.Name = "butShowFrame1"
        Me.butShowFrame1.Size = New System.Drawing.Size(72, 32)
        Me.butShowFrame1.TabIndex = 1
        Me.butShowFrame1.Text = "Get MultiPage    TIFF  File"
        '
        'butAdd
        '
        Me.butAdd.Location = New System.Drawing.Point(8, 181)
        Me.butAdd.Name = "butAdd"
        Me.butAdd.TabIndex = 2
        Me.butAdd.Text = "Add To End"
        '
        'numFrameNumber
        '
        Me.numFrameNumber.Enabled = False
        Me.numFrameNumber.Location = New System.Drawing.Point(13, 124)
        Me.numFrameNumber.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numFrameNumber.Name = "numFrameNumber"
        Me.numFrameNumber.Size = New System.Drawing.Size(64, 20)
        Me.numFrameNumber.TabIndex = 3
        '
        'butInsert
        '
        Me.butInsert.Enabled = False
        Me.butInsert.Location = New System.Drawing.Point(8, 94)
        Me.butInsert.Name = "butInsert"
        Me.butInsert.TabIndex = 2
        Me.butInsert.Text = "Insert"
        '
        'butSaveFrame
        '
        Me.butSaveFrame.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butSaveFrame.Location = New System.Drawing.Point(9, 47)
        Me.butSaveFrame.Name = "butSaveFrame"
        Me.butSaveFrame.Size = New System.Drawing.Size(72, 40)
        Me.butSaveFrame.TabIndex = 2
        Me.butSaveFrame.Text = "Save MultiPage TIFF File"
        '
        'butHide
        '
        Me.butHide.Location = New System.Drawing.Point(224, 216)
        Me.butHide.Name = "butHide"
        Me.butHide.Size = New System.Drawing.Size(40, 32)
        Me.butHide.TabIndex = 2
        Me.butHide.Text = "HIDE"
        '
        'butRemove
        '
        Me.butRemove.Enabled = False
        Me.butRemove.Location = New System.Drawing.Point(8, 151)
        Me.butRemove.Name = "butRemove"
        Me.butRemove.TabIndex = 2
        Me.butRemove.Text = "Remove"
        '
        'butNewScreenStart
        '
        Me.butNewScreenStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butNewScreenStart.Location = New System.Drawing.Point(168, 208)
        Me.butNewScreenStart.Name = "butNewScreenStart"
        Me.butNewScreenStart.Size = New System.Drawing.Size(48, 40)
        Me.butNewScreenStart.TabIndex = 4
        Me.butNewScreenStart.Text = "New Screen Start"
        '
        'butExtract
        '
        Me.butExtract.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butExtract.Location = New System.Drawing.Point(8, 216)
        Me.butExtract.Name = "butExtract"
        Me.butExtract.Size = New System.Drawing.Size(56, 32)
        Me.butExtract.TabIndex = 5
        Me.butExtract.Text = "Extract To  Screen"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(88, 208)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 8)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "   Extract Width"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(72, 224)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 16)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "500"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(104, 224)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(32, 16)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "800"
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(136, 224)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(32, 24)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "Enter Width"
        '
        'Form28
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(272, 254)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.butExtract)
        Me.Controls.Add(Me.butNewScreenStart)
        Me.Controls.Add(Me.numFrameNumber)
        Me.Controls.Add(Me.butAdd)
        Me.Controls.Add(Me.butShowFrame1)
        Me.Controls.Add(Me.listBox1)
        Me.Controls.Add(Me.butInsert)
        Me.Controls.Add(Me.butSaveFrame)
        Me.Controls.Add(Me.butHide)
        Me.Controls.Add(Me.butRemove)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form28"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "                     TIFF Processing"
        CType(Me.numFrameNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
