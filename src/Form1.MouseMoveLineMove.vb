' Handles mouse moves for two tools on picDrawOn: a live preview of a styled line and moving,
' stamping or rotating a held copy image. MM_Line draws the line between (xx, yy) and (Xdown,
' Ydown) straight onto the control surface, so each call's Refresh wipes the previous preview and
' nothing is drawn through G. MM_Move centres the CopyHold image on the cursor, then either stamps
' it through G, previews it on screen, or first turns it by an angle kept in a static local shared
' by its labelled blocks. Rotation re-renders m_SourceBm into m_DestBm from the stored source
' corners. Both methods read form-wide mode flags and pen settings, and MM_Move updates position
' fields that the next mouse event compares against.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub MM_Line()
        If MyLine Then
            ' From here a runtime error skips only the failing statement, so a failed call can
            ' leave a partial preview instead of stopping the handler.
            On Error Resume Next
            If LineSmoothing = True Then
                G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
            End If
            Cursor.Current = Cursors.Cross
            FirstTime = False
            P.Color = PenColor
            P.Width = PenWidth
            ' Copies the current width index, width, colors and softness into the LL fields; with
            ' ColorFade on, the fade transparency and colors replace three of them.
            LLI = CurrentWidthIndex
            LLW = PenWidth
            LLCC = PenColor
            LLPC = PrevColor
            LLT = ColorSoftValue

            If ColorFade = True Then
                LLT = ColorFadeTrans
                LLCC = ColorFadeColor
                LLPC = ColorFadePrevious
            End If
            If LineSmoothing = True Then
                G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
            End If
            ' Flat caps stop exactly at the endpoints; round caps and joins extend each end by
            ' half the pen width.
            If DrawSquareEnds = True Then
                P.StartCap = Drawing2D.LineCap.Flat
                P.EndCap = Drawing2D.LineCap.Flat
            Else
                P.LineJoin = Drawing2D.LineJoin.Round
                P.StartCap = Drawing2D.LineCap.Round
                P.EndCap = Drawing2D.LineCap.Round
            End If
            SetEnds()
            If LineSmoothing = True Then
                G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
            End If
            ' Refresh repaints picDrawOn synchronously and erases the preview drawn on the
            ' previous move; pg draws on the screen only, so the preview never goes through G.
            picDrawOn.Refresh()
            Dim pg As Graphics = picDrawOn.CreateGraphics
            If OneColorLine = True Then
                P.Color = PenColor
                P.Width = PenWidth
                pg.DrawLine(P, xx, yy, Xdown, Ydown)
            End If
            ' Two-color style draws a full-width stroke in PrevColor, then a stroke one third as
            ' wide in PenColor on top, e.g. PenWidth 9 gives a 3-pixel PenColor core.
            If TwoColorLine = True Then
                P.Color = PrevColor
                P.Width = PenWidth
                pg.DrawLine(P, xx, yy, Xdown, Ydown)
                P.Color = PenColor
                P.Width = P.Width / 3
                pg.DrawLine(P, xx, yy, Xdown, Ydown)
            End If
            If SoftLine = True Then
                P.Width = PenWidth
                ' Outer stroke alpha is four fifths of ColorSoftValue, e.g. 200 gives 160;
                ' Color.FromArgb accepts alpha only from 0 to 255, so ColorSoftValue must stay at
                ' or below 319.
                P.Color = Color.FromArgb(CInt(4 * (ColorSoftValue / 5)), PenColor)
                pg.DrawLine(P, xx, yy, Xdown, Ydown)
                P.Color = PenColor
                P.Width = P.Width / 3
                pg.DrawLine(P, xx, yy, Xdown, Ydown)
            End If
            If SurroundLine = True Then
                ' With the arrow shape checked the caps are set again; the stroke then uses
                ' whatever color the style blocks above left in P.
                If mnuShapesLineArrow.Checked = True Then
                    If DrawSquareEnds = True Then
                        P.StartCap = Drawing2D.LineCap.Flat
                        P.EndCap = Drawing2D.LineCap.Flat
                    Else
                        P.LineJoin = Drawing2D.LineJoin.Round
                        P.StartCap = Drawing2D.LineCap.Round
                        P.EndCap = Drawing2D.LineCap.Round
                    End If
                End If
                P.Width = PenWidth
                pg.DrawLine(P, xx, yy, Xdown, Ydown)
                ' Length is truncated to whole pixels and shown on Button2, e.g. from (0,0) to
                ' (30,40) it is 50.
                Dim dist = Int(Math.Sqrt(((xx - Xdown) ^ 2) + (yy - Ydown) ^ 2))
                Button2.Text = dist
                Dim diffx As Integer = Math.Abs(Xdown - xx)
                Dim diffy As Integer = Math.Abs(Ydown - yy)

                Dim myX As Integer = CInt(diffx / 2)
                Dim myY As Integer = CInt(diffy / 2)
                Dim MyTrace2 As Drawing2D.PathGradientBrush
                Dim LineAngle As Double
                LineAngle = 0
                ' Atan2 of the absolute differences lies between 0 and π/2; the first and third
                ' branches negate it when both coordinates grow or both shrink from (xx,yy) to
                ' (Xdown,Ydown), so the sign follows the slope. For (0,0) to (30,40), atan2(40,30)
                ' ≈ 0.927, negated to −0.927.
                LineAngle = System.Math.Atan2(diffy, diffx)
                ' Each branch rotates a dist × PenWidth rectangle centred on the origin with
                ' RotateAboutOrigin, then moves it to the line's midpoint. The branches differ
                ' only in the angle's sign and in whether the half-differences are added to or
                ' subtracted from (Xdown, Ydown). A zero-length line takes this branch with angle
                ' 0.
                If xx <= Xdown And yy <= Ydown Then
                    LineAngle = -LineAngle
                    Dim Pin0 As Point = RotateAboutOrigin(New Point((-dist) / 2, PenWidth / 2), LineAngle)
                    Dim Pin1 As Point = RotateAboutOrigin(New Point((-dist) / 2, -(PenWidth) / 2), LineAngle)
                    Dim Pin2 As Point = RotateAboutOrigin(New Point(dist / 2, -(PenWidth) / 2), LineAngle)
                    Dim Pin3 As Point = RotateAboutOrigin(New Point(dist / 2, PenWidth / 2), LineAngle)
                    ' Offset is the midpoint: for (0,0) to (30,40) it is (30−15, 40−20) = (15,20).
                    ' Point holds integers, so half sizes and offsets are rounded to whole pixels.
                    Pin1.Offset(Xdown - diffx / 2, Ydown - diffy / 2)
                    Pin2.Offset(Xdown - diffx / 2, Ydown - diffy / 2)
                    Pin0.Offset(Xdown - diffx / 2, Ydown - diffy / 2)
                    Pin3.Offset(Xdown - diffx / 2, Ydown - diffy / 2)
                    ' MyTracePath is a field reused on every call, so it is cleared before the
                    ' four edges are added in the order 3-2-1-0-3.
                    MyTracePath.Reset()
                    MyTracePath.AddLine(Pin3, Pin2)
                    MyTracePath.AddLine(Pin2, Pin1)
                    MyTracePath.AddLine(Pin1, Pin0)
                    MyTracePath.AddLine(Pin0, Pin3)
                ElseIf xx >= Xdown And yy <= Ydown Then
                    Dim Pin0 As Point = RotateAboutOrigin(New Point((-dist) / 2, PenWidth / 2), LineAngle)
                    Dim Pin1 As Point = RotateAboutOrigin(New Point((-dist) / 2, -(PenWidth) / 2), LineAngle)
                    Dim Pin2 As Point = RotateAboutOrigin(New Point(dist / 2, -(PenWidth) / 2), LineAngle)
                    Dim Pin3 As Point = RotateAboutOrigin(New Point(dist / 2, PenWidth / 2), LineAngle)

                    Pin1.Offset(Xdown + diffx / 2, Ydown - diffy / 2)
                    Pin2.Offset(Xdown + diffx / 2, Ydown - diffy / 2)
                    Pin0.Offset(Xdown + diffx / 2, Ydown - diffy / 2)
                    Pin3.Offset(Xdown + diffx / 2, Ydown - diffy / 2)
                    MyTracePath.Reset()
                    MyTracePath.AddLine(Pin3, Pin2)
                    MyTracePath.AddLine(Pin2, Pin1)
                    MyTracePath.AddLine(Pin1, Pin0)
                    MyTracePath.AddLine(Pin0, Pin3)
                ElseIf xx >= Xdown And yy >= Ydown Then
                    LineAngle = -LineAngle
                    Dim Pin0 As Point = RotateAboutOrigin(New Point((-dist) / 2, PenWidth / 2), LineAngle)
                    Dim Pin1 As Point = RotateAboutOrigin(New Point((-dist) / 2, -(PenWidth) / 2), LineAngle)
                    Dim Pin2 As Point = RotateAboutOrigin(New Point(dist / 2, -(PenWidth) / 2), LineAngle)
                    Dim Pin3 As Point = RotateAboutOrigin(New Point(dist / 2, PenWidth / 2), LineAngle)
                    Pin1.Offset(Xdown + diffx / 2, Ydown + diffy / 2)
                    Pin2.Offset(Xdown + diffx / 2, Ydown + diffy / 2)
                    Pin0.Offset(Xdown + diffx / 2, Ydown + diffy / 2)
                    Pin3.Offset(Xdown + diffx / 2, Ydown + diffy / 2)
                    MyTracePath.Reset()
                    MyTracePath.AddLine(Pin3, Pin2)
                    MyTracePath.AddLine(Pin2, Pin1)
                    MyTracePath.AddLine(Pin1, Pin0)
                    MyTracePath.AddLine(Pin0, Pin3)
                ElseIf xx <= Xdown And yy >= Ydown Then
                    Dim Pin0 As Point = RotateAboutOrigin(New Point((-dist) / 2, PenWidth / 2), LineAngle)
                    Dim Pin1 As Point = RotateAboutOrigin(New Point((-dist) / 2, -(PenWidth) / 2), LineAngle)
                    Dim Pin2 As Point = RotateAboutOrigin(New Point(dist / 2, -(PenWidth) / 2), LineAngle)
                    Dim Pin3 As Point = RotateAboutOrigin(New Point(dist / 2, PenWidth / 2), LineAngle)
                    Pin1.Offset(Xdown - diffx / 2, Ydown + diffy / 2)
                    Pin2.Offset(Xdown - diffx / 2, Ydown + diffy / 2)
                    Pin0.Offset(Xdown - diffx / 2, Ydown + diffy / 2)
                    Pin3.Offset(Xdown - diffx / 2, Ydown + diffy / 2)
                    MyTracePath.Reset()
                    MyTracePath.AddLine(Pin3, Pin2)
                    MyTracePath.AddLine(Pin2, Pin1)
                    MyTracePath.AddLine(Pin1, Pin0)
                    MyTracePath.AddLine(Pin0, Pin3)
                End If
                ' Gradient runs from PrevColor at the rectangle's centre to PenColor at the
                ' surround; only entries 1 to 3 of surroundColors are set here.
                MyTrace2 = New Drawing2D.PathGradientBrush(MyTracePath)
                surroundColors(1) = PenColor
                surroundColors(2) = PenColor
                surroundColors(3) = PenColor
                MyTrace2.CenterColor = PrevColor
                MyTrace2.SurroundColors = surroundColors
                MyTracePath.CloseAllFigures()

                ' Fills on the screen graphics like the strokes above, so the next Refresh erases
                ' it.
                pg.FillPath(MyTrace2, MyTracePath)

                ' Disposing the brush and resetting the shared path lets the next call start from
                ' an empty figure.
                MyTrace2.Dispose()
                MyTracePath.Reset()
                NumOfPoints = 0
            End If
            pg.Dispose()
            Pxx = 0 : Pyy = 0 : PXdown = 0 : PYdown = 0
            G.SmoothingMode = Drawing2D.SmoothingMode.None

        End If

        ' Runs whether or not MyLine was set, so G leaves this method with smoothing off.
        G.SmoothingMode = Drawing2D.SmoothingMode.None


    End Sub

    ''' <summary>
    ''' Does nothing unless MyMoveNow is set; MyMoveDrawNow and MoveContinuous then pick one of
    ''' three blocks: rotate or stamp continuously, stamp at intervals, or preview only.
    ''' </summary>
    Public Sub MM_Move()
        If MyMoveNow Then
            On Error Resume Next
            ' With AutoClick on, a move that lands on (Xdown, Ydown) is ignored.
            If AutoClick = True And Xdown = xx And Ydown = yy Then Exit Sub
            Cursor.Current = Cursors.Cross
            ShowCursor()
            ' When mnuEditMove is checked, the per-style snapshots below are skipped and only the
            ' placement runs.
            If mnuEditMove.Checked = True Then GoTo From
            ' For each active style, the current colors and softness, and for some styles the
            ' width and width index, are copied into that style's own LD fields.
            If ShadowDraw = True Then
                LDSHCC = PenColor
                LDSHPC = PrevColor
                LDSHT = ColorSoftValue
            End If
            If SmoothCircle = True Then
                LDSCC = PenColor
                LDSPC = PrevColor
                LDST = ColorSoftValue
            End If
            If SmoothCircleII = True Then
                LDS2CC = PenColor
                LDS2PC = PrevColor
                LDS2T = ColorSoftValue
            End If
            If SmoothCircleIII = True Then
                LDS3CC = PenColor
                LDS3PC = PrevColor
                LDS3T = ColorSoftValue
            End If
            If OutlinedCircle = True Then
                LDCW = PenWidth
                LDCI = CurrentWidthIndex
                LDCCC = PenColor
                LDCPC = PrevColor
                LDCT = ColorSoftValue
            End If
            If CartoonClouds = True Then
                LDC2W = PenWidth
                LDC2I = CurrentWidthIndex
                LDC2CC = PenColor
                LDC2PC = PrevColor
                LDC2T = ColorSoftValue
            End If
            If SwirlCircle = True Then
                LDRW = PenWidth
                LDRI = CurrentWidthIndex
                LDRCC = PenColor
                LDRPC = PrevColor
                LDRT = ColorSoftValue
            End If
            If Draw3D = True Then
                LD3W = PenWidth
                LD3I = CurrentWidthIndex
                LD3CC = PenColor
                LD3PC = PrevColor
                LD3T = ColorSoftValue
            End If

