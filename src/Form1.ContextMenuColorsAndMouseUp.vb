' Handles context-menu and drawing-menu clicks that show the color-wheel and named-color forms,
' switch path fill modes, toggle rainbow drawing and pick color schemes. It also holds the
' mouse-up steps that finish a text stamp, a two-color path fill, a rectangle, a resize, rotate or
' stretch of a held image, and an undo snapshot. Everything works through shared form fields:
' flags such as MyTwoColorPath, MyRectangle or BrightColors choose the behavior, and G draws into
' the image shown by picDrawOn, which is refreshed so the change appears. The path handlers all go
' through CommonColorPath, which clears every path mode before one is switched back on. Most MU_
' routines test their own mode flag first and do nothing when it is off.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

#Region "Methods - Click All Events"

    Private Sub mnuCgetColorWheelVertical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCgetColorWheelVertical.Click
        ' Marks that the action came from the context menu rather than the main menu, for code
        ' that reads ContextMenuClick later.
        ContextMenuClick = True
        ' If the intro view is still up, it is switched to the normal picture view before the
        ' wheel appears over it.
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
        End If

        CallThirtyOne = True
        If frmWheelVertical Is Nothing Then Dim X As New Form31
        frmWheelVertical.Activate()
        SeeForm31 = True
        frmWheelVertical.Visible = True
        ' Only one color tool is shown at a time, so the other tools' visibility flags are cleared
        ' and their forms hidden.
        SeeForm10 = False
        SeeForm5 = False
        SeeForm25 = False
        frm5Controls.Hide()
        frmWheel.Hide()
        setMenuWhite(sender, e)

        menuRedraw()
    End Sub

    Private Sub mnuCgetColorWheel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCgetColorWheel.Click
        ' Mirrors the vertical-wheel handler, but shows the round wheel form and hides the
        ' vertical one.
        ContextMenuClick = True
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
        End If

        CallTwentyFive = True
        If frmWheel Is Nothing Then Dim X As New Form25
        frmWheel.Activate()
        SeeForm25 = True
        frmWheel.Visible = True
        SeeForm10 = False
        SeeForm5 = False
        SeeForm7 = False
        SeeForm31 = False
        frm5Controls.Hide()
        frmWheelVertical.Hide()
        setMenuWhite(sender, e)

        menuRedraw()
    End Sub

    Private Sub mnuCgetcontrols_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCgetcontrols.Click
        ContextMenuClick = True
        Call StandardControls(sender, e)
    End Sub

    Private Sub mnuCundo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCundo.Click
        ContextMenuClick = True
        Call mnuEditUnDo_Click(sender, e)
    End Sub

    Private Sub mnuCredo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCredo.Click
        ContextMenuClick = True
        Call mnuEditReDo_Click(sender, e)
    End Sub

    Private Sub mnuCclearscreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCclearscreen.Click
        ' The bitmap size goes back to the XRes by YRes screen resolution before the clear runs,
        ' so the cleared image is not left at an earlier custom size.
        MyScreenWidth = XRes    'Reset Bitmap to New Size
        MyScreenHeight = YRes
        ContextMenuClick = True
        Call mnuEditClear_Click(sender, e)
    End Sub

    Private Sub mnuConeColorPath_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' CommonColorPath clears all three path modes and their check marks first, so after this
        ' only the one-color mode stays set.
        Call CommonColorPath()
        MyOneColorPath = True
        mnuDrawingAddOne.Checked = True
    End Sub

    ''' <summary>
    ''' Shared reset for the path modes: turns path tracing and adding on, clears every color-path
    ''' flag and menu check, and leaves it to the caller to set the one mode it wants.
    ''' </summary>
    Private Sub CommonColorPath()
        MyPath = True
        AddPath = True
        MyOneColorPath = False
        MyTwoColorPath = False
        MyMultiColorPath = False
        MyFrm18Blend = False
        mnuDrawingAddOne.Checked = False
        mnuDrawingAddTwo.Checked = False
        mnuDrawingAddMulti.Checked = False
        ' Winding fill mode fills overlapping parts of the traced figure instead of leaving
        ' alternate regions empty.
        MyTracePath.FillMode = FillMode.Winding
        WidthMsg = "  AddedPath"
    End Sub

    Private Sub mnuCtwocolorpath_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CommonColorPath()
        MyTwoColorPath = True
        mnuDrawingAddTwo.Checked = True
    End Sub

    Private Sub mnuCmulticolorpath_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CommonColorPath()
        MyMultiColorPath = True
        mnuDrawingAddMulti.Checked = True
    End Sub

    Private Sub mnuCgetNamedCurrent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCgetNamedCurrent.Click
        CurrentNamedColor = True
        PreviousNamedColor = False
        frm5Controls.Visible = False

        If frmColors Is Nothing OrElse frmColors.IsDisposed Then frmColors = New Form10
        frmColors.Activate()
        SeeForm10 = True
        SeeForm5 = False
        frmColors.Visible = True

        SeeForm25 = False
        SeeForm31 = False
    End Sub

    Private Sub mnuDrawingSubPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawingSubPath.Click
        ' Subtracting a path reuses the common reset but then turns tracing and adding back off,
        ' so no color-path mode stays active.
        Call CommonColorPath()
        MyPath = False
        AddPath = False
    End Sub

    Private Sub mnuDrawingAddOne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawingAddOne.Click
        ' The check marks set here are cleared and set again by the called handler through
        ' CommonColorPath, so in the end only the one-color item is checked.
        MyAddPath = True
        mnuDrawingAddOne.Checked = True
        mnuDrawingAddTwo.Checked = False
        mnuDrawingAddMulti.Checked = False
        Call mnuConeColorPath_Click(sender, e)
    End Sub

    Private Sub mnuDrawingAddTwo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawingAddTwo.Click
        MyAddPath = True
        mnuDrawingAddTwo.Checked = True
        mnuDrawingAddOne.Checked = False
        mnuDrawingAddMulti.Checked = False
        Call mnuCtwocolorpath_Click(sender, e)
    End Sub

    Private Sub mnuDrawingAddMulti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawingAddMulti.Click
        MyAddPath = True
        mnuDrawingAddMulti.Checked = True
        mnuDrawingAddOne.Checked = False
        mnuDrawingAddTwo.Checked = False
        Call mnuCmulticolorpath_Click(sender, e)
    End Sub

    Public Sub mnuDrawRainBowOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawRainBowOn.Click
        ' Rainbow drawing needs the normal color scheme, so any other active scheme is replaced
        ' first.
        If NormalColors = False Then Call mnuPaintingColorNormal_Click(sender, e)
        MyRainBow = True
        MyRainBowOFF = False
        mnuDrawRainBowOn.Checked = True
        mnuDrawRainBowOFF.Checked = False
        RainBowMsg = "  RainBow Is ON >>"
        mnuOptions.Text = "OPTIONS" & CStr(picDrawOn.Font.Bold)
        WorkColor = Color.Coral
        mnuOptions.Text = "Options-ON"
        ' The title bar is rebuilt from the shared message pieces so it reflects the current file,
        ' save state, transparency and width text.
        Text = FileNameMsg & SavedMsg & " >> " & TransparencyMsg & WidthMsg
        menuRedraw()
        picDrawOn.Refresh()
    End Sub

    Private Sub mnuDrawRainBowOFF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrawRainBowOFF.Click
        MyRainBow = False
        MyRainBowOFF = True
        RainBowMsg = "  RainBow Is OFF >>"
        Text = FileNameMsg & SavedMsg & " >> " & TransparencyMsg & WidthMsg
        mnuDrawRainBowOn.Checked = False
        mnuDrawRainBowOFF.Checked = True
        menuRedraw()
        picDrawOn.Refresh()
    End Sub

    ''' <summary>
    ''' Picks new random pen and previous colors for the active scheme. The flags are tested in
    ''' order Normal, Bright, Dark, Pastel, Fall, Rock, so the first one set wins and Normal means
    ''' no change. A counter throttles the change: starting from j = 0, calls one to nine return
    ''' early and the tenth sets j back to 0 and picks new colors (every twentieth call for Fall and
    ''' Rock). With MyOil on, every call picks new colors.
    ''' </summary>
    Private Sub SetColorScheme()
        Dim rst As Object
        ' On Error Resume Next means any failure in a lookup or conversion is skipped, and
        ' execution goes on to the following statement.
        On Error Resume Next
        If NormalColors Then
            Exit Sub
        End If

        If BrightColors Then
            j += 1
            If j < 10 And MyOil = False Then Exit Sub
            j = 0
            Dim ST As Object
            Dim Fst As Object

            ' Rnd times the upper bound is a Double from 0 up to the upper bound; using it as an
            ' index converts it to a whole number, so with an upper bound of 9 a draw of 0.97
            ' gives 8.73 and index 9.
            ST = Rnd() * BrightColor.GetUpperBound(0)
            Fst = Rnd() * BrightColor.GetUpperBound(0)

            PenColor = BrightColor(ST)
            ' FromArgb with an existing color keeps its red, green and blue but replaces the alpha
            ' with ColorSoftValue.
            PenColor = Color.FromArgb(ColorSoftValue, PenColor)
            PrevColor = BrightColor(Fst)
            PrevColor = Color.FromArgb(ColorSoftValue, PrevColor)

            ' HoldPrevious keeps a copy of the new previous color for code that restores PrevColor
            ' later.
            HoldPrevious = PrevColor
            Exit Sub
        ElseIf DarkColors Then
            j += 1
            If j < 10 And MyOil = False Then Exit Sub
            j = 0
            ' Random.Next excludes its upper limit, so each dark channel is 0 to 149, keeping the
            ' colors in the lower part of the range.
            rr = rndd.Next(0, 150)
            gg = rndd.Next(0, 150)
            bb = rndd.Next(0, 150)
            PenColor = Color.FromArgb(ColorSoftValue, rr, gg, bb)
            rr = rndd.Next(0, 150)
            gg = rndd.Next(0, 150)
            bb = rndd.Next(0, 150)
            PrevColor = Color.FromArgb(ColorSoftValue, rr, gg, bb)
            HoldPrevious = PrevColor
            Exit Sub
        ElseIf PastelColors Then
            j += 1
            If j < 10 And MyOil = False Then Exit Sub
            j = 0
            ' Pastel channels are drawn from 200 to 255, giving light colors.
            rr = rndd.Next(200, 256)
            gg = rndd.Next(200, 256)
            bb = rndd.Next(200, 256)
            PenColor = Color.FromArgb(ColorSoftValue, rr, gg, bb)
            rr = rndd.Next(200, 256)
            gg = rndd.Next(200, 256)
            bb = rndd.Next(200, 256)
            PrevColor = Color.FromArgb(ColorSoftValue, rr, gg, bb)
            HoldPrevious = PrevColor
            Exit Sub
        ElseIf FallColors Then
            j += 1
            If j < 20 And MyOil = False Then Exit Sub
            j = 0

            Dim FT As Object

            FT = Rnd() * FallColor.GetUpperBound(0)
            rst = Rnd() * FallColor.GetUpperBound(0)
            PenColor = Color.FromArgb(ColorSoftValue, FallColor(FT))

            PrevColor = FallColor(rst)
            PrevColor = Color.FromArgb(ColorSoftValue, FallColor(rst))
            HoldPrevious = PrevColor
            Exit Sub
        ElseIf RockColors = False Then
            Exit Sub
        End If

        ' Reached only for RockColors.
        j += 1
        If j < 20 And MyOil = False Then Exit Sub
        j = 0

        Dim FTB As Object
        Dim rstB As Object
        FTB = Rnd() * RockColor.GetUpperBound(0)
        rstB = Rnd() * RockColor.GetUpperBound(0)

        ' Rock colors use the same random-index lookup as Fall, with every twentieth call changing
        ' the colors.
        PenColor = Color.FromArgb(ColorSoftValue, RockColor(FTB))
        PrevColor = RockColor(rst)
        PrevColor = Color.FromArgb(ColorSoftValue, RockColor(rstB))
        HoldPrevious = PrevColor
        Exit Sub

    End Sub

    Private Sub mnuPaintingColorNormal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaintingColorNormal.Click
        ' ColorsOptionsCommon is called before the scheme flag is set, and the menu is redrawn
        ' before the item is checked and made the default.
        Call ColorsOptionsCommon(sender, e)
        NormalColors = True
        menuRedraw()
        mnuPaintingColorNormal.Checked = True
        mnuPaintingColorNormal.DefaultItem = True
    End Sub

    Private Sub mnuPaintingColorsBright_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaintingColorsBright.Click
        Call ColorsOptionsCommon(sender, e)
        BrightColors = True
        menuRedraw()
        ' Bright mode starts from a fixed hot pink until SetColorScheme picks random colors.
        PenColor = Color.HotPink
        mnuPaintingColorsBright.Checked = True
        mnuPaintingColorsBright.DefaultItem = True
    End Sub

    Private Sub mnuPaintingColorsDark_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaintingColorsDark.Click
        Call ColorsOptionsCommon(sender, e)
        DarkColors = True
        menuRedraw()
        PenColor = Color.Brown
        mnuPaintingColorsDark.Checked = True
        mnuPaintingColorsDark.DefaultItem = True
    End Sub

    Private Sub mnuPaintingColorsFall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaintingColorsFall.Click
        Call ColorsOptionsCommon(sender, e)
        FallColors = True
        menuRedraw()
        PenColor = Color.LightGoldenrodYellow
        mnuPaintingColorsFall.Checked = True
        mnuPaintingColorsFall.DefaultItem = True
    End Sub

#End Region

#Region "Methods - Others"

    ''' <summary>
    ''' Finishes a text stamp on mouse-up. The text is drawn at the mouse point moved left by half
    ''' the font size and up by a full font size: with size 20 at (100, 100) it starts at (90, 80).
    ''' </summary>
    Private Sub MU_Print()

        If MyPrint Then
            On Error Resume Next
            ' With AutoClick on, a release at the same point as the press draws nothing.
            If AutoClick And Xdown = Xup And Ydown = Yup Then
                Exit Sub
            End If

            ' The pen width is forced to 1 while the text is drawn and put back afterwards from
            ' TPW.
            TPW = PenWidth
            PenWidth = 1
            ShowCursor()
            Cursor.Current = Cursors.UpArrow
            Dim FontSize As Integer = CInt(picDrawOn.Font.Size)
            If MyTwoColorText Then
                ' The gradient runs from the text's starting corner to that corner plus the
                ' measured text size, so PenColor and PrevColor span exactly the drawn string.
                Dim FPS As New PointF(xx - (0.5 * FontSize), yy - FontSize)
                Dim SX As SizeF = Nothing
                SX = G.MeasureString(PrintString, picDrawOn.Font)
                Dim SXX As New PointF
                SXX.X = FPS.X + SX.Width
                SXX.Y = FPS.Y + SX.Height
                Dim B As LinearGradientBrush
                B = New LinearGradientBrush(FPS, SXX, PenColor, PrevColor)
                G.DrawString(PrintString, picDrawOn.Font, B, xx - (0.5 * FontSize), yy - FontSize)
                B.Dispose()
                picDrawOn.Refresh()
            Else
                Dim SB As New SolidBrush(PenColor)
                SB.Color = PenColor
                G.DrawString(PrintString, picDrawOn.Font, SB, xx - (0.5 * FontSize), yy - FontSize)
                If My3DText Then
                    SB.Color = PrevColor
                    ' The 3D effect draws the string a second time in PrevColor, shifted right by
                    ' a tenth of the font size and up by a hundredth: at size 20 that is 2 pixels
                    ' right and 0 up.
                    G.DrawString(PrintString, picDrawOn.Font, SB, xx - (0.5 * FontSize) + Int(0.1 * FontSize), yy - FontSize - Int(0.01 * FontSize))
                End If
                SB.Dispose()
                picDrawOn.Refresh()
            End If

            PenWidth = TPW

            If MMdown = False Then ShowCursor()
            ' The LP fields record the settings of this stamp; with ColorFade on, the fade
            ' transparency and colors are stored instead of the current ones.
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
    End Sub

    ''' <summary>
    ''' Fills the traced path on mouse-up with a path gradient, PrevColor at the center and PenColor
    ''' on the edge.
    ''' </summary>
    Private Sub MU_PathTwoColor()
        If MyTwoColorPath Then
            On Error Resume Next
            If LineSmoothing Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If
            ' Fewer than five traced points are not filled; the path and point count are kept, and
            ' the smoothing mode set above stays in place.
            If NumOfPoints < 5 Then Exit Sub
            Dim B As New PathGradientBrush(MyTracePath)
            ' The first four surround colors are all set to PenColor, so the edge of the fill is
            ' one color.
            surroundColors(0) = PenColor
            surroundColors(1) = PenColor
            surroundColors(2) = PenColor
            surroundColors(3) = PenColor
            B.CenterColor = PrevColor
            If mnuDrawingBlendPath.Checked Then
                ' With blend path checked, the gradient center moves from the path's own center to
                ' the last traced point, where the stroke ended.
                B.CenterPoint = MyTracePath.GetLastPoint
            End If

            B.SurroundColors = surroundColors
            MyTracePath.CloseAllFigures()
            G.FillPath(B, MyTracePath)
            B.Dispose()
            ' The path and point count are cleared so the next stroke traces a new figure.
            MyTracePath.Reset()
            NumOfPoints = 0
            picDrawOn.Refresh()
            G.SmoothingMode = SmoothingMode.None
        End If
    End Sub

    ''' <summary>
    ''' Draws the rectangle made by the drag on mouse-up, unless square shapes are on. The final
    ''' five assignments at the end run on every call, so the next drag starts from a 2 by 2 size at
    ''' the press point and FirstTime is cleared.
    ''' </summary>
    Private Sub MU_Rectangle()
        If MyRectangle = True And MySquareThings = False Then
            On Error Resume Next
            ' The first mouse-up and KidsMenu3 mode skip the drawing but still reach the reset at
            ' the end.
            If Not (KidsMenu3 = True Or FirstTime) Then
                ' A drag to the left or up moves the origin back by the width: pressing at x 200
                ' and releasing at 150 with Pwidth 50 gives Xstart 150.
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
                ' Solid and outline rectangles are complete after one call, so they jump straight
                ' to the shared refresh and reset.
                If MySolids Or MySolidRectangle Then
                    G.FillRectangle(Psolid, Xstart, Ystart, Pwidth, Pheight)
                    GoTo DoneRect
                ElseIf MyOutline Then
                    G.DrawRectangle(P, Xstart, Ystart, Pwidth, Pheight)
                    GoTo DoneRect
                End If
                Dim LGBR As LinearGradientBrush
                Dim R1 As Rectangle
                Dim R2 As Rectangle
                Dim R3 As Rectangle
                Dim LGBB As LinearGradientBrush
                Dim LGBH As LinearGradientBrush
                Dim LGBV As LinearGradientBrush
                Dim gpB As GraphicsPath
                Dim PathBrush As PathGradientBrush
                Dim surroundColors() As Color

                If MyTwoColor Then
                    ' The two colors are saved first and written back after the fills, so the
                    ' gradient modes leave PenColor and PrevColor as they were.
                    Dim Tc1 As Color = PenColor
                    Dim Tc2 As Color = PrevColor
                    Dim Bc1 As Color = PenColor
                    Dim Bc2 As Color = PrevColor
                    If MyBlends Then
                        R1 = New Rectangle(Xstart, Ystart, Pwidth, Pheight)
                        LGBR = New LinearGradientBrush(R1, Bc1, Bc2, MyLGM)
                        G.FillRectangle(LGBR, R1)
                        LGBR.Dispose()
                        picDrawOn.Refresh()
                    End If
                    If MyStripes Then
                        ' Stripe brushes are built on a rectangle only StripeSizeValue wide (or
                        ' tall), and a linear gradient brush repeats its pattern outside that
                        ' rectangle, so the fill shows repeated color bands.
                        R2 = New Rectangle(Xstart, Ystart, StripeSizeValue, Pwidth)
                        R3 = New Rectangle(Xstart, Ystart, Pwidth, StripeSizeValue)
                        If MyLGM = LGMH Then
                            LGBB = New LinearGradientBrush(R2, Bc1, Bc2, MyLGM)
                            G.FillRectangle(LGBB, Xstart, Ystart, Pwidth, Pheight)
                            LGBB.Dispose()
                            picDrawOn.Refresh()
                        ElseIf MyLGM = LGMV Then
                            LGBH = New LinearGradientBrush(R3, Bc1, Bc2, MyLGM)
                            G.FillRectangle(LGBH, Xstart, Ystart, Pwidth, Pheight)
                            LGBH.Dispose()
                            picDrawOn.Refresh()
                        ElseIf MyRectangle Then
                            LGBV = New LinearGradientBrush(R2, Bc1, Bc2, MyLGM)
                            G.FillRectangle(LGBV, Xstart, Ystart, Pwidth, Pheight)
                            LGBV.Dispose()
                            picDrawOn.Refresh()
                        End If
                    End If
                    PenColor = Tc1
                    PrevColor = Tc2
                    picDrawOn.Refresh()
                End If

                If MySurround Then
                    gpB = New GraphicsPath
                    ' The three lines run from the press corner across, down and back, and the
                    ' fill closes the figure, so the path covers the whole dragged area.
                    gpB.AddLine(New Point(Xdown, Ydown), New Point(xx, Ydown))
                    gpB.AddLine(New Point(xx, Ydown), New Point(xx, yy))
                    gpB.AddLine(New Point(xx, yy), New Point(Xdown, yy))

                    PathBrush = New PathGradientBrush(gpB)
                    PathBrush.CenterColor = PenColor
                    ' A single surround color spreads PrevColor around the whole edge while
                    ' PenColor sits at the center.
                    Dim cc() As Color = {PrevColor}
                    surroundColors = cc
                    PathBrush.SurroundColors = surroundColors

                    G.FillPath(PathBrush, gpB)
                    PathBrush.Dispose()
                    gpB.Dispose()
                    picDrawOn.Refresh()
                End If
