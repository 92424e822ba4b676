' Draws a butterfly-shaped polar curve centred on the mouse position (xx, yy) in picDrawOn: a
' filled preview while the button is held, and a committed outline, fill and decorations when it
' is released. MU_Butterfly draws on the shared G object and records a bounding box in LeftX,
' TopY, RightX and BottomY. It also saves the pen settings, which the butterfly menu handler
' restores the next time the tool is chosen. When the copy option is on, MU_MyButterflyLoad cuts
' that box out of the picture into picHold, CopyHold and the clipboard and passes it to the move
' command. Two menu handlers switch the copy option on and off.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Imaging
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region



    ''' <summary>
    ''' Mouse-move preview that runs only while MyButterfly is set and the button is down. It builds
    ''' the curve from 100 segments and fills it on a Graphics from picDrawOn.CreateGraphics after
    ''' Refresh has repainted the control, so each move erases the previous preview and nothing is
    ''' drawn on G.
    ''' </summary>
    Private Sub MM_Butterfly(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Not (MyButterfly And MMdown) Then Exit Sub
        On Error Resume Next
        ' With AutoClick on, nothing is drawn while the pointer is still at the button-down point
        ' (Xdown, Ydown).
        If AutoClick = True And Xdown = xx And Ydown = yy Then Exit Sub
        If LineSmoothing Then
            G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Else
            G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
        End If
        ShowCursor()
        Cursor.Current = System.Windows.Forms.Cursors.UpArrow
        P.LineJoin = Drawing2D.LineJoin.Round : P.StartCap = Drawing2D.LineCap.Round : P.EndCap = Drawing2D.LineCap.Round
        Dim iii As Long
        Dim r As Double
        Dim TempBrush, B As SolidBrush
        Dim MoveP, LastPoint5 As PointF
        Dim BrushType As Drawing2D.FillMode
        Dim TempR As Double
        Dim BrushSizeNumerator As Integer = 2
        Dim path As New Drawing2D.GraphicsPath()
        TempR = 0
        ' The polar radius is r(t) = (e^cos t − 2.1·cos 4t − sin(t/15)^15)·PenWidth. At t = 0 this
        ' is (2.718 − 2.1)·PenWidth, so with PenWidth 25 the first point is about 15.5 px above
        ' (xx, yy), because y = −r·cos t.
        r = (Math.Exp(Math.Cos(TempR)) - 2.1 * Math.Cos(4 * TempR) - (Math.Sin(TempR / 15) ^ 15)) * PenWidth
        LastPoint5 = New PointF(r * Math.Sin(TempR), -r * Math.Cos(TempR))
        path.Reset()
        picDrawOn.Refresh()
        For iii = 1 To 100
            ' t runs from 2π/100 to 2π in 100 steps of BrushSizeNumerator·π/100, which brings the
            ' curve back near its start point.
            TempR = (iii * BrushSizeNumerator) * 3.14159265 / 100
            r = (Math.Exp(Math.Cos(TempR)) - 2.1 * Math.Cos(4 * TempR) - (Math.Sin(TempR / 15) ^ 15)) * PenWidth
            MoveP = LastPoint5
            LastPoint5 = New PointF(r * Math.Sin(TempR), -r * Math.Cos(TempR))
            ' The points are relative to the origin, and adding (xx, yy) centres the butterfly on
            ' the pointer.
            path.AddLine(MoveP.X + xx, MoveP.Y + yy, LastPoint5.X + xx, LastPoint5.Y + yy)
            NumberOfPoints = NumberOfPoints + 1
        Next
        ' Shows the bounding box left by the last MU_Butterfly, since this preview does not change
        ' it.
        Cos1Result.Text = LeftX
        Cos2Result.Text = TopY
        Sine1Result.Text = RightX
        Sine2Result.Text = BottomY
        ' Red is filled first and the pen colour at alpha ColorSoftValue goes over it, so a
        ' translucent pen colour appears red-tinted.
        B = New SolidBrush(Color.Red)
        Dim PG As Graphics = picDrawOn.CreateGraphics()
        PG.FillPath(B, path)
        B.Dispose() : BrushType = Drawing2D.FillMode.Winding
        newColor = Color.FromArgb(ColorSoftValue, PenColor)
        TempBrush = New SolidBrush(newColor)
        PG.FillPath(TempBrush, path)
        TempBrush.Dispose() : PG.Dispose()
    End Sub

    Private Sub mnuShapesButterfly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShapesButterfly.Click
        TurnOff()
        NumberOfPoints = 0
        MyButterfly = True
        PenColor = Color.Red : PrevColor = Color.Blue : PenWidth = 25 : ColorSoftValue = 255
        ' Overrides the values of the line above with the LDF values that MU_Butterfly saves on
        ' each release, so the tool reopens with the last-used colours, transparency and width.
        PenColor = LDFCC : PrevColor = LDFPC : ColorSoftValue = LDFT : PenWidth = LDFW : CurrentWidthIndex = LDFI
        WidthMsg = "  Width = " & LDFW : TransparencyMsg = "  Color = " & LDFT
        picDrawOn.Refresh()
        mnuShapesVarious.DefaultItem = True : mnuShapesButterfly.DefaultItem = True
        mnuShapesButterfly.DefaultItem = True
        LastMenu = 4 : LastFunction = 35
    End Sub
    ''' <summary>
    ''' Mouse-up commit: draws the outline on G segment by segment, fills the path according to the
    ''' selected fill mode, adds horns, whiskers and moustache, then replaces the bounding box and,
    ''' if enabled, copies it out.
    ''' </summary>
    Private Sub MU_Butterfly(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If Not MyButterfly Then Exit Sub
        On Error Resume Next
        If AutoClick = True And Xdown = xx And Ydown = yy Then Exit Sub 'Need this line in here.

        If LineSmoothing Then
            G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Else
            G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
        End If
        ShowCursor()
        Cursor.Current = System.Windows.Forms.Cursors.UpArrow
        ' Saves the current settings for mnuShapesButterfly_Click to restore.
        LDFI = CurrentWidthIndex : LDFW = PenWidth : LDFCC = PenColor : LDFPC = PrevColor : LDFT = ColorSoftValue
        P.LineJoin = Drawing2D.LineJoin.Round : P.StartCap = Drawing2D.LineCap.Round : P.EndCap = Drawing2D.LineCap.Round
        Dim r As Double
        Dim iii As Long
        Dim Gradiant As Drawing2D.PathGradientBrush
        Dim TempBrush, B As SolidBrush
        Dim MoveP As PointF, LastPoint5 As PointF
        Dim surroundColorss() As Color
        Dim BrushType As Drawing2D.FillMode
        Dim TempR As Double
        Dim BrushSizeNumerator As Integer = 2 : Dim path As Drawing2D.GraphicsPath
        path = New Drawing2D.GraphicsPath()
        Dim newBrusha1 As Drawing2D.PathGradientBrush
        'Butterflly
        TempR = 0
        r = (Math.Exp(Math.Cos(TempR)) - 2.1 * Math.Cos(4 * TempR) - (Math.Sin(TempR / 15) ^ 15)) * PenWidth
        LastPoint5 = New PointF(r * Math.Sin(TempR), -r * Math.Cos(TempR))
        path.Reset()
        ' The bounding box starts as the single click point and grows in the loop below.
        LeftX = xx : RightX = xx : TopY = yy : BottomY = yy
        For iii = 1 To 400

            ' Uses 400 steps over the same 2π/400-to-2π range as the preview, giving a smoother
            ' committed outline.
            TempR = (iii * BrushSizeNumerator) * 3.14159265 / (400)
            r = (Math.Exp(Math.Cos(TempR)) - 2.1 * Math.Cos(4 * TempR) - (Math.Sin(TempR / 15) ^ 15)) * PenWidth
            newColor = Color.FromArgb(ColorSoftValue, Color.BlanchedAlmond)
            If MyOutlinedStars Then newColor = Color.FromArgb(ColorSoftValue, PenColor)
            P.Color = newColor
            ' If several Frame flags are set, the last matching one wins. If none is set, P keeps
            ' its current width.
            If Frame5ON Then P.Width = 1
            If Frame10ON Then P.Width = 3
            If Frame15ON Then P.Width = 5
            If Frame20ON Then P.Width = 10
            ' Draws from the previous point to the new one before LastPoint5 advances on the lines
            ' below.
            G.DrawLine(P, LastPoint5.X + xx, LastPoint5.Y + yy, CSng(r * Math.Sin(TempR) + xx), CSng(-r * Math.Cos(TempR) + yy))
            MoveP = LastPoint5
            LastPoint5 = New PointF(r * Math.Sin(TempR), -r * Math.Cos(TempR))
            path.AddLine(MoveP.X + xx, MoveP.Y + yy, LastPoint5.X + xx, LastPoint5.Y + yy)
            NumberOfPoints = NumberOfPoints + 1
            ' Widens the running bounding box by 5 px past each point. The box starts at the
            ' click point.
            If ((MoveP.X + xx + 5) > RightX) Then RightX = (MoveP.X + xx + 5)
            If ((MoveP.X + xx - 5) < LeftX) Then LeftX = (MoveP.X + xx - 5)
            If ((MoveP.Y + yy + 5) > BottomY) Then BottomY = (MoveP.Y + yy + 5)
            If ((MoveP.Y + yy - 5) < TopY) Then TopY = (MoveP.Y + yy - 5)
        Next
        Cos1Result.Text = LeftX
        Cos2Result.Text = TopY
        Sine1Result.Text = RightX
        Sine2Result.Text = BottomY
        ' Outlined mode skips every fill.
        If MyOutlinedStars = False Then
            If MySolidStars Then
                B = New SolidBrush(Color.Red)
                G.FillPath(B, path)
                B.Dispose() : BrushType = Drawing2D.FillMode.Winding
                newColor = Color.FromArgb(ColorSoftValue, PenColor)
                TempBrush = New SolidBrush(newColor)
                G.FillPath(TempBrush, path)
                TempBrush.Dispose()

            ElseIf MyTwoColorStars Then
                ' The centre colour is PrevColor. CenterPoint is the last path point at t = 2π,
                ' which lies almost on the curve's start above the click point. The shared
                ' surroundColors array is filled at indexes 1 to 3 with the pen colour at fixed
                ' alpha 135.
                Gradiant = New Drawing2D.PathGradientBrush(path)
                newColor = Color.FromArgb(135, PenColor)
                surroundColors(1) = newColor
                surroundColors(2) = newColor
                surroundColors(3) = newColor
                Gradiant.CenterColor = PrevColor
                Gradiant.CenterPoint = path.GetLastPoint
                Gradiant.SurroundColors = surroundColors
                G.FillPath(Gradiant, path)
                Gradiant.Dispose() : path.Reset()
            ElseIf MyMultiStars Then
                Randomize()
                ' Int(251 * Rnd()) gives 0 to 250 for each channel. One random colour becomes the
                ' centre and a second fills the single-entry surround array.
                gg = CInt(Int(251 * Rnd()))
                bb = CInt(Int(251 * Rnd()))
                rr = CInt(Int(251 * Rnd()))
                newColor = Color.FromArgb(ColorSoftValue, rr, gg, bb)
                newBrusha1 = New Drawing2D.PathGradientBrush(path) : newBrusha1.CenterColor = newColor
                gg = CInt(Int(251 * Rnd()))
                bb = CInt(Int(251 * Rnd()))
                rr = CInt(Int(251 * Rnd()))
                newColor = Color.FromArgb(ColorSoftValue, rr, gg, bb)
                Dim surroundColorss1(0) As Color
                surroundColorss1(0) = newColor
                surroundColorss = surroundColorss1
                newBrusha1.SurroundColors = surroundColorss
                G.FillPath(newBrusha1, path) : path.Reset() : newBrusha1.Dispose()
            End If
        End If 'MyOutlinedStars
        ' The decorations below are drawn in black at alpha ColorSoftValue with a 1 px pen.
        NumberOfPoints = 0
        P.Color = Color.FromArgb(ColorSoftValue, Color.Black) : P.Width = 1

        'Horns
        Dim cc As Integer = Int(1.9 * PenWidth) : Dim x As Integer = Int(cc / 6)
        ' With cc = Int(1.9·PenWidth) and x = Int(cc/6), PenWidth 25 gives 47 and 7, so the horns
        ' run from the click point to (xx−7, yy−47) and (xx+7, yy−47), each tipped with a 2×1 dot.
        G.DrawLine(P, xx, yy, xx - x, yy - cc) : G.DrawLine(P, xx, yy, xx + x, yy - cc)
        ' The PrevColor start colour is replaced at once by translucent black for the horn tips
        ' and whiskers.
        TempBrush = New SolidBrush(PrevColor) : TempBrush.Color = Color.FromArgb(ColorSoftValue, Color.Black)
        G.FillEllipse(TempBrush, xx - x, yy - cc, 2, 1) : G.FillEllipse(TempBrush, xx + x, yy - cc, 2, 1)
        'Whiskers
        Dim cc5 As Integer = CInt((RightX - LeftX) / 7)
        Dim X0, X1 As Integer
        ' In this single-line If, both assignments after Then apply when PenWidth is 9 or more and
        ' both after Else apply otherwise. X0 is half of X1, so the ellipse is centred on xx.
        If PenWidth >= 9 Then X0 = 3 : X1 = 6 Else X0 = 1 : X1 = 2


        G.FillEllipse(TempBrush, (xx - X0), yy, X1, cc5)

        'Mustash
        TempBrush.Color = Color.FromArgb(ColorSoftValue, PenColor)
        ' Two ellipses, each a fifth of the box width and 4 px tall, sit to the right and to the
        ' left of xx.
        Dim d As Integer = CInt((RightX - LeftX) / 5)
        G.FillEllipse(TempBrush, xx, yy, d, 4)
        G.FillEllipse(TempBrush, xx - d, yy, d, 4)
        TempBrush.Dispose()
        ' Replaces the traced box with a fixed box derived from PenWidth. For xx = 100, yy = 100
        ' and PenWidth 25 this gives LeftX 20, RightX 180, BottomY 155 and TopY about 16, the area
        ' that MU_MyButterflyLoad copies.
        LeftX = xx - PenWidth * 3 - 5 : RightX = xx + PenWidth * 3 + 5 : BottomY = (yy + PenWidth * 2 + 5)
        TopY = (yy - PenWidth * 3 - PenWidth / 6 - 5)
        ' Runs only after the menu has set ShapesCopyYES.
        If ShapesCopyYES Then MU_MyButterflyLoad(sender, e)
        picDrawOn.Refresh()

    End Sub

    ''' <summary>
    ''' Copies the LeftX/TopY/RightX/BottomY rectangle out of picDrawOn for butterflies and three
    ''' other shapes. Every path ends at SetUpForSwirl, including when the repeat-click check or a
    ''' failed clone skips the copy.
    ''' </summary>
    Private Sub MU_MyButterflyLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not MyButterfly And Not MyValentines And Not MyBaloonHearts And Not MyStar5Sized Then Exit Sub
        On Error Resume Next
        If AutoClick = True And Xdown = xx And Ydown = yy Then GoTo NextTry
        PXdown = 0 : PYdown = 0 : Pwidth = 0 : Pheight = 0
        PXdown = LeftX : PYdown = TopY : Pwidth = RightX - LeftX : Pheight = BottomY - TopY
        Dim H, W As Integer
        'PARTIAL COPY
        W = Pwidth : H = Pheight

        Dim RectG As Graphics = picDrawOn.CreateGraphics()
        ' Outlines the copied area with P on a temporary screen Graphics, so the frame is not kept
        ' in the image.
        RectG.DrawRectangle(P, LeftX, TopY, Pwidth, Pheight)
        RectG.Dispose()
        ' A rectangle that reaches past the image makes Clone throw. On Error Resume Next then
        ' carries on, and the missing clone skips the copy.
        Dim CheckPic2 As New Bitmap(picDrawOn.Image)
        Dim cloneRect2 As New RectangleF(LeftX, TopY, W, H)
        Dim format2 As PixelFormat
        format2 = CheckPic2.PixelFormat
        Dim NewClone As Bitmap = Nothing
        NewClone = CheckPic2.Clone(cloneRect2, format2)
        CheckPic2.Dispose()
        If NewClone Is Nothing Then GoTo NextTry
        ' The same clone is shown in both picHold and CopyHold. CopyHold then gets its own copy
        ' with white made transparent, while picHold keeps the opaque clone.
        cloneBitmap = NewClone
        picHold.Width = W : picHold.Height = H
        picHold.Image = cloneBitmap
        CopyHold.Width = W : CopyHold.Height = H
        CopyHold.Image = cloneBitmap
        Dim CheckPic3 As New Bitmap(CopyHold.Image)
        CheckPic3.MakeTransparent(Color.FromArgb(ColorSoftValue, Color.White))
        CopyHold.Image = CheckPic3
        TempMaskON = True
        ' The masked copy goes to the clipboard, and P stays dashed for later drawing.
        Clipboard.SetDataObject(CopyHold.Image) : P.DashStyle = Drawing2D.DashStyle.Dash
        If Not ScreenToClipBoard Then
            ' Unless clipboard-only or crop-circle mode is on, the copy is passed to the move
            ' command, and FromMyLoad marks calls that come from the other shapes.
            If Not MyCropCircles Then
                If Not MyButterfly Then FromMyLoad = True
                mnuEditMove_Click(sender, e)
            End If
        End If
NextTry:
        SetUpForSwirl(sender, e)


    End Sub

    ''' <summary>
    ''' Keeps the copy flags and the two menu checks as an exclusive pair. MU_Butterfly reads
    ''' ShapesCopyYES.
    ''' </summary>
    Private Sub mnuShapesNoCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShapesNoCopy.Click
        ShapesCopyNO = True : ShapesCopyYES = False
        mnuShapesNoCopy.Checked = True : mnuShapesDoCopy.Checked = False
    End Sub

    ''' <summary>
    ''' Sets the opposite state of the same pair, which enables copying after each committed
    ''' butterfly.
    ''' </summary>
    Private Sub mnuShapesDoCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShapesDoCopy.Click
        ShapesCopyNO = False : ShapesCopyYES = True
        mnuShapesNoCopy.Checked = False : mnuShapesDoCopy.Checked = True
    End Sub
End Class
