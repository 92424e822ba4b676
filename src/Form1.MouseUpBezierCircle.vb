' Handles mouse-up for the Bezier, circle and ellipse tools, drawing through G and straight onto
' picDrawOn. MU_Bezier has two modes chosen by MyBezierSetting. While it is True, successive
' mouse-ups counted in Bcount store four control points from Xup/Yup, and the fourth draws the
' curve and hands over to the other mode. Otherwise, any point flagged by P1on..P4on is moved to
' xx/yy and the curve, markers and handles are redrawn. MU_Circle fills or outlines a circle or
' ellipse with solid, outline, gradient, stripe or path-gradient ("surround") styles, and
' DoCirclePath builds the same circular trace in MyTracePath, pt1, pt2, flip, xmod and ymod.
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called on mouse-up while the Bezier tool is active; the two top-level If blocks test
    ''' opposite values of MyBezierSetting, so at most one of them runs per call, and the 999 park
    ''' value for Bcount keeps the setting branch from drawing again.
    ''' </summary>
    Private Sub MU_Bezier()
        '##Start:Bezier
        ' THE LINE BETWEEN THE FIRST 2 POINTS IS DISPLAYED ON THE CANVAS
        ' THE LINE BETWEEN THE 4th AND 3RD POINTS IS ALSO DISPLAYED
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim m As Integer

        ' Edit branch: reached only after the four points were placed and MyBezierSetting was
        ' cleared at the end of the setting branch below.
        If MyBezier = True And MyBezierSetting = False Then 'once 1st point exits this alone so when other points selected we dont start again

            ' From here to the end of the sub, a runtime error moves on to the next statement
            ' instead of leaving the sub, so the later drawing and the reset of G.SmoothingMode
            ' still run.
            On Error Resume Next

            ' this next line should gove me what is shown in kids menu 3 duh.
            If Not (AutoClick = True And MyBezierSetting = False And Xdown = xx And Ydown = yy) And KidsMenu3 = False Then

                If LineSmoothing = True Then
                    G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Else
                    G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                End If

                ' The Point values are built before the P1on..P4on updates below, so the curve
                ' drawn here uses the coordinates as they stood before this mouse-up, while the
                ' marker squares and handle lines use the new ones.
                P1 = New Point(p1x, p1y)
                P2 = New Point(p2x, p2y)
                P3 = New Point(p3x, p3y)
                P4 = New Point(p4x, p4y)

                ' Every marker square starts at 5 pixels; each point that moves with the mouse is
                ' drawn at 10 pixels instead, so the one being dragged stands out.
                i = 5
                j = 5
                k = 5
                m = 5

                ' More than one flag may be set at once; each set flag moves its point to the same
                ' xx, yy.
                If P1on = True Then
                    p1x = xx
                    p1y = yy
                    i = 10
                End If
                If P2on = True Then
                    p2x = xx
                    p2y = yy
                    j = 10
                End If

                If P3on = True Then
                    p3x = xx
                    p3y = yy
                    k = 10
                End If
                If P4on = True Then
                    p4x = xx
                    p4y = yy
                    m = 10
                End If

                ' The curve is drawn with PenColor and PenWidth; after it, P drops back to
                ' PrevColor and width 1 for the thin handle lines.
                P.Color = PenColor
                P.Width = PenWidth

                ' Called after P's color and width are set and before any curve is drawn.
                SetEnds()

                ' Graphics from CreateGraphics paints straight onto the control's surface and is
                ' not kept, so a later Refresh of picDrawOn wipes these markers and handles.
                Dim cg As Graphics = picDrawOn.CreateGraphics
                ' MyBezier1D draws on screen only, while MyBezier3D draws through G; if both are
                ' set, the curve goes to both.
                If MyBezier1D = True Then cg.DrawBezier(P, P1, P2, P3, P4)
                If MyBezier3D = True Then
                    G.DrawBezier(P, P1, P2, P3, P4)
                End If
                P.Color = PrevColor
                P.Width = 1
                Psolid.Color = PrevColor

                ' Each square has its top-left corner on the point, so it grows right and down; a
                ' moved point at (100, 50) covers x 100 to 110 and y 50 to 60.
                Dim l As New Rectangle(p1x, p1y, i, i)
                cg.FillRectangle(Psolid, l)
                Dim m2 As New Rectangle(p2x, p2y, j, j)
                cg.FillRectangle(Psolid, m2)
                Dim n As New Rectangle(p3x, p3y, k, k)
                cg.FillRectangle(Psolid, n)
                Dim o As New Rectangle(p4x, p4y, m, m)
                cg.FillRectangle(Psolid, o)

                ' Handle lines join P1 to P2 and P4 to P3, the pairs that shape each end of the
                ' curve.
                cg.DrawLine(P, p1x, p1y, p2x, p2y)
                cg.DrawLine(P, p4x, p4y, p3x, p3y)
                cg.Dispose()
                frmCurve1.Visible = True
            End If
        End If


        ' Setting branch: Bcount counts mouse-ups, and each value from 1 to 4 stores one point
        ' from Xup, Yup and repaints 7-pixel squares for all points stored so far.
        If MyBezier = True And MyBezierSetting = True Then

            If Bcount = 1 Then
                p1x = Xup
                p1y = Yup
                Dim l As New Rectangle(p1x, p1y, 7, 7)
                Dim cg As Graphics = picDrawOn.CreateGraphics
                cg.FillRectangle(Psolid, l)
                cg.Dispose()
            End If

            If Bcount = 1 And KidsSingleCurve = True Or Kids3DCurve = True Then
                Bcount = 0
                KidsSingleCurve = False
                Kids3DCurve = False
            End If

            ' The earlier squares are painted again because any Refresh in between would have
            ' erased them from the screen.
            If Bcount = 2 Then
                p2x = Xup
                p2y = Yup
                Dim r As New Rectangle(p1x, p1y, 7, 7)
                Dim cg As Graphics = picDrawOn.CreateGraphics
                cg.FillRectangle(Psolid, r)
                Dim rr As New Rectangle(p2x, p2y, 7, 7)
                cg.FillRectangle(Psolid, rr)
                cg.Dispose()

            End If

            If Bcount = 3 Then
                p3x = Xup
                p3y = Yup
                Dim s As New Rectangle(p1x, p1y, 7, 7)
                Dim cg As Graphics = picDrawOn.CreateGraphics
                cg.FillRectangle(Psolid, s)
                Dim ss As New Rectangle(p2x, p2y, 7, 7)
                cg.FillRectangle(Psolid, ss)
                Dim t As New Rectangle(p3x, p3y, 7, 7)
                cg.FillRectangle(Psolid, t)
                cg.Dispose()

            End If


            ' Fourth point: the curve is complete, so the points are fixed, copied and drawn.
            If Bcount = 4 Then
                p4x = Xup
                p4y = Yup

                P1 = New Point(p1x, p1y)
                P2 = New Point(p2x, p2y)
                P3 = New Point(p3x, p3y)
                P4 = New Point(p4x, p4y)

                'save points for next bezier refresbment
                pp1x = p1x
                pp1y = p1y
                pp2x = p2x
                pp2y = p2y
                pp3x = p3x
                pp3y = p3y
                pp4x = p4x
                pp4y = p4y

                P.Color = PenColor
                P.Width = PenWidth

                ' Called with P already set to PenColor and PenWidth, as in the edit branch.
                SetEnds()

                Dim cg As Graphics = picDrawOn.CreateGraphics
                ' This curve is drawn on screen only, not through G.
                cg.DrawBezier(P, P1, P2, P3, P4)
                cg.Dispose()
                CurveReady = True
                If frmCurve1 Is Nothing Then

                    Dim frm2 As New Form4

                End If
                frmCurve1.Activate()
                ' Clearing MyBezierSetting sends the next mouse-up to the edit branch at the top.
                MyBezierSetting = False
                Bcount = 999 ' force no more exe
            End If
            ' The increment comes after the checks: with Bcount starting at 1, the clicks store
            ' P1, P2, P3 and P4 while Bcount moves 2, 3, 4, then is parked at 999.
            If Bcount < 4 Then Bcount = Bcount + 1
        End If

        ' KidsMenu3 is cleared on every call, so the skip test in the edit branch covers a single
        ' mouse-up.
        KidsMenu3 = False

        ' Both branches set their own smoothing mode on entry, and it is put back to None here
        ' whatever ran.
        G.SmoothingMode = Drawing2D.SmoothingMode.None

    End Sub


    ''' <summary>
    ''' Circle styles use Pwidth as both width and height. Ellipse styles use either the drag
    ''' corners directly or Xstart, Ystart, Pwidth and Pheight. Pwidth, Pheight, PXdown and PYdown
    ''' are zeroed after a draw.
    ''' </summary>
    Private Sub MU_Circle()

        If MyCircle = True Or MyEllipse = True Then
            ' Control.MouseButtons reads the buttons held at this moment, so nothing is drawn
            ' while the right button is down.
            If MouseButtons = System.Windows.Forms.MouseButtons.Right Then Exit Sub
            If FirstTime = False Then
                On Error Resume Next
                If LineSmoothing = True Then
                    G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Else
                    G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                End If
                ' When the drag goes left, the box's left edge is moved to the left end of the
                ' drag: Xdown = 100, xx = 60 and Pwidth = 40 give Xstart = 60. Ystart is worked
                ' out the same way with Pheight.
                If xx - Xdown < 0 Then
                    Xstart = Xdown - Pwidth
                Else
                    Xstart = Xdown
                End If
                If yy - Ydown < 0 Then
                    Ystart = Ydown - Pheight
                Else
                    Ystart = Ydown
                End If
                P.Color = PenColor
                P.Width = PenWidth
                Psolid.Color = PenColor

                ' Solid and outline circles are tested first; every other circle and ellipse style
                ' is reached only through the Else below.
                If MyCircle = True And (MySolidCircle = True Or MySolids = True) Then
                    G.FillEllipse(Psolid, Xstart, Ystart, Pwidth, Pwidth)
                    picDrawOn.Refresh()
                ElseIf MyCircle = True And MyOutline = True And MyEllipse = False Then
                    G.DrawEllipse(P, Xstart, Ystart, Pwidth, Pwidth)
                    picDrawOn.Refresh()
                Else

                    ' PenColor and PrevColor are saved here and written back when the block ends,
                    ' and the gradients run from PenColor to PrevColor.
                    If MyCircle = True And MyTwoColor = True And MyEllipse = False Then
                        Dim PColor1 As Color = PenColor
                        Dim PrevC As Color = PrevColor
                        Dim SndColor1 As Color = PenColor
                        Dim SndPrevC As Color = PrevColor

                        ' The gradient brush covers the circle's square bounding box, and
                        ' FillEllipse clips it to the round shape.
                        If MyBlends = True Then

                            'this is circle and also ellipse inside circle, but cleaned up so circle has lgb
                            Dim rect1 As New Rectangle(Xstart, Ystart, Pwidth, Pwidth)
                            Dim Lbrush As New LinearGradientBrush(rect1, SndColor1, SndPrevC, MyLGM)

                            G.FillEllipse(Lbrush, rect1)
                            Lbrush.Dispose()

                            picDrawOn.Refresh()
                        End If

                        ' The brush rectangles are only StripeSizeValue wide (BRec1) or tall
                        ' (BRec2), and a LinearGradientBrush repeats past its rectangle by
                        ' default. So with Pwidth = 100 and StripeSizeValue = 20, the gradient
                        ' repeats five times across the circle as stripes.
                        If MyStripes = True Then
                            Dim BRec1 As New Rectangle(Xstart, Ystart, StripeSizeValue, Pwidth)
                            Dim BRec2 As New Rectangle(Xstart, Ystart, Pwidth, StripeSizeValue)
                            'Take advantage of G.fillellipse to cookie cutter lgb ellipse and do not use rect.

                            If MyLGM = LGMH Then
                                Dim Lbrush As New LinearGradientBrush(BRec1, SndColor1, SndPrevC, MyLGM)
                                G.FillEllipse(Lbrush, Xstart, Ystart, Pwidth, Pwidth)
                                Lbrush.Dispose()
                                picDrawOn.Refresh()
                            ElseIf MyLGM = LGMV Then
                                Dim Lbrush As New LinearGradientBrush(BRec2, SndColor1, SndPrevC, MyLGM)
                                G.FillEllipse(Lbrush, Xstart, Ystart, Pwidth, Pwidth)
                                Lbrush.Dispose()
                                picDrawOn.Refresh()
                            Else
                                If MyCircle = True Then
                                    Dim Lbrush As New LinearGradientBrush(BRec1, SndColor1, SndPrevC, MyLGM)
                                    G.FillEllipse(Lbrush, Xstart, Ystart, Pwidth, Pwidth)
                                    Lbrush.Dispose()
                                    picDrawOn.Refresh()
                                End If

                            End If
                        End If
                        PenColor = PColor1
                        PrevColor = PrevC
                        picDrawOn.Refresh()

                    End If
                    ' Surround style: traces the circle point by point into MyTracePath in four
                    ' quarter loops, then fills it with a path gradient from PenColor at the
                    ' center to PrevColor at the edge.
                    If MyCircle = True And MySurround = True And MyEllipse = False Then
                        MyTracePath.FillMode = Drawing2D.FillMode.Winding
                        Dim Stepper As Integer = 1
                        Dim Stopper As Integer = 1
                        Dim Rad As Integer
                        ' Integer assignment rounds the division half to even: a drag 41 wide
                        ' gives 20.5, which becomes 20; a drag 43 wide gives 21.5, which becomes
                        ' 22.
                        Rad = Math.Abs((xx - Xdown) / 2)
                        ' Point x is I + xx - xmod, so the center sits Rad back from xx toward the
                        ' start of the drag. Xdown = 100, Ydown = 100, xx = 140, yy = 160 give Rad
                        ' = 20 and center (120, 140).
                        If xx > Xdown Then xmod = Rad Else xmod = -1 * Rad
                        If yy > Ydown Then ymod = Rad Else ymod = -1 * Rad
                        ' Each step uses y = Sqrt(Rad² - I²), truncated by Int; with Rad = 5 and I
                        ' = 3 the point lies 3 right and 4 below the center. The loops run right
                        ' to bottom, bottom to left, left to top and top to right, in that order,
                        ' with screen y growing downward.
                        For I = Rad To 1 Step -1
                            Dim ii As Integer = I * I
                            Dim j As Integer = Rad * Rad
                            Dim t2 As Double = Math.Abs(j - ii)
                            Dim t1 As Double = Math.Sqrt(t2)
                            Stopper = Int(t1)

                            pt2 = New Point(I + xx - xmod, Stopper + yy - ymod)

                            ' flip is False only on a loop's first step, so the first AddLine of
                            ' each loop is a zero-length segment at its start point, and later
                            ' steps join each point to the one before.
                            If flip = False Then
                                pt1 = pt2
                                flip = True
                            End If

                            MyTracePath.AddLine(pt1, pt2)
                            pt1 = pt2
                        Next
                        flip = False

                        For I = 1 To -Rad Step -1
                            Dim ii As Integer = I * I
                            Dim j As Integer = Rad * Rad
                            Dim t2 As Double = Math.Abs(j - ii)
                            Dim t1 As Double = Math.Sqrt(t2)
                            Stopper = Int(t1)
                            pt2 = New Point(I + xx - xmod, Stopper + yy - ymod)

                            If flip = False Then
                                pt1 = pt2
                                flip = True
                            End If

                            MyTracePath.AddLine(pt1, pt2)
                            pt1 = pt2
                        Next
                        flip = False
                        For I = -Rad To 1 Step 1
                            Dim ii As Integer = I * I
                            Dim j As Integer = Rad * Rad
                            Dim t2 As Double = Math.Abs(j - ii)
                            Dim t1 As Double = Math.Sqrt(t2)
                            Stopper = Int(t1)
                            pt2 = New Point(I + xx - xmod, -Stopper + yy - ymod)

                            If flip = False Then
                                pt1 = pt2
                                flip = True
                            End If

                            MyTracePath.AddLine(pt1, pt2)
                            pt1 = pt2
                        Next
                        flip = False

                        For I = 1 To Rad Step 1
                            Dim ii As Integer = I * I
                            Dim j As Integer = Rad * Rad
                            Dim t2 As Double = Math.Abs(j - ii)
                            Dim t1 As Double = Math.Sqrt(t2)
                            Stopper = -Int(t1)
                            pt2 = New Point(I + xx - xmod, Stopper + yy - ymod)
                            If flip = False Then
                                pt1 = pt2
                                flip = True
                            End If

                            MyTracePath.AddLine(pt1, pt2)
                            pt1 = pt2
                        Next
                        flip = False

                        ' MyTracePath is reset after the fill so the next trace starts empty.
                        Dim PPBBrush As New PathGradientBrush(MyTracePath)
                        Dim myColors As Color() = New Color() {PrevColor}
                        PPBBrush.CenterColor = PenColor
                        PPBBrush.SurroundColors = myColors

                        G.FillPath(PPBBrush, MyTracePath)
                        MyTracePath.Reset()

                        PPBBrush.Dispose()

                    End If
                    ' Solid and outline ellipses use the drag corners directly, with xx - Xdown as
                    ' width and yy - Ydown as height, not Xstart and Ystart.
                    If MyEllipse = True And (MySolidEllipse = True Or MySolids = True) Then
                        G.FillEllipse(Psolid, Xdown, Ydown, xx - Xdown, yy - Ydown)
                        picDrawOn.Refresh()
                    ElseIf MyEllipse = True And MyOutline = True Then
                        G.DrawEllipse(P, Xdown, Ydown, xx - Xdown, yy - Ydown)
                        picDrawOn.Refresh()
                    Else
                        ' Same gradient and stripe handling as the circle above, but the ellipse
                        ' uses Pheight as its height.
                        If MyEllipse = True And MyTwoColor = True And MyCircle = False Then
                            Dim PColor1 As Color = PenColor
                            Dim PrevC As Color = PrevColor
                            Dim SndColor1 As Color = PenColor
                            Dim SndPrevC As Color = PrevColor
                            If MyBlends = True Then
                                'this is circle and also ellipse inside circle, but cleaned up so circle has lgb
                                Dim rect1 As New Rectangle(Xstart, Ystart, Pwidth, Pheight)
                                Dim Lbrush As New LinearGradientBrush(rect1, SndColor1, SndPrevC, MyLGM)


                                G.FillEllipse(Lbrush, rect1)
                                Lbrush.Dispose()

                                picDrawOn.Refresh()
                            End If

                            If MyStripes = True Then
                                Dim BRec1 As New Rectangle(Xstart, Ystart, StripeSizeValue, Pwidth)
                                Dim BRec2 As New Rectangle(Xstart, Ystart, Pwidth, StripeSizeValue)
                                'Take advantage of G.fillellipse to cookie cutter lgb ellipse and do not use rect.

                                If MyLGM = LGMH Then
                                    Dim Lbrush As New LinearGradientBrush(BRec1, SndColor1, SndPrevC, MyLGM)
                                    G.FillEllipse(Lbrush, Xstart, Ystart, Pwidth, Pheight)
                                    Lbrush.Dispose()
                                    picDrawOn.Refresh()
                                ElseIf MyLGM = LGMV Then
                                    Dim Lbrush As New LinearGradientBrush(BRec2, SndColor1, SndPrevC, MyLGM)
                                    G.FillEllipse(Lbrush, Xstart, Ystart, Pwidth, Pheight)
                                    Lbrush.Dispose()
                                    picDrawOn.Refresh()
                                Else

                                    If MyEllipse = True Then
                                        Dim Lbrush As New LinearGradientBrush(BRec1, SndColor1, SndPrevC, MyLGM)
                                        G.FillEllipse(Lbrush, Xstart, Ystart, Pwidth, Pheight)
                                        Lbrush.Dispose()
                                        picDrawOn.Refresh()
                                    End If
                                End If
                            End If

                            PenColor = PColor1
                            PrevColor = PrevC
                            picDrawOn.Refresh()
                        ElseIf MyEllipse = True And MySurround = True Then
                            MyTracePath.FillMode = Drawing2D.FillMode.Winding
                            Dim Stepper As Integer = 1
                            Dim Stopper As Integer = 1
                            Dim Rad As Integer
                            Rad = Math.Abs((xx - Xdown) / 2)

                            Dim ellipseYOffset As Integer
                            Dim MidYslope As Double = Math.Abs((yy - Ydown) / (xx - Xdown))

                            If MidYslope < 1 Then
                                ellipseYOffset = (-1 * Rad) / 2
                            Else
                                ellipseYOffset = -2 * Rad
                            End If

                            If xx > Xdown Then xmod = Rad Else xmod = -1 * Rad
                            If yy > Ydown Then ymod = ellipseYOffset Else ymod = -1 * ellipseYOffset

                            ' One of these two tests always holds, so ymod ends as -Pheight / 2
                            ' when the drag goes down or stays level, and as Pheight / 2 when it
                            ' goes up. Ydown = 100, yy = 140 and Pheight = 40 put the center row
                            ' at 140 - 20 = 120.
                            If Ydown <= yy Then
                                ymod = -1 * Pheight / 2
                            End If
                            If Ydown > yy Then
                                ymod = Pheight / 2
                            End If

                            For I = Rad To 1 Step -1
                                Dim ii As Integer = I * I
                                Dim j As Integer = Rad * Rad
                                Dim t2 As Double = Math.Abs(j - ii)
                                Dim t1 As Double = Math.Sqrt(t2)
                                Stopper = Int(t1)
                                ' The scaled offset is a Double put back into an Integer, so it is
                                ' rounded again after the Int truncation.
                                Stopper = (MidYslope * Stopper)
                                pt2 = New Point(I + xx - xmod, Stopper + yy + ymod)

                                If flip = False Then
                                    pt1 = pt2
                                    flip = True
                                End If

                                MyTracePath.AddLine(pt1, pt2)
                                pt1 = pt2
                            Next
                            flip = False

                            For I = 1 To -Rad Step -1
                                Dim ii As Integer = I * I
                                Dim j As Integer = Rad * Rad
                                Dim t2 As Double = Math.Abs(j - ii)
                                Dim t1 As Double = Math.Sqrt(t2)
                                Stopper = Int(t1)
                                Stopper = (MidYslope * Stopper)
                                pt2 = New Point(I + xx - xmod, Stopper + yy + ymod)

                                If flip = False Then
                                    pt1 = pt2
                                    flip = True
                                End If


                                MyTracePath.AddLine(pt1, pt2)
                                pt1 = pt2
                            Next
                            flip = False
                            For I = -Rad To 1 Step 1
                                Dim ii As Integer = I * I
                                Dim j As Integer = Rad * Rad
                                Dim t2 As Double = Math.Abs(j - ii)
                                Dim t1 As Double = Math.Sqrt(t2)
                                Stopper = Int(t1)
                                Stopper = (MidYslope * Stopper)
                                pt2 = New Point(I + xx - xmod, -Stopper + yy + ymod)

                                If flip = False Then
                                    pt1 = pt2
                                    flip = True
                                End If

                                MyTracePath.AddLine(pt1, pt2)
                                pt1 = pt2
                            Next
                            flip = False

                            For I = 1 To Rad Step 1
                                Dim ii As Integer = I * I
                                Dim j As Integer = Rad * Rad
                                Dim t2 As Double = Math.Abs(j - ii)
                                Dim t1 As Double = Math.Sqrt(t2)
                                Stopper = -Int(t1)
                                Stopper = (MidYslope * Stopper)

                                pt2 = New Point(I + xx - xmod, Stopper + yy + ymod)
                                If flip = False Then
                                    pt1 = pt2
                                    flip = True
                                End If

                                MyTracePath.AddLine(pt1, pt2)
                                pt1 = pt2

                            Next

                            flip = False

                            ' Rad and Pheight are shown as the captions of Button1 and Button4.
                            Button1.Text = Rad
                            Button4.Text = Pheight

                            ' Same fill as the circle surround: PenColor at the center, PrevColor
                            ' on the traced outline.
                            Dim PPBBrush As New PathGradientBrush(MyTracePath)
                            Dim myColors As Color() = New Color() {PrevColor}
                            PPBBrush.CenterColor = PenColor
                            PPBBrush.SurroundColors = myColors

                            G.FillPath(PPBBrush, MyTracePath)

                            PPBBrush.Dispose()


                            MyTracePath.Reset()

                        End If
                    End If
                End If

                ' The final Refresh shows what was drawn through G, and the drag sizes are zeroed
                ' for the next shape.
                picDrawOn.Refresh()
                PXdown = 0
                PYdown = 0
                Pwidth = 0
                Pheight = 0
            End If
            ' Smoothing goes back to None even when FirstTime skipped the drawing.
            G.SmoothingMode = Drawing2D.SmoothingMode.None
        End If

    End Sub


    ''' <summary>
    ''' Builds the same four-quarter circular trace as the circle surround, centered from Xdown,
    ''' Ydown, xx and yy. It leaves the points in MyTracePath because the path is not reset here.
    ''' </summary>
    Private Sub DoCirclePath()
        MyTracePath.FillMode = Drawing2D.FillMode.Winding

        Dim Stepper As Integer = 1
        Dim Stopper As Integer = 1
        Dim Rad As Integer
        ' Rad is half the drag width, rounded half to even: a width of 41 gives 20.
        Rad = Math.Abs((xx - Xdown) / 2)
        If xx > Xdown Then xmod = Rad Else xmod = -1 * Rad
        If yy > Ydown Then ymod = Rad Else ymod = -1 * Rad
        For I = Rad To 1 Step -1
            Dim ii As Integer = I * I
            Dim j As Integer = Rad * Rad
            Dim t2 As Double = Math.Abs(j - ii)
            Dim t1 As Double = Math.Sqrt(t2)
            Stopper = Int(t1)

            pt2 = New Point(I + xx - xmod, Stopper + yy - ymod)

            If flip = False Then
                pt1 = pt2
                flip = True
            End If

            MyTracePath.AddLine(pt1, pt2)
            pt1 = pt2
        Next
        flip = False

        For I = 1 To -Rad Step -1
            Dim ii As Integer = I * I
            Dim j As Integer = Rad * Rad
            Dim t2 As Double = Math.Abs(j - ii)
            Dim t1 As Double = Math.Sqrt(t2)
            Stopper = Int(t1)
            pt2 = New Point(I + xx - xmod, Stopper + yy - ymod)

            If flip = False Then
                pt1 = pt2
                flip = True
            End If

            MyTracePath.AddLine(pt1, pt2)
            pt1 = pt2
        Next
        flip = False
        For I = -Rad To 1 Step 1
            Dim ii As Integer = I * I
            Dim j As Integer = Rad * Rad
            Dim t2 As Double = Math.Abs(j - ii)
            Dim t1 As Double = Math.Sqrt(t2)
            Stopper = Int(t1)
            pt2 = New Point(I + xx - xmod, -Stopper + yy - ymod)

            If flip = False Then
                pt1 = pt2
                flip = True
            End If

            MyTracePath.AddLine(pt1, pt2)
            pt1 = pt2
        Next
        flip = False

        For I = 1 To Rad Step 1
            Dim ii As Integer = I * I
            Dim j As Integer = Rad * Rad
            Dim t2 As Double = Math.Abs(j - ii)
            Dim t1 As Double = Math.Sqrt(t2)
            Stopper = -Int(t1)
            pt2 = New Point(I + xx - xmod, Stopper + yy - ymod)
            If flip = False Then
                pt1 = pt2
                flip = True
            End If

            MyTracePath.AddLine(pt1, pt2)
            pt1 = pt2
        Next
        flip = False

        ' The brush is made from the finished path and disposed of at once; nothing is filled in
        ' this method.
        Dim PPBBrush As New PathGradientBrush(MyTracePath)
        PPBBrush.Dispose()

    End Sub

End Class
