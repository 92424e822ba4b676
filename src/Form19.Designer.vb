Partial Class Form19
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The Windows Form Designer requires the following procedure
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Obar As System.Windows.Forms.VScrollBar
    Friend WithEvents mnuOpacity As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpacityGet As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpacityHide As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuFileOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuOpacity = New System.Windows.Forms.MenuItem
        Me.mnuOpacityGet = New System.Windows.Forms.MenuItem
        Me.mnuOpacityHide = New System.Windows.Forms.MenuItem
        Me.Obar = New System.Windows.Forms.VScrollBar
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuOpacity})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileOpen, Me.MenuItem1})
        Me.mnuFile.Text = "File"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Index = 0
        Me.mnuFileOpen.Text = "Open Image File"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = ""
        '
        'mnuOpacity
        '
        Me.mnuOpacity.Index = 1
        Me.mnuOpacity.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOpacityGet, Me.mnuOpacityHide})
        Me.mnuOpacity.Text = "Pic Opacity"
        '
        'mnuOpacityGet
        '
        Me.mnuOpacityGet.Index = 0
        Me.mnuOpacityGet.Text = "Get Control"
        '
        'mnuOpacityHide
        '
        Me.mnuOpacityHide.Index = 1
        Me.mnuOpacityHide.Text = "Hide Control"
        '
        'Obar
        '
        Me.Obar.LargeChange = 1
        Me.Obar.Location = New System.Drawing.Point(16, 16)
        Me.Obar.Minimum = 10
        Me.Obar.Name = "Obar"
        Me.Obar.Size = New System.Drawing.Size(16, 80)
        Me.Obar.TabIndex = 66
        Me.Obar.Value = 100
        Me.Obar.Visible = False
        '
        'Form19
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(408, 385)
        Me.Controls.Add(Me.Obar)
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "Form19"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "                       Trace Image"
        Me.ResumeLayout(False)

    End Sub

End Class
