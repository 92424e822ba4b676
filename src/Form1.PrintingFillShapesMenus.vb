' Menu click handlers on the main form that pick the current drawing mode: star style, text
' printing style, full-screen fill, and shape tools such as Bezier curves, circles, ellipses,
' rectangles and their two-colour blends. Most handlers follow one order: call TurnOff, set the
' mode flags, reload the saved width, colour and transparency for that tool family (LP*, LL* or
' LSS*), then set Checked and DefaultItem on the menu items and record LastMenu and LastFunction.
' Drawing itself happens elsewhere and reads these shared form fields, so most handlers only
' change state. Screen fill is the exception: it paints the whole canvas at once.
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text

Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Fig. 11-5 Logic"

#Region "Set Kids Drawing Stars----------------------------"

    ''' <summary>
    ''' Outline stars: of the four star modes, only the outline flag stays true, and both two-colour
    ''' flags are cleared. This handler also unchecks mnuShapesSetSolid, which the other star
    ''' handlers do not touch.
    ''' </summary>
    Private Sub mnuPlayingSetOutline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPlayingSetOutline.Click

        MyOutlinedStars = True
        MySolidStars = False
        MyMultiStars = False
        MyTwoColorStars = False
        MyTwoColorStar = False

        ' Only the Checked marks of the other star items are cleared here. Their DefaultItem marks
        ' stay as they were, except the two-colour item's, which is reset below.
        mnuPlayingSetSolid.Checked = False
        mnuPlayingSetMulti.Checked = False
        mnuShapesSetSolid.Checked = False

        mnuPlayingSetOutline.Checked = True

        ' ---------- [ STAR SHAPES TOOL STRIP BUTTON ] -----------
        mnuPlayingSetOutline.DefaultItem = True

        mnuPlayingSetTwo.Checked = False
        mnuPlayingSetTwo.DefaultItem = False

    End Sub

    ''' <summary>
    ''' Solid stars: the same pattern as the outline handler, but with MySolidStars as the only true
    ''' flag.
    ''' </summary>
    Private Sub mnuPlayingSetSolid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPlayingSetSolid.Click

        MyOutlinedStars = False
        MySolidStars = True
        MyMultiStars = False
        MyTwoColorStars = False
        MyTwoColorStar = False


        mnuPlayingSetOutline.Checked = False
        mnuPlayingSetMulti.Checked = False

        mnuPlayingSetSolid.Checked = True

        ' ---------- [ STAR SHAPES TOOL STRIP BUTTON ] -----------
        mnuPlayingSetSolid.DefaultItem = True

        mnuPlayingSetTwo.Checked = False
        mnuPlayingSetTwo.DefaultItem = False

    End Sub
    ''' <summary>
    ''' Two-colour stars also set MyMultiStars, so any code that tests MyMultiStars alone treats
    ''' this mode as multi-colour. It is told apart from plain multi only by MyTwoColorStars and
    ''' MyTwoColorStar.
    ''' </summary>
    Private Sub mnuPlayingSetTwo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPlayingSetTwo.Click

        MyOutlinedStars = False
        MySolidStars = False
        MyMultiStars = True
        MyTwoColorStars = True
        MyTwoColorStar = True


        mnuPlayingSetOutline.Checked = False
        mnuPlayingSetSolid.Checked = False
        mnuPlayingSetMulti.Checked = False

        ' The multi item loses its DefaultItem mark here because two-colour sits alongside it on
        ' the same star button.
        mnuPlayingSetMulti.DefaultItem = False

        mnuPlayingSetTwo.Checked = True

        ' ---------- [ STAR SHAPES TOOL STRIP BUTTON ] -----------
        mnuPlayingSetTwo.DefaultItem = True

    End Sub
    ''' <summary>
    ''' Multi-colour stars clear both two-colour flags. Switching here from two-colour mode
    ''' therefore leaves MyMultiStars as the only flag still set.
    ''' </summary>
    Private Sub mnuPlayingSetMulti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPlayingSetMulti.Click

        MyOutlinedStars = False
        MySolidStars = False
        MyMultiStars = True
        MyTwoColorStars = False
        MyTwoColorStar = False

        mnuPlayingSetOutline.Checked = False
        mnuPlayingSetSolid.Checked = False

        mnuPlayingSetMulti.Checked = True

        ' ---------- [ STAR SHAPES TOOL STRIP BUTTON ] -----------
        mnuPlayingSetMulti.DefaultItem = True

        mnuPlayingSetTwo.Checked = False
        mnuPlayingSetTwo.DefaultItem = False
    End Sub

#End Region

