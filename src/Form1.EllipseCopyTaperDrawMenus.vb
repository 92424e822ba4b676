' Menu handlers and mouse steps for an ellipse copy tool, the taper, blend and 3D brush modes, and
' drawing with a copied image, all on one partial form. They share the form's mode flags, pen
' settings and the CopyHold, picHold and clipboard images. During a drag, MM_EllipseCopy draws a
' dashed preview, and MU_EllipseCopy then cuts the ellipse into CopyHold and switches to move
' mode. The 3D path runs mnuDrawCircle3D_Click, then mnuNewDraw_Click to paint a gradient brush
' image, then mnuEditDraw_Click to stamp that image. Draw3DChangeOnTheRun rebuilds the brush image
' when the width, transparency or color-change flags are set.
Option Strict Off
Option Explicit On

Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the live dashed ellipse preview while the button is held, drawing straight to the
    ''' screen surface so each Refresh erases the previous outline.
    ''' </summary>
    Private Sub MM_EllipseCopy()

        On Error Resume Next
        If MyEllipseCopy And MMdown Then
            Cursor.Current = System.Windows.Forms.Cursors.Hand
            ShowCursor()
            ' When KidsMenu1 is set, it is cleared and this one move draws no outline.
            If KidsMenu1 Then KidsMenu1 = False : Exit Sub

            picDrawOn.Refresh()
            ' Cycles the outline color on every move: 1 to 5 pick five colors, and after 5 the
            ' counter resets to 0, so the next move is 1 again (4 is not reset because the test is
            ' greater than 4).
            PathColor = PathColor + 1
            If PathColor = 1 Then P.Color = DeepSkyBlue

            If PathColor = 2 Then P.Color = DeepPink

            If PathColor = 3 Then P.Color = DarkRed

            If PathColor = 4 Then P.Color = DarkTurquoise
            If PathColor = 5 Then P.Color = DarkOrange
            If PathColor > 4 Then PathColor = 0
            P.Width = 3
            P.DashStyle = Drawing2D.DashStyle.DashDotDot
            Dim gEllipse As Drawing.Graphics = picDrawOn.CreateGraphics
            ' Width and height are measured from the press point to the current point, e.g. a
            ' press at (50,40) and pointer at (150,100) gives a 100 by 60 ellipse.
            gEllipse.DrawEllipse(P, Xdown, Ydown, xx - Xdown, yy - Ydown)
            gEllipse.Dispose()

            ' Keeps the preview bounds in the shared P fields for other code in the form.
            PXdown = Xdown
            PYdown = Ydown
            Pwidth = xx - Xdown
            Pheight = yy - Ydown
            FromFileRead = False
        End If
    End Sub

    '///////////////////////

    Private Sub MU_EllipseCopy(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Cbitmap As Bitmap
        Dim cloneFormat As Imaging.PixelFormat
        If MyEllipseCopy Then
            Dim Hold As Bitmap
            Dim gClip As System.Drawing.Graphics
            On Error Resume Next

            picDrawOn.CreateGraphics.DrawEllipse(P, Xdown, Ydown, xx - Xdown, yy - Ydown)
            LeftX = Xdown
            RightX = xx - Xdown
            TopY = Ydown
            BottomY = yy - Ydown
            ' picCurrent and picBackground get separate clones, so later drawing on the canvas
            ' does not change them.
            picCurrent.Image = CType(picDrawOn.Image.Clone, Bitmap)

            picCurrent.Refresh()
            picBackground.Image = CType(picDrawOn.Image.Clone, Bitmap)
            picBackground.Refresh()

            FromFileRead = False
            mnuEditSavePath.Checked = False

            Dim gp7 As New Drawing2D.GraphicsPath()
            gp7.AddEllipse(Xdown, Ydown, xx - Xdown, yy - Ydown)
            Dim gp As New Drawing2D.GraphicsPath()
            gp = gp7.Clone
            Dim bmpSave As Bitmap = CType(picCurrent.Image.Clone, Bitmap)
            Dim gg As Drawing.Graphics = Drawing.Graphics.FromImage(bmpSave)
            ' Hold is a fully transparent bitmap the size of the canvas; with the clip set to the
            ' ellipse path, DrawImage fills only the pixels inside the ellipse.
            Hold = New Bitmap(bmpSave.Width, bmpSave.Height)
            gClip = Graphics.FromImage(Hold)
            gClip.Clear(Color.FromArgb(0, Color.Transparent))
            gClip.SetClip(gp)
            gClip.DrawImage(picCurrent.Image, 0, 0)
            gClip.Dispose()
            gg.Dispose()
            bmpSave.Dispose()
            holdCurrentBitMap.Image = Hold
            holdCurrentBitMap.Refresh()

            MU_PathOneColor()
            PXdown = LeftX
            PYdown = TopY
            ' Abs gives a positive size whichever way the drag went, e.g. a press at x=150 and
            ' release at x=50 gives 100.
            Pwidth = Math.Abs(Xdown - xx)
            Pheight = Math.Abs(Ydown - yy)
            holdCurrentBitMap.CreateGraphics.DrawRectangle(P, LeftX, TopY, Pwidth, Pheight)
            holdCurrentBitMap.Refresh()

            Dim width1 As Integer = Pwidth
            Dim height1 As Integer = Pheight
            ' The P fields are zeroed after their values are kept in width1 and height1.
            PXdown = 0
            PYdown = 0
            Pwidth = 0
            Pheight = 0

            Dim bmp As Bitmap
            Dim CloneRect As RectangleF
            bmp = New Bitmap(holdCurrentBitMap.Image)


            ' Min puts the crop at the top-left corner of the drag, e.g. a press at (50,40) and
            ' release at (150,100) crops the rectangle (50,40,100,60).
            CloneRect = New RectangleF(Math.Min(Xdown, xx), Math.Min(Ydown, yy), width1, height1)

            cloneFormat = bmp.PixelFormat
            ' Clone throws if CloneRect reaches outside bmp. The copy is then abandoned so
            ' the earlier cloneBitmap is not used.
            Err.Clear()
            cloneBitmap = bmp.Clone(CloneRect, cloneFormat)
            If Err.Number <> 0 Then
                bmp.Dispose()
                Hold.Dispose()
                picDrawOn.Refresh()
                Exit Sub
            End If

            bmp.Dispose()
            Hold.Dispose()

            ' picHold and CopyHold are both given the cropped bitmap and sized to it.
            picHold.Width = width1
            picHold.Height = height1
            picHold.Image = cloneBitmap
            picHold.Refresh()

            CopyHold.Width = width1
            CopyHold.Height = height1
            CopyHold.Image = cloneBitmap
            CopyHold.Refresh()

            ' In mask mode, pixels that exactly match the pen color at the current alpha become
            ' transparent. TempMaskON then keeps Draw3DChangeOnTheRun from rebuilding CopyHold out
            ' of picHold, which holds the unmasked copy.
            If MyEllipseMaskCopy Then
                Cbitmap = New Bitmap(CopyHold.Image)
                Cbitmap.MakeTransparent(Color.FromArgb(ColorSoftValue, PenColor))
                CopyHold.Image = Cbitmap
                TempMaskON = True
            End If

            ' The clipboard gets its own clone, and the True argument keeps the data on the
            ' clipboard after the program exits.
            Clipboard.SetDataObject(CType(CopyHold.Image.Clone, Bitmap), True)
            Fcopy = True

            mnuEditMove_Click(sender, e)
            gp.Reset()
            picDrawOn.Refresh()
            SetUpForSwirl(sender, e)

        End If
    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////////
    '*****************************
    'DRAWING
    Private Sub mnuThingsFan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsFan.Click
        ' Turns on the wing drawing mode with a 1-pixel pen, width index 0.
        TurnOff()
        MyWings = True
        PenWidth = 1
        CurrentWidthIndex = 0
        WidthMsg = "  Width = 1"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Cross
        picDrawOn.Refresh()

        mnuThingsFan.Checked = True
        mnuThingsFan.DefaultItem = True
        ' Stores the menu and function codes 7 and 21 in the shared LastMenu and LastFunction
        ' fields.
        LastMenu = 7
        LastFunction = 21
    End Sub
    '/////////////////////
    Private Sub mnuEditResumeHdg_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles mnuEditResumeHdg.DrawItem
        Dim vnrectText As System.Drawing.RectangleF
        Dim MyFont As Font
        ' The first Font argument is a family name, and the label text itself is passed there.
        MyFont = New Font("***  EXIT REPEATING FUNCTIONS ***", 8, FontStyle.Bold)
        vnrectText = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        e.Graphics.FillRectangle(System.Drawing.Brushes.LightYellow, vnrectText)
        e.Graphics.DrawString("***  EXIT REPEATING FUNCTIONS ***", MyFont, System.Drawing.Brushes.Red, vnrectText)
        MyFont.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the owner-drawn item to the measured text; CType rounds the Single sizes to whole
    ''' pixels.
    ''' </summary>
    Private Sub mnuEditResumeHdg_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles mnuEditResumeHdg.MeasureItem
        Dim MyFont As Font
        MyFont = New Font("***  EXIT REPEATING FUNCTIONS ***", 8, FontStyle.Bold)
        controlsSize = e.Graphics.MeasureString("***  EXIT REPEATING FUNCTIONS ***", MyFont)
        e.ItemHeight = CType(controlsSize.Height, Integer)
        e.ItemWidth = CType(controlsSize.Width, Integer)
    End Sub

    '////////////////////////////////
    Private Sub EditCopyClipBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditCopyClipBoard.Click
        ' Loads whatever bitmap is on the clipboard into CopyHold, then enters move mode with it;
        ' errors while reading the clipboard are skipped.
        On Error Resume Next
        TurnOff()
        CopyHold.Image = Clipboard.GetDataObject.GetData(DataFormats.Bitmap)
        mnuEditMove_Click(sender, e)
    End Sub
    '//////////////////////
    Private Sub mnuViewLayersON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewLayersON.Click
        ' Leaves the intro view if it is showing, then shows the layers window.
        On Error Resume Next
        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
        End If
        CallTwentySix = True

        ' A new Form28 is created only when frmLayers is Nothing; errors in the calls that follow
        ' are skipped by On Error Resume Next.
        If frmLayers Is Nothing Then
            Dim f28 As New Form28()
        End If
        frmLayers.Activate()
        frmLayers.Visible = True
        SeeForm28 = True
        setMenuWhite(sender, e)
        menuRedraw()
        picDrawOn.Refresh()
    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////////
    '******TAPER ********

    Private Sub mnuDrawTaperChanging_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawTaperChanging.Click
        TurnOff()
        MyTaper = True

        PenWidth = 2

        MyTaperSolid = False
        I = 0
        CurrentWidthIndex = 1
        WidthMsg = "  Width = 2"
        mnuDrawTaperChanging.Checked = True
        mnuDrawTaperChanging.DefaultItem = True
        mnuKidsDraws.DefaultItem = True
        mnuDrawTapered.DefaultItem = True
        LastMenu = 7
        LastFunction = 14

    End Sub
    '/////////////////////////////


    Private Sub mnuDrawTaperSolid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawTaperSolid.Click
        ' Turns on the solid taper and restores its last pen color, previous color, transparency
        ' and width from the LTD fields.
        TurnOff()
        MyTaper = True
        MyTaperSolid = True

        PenColor = LTDCC
        PrevColor = LTDPC
        ColorSoftValue = LTDT
        PenWidth = LTDW
        CurrentWidthIndex = LTDI
        WidthMsg = "  Width = " & LTDW
        TransparencyMsg = "  Transparency = " & LTDT

        mnuDrawTaperSolid.Checked = True
        mnuDrawTaperSolid.DefaultItem = True
        mnuKidsDraws.DefaultItem = True
        mnuDrawTapered.DefaultItem = True
        LastMenu = 7
        LastFunction = 13
    End Sub


    Private Sub mnuThingsTaperedBlend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Each of the three blend wrappers sets the taper width to 2 (index 1) and then calls the
    ''' matching one-way handler, which copies those values into PenWidth.
    ''' </summary>
    Private Sub mnuThingsTaperedBlendSlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsTaperedBlendSlow.Click

        LFTW = 2
        LFTI = 1
        WidthMsg = "  Width = " & 2
        mnuDrawingTaperBlendOneWaySlow_Click(sender, e)
        ' Set after the call, so full opacity holds whatever the called handler leaves.
        ColorSoftValue = 255
    End Sub
    Private Sub mnuThingsTaperedBlendMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsTaperedBlendMedium.Click

        LFTW = 2
        LFTI = 1
        WidthMsg = "  Width = " & 2
        mnuDrawingTaperBlendOneWayMedium_Click(sender, e)
        ColorSoftValue = 255
    End Sub
    Private Sub mnuThingsTaperedBlendFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsTaperedBlendFast.Click
        LFTW = 2
        LFTI = 1
        WidthMsg = "  Width = " & 2
        mnuDrawingTaperBlendOneWayFast_Click(sender, e)
        ColorSoftValue = 255
    End Sub
    ''' <summary>
    ''' One-way taper blend at speed 6. The medium and fast handlers below differ only in speed (3
    ''' and 0), the menu item they check and the function code.
    ''' </summary>
    Private Sub mnuDrawingTaperBlendOneWaySlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Runs the shared blend setup before the taper flags and width are applied.
        commonBlendToPrevious()
        WidthMsg = "  Width = " & LFTW
        TaperBlend = True

        TaperBlendOneWay = True
        BlendSpeed = 6
        PenWidth = LFTW
        CurrentWidthIndex = LFTI
        mnuDrawBlendTaper1.DefaultItem = True

        mnuDrawTaperedLines.DefaultItem = True
        mnuThingsTaperedBlend.DefaultItem = True
        mnuThingsTaperedBlendSlow.DefaultItem = True
        mnuThingsTaperedBlendSlow.Checked = True
        LastMenu = 2
        LastFunction = 24

    End Sub
    Private Sub mnuDrawingTaperBlendOneWayMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        commonBlendToPrevious()
        TaperBlend = True
        TaperBlendOneWay = True
        BlendSpeed = 3
        PenWidth = LFTW
        CurrentWidthIndex = LFTI
        WidthMsg = "  Width = " & LFTW

        mnuDrawBlendTaper1.DefaultItem = True
        mnuDrawTaperedLines.DefaultItem = True
        mnuThingsTaperedBlend.DefaultItem = True
        mnuThingsTaperedBlendMedium.DefaultItem = True
        mnuThingsTaperedBlendMedium.Checked = True
        LastMenu = 2
        LastFunction = 25

    End Sub
    Private Sub mnuDrawingTaperBlendOneWayFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        commonBlendToPrevious()
        TaperBlend = True
        TaperBlendOneWay = True
        BlendSpeed = 0
        PenWidth = LFTW
        CurrentWidthIndex = LFTI
        WidthMsg = "  Width = " & LFTW

        mnuDrawBlendTaper1.DefaultItem = True
        mnuDrawTaperedLines.DefaultItem = True
        mnuThingsTaperedBlend.DefaultItem = True
        mnuThingsTaperedBlendFast.DefaultItem = True
        mnuThingsTaperedBlendFast.Checked = True
        LastMenu = 2
        LastFunction = 26

    End Sub

    '///////////////////////////
    Private Sub mnuThingsTaperSmallLarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsTaperSmallLarge.Click
        ' Does the same restore from the LTD fields as the solid taper handler and stores the same
        ' codes 7 and 13, but checks the small-to-large item instead.
        TurnOff()
        MyTaper = True
        MyTaperSolid = True
        PenColor = LTDCC
        PrevColor = LTDPC
        ColorSoftValue = LTDT
        PenWidth = LTDW
        CurrentWidthIndex = LTDI
        WidthMsg = "  Width = " & LTDW
        TransparencyMsg = "  Transparency = " & LTDT

        mnuThingsTaperSmallLarge.Checked = True
        mnuThingsTaperSmallLarge.DefaultItem = True
        LastMenu = 7
        LastFunction = 13

    End Sub
    '///////////////////////

    Private Sub mnuThingsTaperLargeSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsTaperLargeSmall.Click
        ' Turns on the large-to-small taper and restores its width, colors and transparency from
        ' the LPB3T fields.
        TurnOff()
        MyTaperBack = True
        mnuThingsTaperLargeSmall.Checked = True
        mnuThingsTaperLargeSmall.DefaultItem = True
        WidthMsg = "  Width = " & LPB3TW
        PenWidth = LPB3TW
        PenColor = LPB3TCC
        PrevColor = LPB3TPC
        ColorSoftValue = LPB3TT
        ' Trans mirrors the restored transparency, Cnt100 starts at 10, and TPW2 keeps the
        ' starting width.
        Trans = ColorSoftValue

        Cnt100 = 10
        TPW2 = PenWidth
        CurrentWidthIndex = LPB3TI
        WidthMsg = "  Width = " & LPB3TW
        TransparencyMsg = "  Color = Variable"
        picDrawOn.Refresh()
        LastMenu = 5
        LastFunction = 7
    End Sub
    'PAINTSHOP DRAWS PAINT 
    Private Sub mnuPaintingSoftTapered_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Sprays only while the multi-color spray mode is on and the button is down. The current
        ' width and transparency are first saved to the LSPM fields.
        If MyMultiColorSpray Then
            On Error Resume Next
            Dim meX As Integer
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.UpArrow

            ShowCursor()
            If MMdown = False Then Exit Sub
            LSPMI = CurrentWidthIndex
            LSPMW = PenWidth
            LSPMT = ColorSoftValue
            If PaintLowVolume Then
                meX = 3
            Else
                meX = 15
            End If

            For I = 1 To 5

                ' Each dab gets random offsets from 0 to PenWidth and a random size from 0 to 35
                ' pixels.
                xmod = Rnd() * PenWidth
                ymod = Rnd() * PenWidth
                PaintThickness = Rnd() * 35

                ' Takes one alpha step off each dab, e.g. 200 becomes Int(199.9) = 199; when this
                ' reaches 0 it is reset to 25.
                ColorSoftValue = Int(ColorSoftValue - 0.1)
                If ColorSoftValue = 0 Then ColorSoftValue = 25
                Dim MMcolor As System.Drawing.Color
                ' flip alternates the dabs between the pen color at the current alpha and the
                ' previous color at alpha 5.
                If flip Then
                    flip = False

                    MMcolor = PenColor

                    MMcolor = Color.FromArgb(ColorSoftValue, MMcolor)

                Else
                    flip = True
                    MMcolor = PrevColor
                    MMcolor = Color.FromArgb(5, MMcolor)
                End If

                Dim backBrush As New SolidBrush(MMcolor)
                ' Two dabs are placed mirror-wise left and right of the pointer, 3 pixels above
                ' it, on the shared graphics G.
                G.FillEllipse(backBrush, xx - xmod, yy - ymod - 3, PaintThickness, PaintThickness)
                G.FillEllipse(backBrush, xx + xmod, yy - ymod - 3, PaintThickness, PaintThickness)

                backBrush.Dispose() 'Dispose of paintbrush
            Next
            picDrawOn.Refresh()
        End If
    End Sub

    Private Sub mnuDraw3D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDraw3D.Click
        mnuDrawCircle3D_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Sets up the round 3D brush: leaves the intro view if needed, restores the LD3 settings,
    ''' builds the brush image and starts drawing with it.
    ''' </summary>
    Private Sub mnuDrawCircle3D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If MyIntroON Then MyIntroON = False : mnuPicViewNormal_Click(sender, e) : mnuEditClear_Click(sender, e)
        picDrawOn.Refresh()
        ' Draw3D is set both before and after TurnOff and the refresh, so it is true when the
        ' method ends.
        Draw3D = True
        TurnOff()
        If MyIntroON Then MyIntroON = False : mnuPicViewNormal_Click(sender, e)

        PenColor = LD3CC
        PrevColor = LD3PC
        ColorSoftValue = LD3T
        PenWidth = LD3W
        CurrentWidthIndex = LD3I
        WidthMsg = "  Width = " & LD3W
        TransparencyMsg = "  Transparency = " & LD3T

        picDrawOn.Refresh()

        Draw3D = True

        mnuDraw3D.DefaultItem = True
        mnuDraw3D.Checked = True

        LastMenu = 2
        LastFunction = 21
        ' Only the circle shape flag is left on, so mnuNewDraw_Click keeps the width and height
        ' equal.
        ThreeDcircle = True
        ThreeDellipseV = False
        ThreeDellipse = False

        ' From3D makes mnuEditDraw_Click skip TurnOff, so the 3D flags set here survive into
        ' drawing mode.
        From3D = True
        mnuNewDraw_Click(sender, e)
        ' The menu codes are stored again after mnuNewDraw_Click.
        LastMenu = 2
        LastFunction = 21

    End Sub

    ''' <summary>
    ''' Paints an ellipse filled with a linear gradient from the pen color to the previous color
    ''' into ThreeDhold. It publishes that image through CopyHold and the clipboard, then starts
    ''' drawing with it.
    ''' </summary>
    Private Sub mnuNewDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next

        Dim col1 As Color
        Dim col2 As Color
        Dim Hpy As Integer
        Dim Hpx As Integer
        Dim rect As Rectangle
        Dim SaveColor As Color
        Dim SavePrevColor As Color

        SaveColor = PenColor
        SavePrevColor = PrevColor
        col1 = PenColor
        col2 = PrevColor

        ' The brush is at least 4 pixels. Its height is halved for the flat ellipse, or its width
        ' for the upright one, e.g. PenWidth 20 gives 20 by 10. CType rounds halves to even, so 5
        ' gives 2.
        If PenWidth < 4 Then PenWidth = 4
        Hpx = PenWidth
        Hpy = PenWidth
        If ThreeDellipse Then Hpy = CType(Hpx / 2, Integer)
        If ThreeDellipseV Then Hpx = CType(Hpy / 2, Integer)

        Dim rect11 As New Rectangle(0, 0, Hpx, Hpy)
        rect = rect11

        ' The type string picks the gradient direction; any other string keeps the current MyLGM.
        If MyLGMtype = "lgmv" Then MyLGM = LGMV
        If MyLGMtype = "lgmh" Then MyLGM = LGMH
        If MyLGMtype = "lgmf" Then MyLGM = LGMF
        If MyLGMtype = "lgmb" Then MyLGM = LGMB

        Dim lineGradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush(rect, col1, col2, MyLGM)

        ThreeDhold.Width = Hpx
        ThreeDhold.Height = Hpy
        G99 = GetGRaphicsObject(ThreeDhold)

        G99.FillEllipse(lineGradientBrush, rect)


        lineGradientBrush.Dispose()
        ThreeDhold.Refresh()

        ' CopyHold is given the same image object as ThreeDhold, not a copy.
        CopyHold.Image = ThreeDhold.Image
        CopyHold.Refresh()
        Clipboard.SetDataObject(CopyHold.Image)
        mnuEditDraw_Click(sender, e)
        G99.Dispose()

    End Sub

    '//////////////////
    Private Sub mnuEditSwirlyDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSwirlyDraw.Click
        ' Enters normal image drawing first, then switches it to swirly mode with the brush width
        ' set to the held image's width and full opacity.
        mnuEditDraw_Click_1(sender, e)

        My3DSwirly = True
        PenWidth = picHold.Width
        ColorSoftValue = 255
        ' Rebuilds the brush only if a width or transparency change is pending.
        Draw3DChangeOnTheRun(sender, e)
        mnuEditDraw.Checked = False

        mnuEditDraw.DefaultItem = False
        mnuEditSwirlyDraw.Checked = True
        mnuEditSwirlyDraw.DefaultItem = True
        ' The menu codes are stored only when move-while-rotating is off.
        If MoveWhileRotating = False Then
            LastMenu = 2
            LastFunction = 0
        End If

    End Sub
    '////////////////
    Private Sub mnuEditDraw_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditDraw.Click
        TurnOff()
        mnuEditDraw_Click(sender, e)

        mnuEditDraw.Checked = True
        mnuEditDraw.DefaultItem = True

    End Sub

    ''' <summary>
    ''' Starts drawing by stamping the copied image; it exits when CheckForBitMap reports no bitmap.
    ''' Unlike mnuEditDraw_Click, it always runs TurnOff and sets MyDrawCopiedImage.
    ''' </summary>
    Private Sub mnuDrawWithCopiedImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrawWithCopiedImage.Click
        On Error Resume Next
        CheckForBitMap()
        If BitMaped = False Then Exit Sub
        TurnOff()

        TransHold.Image = CopyHold.Image
        TransHold.Refresh()

        MyMoveTransparent = True

        MyDrawCopiedImage = True
        MyMoveNow = True
        MyMoveDrawNow = True
        MoveContinuous = True

        mnuDrawWithCopiedImage.Checked = True
        mnuDrawWithCopiedImage.DefaultItem = True
        ' Non-swirly drawing stores codes 1 and 1; swirly drawing stores 2 and 0, but only when
        ' move-while-rotating is off.
        If My3DSwirly = False Then LastMenu = 1 : LastFunction = 1
        If My3DSwirly And MoveWhileRotating = False Then LastMenu = 2 : LastFunction = 0

    End Sub

    '/////////////


    Private Sub mnuEditDraw_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Enters continuous stamping with the CopyHold image and exits when there is no bitmap.
        On Error Resume Next
        '*************
        CheckForBitMap()
        If BitMaped = False Then Exit Sub
        ' TurnOff is skipped for the 3D, crop circle, shadow, SmoothCircleIII and cloud modes, so
        ' their flags stay set while they stamp their images.
        If From3D = False And MyCropCircles = False _
And ShadowDraw = False And SmoothCircleIII = False _
And CartoonClouds = False Then TurnOff()
        '*************

        If MoveContinuous = False Then

            TransHold.Image = CopyHold.Image
            TransHold.Refresh()

            MyMoveTransparent = True
        End If

        MyMoveNow = True
        MyMoveDrawNow = True
        MoveContinuous = True
        If My3DSwirly = False Then LastMenu = 1 : LastFunction = 1
        If My3DSwirly And MoveWhileRotating = False Then LastMenu = 2 : LastFunction = 0
    End Sub


    ''' <summary>
    ''' While drawing with a copied image, replaces CopyHold's image with a new bitmap copy and
    ''' shares it with picHold and the clipboard.
    ''' </summary>
    Private Sub MM_TryCrops(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If MyDrawCopiedImage Then
            picHold.Image = CopyHold.Image
            CopyHold.Refresh()
            picHold.Refresh()
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            MyCopyHoldBitMap = New Bitmap(CopyHold.Image)
            CopyHold.Image = MyCopyHoldBitMap
            Dim scaledImage As New Bitmap(CopyHold.Image)
            CopyHold.Image = scaledImage
            CopyHold.Refresh()
            picHold.Image = scaledImage
            picHold.Refresh()

            Clipboard.SetDataObject(CopyHold.Image)
        End If

    End Sub
    '/////////////////

    Private Sub Draw3DChangeOnTheRun(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' When the width or transparency changes while stamping a copied image or swirling,
        ' CopyHold is resized and put back on the clipboard, and all change flags are cleared.
        If (WidthValChange Or TransValChange) And (MyDrawCopiedImage Or My3DSwirly) Then
            If TempMaskON = False Then
                DrawImageResize(sender, e)
            End If
            ' Swirly mode also resets its rotation points and marks the next crop circle as the
            ' first.
            If My3DSwirly Then MM_SetRotatePoints() : FirstCropCircle = True

            Clipboard.SetDataObject(CopyHold.Image)
            ColorValChange = False
            TransValChange = False
            WidthValChange = False
        Else
            ' In 3D mode, a new width is saved into the LD3 fields and the brush is rebuilt. The
            ' check against PrevPenWithValue skips the rebuild when the width has not really
            ' changed.
            If WidthValChange And Draw3D Then
                If PenWidth = PrevPenWithValue Then
                Else
                    PrevPenWithValue = PenWidth
                    LD3W = PenWidth
                    LD3I = CurrentWidthIndex
                    LD3CC = PenColor
                    LD3PC = PrevColor
                    LD3T = ColorSoftValue
                    mnuDrawCircle3D_Click(sender, e)

                    WidthValChange = False

                End If
            End If
            ' A transparency or color change in 3D mode saves the new colors and rebuilds the
            ' brush. Otherwise all three change flags are cleared.
            If (TransValChange Or ColorValChange) And Draw3D Then
                LD3CC = PenColor
                LD3PC = PrevColor
                LD3T = ColorSoftValue


                mnuDrawCircle3D_Click(sender, e)
                ColorValChange = False
                TransValChange = False

                If My3DSwirly Then FirstCropCircle = True
            Else
                ColorValChange = False
                TransValChange = False
                WidthValChange = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Scales picHold's image into CopyHold at the pen width, keeping its aspect ratio, e.g. a 100
    ''' by 60 image at PenWidth 40 gives 0.6 × 40 = 24, so 40 by 24.
    ''' </summary>
    Private Sub DrawImageResize(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error Resume Next
        Dim img As Image
        Dim objwidth As Object
        Dim intwidth As Integer
        Dim intheight As Integer
        Dim Expand2 As Single
        Dim Expand1 As Single
        intwidth = picHold.Image.Width
        intheight = picHold.Image.Height

        Expand1 = intheight / intwidth
        intwidth = PenWidth
        Expand2 = 1
        intheight = CType(PenWidth * Expand1, Integer)

        objwidth = intheight
        ' The new Bitmap copies the image drawn at the new size, so picHold keeps its original
        ' image.
        img = New Bitmap(picHold.Image, intwidth, intheight)

        CopyHold.Image = img
        CopyHold.Refresh()


    End Sub

End Class
