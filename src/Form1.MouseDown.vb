' Handles a press on the drawing picture box. It first resets the shared stroke state: the down
' point, the bounding extents, the first-event flags, the title text and the rainbow menu checks.
' It then offers the press to a chain of tool helpers, each of which returns at once unless its
' own mode flag is set. After the first active mode the handler jumps to Continue_MD, so the order
' of the chain decides which mode wins. The helpers read and write form-level fields such as
' Xdown, Ydown, PenColor, PrevColor, the pen P and the graphics G, so the down point must be
' stored before any helper runs.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Color


Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "picDrawOn_MouseDown"
    Private Sub picDrawOn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDrawOn.MouseDown
        ' With On Error Resume Next, a failing statement, such as GetPixel outside the image, is
        ' skipped and the handler carries on with the next line instead of raising.
        On Error Resume Next

        ' In 3D mode, a rainbow or non-normal color scheme marks the color value as changed before
        ' SetColorScheme rebuilds the scheme; oil mode rebuilds it as well.
        If Draw3D And MyRainBow Then ColorValChange = True

        If Draw3D And NormalColors = False Then ColorValChange = True

        If Draw3D Then SetColorScheme()

        If MyOil Then SetColorScheme()

        labPleaseWait.Visible = False

        ' Rainbow with non-normal colors is switched back through the same menu handlers a user
        ' would click, first to normal colors and then rainbow on, passing this event's sender and
        ' args.
        If MyRainBow And NormalColors = False Then
            mnuPaintingColorNormal_Click(sender, e)
            mnuDrawRainBowOn_Click(sender, e)
        End If

        ' ReturnFromKM swallows exactly one press: the flag is cleared and the press does nothing
        ' more, not even hiding the cursor.
        If ReturnFromKM Then ReturnFromKM = False : Exit Sub

        HideCursor()


        If MyIntroON Then
            MyIntroON = False
            mnuPicViewNormal_Click(sender, e)
        End If


        ' Reads the live button state rather than e.Button, and only a right button pressed alone
        ' compares equal. A right press just records RightMouse and leaves before IsSaved is
        ' cleared, so it never marks the picture unsaved.
        If System.Windows.Forms.Control.MouseButtons = System.Windows.Forms.MouseButtons.Right Then


            RightMouse = True


            Exit Sub
        Else
            RightMouse = False
        End If

        IsSaved = False

        ' While tracing, a pure white pen or previous color becomes 255,255,254 with alpha
        ' ColorSoftValue, so it no longer compares equal to pure white.
        If DoTrace Then
            If PenColor.R = 255 And PenColor.G = 255 And PenColor.B = 255 Then PenColor = FromArgb(ColorSoftValue, 255, 255, 254)
            If PrevColor.R = 255 And PrevColor.G = 255 And PrevColor.B = 255 Then PrevColor = FromArgb(ColorSoftValue, 255, 255, 254)
        End If

        P.DashStyle = DashStyle.Solid

        ' HoldColor keeps the pen color from the start of a taper stroke.
        If MyTaper Or TaperBlend Then HoldColor = PenColor

        If AutoLighten Or AutoDarken Then MD_AutoLightenDarken()


        MMdown = True

        Xdown = e.X
        Ydown = e.Y

        xx = e.X
        yy = e.Y

        Pxx = Xdown
        Pyy = Ydown

        xpos = Xdown
        ypos = Ydown

        ' The extents start as a zero-size box at the press point.
        LeftX = e.X
        RightX = e.X
        TopY = e.Y
        BottomY = e.Y

        FirstTime = True
        FirstMove = True
        FirstClick = True
        FirstPB = True

        SavedMsg = " Has Not Been Saved "

        Text = FileNameMsg & SavedMsg & " >> " & TransparencyMsg & WidthMsg

        If UseXpath2 = False And UseXpath3 = False Then

            ' The path start point is recorded only when neither Xpath2 nor Xpath3 is in use.
            If MyPath Then pt1 = New Point(Xdown, Ydown)

        End If

        FirstRect = True


        ' Exactly one of the two rainbow menu items ends up checked, mirroring MyRainBow.
        If MyRainBow Then
            mnuDrawRainBowOn.Checked = True
        Else
            mnuDrawRainBowOn.Checked = False
        End If

        If MyRainBow Then
            mnuDrawRainBowOFF.Checked = False
        Else
            mnuDrawRainBowOFF.Checked = True
        End If

        ' DidMD is set here, but MD_GetAcolor resets it for every press that gets past the hatch
        ' check, and the fuzzy and square helpers and the fall-through below also clear it.
        DidMD = True
        MyStringWidth = ""

        ' The eraser leaves before smudge, color picking or any tool helper runs; only the stroke
        ' state above has been set.
        If MyEraser Then Exit Sub

        ' Fade and water-blend modes snapshot both colors and the transparency at the start of
        ' each stroke.
        If ColorFade Or MyBlendWater Then
            ColorFadeColor = PenColor
            ColorFadePrevious = PrevColor
            ColorFadeTrans = ColorSoftValue
            FadeColorSoftValue = ColorSoftValue
        End If

        MD_Smudge()

        If MyHatch Then
            GoTo Continue_MD
        End If


        MD_GetAcolor()

        ' After a color pick, or with either pick flag set, the drawing helpers below are skipped.
        If MyGetColor Or MyGetColorPrev Then
            GoTo Continue_MD
        End If

        G.SmoothingMode = SmoothingMode.AntiAlias

        ' Both fill halves run on the press itself, and each returns at once unless MyFill is set.
        MD_Fill22()
        MU_Fill22()


        If MyFill Then
            ' The fill saved its own undo point: a move left from the stroke before must not make
            ' the release save a second one.
            DidMM = False
            Exit Sub
        End If

        MD_Racing(sender, e)

        If TheRaces Then
            GoTo Continue_MD
        End If


        MD_PathCopy()

        If MyPathCopy And Not MyGetColor Then
            GoTo Continue_MD
        End If

        ' If several mode flags are set, the earliest helper in this sequence claims the press.
        ' Rotate also claims it for MySpinCrazyDesign, and curves for either the closed or the
        ' open kind.
        MD_Cube()
        If MyCubeNow Then GoTo Continue_MD

        MD_DesignDraw()
        If MyDesignDraw Then GoTo Continue_MD

        MD_Stretch()
        If MyStretch Then GoTo Continue_MD

        MD_CopyWarp()
        If MyCopyWarp Then GoTo Continue_MD

        MD_CartoonClouds(sender, e)
        If CartoonClouds Then GoTo Continue_MD

        MD_Move()
        If MyMoveNow Then GoTo Continue_MD

        MD_RibbonWrite()
        If MyRibbon Then GoTo Continue_MD

        MD_PaintBrush1()
        If MyPaintBrush1 Then GoTo Continue_MD

        MD_Blend()
        If MyBlend Then GoTo Continue_MD

        MD_Resize()
        If MyResize Then GoTo Continue_MD

        MD_MySquareThings()
        If MySquareThings Then GoTo Continue_MD

        MD_MyFuzzyBrush()
        If MyFuzzyBrush Then GoTo Continue_MD

        MD_RotateAt()
        If MyRotateAt Or MySpinCrazyDesign Then GoTo Continue_MD

        MD_AdjustableCurves(sender, e)
        If MyClosedCurves Or MyOpenCurves Then GoTo Continue_MD

        MD_SimpleCurve(sender, e)
        If SimpleCurve Then GoTo Continue_MD

        MD_Butterfly(sender, e)
        If MyButterfly Then GoTo Continue_MD

        MD_PathMultiColor()
        If MyMultiColorPath Then GoTo Continue_MD

        ' Reached only when no mode claimed the press.
        DidMD = False


