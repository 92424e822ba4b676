' Draws balloon hearts on the drawing surface, copies a heart-shaped region of the current picture
' to the clipboard, and handles the Shapes and Edit menu items that switch drawing modes. Each
' mode menu handler calls TurnOff, sets its mode flag, restores the pen width, colours and
' transparency kept in that shape's LBH, LHH or LST fields, and records LastMenu and LastFunction.
' The balloon-heart and heart-copy routines save the current settings back into the LBH and LHH
' fields, so each shape reopens with its last settings. The thickness items set FrameHearts, which
' MU_MyBaloonHearts uses as the outline pen width. The closed-curve and adjustable-copy items show
' frmClosedCurves, and MD_AdjustableCurves then collects clicked points in SelPoint or selects the
' stored point nearest a click.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Draws one heart from nine points around (xx, yy), which is the notch at the top centre; all
    ''' offsets scale with PenWidth, so the heart is PenWidth wide and about 0.9 PenWidth tall. The
    ''' outline, solid fill and gradient fill depend on the MyOutlinedStars, MySolidStars,
    ''' MyMultiStars and MyTwoColorStars flags.
    ''' </summary>
    Private Sub MU_MyBaloonHearts()
        Dim softLevel As Integer
        Dim fillStyle As FillMode
        Dim gradientBrush As PathGradientBrush
        Dim heartPoints() As Point
        Dim sideX, lobeX, lowerX, sideY, lobeY, lowerY, tipX, tipY, tension As Single
        Dim fillBrush As SolidBrush
        Dim multiColors(), twoColors(), surround() As Color
        ' Nine elements (0 to 8), with the first and last both at the notch, so the curve starts
        ' and ends at the same place.
        Dim heartCorners(8) As Point

        If MyBaloonHearts Then
            On Error Resume Next
            ' An auto-click with no movement since the press skips all drawing; only the bounding
            ' box below is updated.
            If AutoClick = True And Xdown = xx And Ydown = yy Then GoTo REMOVE22222

            If LineSmoothing Then
                G.SmoothingMode = SmoothingMode.AntiAlias     'HighQuality
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed    'Normal  Turn Off HighQuality
            End If
            System.Windows.Forms.Cursor.Current = Cursors.UpArrow
            P.Color = PenColor
            P.LineJoin = LineJoin.Round
            P.StartCap = LineCap.Round
            P.EndCap = LineCap.Round
            ' The current width, colours and transparency are saved into the LBH fields. With
            ' ColorFade on, the fade values are saved instead.
            LBHW = PenWidth
            LBHI = CurrentWidthIndex
            LBHCC = PenColor
            LBHPC = PrevColor
            LBHT = ColorSoftValue
            If ColorFade Then
                LBHT = ColorFadeTrans
                LBHCC = ColorFadeColor
                LBHPC = ColorFadePrevious
            End If

            ' Example with PenWidth 100: sideX 25, sideY 16, lobeX 50, lobeY 2.666, lowerX 33.33,
            ' lowerY 35, tipY 74. The heart therefore spans xx-50 to xx+50 and about yy-16 to
            ' yy+74. The Point constructors below round these to whole pixels.
            sideX = 0.25 * PenWidth
            sideY = 0.16 * PenWidth
            lobeX = 0.5 * PenWidth
            lobeY = 0.02666 * PenWidth
            lowerX = 0.3333 * PenWidth
            lowerY = 0.35 * PenWidth
            tipX = 0 * PenWidth
            tipY = 0.74 * PenWidth


            ' The order runs from the notch around the left lobe down to the tip, then up the
            ' right lobe back to the notch; DrawCurve and FillClosedCurve rely on this order to
            ' form the heart.
            heartCorners(0) = New Point(xx, yy)
            heartCorners(1) = New Point(xx - sideX, yy - sideY)
            heartCorners(2) = New Point(xx - lobeX, yy - lobeY)
            heartCorners(3) = New Point(xx - lowerX, yy + lowerY)
            heartCorners(4) = New Point(xx - tipX, yy + tipY)
            heartCorners(5) = New Point(xx + lowerX, yy + lowerY)
            heartCorners(6) = New Point(xx + lobeX, yy - lobeY)
            heartCorners(7) = New Point(xx + sideX, yy - sideY)
            heartCorners(8) = New Point(xx, yy)

            heartPoints = heartCorners
            ' FrameHearts, set by the thickness menu items, is the width of the outline stroke.
            P.Width = FrameHearts
            ' Gives outlined mode a frame width of 5 when no thickness has been chosen.
            If MyOutlinedStars = True And FrameHearts = 0 Then
                FrameHearts = 5
            End If
            ' With the very-thin frame on and outlined mode off, the outline stroke is skipped and
            ' only the fills are drawn.
            If Frame5ON = True And MyOutlinedStars = False Then GoTo REMOVEMe1

            picDrawOn.Refresh()
            G.DrawCurve(P, heartPoints, 0.6)
            ' Outlined mode draws only the curve, skipping both fills.
            If MyOutlinedStars Then GoTo REMOVE22222
