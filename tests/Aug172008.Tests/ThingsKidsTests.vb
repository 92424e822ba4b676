Imports System.Reflection

Public Class ThingsKidsTests

    Private Shared Function Field(ByVal f As Form1, ByVal Name As String) As Object
        Return GetType(Form1).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    ''' <summary>
    ''' Picks a tool by its menu item on a white canvas, drags across the canvas and counts the
    ''' pixels the stroke changed (every fourth pixel of the area it crossed).
    ''' </summary>
    Private Shared Function Paints(ByVal f As Form1, ByVal Item As MenuItem) As Integer
        ' Clearing to white first makes the count depend only on this stroke, not on what a tool
        ' tried earlier in the same run left behind.
        Using G = Graphics.FromImage(f.picDrawOn.Image)
            G.Clear(Color.White)
        End Using
        Item.PerformClick()
        ' Pumps the message queue so anything the menu click queued is handled before the Before
        ' copy is taken and is not counted as part of the stroke.
        Application.DoEvents()
        ' New Bitmap makes a separate copy, so the later drawing on the canvas image does not also
        ' change Before.
        Dim Before = New Bitmap(f.picDrawOn.Image)
        ' A move with no button held comes before the press, as a real pointer reaches the spot
        ' before it presses.
        Mouse(f.picDrawOn, "MouseMove", 300, 300)
        Mouse(f.picDrawOn, "MouseDown", 300, 300, MouseButtons.Left)
        ' Thirty steps of (10, 5) from (300, 300) end at (600, 450), where the button is released,
        ' so the stroke spans x 300 to 600 and y 300 to 450.
        For k = 1 To 30
            Mouse(f.picDrawOn, "MouseMove", 300 + k * 10, 300 + k * 5, MouseButtons.Left)
        Next
        Mouse(f.picDrawOn, "MouseUp", 600, 450, MouseButtons.Left)
        Application.DoEvents()
        Dim After = New Bitmap(f.picDrawOn.Image)
        Dim N = 0
        ' The sampled box reaches 100 pixels past the stroke on every side. Steps of 4 give 126
        ' columns (200 to 700) by 88 rows (200 to 548), so N is at most 11088. The canvas must be
        ' at least 701 by 549 or GetPixel throws.
        For i = 200 To 700 Step 4
            For j = 200 To 550 Step 4
                If Before.GetPixel(i, j) <> After.GetPixel(i, j) Then N += 1
            Next
        Next
        Return N
    End Function

    ''' <summary>Names the items of a group whose stroke changed fewer than Least pixels.</summary>
    Private Shared Function PaintNothing(ByVal f As Form1, ByVal Least As Integer, ByVal ParamArray Items() As MenuItem) As String
        ' An empty result means every item painted. Each shortfall adds its trimmed menu text and
        ' count, such as "Fan (3) ", so one failed assert names every failing tool at once.
        Dim Missing As String = ""
        For Each Item In Items
            Dim N = Paints(f, Item)
            If N < Least Then Missing &= Item.Text.Trim() & " (" & N & ") "
        Next
        Return Missing
    End Function

    ''' <summary>Starts in a fresh work folder and leaves the intro screen.</summary>
    Private Shared Function Begin() As Form1
        NewWorkFolder()
        Dim f = StartBehindLicense()
        ' The press and release at (5, 5) are what leave the intro screen. Every test that starts
        ' with Begin therefore works on the normal canvas.
        Mouse(f.picDrawOn, "MouseDown", 5, 5, MouseButtons.Left)
        Mouse(f.picDrawOn, "MouseUp", 5, 5, MouseButtons.Left)
        Return f
    End Function

    ''' <summary>Clicks a cell of the shown kids menu, given on its 800 by 600 grid.</summary>
    Private Shared Sub ClickCell(ByVal f As Form1, ByVal X As Integer, ByVal Y As Integer)
        ' Scales a position on the 800 by 600 menu grid to the canvas. For example, with XRes 1600
        ' and YRes 900, cell (390, 210) becomes (780, 315).
        Dim Sx = CInt(X * XRes / 800), Sy = CInt(Y * YRes / 600)
        Mouse(f.picDrawOn, "MouseMove", Sx, Sy)
        Mouse(f.picDrawOn, "MouseDown", Sx, Sy, MouseButtons.Left)
        ' WinForms raises Click before MouseUp.
        Mouse(f.picDrawOn, "Click", Sx, Sy, MouseButtons.Left)
        Mouse(f.picDrawOn, "MouseUp", Sx, Sy, MouseButtons.Left)
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub EachKidsMenuShowsItsPictureAndItsCellsPickTheirTools()
        Dim f = Begin()
        Try
            ' Each press on a cell marks the picture unsaved, so the clearing after it asks; No.
            Dim T = Press("SCREEN WILL BE ERASED", "No", Keep:=True)
            ' Each entry pairs a kids menu with the cell to press on its 800 by 600 grid and the
            ' tool that cell must leave checked.
            For Each Menu In {New With {.Item = f.mnuKidsMenu1, .X = 390, .Y = 210, .Tool = f.mnuThingsDecorations},
                              New With {.Item = f.mnuKidsMenu2, .X = 390, .Y = 340, .Tool = f.mnuThingsBlobs},
                              New With {.Item = f.mnuKidsMenu3, .X = 115, .Y = 80, .Tool = f.mnuShapesRectangleOutline}}
                ' Resetting IsSaved makes every round start from the same saved state as the
                ' first.
                IsSaved = True
                Menu.Item.PerformClick()
                Assert.True(Menu.Item.Checked)
                ' Opening a kids menu sets the canvas to 800 by 600. A changed size after the cell
                ' press is taken as the sign that the menu was left for drawing.
                Assert.Equal(New Size(800, 600), f.picDrawOn.Image.Size)
                ClickCell(f, Menu.X, Menu.Y)
                Assert.True(Menu.Tool.Checked, Menu.Tool.Text)
                Assert.NotEqual(New Size(800, 600), f.picDrawOn.Image.Size)
            Next
            ' With the file menu locked, the (115, 80) cell on the first menu is expected to leave
            ' KidsOpenFile False.
            f.mnuOptionsLockFileMenu.PerformClick()
            f.mnuKidsMenu1.PerformClick()
            Assert.Equal(New Size(800, 600), f.picDrawOn.Image.Size)
            ClickCell(f, 115, 80)
            Assert.False(KidsOpenFile)
            T.Stop()
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub EachThingKidsDrawingAndBugPaintsOnTheCanvas()
        Dim f = Begin()
        Try
            ' A Least of 5 means a tool passes when at least 5 of the sampled pixels changed. The
            ' items are split into two calls, each of which reports all of its failures together.
            Assert.Equal("", PaintNothing(f, 5, f.mnuThingsBushesThinOrig, f.mnuThingsBushesRegularOrig, f.mnuThingsBushesThickOrig, f.mnuThingsBushesThinLast, f.mnuThingsBushesRegularLast, f.mnuThingsBushesThickLast,
                f.mnuThingsTaperSmallLarge, f.mnuThingsTaperLargeSmall, f.mnuThingsCartoonClouds, f.mnuThingsCloudsLight1, f.mnuThingsCloudsLight2, f.mnuThingsCloudsDark1, f.mnuThingsCloudsDark2, f.mnuThingsClouds,
                f.mnuThingsDecorations, f.mnuThingsDecorationsII, f.mnuThingsHolidayBalls, f.mnuThingsHolidayTwinkle,
                f.mnuThingsSmoothWWUSmall, f.mnuThingsSmoothWWUMedium, f.mnuThingsSmoothWWULarge, f.mnuThingsWWUSmall, f.mnuThingsWWUMedium, f.mnuThingsWWULarge,
                f.mnuThingsRipplesSmall, f.mnuThingsRipplesMedium, f.mnuThingsRipplesLarge, f.mnuThingsSnowLight, f.mnuThingsSnowMedium, f.mnuThingsSnowDark,
                f.mnuThingsHairStrandsShort, f.mnuThingsHairStrandsLonger, f.mnuThingsHairStraightRight, f.mnuThingsHairStraightLeft, f.mnuThingsHairCurlyRight, f.mnuThingsHairCurlyLeft,
                f.mnuThingsGrassShort, f.mnuThingsGrassTall, f.mnuDrawCircleOfLines, f.mnuThingsFan))
            Assert.Equal("", PaintNothing(f, 5, f.mnuPlayingRibbonWrite, f.mnuShapesQuickBlocks, f.mnuShapesDash, f.mnuShapesDot, f.mnuShapesDashDot, f.mnuShapesDashDotDot, f.mnuShapesSolid,
                f.mnuThingsBlobs, f.mnuSnowFlakesNarrow, f.mnuSnowFlakesMedium, f.mnuSnowFlakesWide, f.mnuDrawTaperSolid, f.mnuDrawTaperChanging, f.mnuThingsTubesNOline, f.mnuThingsTubesWline,
                f.mnuThingsKaleidoScopeSmall, f.mnuThingsKaleidoScopeMedium, f.mnuThingsKaleidoScopeLarge, f.mnuThingsWings,
                f.mnuKidsDesignDrawSmall, f.mnuKidsDesignDrawMedium, f.mnuKidsDesignDrawLarge, f.mnuDrawingAddOne, f.mnuDrawingAddTwo, f.mnuDrawingAddMulti,
                f.mnuThingsFuzzyWorm, f.mnuThingsFuzzy, f.mnuThingsBeetle, f.mnuThingsBeetleEater))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TheFinalBugStaysOnlyWhileSeeFinalBugsIsChecked()
        Dim f = Begin()
        Try
            ' Bugs are left on the canvas at full strength only, as the mouse wheel sets it.
            ColorSoftValue = 255
            ' With bugs erased, the beetle must change no sampled pixel at all. With SeeFinalBugs
            ' on, the upper bound of 2000 out of at most 11088 samples keeps a fill of the whole
            ' area from passing as a bug.
            f.mnuKidsBugsErase.PerformClick()
            Assert.Equal(0, Paints(f, f.mnuThingsBeetle))
            f.mnuKidsBugsVisible.PerformClick()
            Assert.InRange(Paints(f, f.mnuThingsBeetle), 5, 2000)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ARaceRunsToItsEndAndSaysWhoWon()
        Dim f = Begin()
        Try
            IsSaved = True
            f.mnuPlayingBugsRaceFast.PerformClick()
            ' The race flags are private fields of the form, so they are read through the
            ' reflection helper.
            Assert.True(CBool(Field(f, "TheRaces")))
            ' Starting a race sets the canvas to 800 by 553.
            Assert.Equal(New Size(800, 553), f.picDrawOn.Image.Size)
            Dim Told As String = Nothing
            ' No to the question after the race, and to the clearing that follows.
            Answer("NEXT RACE CONTROL", Sub(w)
                                            Told = SavedMsg
                                            ClickButton(w, "No")
                                        End Sub)
            Dim Clear = Press("SCREEN WILL BE ERASED", "No")
            ' A real click where the race keeps the pointer starts it (the race reads no event args).
            Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("xdotool", "mousemove 640 420 sleep 0.5 click 1") With {.UseShellExecute = False})
            Dim Took = Diagnostics.Stopwatch.StartNew()
            ' Pumps messages for up to 30 seconds until the answer handler has stored the message.
            ' If time runs out, Told stays Nothing and the Matches assert fails.
            While Told Is Nothing And Took.Elapsed.TotalSeconds < 30
                Application.DoEvents()
            End While
            ' The race's closing message must name a winning colour followed by place and show
            ' entries.
            Assert.Matches("Win = (Red|Blue|Black|Yellow|Snow|LimeGreen) .*Place = \w+ .*Show = \w+", Told)
            Assert.True(CBool(Field(f, "TheRacesFinished")))
            Clear.Stop()
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