Continue_MD:


        ' Both paths end with anti-aliasing on and GotCurrent cleared.
        G.SmoothingMode = SmoothingMode.AntiAlias

        GotCurrent = False
    End Sub
#End Region


#Region "MD_Fill22 / MU_Fill22"

    ''' <summary>
    ''' Builds PrevColor as a contrast-pushed copy of the pen. The larger of red and green goes up
    ''' by 30 and the other goes down by 30. Blue goes up if it exceeds red or is at least green,
    ''' otherwise it goes down. A value rises only below 220 and falls only above 70, so results
    ''' stay within 41..249 or unchanged. Example: pen (200,100,50) gives Rbig with Bbig false, so
    ''' the result is (230,70,50) with alpha ColorSoftValue.
    ''' </summary>
    Private Sub MD_PaintBrush1()

        If MyPaintBrush1 = False Then Exit Sub
        On Error Resume Next
        PrevColor = PenColor
        rr = PrevColor.R
        gg = PrevColor.G
        bb = PrevColor.B
        Rbig = False
        Gbig = False
        Bbig = False
        If rr > gg Then
            Rbig = True
        Else
            Gbig = True
        End If

        If bb > rr Or bb >= gg Then Bbig = True

        If Rbig Then
            If rr < 220 Then rr += 30
        Else
            If rr > 70 Then rr -= 30
        End If

        If Gbig Then
            If gg < 220 Then gg += 30
        Else
            If gg > 70 Then gg -= 30
        End If

        If Bbig Then
            If bb < 220 Then bb += 30
        Else
            If bb > 70 Then bb -= 30
        End If

        PrevColor = FromArgb(ColorSoftValue, rr, gg, bb)

    End Sub
    ''' <summary>
    ''' Randomize reseeds from the timer, and each channel Int(251*Rnd()) falls in 0..250. Five
    ''' random colors are drawn: surroundColors slots 1 to 3 get s1color to s3color, and the pen
    ''' takes s3color.
    ''' </summary>
    Private Sub MD_PathMultiColor()
        If MyMultiColorPath = False Then Exit Sub

        On Error Resume Next

        Randomize()

        gg = Int(251 * Rnd())
        bb = Int(251 * Rnd())
        rr = Int(251 * Rnd())
        cenColor = FromArgb(ColorSoftValue, rr, gg, bb)

        gg = Int(251 * Rnd())
        bb = Int(251 * Rnd())
        rr = Int(251 * Rnd())
        s1color = FromArgb(ColorSoftValue, rr, gg, bb)

        gg = Int(251 * Rnd())
        bb = Int(251 * Rnd())
        rr = Int(251 * Rnd())
        s2color = FromArgb(ColorSoftValue, rr, gg, bb)

        gg = Int(251 * Rnd())
        bb = Int(251 * Rnd())
        rr = Int(251 * Rnd())
        s3color = FromArgb(ColorSoftValue, rr, gg, bb)


        gg = Int(251 * Rnd())
        bb = Int(251 * Rnd())
        rr = Int(251 * Rnd())
        s4color = FromArgb(ColorSoftValue, rr, gg, bb)

        surroundColors(1) = s1color
        surroundColors(2) = s2color
        surroundColors(3) = s3color
        PenColor = s3color

    End Sub

    ''' <summary>
    ''' rotatePoint is the center of the CopyHold image placed with its top-left at the press; for a
    ''' 100x60 copy pressed at (200,150) it is (250,180).
    ''' </summary>
    Private Sub MD_RotateAt()

        If MyRotateAt = False And MySpinCrazyDesign = False Then Exit Sub

        On Error Resume Next
        xmod = CopyHold.Width / 2
        ymod = CopyHold.Height / 2

        rotatePoint = New PointF(Xdown + xmod, Ydown + ymod)


        If mnuEditSpinDegrees.Checked = False Then

            ' Wandering spin restarts from an identity matrix with a 5 degree step.
            If mnuEditSpinWandering.Checked Then
                myMatrix.Reset()
                RotateDegrees = 5
            End If


            ' Draws straight onto the control surface, not into picDrawOn.Image. Refresh repaints
            ' over the first draw, so only the second draw stays on screen, as a preview.
            Dim gRot As Graphics = picDrawOn.CreateGraphics
            gRot.DrawImage(CopyHold.Image, Xdown, Ydown)
            gRot.Dispose()
            picDrawOn.Refresh()

            gRot = picDrawOn.CreateGraphics
            gRot.DrawImage(CopyHold.Image, Xdown, Ydown)
            gRot.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Clears DidMD and loads the previous color's channels into the shared rr, gg and bb.
    ''' </summary>
    Public Sub MD_MyFuzzyBrush()
        If MyFuzzyBrush = False Then Exit Sub
        On Error Resume Next
        DidMD = False

        rr = PrevColor.R
        gg = PrevColor.G
        bb = PrevColor.B


    End Sub


    ''' <summary>
    ''' Loads the pen channels into rr, gg and bb and sets the Rbig/Gbig/Bbig flags by the same rule
    ''' as MD_PaintBrush1, without changing any value.
    ''' </summary>
    Public Sub MD_MySquareThings()

        If MySquareThings = False Then Exit Sub

        On Error Resume Next

        DidMD = False

        rr = PenColor.R
        gg = PenColor.G
        bb = PenColor.B

        Rbig = False
        Gbig = False
        Bbig = False

        If rr > gg Then
            Rbig = True
        Else
            Gbig = True
        End If

        If bb > rr Or bb >= gg Then Bbig = True

    End Sub

    ''' <summary>
    ''' Sends the CopyHold image to the system clipboard, replacing its contents. picHold is then
    ''' filled from the clipboard, or from GetFrompicHold when Fcopy is set.
    ''' </summary>
    Private Sub MD_Brightness()

        If MyBrightness = False Then Exit Sub


        On Error Resume Next

        Clipboard.SetDataObject(CopyHold.Image)

        If Fcopy Then
            GetFrompicHold()
        Else
            picHold.Image = Clipboard.GetDataObject.GetData(DataFormats.Bitmap)
        End If


        Dim iAttr As New Imaging.ImageAttributes
        Dim gamma As Single
        ' A gamma of InputGamma/10 is applied, so an InputGamma of 15 gives 1.5.
        gamma = InputGamma / 10
        iAttr.SetGamma(gamma)

        ' The image is scaled into a box the size of the picHold control at the press point, then
        ' drawn as a screen-only preview that survives the Refresh.
        Dim rect As New Rectangle(Xdown, Ydown, picHold.Width, picHold.Height)
        picDrawOn.CreateGraphics.DrawImage(picHold.Image, rect, 0, 0, picHold.Image.Width, picHold.Image.Height, GraphicsUnit.Pixel, iAttr)
        picDrawOn.Refresh()

        picDrawOn.CreateGraphics.DrawImage(picHold.Image, rect, 0, 0, picHold.Image.Width, picHold.Image.Height, GraphicsUnit.Pixel, iAttr)

        MouseDidMove = True
        xx = Xdown
        yy = Ydown

    End Sub
    ''' <summary>
    ''' Draws picHold as three faces of a cube using DrawImage with three points (upper-left,
    ''' upper-right, lower-left), scaled by PenWidth. Nothing is drawn unless CheckForBitMap sets
    ''' BitMaped.
    ''' </summary>
    Public Sub MD_Cube()

        If MyCubeNow = False Then Exit Sub

        On Error Resume Next

        CheckForBitMap()
        If BitMaped = False Then Exit Sub

        GetFrompicHold()
        WidthMsg = "  CubeSize = " & CStr(PenWidth)
        HoldColor = PenColor

        Dim p1left(), p1left2(), p1right() As System.Drawing.Point

        Dim mod1 As Single = PenWidth
        ReDim p1left(2)
        ' For PenWidth 2 pressed at (100,100), the front face corners are (68,92), (132,92) and
        ' (68,148), giving a 64 by 56 face.
        p1left(0) = New Point(Xdown - (16 * mod1), Ydown - (4 * mod1))
        p1left(1) = New Point(Xdown + (16 * mod1), Ydown - (4 * mod1))
        p1left(2) = New Point(Xdown - (16 * mod1), Ydown + (24 * mod1))

        ReDim p1left2(2)
        ReDim p1right(2)

        ' Right-facing cubes put the sheared top face at (92,74)-(156,74) above the front and the
        ' side from (132,92) up to (156,74). The other branch mirrors both faces to the left of
        ' the front.
        If mnuEditCubeRight.Checked Then
            p1left2(0) = New Point(Xdown - (4 * mod1), Ydown - (13 * mod1))
            p1left2(1) = New Point(Xdown + (28 * mod1), Ydown - (13 * mod1))
            p1left2(2) = New Point(Xdown - (16 * mod1), Ydown - (4 * mod1))

            p1right(0) = New Point(Xdown + (16 * mod1), Ydown - (4 * mod1))
            p1right(1) = New Point(Xdown + (28 * mod1), Ydown - (13 * mod1))
            p1right(2) = New Point(Xdown + (16 * mod1), Ydown + (24 * mod1))
        Else
            p1left2(0) = New Point(Xdown - (28 * mod1), Ydown - (13 * mod1))
            p1left2(1) = New Point(Xdown + (4 * mod1), Ydown - (13 * mod1))
            p1left2(2) = New Point(Xdown - (16 * mod1), Ydown - (4 * mod1))

            p1right(0) = New Point(Xdown - (16 * mod1), Ydown - (4 * mod1))
            p1right(1) = New Point(Xdown - (28 * mod1), Ydown - (13 * mod1))
            p1right(2) = New Point(Xdown - (16 * mod1), Ydown + (24 * mod1))
        End If

        Dim gCube As Graphics = picDrawOn.CreateGraphics
        gCube.DrawImage(picHold.Image, p1left)
        gCube.DrawImage(picHold.Image, p1left2)
        gCube.DrawImage(picHold.Image, p1right)
        gCube.Dispose()

        picDrawOn.Refresh()


        gCube = picDrawOn.CreateGraphics
        gCube.DrawImage(picHold.Image, p1left)
        gCube.DrawImage(picHold.Image, p1left2)
        gCube.DrawImage(picHold.Image, p1right)
        gCube.Dispose()



        ' PenColor is put back to the value saved on entry, and xx, yy return to the press point.
        PenColor = HoldColor
        MouseDidMove = True
        xx = Xdown
        yy = Ydown


    End Sub
    Public Sub MD_CopyWarp()


        If MyCopyWarp = False Then Exit Sub
        On Error Resume Next

        CheckForBitMap()


        If BitMaped = False Then Exit Sub
        GetFrompicHold()

        ' Shows the cursor that the press handler hid.
        ShowCursor()

        'When drawing a parallelogram with DrawImage three points are required.


        Dim p1(2) As System.Drawing.Point
        ' The top edge runs from half a width left of the press to half a width right of xx at
        ' height yy. With xx and yy at the press, an 80x40 copy pressed at (300,200) lands at
        ' (260,200), (340,200) and (260,240), unwarped and centered on the press.
        Dim hold1 As Integer = CopyHold.Width / 2
        Dim hold2 As Integer = CopyHold.Height

        p1(0) = New Point(Xdown - hold1, Ydown)
        p1(1) = New Point(xx + hold1, yy)
        p1(2) = New Point(Xdown - hold1, Ydown + hold2)

        picDrawOn.CreateGraphics.DrawImage(picHold.Image, p1)
        picDrawOn.Refresh()
        picDrawOn.CreateGraphics.DrawImage(picHold.Image, p1)
        MouseDidMove = True
        xx = Xdown
        yy = Ydown


    End Sub
    Public Sub MD_Stretch()

        If MyStretch = False Then Exit Sub
        On Error Resume Next

        CheckForBitMap()

        If BitMaped = False Then Exit Sub
        GetFrompicHold()

        Dim p1(2) As System.Drawing.Point
        Dim mod1, mod2, mod3 As Single

        ' Keeps the aspect ratio: the longer side gets factor 1 and the shorter side the ratio. A
        ' 200x100 image at PenWidth 2 gives a box 60 wide and 25 tall, from (X-30,Y-2).
        If picHold.Image.Width > picHold.Image.Height Then
            mod3 = picHold.Image.Height / picHold.Image.Width
            mod2 = 1
        Else
            mod2 = picHold.Image.Width / picHold.Image.Height
            mod3 = 1
        End If

        mod1 = PenWidth

        p1(0) = New Point(Xdown - (15 * mod1 * mod2), Ydown - (2 * mod1 * mod3))
        p1(1) = New Point(Xdown + (15 * mod1 * mod2), Ydown - (2 * mod1 * mod3))
        p1(2) = New Point(Xdown - (15 * mod1 * mod2), Ydown + (23 * mod1 * mod3))

        ' Unlike the other previews, draws through the shared G.
        G.DrawImage(picHold.Image, p1)

        picDrawOn.Refresh()
    End Sub
    Private Sub MD_DesignDraw()
        On Error Resume Next

        ' The design stroke's previous point starts at the press.
        If MyDesignDraw Then Pxx = Xdown : Pyy = Ydown
    End Sub

    ''' <summary>
    ''' ss1 is copied before the two line draws at (0,0), so newColor holds that pixel as it was
    ''' before them; the draws leave pen color there through G.
    ''' </summary>
    Private Sub MD_Fill22()
        On Error Resume Next

        If MyFill = False Then Exit Sub

        Dim ss1, ss2 As System.Drawing.Bitmap
        Dim aColor As System.Drawing.Color

        ss2 = New System.Drawing.Bitmap(picDrawOn.Image)

        aColor = ss2.GetPixel(Xdown, Ydown)
        ss2.Dispose()

        ss1 = New System.Drawing.Bitmap(picDrawOn.Image)

        P.Width = 1
        P.Color = System.Drawing.Color.White
        G.DrawLine(P, 0, 0, 1, 0)
        picDrawOn.Refresh()

        P.Color = PenColor
        G.DrawLine(P, 0, 0, 1, 0)
        picDrawOn.Refresh()


        newColor = ss1.GetPixel(0, 0)
        ss1.Dispose()

        Dim red, green, blue

        red = newColor.R
        green = newColor.G
        blue = newColor.B


    End Sub
    ''' <summary>
    ''' Does the actual fill. It samples the target color at the press and the brush color from the
    ''' (0,0) pixel, as MD_Fill22 does, then flood-fills a GDI copy of the canvas.
    ''' </summary>
    Private Sub MU_Fill22()

        On Error Resume Next

        If MyFill = False Then Exit Sub

        I = 0

        Dim ss1, ss2 As System.Drawing.Bitmap
        Dim aColor As System.Drawing.Color

        ss2 = New System.Drawing.Bitmap(picDrawOn.Image)
        aColor = ss2.GetPixel(Xdown, Ydown)
        ss2.Dispose()

        Dim red, green, blue

        ss1 = New System.Drawing.Bitmap(picDrawOn.Image)

        P.Width = 1
        P.Color = System.Drawing.Color.White
        G.DrawLine(P, 0, 0, 1, 0)
        picDrawOn.Refresh()

        P.Color = PenColor
        G.DrawLine(P, 0, 0, 1, 0)
        picDrawOn.Refresh()


        newColor = ss1.GetPixel(0, 0)
        ss1.Dispose()

        red = newColor.R
        green = newColor.G
        blue = newColor.B

        Dim hSolidBrush As IntPtr = CreateSolidBrush(RGB(red, green, blue))
        Dim aGraphics As Graphics = Graphics.FromImage(picDrawOn.Image)
        Dim TheHdcSrc As IntPtr = aGraphics.GetHdc()
        Dim hMemDC2 As IntPtr = CreateCompatibleDC(TheHdcSrc)
        ' The memory bitmap is XRes by YRes, so the canvas and picture box take that size when the
        ' result is loaded back.
        Dim hBMP As IntPtr = CreateCompatibleBitmap(TheHdcSrc, XRes, YRes)
        Dim hOldBitmap As IntPtr = SelectObject(hMemDC2, hBMP)
        Dim hOldBrush As IntPtr = SelectObject(hMemDC2, hSolidBrush)

        Dim aGraphics2 As Graphics = Graphics.FromHdc(hMemDC2)
        aGraphics2.DrawImage(picDrawOn.Image, 0, 0)

        red = aColor.R
        green = aColor.G
        blue = aColor.B

        ' A fill type of 1 is FLOODFILLSURFACE: starting at the press, every connected pixel that
        ' matches the target color takes the brush.
        ExtFloodFill(hMemDC2, Xdown, Ydown, RGB(red, green, blue), 1)
        ' Selecting the old objects back returns the bitmap and brush handles, which are kept so
        ' they can be deleted after the copy.
        hBMP = SelectObject(hMemDC2, hOldBitmap)
        hSolidBrush = SelectObject(hMemDC2, hOldBrush)

        aGraphics.ReleaseHdc(TheHdcSrc)
        aGraphics.Dispose()
        aGraphics2.Dispose()

        Dim ret As Integer
        ret = DeleteDC(TheHdcSrc)
        ret = DeleteDC(hMemDC2)

        TheHdcSrc = Nothing
        hMemDC2 = Nothing
        ret = 0

        If Not picDrawOn.Image Is Nothing Then picDrawOn.Image.Dispose()

        ' FromHbitmap makes a GDI+ copy, so hBMP can be deleted once both copies exist.
        picDrawOn.Image = System.Drawing.Image.FromHbitmap(hBMP)

        Dim b As Bitmap
        Dim rBounds20 As Rectangle
        Dim bSrc As System.Drawing.Image = System.Drawing.Image.FromHbitmap(hBMP)
        b = New Bitmap(bSrc)
        bSrc.Dispose()
        rBounds20 = New Rectangle(0, 0, b.Width, b.Height)

        picDrawOn.Width = b.Width
        picDrawOn.Height = b.Height

        ' G is rebuilt because the box's image was replaced.
        G = GetGRaphicsObject(picDrawOn)

        G.DrawImage(b, rBounds20)

        b.Dispose()
        DeleteObject(hBMP)
        DeleteObject(hSolidBrush)

        ss1.Dispose()
        GC.Collect()

        ' Records an undo point for the filled picture.
        MU_UnDoSave()


    End Sub

