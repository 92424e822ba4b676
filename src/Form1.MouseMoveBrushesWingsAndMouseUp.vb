' Mouse-move drawing routines for several brushes, plus the mouse-up handler for picDrawOn and a
' helper that re-activates tool windows. Each MM_ routine checks its own mode flag and draws onto
' the shared Graphics G with the shared Pen P. They work from the current pointer (xx, yy), the
' previous point (xpos, ypos) and the press point (Xdown, Ydown), then refresh picDrawOn. Most of
' them also copy the brush's width, colors and transparency into their own set of last-used
' fields. Mouse-up resets per-stroke state such as FirstClick, the taper counters and the pen
' colors, closes or restores the trace path, runs the MU_ handlers in a fixed order, saves undo
' and updates the menus.
Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Math
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Dim BitMap Declarations"
#End Region

    Public Sub MM_Stretch()
        ' Holds the three corners DrawImage needs for a parallelogram: upper-left, upper-right and
        ' lower-left.
        Dim Parralelgrm() As Point
        If MyStretch = True Then
            On Error Resume Next
            CheckForBitMap()
            If BitMaped = True Then
                If LineSmoothing = True Then
                    G.SmoothingMode = SmoothingMode.AntiAlias
                Else
                    G.SmoothingMode = SmoothingMode.HighSpeed
                End If
                Cursor.Current = Cursors.UpArrow
                Dim xscale As Single
                Dim yscale As Single
                ' Keeps the held image's aspect ratio by scaling the shorter side. A 400x200 image
                ' gives xscale 1 and yscale 0.5.
                If picHold.Image.Width > picHold.Image.Height Then
                    yscale = picHold.Image.Height / picHold.Image.Width
                    xscale = 1
                Else
                    xscale = picHold.Image.Width / picHold.Image.Height
                    yscale = 1
                End If
                Dim xscale2 As Single = PenWidth
                Dim yscale2 As Single = PenWidth
                ReDim Parralelgrm(2)
                ' Grows the factors by one step for every 10 pixels of drag. With PenWidth 10 and
                ' a drag of 40 across, Int(50/10) is 5. With a drag of 20 down, Int(30/10) is 3.
                xscale2 = Int((xscale2 + (xx - Xdown)) / 10)
                yscale2 = Int((yscale2 + (yy - Ydown)) / 10)
                ' When either factor shrinks below its value from the previous move, BlankScreen
                ' runs before the smaller image is drawn.
                If Math.Abs(xscale2) < Math.Abs(prevXscale) Or Math.Abs(yscale2) < Math.Abs(prevYscale) Then BlankScreen()
                ' The image spans 30 units wide and 25 tall around the press point. Continuing the
                ' example (5, 3, 1, 0.5): the corners are about (Xdown-75, Ydown-3), (Xdown+75,
                ' Ydown-3) and (Xdown-75, Ydown+34.5), giving an image 150 wide and about 37 tall.
                Parralelgrm(0) = New Point(Xdown - 15 * xscale2 * xscale, Ydown - 2 * yscale2 * yscale)
                Parralelgrm(1) = New Point(Xdown + 15 * xscale2 * xscale, Ydown - 2 * yscale2 * yscale)
                Parralelgrm(2) = New Point(Xdown - 15 * xscale2 * xscale, Ydown + 23 * yscale2 * yscale)
                ' The image is drawn both before and after the refresh of picDrawOn.
                G.DrawImage(picHold.Image, Parralelgrm)
                picDrawOn.Refresh()
                G.DrawImage(picHold.Image, Parralelgrm)
                ' Remembers this move's factors so the next move can tell whether the drag has
                ' shrunk.
                prevXscale = xscale2
                prevYscale = yscale2
            End If
        End If
    End Sub

    Private Sub MM_Tube()
        'tube
        If MyTube = True And MMdown = True Then
            On Error Resume Next
            Cursor.Current = Cursors.Hand
            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If
            ShowCursor()
            P.Color = PenColor
            P.Width = 2
            Dim NewX As Single
            Dim NewY As Single
            NewX = PenWidth
            NewY = PenWidth
            ' Outlines a circle of diameter PenWidth, centred on the pointer, with a 2-pixel pen
            ' in PenColor.
            G.DrawArc(P, xx - NewX / 2, yy - NewY / 2, NewX, NewY, 0, 360)
            ' With the no-line menu item checked, the connecting stroke uses PrevColor at alpha 0,
            ' so only the circles show. Each choice records its settings in its own field set
            ' (LT... or LTL...).
            If mnuThingsTubesNOline.Checked = True Then
                P.Color = Color.FromArgb(0, PrevColor)
                LTW = PenWidth : LTI = CurrentWidthIndex : LTCC = PenColor : LTPC = PrevColor : LTT = ColorSoftValue
            Else
                P.Color = PrevColor
                LTLW = PenWidth : LTLI = CurrentWidthIndex : LTLCC = PenColor : LTLPC = PrevColor : LTLT = ColorSoftValue
            End If
            ' The stroke is half the pen width, e.g. 10 for PenWidth 20.
            P.Width = Math.Abs(PenWidth - (PenWidth / 2))
            P.StartCap = LineCap.Round : P.EndCap = LineCap.Round
            G.DrawLine(P, xx, yy, xpos, ypos)
        End If
        ' This refresh runs on every call, even when the tube brush is off.
        picDrawOn.Refresh()
    End Sub

    Private Sub MM_SoftColorBrush()
        If MySoftColorBrush = True Then
            ' FirstClick is set True on mouse-up, so the first move of each stroke only clears the
            ' flag and draws nothing.
            If FirstClick = True Then
                FirstClick = False
            Else
                Cursor.Current = Cursors.UpArrow
                ShowCursor()
                ' Pure black becomes (40, 20, 10) so the channel reduction below has something to
                ' subtract from.
                rr = PenColor.R : gg = PenColor.G : bb = PenColor.B : If rr = 0 And gg = 0 And bb = 0 Then rr = 40 : gg = 20 : bb = 10
                ' Each reduction is random, from 0 up to about a tenth of the channel. For rr =
                ' 200, Int(201*Rnd()) lies in 0..200, giving 0..20.
                colorSubR = Int((rr + 1) * Rnd()) / 10
                colorSubG = Int((gg + 1) * Rnd()) / 10
                colorSubB = Int((bb + 1) * Rnd()) / 10
                ' Only the strongest channel is reduced. On a tie, red wins over green and green
                ' wins over blue.
                If rr >= gg And rr >= bb Then
                    rr = rr - colorSubR
                ElseIf gg >= rr And gg >= bb Then
                    gg = gg - colorSubG
                ElseIf bb >= rr And bb >= gg Then
                    bb = bb - colorSubB
                End If
                Randomize()
                ymod = Rnd() * 150
                ' The alpha is only 0..9, so each dab is very faint and colour builds up as
                ' strokes overlap.
                Trans = Int(10 * Rnd())
                If rr > 255 Then rr = 255 : If gg > 255 Then gg = 255 : If bb > 255 Then bb = 255
                If rr < 0 Then rr = 0 : If gg < 0 Then gg = 0 : If bb < 0 Then bb = 0
                BlobColor = Color.FromArgb(Trans, rr, gg, bb)
                Dim bigb As SolidBrush
                Dim width As Integer
                Dim width2 As Integer
                width = PenWidth / 2
                bigb = New SolidBrush(BlobColor)
                width2 = PenWidth / 3
                ' Fills a PenWidth square centred on the pointer, then strokes from the previous
                ' point with the same colour.
                G.FillRectangle(bigb, xx - width, yy - width, PenWidth, PenWidth)
                bigb.Dispose()
                P.Color = BlobColor
                P.Width = PenWidth
                If Not DrawSquareEnds Then
                    P.StartCap = LineCap.Round : P.EndCap = LineCap.Round
                Else
                    P.StartCap = LineCap.Square : P.EndCap = LineCap.Square
                End If
                LPB3I = CurrentWidthIndex
                LPB3W = PenWidth
                LPB3CC = PenColor
                LPB3PC = PrevColor
                TransparencyMsg = "  " & "Color = Variable"
                G.DrawLine(P, xx, yy, xpos, ypos)
                picDrawOn.Refresh()
            End If
        End If
    End Sub

    Private Sub MM_TaperedBackBrush()
        If MyTaperBack = True And MMdown = True Then
            On Error Resume Next
            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If
            Cursor.Current = Cursors.UpArrow
            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If
            ' Cnt100 starts at 10 after mouse-up and drops by one per move. Each time it reaches
            ' -10, that is every 20 moves, it resets to 10 and the width TPW2 loses one pixel.
            Cnt100 = Cnt100 - 1
            If Cnt100 <= -10 Then Cnt100 = 10 : TPW2 = TPW2 - 1
            ' Once the width goes negative, PenColor's alpha becomes 0, so the rest of the stroke
            ' is invisible. Mouse-up restores the alpha from Trans.
            If TPW2 < 0 Then PenColor = Color.FromArgb(0, PenColor)
            P.Color = PenColor
            P.Width = TPW2
            P.StartCap = LineCap.Round : P.EndCap = LineCap.Round
            LPB3TI = CurrentWidthIndex
            LPB3TW = PenWidth
            LPB3TCC = PenColor
            LPB3TPC = PrevColor
            LPB3TT = ColorSoftValue
            ' With colour fade on, the recorded settings take the fade values instead of the
            ' current pen's.
            If ColorFade = True Then
                LPB3TT = ColorFadeTrans
                LPB3TCC = ColorFadeColor
                LPB3TPC = ColorFadePrevious
            End If
            G.DrawLine(P, xx, yy, xpos, ypos)
            picDrawOn.Refresh()
            ' Smoothing is turned off after each segment. Mouse-up turns it off again as well.
            G.SmoothingMode = SmoothingMode.None
        End If
    End Sub

    Private Sub MM_TaperedBrush()
        If MyTaper = True And MMdown = True Then
            On Error Resume Next
            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If
            Cursor.Current = Cursors.UpArrow
            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If
            If MyTaper = True Then
                ' Cnt100 starts at 3 after mouse-up and rises by one per move.
                Cnt100 = Cnt100 + 1
                If MyTaperSolid = False Then
                    ' The non-solid taper changes PenColor itself, so the shifts add up over the
                    ' stroke. Mouse-up puts HoldColor back into PenColor when TaperBlend is off.
                    rr = PenColor.R : gg = PenColor.G : bb = PenColor.B
                    ' A channel moves by I. It is raised instead of lowered when lowering would go
                    ' below 0. Red has an extra case: it is raised by 10 when it is under 10.
                    If rr - I < 0 Then
                        rr = rr + I
                    ElseIf rr - 10 < 0 Then
                        rr = rr + 10
                    Else
                        rr = rr - I
                    End If
                    If gg - I < 0 Then
                        gg = gg + I
                    Else
                        gg = gg - I
                    End If
                    If bb - I < 0 Then
                        bb = bb + I
                    Else
                        bb = bb - I
                    End If
                    If rr > 255 Then rr = 255
                    If gg > 255 Then gg = 255
                    If bb > 255 Then bb = 255
                    If rr < 0 Then rr = 0
                    If gg < 0 Then gg = 0
                    If bb < 0 Then bb = 0
                    PenColor = Color.FromArgb(rr, gg, bb)
                End If
                TPW = PenWidth
                ' The width grows one pixel for every PenWidth moves. With PenWidth 10 and Cnt100
                ' starting at 3, it stays 0 for the first 6 moves, is 1 from move 7 and is 2 from
                ' move 17.
                TPW2 = Int(Cnt100 / TPW)
                If I >= 17 Then I = I * -1
                I = I + 1
                ' PenWidth is borrowed for the tapered width and set back from TPW once the
                ' segment is drawn, so the user's width is unchanged afterwards.
                PenWidth = TPW2
                P.Color = PenColor
                P.Width = PenWidth
                P.StartCap = LineCap.Round : P.EndCap = LineCap.Round
                ' Only the solid taper records its colours and width. The fade override below
                ' applies in either case.
                If MyTaperSolid = True Then ' do this one
                    LTDCC = PenColor
                    LTDPC = PrevColor
                    LTDT = ColorSoftValue
                    LTDW = TPW
                    LTDI = CurrentWidthIndex
                End If
                If ColorFade = True Then LTDT = ColorFadeTrans : LTDCC = ColorFadeColor : LTDPC = ColorFadePrevious
                G.DrawLine(P, xx, yy, xpos, ypos)
                picDrawOn.Refresh()
                PenWidth = TPW
            End If
            G.SmoothingMode = SmoothingMode.None
        End If
    End Sub

    Private Sub MM_WaterWaves()
        If MyWaves = True And MMdown = True Then
            If FirstClick = True Then
                FirstClick = False
            Else
                'waves
                On Error Resume Next
                ' With auto-click on, moves that sit exactly on the press point draw nothing.
                If AutoClick = True And Xdown = xx And Ydown = yy Then
                Else
                    If LineSmoothing = True Then
                        G.SmoothingMode = SmoothingMode.AntiAlias
                    Else
                        G.SmoothingMode = SmoothingMode.HighSpeed
                    End If
                    Cursor.Current = Cursors.UpArrow
                    ShowCursor()
                    ' Random.Next excludes its upper bound, so each wave gets a random alpha from
                    ' 1 to 253.
                    waveAlpha = rndd.Next(1, 254)
                    P.Color = Color.FromArgb(waveAlpha, PenColor)
                    P.Width = PenWidth
                    LDWI = CurrentWidthIndex : LDWW = PenWidth : LDWCC = PenColor : LDWPC = PrevColor : LDWT = ColorSoftValue
                    If ColorFade = True Then LDWT = ColorFadeTrans : LDWCC = ColorFadeColor : LDWPC = ColorFadePrevious
                    If I > 7 Then I = 0
                    I = I + 1
                    If I = 5 Then P.Color = Color.FromArgb(waveAlpha, PrevColor)
                    Dim recti, rectj As Integer
                    ' Picks the arc rectangle's height (recti) and left offset (rectj) from the
                    ' size and smoothness settings. If no size flag is set, both stay 0 and no arc
                    ' is drawn below.
                    If UpLargeWaves = True And SmoothWaves = True Then
                        recti = 50 : rectj = 50
                    ElseIf UpLargeWaves = True And SmoothWaves = False Then
                        recti = 85 : rectj = 60
                    ElseIf UpMediumWaves = True And SmoothWaves = True Then
                        recti = 30 : rectj = 35
                    ElseIf UpMediumWaves = True And SmoothWaves = False Then
                        recti = 50 : rectj = 45
                    ElseIf UpSmallWaves = True And SmoothWaves = True Then
                        recti = 20 : rectj = 20
                    ElseIf UpSmallWaves = True And SmoothWaves = False Then
                        recti = 25 : rectj = 25
                    End If
                    If UpLargeWaves = True Then
                        ' The two arcs sit above the pointer: one sweeps from 45 to 90 degrees,
                        ' the other from 90 to 135 degrees in a rectangle starting at the pointer.
                        ' Together they form one crest.
                        G.DrawArc(P, xx - rectj, yy - 60, 75, recti, 45, 45) 'x,y,w,h,start,sweep(nnn)
                        G.DrawArc(P, xx, yy - 60, 75, recti, 90, 45)
                    ElseIf UpMediumWaves = True Then
                        G.DrawArc(P, xx - rectj, yy - 40, 50, recti, 45, 45) 'x,y,w,h,start,sweep(nnn)
                        G.DrawArc(P, xx, yy - 40, 50, recti, 90, 45)
                    ElseIf UpSmallWaves = True Then
                        G.DrawArc(P, xx - rectj, yy - 20, 25, recti, 45, 45) 'x,y,w,h,start,sweep(nnn)
                        G.DrawArc(P, xx, yy - 20, 25, recti, 90, 45)
                    End If
                    '--------------------
                End If
            End If
        End If
        ' This refresh runs on every call, even when the waves brush is off.
        picDrawOn.Refresh()
    End Sub

    Private Sub MM_Wings()
        'wings
        If MyWings = True Then
            On Error Resume Next
            Cursor.Current = Cursors.Cross
            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If
            ShowCursor()
            ' PenColor is saved in HoldColor. Mouse-up later copies HoldColor back into PenColor
            ' for the non-blended taper.
            HoldColor = PenColor
            P.Color = PenColor
            P.Width = PenWidth
            ' Each move draws a line from the pointer back to the press point, so a stroke fans
            ' out from one point.
            G.DrawLine(P, xx, yy, Xdown, Ydown)
            picDrawOn.Refresh()
            PenColor = HoldColor
        End If
    End Sub

    Private Sub picDrawOn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDrawOn.MouseUp
        On Error Resume Next
        MovePathNow = False
        SaveOpenMove = False
        ' A return from ReturnFromKM, and later a right-button release, end the handler before
        ' MMdown is cleared and before any of the stroke finishing below runs.
        If ReturnFromKM = True Then
            ReturnFromKM = False
            Exit Sub
        End If
        ShowCursor()
        If RightMouse = True Then
            RightMouse = False
            Exit Sub
        End If
        MMdown = False
        Xup = e.X
        Yup = e.Y
        ' Arms the first-move skip used by the soft-colour and waves brushes on the next stroke.
        FirstClick = True
        BlobColor = PenColor
        ' in as test to see why this doesn't remain a solid line if graphics is double buffered
        If MyCopy = False Then P.DashStyle = DashStyle.[Solid]
        FirstPaintObject = True
        If rr > 255 Then rr = 255 : If gg > 255 Then gg = 255 : If bb > 255 Then bb = 255
        If rr < 0 Then rr = 0 : If gg < 0 Then gg = 0 : If bb < 0 Then bb = 0
        ' When GotCurrent is set, the handler stops here, after the per-stroke resets and before
        ' any tool finishing.
        If GotCurrent = True Then Exit Sub
        If LockBezier = True Then TurnOff()
        If MyBezier = True And MyBezierSetting = False Then
            ' A Form4 is created when frmCurve1 is Nothing, then frmCurve1 is activated.
            If frmCurve1 Is Nothing Then Dim f As New Form4
            frmCurve1.Activate()
        End If
        If AutoLighten = True Or AutoDarken = True Then MU_AutoLightenDarken()
        ' Resets the taper counters for the next stroke: the forward taper starts Cnt100 at 3, and
        ' the back taper starts at full PenWidth with Cnt100 at 10.
        If MyTaper = True And TaperBlend = False Then PenColor = HoldColor : Cnt100 = 3
        If TaperBlend = True Then DoTaperFlips()
        If MyTaperBack = True Then
            TPW2 = PenWidth : Cnt100 = 10
            ColorSoftValue = Trans
            PenColor = Color.FromArgb(Trans, PenColor)
        End If
        '----------------------------
        ' so if UseXpath2 or Xpath3 aren't called, then add this last line
        ' to the path, otherwise, ignore it.
        If UseXpath2 = False And UseXpath3 = False Then
            ' Closes the traced path with a segment from pt1 back to the press point. This happens
            ' only when the pointer differs from the press point on both axes.
            If MyPath = True And xx <> Xdown And yy <> Ydown Then
                pt2 = New Point(Xdown, Ydown)
                MyTracePath.AddLine(pt1, pt2)
                NumOfPoints = NumOfPoints + 1
                If SavePath2 = True Then
                    ' When a save is pending, the finished path is cloned into xpath2 or xpath3,
                    ' together with its point count and its bounds (LeftX, RightX, TopY, BottomY),
                    ' and the pending flag is cleared.
                    xpath2.Reset() : xpath2 = MyTracePath.Clone() : SavePath2 = False
                    SaveNumPointsPath2 = NumOfPoints : SaveLeftXPath2 = LeftX : SaveRightXPath2 = RightX : SaveTopYPath2 = TopY : SaveBottomYPath2 = BottomY
                    HaveSavedPath2 = True : HaveNotSavedCopyPath = False : F18DidP2 = True : picDrawOn.Refresh()
                End If
                If SavePath3 = True Then
                    xpath3.Reset() : xpath3 = MyTracePath.Clone() : SavePath3 = False
                    SaveNumPointsPath3 = NumOfPoints : SaveLeftXPath3 = LeftX : SaveRightXPath3 = RightX : SaveTopYPath3 = TopY : SaveBottomYPath3 = BottomY
                    HaveSavedPath3 = True : HaveNotSavedFillPath = False : F18DidP3 = True : picDrawOn.Refresh()
                End If
            End If
        End If
        '---------------------------
        If UseXpath2 = True Then MyTracePath = xpath2.Clone() : NumOfPoints = SaveNumPointsPath2 : LeftX = SaveLeftXPath2 : RightX = SaveRightXPath2 : TopY = SaveTopYPath2 : BottomY = SaveBottomYPath2
        If UseXpath3 = True Then MyTracePath = xpath3.Clone() : NumOfPoints = SaveNumPointsPath3 : LeftX = SaveLeftXPath3 : RightX = SaveRightXPath3 : TopY = SaveTopYPath3 : BottomY = SaveBottomYPath3
        G.SmoothingMode = SmoothingMode.None
        ' A colour pick ends the handler without running any tool handler or saving undo.
        If MyGetColor = True Or MyGetColorPrev = True Then MyGetColor = False : MyGetColorPrev = False : ShowCursor() : Exit Sub
        ' With the eraser on, none of the MU_ tool handlers run.
        If MyEraser = False Then
            ' Fade and water-blend modes apply the fade transparency to both PenColor and
            ' PrevColor.
            If ColorFade = True Or MyBlendWater = True Then FadeColorSoftValue = ColorFadeTrans : ColorSoftValue = ColorFadeTrans : PenColor = Color.FromArgb(ColorSoftValue, PenColor) : PrevColor = Color.FromArgb(ColorSoftValue, PrevColor) : picDrawOn.Refresh()
            MU_MyValentines()
            MU_MyValentinesHeartsCopy(sender, e)
            MU_MyBaloonHearts()
            MU_Oil()
            MU_Measure()
            ' Measuring and path copying jump straight to the menu update. This skips the later
            ' handlers and the undo save.
            If MyMeasureSetWidth = True Then MyMeasureSetWidth = False : GoTo MM_THERE
            If MyMeasure = True Then GoTo MM_THERE
            MU_PathCopy(sender, e)
            If MyPathCopy = True Then GoTo MM_THERE
            MU_Print()
            MU_Resize()
            MU_Brightness()
            MU_FuzzyBrush()
            MU_Cube()
            MU_Move()
            MU_Circle()
            MU_Copy(sender, e)
            MU_EllipseCopy(sender, e)
            MU_MyStarsCopy(sender, e)
            MU_Butterfly(sender, e)
            MU_CopyWarp()
            MU_Line()
            MU_Rectangle()
            MU_PathOneColor()
            MU_PathTwoColor()
            MU_PathMultiColor()
            MU_RotateAt()
            MU_JustLines()
            MU_PreSizedShapes()
            MU_RibbonWrite()
            MU_Blend()
            MU_Bezier()
            MU_AdjustableCurves(sender, e)
            MU_SimpleCurve(sender, e)
            See_FormsOnMU()
        End If
        ' An undo step is saved only when the press or a move actually drew something.
        If DidMD = True Or DidMM = True Then MU_UnDoSave()
