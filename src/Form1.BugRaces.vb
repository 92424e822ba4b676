' Runs a six-lane bug race painted on the form's drawing picture box. The menu handler sets the
' screen scale factors, sets the TheRaces flag and loads the race backdrop. MD_Racing runs only
' while TheRaces is set: it swaps in the starting backdrop, saves it as a working bitmap and hands
' off to Racing. Racing advances random lanes by RaceSpeed through RaceBugs until a moving bug
' reaches the finish column, redraws each lane and reports Win, Place and Show through DoMessage.
' All state passes through shared form fields: lane positions, pen settings, the TheRaces,
' FromRacing and RaceAgain flags, and Xratio/Yratio.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Drawing.Bitmap
Imports Microsoft.Win32
Imports System.Drawing.SystemIcons
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	
	
#End Region
	
    ''' <summary>
    ''' Prepares the form for a race without running it; Racing only runs once TheRaces is set here
    ''' and MD_Racing is called.
    ''' </summary>
    Private Sub mnuPlayingBugsRaces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlayingBugsRaces.Click
        ' Any failing step is skipped silently, so a missing backdrop file leaves the previous
        ' picture in place and the handler still finishes.
        On Error Resume Next
        mnuEditClearScreen_Click(sender, e)
        Dim p As System.Drawing.Point

        ' This uses the Xratio and Yratio from before they are recomputed below. For example,
        ' Yratio 0.4 gives 40, which is below 50, so the cursor goes to y = 70; Yratio 1 puts it
        ' at y = 100.
        If 100 * Yratio < 50 Then
            p = New System.Drawing.Point(300 * Xratio, 70)
            Cursor.Position = p
        Else
            p = New System.Drawing.Point(300 * Xratio, 100 * Yratio)
            Cursor.Position = p
        End If

        ' All race coordinates are written for an 800 by 553 layout and multiplied by these
        ' factors. For example, XRes 1600 gives Xratio 2, so bugs start at 210 and the finish
        ' column is at 1200.
        Xratio = XRes / 800
        Yratio = YRes / 553

        mnuThingsBeetle_Click(sender, e)
        mnuThingsBeetle.Checked = False
        ' Only speeds 1, 3 and 5 map to a menu check; any other RaceSpeed leaves all three speed
        ' items unchanged.
        If Me.RaceSpeed = 1 Then mnuPlayingBugsRaceSlow.Checked = True
        If Me.RaceSpeed = 3 Then mnuPlayingBugsRaceNormal.Checked = True
        If Me.RaceSpeed = 5 Then mnuPlayingBugsRaceFast.Checked = True
        labLeader.Text = " "
        TheRaces = True
        labLeader.Width = XRes
        Me.DidMD = False
        Dim PathFileName, FilePath As String
        Dim PixStart As Point
        Me.j = 0
        ' When FromRacing is set, as it is while Racing clears the screen, the backdrop is not
        ' painted onto G.
        If FromRacing = False Then
            PixStart = New Point(0, 0)
            FilePath = Directory.GetCurrentDirectory()
            SaveCPath = FilePath 'this may end up in the files themselves!
            PathFileName = FilePath & "/NetDrawWorkFiles/BeetleRun.gif"
            Dim FrmImage As Image
            FrmImage = Image.FromFile(PathFileName)
            G.DrawImage(FrmImage, PixStart)
            picDrawOn.Refresh()   'reflect the work done
        End If
        Dim BackUp As Image
        BackUp = picDrawOn.Image
        FilePath = Directory.GetCurrentDirectory()
        PathFileName = FilePath & "/NetDrawWorkFiles/BeetleRun.gif"
        ' The picture box image is replaced even when the backdrop was already drawn onto G above.
        picDrawOn.Image = Image.FromFile(PathFileName)
        picDrawOn.Refresh()   'reflect the work done
        FilePath = Directory.GetCurrentDirectory()
        ' SaveCPath is assigned only on the FromRacing = False path, so a call with FromRacing set
        ' restores whatever SaveCPath held before.
        Call Directory.SetCurrentDirectory(SaveCPath)
        FilePath = Directory.GetCurrentDirectory()
    End Sub
	''' <summary>
	''' Animates one race: each pass advances one lane, and the loop stops as soon as the bug just
	''' moved reaches 600 * Xratio.
	''' </summary>
	Private Sub Racing(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TheRaces = True Then
            On Error Resume Next
            SavedMsg = "  THE   RACES   ARE   ON   !!!!!!!!!!!!!!!!!!!"
            FileNameMsg = ""
            TransparencyMsg = ""
            WidthMsg = ""
            ' Every lane starts at 105 * Xratio. The PrevXX1 to PrevXX6 fields hold the current
            ' position of lanes one to six.
            xx = 105 * Xratio
            yy = 120 * Yratio
            Xdown = 100 * Xratio
            Ydown = 120 * Yratio
            PrevXX = 105 * Xratio
            PrevYY = 120 * Yratio
            PrevXX1 = 105 * Xratio
            PrevXX2 = 105 * Xratio
            PrevXX3 = 105 * Xratio
            PrevXX4 = 105 * Xratio
            PrevXX5 = 105 * Xratio
            PrevXX6 = 105 * Xratio
            Button4.Text = Xratio
            Button4.Refresh()
            While xx < 600 * Xratio
                I = 0
' The I0 label sits after I = 0, so a duplicate jump redraws only the current slot, not the whole
' array. The loop ends once six slots, 0 to 5, hold distinct values.
I0:
                Do
                    Randomize()
                    RanBee(I) = Rnd() * 5
                    ' Compares the new entry with every earlier slot, 0 to I - 1.
                    For j = 1 To I
                        If RanBee(I) = RanBee(j - 1) Then GoTo I0
                    Next
                    I = I + 1


                Loop Until I > 5
                Dim WhichBee As Integer
i2:
                Randomize()
                ' WhichBee is an Integer, so Rnd() * 20 is rounded to a whole number from 0 to 20.
                ' The first RanBee slot equal to it picks the lane. For example, WhichBee = 3 with
                ' RanBee(2) = 3 advances the black lane at 220 * Yratio.
                WhichBee = Rnd() * 20
                If WhichBee = RanBee(0) Then
                    ' PrevXX keeps the lane's old position and xx the new one, so RaceBugs can
                    ' draw the step from one to the other. Lanes are spaced 50 units apart from
                    ' 120, each with its own pen colour.
                    PrevXX = PrevXX1
                    PrevXX1 = PrevXX1 + RaceSpeed
                    yy = 120 * Yratio
                    Ydown = 120 * Yratio
                    PrevYY = 120 * Yratio
                    xx = PrevXX1
                    RanBeeXX(0) = PrevXX1
                    PenColor = Color.Red
                    GoTo i1
                End If
                If WhichBee = RanBee(1) Then
                    PrevXX = PrevXX2
                    PrevXX2 = PrevXX2 + RaceSpeed
                    yy = 170 * Yratio
                    Ydown = 170 * Yratio
                    PrevYY = 170 * Yratio
                    xx = PrevXX2
                    RanBeeXX(1) = PrevXX2
                    PenColor = Color.Blue
                    GoTo i1
                End If
                If WhichBee = RanBee(2) Then
                    PrevXX = PrevXX3
                    PrevXX3 = PrevXX3 + RaceSpeed
                    yy = 220 * Yratio
                    Ydown = 220 * Yratio
                    PrevYY = 220 * Yratio
                    xx = PrevXX3
                    RanBeeXX(2) = PrevXX3
                    PenColor = Color.Black
                    GoTo i1
                End If
                If WhichBee = RanBee(3) Then
                    PrevXX = PrevXX4
                    PrevXX4 = PrevXX4 + RaceSpeed
                    yy = 270 * Yratio
                    Ydown = 270 * Yratio
                    PrevYY = 270 * Yratio
                    xx = PrevXX4
                    RanBeeXX(3) = PrevXX4
                    PenColor = Color.Yellow
                    GoTo i1
                End If
                If WhichBee = RanBee(4) Then
                    PrevXX = PrevXX5
                    PrevXX5 = PrevXX5 + RaceSpeed
                    yy = 320 * Yratio
                    Ydown = 320 * Yratio
                    PrevYY = 320 * Yratio
                    xx = PrevXX5
                    RanBeeXX(4) = PrevXX5
                    PenColor = Color.Snow
                    GoTo i1
                End If
                If WhichBee = RanBee(5) Then
                    PrevXX = PrevXX6
                    PrevXX6 = PrevXX6 + RaceSpeed
                    yy = 370 * Yratio
                    Ydown = 370 * Yratio
                    PrevYY = 370 * Yratio
                    xx = PrevXX6
                    RanBeeXX(5) = PrevXX6
                    PenColor = Color.LimeGreen
                    GoTo i1
                End If
                ' When no slot matches WhichBee, a new number is drawn until one does, so each
                ' pass moves exactly one bug.
                GoTo i2
i1:
                Call RaceBugs(sender, e)
            End While

            Call MU_FuzzyBrush()        'remove dampen brush impression
            ' Sorting puts the final positions in ascending order, so after this RanBeeXX(0) no
            ' longer refers to lane one.
            System.Array.Sort(RanBeeXX)
            ' Redraws every lane once at its final position with a width-5 pen, using the same
            ' lane rows and colours as the race loop.
            PenWidth = 5
            PenColor = Color.Red
            yy = 120 * Yratio
            Ydown = 120 * Yratio
            PrevYY = 120 * Yratio
            xx = PrevXX1
            Call RaceBugs(sender, e)
            Call MU_FuzzyBrush()

            PenColor = Color.Blue
            yy = 170 * Yratio
            Ydown = 170 * Yratio
            PrevYY = 170 * Yratio
            xx = PrevXX2
            Call RaceBugs(sender, e)
            Call MU_FuzzyBrush()

            PenColor = Color.Black
            yy = 220 * Yratio
            Ydown = 220 * Yratio
            PrevYY = 220 * Yratio
            xx = PrevXX3
            Call RaceBugs(sender, e)
            Call MU_FuzzyBrush()

            PenColor = Color.Yellow
            yy = 270 * Yratio
            Ydown = 270 * Yratio
            PrevYY = 270 * Yratio
            xx = PrevXX4
            Call RaceBugs(sender, e)
            Call MU_FuzzyBrush()

            PenColor = Color.Snow
            yy = 320 * Yratio
            Ydown = 320 * Yratio
            PrevYY = 320 * Yratio
            xx = PrevXX5
            Call RaceBugs(sender, e)
            Call MU_FuzzyBrush()

            PenColor = Color.LimeGreen
            yy = 370 * Yratio
            Ydown = 370 * Yratio
            PrevYY = 370 * Yratio
            xx = PrevXX6
            Call RaceBugs(sender, e)
            Call MU_FuzzyBrush()

            ' First, Second and Third are used as 1-based lane numbers, so each is reduced by one
            ' to index RanBeeNames.
            SavedMsg = "          Win = " & RanBeeNames(First - 1) & _
                       "     Place = " & RanBeeNames(Second - 1) & _
                       "     Show = " & RanBeeNames(Third - 1) & _
                       "     "
            TheRacesFinished = True
            TheRaces = False
            Cursor.Current = Cursors.UpArrow
            MMdown = False
            Call ShowCursor()
            Call DoMessage()
            ' RaceAgain is True only if the user answered Yes in DoMessage. It is reset here so
            ' the next race starts with it cleared.
            If RaceAgain Then
                RaceAgain = False
            Else
                ' FromRacing is set around the screen clear so that it runs in its racing mode,
                ' then cleared again before returning.
                FromRacing = True
                mnuEditClearScreen_Click(sender, e)
                FromRacing = False
                Exit Sub
            End If


            labLeader.Visible = True
            FromRacing = True
            Call labLeader_Click(sender, e)
            FromRacing = False
        End If
    End Sub
    ''' <summary>
    ''' Shows the result in a Yes/No box, then returns the cursor to the same spot the menu handler
    ''' uses.
    ''' </summary>
    Private Sub DoMessage()
        Dim P As System.Drawing.Point
        ' Centred on the original resolution rather than the scaled one: 40 pixels left of centre
        ' and 130 below it.
        P = New System.Drawing.Point((XResOriginal / 2 - 40), (YResOriginal / 2 + 130))
        Cursor.Position = P
        Dim WinLosePlaceShow As String
        WinLosePlaceShow = "     Win = " & RanBeeNames(First - 1) & vbCr & vbCr & _
                           "     Place = " & RanBeeNames(Second - 1) & vbCr & vbCr & _
                           "     Show = " & RanBeeNames(Third - 1) & vbCr & vbCr & vbCr & _
                "The Race is Over. Do You Want to RACE Again?"
        Dim TheAns As MsgBoxResult
        TheAns = MsgBox(WinLosePlaceShow, MsgBoxStyle.YesNo, "       NEXT RACE CONTROL")
        ' A No answer leaves RaceAgain unchanged, and Racing relies on having cleared it after the
        ' previous race.
        If TheAns = MsgBoxResult.Yes Then
            RaceAgain = True
        End If
        If 100 * Yratio < 50 Then
            P = New System.Drawing.Point(300 * Xratio, 70)
            Cursor.Position = P
        Else
            P = New System.Drawing.Point(300 * Xratio, 100 * Yratio)
            Cursor.Position = P
        End If
    End Sub
    ''' <summary>
    ''' Starts a race only while TheRaces is set by the menu handler; otherwise it does nothing.
    ''' </summary>
    Private Sub MD_Racing(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TheRaces = True Then
            On Error Resume Next
            Dim BackUp As Image
            BackUp = picDrawOn.Image
            Dim CurFilePath As String
            CurFilePath = Directory.GetCurrentDirectory()
            Dim PathFileName As String
            PathFileName = CurFilePath & "/NetDrawWorkFiles/BeetleRunStartRace.gif"
            picDrawOn.Image = Image.FromFile(PathFileName)
            picDrawOn.Refresh()   'reflect the work done
            ' Scales the start backdrop to the screen size and saves it as QuickHold.bmp. The
            ' shared FilePath field then points at that file for MakeNewBitmap.
            BackUp = New Bitmap(picDrawOn.Image, MyScreenWidth, MyScreenHeight)
            PathFileName = CurFilePath & "/NetDrawWorkFiles/QuickHold.bmp"
            BackUp.Save(PathFileName)
            FilePath = PathFileName
            Call MakeNewBitmap(FilePath)  'I think I will get rid of this now!
            ' Racing runs only after the working bitmap is in place, so the race draws on top of
            ' the start backdrop.
            Call Racing(sender, e)
        End If
    End Sub

End Class
