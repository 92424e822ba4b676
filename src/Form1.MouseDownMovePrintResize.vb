' Previews three mouse-down drawing tools on picDrawOn and handles the cursor entering and leaving
' that surface. Each MD_ routine acts only when its mode flag is set. It draws through a temporary
' Graphics, calls Refresh, then draws again, so the copy made after the repaint is the one left on
' screen. MD_Print and MD_Resize record the press point in xx/yy, and an AutoClick at that same
' point draws nothing. MouseLeave and MouseEnter dim and restore the form's opacity while tracing,
' and re-show curve or Bezier edit points on return.
Option Explicit On

Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Imports System.Drawing.Printing
Imports VB_OLE.CParameters
Imports VB_OLE.CWarpEffect
Imports VB_OLE.CSharpenEffect

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Sub MD_Move()
        ' Runs for crop circles, shadow drawing, or move mode while the path eraser is off.
        If MyCropCircles = True Or ShadowDraw = True Or (MyMoveNow = True And PathEraser = False) Then
            ' In crop-circle, shadow or outline mode nothing is drawn; only the press point is
            ' saved and SkipCount is reset.
            If MyCropCircles = True Or ShadowDraw = True Or mnuDrawOutlines.Checked = True Then
                SkipCount = 0
                XposHold = Xdown
                YposHold = Ydown
            Else
                ' Any error below, such as CopyHold having no image, is skipped and execution
                ' continues.
                On Error Resume Next
                ' This routine never updates xx/yy, so this check compares against a point
                ' recorded by another routine.
                If AutoClick = True And Xdown = xx And Ydown = yy Then
                Else
                    DidMD = False

                    If KidsMenu1 = False And MyKidsMenu = False Then
                        ' Centers the stamp on the cursor; for example, a CopyHold 100 wide
                        ' pressed at Xdown 300 gives xmid 250.
                        xmid = CInt(Xdown - (CopyHold.Width / 2))
                        ymid = CInt(Ydown - (CopyHold.Height / 2))
                        Dim gStamp As Graphics = picDrawOn.CreateGraphics
                        gStamp.DrawImage(CopyHold.Image, xmid, ymid)
                        ' Refresh repaints the control over the first stamp, so the second
                        ' DrawImage is what stays visible.
                        picDrawOn.Refresh()
                        gStamp.DrawImage(CopyHold.Image, xmid, ymid)
                        gStamp.Dispose()
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub MD_Print()
        If MyPrint = True Then
            On Error Resume Next
            If AutoClick = True And Xdown = xx And Ydown = yy Then
            Else
                ShowCursor()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.UpArrow
                ' The pen width is forced to 1 while text is drawn and restored from TPW after
                ' either branch.
                TPW = PenWidth
                PenWidth = 1

                ShowCursor()
                Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.UpArrow
                ' The text origin sits half a font size left and a full size above the press; with
                ' Z 20 and a press at (100,100) it is (90,80).
                Dim Z As Integer = CInt(picDrawOn.Font.Size)
                If MyTwoColorText = True Then
                    Dim pt1 As New PointF(CSng(Xdown - 0.5 * Z), CSng(Ydown - Z))

                    Dim sz1 As New SizeF
                    ' G is used only to measure the string, and the measured size sets where the
                    ' gradient ends.
                    sz1 = G.MeasureString(PrintString, picDrawOn.Font)

                    Dim sz2 As New PointF
                    sz2.X = pt1.X + sz1.Width
                    sz2.Y = pt1.Y + sz1.Height

                    ' The gradient shades from PenColor at pt1 to PrevColor at pt1 offset by
                    ' the measured text size.
                    Dim myBrush As New Drawing2D.LinearGradientBrush _
                     (pt1, sz2, PenColor, PrevColor)

                    Dim gText As Graphics = picDrawOn.CreateGraphics
                    gText.DrawString(PrintString, _
                      picDrawOn.Font, myBrush, CSng(Xdown - 0.5 * Z), CSng(Ydown - Z))
                    picDrawOn.Refresh()
                    gText.DrawString(PrintString, _
                      picDrawOn.Font, myBrush, CSng(Xdown - 0.5 * Z), CSng(Ydown - Z))
                    gText.Dispose()
                    myBrush.Dispose()
                    ' The press point is stored so a repeated AutoClick at the same spot is
                    ' ignored.
                    MouseDidMove = True
                    xx = Xdown
                    yy = Ydown

                Else
                    Dim MyBrush As New SolidBrush(PenColor)
                    MyBrush.Color = PenColor
                    Dim gText As Graphics = picDrawOn.CreateGraphics
                    gText.DrawString(PrintString, picDrawOn.Font, MyBrush, CSng(Xdown - 0.5 * Z), CSng(Ydown - Z))
                    picDrawOn.Refresh()
                    gText.DrawString(PrintString, picDrawOn.Font, MyBrush, CSng(Xdown - 0.5 * Z), CSng(Ydown - Z))
                    gText.Dispose()
                    MyBrush.Dispose()
                    MouseDidMove = True
                    xx = Xdown
                    yy = Ydown
                End If
                PenWidth = TPW
                ' Copies the current width, width index, font, both colors and ColorSoftValue into
                ' the LP fields.
                LPW = TPW
                LPI = CurrentWidthIndex
                LPF = picDrawOn.Font
                LPCC = PenColor
                LPPC = PrevColor
                LPT = ColorSoftValue
            End If
        End If
    End Sub
    Sub MD_Resize()
        If MyResize = True Then
            On Error Resume Next
            ' CheckForBitMap decides BitMaped, and picHold is loaded only when it is True.
            CheckForBitMap()
            If BitMaped = True Then
                GetFrompicHold()
                WidthMsg = "  ReSize = " & PenWidth
                Dim PicHoldY As Single
                Dim PicHoldX As Single
                ' The longer side scales by 1 and the shorter side by its ratio; a 200x100 image
                ' gives X 1 and Y 0.5.
                If picHold.Image.Width > picHold.Image.Height Then
                    PicHoldY = CSng(CDbl(picHold.Image.Height) / CDbl(picHold.Image.Width))
                    PicHoldX = 1.0!
                Else
                    PicHoldX = CSng(CDbl(picHold.Image.Width) / CDbl(picHold.Image.Height))
                    PicHoldY = 1.0!
                End If
                Dim MySize As Single = PenWidth
                Dim banner(2) As Point
                ' The three points are the upper-left, upper-right and lower-left corners, giving
                ' a box 26 by 25 pen widths before aspect scaling; PenWidth 4 on a 200x100 image
                ' draws 104 by 50.
                banner(0) = New Point(CInt(Xdown - (13.0! * MySize * PicHoldX)), CInt(Ydown - (2.0! * MySize * PicHoldY)))
                banner(1) = New Point(CInt(Xdown + (13.0! * MySize * PicHoldX)), CInt(Ydown - (2.0! * MySize * PicHoldY)))
                banner(2) = New Point(CInt(Xdown - (13.0! * MySize * PicHoldX)), CInt(Ydown + (23.0! * MySize * PicHoldY)))

                Dim gSize As Graphics = picDrawOn.CreateGraphics
                gSize.DrawImage(picHold.Image, banner)
                picDrawOn.Refresh()
                gSize.DrawImage(picHold.Image, banner)
                gSize.Dispose()
                MouseDidMove = True
                xx = Xdown
                yy = Ydown
            End If
        End If
    End Sub

    Private Sub picDrawOn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDrawOn.MouseLeave
        If DoTrace = True Then
            ' The current opacity is kept in SaveOpacity so MouseEnter can restore it.
            SaveOpacity = Me.Opacity
            Me.Opacity = 0.75
        End If

        ' The menus are reset to white and redrawn only when MenuMouseY is below 50.
        If MenuMouseY < 50 Then
            setMenuWhite(sender, e)
            menuRedraw()
        End If
        If SeeForm3 = True Then
            Form3.WidthBox2.Text = CStr(MyScreenWidth)
            Form3.WidthBox2.Refresh()
            Form3.HeightBox2.Text = CStr(MyScreenHeight)
            Form3.HeightBox2.Refresh()
        End If
        MouseIsInForm1 = False
    End Sub
    Private Sub picDrawOn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDrawOn.MouseEnter
        If DoTrace = True Then
            Me.Opacity = SaveOpacity
        End If

        MouseIsInForm1 = True
        ' Curve edit points are redrawn only when no button is held and FirstCurve is False.
        If (MyClosedCurves = True Or MyOpenCurves = True) And MMdown = False And FirstCurve = False Then
            reDrawComplexCurve(sender, e)
        End If
        If SimpleCurve = True Then
            reDrawSimpleCurve(sender, e)
        End If
        If MyBezier = True And MMdown = False And MyBezierSetting = False Then
            BezierRedrawPoints()
        End If

        'Check if tracing is turned on.
        'Check what type of tracing has been selected
        'and turn on the correct application.
        If DoTrace = True And mnuTraceLow.Checked = True Then
            mnuTraceLow_Click(sender, e)
        End If
        If DoTrace = True And mnuTraceMedium.Checked = True Then
            mnuTraceMedium_Click(sender, e)
        End If
        If DoTrace = True And mnuTraceHigh.Checked = True Then
            mnuTraceHigh_Click(sender, e)
        End If
    End Sub
End Class
