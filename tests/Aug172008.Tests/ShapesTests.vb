Imports System.Diagnostics

Public Class ShapesTests

    ''' <summary>Runs xdotool on the test's display, then lets the window take the X events.</summary>
    Private Shared Sub X(ByVal Args As String)
        Process.Start(New ProcessStartInfo("xdotool", Args) With {.UseShellExecute = False})
        For Pump As Integer = 1 To 4
            Threading.Thread.Sleep(40)
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Presses the left button at the first canvas point, moves through the rest and lets go: one
    ''' xdotool run a step, the events taken between (a triangle's corners need that time, which
    ''' Behind.Drag does not give).
    ''' </summary>
    Private Shared Sub Drag(ByVal f As Form1, ParamArray Points() As Point)
        Dim S = Function(Pt As Point) f.picDrawOn.PointToScreen(Pt).X & " " & f.picDrawOn.PointToScreen(Pt).Y
        X("mousemove " & S(Points(0)) & " mousedown 1")
        For Each Pt In Points.Skip(1)
            X("mousemove " & S(Pt))
        Next
        X("mouseup 1")
    End Sub

    Private Shared Sub Click(ByVal f As Form1, ByVal Pt As Point)
        Drag(f, Pt)
    End Sub

    Private Shared Function Pixel(ByVal f As Form1, ByVal Xp As Integer, ByVal Yp As Integer) As Color
        Return DirectCast(f.picDrawOn.Image, Bitmap).GetPixel(Xp, Yp)
    End Function

    Private Shared Function IsWhite(ByVal C As Color) As Boolean
        Return C.R > 235 And C.G > 235 And C.B > 235
    End Function

    ''' <summary>Clears the intro picture with a first click, as a user's first press does.</summary>
    Private Shared Function Start() As Form1
        NewWorkFolder()
        Dim f = StartBehindLicense()
        ' A picture left unsaved by an earlier test is not saved.
        Dim T = Answer("SCREEN WILL BE ERASED", Sub(w) ClickButton(w, "No"))
        Click(f, New Point(5, 700))
        T.Stop()
        Return f
    End Function

    ' Closes the window and removes its work folder: each run writes some 70 MB of undo and swap bitmaps.
    Private Shared Sub Finish(ByVal f As Form1)
        f.Dispose()
        Try
            IO.Directory.Delete(IO.Directory.GetCurrentDirectory(), True)
        Catch ex As Exception
        End Try
    End Sub

    <Fact>
    Public Sub RectanglesCirclesAndEllipsesAreDrawnByDragging()
        Dim f = Start()
        Try
            Dim Items = {f.mnuShapesRectangleOutline, f.mnuShapesRectangleSolid, f.mnuShapesR2ColorSurround, f.mnuShapesR2Horizontal, f.mnuShapesR2Vertical, f.mnuShapesR2Fore, f.mnuShapesR2Back,
                         f.mnuShapesCircleOutline, f.mnuShapesCircleSolid, f.mnuShapesC2ColorSurround, f.mnuShapesC2Horizontal, f.mnuShapesC2Vertical, f.mnuShapesC2ForWard, f.mnuShapesC2BackWard,
                         f.mnuShapesEllipseOutline, f.mnuShapesEllipseSolid, f.mnuShapesE2Surround, f.mnuShapesE2Horizontal, f.mnuShapesE2Vertical, f.mnuShapesE2ForWard, f.mnuShapesE2BackWard}
            Dim Failed As New List(Of String)
            For I As Integer = 0 To Items.Length - 1
                Dim Left = 20 + (I Mod 7) * 140, Top = 50 + (I \ 7) * 200
                Items(I).PerformClick()
                Drag(f, New Point(Left, Top), New Point(Left + 5, Top + 5), New Point(Left + 60, Top + 80), New Point(Left + 120, Top + 160))
                Dim Outline = Items(I).Text = "OutLine"
                Dim Inside = Pixel(f, Left + 62, Top + 82)
                Dim Edge = If(Items(I) Is f.mnuShapesRectangleOutline, Pixel(f, Left + 5, Top + 82), Pixel(f, Left + 62, Top + 5))
                If (Outline AndAlso (IsWhite(Edge) Or Not IsWhite(Inside))) OrElse (Not Outline AndAlso IsWhite(Inside)) Then Failed.Add(I & ": " & Inside.ToString())
            Next
            Assert.Empty(Failed)
        Finally
            Finish(f)
        End Try
    End Sub

    ''' <summary>The count of pixels in the canvas rectangle that are not white.</summary>
    Private Shared Function Painted(ByVal f As Form1, ByVal Area As Rectangle) As Integer
        For Xp As Integer = Area.Left To Area.Right - 1
            For Yp As Integer = Area.Top To Area.Bottom - 1
                If Not IsWhite(Pixel(f, Xp, Yp)) Then Painted += 1
            Next
        Next
    End Function

    <Fact>
    Public Sub VariousShapesAreDrawnWithTheirSettings()
        Dim f = Start()
        Try
            Dim Items = {f.mnuShapesHearts, f.mnuShapesBaloonHearts, f.mnuShapesStar5Sized, f.mnuShapesButterfly}
            For I As Integer = 0 To Items.Length - 1
                Items(I).PerformClick()
                Drag(f, New Point(100 + I * 250, 200), New Point(105 + I * 250, 205), New Point(220 + I * 250, 320))
                Assert.True(Painted(f, New Rectangle(I * 250, 50, 250, 400)) > 500, Items(I).Text)
            Next
            ' While the button is held, the six-point star's outline shows on the screen with both
            ' triangles: the second base runs a third of the width below the first.
            f.mnuShapesStar6Sized.PerformClick()
            f.mnuShapesSetOutline.PerformClick()
            Mouse(f.picDrawOn, "MouseDown", 600, 300, MouseButtons.Left)
            Mouse(f.picDrawOn, "MouseMove", 700, 300, MouseButtons.Left)
            Using Shot As New Bitmap(1, 1), Screen = Graphics.FromImage(Shot)
                Screen.CopyFromScreen(f.picDrawOn.PointToScreen(New Point(725, 316)), Point.Empty, Shot.Size)
                Assert.False(IsWhite(Shot.GetPixel(0, 0)))
            End Using
            Mouse(f.picDrawOn, "MouseUp", 700, 300, MouseButtons.Left)
            ' An outline heart with the thinnest frame, then with the thickest, then a solid one.
            f.mnuShapesHearts.PerformClick()
            f.mnuPlayingSetOutline.PerformClick()
            f.mnuShapesSetVeryThin.PerformClick()
            Drag(f, New Point(150, 600), New Point(155, 605), New Point(210, 660))
            f.mnuShapesSetVeryThick.PerformClick()
            Drag(f, New Point(550, 600), New Point(555, 605), New Point(610, 660))
            f.mnuPlayingSetSolid.PerformClick()
            Drag(f, New Point(950, 600), New Point(955, 605), New Point(1010, 660))
            Dim Thin = Painted(f, New Rectangle(0, 450, 400, 400)), Thick = Painted(f, New Rectangle(400, 450, 400, 400)), Solid = Painted(f, New Rectangle(800, 450, 400, 400))
            Assert.True(Thin > 0 And Thick > 2 * Thin And Solid > Thick, Thin & " " & Thick & " " & Solid)
            ' Copy Shape to ClipBoard: YES puts the drawn heart on the clipboard.
            f.mnuShapesDoCopy.PerformClick()
            Drag(f, New Point(850, 600), New Point(855, 605), New Point(910, 660))
            Assert.True(Aug_17_2008.Clipboard.GetDataObject().GetDataPresent(DataFormats.Bitmap))
            Assert.True(f.mnuShapesDoCopy.Checked And Not f.mnuShapesNoCopy.Checked)
        Finally
            Finish(f)
        End Try
    End Sub

    <Fact>
    Public Sub StraightLinesAreDrawnWithTheirPointers()
        Dim f = Start()
        Try
            Dim Kinds = {f.mnuShapesLineOneColor, f.mnuShapesLineTwoColor, f.mnuShapesLineSoftEdges, f.mnuShapesLineSurround}
            For I As Integer = 0 To Kinds.Length - 1
                Kinds(I).PerformClick()
                Drag(f, New Point(100, 100 + I * 60), New Point(105, 100 + I * 60), New Point(300, 100 + I * 60), New Point(500, 100 + I * 60))
                Assert.True(Painted(f, New Rectangle(150, 80 + I * 60, 300, 40)) > 250, Kinds(I).Text)
            Next
            ' The pointer kinds only set the pen's end caps (Mono's GDI+ draws anchor caps flat).
            f.mnuShapesOneON.PerformClick()
            f.mnuShapesLineDiamond.PerformClick()
            Assert.True(PointersOne And MyDiamondPointer And Not PointersTwo And f.mnuShapesOneON.Checked And Not f.mnuShapesNoPointers.Checked)
            f.mnuShapesBothON.PerformClick()
            f.mnuShapesLineArrow.PerformClick()
            Assert.True(PointersTwo And MyArrowPointer And Not MyDiamondPointer And Not f.mnuShapesLineDiamond.Checked And Not f.mnuShapesOneON.Checked)
            Drag(f, New Point(100, 400), New Point(105, 400), New Point(500, 400))
            Assert.True(Painted(f, New Rectangle(150, 380, 300, 40)) > 250)
        Finally
            Finish(f)
        End Try
    End Sub

    Private Shared Sub Press(ByVal Window As Form, ByVal Name As String)
        DirectCast(Window.Controls.Find(Name, True)(0), Button).PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub CurvesArePlacedByClicksAndKeptOrCancelled()
        Dim f = Start()
        Try
            ' Bezier: four clicks place the ends and the two control points; Lock keeps the curve.
            f.mnuShapesBezierSingle.PerformClick()
            For Each Pt In {New Point(400, 300), New Point(500, 100), New Point(600, 500), New Point(700, 300)}
                Click(f, Pt)
            Next
            Press(frmCurve1, "LockCurve")
            Drag(f, New Point(500, 800))
            Assert.True(Painted(f, New Rectangle(420, 150, 260, 300)) > 50)
            ' Complex curves: a cancelled curve leaves nothing; a shown and finalized one stays.
            f.mnuShapesClosedCurve.PerformClick()
            For Each Keep In {False, True}
                Press(frmClosedCurves, "butStartNew")
                For Each Pt In {New Point(800, 300), New Point(900, 150), New Point(1000, 350), New Point(1100, 200), New Point(1200, 400)}
                    Click(f, Pt)
                Next
                Press(frmClosedCurves, "butEnough")
                Drag(f, New Point(700, 700))
                Press(frmClosedCurves, If(Keep, "butFinalize", "butCancel"))
                X("mousemove 710 710")
                X("mousemove 720 720")
                Assert.Equal(Keep, Painted(f, New Rectangle(800, 120, 420, 300)) > 50)
            Next
            ' SAVE Path writes the curve to the file picked. A new curve's Save and Open, both
            ' cancelled, leave that file and the new curve as they are; Accept Curve draws it.
            Dim Saved = IO.Path.Combine(IO.Directory.GetCurrentDirectory(), "curve.txt")
            PickFile("Save", Saved)
            frmClosedCurves.mnuFile32SavePath.PerformClick()
            X("mousemove 710 710")
            Dim Written = IO.File.ReadAllText(Saved)
            Press(frmClosedCurves, "butStartNew")
            For Each Pt In {New Point(100, 850), New Point(200, 780), New Point(300, 900), New Point(400, 800), New Point(500, 930)}
                Click(f, Pt)
            Next
            Press(frmClosedCurves, "butEnough")
            For Each Item In {frmClosedCurves.mnuFile32SavePath, frmClosedCurves.mnuFile32OpenPath}
                PickFile(If(Item Is frmClosedCurves.mnuFile32SavePath, "Save", "Open"), Nothing)
                Item.PerformClick()
                X("mousemove 700 700")
                X("mousemove 710 710")
            Next
            Assert.Equal(Written, IO.File.ReadAllText(Saved))
            Press(frmClosedCurves, "butFinalize")
            X("mousemove 720 720")
            Assert.True(Painted(f, New Rectangle(100, 760, 420, 200)) > 50)
            ' MOVE Path: a drag takes the curve to the pointer; Accept Curve draws it there.
            frmClosedCurves.mnuFile32MovePath.PerformClick()
            Drag(f, New Point(1000, 300), New Point(900, 400), New Point(800, 500), New Point(700, 600))
            Press(frmClosedCurves, "butFinalize")
            X("mousemove 710 710")
            Assert.True(Painted(f, New Rectangle(700, 600, 420, 270)) > 50)
            ' Quick curves: a drag lays out three points, a click away draws the curve.
            f.mnuShapesQcurve3.PerformClick()
            Drag(f, New Point(100, 700), New Point(105, 700), New Point(250, 650), New Point(400, 700))
            Drag(f, New Point(700, 900))
            Assert.True(Painted(f, New Rectangle(100, 600, 300, 150)) > 50)
        Finally
            Finish(f)
        End Try
    End Sub

    <Fact>
    Public Sub TypeShapesAreDrawnInEachColourType()
        Dim f = Start()
        Try
            Dim Types = {f.mnuShapesSetOutline, f.mnuShapesSetSolid, f.mnuShapesSetBlend, f.mnuShapesSetStripes, f.mnuShapesSetSurround, f.mnuShapesSetMulti}
            Dim Shapes = {f.mnuShapesSizedCircle, f.mnuShapesSizedSquare, f.mnuShapesTriangle, f.mnuShapesParallelogram}
            Dim Failed As New List(Of String)
            For S As Integer = 0 To Shapes.Length - 1
                For T As Integer = 0 To Types.Length - 1
                    Shapes(S).PerformClick()
                    Types(T).PerformClick()
                    Dim Left = 80 + T * 200, Top = 60 + S * 200, Middle As Point
                    If S < 2 Then
                        ' Circle and square are stamped at the pen width around the click.
                        Drag(f, New Point(Left, Top), New Point(Left + 2, Top + 2))
                        Middle = New Point(Left + 27, Top + 27)
                    Else
                        ' A drag lays the first side, a second press and drag sets the third corner.
                        Drag(f, New Point(Left, Top), New Point(Left + 5, Top + 5), New Point(Left + 120, Top + 10))
                        Drag(f, New Point(Left + 60, Top + 120), New Point(Left + 62, Top + 122))
                        Middle = New Point(Left + 60, Top + 45)
                    End If
                    If IsWhite(Pixel(f, Middle.X, Middle.Y)) <> (T = 0) Or Painted(f, New Rectangle(Left - 30, Top - 30, 190, 180)) < 20 Then Failed.Add(S & "," & T)
                Next
            Next
            Assert.Empty(Failed)
            ' Connecting lines join each click to the last; a restart begins a new series.
            f.mnuShapesJustLines.PerformClick()
            For Each Pt In {New Point(100, 820), New Point(300, 880), New Point(500, 820)}
                Drag(f, Pt, New Point(Pt.X + 2, Pt.Y))
            Next
            f.mnuShapesRestartJustLines.PerformClick()
            For Each Pt In {New Point(700, 820), New Point(900, 880)}
                Drag(f, Pt, New Point(Pt.X + 2, Pt.Y))
            Next
            Assert.False(IsWhite(Pixel(f, 200, 850)))
            Assert.False(IsWhite(Pixel(f, 800, 850)))
            Assert.True(IsWhite(Pixel(f, 600, 820)))
        Finally
            Finish(f)
        End Try
    End Sub
End Class
