' Shows mouse-move previews for the form's pre-sized shapes, stars and text, drawing at the
' pointer position XX, YY with PenWidth as the shape size onto picDrawOn. The five-point star has
' the same ten-segment outline in SetStarsPath and in the star branch of MM_PreSizedShapes, with
' each vertex offset from XX, YY by a fixed fraction of PenWidth. The shape and print previews
' also copy the width, colours and transparency they used into form-level fields (LS*, LST*, LP*).
' Both MM_ routines that test MMdown act only while it is set, and skip the move when AutoClick is
' on and the pointer is still at the press point Xdown, Ydown.
Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Draws a five-point star outline whose leftmost point is at XX, YY, records the star's
	''' bounding box in the *Hearts fields, and leaves MyTracePath holding the same closed
	''' ten-segment outline. On Error Resume Next means any failure skips that statement and carries
	''' on with the next.
	''' </summary>
	Private Sub SetStarsPath()
		
		On Error Resume Next
		
		MyTracePath.FillMode = 1 'Winding
		MyTracePath.Reset()
		
		' Each edge is drawn as a separate line, so round caps fill in the corners where two
		' segments meet.
		P.StartCap = 2 'Round cap
		P.EndCap = 2
		P.LineJoin = 1 'Bevel join
		
		Dim py As Integer
		Dim px As Integer
		
        ' Vertex offsets as fractions of PenWidth, truncated by Int; for PenWidth 100 they are px
        ' 37, py 50, py1 30, px2 64, py3 68, px3 18, py4 82. Some names are used on both axes (px3
        ' is a y offset, py3 and py4 are x offsets), so read them only as fractions.
        px = Int(0.37 * PenWidth)
        py = Int(PenWidth / 2)
        
        Dim px1 As Integer
        Dim py1 As Integer
        
        py1 = Int(0.3 * PenWidth)
        
        Dim px2 As Integer
        Dim py2 As Integer
        
        px2 = Int(PenWidth * 0.64)
        
        Dim py3 As Integer
        Dim px3 As Integer
        Dim py4 As Integer
        
        py3 = Int(PenWidth * 0.68)
        
        px3 = Int(PenWidth * 0.18)
        py4 = Int(PenWidth * 0.82)
        
        Dim xshape1 As Single
        Dim yshape1 As Single
        
        xshape1 = PenWidth / 368
        yshape1 = PenWidth / 331
        
        ' The star rises py1 above the baseline YY and drops py below it. For PenWidth 100 the box
        ' runs from XX to XX+100 and from YY-30 to YY+50, so the integer P*Hearts values are left
        ' XX, top YY-30, width 100 and height 80.
        LeftXhearts = XX
        TopYhearts = YY - py1
        RightXhearts = XX + PenWidth
        BottomYhearts = YY + py
        
        PXdownHearts = Int(LeftXhearts)
        PYdownHearts = Int(TopYhearts)
        PwidthHearts = Int(RightXhearts - LeftXhearts)
        PheightHearts = Int(BottomYhearts - TopYhearts)
        
        ' Color.FromArgb(alpha, color) keeps PenColor's RGB and swaps in ColorSoftValue as the
        ' alpha. The first assignment is overwritten by this one.
        P.Color = PenColor
        P.Width = 5
        P.Color = System.Drawing.Color.FromArgb(ColorSoftValue, PenColor)
        
        ' With PenWidth 100 the outline visits (0,0), (37,0), (50,-30), (64,0), (100,0), (68,18),
        ' (82,50), (50,30), (18,50), (30,18) and returns to (0,0), all relative to XX, YY. The
        ' temporary Graphics is disposed once the ten lines are drawn.
        Dim gStar As System.Drawing.Graphics = picDrawOn.CreateGraphics
        gStar.DrawLine(P, XX, YY, XX + px, YY)
        gStar.DrawLine(P, XX + px, YY, XX + py, YY - py1)
        gStar.DrawLine(P, XX + py, YY - py1, XX + px2, YY)
        gStar.DrawLine(P, XX + px2, YY, XX + PenWidth, YY)
        gStar.DrawLine(P, XX + PenWidth, YY, XX + py3, YY + px3)
        gStar.DrawLine(P, XX + py3, YY + px3, XX + py4, YY + py)
        gStar.DrawLine(P, XX + py4, YY + py, XX + py, YY + py1)
        gStar.DrawLine(P, XX + py, YY + py1, XX + px3, YY + py)
        gStar.DrawLine(P, XX + px3, YY + py, XX + py1, YY + px3)
        gStar.DrawLine(P, XX + py1, YY + px3, XX, YY)
        gStar.Dispose()
        
        picDrawOn.Refresh()
        ' The path repeats the drawn vertices in the same order and ends back at XX, YY, so it is
        ' one closed star that other routines can fill or test against.
        MyTracePath.Reset()
        MyTracePath.AddLine(New System.Drawing.Point(XX, YY), New System.Drawing.Point(XX + px, YY))
        MyTracePath.AddLine(New System.Drawing.Point(XX + px, YY), New System.Drawing.Point(XX + py, YY - py1))
        MyTracePath.AddLine(New System.Drawing.Point(XX + py, YY - py1), New System.Drawing.Point(XX + px2, YY))
        MyTracePath.AddLine(New System.Drawing.Point(XX + px2, YY), New System.Drawing.Point(XX + PenWidth, YY))
        MyTracePath.AddLine(New System.Drawing.Point(XX + PenWidth, YY), New System.Drawing.Point(XX + py3, YY + px3))
        MyTracePath.AddLine(New System.Drawing.Point(XX + py3, YY + px3), New System.Drawing.Point(XX + py4, YY + py))
        MyTracePath.AddLine(New System.Drawing.Point(XX + py4, YY + py), New System.Drawing.Point(XX + py, YY + py1))
        MyTracePath.AddLine(New System.Drawing.Point(XX + py, YY + py1), New System.Drawing.Point(XX + px3, YY + py))
        MyTracePath.AddLine(New System.Drawing.Point(XX + px3, YY + py), New System.Drawing.Point(XX + py1, YY + px3))
        MyTracePath.AddLine(New System.Drawing.Point(XX + py1, YY + px3), New System.Drawing.Point(XX, YY))
        
    End Sub
    ''' <summary>
    ''' Draws the preview of the chosen pre-sized shape (circle, square, six-point star or
    ''' five-point star) at XX, YY with size PenWidth. Some branches also save the settings in use.
    ''' Branches are tested in order, and the first one whose shape and style flags match does the
    ''' drawing.
    ''' </summary>
    Private Sub MM_PreSizedShapes()
        ' The six-point star's apex and second base offsets, as J and E in MU_PreSizedShapes.
        Dim p2 As Integer = Int(PenWidth / 2)
        Dim py As Integer = Int(PenWidth / 3)
        ' Acts only while the mouse is held (MMdown) and a pre-sized shape or star copy tool is
        ' active.
        If (MyPreSized Or MyStarCopy) And MMdown Then
            On Error Resume Next
            ' With AutoClick on and the pointer still exactly at the press point, nothing is drawn
            ' for this move.
            If AutoClick And Xdown = XX And Ydown = YY Then
            Else
                ' Writes the softened alpha back into the shared PenColor and PrevColor, so later
                ' routines see the translucent colours. Repeating this with the same
                ' ColorSoftValue gives the same result.
                PenColor = System.Drawing.Color.FromArgb(ColorSoftValue, PenColor)
                PrevColor = System.Drawing.Color.FromArgb(ColorSoftValue, PrevColor)
                ' The smoothing mode is set on G, so it affects only drawing done through G, such
                ' as the six-point star fill below.
                If LineSmoothing Then
                    G.SmoothingMode = 4   'AntiAlias
                Else
                    G.SmoothingMode = 1   'HighSpeed
                End If
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Cross
                ' Remembers the width index, width, both colours and transparency of the
                ' five-point star in the LST* fields.
                If MyStar5Sized Then
                    LSTI = CurrentWidthIndex
                    LSTW = PenWidth
                    LSTCC = PenColor
                    LSTPC = PrevColor
                    LSTT = ColorSoftValue
                End If
                ' Each preview first calls Refresh to repaint the box, then draws the shape with
                ' its top-left corner at XX, YY in a PenWidth by PenWidth square.
                If MyCircleSized And MyOutlined Then
                    P.Color = PenColor
                    P.Width = 3
                    picDrawOn.Refresh()
                    picDrawOn.CreateGraphics.DrawEllipse(P, XX, YY, PenWidth, PenWidth)
                ElseIf MyCircleSized And (MySolid Or MyMulti Or MyTwoColor Or MySurround Or MySurround2 Or MyStripes) Then
                    Psolid.Color = PenColor
                    picDrawOn.Refresh()
                    picDrawOn.CreateGraphics.FillEllipse(Psolid, XX, YY, PenWidth, PenWidth)
                ElseIf MySquareSized And MyOutlined Then
                    P.Color = PenColor
                    P.Width = 3
                    LSCC = PenColor
                    LSPC = PrevColor
                    LST = ColorSoftValue
                    LSW = PenWidth
                    LSI = CurrentWidthIndex
                    picDrawOn.Refresh()
                    picDrawOn.CreateGraphics.DrawRectangle(P, XX, YY, PenWidth, PenWidth)
                ElseIf MySquareSized And (MySolid Or MyMulti Or MyTwoColor Or MySurround Or MySurround2 Or MyStripes) Then
                    Psolid.Color = PenColor
                    LSCC = PenColor
                    LSPC = PrevColor
                    LST = ColorSoftValue
                    LSW = PenWidth
                    LSI = CurrentWidthIndex
                    picDrawOn.Refresh()
                    picDrawOn.CreateGraphics.FillRectangle(Psolid, XX, YY, PenWidth, PenWidth)
                Else
                    ' The six-point star is two triangles of width PenWidth. One has its base on
                    ' YY with its apex p2 below, and the other has its base py lower with its apex
                    ' p2 above that base. For PenWidth 90 (p2 45, py 30) the bases lie at YY and
                    ' YY+30 and the apexes at YY+45 and YY-15.
                    If MyStar6Sized Then
                        If MyOutlined Then
                            picDrawOn.Refresh()
                            P.Color = PenColor
                            P.Width = 5
                            picDrawOn.CreateGraphics.DrawLine(P, XX, YY, XX + PenWidth, YY)
                            picDrawOn.CreateGraphics.DrawLine(P, XX, YY, XX + p2, YY + p2)
                            picDrawOn.CreateGraphics.DrawLine(P, XX + PenWidth, YY, XX + p2, YY + p2)
                            picDrawOn.CreateGraphics.DrawLine(P, XX, YY + py, XX + PenWidth, YY + py)
                            picDrawOn.CreateGraphics.DrawLine(P, XX, YY + py, XX + p2, YY + py - p2)
                            picDrawOn.CreateGraphics.DrawLine(P, XX + PenWidth, YY + py, XX + p2, YY + py - p2)
                            picDrawOn.CreateGraphics.DrawLine(P, XX, YY, XX + PenWidth, YY)
                            picDrawOn.CreateGraphics.DrawLine(P, XX, YY, XX + p2, YY + p2)
                            picDrawOn.CreateGraphics.DrawLine(P, XX + PenWidth, YY, XX + p2, YY + p2)
                            picDrawOn.CreateGraphics.DrawLine(P, XX, YY + py, XX + PenWidth, YY + py)
                            picDrawOn.CreateGraphics.DrawLine(P, XX, YY + py, XX + p2, YY + py - p2)
                            picDrawOn.CreateGraphics.DrawLine(P, XX + PenWidth, YY + py, XX + p2, YY + py - p2)
                            Exit Sub
                        End If
                        ' The filled six-point star goes through G rather than a temporary
                        ' picDrawOn graphics. MyTracePath is reset before each triangle so the two
                        ' triangles are filled separately, and it is reset again at the end.
                        If MySolid Or MyMulti Then
                            picDrawOn.Refresh()
                            MyTracePath.Reset()
                            MyTracePath.AddLine(New System.Drawing.Point(XX, YY), New System.Drawing.Point(XX + PenWidth, YY))
                            MyTracePath.AddLine(New System.Drawing.Point(XX + PenWidth, YY), New System.Drawing.Point(XX + p2, YY + p2))
                            MyTracePath.AddLine(New System.Drawing.Point(XX + p2, YY + p2), New System.Drawing.Point(XX, YY))
                            Dim myBrush As New System.Drawing.SolidBrush(PenColor)
                            G.FillPath(myBrush, MyTracePath)
                            MyTracePath.Reset()
                            MyTracePath.AddLine(New System.Drawing.Point(XX, YY + py), New System.Drawing.Point(XX + PenWidth, YY + py))
                            MyTracePath.AddLine(New System.Drawing.Point(XX + PenWidth, YY + py), New System.Drawing.Point(XX + p2, YY + py - p2))
                            MyTracePath.AddLine(New System.Drawing.Point(XX + p2, YY + py - p2), New System.Drawing.Point(XX, YY + py))
                            G.FillPath(myBrush, MyTracePath)
                            picDrawOn.Refresh()
                            myBrush.Dispose()
                            MyTracePath.Reset()
                            Exit Sub
                        End If
                    End If
                    ' Six-point stars that are neither outlined nor solid/multi fall through to
                    ' here. The five-point offsets match SetStarsPath, with p9 standing in for py.
                    If MyStar5Sized Then
                        Dim px As Integer
                        px = Int(0.37 * PenWidth)
                        Dim p9 As Integer
                        p9 = Int(PenWidth / 2)
                        Dim py1 As Integer
                        py1 = Int(0.3 * PenWidth)
                        Dim px2 As Integer
                        px2 = Int(PenWidth * 0.64)
                        Dim py3 As Integer
                        Dim px3 As Integer
                        Dim py4 As Integer
                        py3 = Int(PenWidth * 0.68)
                        px3 = Int(PenWidth * 0.18)
                        py4 = Int(PenWidth * 0.82)
                        If MyOutlinedStars Then
                            P.Color = PenColor
                            ' Outlined five-point stars take their line width from FrameHearts,
                            ' unlike SetStarsPath's fixed width of 5.
                            P.Width = FrameHearts
                            P.Color = System.Drawing.Color.FromArgb(ColorSoftValue, PenColor)
                            picDrawOn.Refresh()
                            Dim gStar As System.Drawing.Graphics = picDrawOn.CreateGraphics
                            gStar.DrawLine(P, XX, YY, XX + px, YY)
                            gStar.DrawLine(P, XX + px, YY, XX + p9, YY - py1)
                            gStar.DrawLine(P, XX + p9, YY - py1, XX + px2, YY)
                            gStar.DrawLine(P, XX + px2, YY, XX + PenWidth, YY)
                            gStar.DrawLine(P, XX + PenWidth, YY, XX + py3, YY + px3)
                            gStar.DrawLine(P, XX + py3, YY + px3, XX + py4, YY + p9)
                            gStar.DrawLine(P, XX + py4, YY + p9, XX + p9, YY + py1)
                            gStar.DrawLine(P, XX + p9, YY + py1, XX + px3, YY + p9)
                            gStar.DrawLine(P, XX + px3, YY + p9, XX + py1, YY + px3)
                            gStar.DrawLine(P, XX + py1, YY + px3, XX, YY)
                            gStar.Dispose()
                        ElseIf MySolidStars Or MyMultiStars Then
                            picDrawOn.Refresh()
                            MyTracePath.Reset()
                            MyTracePath.AddLine(New System.Drawing.Point(XX, YY), New System.Drawing.Point(XX + px, YY))
                            MyTracePath.AddLine(New System.Drawing.Point(XX + px, YY), New System.Drawing.Point(XX + p9, YY - py1))
                            MyTracePath.AddLine(New System.Drawing.Point(XX + p9, YY - py1), New System.Drawing.Point(XX + px2, YY))
                            MyTracePath.AddLine(New System.Drawing.Point(XX + px2, YY), New System.Drawing.Point(XX + PenWidth, YY))
                            MyTracePath.AddLine(New System.Drawing.Point(XX + PenWidth, YY), New System.Drawing.Point(XX + py3, YY + px3))
                            MyTracePath.AddLine(New System.Drawing.Point(XX + py3, YY + px3), New System.Drawing.Point(XX + py4, YY + p9))
                            MyTracePath.AddLine(New System.Drawing.Point(XX + py4, YY + p9), New System.Drawing.Point(XX + p9, YY + py1))
                            MyTracePath.AddLine(New System.Drawing.Point(XX + p9, YY + py1), New System.Drawing.Point(XX + px3, YY + p9))
                            MyTracePath.AddLine(New System.Drawing.Point(XX + px3, YY + p9), New System.Drawing.Point(XX + py1, YY + px3))
                            MyTracePath.AddLine(New System.Drawing.Point(XX + py1, YY + px3), New System.Drawing.Point(XX, YY))
                            Dim myBrush As New System.Drawing.SolidBrush(PenColor)
                            ' The star is filled through a temporary picDrawOn graphics.
                            ' MyTracePath is cleared afterwards, so it does not keep this outline.
                            picDrawOn.CreateGraphics.FillPath(myBrush, MyTracePath)
                            MyTracePath.Reset()
                            myBrush.Dispose()
                            MyTracePath.Reset()
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Previews text placement while the print tool is held, or hands off to MU_Print when
    ''' MyPrintDraw is set. PenWidth is held at 1 for the whole step, then the text settings used
    ''' are recorded in the LP* fields.
    ''' </summary>
    Private Sub MM_Print()
        Dim ps As Integer
        If MyPrint And MMdown Then
            On Error Resume Next
            If AutoClick And Xdown = XX And Ydown = YY Then
            Else
                ' The font size is stored in an Integer, so any fractional size is converted to a
                ' whole number before the text offsets are worked out.
                ps = picDrawOn.Font.Size
                TPW = PenWidth
                ' TPW keeps the real width so it can be put back below, after MU_Print or the
                ' preview has run with width 1.
                PenWidth = 1
                If MyPrintDraw Then
                    MU_Print()
                Else
                    On Error Resume Next
                    ShowCursor()
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.UpArrow
                    If MyTwoColorText Then
                        ' The text is placed half a font size left of and one font size above the
                        ' pointer. For a 12-point font it starts at XX-6, YY-12.
                        Dim myPoint As New System.Drawing.PointF(XX - 0.5 * ps, YY - ps)
                        Dim myBrush As System.Drawing.Drawing2D.LinearGradientBrush
                        Dim mySizeF As New System.Drawing.SizeF()
                        mySizeF = G.MeasureString(PrintString, picDrawOn.Font)
                        Dim myPoint2 As New System.Drawing.PointF()
                        myPoint2.X = myPoint.X + mySizeF.Width
                        myPoint2.Y = myPoint.Y + mySizeF.Height
                        ' The gradient runs from PenColor at myPoint to PrevColor at the far corner
                        ' of the measured text.
                        myBrush = New System.Drawing.Drawing2D.LinearGradientBrush(myPoint, myPoint2, PenColor, PrevColor)
                        ' Text is drawn, the box is refreshed, and the text is drawn again, so the
                        ' preview left on screen comes after the repaint.
                        picDrawOn.CreateGraphics.DrawString(PrintString, picDrawOn.Font, myBrush, XX - 0.5 * ps, YY - ps)
                        picDrawOn.Refresh()
                        picDrawOn.CreateGraphics.DrawString(PrintString, picDrawOn.Font, myBrush, XX - 0.5 * ps, YY - ps)
                        myBrush.Dispose()
                    Else
                        Dim myBrush As New System.Drawing.SolidBrush(PenColor)
                        myBrush.Color = PenColor
                        picDrawOn.CreateGraphics.DrawString(PrintString, picDrawOn.Font, myBrush, XX - 0.5 * ps, YY - ps)
                        picDrawOn.Refresh()
                        picDrawOn.CreateGraphics.DrawString(PrintString, picDrawOn.Font, myBrush, XX - 0.5 * ps, YY - ps)
                        ' The 3D shadow is drawn in PrevColor, shifted Int(0.1*ps) right and
                        ' Int(0.01*ps) up. For ps 12 that is 1 pixel right and 0 up, and the
                        ' upward shift stays 0 for any size below 100.
                        If My3DText Then
                            myBrush.Color = PrevColor
                            picDrawOn.CreateGraphics.DrawString(PrintString, picDrawOn.Font, myBrush, XX - 0.5 * ps + Int(0.1 * ps), YY - ps - Int(0.01 * ps))
                        End If
                        myBrush.Dispose()
                    End If
                End If
                PenWidth = TPW
                ' Records the width, font, colours and transparency of this print. With ColorFade
                ' on, the fade colours and fade transparency are stored instead.
                LPW = TPW
                LPI = CurrentWidthIndex
                LPF = picDrawOn.Font
                LPCC = PenColor
                LPPC = PrevColor
                LPT = ColorSoftValue
                If ColorFade Then
                    LPT = ColorFadeTrans
                    LPCC = ColorFadeColor
                    LPPC = ColorFadePrevious
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends a held mouse move to MU_Print when the print-draw tool is active. Unlike the
    ''' MyPrintDraw path in MM_Print, PenWidth is left unchanged.
    ''' </summary>
    Private Sub MM_PrintDraw()
        If MyPrintDraw And MMdown Then
            MU_Print()
        End If
    End Sub
End Class
