<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form9
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents groupTextures As System.Windows.Forms.GroupBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents labTextureChoices As System.Windows.Forms.Label
    Friend WithEvents lBoxTexture As System.Windows.Forms.ListBox
    Friend WithEvents labTextureHide As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.groupTextures = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.labTextureChoices = New System.Windows.Forms.Label
        Me.lBoxTexture = New System.Windows.Forms.ListBox
        Me.labTextureHide = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.groupTextures.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupTextures
        '
        Me.groupTextures.BackColor = System.Drawing.SystemColors.Control
        Me.groupTextures.Controls.Add(Me.PictureBox1)
        Me.groupTextures.Controls.Add(Me.labTextureChoices)
        Me.groupTextures.Controls.Add(Me.lBoxTexture)
        Me.groupTextures.Controls.Add(Me.labTextureHide)
        Me.groupTextures.Location = New System.Drawing.Point(0, 0)
        Me.groupTextures.Name = "groupTextures"
        Me.groupTextures.Size = New System.Drawing.Size(256, 376)
        Me.groupTextures.TabIndex = 39
        Me.groupTextures.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(24, 248)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(208, 80)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 31
        Me.PictureBox1.TabStop = False
        '
        'labTextureChoices
        '
        Me.labTextureChoices.BackColor = System.Drawing.SystemColors.Control
        Me.labTextureChoices.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTextureChoices.ForeColor = System.Drawing.Color.Blue
        Me.labTextureChoices.Location = New System.Drawing.Point(16, 8)
        Me.labTextureChoices.Name = "labTextureChoices"
        Me.labTextureChoices.Size = New System.Drawing.Size(224, 20)
        Me.labTextureChoices.TabIndex = 30
        Me.labTextureChoices.Text = "CHOOSE  A  Background Type"
        '
        'lBoxTexture
        '
        Me.lBoxTexture.BackColor = System.Drawing.SystemColors.Info
        Me.lBoxTexture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lBoxTexture.Items.AddRange(New Object() {"Browse For My Textures", "Cactus Large", "Cactus Medium", "Clouds 1", "Clouds 3", "Clouds 9", "Clouds Dark", "Clouds Fluffy", "Clouds Dark", "Desert Plains", "Field Green Yellow", "Flowers Pink Yellow", "Flowers Red and Blue", "Grass DarkGreen", "Gravel Brown", "Lake Reflections", "Lake Water Ripples", "Mountain Terrain", "Pavement LightGray", "Paver LargeGoldRock", "River Reflection 3", "Rock Wall Gold Small", "Rocks Gray Huge", "Rocks UnderWater", "Sand FineWhite", "Sand LargeWhite", "Sky Yellow Light 35", "Snow LightWhite", "Stucco LargeGray", "Tree Branches Large", "Tree Trunk Large"})
        Me.lBoxTexture.Location = New System.Drawing.Point(16, 40)
        Me.lBoxTexture.Name = "lBoxTexture"
        Me.lBoxTexture.Size = New System.Drawing.Size(224, 186)
        Me.lBoxTexture.TabIndex = 28
        '
        'labTextureHide
        '
        Me.labTextureHide.BackColor = System.Drawing.SystemColors.Control
        Me.labTextureHide.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTextureHide.ForeColor = System.Drawing.Color.Red
        Me.labTextureHide.Location = New System.Drawing.Point(16, 336)
        Me.labTextureHide.Name = "labTextureHide"
        Me.labTextureHide.Size = New System.Drawing.Size(224, 32)
        Me.labTextureHide.TabIndex = 29
        Me.labTextureHide.Text = "  H I D E  Choices  Box"
        '
        'Form9
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(246, 372)
        Me.ControlBox = False
        Me.Controls.Add(Me.groupTextures)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "Form9"
        Me.Text = "           Preset Drawing Textures"
        Me.groupTextures.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
