Partial Class Form10
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents showCurrent As System.Windows.Forms.Label
    Friend WithEvents groupNamedColors As System.Windows.Forms.GroupBox
    Friend WithEvents labNamedColorsChoices As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents namedColorsBoxHide As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lboxNamedColors As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents showPrevious As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.groupNamedColors = New System.Windows.Forms.GroupBox
        Me.lboxNamedColors = New System.Windows.Forms.ListBox
        Me.namedColorsBoxHide = New System.Windows.Forms.Label
        Me.showCurrent = New System.Windows.Forms.Label
        Me.showPrevious = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.labNamedColorsChoices = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.groupNamedColors.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupNamedColors
        '
        Me.groupNamedColors.Controls.Add(Me.lboxNamedColors)
        Me.groupNamedColors.Location = New System.Drawing.Point(16, 56)
        Me.groupNamedColors.Name = "groupNamedColors"
        Me.groupNamedColors.Size = New System.Drawing.Size(256, 232)
        Me.groupNamedColors.TabIndex = 49
        Me.groupNamedColors.TabStop = False
        '
        'lboxNamedColors
        '
        Me.lboxNamedColors.BackColor = System.Drawing.SystemColors.Info
        Me.lboxNamedColors.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lboxNamedColors.ItemHeight = 16
        Me.lboxNamedColors.Items.AddRange(New Object() {"", "ActiveCaption  ", "ActiveCaptionText  ", "AliceBlue  ", "AntiqueWhite  ", "AppWorkspace  ", "Aqua  ", "Aquamarine  ", "Azure  ", "Beige  ", "Bisque  ", "Black  ", "BlanchedAlmond  ", "Blue  ", "BlueViolet  ", "Brown  ", "BurlyWood  ", "CadetBlue  ", "Chartreuse  ", "Chocolate  ", "Control  ", "ControlDark  ", "ControlDarkDark  ", "ControlLight  ", "ControlLightLight  ", "ControlText  ", "Coral  ", "CornflowerBlue [No.] ", "Cornsilk  ", "Crimson  ", "Cyan  ", "DarkBlue  ", "DarkCyan  ", "DarkGoldenrod  ", "DarkGray  ", "DarkGreen  ", "DarkKhaki  ", "DarkMagenta  ", "DarkOliveGreen  ", "DarkOrange  ", "DarkOrchid  ", "DarkRed  ", "DarkSalmon  ", "DarkSeaGreen  ", "DarkSlateBlue  ", "DarkSlateGray  ", "DarkTurquoise  ", "DarkViolet  ", "DeepPink  ", "DeepSkyBlue  ", "Desktop  ", "DimGray  ", "DodgerBlue  ", "Firebrick  ", "FloralWhite  ", "ForestGreen  ", "Fuchsia  ", "Gainsboro  ", "GhostWhite  ", "Gold  ", "Goldenrod  ", "Gray  ", "GrayText  ", "Green  ", "GreenYellow  ", "Highlight  ", "HighlightText  ", "Honeydew  ", "HotPink  ", "HotTrack  ", "InactiveBorder  ", "InactiveCaption  ", "InactiveCaptionText  ", "IndianRed  ", "Indigo  ", "Info  ", "InfoText  ", "Ivory  ", "Khaki  ", "Lavender  ", "LavenderBlush  ", "LawnGreen  ", "LemonChiffon  ", "LightBlue  ", "LightCoral  ", "LightCyan  ", "LightGoldenrodYellow  ", "LightGray  ", "LightGreen  ", "LightPink  ", "LightSalmon  ", "LightSeaGreen  ", "LightSkyBlue  ", "LightSlateGray  ", "LightSteelBlue  ", "LightYellow  ", "Lime  ", "LimeGreen  ", "Linen  ", "Magenta  ", "Maroon  ", "MediumAquamarine  ", "MediumBlue  ", "MediumOrchid  ", "MediumPurple  ", "MediumSeaGreen  ", "MediumSlateBlue  ", "MediumSpringGreen  ", "MediumTurquoise  ", "MediumVioletRed  ", "Menu  ", "MenuText  ", "MidnightBlue  ", "MintCream  ", "MistyRose  ", "Moccasin  ", "NavajoWhite  ", "Navy  ", "OldLace  ", "Olive  ", "OliveDrab  ", "Orange  ", "OrangeRed  ", "Orchid  ", "PaleGoldenrod  ", "PaleGreen  ", "PaleTurquoise  ", "PaleVioletRed  ", "PapayaWhip  ", "PeachPuff  ", "Peru  ", "Pink  ", "Plum  ", "PowderBlue  ", "Purple  ", "Red  ", "RosyBrown  ", "RoyalBlue  ", "SaddleBrown  ", "Salmon  ", "SandyBrown  ", "ScrollBar  ", "SeaGreen  ", "SeaShell  ", "Sienna  ", "Silver  ", "SkyBlue  ", "SlateBlue  ", "SlateGray  ", "Snow  ", "SpringGreen  ", "SteelBlue  ", "Tan  ", "Teal  ", "Thistle  ", "Tomato  ", "Transparent  ", "Turquoise  ", "Violet  ", "Wheat  ", "White  ", "WhiteSmoke  ", "Window  ", "WindowFrame  ", "WindowText  ", "Yellow  ", "YellowGreen  ", "", "", "", "", "", "", "", "", "", ""})
        Me.lboxNamedColors.Location = New System.Drawing.Point(16, 16)
        Me.lboxNamedColors.Name = "lboxNamedColors"
        Me.lboxNamedColors.Size = New System.Drawing.Size(224, 196)
        Me.lboxNamedColors.TabIndex = 24
        '
        'namedColorsBoxHide
        '
        Me.namedColorsBoxHide.BackColor = System.Drawing.SystemColors.Control
        Me.namedColorsBoxHide.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.namedColorsBoxHide.ForeColor = System.Drawing.Color.Red
        Me.namedColorsBoxHide.Location = New System.Drawing.Point(24, 344)
        Me.namedColorsBoxHide.Name = "namedColorsBoxHide"
        Me.namedColorsBoxHide.Size = New System.Drawing.Size(224, 32)
        Me.namedColorsBoxHide.TabIndex = 27
        Me.namedColorsBoxHide.Text = "   H I D E  Choices  Box"
        '
        'showCurrent
        '
        Me.showCurrent.BackColor = System.Drawing.SystemColors.Desktop
        Me.showCurrent.Location = New System.Drawing.Point(168, 304)
        Me.showCurrent.Name = "showCurrent"
        Me.showCurrent.Size = New System.Drawing.Size(88, 24)
        Me.showCurrent.TabIndex = 53
        '
        'showPrevious
        '
        Me.showPrevious.BackColor = System.Drawing.SystemColors.Highlight
        Me.showPrevious.Location = New System.Drawing.Point(32, 304)
        Me.showPrevious.Name = "showPrevious"
        Me.showPrevious.Size = New System.Drawing.Size(96, 24)
        Me.showPrevious.TabIndex = 52
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(168, 288)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 51
        Me.Label2.Text = "Select Current"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(40, 288)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "Select Previous"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNamedColorsChoices
        '
        Me.labNamedColorsChoices.BackColor = System.Drawing.SystemColors.Control
        Me.labNamedColorsChoices.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNamedColorsChoices.ForeColor = System.Drawing.Color.Blue
        Me.labNamedColorsChoices.Location = New System.Drawing.Point(64, 8)
        Me.labNamedColorsChoices.Name = "labNamedColorsChoices"
        Me.labNamedColorsChoices.Size = New System.Drawing.Size(128, 16)
        Me.labNamedColorsChoices.TabIndex = 54
        Me.labNamedColorsChoices.Text = "Click to See Color. "
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label3.Location = New System.Drawing.Point(32, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 23)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "DoubleClick To SELECT"
        '
        'Form10
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 380)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.labNamedColorsChoices)
        Me.Controls.Add(Me.showCurrent)
        Me.Controls.Add(Me.showPrevious)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.groupNamedColors)
        Me.Controls.Add(Me.namedColorsBoxHide)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Form10"
        Me.Text = "           Named Colors Selection Form"
        Me.groupNamedColors.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