From:       xmid = xx - (CopyHold.Width / 2)
            ' xmid and ymid are the top-left corner that centres CopyHold on the cursor, e.g. a
            ' 40×20 image at (100,100) is drawn from (80,90).
            ymid = yy - (CopyHold.Height / 2)
            ' The GoTo chain takes the first style flag that matches, in this order: cartoon
            ' clouds, swirl, smooth or shadow, outlined, 3D. Any copy that is not swirly is
            ' stamped without rotation.
            If MyMoveDrawNow = True And MoveContinuous = True Then

                If CartoonClouds = True Then GoTo Cartoon
                If SwirlCircle = True Then GoTo MMM
                If SmoothCircle = True Or SmoothCircleII = True Or SmoothCircleIII = True Or ShadowDraw = True Then GoTo DrawCopy
                If OutlinedCircle = True Then GoTo Outlined
                If Draw3D = True Then GoTo DrawCopy
                If My3DSwirly = False Then GoTo DrawCopy
                ' Static keeps RotateAmount between calls, and every labelled block below shares
                ' it, so each event adjusts the angle left by the last one; the swirly 3D style
                ' takes off 3 degrees (π/60 radians) per event.
                Static RotateAmount As Single = 0
                RotateAmount -= (Math.PI / 180) * 3
                GoTo ENDD

