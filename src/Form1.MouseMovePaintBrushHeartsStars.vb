' Paints a textured brush stroke as the pointer moves, and copies a star-shaped piece of the
' picture. MM_PaintBrush draws from the previous point Pxx,Pyy to the current point xx,yy using
' the shared graphics G and pen P, then stores the current point as the next previous one.
' MU_MyStarsCopy masks picCurrent's image with the star path and puts the result in
' holdCurrentBitMap. ReHeartsAndStars then crops that image into cloneBitmap for picHold, CopyHold
' and the clipboard, and SetUpForSwirl takes its width from picHold. All of these read form-level
' state set elsewhere, such as the brush-size menu items, the hearts bounds and the pen colors.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paints one segment of the stroke on each call: a band of parallel 1-pixel lines joining the
    ''' previous and current points, then eight rounds of random dots around the current point.
    ''' Nothing happens unless MyPaintBrush is set.
    ''' </summary>
    Public Sub MM_PaintBrush()
        If MyPaintBrush Then
            ' An error in any drawing call falls through to the next statement, so the rest of the
            ' segment is still drawn.
            On Error Resume Next
            ' With auto-click on, a move that is still at the press point draws nothing.
            If AutoClick = True And Xdown = xx And Ydown = yy Then
                Exit Sub
            End If

            ' The first call after FirstClick is set only clears the flag and returns, so it does
            ' not update Pxx,Pyy.
            If FirstClick = True Then
                FirstClick = False
                Exit Sub
            End If

            If LineSmoothing = True Then
                G.SmoothingMode = SmoothingMode.AntiAlias
            Else
                G.SmoothingMode = SmoothingMode.HighSpeed
            End If

            ShowCursor()

            If mnuPaintBrushLarge.Checked = True Or mnuPaintBrush2Large.Checked = True Then
                Cursor.Current = System.Windows.Forms.Cursors.Hand
            Else
                Cursor.Current = System.Windows.Forms.Cursors.UpArrow
            End If

            ' The colors and transparency go into the LPB2 set for brush 2 and the LPB1 set
            ' otherwise, and ColorFade replaces them with the fade values. This method does not
            ' read them again.
            If MyPaintBrush2 = True Then
                LPB2CC = PenColor
                LPB2PC = PrevColor
                LPB2T = ColorSoftValue
                If ColorFade = True Then
                    LPB2T = ColorFadeTrans
                    LPB2CC = ColorFadeColor
                    LPB2PC = ColorFadePrevious
                End If
            Else
                LPB1CC = PenColor
                LPB1PC = PrevColor
                LPB1T = ColorSoftValue
                If ColorFade = True Then
                    LPB1T = ColorFadeTrans
                    LPB1CC = ColorFadeColor
                    LPB1PC = ColorFadePrevious
                End If
            End If

            ' P.Width goes back to 1 because MU_MyStarsCopy leaves it at 5, and every band line
            ' here must be 1 pixel wide.
            PenWidth = 1
            HoldColor = PenColor
            P.Color = PenColor
            P.Width = 1

            ' Orientation has hysteresis. Each move with more vertical than horizontal change adds
            ' to VertCtr and zeroes HorCtr, and only the sixth such move in a row switches to
            ' VerticalLines. For example, five moves of (dx,dy) = (1,3) keep the current mode and
            ' the sixth switches it. Ties count as horizontal.
            If Math.Abs(xx - Pxx) < Math.Abs(yy - Pyy) Then
                VertCtr = VertCtr + 1
                HorCtr = 0

                If VertCtr > 5 Then
                    VertCtr = 0
                    VerticalLines = True
                    HorizontalLines = False
               End If
                ' On a stroke's first segment FirstPB adopts the current direction at once instead
                ' of waiting for six moves.
                If FirstPB = True Then
                    VertCtr = 0
                    FirstPB = False
                    VerticalLines = True
                    HorizontalLines = False
               End If
           Else
                HorCtr = HorCtr + 1
                VertCtr = 0

                If HorCtr > 5 Then
                    HorCtr = 0
                    HorizontalLines = True
                    VerticalLines = False
                End If
                If FirstPB = True Then
                    HorCtr = 0
                    FirstPB = False
                    HorizontalLines = True
                    VerticalLines = False
                End If
            End If

            Dim XOffSet As Integer

            ' XOffSet shifts the previous-point end of each line: along x for the horizontal band
            ' and along y for the vertical one. It is 4, 8, 8 or 10 pixels for small, medium,
            ' large and larger, and 0 when no size item is checked.
            If mnuPaintBrushSmall.Checked = True Or mnuPaintBrush2Small.Checked = True Then
                XOffSet = 4
                WidthMsg = "  Width = Small Brush"
            ElseIf mnuPaintBrushMedium.Checked = True Or mnuPaintBrush2Medium.Checked = True Then
                XOffSet = 8
                WidthMsg = "  Width = Medium Brush"
            ElseIf mnuPaintBrushLarge.Checked = True Or mnuPaintBrush2Large.Checked = True Then
                XOffSet = 8
                WidthMsg = "  Width = Large Brush"
            ElseIf mnuPaintBrushLarger.Checked = True Or mnuPaintBrush2Larger.Checked = True Then
                XOffSet = 10
                WidthMsg = "  Width = Larger Brush"
            Else
                If Pxx > xx Then XOffSet = -XOffSet
            End If

            ' Horizontal band: each line runs from (xx, yy-k) to (Pxx-XOffSet, Pyy-k) for a set of
            ' offsets k. In brush 1 or 2 mode some rows use PrevColor instead of PenColor, giving
            ' a two-tone streak, and rows guarded by MyPaintBrush2 appear only for brush 2.
            If VerticalLines = False Then
                If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                    P.Color = PrevColor
                End If
                If MyPaintBrush2 = True Then
                    G.DrawLine(P, xx, yy, Pxx - XOffSet, Pyy)
                End If
                P.Color = PenColor
                G.DrawLine(P, xx, yy - 1, Pxx - XOffSet, Pyy - 1)
                P.Color = PenColor
                G.DrawLine(P, xx, yy - 3, Pxx - XOffSet, Pyy - 3)
                If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                    P.Color = PrevColor
                End If
                If MyPaintBrush2 = True Then
                    G.DrawLine(P, xx, yy - 4, Pxx - XOffSet, Pyy - 4)
                End If
                P.Color = PenColor
                G.DrawLine(P, xx, yy - 5, Pxx - XOffSet, Pyy - 5)
                If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                    P.Color = PrevColor
                End If
                If MyPaintBrush2 = True Then
                    G.DrawLine(P, xx, yy - 6, Pxx - XOffSet, Pyy - 6)
                End If
                P.Color = PenColor
                G.DrawLine(P, xx, yy - 7, Pxx - XOffSet, Pyy - 7)
                P.Color = PenColor
                G.DrawLine(P, xx, yy - 9, Pxx - XOffSet, Pyy - 9)

                ' Small brushes stop before this point, so their band covers at most the 10 rows
                ' from yy down to yy-9.
                If mnuPaintBrushSmall.Checked = False And mnuPaintBrush2Small.Checked = False Then

                    If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                        P.Color = PrevColor
                    End If
                    G.DrawLine(P, xx, yy - 10, Pxx - XOffSet, Pyy - 10)
                    P.Color = PenColor
                    G.DrawLine(P, xx, yy - 11, Pxx - XOffSet, Pyy - 11)

                    P.Color = PenColor
                    G.DrawLine(P, xx, yy - 13, Pxx - XOffSet, Pyy - 13)
                    ' A medium brush returns here after row yy-13. In horizontal mode it therefore
                    ' skips the dots, the refresh and the Pxx,Pyy update below.
                    If mnuPaintBrushMedium.Checked = True Or mnuPaintBrush2Medium.Checked = True Then Exit Sub
                    If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                        P.Color = PrevColor
                    End If
                    G.DrawLine(P, xx, yy - 15, Pxx - XOffSet, Pyy - 15)

                    P.Color = PenColor
                    G.DrawLine(P, xx, yy - 16, Pxx - XOffSet, Pyy - 16)

                    'larger
                    If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                        P.Color = PrevColor
                    End If
                    ' The LargerPB lines add rows below the pointer, from yy+1 to yy+15, so the
                    ' larger brush paints on both sides of it.
                    If LargerPB = True Then G.DrawLine(P, xx, yy + 15, Pxx - XOffSet, Pyy + 15)

                    P.Color = PenColor
                    If LargerPB = True Then G.DrawLine(P, xx, yy + 14, Pxx - XOffSet, Pyy + 14)
                    If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                        P.Color = PrevColor
                    End If
                    If LargerPB = True Then G.DrawLine(P, xx, yy + 13, Pxx - XOffSet, Pyy + 13)
                    If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                        P.Color = PrevColor
                    End If
                    If LargerPB = True Then G.DrawLine(P, xx, yy + 11, Pxx - XOffSet, Pyy + 11)
                    P.Color = PenColor
                    If LargerPB = True Then G.DrawLine(P, xx, yy + 10, Pxx - XOffSet, Pyy + 10)
                    If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                        P.Color = PrevColor
                    End If
                    If LargerPB = True Then G.DrawLine(P, xx, yy + 9, Pxx - XOffSet, Pyy + 9)

                    'not quite as large
                    P.Color = PenColor
                    If LargerPB = True Then G.DrawLine(P, xx, yy - 8, Pxx - XOffSet, Pyy - 8)


                    P.Color = PenColor
                    If LargerPB = True Then G.DrawLine(P, xx, yy + 6, Pxx - XOffSet, Pyy + 6)
                    If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                        P.Color = PrevColor
                    End If
                    If LargerPB = True Then G.DrawLine(P, xx, yy + 5, Pxx - XOffSet, Pyy + 5)
                    P.Color = PenColor
                    If LargerPB = True Then G.DrawLine(P, xx, yy + 4, Pxx - XOffSet, Pyy + 4)
                    If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                        P.Color = PrevColor
                    End If
                    If LargerPB = True Then G.DrawLine(P, xx, yy + 3, Pxx - XOffSet, Pyy + 3)
                    If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                        P.Color = PrevColor
                    End If
                    If LargerPB = True Then G.DrawLine(P, xx, yy + 1, Pxx - XOffSet, Pyy + 1)
                    P.Color = PenColor
                    ' The centre row closes the band in PenColor for large and larger brushes.
                    G.DrawLine(P, xx, yy, Pxx - XOffSet, Pyy)
                End If

            Else
                ' Vertical band: the same pattern turned sideways, with lines from (xx-k, yy) to
                ' (Pxx-k, Pyy-XOffSet) and k growing to the left. Small and medium stop after k =
                ' 5.
                P.Color = PenColor
                G.DrawLine(P, xx, yy, Pxx, Pyy - XOffSet)
                If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                    P.Color = PrevColor
                End If
                G.DrawLine(P, xx - 1, yy, Pxx - 1, Pyy - XOffSet)
                P.Color = PenColor
                G.DrawLine(P, xx - 4, yy, Pxx - 4, Pyy - XOffSet)
                If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                    P.Color = PrevColor
                End If
                G.DrawLine(P, xx - 5, yy, Pxx - 5, Pyy - XOffSet)

                If mnuPaintBrushSmall.Checked = False And mnuPaintBrush2Small.Checked = False AndAlso _
                    mnuPaintBrushMedium.Checked = False And mnuPaintBrush2Medium.Checked = False Then

                    P.Color = PenColor
                    G.DrawLine(P, xx - 8, yy, Pxx - 8, Pyy - XOffSet)
                    If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                        P.Color = PrevColor
                    End If
                    G.DrawLine(P, xx - 9, yy, Pxx - 9, Pyy - XOffSet)
                    P.Color = PenColor
                    G.DrawLine(P, xx - 10, yy, Pxx - 10, Pyy - XOffSet)
                    If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                        P.Color = PrevColor
                    End If
                    G.DrawLine(P, xx - 11, yy, Pxx - 11, Pyy - XOffSet)
                    P.Color = PenColor
                    G.DrawLine(P, xx - 12, yy, Pxx - 12, Pyy - XOffSet)
                    G.DrawLine(P, xx - 13, yy, Pxx - 13, Pyy - XOffSet)

                    If mnuPaintBrushMedium.Checked = True Or mnuPaintBrush2Medium.Checked = True Then Exit Sub

                    If MyPaintBrush2 = True Or MyPaintBrush1 = True Then
                        P.Color = PrevColor
                    End If
                    ' This last line slants by one pixel, from x-12 at the current point to x-13
                    ' at the previous one.
                    G.DrawLine(P, xx - 12, yy, Pxx - 13, Pyy - XOffSet)

                    P.Color = PenColor
                End If

            End If

            '*** end of main line
            Dim xmod, ymod, xmod2, ymod2 As Integer
            Dim rmod As Integer

            ' Spatter: PenWidth comes from the size flags, and the later checks win, so LargerPB
            ' gives 13 even if LargePB is set too. With no flag set it stays 1.
            For I = 1 To 8
                If SmallPB = True Then PenWidth = 6
                If MediumPB = True Then PenWidth = 12
                If LargePB = True Then PenWidth = 15
                If LargerPB = True Then PenWidth = 13

                ' Randomize without an argument reseeds from the system timer on every round.
                Randomize()
                ' Assigning to Integer rounds the result. With PenWidth 12, xmod falls in 0..6 and
                ' ymod in 0..12, so a dot lands up to 6 pixels left of the pointer and 3 to 15
                ' pixels above it.
                xmod = (Rnd() * PenWidth) / 2
                ymod = (Rnd() * PenWidth)

                xmod2 = Rnd() * PenWidth / 2
                ymod2 = (Rnd() * PenWidth)

                ' For the larger brush moving left in horizontal mode, xmod2 is negated so the
                ' second dot scatters to the right of the pointer.
                If LargerPB = True And VerticalLines = False Then
                    If Pxx > xx Then
                        xmod2 = -xmod2
                        ymod = ymod
                        ymod2 = ymod2
                    End If
                End If

                rmod = PenWidth

                If PenWidth > 5 Then rmod = Int(PenWidth * Rnd() + 5)
                If MyPaintBrush2 = True And flip = True Then
                    P.Color = PenColor
                Else
                    P.Color = PrevColor
                End If
                ' flip toggles every round, so after eight rounds it is back where it started.
                If flip = True Then
                    flip = False
                Else
                    flip = True
                End If

                ' Each round makes a new brush in PenColor, alpha included, and disposes it at the
                ' end of the round. Dot size is PaintThickness, not PenWidth.
                Dim myBrush As New SolidBrush(System.Drawing.Color.FromArgb(PenColor.A, PenColor.R, PenColor.G, PenColor.B))

                If mnuPaintBrushSmall.Checked = False And mnuPaintBrush2Small.Checked = False Then

                End If

                G.FillEllipse(myBrush, xx - xmod, yy - ymod - 3, PaintThickness, PaintThickness)
                G.FillEllipse(myBrush, xx - xmod2, yy - ymod2 - 3, PaintThickness, PaintThickness)
                G.FillEllipse(myBrush, xx - xmod, yy - ymod - 3, PaintThickness, PaintThickness)

                ' These three dots sit at fixed offsets of 2, 4 and 6 pixels left of the pointer,
                ' at random heights.
                G.FillEllipse(myBrush, xx - 2, yy - ymod - 3, PaintThickness, PaintThickness)
                G.FillEllipse(myBrush, xx - 4, yy - ymod2 - 3, PaintThickness, PaintThickness)
                G.FillEllipse(myBrush, xx - 6, yy - ymod - 3, PaintThickness, PaintThickness)

                If mnuPaintBrushSmall.Checked = False And mnuPaintBrush2Small.Checked = False AndAlso _
                    mnuPaintBrushMedium.Checked = False And mnuPaintBrush2Medium.Checked = False Then


                    ' Only the larger brush adds dots below the pointer, mirroring the random ones
                    ' above it.
                    If LargerPB = True Then G.FillEllipse(myBrush, xx - xmod, yy + ymod, PaintThickness, PaintThickness)
                    If LargerPB = True Then G.FillEllipse(myBrush, xx - xmod2, yy + ymod2, PaintThickness, PaintThickness)
                    If LargerPB = True Then G.FillEllipse(myBrush, xx - xmod, yy + ymod, PaintThickness, PaintThickness)
                End If
                myBrush.Dispose()
            Next

            ' The current point becomes the previous point for the next move, and PenWidth returns
            ' to 1.
            picDrawOn.Refresh()
            Pxx = xx
            Pyy = yy
            PenWidth = 1
        End If
    End Sub

    ''' <summary>
    ''' Crops the area bounded by LeftXhearts, TopYhearts, RightXhearts and BottomYhearts out of
    ''' holdCurrentBitMap's image into cloneBitmap. It shows the crop in picHold and CopyHold and
    ''' puts a copy on the clipboard.
    ''' </summary>
    Private Sub ReHeartsAndStars()
        ' If the clone fails, the sub returns and the picture boxes and the clipboard are left as
        ' they were.
        On Error Resume Next
        ' Int rounds down, so a left edge of 10.7 is stored as 10.
        PXdownHearts = Int(LeftXhearts)
        PYdownHearts = Int(TopYhearts)
        PwidthHearts = Int(RightXhearts - LeftXhearts)
        PheightHearts = Int(BottomYhearts - TopYhearts)
        Pwidth = RightXhearts - LeftXhearts
        Pheight = BottomYhearts - TopYhearts

        ' The outline is drawn on the control surface through CreateGraphics, not into its Image,
        ' so it is not part of the copied pixels.
        Using hg As Graphics = holdCurrentBitMap.CreateGraphics
            hg.DrawRectangle(P, LeftXhearts, TopYhearts, Pwidth, Pheight)
        End Using
        holdCurrentBitMap.Refresh()

        ' w and H are read before Pwidth and Pheight are cleared, because the clone rectangle and
        ' both picture box sizes need them.
        Dim w As Integer = Pwidth
        Dim H As Integer = Pheight

        PXdown = 0
        PYdown = 0
        Pwidth = 0
        Pheight = 0

        ' The clone is cut from a copy, so holdCurrentBitMap's own image stays unchanged, and the
        ' copy is disposed once the cut is made.
        Dim MyImage As New Bitmap(holdCurrentBitMap.Image)
        Dim ImageSize As New RectangleF(LeftXhearts, TopYhearts, w, H)

        ' Clone a portion of the Bitmap object.
        Dim pf As PixelFormat = MyImage.PixelFormat
        Dim newClone As Bitmap = Nothing
        ' The clone keeps the source pixel format. A rectangle reaching outside the image makes
        ' Clone throw, and under Resume Next newClone then stays Nothing.
        newClone = MyImage.Clone(ImageSize, pf)
        MyImage.Dispose()
        If newClone Is Nothing Then Exit Sub
        ' The old cloneBitmap is disposed only once a new one exists, and both picture boxes are
        ' pointed at the new one right after.
        If cloneBitmap IsNot Nothing Then cloneBitmap.Dispose()
        cloneBitmap = newClone

        picHold.Width = w
        picHold.Height = H
        picHold.Image = cloneBitmap
        picHold.Refresh()

        CopyHold.Width = w
        CopyHold.Height = H
        CopyHold.Image = cloneBitmap
        CopyHold.Refresh()

        ' The clipboard receives its own clone, and True keeps the data there after the program
        ' exits. Fcopy is set once the copy is made.
        Clipboard.SetDataObject(CopyHold.Image.Clone(), True)
        Fcopy = True
    End Sub

    ''' <summary>
    ''' Runs one swirl pass on the copied piece. It sets the rotation points, takes the width from
    ''' picHold, and keeps My3DSwirly on only for the Draw3DChangeOnTheRun call.
    ''' </summary>
    Private Sub SetUpForSwirl(ByVal sender As Object, ByVal e As System.EventArgs)
        MM_SetRotatePoints()
        PenWidth = picHold.Width
        WidthMsg = "  Width = " & PenWidth

        CurrentWidthIndex = 43
        WidthValChange = True
        TransValChange = True
        My3DSwirly = True

        Draw3DChangeOnTheRun(sender, e)
        My3DSwirly = False
        TempMaskON = False
    End Sub


    ''' <summary>
    ''' Builds the star path, outlines it on screen and copies the pixels of picCurrent inside it.
    ''' It then calls ReHeartsAndStars, the edit-move handler and SetUpForSwirl, in that order.
    ''' </summary>
    Private Sub MU_MyStarsCopy(ByVal sender As Object, ByVal e As System.EventArgs)
        If MyStarCopy = False Then Exit Sub
        On Error Resume Next
        If AutoClick = True And Xdown = xx And Ydown = yy Then Exit Sub

        If LineSmoothing = True Then
            G.SmoothingMode = SmoothingMode.AntiAlias
        Else
            G.SmoothingMode = SmoothingMode.HighSpeed
        End If

        ShowCursor()
        Cursor.Current = System.Windows.Forms.Cursors.UpArrow

        P.Color = PenColor
        picDrawOn.Refresh()

        ' Clearing the shared path first keeps figures from an earlier copy out of it.
        MyTracePath.Reset()
        SetStarsPath()

        P.Color = PrevColor
        ' The outline is 5 pixels wide in PrevColor, and P keeps that width until MM_PaintBrush
        ' sets it back to 1.
        P.Width = 5

        Using dg As Graphics = picDrawOn.CreateGraphics
            dg.DrawPath(P, MyTracePath)
        End Using
        picDrawOn.Refresh()


        Dim MyBitMap As Bitmap
        ' CurrentBitMap is a clone of picCurrent's image, used only for its size, and is disposed
        ' at the end.
        Dim CurrentBitMap As Bitmap = picCurrent.Image.Clone
        Dim pp As Graphics = Graphics.FromImage(CurrentBitMap)
        pp.Dispose()


        ' The new bitmap starts fully transparent and is clipped to the star path. Drawing
        ' picCurrent's image into it keeps only the pixels inside the star and leaves the rest at
        ' alpha 0.
        MyBitMap = New System.Drawing.Bitmap(CurrentBitMap.Width, CurrentBitMap.Height)
        Dim MyGraphics As Graphics = Graphics.FromImage(MyBitMap)
        MyGraphics.Clear(Color.FromArgb(0, 0, 0, 0))

        MyGraphics.SetClip(MyTracePath)
        MyGraphics.DrawImage(picCurrent.Image, 0, 0)
        MyGraphics.Dispose()


        ' holdCurrentBitMap must hold the masked image before ReHeartsAndStars runs, because that
        ' method crops from it.
        holdCurrentBitMap.Image = MyBitMap
        holdCurrentBitMap.Refresh()

        ReHeartsAndStars()
        Clipboard.SetDataObject(CopyHold.Image.Clone(), True)

        ' FromPathCopy is true only around the mnuEditMove_Click call.
        FromPathCopy = True
        mnuEditMove_Click(sender, e)
        CurrentBitMap.Dispose()
        MyBitMap.Dispose()
        MyTracePath.Reset()
        FromPathCopy = False

        ' The swirl is set up last because SetUpForSwirl reads picHold.Width, which
        ' ReHeartsAndStars has just set to the cropped width.
        SetUpForSwirl(sender, e)
    End Sub
End Class