REMOVEMe1:
            picDrawOn.Refresh()

            fillStyle = FillMode.Winding
            tension = 0.6
            If ColorSoftValue > 230 Then
                softLevel = 1
            End If
            If ColorSoftValue < 231 Then
                softLevel = 2
            End If
            If ColorSoftValue < 220 Then
                softLevel = 3
            End If
            If ColorSoftValue < 210 Then
                softLevel = 4
            End If
            If ColorSoftValue < 110 Then
                softLevel = 5
            End If
            If ColorSoftValue < 22 Then
                softLevel = 6
            End If
            ' Runs once. It fills the smoothed heart with PrevColor at alpha ColorSoftValue, using
            ' the same 0.6 tension as the outline so the fill matches it.
            For I = 1 To 1
                newColor = Color.FromArgb(ColorSoftValue, PrevColor)
                fillBrush = New SolidBrush(newColor)
                G.FillClosedCurve(fillBrush, heartPoints, fillStyle, tension)
                fillBrush.Dispose()
            Next I
            ' Unless solid mode is on, a gradient is painted over the curve fill. The gradient
            ' uses a straight-edged path through the same nine points.
            If MySolidStars = False Then
                MyTracePath.FillMode = FillMode.Winding
                MyTracePath.Reset()

                MyTracePath.AddLine(New Point(xx, yy), New Point(xx - sideX, yy - sideY))
                MyTracePath.AddLine(New Point(xx - sideX, yy - sideY), New Point(xx - lobeX, yy - lobeY))
                MyTracePath.AddLine(New Point(xx - lobeX, yy - lobeY), New Point(xx - lowerX, yy + lowerY))
                MyTracePath.AddLine(New Point(xx - lowerX, yy + lowerY), New Point(xx - tipX, yy + tipY))
                MyTracePath.AddLine(New Point(xx - tipX, yy + tipY), New Point(xx + lowerX, yy + lowerY))
                MyTracePath.AddLine(New Point(xx + lowerX, yy + lowerY), New Point(xx + lobeX, yy - lobeY))
                MyTracePath.AddLine(New Point(xx + lobeX, yy - lobeY), New Point(xx + sideX, yy - sideY))
                MyTracePath.AddLine(New Point(xx + sideX, yy - sideY), New Point(xx, yy))
                gradientBrush = New PathGradientBrush(MyTracePath)
                ' Multi mode gives the centre a random colour: each channel is Int(251 * Rnd()),
                ' so 0 to 250, with alpha ColorSoftValue. The edge colour is PrevColor.
                If MyMultiStars Then
                    Randomize()
                    gg = Int(251 * Rnd())
                    bb = Int(251 * Rnd())
                    rr = Int(251 * Rnd())
                    newColor = Color.FromArgb(ColorSoftValue, rr, gg, bb)
                    gradientBrush.CenterColor = newColor
                    ReDim surround(0)
                    surround(0) = PrevColor
                    multiColors = surround
                    gradientBrush.SurroundColors = multiColors
                Else
                    ' Two-colour mode blends from PenColor, with its own alpha, at the centre to
                    ' PrevColor at alpha ColorSoftValue at the edge.
                    If MyTwoColorStars Then
                        newColor = Color.FromArgb(ColorSoftValue, PenColor)
                        gradientBrush.CenterColor = PenColor
                        newColor = Color.FromArgb(ColorSoftValue, PrevColor)
                        ReDim surround(0)
                        surround(0) = newColor
                        twoColors = surround
                        gradientBrush.SurroundColors = twoColors
                    End If
                End If
                G.FillPath(gradientBrush, MyTracePath)
                ' The shared path is emptied after filling, so later users of MyTracePath start
                ' from nothing.
                MyTracePath.Reset()
                gradientBrush.Dispose()
                picDrawOn.Refresh()
            End If