DrawCopy:
                ' Stamps the unrotated copy through G, making it part of the drawing, and returns
                ' before any rotation.
                G.DrawImage(CopyHold.Image, xmid, ymid)
                picDrawOn.Refresh()
                Exit Sub

Cartoon:
                ' k counts events and wraps to 1 after 990.
                k = k + 1
                If k Mod 1 = 0 Then
                    If k > 990 Then k = 1
                    ' thisAngle is the bearing of (xx,yy) from (CenterX,CenterY) in degrees,
                    ' clockwise from straight up; the quadrant fixes map Atan's −90 to 90 onto 0
                    ' to 360. With the centre at (100,100): (110,90) gives 45, (110,110) gives
                    ' −45+180 = 135, (90,110) gives 225, (90,90) gives 315.
                    thisAngle = Int(Math.Atan((xx - CenterX) / (CenterY - yy)) * (180 / Math.PI))
                    If xx > CenterX And yy > CenterY Then 'bottom right
                        thisAngle = Int(90 + thisAngle + 90)
                    ElseIf xx < CenterX And yy > CenterY Then 'bottom left
                        thisAngle = Int(thisAngle + 180)
                    ElseIf xx < CenterX And yy < CenterY Then 'top left
                        thisAngle = Int(90 + thisAngle + 270)
                    End If
                    Button3.Text = thisAngle
                    RotateAmount = 0.0
                    If thisAngle > PreviousDegrees Then
                        amtToRotate = thisAngle - PreviousDegrees
                    End If

                    If thisAngle < PreviousDegrees Then
                        amtToRotate = thisAngle - PreviousDegrees
                    End If
                    If thisAngle = PreviousDegrees Then amtToRotate = 0.0
                    If amtToRotate > 360 Then amtToRotate = 0.0
                    RotateAmount += (Math.PI / 180) * amtToRotate

                    PreviousDegrees = thisAngle
                    ' The angle applied is the bearing negated and converted to radians, e.g. 135
                    ' degrees gives about −2.356. CenterX and CenterY are set to the cursor after
                    ' each rendered move, so the bearing follows the direction of travel.
                    RotateAmount = -((Math.PI / 180) * thisAngle)
                Else
                    Exit Sub
                End If

                GoTo ENDD