MM_THERE:
        ' The menu update runs on every path that reaches this label, including the jumps from
        ' measuring and path copying.
        If mnuWhitefile = True And mnuWhiteedit = True Then
            setMenuWhiteTrue()
            menuRedraw()
        Else
            setMenuWhite(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Activates each tool window whose SeeForm flag is set, creating the form first when its
    ''' variable is Nothing.
    ''' </summary>
    Private Sub See_FormsOnMU()
        On Error Resume Next
        If FormControl = True Then
            If frmCurve1 Is Nothing Then Dim f As New Form4
            frmCurve1.Activate()
        End If
        If SeeForm2 = True Then
            If frmHelp Is Nothing Then Dim f As New Form2
            frmHelp.Activate()
        End If
        If SeeForm3 = True Then
            If frmScreen Is Nothing Then Dim f As New Form3
            frmScreen.Activate()
        End If
        If SeeForm5 = True Then
            If frm5Controls Is Nothing Then Dim f As New Form5
            frm5Controls.Activate()
        End If
        If SeeForm8 = True Then
            If frmHatch Is Nothing Then Dim f As New Form8
            frmHatch.Activate()
        End If
        If SeeForm9 = True Then
            ' The current directory is set to SaveCPath before the texture window is shown.
            IO.Directory.SetCurrentDirectory(SaveCPath)
            If frmTexture Is Nothing Then Dim f As New Form9
            frmTexture.Activate()
        End If
        If SeeForm10 = True Then
            ' The colours window is the only one assigned directly here, and it is also recreated
            ' when the old instance has been disposed.
            If frmColors Is Nothing OrElse frmColors.IsDisposed Then frmColors = New Form10
            frmColors.Activate()
        End If
        If SeeForm11 = True Then
            If frmPicSize Is Nothing Then Dim f As New Form11
            frmPicSize.Activate()
        End If
        If SeeForm15 = True Then
            If frmGlobalOptions Is Nothing Then Dim f As New Form15
            frmGlobalOptions.Activate()
        End If
        If SeeForm22 = True Then
            If frmBWcontrols Is Nothing Then Dim f As New Form22
            frmBWcontrols.Activate()
        End If
        If SeeForm20 = True Then
            If frmRuler Is Nothing Then Dim f As New Form20
            frmRuler.Activate()
        End If
        If SeeForm23 = True Then
            If frmRulerV Is Nothing Then Dim f As New Form23
            frmRulerV.Activate()
        End If
        If SeeForm25 = True Then
            If frmWheel Is Nothing Then Dim f As New Form25
            frmWheel.Activate()
        End If
        If SeeForm31 = True Then
            If frmWheelVertical Is Nothing Then Dim f As New form31
            frmWheelVertical.Activate()
        End If
        If SeeForm26 = True Then
        End If
        If SeeForm28 = True Then
            If frmLayers Is Nothing Then Dim f As New Form28
            frmLayers.Activate()
        End If
        If SeeForm29 = True Then
            If frmSaturation Is Nothing Then Dim f As New Form29
            frmSaturation.Activate()
        End If
        If SeeForm30 = True Then
            If frmBW Is Nothing Then Dim f As New Form30
            frmBW.Activate()
        End If
        If SeeForm32 = True Then
            If frmClosedCurves Is Nothing Then Dim f As New Form32
            frmClosedCurves.Activate()
        End If
    End Sub

#Region " Windows Form Designer generated code "

#End Region

End Class