REMOVE22222:

            ' Bounding box of the heart with 10 pixels of horizontal margin. Example with PenWidth
            ' 100 at xx 200: LeftX 140 and RightX 260, while TopY is yy-20 and BottomY is yy+80.
            ' These enclose the top at yy-16 and the tip at yy+74.
            LeftX = xx - PenWidth / 2 - 10
            RightX = xx + PenWidth / 2 + 10
            BottomY = yy + 0.8 * PenWidth
            TopY = yy - 0.2 * PenWidth

            If ShapesCopyYES Then
                MU_MyButterflyLoad("OZO", EZE)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the heart-shaped area of picCurrent's image to the clipboard, then hands over to move
    ''' mode. The path comes from SetHeartsPath, or from the closed-curve path already in
    ''' MyTracePath when MyClosedCurves is on.
    ''' </summary>
    Private Sub MU_MyValentinesHeartsCopy(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MyHeartCopy Then
            On Error Resume Next
            If LineSmoothing Then
                G.SmoothingMode = SmoothingMode.AntiAlias     'HighQuality
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed    'Normal  Turn Off HighQuality
            End If
            ShowCursor()
            System.Windows.Forms.Cursor.Current = Cursors.UpArrow
            ' Saves the current width, colours and transparency for the Hearts and Copy Hearts
            ' menu items, or the ColorFade values when ColorFade is on.
            LHHW = PenWidth
            LHHI = CurrentWidthIndex
            LHHCC = PenColor
            LHHPC = PrevColor
            LHHT = ColorSoftValue
            P.Color = PenColor
            If ColorFade Then
                LHHT = ColorFadeTrans
                LHHCC = ColorFadeColor
                LHHPC = ColorFadePrevious
            End If
            picDrawOn.Refresh()
            ' With closed curves on, MyTracePath already holds the user's curve, so it is neither
            ' reset nor rebuilt.
            If MyClosedCurves = False Then MyTracePath.Reset()
            If MyClosedCurves = False Then SetHeartsPath()
            P.Color = PrevColor
            P.Width = 5
            ' Draws the path with a 5-pixel PrevColor pen through the control's screen graphics
            ' only, so nothing is written into any image.
            Using picGraphics As Graphics = picDrawOn.CreateGraphics
                picGraphics.DrawPath(P, MyTracePath)
            End Using
            picDrawOn.Refresh()

            Dim MyScreenDrawing As Bitmap = picCurrent.Image.Clone
            Dim MyScreenDrawingGRAPHICS As Graphics = Graphics.FromImage(MyScreenDrawing)

            ' A fresh bitmap the size of the picture, which receives only the pixels inside the
            ' path.
            Dim bm As Bitmap = New Bitmap(MyScreenDrawing.Width, MyScreenDrawing.Height)
            Dim clipGraphics As Graphics = Graphics.FromImage(bm)

            ' Fully transparent background, so everything outside the path stays transparent in
            ' the copy.
            clipGraphics.Clear(Color.FromArgb(0, 0, 0, 0))
            ' The clip limits the following DrawImage to the inside of MyTracePath.
            clipGraphics.SetClip(MyTracePath)
            clipGraphics.DrawImage(picCurrent.Image, 0, 0)
            clipGraphics.Dispose()
            holdCurrentBitMap.Image = bm
            holdCurrentBitMap.Refresh()

            If MyClosedCurves Then ReComplexPathCopy()
            If MyClosedCurves = False Then ReHeartsAndStars()
            ' Passing True keeps the bitmap on the clipboard after the application exits.
            Clipboard.SetDataObject(CType(CopyHold.Image.Clone, Bitmap), True)

            ' Marks the move that follows as coming from a heart path copy; closed-curve copies
            ' leave the flag untouched.
            If MyClosedCurves = False Then FromPathCopy = True
            mnuEditMove_Click(sender, e)

            MyScreenDrawingGRAPHICS.Dispose()
            MyScreenDrawing.Dispose()
            bm.Dispose()

            ' Emptied so the next heart copy builds its path from scratch.
            MyTracePath.Reset()
            SetUpForSwirl(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Switches to heart drawing with the settings kept in the LHH fields, which it shares with
    ''' Copy Hearts.
    ''' </summary>
    Private Sub mnuShapesHearts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShapesHearts.Click
        TurnOff()
        MyValentines = True
        PenColor = LHHCC
        PrevColor = LHHPC
        ColorSoftValue = LHHT
        PenWidth = LHHW
        CurrentWidthIndex = LHHI
        WidthMsg = "  Width = " & LHHW
        TransparencyMsg = "  Color = " & LHHT
        picDrawOn.Refresh()
        mnuShapesHearts.Checked = True
        mnuShapesHearts.DefaultItem = True
        mnuShapesVarious.DefaultItem = True
        LastMenu = 4
        LastFunction = 33
    End Sub
    ''' <summary>
    ''' Switches to balloon hearts with the settings MU_MyBaloonHearts last saved in the LBH fields.
    ''' </summary>
    Private Sub mnuShapesBaloonHearts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShapesBaloonHearts.Click
        TurnOff()
        MyBaloonHearts = True
        PenColor = LBHCC
        PrevColor = LBHPC
        ColorSoftValue = LBHT
        PenWidth = LBHW
        CurrentWidthIndex = LBHI
        WidthMsg = "  Width = " & LBHW
        TransparencyMsg = "  Color = " & LBHT
        picDrawOn.Refresh()
        mnuShapesVarious.DefaultItem = True
        mnuShapesBaloonHearts.Checked = True
        mnuShapesBaloonHearts.DefaultItem = True
        LastMenu = 4
        LastFunction = 34
    End Sub
    Private Sub mnuShapesStar5Sized_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShapesStar5Sized.Click
        TurnOff()
        MyStar5Sized = True
        MyPreSized = True
        ' After TurnOff, the handler of each checked fill-style item runs again.
        If mnuPlayingSetOutline.Checked Then mnuPlayingSetOutline_Click(sender, e)
        If mnuPlayingSetSolid.Checked Then mnuPlayingSetSolid_Click(sender, e)
        If mnuPlayingSetTwo.Checked Then mnuPlayingSetTwo_Click(sender, e)
        If mnuPlayingSetMulti.Checked Then mnuPlayingSetMulti_Click(sender, e)

        ' Restores the star settings kept in the LST fields.
        PenColor = LSTCC
        PrevColor = LSTPC
        ColorSoftValue = LSTT
        PenWidth = LSTW
        CurrentWidthIndex = LSTI
        WidthMsg = "  Width = " & LSTW
        TransparencyMsg = "  Color = " & LSTT
        picDrawOn.Refresh()
        mnuShapesVarious.DefaultItem = True
        mnuShapesStar5Sized.Checked = True
        mnuShapesStar5Sized.DefaultItem = True
        LastMenu = 7
        LastFunction = 7
        picDrawOn.Refresh()
    End Sub
    ''' <summary>
    ''' Star copy uses fixed settings (width 100 at index 17, full opacity) rather than saved ones,
    ''' and selects outline style.
    ''' </summary>
    Private Sub mnuEditCopyStars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCopyStars.Click
        TurnOff()
        MyStarCopy = True
        MyStar5Sized = True
        ColorSoftValue = 255
        PenWidth = 100
        CurrentWidthIndex = 17
        WidthMsg = "  Width = 100"
        mnuEditSelCopy.DefaultItem = True
        mnuEditCopyStars.Checked = True
        mnuEditCopyStars.DefaultItem = True
        mnuPlayingSetOutline_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Restores the same LHH settings as the Hearts item, so the copy shape matches the last heart
    ''' size.
    ''' </summary>
    Private Sub mnuEditCopyHearts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCopyHearts.Click
        On Error Resume Next
        TurnOff()
        PenColor = LHHCC
        PrevColor = LHHPC
        ColorSoftValue = LHHT
        PenWidth = LHHW
        CurrentWidthIndex = LHHI
        WidthMsg = "  Width = " & LHHW
        TransparencyMsg = "  Color = " & LHHT
        picDrawOn.Refresh()
        MyHeartCopy = True
        mnuEditSelCopy.DefaultItem = True
        mnuEditCopyHearts.Checked = True
        mnuEditCopyHearts.DefaultItem = True
        mnuPlayingSetOutline_Click(sender, e)
        ' Starts the copy with an empty path.
        MyTracePath.Reset()
    End Sub
    ''' <summary>
    ''' The four thickness items work as a radio group: each sets one FrameN flag and one check mark
    ''' and clears the others. FrameHearts becomes 1, 7, 14 or 20. Very thin also sets Frame5ON,
    ''' which makes balloon hearts skip their outline.
    ''' </summary>
    Private Sub mnuShapesSetVeryThin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShapesSetVeryThin.Click
        Frame5ON = True
        FrameHearts = 1
        Frame10ON = False
        Frame15ON = False
        Frame20ON = False
        mnuShapesSetVeryThin.Checked = True
        mnuShapesSetThin.Checked = False
        mnuShapesSetMedium.Checked = False
        mnuShapesSetVeryThick.Checked = False
    End Sub
    Private Sub mnuShapesSetThin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShapesSetThin.Click
        Frame10ON = True
        FrameHearts = 7
        Frame5ON = False
        Frame15ON = False
        Frame20ON = False
        mnuShapesSetVeryThin.Checked = False
        mnuShapesSetThin.Checked = True
        mnuShapesSetMedium.Checked = False
        mnuShapesSetVeryThick.Checked = False
    End Sub
    Private Sub mnuShapesSetMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShapesSetMedium.Click
        Frame15ON = True
        FrameHearts = 14
        Frame5ON = False
        Frame10ON = False
        Frame20ON = False
        mnuShapesSetVeryThin.Checked = False
        mnuShapesSetThin.Checked = False
        mnuShapesSetMedium.Checked = True
        mnuShapesSetVeryThick.Checked = False
    End Sub
    Private Sub mnuShapesSetVeryThick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShapesSetVeryThick.Click
        Frame20ON = True
        FrameHearts = 20
        Frame5ON = False
        Frame10ON = False
        Frame15ON = False
        mnuShapesSetVeryThin.Checked = False
        mnuShapesSetThin.Checked = False
        mnuShapesSetMedium.Checked = False
        mnuShapesSetVeryThick.Checked = True
    End Sub
    ''' <summary>
    ''' Reuses the swirl setup, then moves the default and check marks to Move Rotate and sets
    ''' MoveWhileRotating.
    ''' </summary>
    Private Sub mnuEditMoveRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditMoveRotate.Click
        mnuEditSwirlyDraw_Click(sender, e)
        LastMenu = 2 : LastFunction = 1
        mnuEditMoveSpecial.DefaultItem = True
        mnuEditSwirlyDraw.DefaultItem = False
        mnuEditSwirlyDraw.Checked = False
        MoveWhileRotating = True
        mnuEditMoveRotate.DefaultItem = True
        mnuEditMoveRotate.Checked = True
    End Sub
    ''' <summary>
    ''' Closed-curve drawing with a 5-pixel LimeGreen pen at full opacity. It clears the other
    ''' forms' visibility flags before showing frmClosedCurves.
    ''' </summary>
    Private Sub mnuShapesClosedCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShapesClosedCurve.Click
        TurnOff()
        MyAdjustableCopy = False
        MyAdjustableCurves = True
        MyClosedCurves = True
        MyOpenCurves = False
        PenColor = Color.LimeGreen
        PenWidth = 5
        ColorSoftValue = 255
        mnuShapesClosedCurve.Checked = True
        mnuShapesClosedCurve.DefaultItem = True
        mnuShapesAdjustableCurves.DefaultItem = True
        SeeForm5 = False
        SeeForm6 = False
        SeeForm6 = False
        SeeForm7 = False
        SeeForm31 = False
        CallThirtyTwo = True
        ' A Form32 is constructed when frmClosedCurves is Nothing; the lines after it then
        ' activate and show frmClosedCurves.
        If frmClosedCurves Is Nothing Then
            Dim sender3 As New Form32()
        End If
        frmClosedCurves.Activate()

        frmClosedCurves.Visible = True
        SeeForm32 = True
        FirstCurve = True
        LastMenu = 4
        LastFunction = 36
    End Sub
    ''' <summary>
    ''' Same setup as the closed-curve item, but with MyAdjustableCopy on and MyAdjustableCurves
    ''' off, and a different LastMenu and LastFunction.
    ''' </summary>
    Private Sub mnuEditAdjustableCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditAdjustableCopy.Click
        TurnOff()
        MyAdjustableCopy = True
        MyAdjustableCurves = False
        MyClosedCurves = True
        MyOpenCurves = False
        PenColor = Color.LimeGreen
        PenWidth = 5
        ColorSoftValue = 255
        mnuEditSelCopy.DefaultItem = True
        mnuEditAdjustableCopy.Checked = True
        mnuEditAdjustableCopy.DefaultItem = True
        SeeForm5 = False
        SeeForm6 = False
        SeeForm6 = False
        SeeForm7 = False
        SeeForm31 = False
        CallThirtyTwo = True
        If frmClosedCurves Is Nothing Then
            Dim sender2 As New Form32()
        End If
        frmClosedCurves.Activate()

        frmClosedCurves.Visible = True
        SeeForm32 = True
        FirstCurve = True
        LastMenu = 1
        LastFunction = 6

    End Sub
    ''' <summary>
    ''' Mouse-down handler for curve editing; it does nothing unless closed or open curves are
    ''' active. While collecting (AddNewPoint or GetMorePoints), the click is appended to SelPoint.
    ''' When GetMorePoints is off, the stored points are searched for one within 4 pixels of the
    ''' click on both axes.
    ''' </summary>
    Private Sub MD_AdjustableCurves(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If MyClosedCurves = False And MyOpenCurves = False Then GoTo REMOVEOUT2
        On Error Resume Next

        If LineSmoothing Then
            G.SmoothingMode = SmoothingMode.AntiAlias     'HighQuality
        Else
            G.SmoothingMode = SmoothingMode.HighSpeed    'Normal  Turn Off HighQuality
        End If

        ShowCursor()
        System.Windows.Forms.Cursor.Current = Cursors.UpArrow
        P.LineJoin = LineJoin.Round
        P.StartCap = LineCap.Round
        P.EndCap = LineCap.Round

        ' AddNewPoint allows exactly one extra point and is cleared here. Otherwise a point is
        ' appended only while GetMorePoints is on.
        If AddNewPoint Then
            AllSet = True
            AddNewPoint = False
        Else
            If GetMorePoints = False Then
                AllSet = True
                GoTo REMOVETHIS3
            End If
        End If

        ' Grows SelPoint to indexes 0 to NumberOfPoints without losing earlier points. After the
        ' increment below, NumberOfPoints equals the number of stored points.
        ReDim Preserve SelPoint(NumberOfPoints)
        SelPoint(NumberOfPoints).X = e.X
        SelPoint(NumberOfPoints).Y = e.Y
        NumberOfPoints = NumberOfPoints + 1
        FirstCurve = False
REMOVETHIS3:

        If GetMorePoints = False Then
            ' Example: a stored point at (100,100) is selected by a click at (104,97) but not at
            ' (105,100). When several points match, the last one in the loop wins. A point just
            ' added through AddNewPoint sits exactly under the click, so it becomes the selected
            ' one.
            For pointIndex As Integer = 0 To NumberOfPoints - 1
                If Math.Abs(0 + e.X - SelPoint(pointIndex).X) < 5 And _
                   Math.Abs(0 + e.Y - SelPoint(pointIndex).Y) < 5 Then
                    PointIsSelected = True
                    ThePointSelected = pointIndex
                End If
            Next pointIndex
        End If
        ' Repaints after each click when SingleClickPoints is on.
        If SingleClickPoints Then picDrawOn.Refresh()

REMOVEOUT2:
    End Sub
End Class