Outlined:
                ' Outlined style: the first event in a new quadrant around (xpos, ypos) sets a
                ' fixed CropAngle and flags that quadrant. Later events in the same quadrant reach
                ' aaaa, since VB labels ignore case. A point on either axis goes straight to
                ' Rotate with the angle unchanged.
                If xx < xpos And yy < ypos Then
                    If inLtop = True Then
                        GoTo AAAA
                    Else
                        inLtop = True
                        inLbot = False
                        inRtop = False
                        inRbot = False
                        RotateAmount = CropAngle(75)
                    End If
                ElseIf xx < xpos And yy > ypos Then
                    If inLbot = True Then
                        GoTo AAAA
                    Else
                        inLtop = False
                        inLbot = True
                        inRtop = False
                        inRbot = False
                        RotateAmount = CropAngle(105)
                    End If
                ElseIf xx > xpos And yy < ypos Then
                    If inRtop = True Then
                        GoTo AAAA
                    Else
                        inLtop = False
                        inLbot = False
                        inRtop = True
                        inRbot = False
                        RotateAmount = CropAngle(45)
                    End If
                ElseIf xx > xpos And yy > ypos Then
                    If inRbot = True Then
                        GoTo AAAA
                    Else
                        inLtop = False
                        inLbot = False
                        inRtop = False
                        inRbot = True
                        RotateAmount = CropAngle(15)
                    End If
                Else
                    GoTo Rotate
                End If
