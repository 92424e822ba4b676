''' <summary>
''' The DRAW menu's strokes. The draw code reads Control.MouseButtons, so each stroke is real X
''' input (xdotool) on the shown window, on the test run's display.
''' </summary>
Public Class DrawTests

    ''' <summary>A drag along a row from x 100 to 400, with a slight wave.</summary>
    Private Shared Sub Row(ByVal f As Form1, ByVal Y As Integer)
        ' The six points make five legs that wave down to Y + 10 between x 220 and 340. The tests
        ' probe x 190 at Y + 2: that point lies on the leg from 160,Y to 220,Y + 5, where the line
        ' passes about Y + 2.5.
        Drag(f, New Point(100, Y), New Point(160, Y), New Point(220, Y + 5), New Point(280, Y + 10), New Point(340, Y + 10), New Point(400, Y))
    End Sub

    ''' <summary>The colours other than white in a box of the canvas.</summary>
    Private Shared Function Inks(ByVal f As Form1, ByVal Box As Rectangle) As HashSet(Of Integer)
        ' Every second pixel is read in both directions, so a 300 x 60 box costs 150 x 30 = 4500
        ' reads. Because the result is a set, the count is of distinct colours, not of inked
        ' pixels.
        Dim B As Bitmap = f.picDrawOn.Image
        Inks = New HashSet(Of Integer)
        For X = Box.Left To Box.Right - 1 Step 2
            For Y = Box.Top To Box.Bottom - 1 Step 2
                ' -1 is ToArgb of opaque white, with all four bytes at 255.
                If B.GetPixel(X, Y).ToArgb() <> -1 Then Inks.Add(B.GetPixel(X, Y).ToArgb())
            Next
        Next
    End Function

    Private Shared Function Px(ByVal f As Form1, ByVal X As Integer, ByVal Y As Integer) As Color
        ' This reads the canvas bitmap itself, not the screen, so it sees only what the draw code
        ' wrote into picDrawOn.Image.
        Return DirectCast(f.picDrawOn.Image, Bitmap).GetPixel(X, Y)
    End Function

    ''' <summary>Runs a job on the program begun behind the licence check, after a first press that clears the intro picture.</summary>
    Private Shared Sub Run(ByVal Job As Action(Of Form1))
        ' The Finally disposes the window even when the job's assertion fails, so the next test
        ' starts without it.
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Try
            ' A stroke left by an earlier test in this process makes that press ask to save first.
            If Not IsSaved Then Answer("SCREEN WILL BE ERASED", Sub(w) ClickButton(w, "No"))
            ' This short drag is the first press that clears the intro picture. It lies at
            ' 1000,900, away from every area the tests below read.
            Drag(f, New Point(1000, 900), New Point(1010, 900))
            Job(f)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PlainBrushesDrawInTheCurrentAndPreviousColours()
        Run(Sub(f)
            ' Before any stroke, the probe point is still white.
            Assert.Equal(-1, Px(f, 190, 62).ToArgb())
            f.mnuDrawOn.PerformClick()
            Row(f, 60)
            ' The plain brush lays exactly PenColor at the probe point.
            Assert.Equal(PenColor.ToArgb(), Px(f, 190, 62).ToArgb())
            f.mnuDrawOnSoftEdges.PerformClick()
            Row(f, 160)
            ' And evaluates both sides here. The soft-edged stroke must have left ink that holds
            ' more red than blue.
            Assert.True(Px(f, 190, 162).ToArgb() <> -1 And Px(f, 190, 162).R > Px(f, 190, 162).B)
            ' Neon: a PenColor core inside a faint PrevColor rim.
            f.mnuDrawOnNeonEdges.PerformClick()
            Row(f, 280)
            ' For the row at 280, the line at x 190 is near y 282. The probe at 237 lies about 45
            ' above it, inside the rim; the probe at 226 lies past the rim and must stay white.
            Assert.Equal(PenColor.ToArgb(), Px(f, 190, 282).ToArgb())
            Assert.NotEqual(-1, Px(f, 190, 237).ToArgb())
            Assert.NotEqual(PenColor.ToArgb(), Px(f, 190, 237).ToArgb())
            Assert.Equal(-1, Px(f, 190, 226).ToArgb())
            f.mnuDrawSoftBrush.PerformClick()
            Row(f, 420)
            ' More than 20 distinct colours in the box show graded ink rather than one flat
            ' colour.
            Assert.True(Inks(f, New Rectangle(100, 390, 300, 60)).Count > 20)
            End Sub)
    End Sub

    <Fact>
    Public Sub BlendingBrushesBlendByAngleSpeedAndTaper()
        Run(Sub(f)
            ' The 3D stamp's gradient runs along the angle picked.
            f.mnuDraw3D.PerformClick()
            f.mnuDraw3DV.PerformClick()
            Dim Stamp As Bitmap = f.ThreeDhold.Image
            ' Top and bottom of the vertical stamp differ, while left and right match, so its
            ' gradient runs up and down.
            Assert.NotEqual(Stamp.GetPixel(50, 20).ToArgb(), Stamp.GetPixel(50, 80).ToArgb())
            Assert.Equal(Stamp.GetPixel(20, 50).ToArgb(), Stamp.GetPixel(80, 50).ToArgb())
            f.mnuDraw3DH.PerformClick()
            Stamp = f.ThreeDhold.Image
            Assert.NotEqual(Stamp.GetPixel(20, 50).ToArgb(), Stamp.GetPixel(80, 50).ToArgb())
            Row(f, 80)
            ' More than 10 colours in the box mean the stamp's gradient reached the canvas.
            Assert.True(Inks(f, New Rectangle(100, 40, 300, 80)).Count > 10)
            ' Current fades to previous (red to black) along the stroke.
            f.mnuDrawingBlendDown.PerformClick()
            ' Choosing blend down also leaves the fast speed checked.
            Assert.True(f.mnuDrawingBlendDown.Checked And f.mnuDrawBlendSpeedFast.Checked)
            Dim Long1 As New List(Of Point)
            ' The points run x = 100, 145, ..., 1000: 21 points, 45 apart, along y 300.
            For X = 100 To 1000 Step 45 : Long1.Add(New Point(X, 300)) : Next
            Drag(f, Long1.ToArray())
            ' Red near the start must exceed red near the end by more than 50, as the stroke fades
            ' from the current colour to the previous one.
            Assert.True(Px(f, 180, 300).R > Px(f, 900, 300).R + 50)
            ' Small to large: the line is thicker at its end.
            f.mnuDrawBlendTaper1.PerformClick()
            Drag(f, Long1.Select(Function(Pt) New Point(Pt.X, 500)).ToArray())
            ' Thick counts the non-white pixels in column X over rows 440 to 559. That is the
            ' stroke's height at that x, for the row drawn at y 500.
            Dim Thick = Function(X As Integer) Enumerable.Range(440, 120).Count(Function(Y) Px(f, X, Y).ToArgb() <> -1)
            ' The tapered line must be more than 4 pixels taller at x 900 than at x 200.
            Assert.True(Thick(900) > Thick(200) + 4)
            f.mnuDrawBlendSpeedSlow.PerformClick()
            f.mnuDrawingBlendUp.PerformClick()
            ' Choosing slow unchecks fast, and the later blend-up choice keeps slow checked.
            Assert.True(f.mnuDrawingBlendUp.Checked And f.mnuDrawBlendSpeedSlow.Checked And Not f.mnuDrawBlendSpeedFast.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub PaletteKnifeLaysStrokesAtItsAngle()
        Run(Sub(f)
            f.mnuDrawOn.PerformClick()
            Dim Knives = {f.mnuDrawingKnifeFlat, f.mnuDrawingKnifePlus45, f.mnuDrawingKnifeMinus45, f.mnuDrawingKnife180}
            ' Where each knife's blade reaches from the last point 260,Y (PenWidth 30 long).
            Dim Tips = {New Point(275, 0), New Point(275, -15), New Point(245, -15), New Point(260, -15)}
            For K = 0 To 3
                Knives(K).PerformClick()
                ' Each knife gets its own row: y 100, 200, 300 and 400.
                Dim Y = 100 + 100 * K
                Drag(f, New Point(200, Y), New Point(230, Y), New Point(260, Y))
                For T = 0 To 3
                    ' Only the current knife's own tip may be inked. For K = 1 (+45), 275,Y-15
                    ' must hold ink, while 275,Y, 245,Y-15 and 260,Y-15 stay white.
                    Assert.Equal(T = K, Px(f, Tips(T).X, Y + Tips(T).Y).ToArgb() <> -1)
                Next
            Next
            End Sub)
    End Sub

    ''' <summary>Each item in turn draws a row, which must hold at least Least colours; gives each row's colours.</summary>
    Private Shared Function TexturedRows(ByVal f As Form1, ByVal Least As Integer, ByVal ParamArray Items As MenuItem()) As List(Of HashSet(Of Integer))
        TexturedRows = New List(Of HashSet(Of Integer))
        ' Rows start at y 70, 85 apart. Each row's box spans 20 above and 20 below its line, so
        ' neighbouring boxes never overlap.
        Dim Y = 70
        For Each Item In Items
            Item.PerformClick()
            Row(f, Y)
            TexturedRows.Add(Inks(f, New Rectangle(100, Y - 20, 300, 40)))
            ' The message names the item and its colour count, so a failure shows which texture
            ' fell short.
            Assert.True(TexturedRows.Last.Count >= Least, Item.Text & " drew " & TexturedRows.Last.Count & " colours")
            Y += 85
            ' After ten rows Y reaches 920, so the canvas is wiped through G and rows restart at
            ' 70. Sets already taken keep their colours.
            If Y > 900 Then G.Clear(Color.White) : Y = 70
        Next
    End Function

    <Fact>
    Public Sub OilTexturesDrawTexturedStrokes()
        Run(Sub(f)
            Dim Rows = TexturedRows(f, 10, f.mnuDrawOil1, f.mnuDrawOil3, f.mnuDrawOil2, f.mnuDrawLight2Oil1, f.mnuDrawHeavy2Oil3, f.mnuDrawVeryHeavy2Oil3, f.mnuDrawMedium2Oil2,
                                    f.mnuThingsRandomLinesFine, f.mnuThingsRandomLinesMedium, f.mnuThingsRandomLinesCourse)
            ' The oil streaks are many shades; the two-colour ones also hold the dark previous red.
            Assert.True(Rows.Take(7).Sum(Function(R) R.Count) > 2000)
            ' Indices 3 to 5 are the Light2Oil1, Heavy2Oil3 and VeryHeavy2Oil3 rows. Each must
            ' contain a colour with red under 160 and green under 40.
            For K = 3 To 5
                Assert.Contains(Rows(K), Function(C) Color.FromArgb(C).R < 160 And Color.FromArgb(C).G < 40)
            Next
            End Sub)
    End Sub

    <Fact>
    Public Sub OtherTexturesDrawTheirStrokes()
        Run(Sub(f)
            ' These ten items only need 3 colours each. With ten rows, the wipe at Y > 900 happens
            ' once, after the last row.
            TexturedRows(f, 3, f.mnuDrawSmoothLines, f.mnuDrawSmoothLinesII, f.mnuDrawSmoothLinesIII, f.mnuDrawShadow, f.mnuDrawTwirlLines, f.mnuDrawOutlines,
                         f.mnuDrawRibbon, f.mnuDrawLandScapeRight, f.mnuDrawLandScapeLeft, f.mnuDrawLandScapeBoth)
            End Sub)
    End Sub

    <Fact>
    Public Sub DrawingWithTheCopiedImageStampsIt()
        Run(Sub(f)
            f.mnuDrawOn.PerformClick()
            ' A short line at y 100 gives the copy some ink in PenColor.
            Drag(f, New Point(100, 100), New Point(130, 100), New Point(160, 100))
            f.mnuEditSelectCopy.PerformClick()
            ' Select-and-copy is on, so this drag takes the box from 70,70 to 190,130, which holds
            ' the line.
            Drag(f, New Point(70, 70), New Point(120, 110), New Point(190, 130))
            For Each Item In {f.mnuDrawWithCopiedImage, f.mnuEditSwirlyDraw}
                Item.PerformClick()
                ' Each item draws in its own band, at y 300 or y 600, so the second result cannot
                ' come from the first.
                Dim Y = If(Item Is f.mnuDrawWithCopiedImage, 300, 600)
                Assert.Empty(Inks(f, New Rectangle(300, Y, 400, 200)))
                Drag(f, New Point(300, Y), New Point(400, Y + 20), New Point(500, Y + 50), New Point(600, Y + 100))
                ' Finding PenColor in the band shows the copied line was stamped along the drag.
                Assert.Contains(PenColor.ToArgb(), Inks(f, New Rectangle(300, Y, 400, 200)))
            Next
            End Sub)
    End Sub

    <Fact>
    Public Sub PathsAreFilledAsNamed()
        Run(Sub(f)
            Dim Items = {f.mnuDrawPath, f.mnuDrawTwoColor, f.mnuDrawingBlendPath, f.mnuDrawMultiColorPath}
            For K = 0 To 3
                Items(K).PerformClick()
                ' The colours are set after each click, so every path is judged with red current
                ' and blue previous.
                PenColor = Color.Red : PrevColor = Color.Blue : ColorSoftValue = 255
                ' K gives the four centres 200,200, 600,200, 200,600 and 600,600.
                Dim C = New Point(200 + 400 * (K Mod 2), 200 + 400 * (K \ 2))
                Dim Pts As New List(Of Point)
                ' A = 0 to 360 step 10 gives 37 points on an ellipse of radii 150 and 100, ending
                ' where it began.
                For A = 0 To 360 Step 10
                    Pts.Add(New Point(C.X + CInt(150 * Math.Cos(A * Math.PI / 180)), C.Y + CInt(100 * Math.Sin(A * Math.PI / 180))))
                Next
                Drag(f, Pts.ToArray())
                Dim Mid = Px(f, C.X, C.Y)
                ' A point 110 left of the centre is still inside the ellipse, whose edge is 150
                ' away.
                Dim Rim = Px(f, C.X - 110, C.Y)
                Select Case K
                    Case 0 : Assert.Equal(Color.Red.ToArgb(), Mid.ToArgb()) : Assert.Equal(Color.Red.ToArgb(), Rim.ToArgb())
                    Case 1 : Assert.True(Mid.B > 150 And Mid.R < 100 And Rim.R > 200 And Rim.B < 50)
                    ' The box covers the ellipse's right half, from C.X to C.X + 149. Some pixel
                    ' there must be strongly blue.
                    Case 2 : Assert.True(Rim.R > 200 And Inks(f, New Rectangle(C.X, C.Y - 100, 150, 200)).Any(Function(I) Color.FromArgb(I).B > 200))
                    Case 3 : Assert.NotEqual(-1, Mid.ToArgb())
                End Select
            Next
            End Sub)
    End Sub

    <Fact>
    Public Sub UndoTakesTheLastStrokeAwayAndRedoBringsItBack()
        Run(Sub(f)
            f.mnuDrawOn.PerformClick()
            Row(f, 100)
            Row(f, 200)
            Assert.Equal(PenColor.ToArgb(), Px(f, 190, 202).ToArgb())
            f.mnuCundo.PerformClick()
            ' Undo takes only the second row away; the first row is still there.
            Assert.Equal(-1, Px(f, 190, 202).ToArgb())
            Assert.Equal(PenColor.ToArgb(), Px(f, 190, 102).ToArgb())
            f.mnuCredo.PerformClick()
            Assert.Equal(PenColor.ToArgb(), Px(f, 190, 202).ToArgb())
            ' The undo pictures stay in the work folder, none named like "<folder>\TempUndo\Temp1.bmp" beside it.
            Dim Here = IO.Directory.GetCurrentDirectory()
            ' GetFiles lists only files, so the work folder itself never matches. A match would be
            ' a file named with the folder's name, written beside it because its backslash path
            ' was taken as part of a single file name.
            Assert.Empty(IO.Directory.GetFiles(IO.Path.GetDirectoryName(Here), IO.Path.GetFileName(Here) & "*"))
            End Sub)
    End Sub
End Class
