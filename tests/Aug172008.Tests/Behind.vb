Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Begins the program behind its licence check, as NOTES.md says: a new Form1 without Form1_ on
''' Load, the rest of Load run by hand, in a fresh copy of the work files.
''' </summary>
Public Module Behind

    Private ReadOnly Shipped As String = AppDomain.CurrentDomain.BaseDirectory
    Private LastFolder As String

    ''' <summary>
    ''' A fresh folder holding a copy of the shipped work files, made current; unless told
    ''' otherwise the licence agreement is already accepted in it.
    ''' </summary>
    Public Function NewWorkFolder(Optional ByVal Accepted As Boolean = True) As String
        ' Each start writes some 70 MB of undo and swap pictures; those of the test before go (the
        ' folder stays, as later windows may still open it).
        If LastFolder IsNot Nothing AndAlso Directory.Exists(LastFolder) Then
            For Each Picture In Directory.GetFiles(Path.Combine(LastFolder, "TempUndo")).Concat(Directory.GetFiles(Path.Combine(LastFolder, "NetDrawWorkFiles"), "Swapit*"))
                Try
                    File.Delete(Picture)
                Catch ex As IOException
                End Try
            Next
        End If
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "netdraw-" & Guid.NewGuid().ToString("N"))
        For Each Name In {"NetDrawWorkFiles", "LicenseFile", "TempUndo", "HelpFiles", "TexturePictures"}
            If Directory.Exists(Path.Combine(Shipped, Name)) Then
                Directory.CreateDirectory(Path.Combine(Folder, Name))
                For Each F In Directory.GetFiles(Path.Combine(Shipped, Name))
                    File.Copy(F, Path.Combine(Folder, Name, Path.GetFileName(F)))
                Next
            End If
        Next
        If Accepted Then File.WriteAllText(Path.Combine(Folder, "LicenseFile", "Response.txt"), "ACCEPT" & vbCrLf)
        Directory.SetCurrentDirectory(Folder)
        LastFolder = Folder
        Return Folder
    End Function

    Public Function StartBehindLicense() As Form1
        ' A new process starts with the picture counted as saved; earlier tests may have drawn.
        IsSaved = True
        Dim f As New Form1()
        ' The pointer waits below the window, so no mouse move reaches the canvas before the test.
        Cursor.Position = New Point(Screen.PrimaryScreen.Bounds.Width - 1, Screen.PrimaryScreen.Bounds.Height - 1)
        RemoveHandler f.Load, DirectCast([Delegate].CreateDelegate(GetType(EventHandler), f, "Form1_"), EventHandler)
        f.Show()
        GetType(Form1).GetMethod("LoadBehindLicense", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Runs act on the first modal window whose title holds titlePart once it opens, from a
    ''' WinForms timer, so a ShowDialog or MsgBox that blocks the test is answered; with Keep it goes
    ''' on answering each such window until the timer is stopped.
    ''' </summary>
    Public Function Answer(ByVal titlePart As String, ByVal act As Action(Of Form), Optional ByVal Keep As Boolean = False) As Timer
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               For Each Open As Form In Application.OpenForms
                                   If Open.Visible AndAlso Open.Modal AndAlso Open.Text.Contains(titlePart) Then
                                       If Not Keep Then T.Stop()
                                       act(Open)
                                       Exit For
                                   End If
                               Next
                           End Sub
        T.Start()
        Return T
    End Function

    ''' <summary>Presses the button with this text on the modal window titled titlePart, as Answer does.</summary>
    Public Function Press(ByVal titlePart As String, ByVal Text As String, Optional ByVal Keep As Boolean = False) As Timer
        Return Answer(titlePart, Sub(w) DirectCast(All(w).First(Function(C) TypeOf C Is Button AndAlso C.Text.Replace("&", "") = Text), Button).PerformClick(), Keep)
    End Function

    ''' <summary>Answers the file dialog titled titlePart with this file name, or cancels it when Nothing.</summary>
    Public Sub PickFile(ByVal titlePart As String, ByVal Name As String)
        Answer(titlePart, Sub(w)
                              For Each C In All(w)
                                  If TypeOf C Is ComboBox AndAlso DirectCast(C, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then C.Text = Name
                              Next
                              For Each C In All(w)
                                  If TypeOf C Is Button AndAlso (If(Name Is Nothing, C.Text = "Cancel", C.Text = "Open" Or C.Text = "Save")) Then DirectCast(C, Button).PerformClick() : Return
                              Next
                          End Sub)
    End Sub

    ''' <summary>Every control on a window, nested ones included.</summary>
    Public Iterator Function All(ByVal Parent As Control) As IEnumerable(Of Control)
        For Each C As Control In Parent.Controls
            Yield C
            For Each D In All(C)
                Yield D
            Next
        Next
    End Function

    ''' <summary>Clicks the button with this text on a window.</summary>
    Public Sub ClickButton(ByVal Window As Form, ByVal Text As String)
        For Each C As Control In Window.Controls
            If TypeOf C Is Button AndAlso C.Text.Replace("&", "") = Text Then DirectCast(C, Button).PerformClick() : Return
        Next
        Throw New InvalidOperationException("no button " & Text & " on " & Window.Text)
    End Sub

    ''' <summary>
    ''' A real left-button drag (xdotool) through these canvas points, the form handling its events
    ''' meanwhile; one point is a click. The draw code reads Control.MouseButtons, the real button state.
    ''' </summary>
    Public Sub Drag(ByVal f As Form1, ByVal ParamArray Pts As Point())
        Dim Args As New Text.StringBuilder
        For Each Pt In Pts
            Dim S = f.picDrawOn.PointToScreen(Pt)
            Args.Append(" mousemove " & S.X & " " & S.Y & If(Args.Length = 0, " mousedown 1", "") & " sleep 0.03")
        Next
        Dim Run = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("xdotool", Args.ToString() & " mouseup 1") With {.UseShellExecute = False})
        While Not Run.HasExited : Application.DoEvents() : End While
        For I = 1 To 40 : Application.DoEvents() : Threading.Thread.Sleep(5) : Next
    End Sub

    ''' <summary>Raises a mouse event on a control as the pointer would.</summary>
    Public Sub Mouse(ByVal Target As Control, ByVal EventName As String, ByVal X As Integer, ByVal Y As Integer, Optional ByVal Button As MouseButtons = MouseButtons.None)
        GetType(Control).GetMethod("On" & EventName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {New MouseEventArgs(Button, 1, X, Y, 0)})
    End Sub
End Module
