<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form8
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents groupPatterns As System.Windows.Forms.GroupBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lBoxHatch As System.Windows.Forms.ListBox
    Friend WithEvents labHatchChoices As System.Windows.Forms.Label
    Friend WithEvents labHatchHide As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.groupPatterns = New System.Windows.Forms.GroupBox
        Me.lBoxHatch = New System.Windows.Forms.ListBox
        Me.labHatchChoices = New System.Windows.Forms.Label
        Me.labHatchHide = New System.Windows.Forms.Label
        Me.groupPatterns.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupPatterns
        '
        Me.groupPatterns.BackColor = System.Drawing.SystemColors.Control
        Me.groupPatterns.Controls.Add(Me.lBoxHatch)
        Me.groupPatterns.Controls.Add(Me.labHatchChoices)
        Me.groupPatterns.Controls.Add(Me.labHatchHide)
        Me.groupPatterns.Location = New System.Drawing.Point(0, 0)
        Me.groupPatterns.Name = "groupPatterns"
        Me.groupPatterns.Size = New System.Drawing.Size(248, 264)
        Me.groupPatterns.TabIndex = 38
        Me.groupPatterns.TabStop = False
        '
        'lBoxHatch
        '
        Me.lBoxHatch.BackColor = System.Drawing.SystemColors.Info
        Me.lBoxHatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lBoxHatch.ItemHeight = 16
        Me.lBoxHatch.Items.AddRange(New Object() {"BackwardDiagonal", "Cross", "DarkDownwardDiagonal", "DarkHorizontal", "DarkUpwardDiagonal", "DarkVertical", "DashedDownwardDiagonal", "DashedHorizontal", "DashedUpwardDiagonal", "DashedVertical", "DiagonalBrick", "DiagonalCross", "Divot", "DottedDiamond", "DottedGrid", "ForwardDiagonal", "Horizontal", "HorizontalBrick", "LargeCheckerBoard", "LargeConfetti", "LargeGrid", "LightDownwardDiagonal", "LightHorizontal", "LightUpwardDiagonal", "LightVertical", "NarrowHorizontal", "NarrowVertical", "OutlinedDiamond", "  Various Patterns Below Use", "    %Cur ColorBlend w/ Prev  ", "         Percent05", "         Percent10", "         Percent20", "         Percent25", "         Percent30", "         Percent40", "         Percent50", "         Percent60", "         Percent70", "         Percent75", "         Percent80", "         Percent90", "Plaid", "Shingle", "SmallCheckerBoard", "SmallConfetti", "SmallGrid", "SolidDiamond", "Sphere", "Trellis", "Vertical", "Wave", "Weave", "WideDownwardDiagonal", "WideUpwardDiagonal", "ZigZag", "", "", "", "", "", "", "", ""})
        Me.lBoxHatch.Location = New System.Drawing.Point(16, 32)
        Me.lBoxHatch.Name = "lBoxHatch"
        Me.lBoxHatch.Size = New System.Drawing.Size(224, 180)
        Me.lBoxHatch.TabIndex = 24
        '
        'labHatchChoices
        '
        Me.labHatchChoices.BackColor = System.Drawing.SystemColors.Control
        Me.labHatchChoices.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labHatchChoices.ForeColor = System.Drawing.Color.Blue
        Me.labHatchChoices.Location = New System.Drawing.Point(16, 8)
        Me.labHatchChoices.Name = "labHatchChoices"
        Me.labHatchChoices.Size = New System.Drawing.Size(224, 20)
        Me.labHatchChoices.TabIndex = 26
        Me.labHatchChoices.Text = "CHOOSE  A  Background Type"
        '
        'labHatchHide
        '
        Me.labHatchHide.BackColor = System.Drawing.SystemColors.Control
        Me.labHatchHide.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labHatchHide.ForeColor = System.Drawing.Color.Red
        Me.labHatchHide.Location = New System.Drawing.Point(16, 224)
        Me.labHatchHide.Name = "labHatchHide"
        Me.labHatchHide.Size = New System.Drawing.Size(224, 32)
        Me.labHatchHide.TabIndex = 25
        Me.labHatchHide.Text = "  H I D E  Choices  Box"
        '
        'Form8
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(248, 266)
        Me.ControlBox = False
        Me.Controls.Add(Me.groupPatterns)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Form8"
        Me.Text = "         Preset Drawing Patterns"
        Me.groupPatterns.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