#Region "Printing KIDS setup -------------------------------"
    Private Sub mnuPrintingFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintingFont.Click
        ' The cursor is placed relative to the centre of the original resolution before the dialog
        ' opens. For example, at 1920×1080 it lands at (1070, 460). CInt rounds halves to even, so
        ' an odd width such as 1365 gives 682.5 + 110, which becomes 792.
        Dim I As Point = New Point(CInt(XResOriginal / 2 + 110), CInt(YResOriginal / 2 - 80))
        Cursor.Position = I
        setMenuWhiteTrue()

        ' The dialog opens with the canvas font already selected. If the user cancels,
        ' picDrawOn.Font is not changed.
        FontDialog1.Font = picDrawOn.Font

        If FontDialog1.ShowDialog() = DialogResult.OK Then
            picDrawOn.Font = FontDialog1.Font
            ' The status text shows the new point size. Refresh repaints the canvas so the message
            ' appears.
            WidthMsg = "  Font = " & picDrawOn.Font.Size
            picDrawOn.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Reloads the saved printing settings and then chooses a printing mode. The one-shot flags
    ''' KidsPrint1 and KidsPrint2 are cleared before they are used, so each sends the user to its
    ''' mode only once. Without them, the code falls back to one-colour printing whenever the
    ''' two-colour, one-colour-draw and two-colour-draw items are all unchecked. That includes the
    ''' case where one-colour or 3D was the checked item.
    ''' </summary>
    Private Sub mnuPrintingEnterText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintingEnterText.Click
        ' These are the same LP* values that CommonPrintingText restores. Loading them here makes
        ' them apply before SetPrint runs.
        PenWidth = LPW
        CurrentWidthIndex = LPI
        picDrawOn.Font = LPF
        PenColor = LPCC
        PrevColor = LPPC
        ColorSoftValue = LPT

        SetPrint()

        ' KidsPrint1 takes priority over KidsPrint2 when both are set. The flag that is not
        ' checked stays set for a later call.
        If KidsPrint1 = True Then
            KidsPrint1 = False

            mnuPrintingOneColor_Click(sender, e)
        ElseIf KidsPrint2 = True Then
            KidsPrint2 = False
            mnuPrinting1colorDraw_Click(sender, e)
        Else
            If mnuPrintingTwoColor.Checked = False Then

                If mnuPrinting1colorDraw.Checked = False Then
                    If mnuPrinting2colorDraw.Checked = False Then
                        mnuPrintingOneColor_Click(sender, e)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub mnuPrintingSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintingSize.Click
        ' Builds a new font with the current family and style, using PenWidth as its size. For
        ' example, PenWidth 24 gives a 24-point font. The Font constructor throws if the size is
        ' zero or less.
        picDrawOn.Font = New Font(picDrawOn.Font.FontFamily, PenWidth, picDrawOn.Font.Style)
        ' The font is stored in LPF, so later printing handlers, which reload LPF, keep this size.
        LPF = picDrawOn.Font
        WidthMsg = "  Font = " & CStr(PenWidth)
        picDrawOn.Refresh()
    End Sub

    ''' <summary>
    ''' 3D text sets My3DText after CommonPrintingText has run its reset, so the flag survives it.
    ''' </summary>
    Private Sub mnuPrinting3D_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrinting3D.Click
        CommonPrintingText()
        My3DText = True

        mnuPrinting3D.Checked = True
        ' ---------- [ PRINTING TOOL STRIP BUTTON ] -----------
        mnuPrinting3D.DefaultItem = True

        ' The five printing modes use LastMenu 6 with LastFunction 1 for one-colour, 2 for
        ' two-colour, 3 for one-colour draw, 4 for two-colour draw and 5 for 3D.
        LastMenu = 6
        LastFunction = 5

    End Sub

    ''' <summary>
    ''' One-colour printing sets no extra flag beyond the MyPrint flag that CommonPrintingText sets.
    ''' </summary>
    Private Sub mnuPrintingOneColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintingOneColor.Click
        CommonPrintingText()

        mnuPrintingOneColor.Checked = True
        ' ---------- [ PRINTING TOOL STRIP BUTTON ] -----------
        mnuPrintingOneColor.DefaultItem = True

        LastMenu = 6
        LastFunction = 1

    End Sub
    ''' <summary>
    ''' Shared setup for every printing mode. It calls TurnOff, sets MyPrint, reloads the LP* pen,
    ''' font, colour and transparency values, and clears Checked and DefaultItem on all five
    ''' printing items. Callers must call this first and mark their own item afterwards, because
    ''' calling it later would uncheck their selection.
    ''' </summary>
    Private Sub CommonPrintingText()
        TurnOff()
        MyPrint = True
        PenWidth = LPW
        CurrentWidthIndex = LPI
        picDrawOn.Font = LPF
        PenColor = LPCC
        PrevColor = LPPC
        ColorSoftValue = LPT

        mnuPrinting3D.Checked = False
        ' ---------- [ PRINTING TOOL STRIP BUTTON ] -----------
        mnuPrinting3D.DefaultItem = False

        mnuPrintingOneColor.Checked = False
        ' ---------- [ PRINTING TOOL STRIP BUTTON ] -----------
        mnuPrintingOneColor.DefaultItem = False

        mnuPrintingTwoColor.Checked = False
        ' ---------- [ PRINTING TOOL STRIP BUTTON ] -----------
        mnuPrintingTwoColor.DefaultItem = False

        mnuPrinting1colorDraw.Checked = False
        ' ---------- [ PRINTING TOOL STRIP BUTTON ] -----------
        mnuPrinting1colorDraw.DefaultItem = False

        mnuPrinting2colorDraw.Checked = False
        ' ---------- [ PRINTING TOOL STRIP BUTTON ] -----------
        mnuPrinting2colorDraw.DefaultItem = False

        ' The status text shows the size of the font just reloaded from LPF.
        WidthMsg = "  Font = " & picDrawOn.Font.Size

    End Sub

    ''' <summary>
    ''' Two-colour text sets MyTwoColorText once the shared reset has run.
    ''' </summary>
    Private Sub mnuPrintingTwoColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintingTwoColor.Click
        CommonPrintingText()

        MyTwoColorText = True

        mnuPrintingTwoColor.Checked = True
        ' ---------- [ PRINTING TOOL STRIP BUTTON ] -----------
        mnuPrintingTwoColor.DefaultItem = True

        LastMenu = 6
        LastFunction = 2

    End Sub

    ''' <summary>
    ''' One-colour draw combines MyPrint with MyPrintDraw. Setting MyPrint again repeats what
    ''' CommonPrintingText already did.
    ''' </summary>
    Private Sub mnuPrinting1colorDraw_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrinting1colorDraw.Click
        CommonPrintingText()
        MyPrint = True
        MyPrintDraw = True

        mnuPrinting1colorDraw.Checked = True
        ' ---------- [ PRINTING TOOL STRIP BUTTON ] -----------
        mnuPrinting1colorDraw.DefaultItem = True

        LastMenu = 6
        LastFunction = 3
    End Sub

    ''' <summary>
    ''' Two-colour draw sets both MyTwoColorText and MyPrintDraw, so it combines the flags of the
    ''' two-colour and one-colour-draw modes.
    ''' </summary>
    Private Sub mnuPrinting2colorDraw_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrinting2colorDraw.Click
        CommonPrintingText()
        MyPrint = True
        MyTwoColorText = True
        MyPrintDraw = True

        mnuPrinting2colorDraw.Checked = True
        ' ---------- [ PRINTING TOOL STRIP BUTTON ] -----------
        mnuPrinting2colorDraw.DefaultItem = True

        LastMenu = 6
        LastFunction = 4

    End Sub

