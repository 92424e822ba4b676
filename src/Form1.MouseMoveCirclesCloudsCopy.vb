' Draws what appears on picDrawOn while the pointer is dragged, using the mouse-down point (Xdown,
' Ydown) and the current point (xx, yy). It draws circle and ellipse previews in outline, solid,
' two-color, striped and centre-to-edge styles, translucent cloud strokes, and a dashed copy
' rectangle. Mode flags pick the branch. All of them share the pen P, the colors PenColor and
' PrevColor, the counters PathColor and I, and the path MyTracePath. The circle and copy routines
' store the drag origin and size in PXdown, PYdown, Pwidth and Pheight, and every routine runs
' under On Error Resume Next.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports VB = Microsoft.VisualBasic

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one preview of the circle or ellipse being dragged. Shapes are drawn straight onto the
    ''' control through CreateGraphics, so they only last until the control is next refreshed.
    ''' </summary>
    Private Sub MM_Circles()

        ' Any failing statement is skipped and execution goes on with the next one. For example,
        ' building a gradient brush over a zero-width rectangle before the mouse has moved fails,
        ' and the fill and Dispose calls that use it then fail and are skipped too.
        On Error Resume Next

        If MyEllipse Or MyCircle Then
            FirstTime = False
            If LineSmoothing = True Then
                G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
            End If

            Cursor.Current = Cursors.Cross
            ShowCursor()

            ' Pwidth and Pheight here still hold the values from the previous call, because they
            ' are recomputed further down, so the current drag distances are used instead.
            If xx - Xdown < 0 Then
                ' Example: Xdown = 100 and xx = 60 gives Xstart = 100 - 40 = 60, so the box always
                ' starts at its left edge whichever way the drag goes.
                Xstart = Xdown - Math.Abs(xx - Xdown)
            Else
                Xstart = Xdown
            End If
            If yy - Ydown < 0 Then
                Ystart = Ydown - Math.Abs(yy - Ydown)
            Else
                Ystart = Ydown
            End If

            PathColor = PathColor + 1
            If PathColor = 1 Then
                P.Color = Color.DeepSkyBlue
            End If
            If PathColor = 2 Then
                P.Color = Color.DeepPink
            End If
            If PathColor = 3 Then
                P.Color = Color.DarkRed
            End If
            If PathColor = 4 Then
                P.Color = Color.DarkTurquoise
            End If
            If PathColor = 5 Then
                P.Color = Color.DarkOrange
            End If
            If PathColor > 4 Then
                PathColor = 0
            End If
            P.Width = 3

            ' Outline previews are erased on every move so only the latest ring shows. Filled
            ' previews are left to pile up and cleared only now and then.
            If MyOutline = True Then
                picDrawOn.Refresh()
            Else
                L = L + 1
                ' L counts up to 11, so the filled previews of ten moves stay on screen together
                ' before a refresh wipes them.
                If L > 10 Then
                    L = 0
                    picDrawOn.Refresh()
                End If
            End If


            ' Saves the current width index, width, both colors and softness into the LSS fields.
            LSSI = CurrentWidthIndex
            LSSW = PenWidth
            LSSCC = PenColor
            LSSPC = PrevColor
            LSST = ColorSoftValue
            TpenWidth = PenWidth
            PenWidth = TpenWidth

            PXdown = Xdown
            PYdown = Ydown
            ' The sizes are recomputed here from this move, and they are what the branches below
            ' draw with.
            Pwidth = Math.Abs(xx - Xdown)
            Pheight = Math.Abs(yy - Ydown)
            P.Color = PenColor
            P.Width = PenWidth
            Psolid.Color = PenColor

            ' A circle uses Pwidth for both width and height, so only the horizontal drag sets its
            ' diameter. The vertical drag only moves Ystart.
            If MyCircle And (MySolidCircle Or MySolids) Then
                Using gfx As Graphics = picDrawOn.CreateGraphics
                    gfx.FillEllipse(Psolid, Xstart, Ystart, Pwidth, Pwidth)
                End Using
            ElseIf MyCircle And MyOutline And MyEllipse = False Then
                picDrawOn.CreateGraphics.DrawEllipse(P, Xstart, Ystart, Pwidth, Pwidth)
            Else
                If MyCircle And MyTwoColor And MyEllipse = False Then

                    Dim HoldColor1 As Color
                    Dim HoldColor2 As Color
                    HoldColor1 = PenColor
                    HoldColor2 = PrevColor
                    Dim C1 As Color
                    Dim C2 As Color
                    C1 = PenColor
                    C2 = PrevColor

                    If MyBlends = True Then
                        ' The blend runs from PenColor to PrevColor across the circle's bounding
                        ' square, in the direction given by MyLGM.
                        Dim tmpRect As New Rectangle(Xstart, Ystart, Pwidth, Pwidth)
                        Dim SrcRect As Rectangle = tmpRect
                        Dim MyLB As New LinearGradientBrush(SrcRect, C1, C2, MyLGM)
                        picDrawOn.CreateGraphics.FillEllipse(MyLB, SrcRect)
                        MyLB.Dispose()
                    End If
                    If MyStripes = True Then
                        ' These brush rectangles are only StripeSizeValue wide (or tall). A
                        ' LinearGradientBrush repeats its gradient outside its rectangle by
                        ' default, so the fill becomes bands repeating every StripeSizeValue
                        ' pixels.
                        Dim tmpRect2 As New Rectangle(Xstart, Ystart, StripeSizeValue, Pwidth)
                        Dim SrcFlow As Rectangle = tmpRect2
                        Dim tmpRect3 As New Rectangle(Xstart, Ystart, Pwidth, StripeSizeValue)
                        Dim SrcFlowV As Rectangle = tmpRect3
                        If MyLGM = LGMH Then
                            Dim MyLB3 As New LinearGradientBrush(SrcFlow, C1, C2, MyLGM)
                            picDrawOn.CreateGraphics.FillEllipse(MyLB3, Xstart, Ystart, Pwidth, Pwidth)

                            MyLB3.Dispose()
                        ElseIf MyLGM = LGMV Then
                            Dim MyLB4 As New LinearGradientBrush(SrcFlowV, C1, C2, MyLGM)
                            picDrawOn.CreateGraphics.FillEllipse(MyLB4, Xstart, Ystart, Pwidth, Pwidth)
                            MyLB4.Dispose()
                        ElseIf MyCircle = True Then
                            Dim MyLB5 As New LinearGradientBrush(SrcFlow, C1, C2, MyLGM)
                            picDrawOn.CreateGraphics.FillEllipse(MyLB5, Xstart, Ystart, Pwidth, Pwidth)
                            MyLB5.Dispose()
                        End If

                    End If
                    PenColor = HoldColor1
                    PrevColor = HoldColor2

                End If

                ' Builds the circle as a polygon and fills it with a brush that blends from
                ' PenColor at the centre to PrevColor at the edge.
                If MyCircle And MySurround And MyEllipse = False Then
                    MyTracePath.FillMode = FillMode.Winding
                    Dim d As Double
                    Dim h As Integer
                    Dim am As Integer
                    d = 1
                    am = 1
                    Dim C As Integer, c1 As Integer
                    Dim li As Double
                    ' C is the radius. "/" gives a Double, which is rounded to Integer on
                    ' assignment, so a 7-pixel drag gives 3.5 and then C = 4.
                    C = Math.Abs((xx - Xdown) / 2)

                    ' The centre is at (xx - xmod, yy - ymod). Dragging right and down places it C
                    ' pixels left of and C above the pointer.
                    If xx > Xdown Then
                        xmod = C
                    Else
                        xmod = -1 * C
                    End If

                    If yy > Ydown Then
                        ymod = C
                    Else
                        ymod = -1 * C
                    End If

                    ' Each point satisfies y = sqrt(C² - x²). For C = 3 the first points have x
                    ' offsets 3, 2, 1 and y offsets 0, 2, 2 (truncated from 0, 2.23, 2.83).
                    For I = C To 1 Step -1
                        h = I * I
                        c1 = C * C
                        li = Math.Abs(c1 - h)

                        d = Math.Sqrt(li)

                        am = VB.Int(d)
                        pt2 = New Point(I + xx - xmod, am + yy - ymod)
                        ' flip makes the first segment of each loop start where it ends, so no
                        ' stray line is drawn from a point left over from earlier.
                        If flip = False Then
                            pt1 = pt2
                            flip = True
                        End If
                        MyTracePath.AddLine(pt1, pt2)
                        pt1 = pt2
                    Next
                    flip = False

                    ' The first two loops trace the lower half from right to left, with a positive
                    ' y offset meaning downward on screen. The last two trace the upper half back
                    ' from left to right, which closes the outline.
                    For I = 1 To -C Step -1
                        h = I * I
                        c1 = C * C
                        li = Math.Abs(c1 - h)

                        d = Math.Sqrt(li)

                        am = VB.Int(d)
                        pt2 = New Point(I + xx - xmod, am + yy - ymod)
                        If flip = False Then
                            pt1 = pt2
                            flip = True
                        End If
                        MyTracePath.AddLine(pt1, pt2)
                        pt1 = pt2
                    Next
                    flip = False


                    For I = -C To 1
                        h = I * I
                        c1 = C * C
                        li = Math.Abs(c1 - h)

                        d = Math.Sqrt(li)

                        am = -VB.Int(d)
                        pt2 = New Point(I + xx - xmod, am + yy - ymod)
                        If flip = False Then
                            pt1 = pt2
                            flip = True
                        End If
                        MyTracePath.AddLine(pt1, pt2)
                        pt1 = pt2
                    Next
                    flip = False

                    For I = 1 To C
                        h = I * I
                        c1 = C * C
                        li = Math.Abs(c1 - h)

                        d = Math.Sqrt(li)

                        am = -VB.Int(d)
                        pt2 = New Point(I + xx - xmod, am + yy - ymod)
                        If flip = False Then
                            pt1 = pt2
                            flip = True
                        End If
                        MyTracePath.AddLine(pt1, pt2)
                        pt1 = pt2
                    Next
                    flip = False

                    ' A single surround color makes every edge point blend to PrevColor.
                    Dim gpb As New PathGradientBrush(MyTracePath)
                    gpb.CenterColor = PenColor
                    Dim colors() As Color = New Color() {PrevColor}
                    gpb.SurroundColors = colors
                    picDrawOn.CreateGraphics.FillPath(gpb, MyTracePath)
                    ' The path is emptied after filling so the next move builds a fresh outline
                    ' rather than adding to this one.
                    MyTracePath.Reset()
                    gpb.Dispose()

                End If

                ' This chain is only reached when neither the solid-circle nor the outline-circle
                ' branch above ran.
                If MyEllipse And (MySolidEllipse Or MySolids) Then

                    ' The ellipse is anchored at the mouse-down point and given the signed drag
                    ' offsets, not Xstart/Ystart.
                    picDrawOn.CreateGraphics.FillEllipse(Psolid, Xdown, Ydown, xx - Xdown, yy - Ydown)
                ElseIf MyEllipse And MyOutline Then
                    picDrawOn.CreateGraphics.DrawEllipse(P, Xdown, Ydown, xx - Xdown, yy - Ydown)
                Else
                    If MyEllipse And MyTwoColor And MyCircle = False Then

                        Dim HoldColor1 As Color
                        Dim HoldColor2 As Color
                        HoldColor1 = PenColor
                        HoldColor2 = PrevColor
                        Dim C1 As Color
                        Dim C2 As Color
                        C1 = PenColor
                        C2 = PrevColor

                        If MyBlends = True Then
                            ' Same as the circle's two-color fill, except the height is Pheight,
                            ' so the blend covers the full ellipse box.
                            Dim tmpRect As New Rectangle(Xstart, Ystart, Pwidth, Pheight)
                            Dim SrcRect As Rectangle = tmpRect
                            Dim MyLB As New LinearGradientBrush(SrcRect, C1, C2, MyLGM)
                            picDrawOn.CreateGraphics.FillEllipse(MyLB, SrcRect)
                            MyLB.Dispose()
                        End If
                        If MyStripes = True Then
                            Dim tmpRect2 As New Rectangle(Xstart, Ystart, StripeSizeValue, Pwidth)
                            Dim SrcFlow As Rectangle = tmpRect2
                            Dim tmpRect3 As New Rectangle(Xstart, Ystart, Pwidth, StripeSizeValue)
                            Dim SrcFlowV As Rectangle = tmpRect3
                            If MyLGM = LGMH Then
                                Dim MyLB3 As New LinearGradientBrush(SrcFlow, C1, C2, MyLGM)
                                picDrawOn.CreateGraphics.FillEllipse(MyLB3, Xstart, Ystart, Pwidth, Pheight)

                                MyLB3.Dispose()
                            ElseIf MyLGM = LGMV Then
                                Dim MyLB4 As New LinearGradientBrush(SrcFlowV, C1, C2, MyLGM)
                                picDrawOn.CreateGraphics.FillEllipse(MyLB4, Xstart, Ystart, Pwidth, Pheight)
                                MyLB4.Dispose()
                            ElseIf MyEllipse = True Then
                                Dim MyLB5 As New LinearGradientBrush(SrcFlow, C1, C2, MyLGM)
                                picDrawOn.CreateGraphics.FillEllipse(MyLB5, Xstart, Ystart, Pwidth, Pheight)
                                MyLB5.Dispose()
                            End If

                        End If
                        PenColor = HoldColor1
                        PrevColor = HoldColor2

                    ElseIf MyEllipse And MySurround Then
                        MyTracePath.FillMode = FillMode.Winding
                        Dim d As Double
                        Dim h As Integer
                        Dim am As Integer
                        d = 1
                        am = 1
                        Dim C As Integer, c1 As Integer
                        Dim li As Double
                        Dim d1 As Integer
                        C = Math.Abs((xx - Xdown) / 2)
                        Dim kk As Double
                        ' kk is the ratio of vertical to horizontal drag. It scales each circle
                        ' offset so the vertical radius becomes kk × C. A purely vertical drag
                        ' divides by zero here, so kk becomes infinite or not a number.
                        kk = Math.Abs((yy - Ydown) / (xx - Xdown))
                        If kk < 1 Then
                            d1 = -C / 2
                        Else
                            d1 = -2 * C
                        End If
                        If xx > Xdown Then
                            xmod = C
                        Else
                            xmod = -1 * C
                        End If

                        If yy > Ydown Then
                            ymod = d1
                        Else
                            ymod = -1 * d1
                        End If
                        ' One of these two tests always passes, so ymod ends up as half the drag
                        ' height with the sign set by the drag direction. This puts the centre
                        ' halfway between Ydown and yy.
                        If Ydown <= yy Then
                            ymod = CInt(-1 * Pheight / 2)
                        End If
                        If Ydown > yy Then
                            ymod = CInt(Pheight / 2)
                        End If

                        ' Example: dragging from (100,100) to (160,130) gives C = 30, kk = 0.5,
                        ' centre (130,115) and vertical radius 15. At I = 0 the point lands at y =
                        ' 130, the pointer's row.
                        For I = C To 1 Step -1
                            h = I * I
                            c1 = C * C
                            li = Math.Abs(c1 - h)

                            d = Math.Sqrt(li)

                            am = VB.Int(d)
                            ' The truncated circle height is scaled and rounded again, which
                            ' flattens (kk < 1) or stretches (kk > 1) the circle into the drag
                            ' box.
                            am = CInt(kk * am)
                            pt2 = New Point(I + xx - xmod, am + yy + ymod)
                            If flip = False Then
                                pt1 = pt2
                                flip = True
                            End If
                            MyTracePath.AddLine(pt1, pt2)
                            pt1 = pt2
                        Next
                        flip = False

                        For I = 1 To -C Step -1
                            h = I * I
                            c1 = C * C
                            li = Math.Abs(c1 - h)

                            d = Math.Sqrt(li)

                            am = VB.Int(d)
                            am = CInt(kk * am)
                            pt2 = New Point(I + xx - xmod, am + yy + ymod)
                            If flip = False Then
                                pt1 = pt2
                                flip = True
                            End If
                            MyTracePath.AddLine(pt1, pt2)
                            pt1 = pt2
                        Next
                        flip = False


                        For I = -C To 1
                            h = I * I
                            c1 = C * C
                            li = Math.Abs(c1 - h)

                            d = Math.Sqrt(li)

                            am = -VB.Int(d)
                            am = CInt(kk * am)

                            pt2 = New Point(I + xx - xmod, am + yy + ymod)
                            If flip = False Then
                                pt1 = pt2
                                flip = True
                            End If
                            MyTracePath.AddLine(pt1, pt2)
                            pt1 = pt2
                        Next
                        flip = False

                        For I = 1 To C
                            h = I * I
                            c1 = C * C
                            li = Math.Abs(c1 - h)

                            d = Math.Sqrt(li)

                            am = -VB.Int(d)
                            am = CInt(kk * am)
                            pt2 = New Point(I + xx - xmod, am + yy + ymod)
                            If flip = False Then
                                pt1 = pt2
                                flip = True
                            End If
                            MyTracePath.AddLine(pt1, pt2)
                            pt1 = pt2
                        Next
                        flip = False

                        ' Shows the horizontal radius and the drag height as the captions of two
                        ' buttons.
                        Button1.Text = C
                        Button4.Text = Pheight

                        Dim gpb As New PathGradientBrush(MyTracePath)
                        gpb.CenterColor = PenColor
                        Dim colors() As Color = New Color() {PrevColor}
                        gpb.SurroundColors = colors
                        picDrawOn.CreateGraphics.FillPath(gpb, MyTracePath)
                        gpb.Dispose()
                        MyTracePath.Reset()

                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' While the button is held in cloud mode, draws a small random puff of translucent pale
    ''' strokes at the pointer through G. It then puts PenColor back to what it was.
    ''' </summary>
    Private Sub MM_Clouds()

        On Error Resume Next

        If MyClouds And MMdown Then
            If LineSmoothing = True Then
                G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
            End If

            Cursor.Current = Cursors.Hand
            ShowCursor()

            I = I + 1

            Randomize()
            ' Rnd() is below 1 and CInt rounds, so xmod is 0..8 and ymod is 0..5. These are the
            ' puff's half-extents.
            xmod = CInt(Rnd() * 8)
            ymod = CInt(Rnd() * 5)

            ' The alpha is random in 0..25, unless the user's softness is below 20; then that
            ' softness is used as is.
            TempSoft = Rnd() * 25

            If ColorSoftValue < 20 Then TempSoft = ColorSoftValue
            HoldColor = PenColor

            ' Flags later in this list win, so Dark2 gives the darkest floor (150). If no flag is
            ' set, low1 keeps its earlier value.
            If Light1 = True Then low1 = 220
            If Light2 = True Then low1 = 200
            If Dark1 = True Then low1 = 180
            If Dark2 = True Then low1 = 150

            ' Random.Next excludes its upper bound, so the gray level lies between low1 and 224.
            ' low1 never exceeds 220, so the range is never empty.
            d1 = rndd.Next(low1, 225)

            PenColor = Color.FromArgb(TempSoft, d1, d1, d1)

            If DrawSquareEnds = False Then
                P.StartCap = Drawing2D.LineCap.Round
                P.EndCap = Drawing2D.LineCap.Round
            Else
                P.StartCap = Drawing2D.LineCap.Square
                P.EndCap = Drawing2D.LineCap.Square
            End If
            P.Color = PenColor

            ' Saves the settings the cloud was drawn with into the LSC fields.
            LSCI = CurrentWidthIndex
            LSCW = PenWidth
            LSCCC = PenColor
            LSCPC = PrevColor
            LSCT = ColorSoftValue

            ' Each puff gets a random width from 0 up to PenWidth, which varies the texture.
            TPW = CInt(Rnd() * PenWidth)
            P.Width = TPW


            ' Four strokes run from the corners of a box of size 2·xmod by 2·ymod into the
            ' pointer, forming a star-shaped tuft.
            G.DrawLine(P, xx - xmod, yy - ymod, xx, yy)
            G.DrawLine(P, xx + xmod, yy - ymod, xx, yy)
            G.DrawLine(P, xx - xmod, yy + ymod, xx, yy)
            G.DrawLine(P, xx + xmod, yy + ymod, xx, yy)

            ' h1–h3 and h5–h6 are drawn from 200..249, giving near-white tints. h4 can be as low
            ' as 0, which lets the second extra stroke lean toward cyan.
            h1 = rndd.Next(200, 250)
            h2 = rndd.Next(200, 250)
            h3 = rndd.Next(200, 250)
            h4 = rndd.Next(0, 200)
            h5 = rndd.Next(200, 250)
            h6 = rndd.Next(200, 250)

            P.Color = Color.FromArgb(TempSoft, h1, h2, h3)
            If I = 3 Then G.DrawLine(P, xx + xmod + 1, yy - ymod, xx, yy)

            P.Color = Color.FromArgb(TempSoft, h4, h5, h6)
            If I = 1 Then G.DrawLine(P, xx - xmod, yy + ymod, xx, yy)

            If I >= 10 Then I = 1

            ' PenColor was only replaced so the strokes could use it. Restoring it keeps the
            ' user's chosen color for other tools.
            PenColor = HoldColor

        End If

    End Sub

    ''' <summary>
    ''' While the button is held in copy mode, draws a dashed marquee over the dragged area and
    ''' records where it starts and how big it is.
    ''' </summary>
    Private Sub MM_Copy()

        On Error Resume Next

        If MyCopy And MMdown Then

            Cursor.Current = Cursors.Hand
            ShowCursor()

            ' When KidsMenu1 is set, the flag is cleared and this move draws nothing, so one move
            ' after it is set is skipped.
            If KidsMenu1 = True Then
                KidsMenu1 = False
            Else
                ' Refreshing first wipes the previous marquee, so only the current rectangle stays
                ' visible.
                picDrawOn.Refresh()

                ' PathColor counts 1 to 5, choosing DeepSkyBlue, DeepPink, DarkRed, DarkTurquoise,
                ' then DarkOrange, and is reset to 0 at 5. The marquee therefore changes color on
                ' each move.
                PathColor = PathColor + 1
                If PathColor = 1 Then
                    P.Color = Color.DeepSkyBlue
                End If
                If PathColor = 2 Then
                    P.Color = Color.DeepPink
                End If
                If PathColor = 3 Then
                    P.Color = Color.DarkRed
                End If
                If PathColor = 4 Then
                    P.Color = Color.DarkTurquoise
                End If
                If PathColor = 5 Then
                    P.Color = Color.DarkOrange
                End If
                If PathColor > 4 Then
                    PathColor = 0
                End If
                P.Width = 3
                ' P keeps this dash style afterwards, so later drawing with P inherits it unless
                ' that code sets DashStyle.
                P.DashStyle = Drawing2D.DashStyle.DashDotDot
                ' Min and Abs turn any drag direction into a rectangle with its top-left corner
                ' first and a positive size.
                picDrawOn.CreateGraphics.DrawRectangle(P, Math.Min(Xdown, xx), Math.Min(Ydown, yy), Math.Abs(xx - Xdown), Math.Abs(yy - Ydown))

                PXdown = Xdown
                PYdown = Ydown

                ' These sizes are signed, unlike the Abs values MM_Circles stores, so a drag up or
                ' left leaves them negative.
                Pwidth = xx - Xdown
                Pheight = yy - Ydown
                FromFileRead = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Earlier form of the copy marquee that passes the signed offsets straight through, so the
    ''' rectangle is always anchored at the mouse-down point.
    ''' </summary>
    Private Sub MM_CopyOld()

        On Error Resume Next

        If MyCopy And MMdown Then
            Cursor.Current = Cursors.Hand
            ShowCursor()

            If KidsMenu1 = True Then
                KidsMenu1 = False
            Else
                PathColor = PathColor + 1
                If PathColor = 1 Then
                    P.Color = Color.DeepSkyBlue
                End If
                If PathColor = 2 Then
                    P.Color = Color.DeepPink
                End If
                If PathColor = 3 Then
                    P.Color = Color.DarkRed
                End If
                If PathColor = 4 Then
                    P.Color = Color.DarkTurquoise
                End If
                If PathColor = 5 Then
                    P.Color = Color.DarkOrange
                End If
                If PathColor > 4 Then
                    PathColor = 0
                End If
                P.Width = 3
                P.DashStyle = Drawing2D.DashStyle.DashDotDot
                ' This rectangle is drawn before the refresh below.
                picDrawOn.CreateGraphics.DrawRectangle(P, Xdown, Ydown, xx - Xdown, yy - Ydown)

                PXdown = Xdown
                PYdown = Ydown

                Pwidth = xx - Xdown
                Pheight = yy - Ydown
                ' Refresh repaints at once and wipes the rectangle just drawn, so the one drawn
                ' after it is the one that stays visible.
                picDrawOn.Refresh()

                picDrawOn.CreateGraphics.DrawRectangle(P, Xdown, Ydown, xx - Xdown, yy - Ydown)

                FromFileRead = False
            End If
        End If

    End Sub

End Class
