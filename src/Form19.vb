' Provides an image window for tracing over: the user opens a picture file, and the window takes
' that picture's size and shows it as its background. The Obar slider sets how see-through the
' window is, and two menu items show or hide the slider. Closing is always cancelled, so the
' window stays open. Mouse-down state, together with DrawOn, decides whether a drag sends the
' window behind others.
Imports System.ComponentModel


Public Class Form19

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' MD is true only between a mouse-down and the next mouse-up on the form.
    ''' </summary>
    Dim MD, ChangeTrans, DrawOn As Boolean, ypos As Integer
    ''' <summary>
    ''' FileNameIn holds placeholder text until a file is chosen, then the last chosen path, which
    ''' is reused as the dialog's starting folder.
    ''' </summary>
    Dim Opac As Double = 0.5, FileNameIn As String = "Type File Name"

    Private Sub Form19_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Delays are in milliseconds.
        toolTip19.AutoPopDelay = 5000
        toolTip19.InitialDelay = 200
        toolTip19.ReshowDelay = 500
        ' D1=THE FOLLOWING - FOR TOOLTIPS INCLUDING MSG CAPTIONS
        toolTip19.ShowAlways = True
        toolTip19.SetToolTip(Me, "Click SCREEN Outside This Pic To Enable Trace." + Chr(13) + Chr(13) + "Use 'Get Trace Image'   To Change Focus To THIS PICTURE !!! ")
        toolTip19.SetToolTip(Obar, "USE TO LINE UP TRACE IMAGE OVER PREVIOUSLY SAVED TRACE  !!! ")
    End Sub


    Private Sub Form19_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        MD = True : ypos = e.Y   ' D4=D3 + MOUSE DOWN TO CHECK
        If SeeForm19 Then
            If frmTempPic Is Nothing Then
                Dim NewControl19 As New Form19
            End If
            frmTempPic.Activate()
        End If
    End Sub

    Private Sub Form19_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        MD = False      ' D4=D3 + MOUSE UP TO VERIFY MOUSE DOWN
    End Sub

    Private Sub Form19_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' Both conditions must hold, so the window is sent back only while dragging with DrawOn
        ' set.
        If MD Then If DrawOn Then Me.SendToBack() : Exit Sub
    End Sub

    Private Sub Form19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click

    End Sub

    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        ' With Resume Next, a failed load leaves src as Nothing, which the check below catches.
        On Error Resume Next                      ' Set Error handling.
        OpenFileDialog1.InitialDirectory = FileNameIn
        OpenFileDialog1.Title = "             OPEN an Image File "
        OpenFileDialog1.Filter = "Images|*.GIF;*.TIF;*.JPG;*.BMP"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If OpenFileDialog1.FileName = "" Then Exit Sub
        FileNameIn = OpenFileDialog1.FileName
        Dim src As Image = Image.FromFile(OpenFileDialog1.FileName)
        If src Is Nothing Then Exit Sub
        ' The image is copied into a new Bitmap so src can be disposed, which releases the file
        ' that Image.FromFile keeps locked.
        Dim img As Image = New Bitmap(src)
        src.Dispose()
        Me.Width = img.Width
        Me.Height = img.Height
        Me.BackgroundImage = img
    End Sub

    Private Sub Form19_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancelling means the window is never closed this way.
        e.Cancel = True
        Exit Sub
    End Sub

    Private Sub Obar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Obar.ValueChanged
        ' For example, a slider value of 50 gives opacity 0.5 and the title "Opacity = 0.5".
        Opacity = Obar.Value * 0.01
        Me.Text = "Opacity = " & CStr(Opacity)
    End Sub

    Private Sub mnuOpacityGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpacityGet.Click
        Obar.Visible = True
    End Sub

    Private Sub mnuOpacityHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpacityHide.Click
        Obar.Visible = False
    End Sub
End Class