aaaa:

                If SwirlCircle = True Then GoTo MMM
                ' Only every second event reaches the angle step; the others go to Rotate and
                ' re-render at the current angle.
                SkipCount = SkipCount + 1
                If SkipCount >= 2 Then SkipCount = 0 Else GoTo Rotate
                ' A move whose horizontal and vertical distances from the held position are equal,
                ' including no move at all, skips the 3-degree step.
                If (Math.Abs(XposHold - xx) = Math.Abs(YposHold - yy)) Or (Math.Abs(XposHold - xx) = Math.Abs(YposHold - yy) Or (Math.Abs(XposHold - xx) = PrevXdiff And Math.Abs(YposHold - yy) = PrevYdiff)) Then GoTo none
MMM:
                ' Moving left of the held x turns the angle by −3 degrees and moving right by +3
                ' degrees; the swirl style also turns −3 degrees when x is unchanged, so it keeps
                ' spinning on vertical moves.
                If xx < XposHold Then RotateAmount -= (Math.PI / 180) * 3
                If xx > XposHold Then RotateAmount += (Math.PI / 180) * 3
                If SwirlCircle = True And xx = XposHold Then RotateAmount -= (Math.PI / 180) * 3
' This position becomes the reference for the next event's comparisons.
none:           XposHold = xx
                YposHold = yy
                PrevXdiff = Math.Abs(XposHold - xx)
                PrevYdiff = Math.Abs(YposHold - yy)
