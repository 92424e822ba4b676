''' <summary>
''' Shows help topics read from RTF files under HelpFiles in the current directory, chosen from a
''' list box, with one editable notes topic that is saved back to disk. ListBoxHelp_Click is the
''' hub: Form2_Load, the font buttons and the close button all lead back into it to reload a topic.
''' The shared Loading flag makes the next call replay the last shown topic, SaveB1, instead of
''' reading the list selection. Notes are saved before switching topics and when the form
''' deactivates. The font handlers set the shared NewFont and DoOriginal values, and the reload then
''' applies them.
''' </summary>
Public Class Form2

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.LinkLabel2.AutoSize = True
        LinkLabel2.DisabledLinkColor = Color.Silver
        LinkLabel2.VisitedLinkColor = Color.Blue
        LinkLabel2.LinkBehavior = LinkBehavior.HoverUnderline
        LinkLabel2.LinkColor = Color.Navy

        ' -- mark one as visited
        LinkLabel2.Links(0).Visited = True

        ' -- set text and links
        LinkLabel2.Text = "GetHelpIndex"

        ' "GetHelpIndex" has 12 characters, so the Else branch runs and link 0 gets the path of
        ' AAHelpIndex.htm, which LinkLabel2_LinkClicked passes to the shell.
        If LinkLabel2.Text.Length < 10 Then
        Else
            Dim Directory As String
            Dim Path As String
            Dim Path1 As String
            Directory = System.IO.Directory.GetCurrentDirectory()
            Path1 = Directory
            Path = Directory & "\HelpFiles\m1.htm"
            LinkLabel2.Links(0).LinkData = Directory & "\HelpFiles\AAHelpIndex.htm"
        End If
    End Sub

    Dim S1 As String = " Now is the time for all good men and women."
    Dim ItemNumber As Integer
    Dim Selectable As Boolean
    ''' <summary>
    ''' MyCopy gates pasting and is True only while topic 11 is on screen.
    ''' </summary>
    Dim MyCopy As Boolean
    Dim CPath As String
    Dim NewPath As String
    Dim SaveCPath As String

    ' -- help topics
    Dim MainMenu() As String = New String() {"", "*** VISIT WEBSITE ***", "", "    Customer Support", "     ", "-------------------------------------", "OverView", "Screen Area", "Drawing Tips", "-------------------------------------", "", "   My Notes"}

    ''' <summary>
    ''' The form is hidden, not closed, so its loaded text survives. Loading and b1 = SaveB1 make
    ''' the next ListBoxHelp_Click replay the current topic without saving or reading the list.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Loading = True
        b1 = SaveB1
        SeeForm2 = False
        Me.Visible = False
        FromCloseHelp = True
    End Sub

    ''' <summary>
    ''' Help topics are chosen by list index: 11 is "My Notes", the only editable topic, and 2, 4,
    ''' 5, 9 and 10 are blanks or separators. Under On Error Resume Next a failed load or save is shown in a message box.
    ''' </summary>
    Private Sub ListBoxHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxHelp.Click
        ' Every failing statement continues, so the Err.Number checks after SaveFile and LoadFile
        ' are the only error handling.
        On Error Resume Next
        Dim SelectedItemText As String
        Dim Directory As String
        Dim Path As String
        Directory = System.IO.Directory.GetCurrentDirectory()
        If Loading Then
            Loading = False
            b1 = SaveB1
        Else
            ' SaveB1 is the topic still on screen, not the new choice, so edited notes are written
            ' before they are replaced.
            If SaveB1 = 11 Then
                Path = Directory & "\HelpFiles\MyNotes.rtf"
                RichTextBox1.SaveFile(Path)
                If Err.Number <> 0 Then
                    MessageBox.Show(Err.Description)
                    Err.Clear()
                End If
            End If
            ' With nothing selected SelectedIndex is -1, which matches no topic and falls through
            ' to SkipIt.
            selectedHelpIndex = ListBoxHelp.SelectedIndex
            b1 = selectedHelpIndex
            SelectedItemText = ListBoxHelp.SelectedItem
        End If
        If b1 = 11 Then
            RichTextBox1.ReadOnly = False
        End If
        If Not (b1 = 11) Then
            RichTextBox1.ReadOnly = True
        End If

        ' Indexes 0 and 6 both load the overview. Any index not listed jumps to SkipIt, leaving
        ' the text and SaveB1 as they were.
        If b1 = 0 Then
            Path = Directory & "\HelpFiles\HelpOverview.rtf"
        ElseIf b1 = 1 Then
            Path = Directory & "\HelpFiles\HelpWebSite.rtf"
        ElseIf b1 = 3 Then
            Path = Directory & "\HelpFiles\HelpCustomerSupport.rtf"
        ElseIf b1 = 6 Then
            Path = Directory & "\HelpFiles\HelpOverview.rtf"
        ElseIf b1 = 7 Then
            Path = Directory & "\HelpFiles\HelpScreenArea.rtf"
        ElseIf b1 = 8 Then
            Path = Directory & "\HelpFiles\HelpDrawingTipsHeader.rtf"
        ElseIf b1 = 11 Then
            Path = Directory & "\HelpFiles\MyNotes.rtf"
        Else
            GoTo SkipIt
        End If
        If b1 = 11 Then
            MyCopy = True
        Else
            MyCopy = False
        End If

        ' A missing notes file starts an empty notes page. Any other failure shows the error and
        ' resets ReadOnly and MyCopy from SaveB1 to match the topic still displayed.
        RichTextBox1.LoadFile(Path)
        If Err.Number <> 0 Then
            If b1 = 11 And Not System.IO.File.Exists(Path) Then
                Err.Clear()
                RichTextBox1.Clear()
            Else
                MessageBox.Show(Err.Description)
                Err.Clear()
                RichTextBox1.ReadOnly = Not (SaveB1 = 11)
                MyCopy = (SaveB1 = 11)
                GoTo SkipIt
            End If
        End If
        RichTextBox1.Focus()
        ' Updated only after a successful load, so saves and Loading replays always refer to the
        ' displayed file.
        SaveB1 = b1
SkipIt:
        ' Unless the font was reset, NewFont is laid over all loaded text, overriding fonts stored
        ' in the RTF. The caret then returns to the start.
        If DoOriginal = False Then
            RichTextBox1.Select(0, Len(RichTextBox1.Text))
            NewFont = RichTextBox1.Font
            Me.RichTextBox1.SelectionFont = NewFont
            Me.RichTextBox1.Font = NewFont
            RichTextBox1.Select(0, 0)
            RichTextBox1.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' There is no On Error here, so only IO and access errors are caught. Any other exception from
    ''' SaveFile propagates.
    ''' </summary>
    Private Sub Form2_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Dim Directory As String
        Dim Path As String
        Directory = System.IO.Directory.GetCurrentDirectory()
        If SaveB1 = 11 Then
            Path = Directory & "\HelpFiles\MyNotes.rtf"
            Try
                RichTextBox1.SaveFile(Path)
            Catch ex As System.IO.IOException
                MessageBox.Show(ex.Message)
            Catch ex As UnauthorizedAccessException
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The handler runs before the list is filled, so Loading must be set for it to use SaveB1
        ' instead of the list selection.
        Loading = True
        b1 = SaveB1
        Call Me.ListBoxHelp_Click(sender, e)
        ListBoxHelp.Items.Clear()
        Selectable = True
        ' Each item's position equals its MainMenu index, which is the topic number
        ' ListBoxHelp_Click tests.
        For ItemNumber = 0 To MainMenu.GetUpperBound(0)
            ListBoxHelp.Items.Insert(ItemNumber, MainMenu(ItemNumber))
        Next
        ' Puts the cursor 135 by 160 pixels from the form's top-left corner once, then clears the
        ' request.
        If CallTwo Then
            Dim MPoint As New Point(Me.Location.X + 135, Me.Location.Y + 160)
            Cursor.Position = MPoint
            CallTwo = False
        End If
        RichTextBox1.Select(0, Len(RichTextBox1.Text))
    End Sub

    Private Sub HelpPrintSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpPrintSize.Click
        ' If the dialog is cancelled, NewFont keeps its earlier value and the reload still applies
        ' it. The reload takes the non-Loading path, saving notes first and re-reading the list
        ' selection.
        ChangingFont = True
        FontDialog1.Font = RichTextBox1.Font
        If FontDialog1.ShowDialog() = DialogResult.OK Then
            RichTextBox1.Font = FontDialog1.Font
            NewDialogFontSize = FontDialog1.Font.Size
            NewDialogFontFamily = FontDialog1.Font.FontFamily
            NewDialogFontFont = FontDialog1.Font
            NewDialogFontStyle = FontDialog1.Font.Style
            NewFont = New Font(NewDialogFontFamily, NewDialogFontSize, NewDialogFontStyle)
        End If
        ChangingFont = False
        DoOriginal = False
        Call Me.ListBoxHelp_Click(sender, e)
    End Sub


    Private Sub butReturnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butReturnFont.Click
        ' DoOriginal = True stops ListBoxHelp_Click reapplying NewFont, so the reloaded file keeps
        ' its own RTF formatting over this 10-point regular base font.
        NewDialogFontSize = 10
        NewDialogFontStyle = FontStyle.Regular
        Dim NFont As New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        RichTextBox1.Select(0, Len(RichTextBox1.Text))
        Me.RichTextBox1.SelectionFont = NFont
        RichTextBox1.Select(0, 0)
        RichTextBox1.Refresh()
        RichTextBox1.Font = NFont
        DoOriginal = True
        Call Me.ListBoxHelp_Click(sender, e)
    End Sub

    Private Sub mnuCcopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCcopy.Click
        RichTextBox1.Copy()
    End Sub

    Private Sub mnuCpaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCpaste.Click
        ' Other topics are read-only, so pasting is allowed only into the notes.
        If MyCopy = True Then
            RichTextBox1.Paste()
        End If
    End Sub

    Private Sub RichTextBox1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        ' Hands the clicked link text to the shell to open.
        System.Diagnostics.Process.Start(e.LinkText)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' -- change link visited property
        LinkLabel2.Links(LinkLabel2.Links.IndexOf(e.Link)).Visited = True

        ' -- pull data from link
        Dim s As String = e.Link.LinkData

        ' -- if the data is blank, message, otherwise attempt to open the file
        If s = "" Then
            MessageBox.Show("Item clicked: " & s)
        Else
            ' -- diagnostics.process will attempt to open s in the OS's
            '    Windows .NET shell
            System.Diagnostics.Process.Start(s)
        End If
    End Sub
End Class