DoneRect:       picDrawOn.Refresh()
                PXdown = 0
                PYdown = 0
                Pwidth = 0
                Pheight = 0
            End If
        End If
        Pwidth = 2
        Pheight = 2
        Xstart = Xdown
        Ystart = Ydown
        FirstTime = False
    End Sub

    ''' <summary>
    ''' Stamps the held image as a parallelogram around the mouse point, sized from the pen width
    ''' and the image's proportions. The longer side gets factor 1 and the shorter its ratio: a 200
    ''' by 100 image with pen width 2 gives YF 0.5, so the corners are (xx-26, yy-2), (xx+26, yy-2)
    ''' and (xx-26, yy+23).
    ''' </summary>
    Public Sub MU_Resize()
        If MyResize Then
            On Error Resume Next
            ' CheckForBitMap sets BitMaped; without a held bitmap nothing is drawn.
            CheckForBitMap()
            If BitMaped Then
                Dim Xf As Single
                Dim YF As Single
                If picHold.Image.Width > picHold.Image.Height Then
                    YF = picHold.Image.Height / picHold.Image.Width
                    Xf = 1
                Else
                    Xf = picHold.Image.Width / picHold.Image.Height
                    YF = 1
                End If

                Dim PW As Single = PenWidth
                ' DrawImage with three points maps them to the image's upper-left, upper-right and
                ' lower-left corners, and the fourth corner follows from them.
                Dim Ip(2) As Point
                Ip(0) = New Point(xx - (13 * PW * Xf), yy - (2 * PW * YF))
                Ip(1) = New Point((xx + (13 * PW * Xf)), yy - (2 * PW * YF))
                Ip(2) = New Point(xx - (13 * PW * Xf), yy + (23 * PW * YF))
                G.DrawImage(picHold.Image, Ip)
                picDrawOn.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the copied image through the rotation matrix, centered on the mouse point, then puts
    ''' the transform back to no rotation. With spin-crazy design on, the draw is skipped but the
    ''' reset still runs.
    ''' </summary>
    Public Sub MU_RotateAt()
        If MyRotateAt Or MySpinCrazyDesign Then
            On Error Resume Next
            If MySpinCrazyDesign = False Then
                G.Transform = myMatrix
                ' Subtracting half the image size makes the mouse point the center of the drawn
                ' image.
                xmid = CInt(xx - (CopyHold.Width / 2))
                ymid = CInt(yy - (CopyHold.Height / 2))

                rotatePoint = New PointF(xmid, ymid)
                G.DrawImage(CopyHold.Image, rotatePoint)
                picDrawOn.Refresh()
            End If
            myMatrix.Reset()
            WidthMsg = "  Rotation = " & CStr(RotateDegrees) & " Degrees"
            Text = FileNameMsg & SavedMsg & " >> " & TransparencyMsg & WidthMsg
            picDrawOn.Refresh()
            ' Rotating by zero degrees leaves the matrix unrotated, so G's transform goes back to
            ' no rotation before RotateDegrees is reloaded from InputRotateDegrees for the next
            ' rotation.
            RotateDegrees = 0
            myMatrix.RotateAt(RotateDegrees, rotatePoint, MatrixOrder.Append)
            G.Transform = myMatrix
            myMatrix.Reset()
            RotateDegrees = InputRotateDegrees
        End If
    End Sub

    ''' <summary>
    ''' Works like MU_Resize but is anchored at the press point instead of the release point and
    ''' uses a factor of 15 for the width, so with pen width 2 and a square image the stamp is 60
    ''' pixels wide and 50 tall.
    ''' </summary>
    Public Sub MU_Stretch()
        If MyStretch Then
            On Error Resume Next
            CheckForBitMap()
            If BitMaped Then
                Cursor.Current = Cursors.UpArrow
                Dim cpw As Single
                Dim YF As Single
                If picHold.Image.Width > picHold.Image.Height Then
                    YF = picHold.Image.Height / picHold.Image.Width
                    cpw = 1
                Else
                    cpw = picHold.Image.Width / picHold.Image.Height
                    YF = 1
                End If

                Dim SPH As Single = PenWidth
                Dim SPW As Single = PenWidth

                Dim Ip(2) As Point
                Ip(0) = New Point(Xdown - (15 * SPH * cpw), Ydown - (2 * SPW * YF))
                Ip(1) = New Point(Xdown + (15 * SPH * cpw), Ydown - (2 * SPW * YF))
                Ip(2) = New Point(Xdown - (15 * SPH * cpw), Ydown + (23 * SPW * YF))
                ' Smoothing is set only around this draw and turned off again afterwards.
                If LineSmoothing Then
                    G.SmoothingMode = SmoothingMode.AntiAlias
                Else
                    G.SmoothingMode = SmoothingMode.HighSpeed
                End If
                G.DrawImage(picHold.Image, Ip)
                G.SmoothingMode = Drawing2D.SmoothingMode.None
                picDrawOn.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the current picture as one of ten undo files on mouse-up, except in any kids menu
    ''' mode.
    ''' </summary>
    Private Sub MU_UnDoSave()
        On Error Resume Next
        If KidsMenu1 Or KidsMenu2 Or KidsMenu3 Then
            Exit Sub
        End If
        ' The slot number goes around from 1 to 10: after slot 10 comes slot 1, so the eleventh
        ' save overwrites the first. HighRedo keeps the highest slot used so far.
        picNumber += 1
        If picNumber = 11 Then picNumber = 1
        If picNumber > HighRedo Then HighRedo = picNumber
        TempName = "Temp" & CStr(picNumber)

        Dim SavePath As String
        Dim UndoImage As Image = New Bitmap(picDrawOn.Image, MyScreenWidth, MyScreenHeight)
        SavePath = Directory.GetCurrentDirectory()
        If MyOwnTexture Then SavePath = MyOwnTextureCPath
        Button4.Text = SavePath

        UndoImage.Dispose()
        ' The file is saved from the image shown in picDrawOn at its current size, not from the
        ' bitmap built at MyScreenWidth by MyScreenHeight.
        UndoImage = picDrawOn.Image
        SavePath = Directory.GetCurrentDirectory()
        ' The folder always comes from SaveCPath; the current-directory and texture paths chosen
        ' above affect only the button text.
        SavePath = SaveCPath
        ' With picNumber 3 this gives SaveCPath & "/TempUndo/Temp3.bmp"; the TempUndo folder must
        ' already exist under SaveCPath, or the save fails and On Error Resume Next skips it.
        Dim UndoFile As String = SavePath & "/TempUndo/" & TempName & ".bmp"
        UndoImage.Save(UndoFile)
    End Sub

#End Region

End Class