#End Region

#Region "MD_GetAcolor"


    ''' <summary>
    ''' Eyedropper for the press pixel. The sampled color keeps its RGB, but its alpha is replaced
    ''' by ColorSoftValue. With MyGetColorPrev it sets PrevColor and its hold copies; otherwise it
    ''' sets PenColor, HoldColor, pencolortemp and ToneHoldColor. The matching Hard flag tells which
    ''' color changed.
    ''' </summary>
    Private Sub MD_GetAcolor()

        If MyGetColor Then

            On Error Resume Next
            If MyGetColorPrev Then
                Dim canvasCopy As System.Drawing.Bitmap
                canvasCopy = New Bitmap(picDrawOn.Image)
                Dim colour As Color = canvasCopy.GetPixel(Xdown, Ydown)
                PrevColor = FromArgb(ColorSoftValue, colour)

                HoldPrevious = PrevColor
                prevcolortemp = PrevColor
                canvasCopy.Dispose()
                ColorValChange = True
                HardPrevColorValChange = True
            Else

                Dim canvasCopy As System.Drawing.Bitmap
                canvasCopy = New Bitmap(picDrawOn.Image)
                Dim colour As Color = canvasCopy.GetPixel(Xdown, Ydown)
                PenColor = FromArgb(ColorSoftValue, colour)

                HoldColor = PenColor
                pencolortemp = PenColor
                ToneHoldColor = PenColor
                canvasCopy.Dispose()
                ColorValChange = True
                HardCurColorValChange = True
            End If

        End If

        ' Runs on every call, picking or not, so the picture is refreshed and DidMD cleared for
        ' each press that reaches this helper.
        picDrawOn.Refresh()
        DidMD = False

    End Sub

#End Region

End Class
