Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Imports System

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Form code"

    Private Sub picDrawOn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDrawOn.MouseMove
        On Error Resume Next
        Sine1Result.Text = e.X
        Sine2Result.Text = e.Y

        If TransValChange = True And MyMoveTransparent = True Then
            CopyHold.Image = TransHold.Image
            CopyHold.Refresh()
            picHold.Image = TransHold.Image
            picHold.Refresh()
            mnuEditApplyTrans_Click(sender, e)
        End If

        If MyCropCircles = True Or ShadowDraw = True Or SmoothCircleIII = True Or CartoonClouds = True Then
            CropCirclesChangeOnTheRun(sender, e)
        End If

        If Draw3D = True Or My3DSwirly = True Or MyDrawCopiedImage = True Then
            Draw3DChangeOnTheRun(sender, e)
        End If

        If TransValChange = True Or ColorValChange = True Then
            ColorValChange = False
            TransValChange = False
            WidthValChange = False
        End If

        If SeeForm28 = True Then
            If frmLayers Is Nothing Then : Dim Scrn28 As New Form28 : End If
            frmLayers.Activate()
        End If
        If SeeForm3 = True Then
            If frmScreen Is Nothing Then : Dim Scrn3 As New Form3 : End If
            frmScreen.Activate()
        End If
        If SeeForm22 = True Then
            If frmBWcontrols Is Nothing Then : Dim Scrn22 As New Form22 : End If
            frmBWcontrols.Activate()
        End If
        If SeeForm29 = True Then
            If frmSaturation Is Nothing Then : Dim Scrn29 As New Form29 : End If
            frmSaturation.Activate()
        End If
        If SeeForm30 = True Then
            If frmBW Is Nothing Then : Dim Scrn30 As New Form30 : End If
            frmBW.Activate()
        End If

        Form7Functions(sender, e)
        Form11Functions(sender, e)
        Form15Functions(sender, e)
        F15Changed = False
        Form16Functions(sender, e)
        F16Changed = False
        Form18Functions(sender, e)
        F18Changed = False

        If FromForm28 = True Then
            If FromForm29 = True Then
                FromForm29 = False
                CopyHold.Image = picDrawOn.Image
                CopyHold.Refresh()
            End If
            If FromForm30 = True Then
                FromForm30 = False
                CopyHold.Image = picHold.Image
                CopyHold.Refresh()
            End If

            MakePermenant28()
            mnuEditClipBoardToScreen_Click(sender, e)

            FromForm28 = False
            mnuEditMoveOFF_Click(sender, e)
            MU_UnDoSave()
            MU_UnDoSave()
        End If

        If FromStop29 = True Then
            mnuPicViewChangeSaturation.Checked = False
            mnuPicViewChangeSaturation.DefaultItem = False
            FromStop29 = False
        End If

        If FromStop30 = True Then
            mnuPicViewBlackWhite.Checked = False
            mnuPicViewBlackWhite.DefaultItem = False
            FromStop30 = False
        End If

        If FromForm26 = True Then
            FromForm26 = False
            MakePermenant()
            MU_UnDoSave()
            MU_UnDoSave()

            If frmBW.Visible = True Then
                mnuPicViewBlackWhite_Click(sender, e)
            End If

            If frmSaturation.Visible = True Then
                mnuPicViewChangeSaturation_Click(sender, e)
            End If

        End If

        If DoTrace = True Then Me.Opacity = SaveOpacity

        If Response <> "ACCEPT" Then
            Dim Scrn24 As New Form24
            Scrn24.ShowDialog()
            If Response = "DECLINE" Then Me.Close()
        End If

        If FromCloseHelp = True Then
            FromCloseHelp = False
            setMenuWhiteTrue()
        End If

        If mnuWhitehelp = True Then menuRedraw()

        MenuMouseY = System.Windows.Forms.Cursor.Position.Y
        MenuMouseX = System.Windows.Forms.Cursor.Position.X
        MenuMouseYY = e.Y

        If mnuWhitefile = True And mnuWhiteedit = True Then
            setMenuWhiteTrue()
            menuRedraw()
        End If

        ' Mono reports the pointer put back on its own place as a move: it is put back only when moved.
        If TheRaces = True And Not (MenuMouseX = CInt(300 * Xratio) And MenuMouseY = CInt(IIf(100 * Yratio < 50, 70, 100 * Yratio))) Then
            If 100 * Yratio < 50 Then
                System.Windows.Forms.Cursor.Position = New System.Drawing.Point(300 * Xratio, 70)
            Else
                System.Windows.Forms.Cursor.Position = New System.Drawing.Point(300 * Xratio, 100 * Yratio)
            End If
        End If

        If MyMeasure = True Then
            xx = e.X
            yy = e.Y
            MM_Measure()
            GoTo 200
        End If

        If MyBezier = True And LockBezier = True Then
            LockBezier = False
            Beep()
            P.Color = PenColor
            P.Width = PenWidth
            SetEnds()

            Dim p1 As New Point(p1x, p1y) 'point corodinates for first point or control point 1
            Dim p2 As New Point(p2x, p2y)
            Dim p3 As New Point(p3x, p3y)
            Dim p4 As New Point(p4x, p4y)

            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else : G.SmoothingMode = SmoothingMode.HighSpeed
            End If

            If MyBezierSetting = False Then : G.DrawBezier(P, p1, p2, p3, p4) : End If 'draw the points and line
            G.SmoothingMode = SmoothingMode.None
            Me.picDrawOn.Refresh()
            Bcount = 1
            P1on = False
            P2on = False
            P3on = False
            P4on = False
            mnuShapesBezierSingle_Click(sender, e)
            GoTo 100
        End If

        If ExitBezierRoutine = True Then
            ExitBezierRoutine = False
            mnuFillResume_Click(sender, e)
            GoTo 100
        End If

        If MyBezier = True And MMdown = False And MyBezierSetting = False Then
            BezierRedrawPoints()
            GoTo 100
        End If

        If ResumeForm32 = True Then
            ResumeForm32 = False
            mnuCreturn_Click(sender, e)
            GoTo 100
        End If

        If (LastMenu = 4 And LastFunction = 36 And mnuShapesClosedCurve.Checked = True) OrElse (LastMenu = 1 And LastFunction = 6 And mnuEditAdjustableCopy.Checked = True) Then
            If OpenPathNow = True Then
                OpenPathNow = False
                CancelCurrentCurve = True
                MM_AdjustableCurves(sender, e)
                CancelCurrentCurve = False
                OpenTracePath(sender, e)
                ShowNewCurve = True
                GetMorePoints = False
                GoTo 100
            End If

            If SavePathNow = True Then
                SavePathNow = False
                SaveTracePath(sender, e)
                GoTo 100
            End If

            If MovePathNow = True And MMdown = True Then
                SaveTracePath(sender, e)
                OpenTracePath(sender, e)
                GoTo 100
            End If

            If ViewCurveNow = True Then
                ViewCurveNow = False
                mnuEditPreview_Click(sender, e)
                GoTo 100
            End If

            If PathCopyNow = True Then
                PathCopyNow = False
                mnuEditPathCopy_Click(sender, e)
                PenWidth = 2
                GoTo 100
            End If

            If StartNewCurve = True Then
                StartNewCurve = False
                If MyAdjustableCopy = True Then
                    mnuEditAdjustableCopy_Click(sender, e)
                Else
                    mnuShapesClosedCurve_Click(sender, e)
                    GoTo 100
                End If
            End If

            If MovingCurves = True And MyMoveNow = True And ShowNewCurve = True Then
                ShowNewCurve = False
                MovingCurves = False
                If MyAdjustableCopy = True Then
                    mnuEditAdjustableCopy_Click(sender, e)
                Else
                    mnuShapesClosedCurve_Click(sender, e)
                    GoTo 100
                End If
                reDrawComplexCurve(sender, e)
            End If

            If CopyCurveNow = True And MMdown = False Then
                TrialFinishCurves = True
                AllSet = True
                GetMorePoints = False
                MM_AdjustableCurves(sender, e)
                GoTo 100
            End If
            If ExitCurvesRoutine = True Then
                ExitCurvesRoutine = False
                FinalizeCurve = True
                MM_AdjustableCurves(sender, e)
                FinalizeCurve = False
                MyAdjustableCopy = False
                MyAdjustableCurves = False
                mnuDrawOnSoftEdges_Click(sender, e)
                Exit Sub
            End If
            If (MyClosedCurves = True Or MyOpenCurves = True) And AllSet = True And MMdown = False Then
                CheckPointsAdjustableCurves(sender, e)
            End If

            If (MyClosedCurves = True Or MyOpenCurves = True) And AllSet = False And MMdown = False Then
                MM_AdjustableCurves(sender, e)
                GoTo 100

            End If

            If (FinalizeCurve = True Or TrialFinishCurves = True Or CancelCurrentCurve = True Or ShowNewCurve = True) And MMdown = False Then
                MM_AdjustableCurves(sender, e)
                GoTo 100
            End If

        Else
            If ShowNewCurve = True And Not ((LastMenu = 4 And LastFunction = 36) Or (LastMenu = 1 And LastFunction = 6)) Then
                ShowNewCurve = False
                mnuShapesClosedCurve_Click(sender, e)
                GoTo 100
            End If
        End If

        If SimpleCurve = True And AllSetSimple = False And MMdown = False And FirstSimpleCurve = False Then
            MM_SimpleCurve(sender, e)
        End If

        If SimpleCurve = True And MMdown = False Then
            CheckPoints(sender, e)
            GoTo 100
        End If

        If SeeForm3 = True And MMdown = False Then
            Form3.WidthBox2.Text = MyScreenWidth
            Form3.WidthBox2.Refresh()
            Form3.HeightBox2.Text = MyScreenHeight
            Form3.HeightBox2.Refresh()
            Form3.HeightBox2.Update()
        End If

        If ReturnFromKM = True Then
            ReturnFromKM = False
            GoTo 100
        End If

        If System.Windows.Forms.Control.MouseButtons = System.Windows.Forms.MouseButtons.Right Then
            GoTo 100
        End If
        If RightMouse = True Then
            GoTo 100
        End If


        If LockBezier = True Then
            TurnOff()
            mnuDrawOn_Click(sender, e)
        End If
        MouseDidMove = True

        If MyCopyWarp = True Then
            P.Width = 5
            P.Color = PenColor
            xmod = e.X - VB.Int(CopyHold.Width / 2)
            If xmod < 1 Then xmod = 1
            Using CwGr As Graphics = picDrawOn.CreateGraphics
                CwGr.DrawLine(P, xmod, e.Y + 3, xmod, e.Y + 8)
                CwGr.DrawLine(P, xmod, e.Y + 0 + CopyHold.Height, xmod, e.Y + 5 + CopyHold.Height)
            End Using
            xmod2 = e.X + VB.Int(CopyHold.Width / 2)
            If xmod2 < 1 Then xmod2 = 1
            Using CwGr As Graphics = picDrawOn.CreateGraphics
                CwGr.DrawLine(P, xmod2, e.Y + 3, xmod2, e.Y + 8)
                CwGr.DrawLine(P, xmod2, e.Y + 0 + CopyHold.Height, xmod2, e.Y + 5 + CopyHold.Height)
            End Using
            picDrawOn.Refresh()
            Using CwGr As Graphics = picDrawOn.CreateGraphics
                CwGr.DrawLine(P, xmod, e.Y + 3, xmod, e.Y + 8)
                CwGr.DrawLine(P, xmod2, e.Y + 3, xmod2, e.Y + 8)
                CwGr.DrawLine(P, xmod, e.Y + 0 + CopyHold.Height, xmod, e.Y + 5 + CopyHold.Height)
                CwGr.DrawLine(P, xmod2, e.Y + 0 + CopyHold.Height, xmod2, e.Y + 5 + CopyHold.Height)
            End Using
        End If

        If DoTrace = True Then
            If PenColor.R = Color.White.R And PenColor.G = Color.White.G And PenColor.B = Color.White.B Then PenColor = Color.FromArgb(ColorSoftValue, 255, 255, 254)
            If PrevColor.R = Color.White.R And PrevColor.G = Color.White.G And PrevColor.B = Color.White.B Then PrevColor = Color.FromArgb(ColorSoftValue, 255, 255, 254)
        End If

        If JustChangedResolution = True Then
            Form3Functions(sender, e)
            Exit Sub
        End If

        On Error Resume Next
        If KM1ON = True Then KM1ON = False : mnuKidsMenu1_Click(sender, e)
        If KM2ON = True Then KM2ON = False : mnuKidsMenu2_Click(sender, e)
        If KM3ON = True Then KM3ON = False : mnuKidsMenu3_Click(sender, e)

        If MMdown = True Then
            FirstTime = False
            xx = e.X
            yy = e.Y

            If (UseXpath2 = True Or UseXpath3 = True) And MMdown = False Then
                picDrawOn.Refresh()
                GoTo 3000
            End If

            If Not (UseXpath2 = True Or UseXpath3 = True) Then

                If MyPath = True Then
                    If e.X <> Xdown Or e.Y <> Ydown Then

                        P.StartCap = LineCap.Round
                        P.EndCap = LineCap.Round

                        PathColor = PathColor + 1
                        If PathColor = 1 Then P.Color = Color.Black
                        If PathColor = 2 Then P.Color = Color.Red
                        If PathColor = 3 Then P.Color = Color.White
                        If PathColor > 2 Then PathColor = 0
                        P.Width = 2
                        If LineSmoothing = True Then
                            G.SmoothingMode = SmoothingMode.AntiAlias
                        Else : G.SmoothingMode = SmoothingMode.HighSpeed
                        End If
                        Using PathGr As Graphics = picDrawOn.CreateGraphics
                            PathGr.DrawLine(P, xx, yy, xpos, ypos)
                        End Using
                        G.SmoothingMode = SmoothingMode.None

                        DidMM = True
                        Pcnt = Pcnt + 1
                        If Pcnt = 3 Then Pcnt = 0 Else Exit Sub


                        If PathPointFlip = True Then
                            PathPointFlip = False

                            Exit Sub

                        Else
                            PathPointFlip = True

                            Call ShowCursor()
                            If CursorOptionOn = False Then Call HideCursor()
                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.UpArrow

                            ReDim Preserve SelPoint(NumOfPoints + 2)

                            pt2 = New Point(xx, yy)
                            MyTracePath.AddLine(pt1, pt2)
                            NumOfPoints = NumOfPoints + 1
                            SelPoint(NumberOfPoints).X = xx
                            SelPoint(NumberOfPoints).Y = yy
                            NumberOfPoints = NumberOfPoints + 1

                            pt1 = pt2
                            If e.X < LeftX Then LeftX = e.X
                            If e.X > RightX Then RightX = e.X

                            If e.Y < TopY Then TopY = e.Y
                            If e.Y > BottomY Then BottomY = e.Y

                        End If
                    End If
                End If
            End If