#End Region


#Region "Shapes Screen Fill global ------------------------"

    ''' <summary>
    ''' Sets FromPathErase after TurnOff and updates the fill menu marks. It then passes the same
    ''' sender and arguments to mnuDrawPath_Click, so the path tool starts with this flag already
    ''' set.
    ''' </summary>
    Private Sub mnuScreenFillPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuScreenFillPath.Click
        TurnOff()
        FromPathErase = True
        mnuScreenFill.Checked = False
        ' ---------- [ DRAW TOOL STRIP BUTTON ] -----------
        mnuScreenFill.DefaultItem = False

        mnuFillFill.Checked = False
        ' ---------- [ DRAW TOOL STRIP BUTTON ] -----------
        mnuFillFill.DefaultItem = False

        mnuScreenFillPath.Checked = True
        ' ---------- [ DRAW TOOL STRIP BUTTON ] -----------
        mnuScreenFillPath.DefaultItem = True

        mnuDrawPath_Click(sender, e)
    End Sub

    Private Sub mnuScreenFill_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuScreenFill.Click
        ' Fills the whole canvas with PenColor, first offering to save unsaved work. The menu item
        ' is checked only while the handler runs, because both exits lead to StopClearing, which
        ' clears the check.
        Dim dr1 As Rectangle
        Dim sb As SolidBrush
        Dim Mybitmap As Bitmap
        Dim MyColor As Color
        mnuScreenFill.Checked = True
        ' ---------- [ DRAW TOOL STRIP BUTTON ] -----------
        mnuScreenFill.DefaultItem = True

        mnuFillFill.Checked = False
        ' ---------- [ DRAW TOOL STRIP BUTTON ] -----------
        mnuFillFill.DefaultItem = False

        MyFill = False

        ' If the intro view is showing, it is switched back to normal view before the canvas is
        ' painted.
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
        End If
        ' CLEARS PINK IMAGE BRUSH
        MyFuzzyBrush = False

        ' TheRaces is set to False just before it is tested, so the save prompt below depends only
        ' on IsSaved and flip.
        TheRaces = False
        labLeader.Visible = False

        ' ------ ASK TO SAVE [ current_image]
        If TheRaces = False Then
            If IsSaved = False Then
                If flip = False Then
                    ' Places the cursor near the message box, offset from the centre of the
                    ' original resolution in the same way as the font dialog.
                    Dim I As Point = New Point(CInt(XResOriginal / 2 - 70), CInt(YResOriginal / 2 + 80))
                    Cursor.Position = I
                    ShowCursor()
                    Dim t As MsgBoxResult = MsgBox("Do you want to SAVE this screen before clearing?",
                                                    MsgBoxStyle.YesNoCancel, "   IMAGE WILL BE LOST")
                    Select Case t
                        ' No goes straight to painting. Yes runs Save As and then reaches
                        ' PaintScreen by falling through. Cancel jumps past the fill, so the
                        ' canvas is left unchanged.
                        Case MsgBoxResult.No
                            GoTo PaintScreen
                        Case MsgBoxResult.Yes
                            mnuFileSaveAs_Click(sender, e)
                        Case MsgBoxResult.Cancel
                            GoTo StopClearing
                    End Select
                End If
            End If
        End If
PaintScreen:
        ' The canvas is about to change, so it is marked unsaved, including right after a Save As.
        IsSaved = False     ' MOVING THIS RESET
        ' The rectangle starts at the origin and covers MyScreenWidth by MyScreenHeight, drawn
        ' through the shared Graphics object G. The brush is disposed straight away because a new
        ' one is made on every fill.
        dr1 = New Rectangle(0, 0, MyScreenWidth, MyScreenHeight)
        sb = New SolidBrush(PenColor)
        G.FillRectangle(sb, dr1)
        sb.Dispose()
        picDrawOn.Refresh()

        ' MU_UnDoSave is called only after the fill and the refresh have finished.
        MU_UnDoSave()

        ' At full opacity (255), ScreenColor is simply PenColor. Otherwise the code copies the
        ' image, reads pixel (1, 1) after the fill and replaces its alpha with ColorSoftValue. For
        ' example, a pixel of (255, 200, 100, 50) with ColorSoftValue 128 gives ScreenColor (128,
        ' 200, 100, 50).
        If ColorSoftValue = 255 Then
            ScreenColor = PenColor
        Else
            Mybitmap = New Bitmap(picDrawOn.Image)
            MyColor = Mybitmap.GetPixel(1, 1)
            ScreenColor = Color.FromArgb(ColorSoftValue, MyColor)
            Mybitmap.Dispose()
        End If
' Reached both after a finished fill and after Cancel, so the fill item never stays checked or
' marked as default.
StopClearing:        ' ---------- [ DRAW TOOL STRIP BUTTON ] -----------
        mnuScreenFill.Checked = False
        mnuScreenFill.DefaultItem = False

    End Sub

#End Region

#Region "1 Shapes Command ------------------------------------"

    ''' <summary>
    ''' Single adjustable Bezier curve: reloads the line settings (LL*) and sets the curve-mode
    ''' flags so that only F13Curve1 is true. Psolid takes PrevColor. Unlike the 3D curve handler,
    ''' this one does not set LastMenu or LastFunction.
    ''' </summary>
    Private Sub mnuShapesBezierSingle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesBezierSingle.Click

        TurnOff()

        MyBezier = True
        mnuShapesBezierSingle.Checked = True

        PenWidth = LLW
        MyBezier1D = True
        LockBezier = False            ' JAN 04
        MyBezierSetting = True
        F13Line = False
        F13Curve1 = True
        F13Curve3 = False

        PenColor = LLCC
        PrevColor = LLPC
        ColorSoftValue = LLT
        Psolid.Color = PrevColor
        CurrentWidthIndex = LLI
        WidthMsg = "  Width = " & LLW
        TransparencyMsg = "  Transparency = " & LLT

        ' STANDARD BUTTON
        mnuShapesBezierSingle.DefaultItem = True

        ' MAIN FORM TOOL STRIP BUTTON
        mnuShapesAdjustableCurves.DefaultItem = True

        ' Clears the four P flags and sets CallFour, putting the curve back into its starting
        ' state each time the tool is chosen.
        P1on = False
        P2on = False
        P3on = False
        P4on = False
        CallFour = True


        ' Form4 is constructed only when frmCurve1 is Nothing. The local cForm is not used after
        ' that, and the form shown is whatever frmCurve1 refers to.
        If frmCurve1 Is Nothing Then
            Dim cForm As New Form4   'frmCurve1
        End If
        frmCurve1.Show()

    End Sub
    ''' <summary>
    ''' 3D Bezier always uses width 1 and width index 0, whatever width was saved. It does not
    ''' reload the LL* colour settings, and it sets F13Curve3 as the only true curve flag.
    ''' </summary>
    Private Sub mnuShapesBezier3D_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesBezier3D.Click

        TurnOff()
        MyBezier = True
        MyBezierSetting = True
        PenWidth = 1
        mnuShapesBezier3D.Checked = True
        WidthMsg = "  Width = 1"
        MyBezier3D = True
        CurrentWidthIndex = 0
        LockBezier = False            ' JAN 04
        F13Line = False
        F13Curve1 = False
        F13Curve3 = True

        ' STANDARD BUTTON
        mnuShapesBezier3D.DefaultItem = True
        ' Repaints so the status line shows the fixed width of 1.
        picDrawOn.Refresh()

        ' MAIN FORM TOOL STRIP BUTTON
        mnuShapesAdjustableCurves.DefaultItem = True

        P1on = False
        P2on = False
        P3on = False
        P4on = False
        CallFour = True


        If frmCurve1 Is Nothing Then
            Dim cForm As New Form4   'frmCurve1
        End If
        frmCurve1.Show()

        ' Shape tools record LastMenu 4. Bezier 3D uses LastFunction 27, and each other shape
        ' handler below uses its own number.
        LastMenu = 4
        LastFunction = 27
    End Sub

    ''' <summary>
    ''' Every shape handler in this region reloads the same LSS* width, index, colour,
    ''' previous-colour and transparency values. A width or colour saved under one shape therefore
    ''' carries over to all of them.
    ''' </summary>
    Private Sub mnuShapesCircleOutline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesCircleOutline.Click

        TurnOff()
        MyCircle = True
        MyOutline = True


        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  Width = " & LSSW

        ' ---------- [ REGULAR TOOL STRIP BUTTON ] -----------
        mnuShapesCircleOutline.Checked = True


        ' ------ PULL DOWN MENU DEFAULT BUTTONS
        mnuShapesCircle.DefaultItem = True
        ' ---------- [ SHAPES TOOL STRIP BUTTON ] -----------
        mnuShapesCircleOutline.DefaultItem = True


        ' Circle outline is function 8. Solid circle is 9, and the blended circles take 11 to 14.
        LastMenu = 4
        LastFunction = 8
    End Sub

    ''' <summary>
    ''' Solid circle sets MySolidCircle and shows SolidColor in the status text instead of a width.
    ''' </summary>
    Private Sub mnuShapesCircleSolid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesCircleSolid.Click

        TurnOff()
        MyCircle = True
        MySolidCircle = True


        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  SolidColor"

        ' ---------- [ REGULAR TOOL STRIP BUTTON ] -----------
        mnuShapesCircleSolid.Checked = True

        ' ------ PULL DOWN MENU DEFAULT BUTTONS
        mnuShapesCircle.DefaultItem = True
        ' ---------- [ SHAPES TOOL STRIP BUTTON ] -----------
        mnuShapesCircleSolid.DefaultItem = True


        LastMenu = 4
        LastFunction = 9
    End Sub

    ''' <summary>
    ''' Ellipse outline clears MyCircle explicitly after TurnOff so that the ellipse flag alone
    ''' selects the shape.
    ''' </summary>
    Private Sub mnuShapesEllipseOutline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesEllipseOutline.Click

        TurnOff()
        MyCircle = False
        MyEllipse = True
        MyOutline = True


        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  Width = " & LSSW

        ' ---------- [ REGULAR TOOL STRIP BUTTON ] -----------
        mnuShapesEllipseOutline.Checked = True

        ' ------ PULL DOWN MENU DEFAULT BUTTONS

        mnuShapesEllipse.DefaultItem = True
        ' ---------- [ SHAPES TOOL STRIP BUTTON ] -----------
        mnuShapesEllipseOutline.DefaultItem = True

        ' Ellipse outline is 15 and solid ellipse is 16. Blended ellipses take 18 to 20.
        LastMenu = 4
        LastFunction = 15
        ' F271 is set only by this handler.
        F271 = True
    End Sub

    ''' <summary>
    ''' Solid ellipse also clears MyCircle, matching the outline ellipse handler.
    ''' </summary>
    Private Sub mnuShapesEllipseSolid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesEllipseSolid.Click

        TurnOff()
        MyEllipse = True
        MyCircle = False
        MySolidEllipse = True


        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  Solid Ellipse"

        ' ---------- [ REGULAR TOOL STRIP BUTTON ] -----------
        mnuShapesEllipseSolid.Checked = True

        ' ------ PULL DOWN MENU DEFAULT BUTTONS

        mnuShapesEllipse.DefaultItem = True
        ' ---------- [ SHAPES TOOL STRIP BUTTON ] -----------
        mnuShapesEllipseSolid.DefaultItem = True

        LastMenu = 4
        LastFunction = 16
        ' F272 is set only by this handler.
        F272 = True

    End Sub

    ''' <summary>
    ''' Rectangle outline is the only handler here that zeroes Pwidth and Pheight.
    ''' </summary>
    Private Sub mnuShapesRectangleOutline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesRectangleOutline.Click

        TurnOff()
        MyRectangle = True
        MyOutline = True

        Pwidth = 0
        Pheight = 0

        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  Width = " & LSSW


        ' ---------- [ REGULAR TOOL STRIP BUTTON ] -----------
        mnuShapesRectangleOutline.Checked = True

        ' ------ PULL DOWN MENU DEFAULT BUTTONS
        mnuShapesRectangle.DefaultItem = True
        ' ---------- [ SHAPES TOOL STRIP BUTTON ] -----------
        mnuShapesRectangleOutline.DefaultItem = True

        ' Rectangle outline is function 1 and solid rectangle is 2. The blended rectangles take 4
        ' to 7.
        LastMenu = 4
        LastFunction = 1


    End Sub

    ''' <summary>
    ''' Solid rectangle sets MySolidRectangle and shows SolidColor in the status text instead of a
    ''' width.
    ''' </summary>
    Private Sub mnuShapesRectangleSolid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesRectangleSolid.Click

        TurnOff()
        MyRectangle = True
        MySolidRectangle = True

        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  SolidColor"

        ' ---------- [ REGULAR TOOL STRIP BUTTON ] -----------
        mnuShapesRectangleSolid.Checked = True


        ' ------ PULL DOWN MENU DEFAULT BUTTONS
        mnuShapesRectangle.DefaultItem = True

        ' ---------- [ SHAPES TOOL STRIP BUTTON ] -----------
        mnuShapesRectangleSolid.DefaultItem = True

        LastMenu = 4
        LastFunction = 2

    End Sub