Rotate:
                ' Shows the angle in radians on Button3.
                Button3.Text = RotateAmount
                Button3.Refresh()
ENDD:
                ' Only three corners are used: DrawImage with three points maps the bitmap's
                ' upper-left, upper-right and lower-left corners and infers the fourth. ReDim
                ' Preserve copies into a new array, so m_SourceCorners is never rotated and each
                ' event turns the original pose by the full RotateAmount.
                Dim srcCorners() As PointF = m_SourceCorners
                ReDim Preserve srcCorners(2)
                ' Each corner becomes x' = x·cos + y·sin, y' = −x·sin + y·cos; with RotateAmount
                ' π/2 a corner at (10,0) moves to (0,−10).
                Dim s As Single = Math.Sin(RotateAmount)
                Dim c As Single = Math.Cos(RotateAmount)
                For i As Long = 0 To 2
                    Dim X As Single = srcCorners(i).X
                    Dim Y As Single = srcCorners(i).Y
                    srcCorners(i).X = X * c + Y * s
                    srcCorners(i).Y = -X * s + Y * c
                Next i
                ' Offset to the destination center.
                For i As Long = 0 To 2
                    srcCorners(i).X += m_DestCx
                    srcCorners(i).Y += m_DestCy
                Next i

                ' The destination is cleared to m_DestBackColor each time, so no earlier rotation
                ' shows through.
                Dim gr As Graphics = Graphics.FromImage(m_DestBm)

                ' Clear the destination Bitmap.
                gr.Clear(m_DestBackColor)
                gr.DrawImage(m_SourceBm, srcCorners)
                gr.Dispose()


                ' CopyHold now shows m_DestBm itself, so later stamps use the rotated image.
                CopyHold.Image = m_DestBm

                ' On the first crop-circle event the copy is only rotated, not drawn, and CenterX
                ' and CenterY keep their values.
                If FirstCropCircle = True Then FirstCropCircle = False : Exit Sub
                ' Without MoveWhileRotating the rotated copy is stamped through G; with it, the
                ' copy is drawn on screen after Refresh as a preview that the next repaint erases.
                If MoveWhileRotating = False Then G.DrawImage(CopyHold.Image, xmid, ymid)
                picDrawOn.Refresh()

                If MoveWhileRotating = True Then DrawCopyOnScreen(xmid, ymid)
                CopyHold.Refresh()
                myMatrix.Reset()
                ' The cursor becomes the centre for the next bearing in the cartoon block.
                CenterX = xx
                CenterY = yy

            ElseIf MyMoveDrawNow = True Then
                ' j counts move events, not pixels. The copy is stamped once j passes PenWidth, or
                ' with MoveByCopySize once it passes the smaller of the copy's width and height,
                ' e.g. a 40×25 copy is stamped every 26th event.
                j = j + 1
                If MoveContinuous = False Then
                    If MoveByCopySize = False Then
                        If j <= PenWidth Then Exit Sub
                    Else
                        If j <= CopyHold.Width And j <= CopyHold.Height Then Exit Sub
                    End If
                End If
                j = 0

                G.DrawImage(CopyHold.Image, xmid, ymid)
                picDrawOn.Refresh()

            Else

                ' Preview only, nothing goes through G; FromMyLoad suppresses it.
                If FromMyLoad = True Then Exit Sub
                DrawCopyOnScreen(xmid, ymid)
                picDrawOn.Refresh()
                ' Refresh repaints synchronously and erases anything drawn with CreateGraphics, so
                ' this second draw is the copy that stays visible until the next repaint.
                DrawCopyOnScreen(xmid, ymid)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Draws the copy on the control's screen surface through a temporary Graphics that Using
    ''' disposes; it is not part of the drawing and disappears on the next repaint of picDrawOn.
    ''' </summary>
    Private Sub DrawCopyOnScreen(ByVal x As Single, ByVal y As Single)
        Using sg As Graphics = picDrawOn.CreateGraphics
            sg.DrawImage(CopyHold.Image, x, y)
        End Using
    End Sub


End Class