3000:       If AddPath = True Or MyPath = False Then
                If MyMultiColorSpray = True Or MyRainBow = True Then
                    rr = VB.Int(256 * Rnd())
                    gg = VB.Int(256 * Rnd())
                    bb = VB.Int(256 * Rnd())

                    PrevColor = PenColor
                    PenColor = Color.FromArgb(ColorSoftValue, rr, gg, bb)
                End If

                If MyTwoColorStars = False AndAlso (MyStar5Sized = True And MyMultiStars = True _
                Or MyMulti = True And (MySquareSized = True Or MyCircleSized = True)) Then
                    rr = VB.Int(256 * Rnd())
                    gg = VB.Int(256 * Rnd())
                    bb = VB.Int(256 * Rnd())

                    PrevColor = PenColor
                    PenColor = Color.FromArgb(ColorSoftValue, rr, gg, bb)
                End If

                If AutoLighten = True Or AutoDarken = True Then MM_AutoLightenDarken()

                If FirstMove = True Then
                    xpos = xx
                    ypos = yy
                    Xdown = xx
                    Ydown = yy
                    FirstMove = False
                End If

                DidMM = True

                If ColorFade = True Then
                    If ColorSoftValue <= 0 Then
                        ColorSoftValue = 0
                    Else
                        If ColorSoftValue < 20 Then
                            If FadeWait <= 0 Then
                                FadeWait = 10
                            Else
                                FadeWait = FadeWait - 1
                                GoTo 367
                            End If
                        End If
                        If ColorSoftValue < 10 Then
                            ColorSoftValue = ColorSoftValue - 1
                        Else : ColorSoftValue = ColorSoftValue - ColorFadeSpeed
                        End If
                    End If