#End Region

#Region "2 Blend color-Outline-----------------------------"
    '----------------------------------------------------   2 color
    Private Sub mnuShapesR2Color_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesR2Color.Click
        ' Generic two-colour rectangle: sets only the rectangle and two-colour flags, with no
        ' MyLGM direction or MyBlends. It marks the rectangle submenu as default but records no
        ' LastFunction and checks no item.
        TurnOff()
        MyRectangle = True
        MyTwoColor = True


        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  BlendColor"

        mnuShapesRectangle.DefaultItem = True

    End Sub

    ''' <summary>
    ''' Generic two-colour ellipse: sets only the shape and two-colour flags. It changes no menu
    ''' marks and records no LastMenu or LastFunction.
    ''' </summary>
    Private Sub mnuShapesE2Color_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesE2Color.Click
        TurnOff()
        MyEllipse = True
        MyTwoColor = True

        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  SurroundColor"

    End Sub

    ''' <summary>
    ''' Generic two-colour circle: works like the ellipse version, with the circle flag instead.
    ''' </summary>
    Private Sub mnuShapesC2Color_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesC2Color.Click
        TurnOff()
        MyCircle = True
        MyTwoColor = True


        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  SurroundColor"

    End Sub

    ''' <summary>
    ''' Horizontal blended rectangle. MyLGM and the matching lowercase MyLGMtype string are set
    ''' together, so whatever reads either one sees the same direction. The outline, solid and
    ''' surround flags are cleared again after TurnOff, so only MyBlends selects the fill style.
    ''' </summary>
    Private Sub mnuShapesR2Horizontal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesR2Horizontal.Click

        TurnOff()
        MyRectangle = True
        MyTwoColor = True

        MyLGM = LGMH

        MyOutline = False
        MySolidRectangle = False
        MySurround = False
        MyBlends = True
        MyLGMtype = "lgmh"

        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  BlendColor"


        ' ---------- [ REGULAR TOOL STRIP BUTTON ] -----------
        mnuShapesR2Horizontal.Checked = True

        ' ------ PULL DOWN MENU DEFAULT BUTTONS
        mnuShapesRectangle.DefaultItem = True
        ' Marks the whole chain as defaults: the rectangle submenu, the two-colour submenu and
        ' this direction item.
        mnuShapesR2Color.DefaultItem = True
        mnuShapesR2Horizontal.DefaultItem = True


        LastMenu = 4
        LastFunction = 4

    End Sub

    ''' <summary>
    ''' Vertical blended rectangle: pairs LGMV with "lgmv", and is otherwise the same as the
    ''' horizontal handler.
    ''' </summary>
    Private Sub mnuShapesR2Vertical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesR2Vertical.Click

        TurnOff()
        MyRectangle = True
        MyTwoColor = True
        MyLGM = LGMV
        MyOutline = False
        MySolidRectangle = False
        MySurround = False
        MyBlends = True
        MyLGMtype = "lgmv"


        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  BlendColor"

        ' ---------- [ REGULAR TOOL STRIP BUTTON ] -----------
        mnuShapesR2Vertical.Checked = True

        ' ------ PULL DOWN MENU DEFAULT BUTTONS
        mnuShapesRectangle.DefaultItem = True
        mnuShapesR2Color.DefaultItem = True
        mnuShapesR2Vertical.DefaultItem = True


        LastMenu = 4
        LastFunction = 5

    End Sub

    ''' <summary>
    ''' Forward blended rectangle: pairs LGMF with "lgmf".
    ''' </summary>
    Private Sub mnuShapesR2Fore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesR2Fore.Click

        TurnOff()
        MyRectangle = True
        MyTwoColor = True
        MyLGM = LGMF
        MyOutline = False
        MySolidRectangle = False
        MySurround = False
        MyBlends = True
        MyLGMtype = "lgmf"


        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  BlendColor"

        ' ---------- [ REGULAR TOOL STRIP BUTTON ] -----------
        mnuShapesR2Fore.Checked = True

        ' ------ PULL DOWN MENU DEFAULT BUTTONS
        mnuShapesRectangle.DefaultItem = True
        mnuShapesR2Color.DefaultItem = True
        mnuShapesR2Fore.DefaultItem = True


        LastMenu = 4
        LastFunction = 6


    End Sub

    ''' <summary>
    ''' Backward blended rectangle: pairs LGMB with "lgmb".
    ''' </summary>
    Private Sub mnuShapesR2Back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesR2Back.Click
        TurnOff()
        MyRectangle = True
        MyTwoColor = True
        MyLGM = LGMB
        MyOutline = False
        MySolidRectangle = False
        MySurround = False
        MyBlends = True
        MyLGMtype = "lgmb"

        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  BlendColor"

        ' ---------- [ REGULAR TOOL STRIP BUTTON ] -----------
        mnuShapesR2Back.Checked = True

        ' ------ PULL DOWN MENU DEFAULT BUTTONS
        mnuShapesRectangle.DefaultItem = True
        mnuShapesR2Color.DefaultItem = True
        mnuShapesR2Back.DefaultItem = True


        LastMenu = 4
        LastFunction = 7

    End Sub

    ''' <summary>
    ''' Horizontal blended circle: the same flag pattern as the rectangles, but clearing
    ''' MySolidCircle instead of MySolidRectangle.
    ''' </summary>
    Private Sub mnuShapesC2Horizontal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesC2Horizontal.Click

        TurnOff()
        MyCircle = True
        MyTwoColor = True

        MyLGM = LGMH
        MyOutline = False
        MySolidCircle = False
        MySurround = False
        MyBlends = True
        MyLGMtype = "lgmh"

        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  BlendColor"

        ' ---------- [ REGULAR STAR TOOL STRIP BUTTON ] -----------
        mnuShapesC2Horizontal.Checked = True

        ' ------ PULL DOWN MENU DEFAULT BUTTONS
        mnuShapesCircle.DefaultItem = True
        ' The circle blends set the direction item's default mark before the two-colour submenu's.
        ' The order makes no difference because each is a separate property.
        mnuShapesC2Horizontal.DefaultItem = True
        mnuShapesC2Color.DefaultItem = True


        LastMenu = 4
        LastFunction = 11

    End Sub

    ''' <summary>
    ''' Vertical blended circle, function 12.
    ''' </summary>
    Private Sub mnuShapesC2Vertical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesC2Vertical.Click

        TurnOff()
        MyCircle = True

        MyTwoColor = True

        MyLGM = LGMV

        MyOutline = False
        MySolidCircle = False
        MySurround = False
        MyBlends = True
        MyLGMtype = "lgmv"

        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  BlendColor"

        ' ---------- [ REGULAR STAR TOOL STRIP BUTTON ] -----------
        mnuShapesC2Vertical.Checked = True

        ' ------ PULL DOWN MENU DEFAULT BUTTONS
        mnuShapesCircle.DefaultItem = True
        mnuShapesC2Vertical.DefaultItem = True
        mnuShapesC2Color.DefaultItem = True


        LastMenu = 4
        LastFunction = 12

    End Sub

    ''' <summary>
    ''' Forward blended circle, function 13.
    ''' </summary>
    Private Sub mnuShapesC2ForWard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesC2ForWard.Click

        TurnOff()
        MyCircle = True

        MyTwoColor = True
        MyLGM = LGMF
        MyOutline = False
        MySolidCircle = False
        MySurround = False
        MyBlends = True
        MyLGMtype = "lgmf"

        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  BlendColor"

        ' ---------- [ REGULAR STAR TOOL STRIP BUTTON ] -----------
        mnuShapesC2ForWard.Checked = True

        ' ------ PULL DOWN MENU DEFAULT BUTTONS
        mnuShapesCircle.DefaultItem = True
        mnuShapesC2ForWard.DefaultItem = True
        mnuShapesC2Color.DefaultItem = True


        LastMenu = 4
        LastFunction = 13

    End Sub

    ''' <summary>
    ''' Backward blended circle, function 14.
    ''' </summary>
    Private Sub mnuShapesC2BackWard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesC2BackWard.Click

        TurnOff()
        MyCircle = True

        MyTwoColor = True
        MyLGM = LGMB
        MyOutline = False
        MySolidCircle = False
        MySurround = False
        MyBlends = True
        MyLGMtype = "lgmb"

        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  BlendColor"

        ' ---------- [ REGULAR STAR TOOL STRIP BUTTON ] -----------
        mnuShapesC2BackWard.Checked = True

        ' ------ PULL DOWN MENU DEFAULT BUTTONS
        mnuShapesCircle.DefaultItem = True
        mnuShapesC2BackWard.DefaultItem = True
        mnuShapesC2Color.DefaultItem = True


        LastMenu = 4
        LastFunction = 14

    End Sub

    ''' <summary>
    ''' Horizontal blended ellipse: the same pattern, clearing MySolidEllipse.
    ''' </summary>
    Private Sub mnuShapesE2Horizontal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesE2Horizontal.Click

        TurnOff()
        MyEllipse = True
        MyTwoColor = True
        MyLGM = LGMH
        MyOutline = False
        MySolidEllipse = False
        MySurround = False
        MyBlends = True
        MyLGMtype = "lgmh"


        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  BlendColor"

        ' ---------- [ REGULAR TOOL STRIP BUTTON ] -----------
        mnuShapesE2Horizontal.Checked = True

        ' ------ PULL DOWN MENU DEFAULT BUTTONS
        mnuShapesEllipse.DefaultItem = True
        mnuShapesE2Color.DefaultItem = True
        mnuShapesE2Horizontal.DefaultItem = True


        LastMenu = 4
        LastFunction = 18

    End Sub

    ''' <summary>
    ''' Vertical blended ellipse, function 19.
    ''' </summary>
    Private Sub mnuShapesE2Vertical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesE2Vertical.Click
        TurnOff()
        MyEllipse = True
        MyTwoColor = True
        MyLGM = LGMV
        MyOutline = False
        MySolidEllipse = False
        MySurround = False
        MyBlends = True
        MyLGMtype = "lgmv"

        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  BlendColor"

        ' ---------- [ REGULAR TOOL STRIP BUTTON ] -----------
        mnuShapesE2Vertical.Checked = True

        ' ------ PULL DOWN MENU DEFAULT BUTTONS
        mnuShapesEllipse.DefaultItem = True
        mnuShapesE2Color.DefaultItem = True
        mnuShapesE2Vertical.DefaultItem = True


        LastMenu = 4
        LastFunction = 19

    End Sub

    ''' <summary>
    ''' Forward blended ellipse, function 20. No backward ellipse handler appears among these
    ''' handlers.
    ''' </summary>
    Private Sub mnuShapesE2ForWard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShapesE2ForWard.Click

        TurnOff()
        MyEllipse = True
        MyTwoColor = True
        MyLGM = LGMF
        MyOutline = False
        MySolidEllipse = False
        MySurround = False
        MyBlends = True
        MyLGMtype = "lgmf"

        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST

        WidthMsg = "  BlendColor"

        ' ---------- [ REGULAR TOOL STRIP BUTTON ] -----------
        mnuShapesE2ForWard.Checked = True

        ' ------ PULL DOWN MENU DEFAULT BUTTONS
        mnuShapesEllipse.DefaultItem = True
        mnuShapesE2Color.DefaultItem = True
        mnuShapesE2ForWard.DefaultItem = True


        LastMenu = 4
        LastFunction = 20
        ' F274 is set only by this handler.
        F274 = True
    End Sub

#End Region

#End Region

End Class
