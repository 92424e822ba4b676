''' <summary>
''' Shows thumbnails of recently opened image files in an owner-drawn list box and lets the user
''' pick one to reopen in Form1's drawing picture box. On load, the clear handler runs with FromLoad
''' set, so the list box is emptied but the stored recent paths are kept. Each path in RecentPaths
''' from index 1 to NumberRecents is then added as a frame. Picking an item maps its zero-based
''' index to RecentPaths(index + 1), sets the shared file-name globals, hides frmRecents and empties
''' the list. Each activation after the first reruns the load handler to rebuild the list.
''' </summary>
Public Class Form26

    ''' <summary>
    ''' Skips the first Activated event, because Load has just filled the list at that point.
    ''' </summary>
    Private firstLoad As Boolean = True
    ''' <summary>
    ''' When True, butNewScreenStart_Click only clears the list box and leaves the recent paths and
    ''' RecentFiles.txt alone.
    ''' </summary>
    Private FromLoad As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <STAThread()> _
    Shared Sub Main()
        Application.Run(New Form26)
    End Sub

    Private Sub Form26_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        FromLoad = True
        ' Clears existing frames first, so reactivating the form does not duplicate thumbnails.
        Call butNewScreenStart_Click(sender, e)         'AUG 13 2008  ADDED PARAMETERS (sender, e)
        FromLoad = False
        For I = 1 To NumberRecents
            Dim VBpicture1 As Image = New Bitmap(Form1.picDrawOn2.Image, 50, 90)
            VBpicture1.Dispose()
            Dim RecentsPath As String
            RecentsPath = RecentPaths(I)
            Dim Bmp1 As Bitmap = Nothing
            ' If the file is missing or unreadable, the error is skipped and Bmp1 stays Nothing.
            ' It then becomes a 1 by 1 bitmap, so the list still holds one item per path and its
            ' indices stay aligned with RecentPaths.
            Bmp1 = CType(Image.FromFile(RecentPaths(I)), Bitmap)
            If Bmp1 Is Nothing Then Bmp1 = New Bitmap(1, 1)
            AddFrameToList(Bmp1, -1)
        Next I

        numFrameNumber.Value = 0
    End Sub
    ''' <summary>
    ''' A pos of -1 appends the image; any other value inserts it at that zero-based index.
    ''' </summary>
    Private Sub AddFrameToList(ByVal i As Image, ByVal pos As Integer)
        On Error Resume Next
        ' pos denotes where the image is added into the listbox if pos = -1: add at end
        If pos = -1 Then
            listBox1.Items.Add(New ImageItem(i))
        Else
            listBox1.Items.Insert(pos, New ImageItem(i))
        End If
        numFrameNumber.Enabled = True
    End Sub

    Private Sub Form26_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        On Error Resume Next
        If firstLoad Then
            firstLoad = False

        Else
            Call Form26_Load(sender, e)             'AUG 17 2008
        End If
    End Sub

    Private Sub listBox1_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles listBox1.MeasureItem
        On Error Resume Next
        Dim item As ImageItem = CType(listBox1.Items(e.Index), ImageItem)
        Dim ratio As Single = listBox1.ClientSize.Width
        ratio /= item.Image.Width ' ratio calculated with page width
        ' Every item gets a fixed 50 by 50 pixel cell, whatever the image size.
        e.ItemHeight = 50
        e.ItemWidth = 50
    End Sub

    Private Sub listBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles listBox1.DrawItem
        On Error Resume Next
        If listBox1.Items.Count < 1 Then
            Exit Sub
        End If
        ' Draws the whole source image into the item's bounds, so each thumbnail is stretched to
        ' fit its cell.
        e.Graphics.DrawImage(CType(listBox1.Items(e.Index), ImageItem).Image, e.Bounds, 0, 0, CType(listBox1.Items(e.Index), ImageItem).Image.Width, CType(listBox1.Items(e.Index), ImageItem).Image.Height, GraphicsUnit.Pixel)
    End Sub

    ''' <summary>
    ''' The list owns the item bitmaps, so each one is disposed before the items are removed.
    ''' </summary>
    Private Sub ClearItems()
        On Error Resume Next
        Dim i As Integer
        For i = 0 To listBox1.Items.Count - 1
            Dim item As ImageItem = CType(listBox1.Items(i), ImageItem)
            item.Image.Dispose()
        Next i
        listBox1.Items.Clear()
        numFrameNumber.Value = 0
    End Sub

    Private Sub numFrameNumber_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numFrameNumber.ValueChanged
        On Error Resume Next
        ' Caps the spinner at the last list index; with 3 items, a value of 5 becomes 2.
        If numFrameNumber.Value >= listBox1.Items.Count Then
            numFrameNumber.Value = listBox1.Items.Count - 1
        End If
    End Sub

    Private Sub butHide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butHide.Click
        On Error Resume Next
        frmRecents.Hide()

    End Sub

    Private Sub listBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listBox1.SelectedIndexChanged
        On Error Resume Next
        If listBox1.SelectedIndex = -1 Then
            Exit Sub
        End If
        numFrameNumber.Value = listBox1.SelectedIndex
        Dim current As String
        current = System.IO.Directory.GetCurrentDirectory()

        Dim Lend As Integer
        Dim LenTotal As Integer
        Dim PathAndNamePick As String
        ' List index 0 maps to RecentPaths(1), because the load loop fills the list from index 1.
        PathAndNamePick = RecentPaths(listBox1.SelectedIndex + 1)
        RecentPath = PathAndNamePick
        Form1.picDrawOn2.Image = Image.FromFile(PathAndNamePick)

        frmRecents.Hide()
        ' Keeps the file name with its leading backslash: for "C:\a\pic.bmp" (12 characters),
        ' LastIndexOf gives 4 and Lend becomes 8. Right then returns "\pic.bmp".
        Lend = PathAndNamePick.LastIndexOf("\")
        LenTotal = Len(PathAndNamePick)
        Lend = LenTotal - Lend
        FileNameMsg = Microsoft.VisualBasic.Right(PathAndNamePick, Lend)
        SavedMsg = " Has Been Saved "

        ' The open and save name globals are set, and FromForm26 is flagged, only when the picked
        ' file still exists.
        If System.IO.File.Exists(PathAndNamePick) = True Then           'DOES FILE EXIST I.E. DOES NOT EXIST IF DELETED
            FromForm26 = True
            FileNameIn = PathAndNamePick
            SaveFileNameIn = PathAndNamePick
            SaveFileName = PathAndNamePick
        End If

        Dim CursorPos As New Point(10, 50)
        Cursor.Position = CursorPos
        BlankStartScreen = False                                            'NOV 15 2008
        ' Empties the list after a pick; it is rebuilt on the next activation.
        Call ClearItems()
    End Sub

    'SUB SIMPLY CLEARS RECENT LIST. GETS CALLED WHEN FORMLOADS AND VIA THE CLEAR BUTTON
    Private Sub butNewScreenStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNewScreenStart.Click
        On Error Resume Next

        ' Only a real button click erases the recents: NumberRecents is reset, RecentPaths(0) to
        ' (6) are blanked, and RecentFiles.txt is deleted if it exists.
        If FromLoad = False Then                                'IF SIMPLE CLICK (NOT FORM LOAD) THEN CLEAR RECENT LIST BY DELETING THE FILE
            NumberRecents = 0
            For I = 0 To 6
                RecentPaths(I) = ""
            Next I
            If System.IO.File.Exists(RecentFilePath & "\NetDrawWorkFiles\RecentFiles.txt") Then     'DOES FILE EXIST ?
                System.IO.File.Delete(RecentFilePath & "\NetDrawWorkFiles\RecentFiles.txt")            ''WARNING ERROR IF PATH NOT EXIST SO WE USE ABOVE SELECTION
            End If
        End If
        Call ClearItems()
    End Sub
End Class

' when adding many images to a List Box, it would be good practice to 
' put then in a collection and 
Public Class ImageItem   '(Needds to be in public class also Label1)
    Private _image As Bitmap = Nothing

    Public ReadOnly Property Image() As Bitmap
        Get
            Return Me._image
        End Get
    End Property

    Protected Sub New()
    End Sub

    Public Sub New(ByVal i As Image)
        ' Stores the image cast to Bitmap; ClearItems later disposes it through the Image
        ' property.
        Me._image = CType(i, Bitmap)
    End Sub
End Class