367:                PenColor = Color.FromArgb(ColorSoftValue, PenColor)
                    PrevColor = Color.FromArgb(ColorSoftValue, PrevColor)
                End If
                SetColorScheme()
                G.SmoothingMode = SmoothingMode.None
                MM_PreSizedShapes()

                If MyPreSized = True Or MyStarCopy = True Then GoTo 200

                MM_MyValentines()
                If MyValentines = True Or MyHeartCopy = True Then GoTo 200

                MM_MyBaloonHearts()
                If MyBaloonHearts = True Then GoTo 200

                MM_Butterfly(sender, e)
                If MyButterfly = True Then GoTo 200

                MM_Draw3D(sender, e)

                If MyGetColor = True Or MyGetColorPrev = True Then Exit Sub

                MM_Eraser()
                If MyEraser = True Then GoTo 200

                MM_DrawCourseTextured_ThingsGrassTextured()
                If MyCourseTexture = True Then GoTo 200

                MM_CircleOfLines()
                If MyCircleOfLines = True Then GoTo 200

                MM_Bezier()
                If MyBezier = True Then GoTo 200

                MM_AdjustableCurves(sender, e)
                If MyClosedCurves = True Or MyOpenCurves = True Then GoTo 200

                MM_Move()
                If MyMoveNow = True Then GoTo 200

                MM_Texture()
                If MyTexture = True Then GoTo 200
                MM_Cube()
                If MyCubeNow = True Then GoTo 200

                MM_Resize()
                If MyResize = True Then GoTo 200

                MM_PrintDraw()
                If MyPrintDraw = True Then GoTo 200

                MM_Print()
                If MyPrint = True Then GoTo 200

                MM_SnowFlakes()
                If MySnowFlakes = True Then GoTo 200

                MM_SoftColorBrush()
                If MySoftColorBrush = True Then GoTo 200

                MM_TaperedBrush()
                If MyTaper = True Then GoTo 200

                MM_TaperedBackBrush()
                If MyTaperBack = True Then GoTo 200

                MM_Hatch()
                If MyHatch = True Then GoTo 200

                MM_Smudge()
                If MySmudge = True Then GoTo 200

                MM_DrawOn()
                If MyDrawOn = True Then GoTo 200

                MM_DesignDraw()
                If MyDesignDraw = True Then GoTo 200

                MM_RibbonWrite()
                If MyRibbon = True Then GoTo 200

                MM_Blend()
                If MyBlend = True Then GoTo 200

                MM_Water()
                If MyBlendWater = True Then GoTo 200

                MM_Line()
                If MyLine = True Then GoTo 200

                MM_SimpleCurve(sender, e)
                If SimpleCurve = True Then GoTo 200

                MM_PaintBrush()
                If MyPaintBrush = True Then GoTo 200

                MM_FuzzyBrush()
                If MyFuzzyBrush = True Then GoTo 200

                MM_WaterRipples()
                If MyRipples = True Then GoTo 200

                MM_SprayPixels()
                If MySprayPixels = True Then GoTo 200

                MM_SprayStreak()

                If MySprayStreak = True Or MySprayTwoColor = True Then GoTo 200

                MM_SprayAndBushes()
                If MySpray = True Then GoTo 200

                MM_MultiColorSprayNew()

                If MyMultiColorSpray = True Then GoTo 200

                MM_TexturedSprayNew()
                If MyTexturedSpray = True Then GoTo 200

                MM_KaleidoScope()
                If MyKaleidoScope = True Then GoTo 200

                MM_Wings()
                If MyWings = True Then GoTo 200

                MM_Rectangle()
                If MyRectangle = True And MySquareThings = False Then GoTo 200

                MM_Tube()
                If MyTube = True Then GoTo 200

                MM_Blobs()
                If MyBlobs = True Then GoTo 200

                MM_OilBlobs()
                If MyOilBlobs = True Then GoTo 200

                MM_Clouds()
                If MyClouds = True Then GoTo 200

                MM_Circles()
                If MyCircle = True Or MyEllipse = True Then GoTo 200

                MM_WaterWaves()
                If MyWaves = True Then GoTo 200

                MM_Copy()
                If MyCopy = True Then GoTo 200

                MM_EllipseCopy()
                If MyEllipseCopy = True Then GoTo 200

                MM_Stretch()
                If MyStretch = True Then GoTo 200

                MM_CopyWarp()
                If MyCopyWarp = True Then GoTo 200

                MM_HairStraight()
                If MyHairStraight = True Then GoTo 200

                MM_HairCurly()
                If MyHairCurly = True Then GoTo 200

                MM_SquareThings()
                If MySquareThings = True Then GoTo 200

                MM_RotateAt()
                If MyRotateAt = True Then GoTo 200

                MM_RotateCrazy()
                If MySpinCrazyDesign = True Then GoTo 200

                MM_JustLines()
                If MyJustLines = True Then GoTo 200

                MM_Oil()
                If MyOil = True Then GoTo 200

                If MyPath = False Then DidMM = False

            End If

        Else : Exit Sub
        End If
200:    xpos = xx
        ypos = yy

100: End Sub


#End Region

End Class
