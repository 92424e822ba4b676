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

    ''' <summary>Presses the left button at the first canvas point, moves through the rest and lets go.</summary>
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
        Return C.R > 250 And C.G > 250 And C.B > 250
    End Function

    ''' <summary>Clears the intro picture with a first click, as a user's first press does.</summary>
    Private Shared Function Start() As Form1
        NewWorkFolder()
        Dim f = StartBehindLicense()
        Click(f, New Point(5, 700))
        Return f
    End Function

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
            f.Dispose()
        End Try
    End Sub
End Class
