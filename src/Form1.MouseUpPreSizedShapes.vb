' Stamps a pre-sized shape on mouse-up: a circle, square, six-pointed star or five-pointed star
' sized by PenWidth, drawn at xx, yy onto the shared Graphics G and shown by refreshing picDrawOn.
' Shape flags pick the geometry and style flags (outlined, solid, two-colour, surround, stripes,
' multi) pick the brush. The circle, square, star outline and star fill blocks are separate If
' statements, so one call can run more than one of them. Polygon fills are built in the shared
' MyTracePath and cleared after use. Multi styles hand off to MD_PathMultiColor, MU_PathMultiColor
' or MU_PathTwoColor, with MyMultiColorPath or MyTwoColorPath raised only around those calls.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    'for path gradient

    Private Sub MU_PreSizedShapes()


        If MyPreSized = True Then
            ' Any runtime error skips just the failing statement and drawing carries on. For
            ' example, a LinearGradientBrush built on a zero-size rectangle, when PenWidth or
            ' StripeSizeValue is 0, throws and is skipped this way.
            On Error Resume Next

            ' With AutoClick on, a mouse-up at exactly the mouse-down point draws nothing and also
            ' skips the final refresh.
            If AutoClick = True And xx = Xdown And yy = Ydown Then Exit Sub

            Cursor.Current = Cursors.Cross

            P.StartCap = Drawing2D.LineCap.Round
            P.EndCap = Drawing2D.LineCap.Round
            P.LineJoin = Drawing2D.LineJoin.Bevel


            ' Offsets for the star outlines, all floored fractions of PenWidth. For PenWidth 100:
            ' E=33, J=50, K=37, M=50, N=30, Z0=64, Z1=68, Z2=18, Z3=82. Int floors, so a PenWidth
            ' of 2 gives E=0.
            Dim E As Integer = Int(PenWidth / 3)

            Dim J As Integer = Int(PenWidth / 2)
            Dim K As Integer = Int(0.37 * PenWidth)

            Dim M As Integer = Int(PenWidth / 2)
            Dim N As Integer = Int(0.3 * PenWidth)

            Dim Z0 As Integer = Int(PenWidth * 0.64)
            Dim Z1 As Integer = Int(PenWidth * 0.68)

            Dim Z2 As Integer = Int(PenWidth * 0.18)
            Dim Z3 As Integer = Int(PenWidth * 0.82)

            ' Every path out of the method past this point sets the mode back to None before
            ' leaving.
            If LineSmoothing Then G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias Else G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed


            If MyCircleSized = True And MyOutlined = True Then
                P.Color = PenColor
                ' The width of 3 stays on the shared pen P after this call.
                P.Width = 3
                G.DrawEllipse(P, xx, yy, PenWidth, PenWidth)

            ElseIf MyCircleSized = True And MySolid = True Then
                Psolid.Color = PenColor

                G.FillEllipse(Psolid, xx, yy, PenWidth, PenWidth)
                picDrawOn.Refresh()

            ElseIf MyCircleSized = True And MyTwoColor = True Then

                ' The gradient spans the circle's bounding square, so the two colours run across
                ' the whole circle in the direction given by MyLGM.
                Dim MyR As New Rectangle(xx, yy, PenWidth, PenWidth)

                Dim C1 As Color = PenColor
                Dim C2 As Color = PrevColor
                Dim RG As New Drawing2D.LinearGradientBrush(MyR, PenColor, PrevColor, MyLGM)


                G.FillEllipse(RG, MyR)
                RG.Dispose()
                PenColor = C1
                PrevColor = C2
                picDrawOn.Refresh()

            ElseIf MyCircleSized = True And (MyMulti = True Or MySurround = True Or MyStripes = True) Then

                ' Winding mode treats every enclosed point as inside, however the traced outline
                ' crosses itself.
                MyTracePath.FillMode = Drawing2D.FillMode.Winding

                Dim sx As Integer = 1
                Dim sy As Integer = 1

                Dim M_A As Integer
                Dim B_2 As Integer
                Dim C_2 As Integer
                Dim kx As Double
                Dim ky As Double

                Dim MyColorEntryA As Color
                Dim MyColorStopA As Color

                Dim LGBA As Drawing2D.PathGradientBrush

                ' Radius of the traced circle. Assigning a Double to an Integer rounds half to
                ' even, so PenWidth 5 gives 2 and PenWidth 7 gives 4.
                M_A = (PenWidth) / 2

                ' Only xmod is cleared here; whatever ymod holds is still subtracted from every y
                ' below.
                xmod = 0
                ' Moves xx and yy from the top-left corner to the centre. The new values remain
                ' for every later block in this call.
                xx = xx + (PenWidth) / 2
                yy = yy + (PenWidth) / 2
                flip = False
                ' start top circle
                For I = M_A To 1 Step -1
                    ' First quarter, from the right edge (I = M_A, sy = 0) toward the bottom, with
                    ' y growing downward. Each point is (xx+I, yy+floor(sqrt(M_A²−I²))); for M_A
                    ' 50 and I 30, sqrt(2500−900) = 40, giving (xx+30, yy+40).
                    B_2 = I * I
                    C_2 = M_A * M_A
                    ky = Math.Abs(C_2 - B_2)
                    kx = Math.Sqrt(ky)
                    sy = Int(kx)

                    pt2 = New Point((I + xx) - xmod, (sy + yy) - ymod)

                    ' The first point of each quarter starts pt1 at itself, so the first AddLine
                    ' is zero-length. Consecutive AddLine calls in one figure are joined, so the
                    ' four quarters form a single outline.
                    If Not (flip) Then
                        pt1 = pt2
                        flip = True
                    End If


                    MyTracePath.AddLine(pt1, pt2)
                    pt1 = pt2

                Next

                flip = False
                ' start bottom circle
                For I = 1 To (-1 * M_A) Step -1
                    B_2 = I * I
                    C_2 = M_A * M_A
                    ky = Math.Abs(C_2 - B_2)
                    kx = Math.Sqrt(ky)
                    sy = Int(kx)

                    pt2 = New Point((I + xx) - xmod, (sy + yy) - ymod)

                    If Not (flip) Then
                        pt1 = pt2
                        flip = True
                    End If


                    MyTracePath.AddLine(pt1, pt2)
                    pt1 = pt2

                Next
                flip = False


                ' Third quarter: sy is negated, so the points lie above the centre, from the left
                ' edge up to the top.
                For I = 0 - M_A To 1
                    B_2 = I * I
                    C_2 = M_A * M_A
                    ky = Math.Abs(C_2 - B_2)
                    kx = Math.Sqrt(ky)
                    sy = -Int(kx)

                    pt2 = New Point((I + xx) - xmod, (sy + yy) - ymod)

                    If Not (flip) Then
                        pt1 = pt2
                        flip = True
                    End If


                    MyTracePath.AddLine(pt1, pt2)
                    pt1 = pt2

                Next
                flip = False


                ' Fourth quarter: from the top back down to the right edge, ending at (xx+M_A,
                ' yy).
                For I = 1 To M_A
                    B_2 = I * I
                    C_2 = M_A * M_A
                    ky = Math.Abs(C_2 - B_2)
                    kx = Math.Sqrt(ky)
                    sy = -Int(kx)

                    pt2 = New Point((I + xx) - xmod, (sy + yy) - ymod)

                    If Not (flip) Then
                        pt1 = pt2
                        flip = True
                    End If


                    MyTracePath.AddLine(pt1, pt2)
                    pt1 = pt2

                Next
                flip = False


                If MyStripes = True Then
                    ' A LinearGradientBrush tiles by default. A rectangle only StripeSizeValue
                    ' across, anchored at the centre, makes the gradient repeat over the shape as
                    ' bands.
                    Dim MyR As New Rectangle(xx, yy, StripeSizeValue, StripeSizeValue)
                    MyColorEntryA = PenColor
                    MyColorStopA = PrevColor
                    Dim LGB As New Drawing2D.LinearGradientBrush(MyR, PenColor, PrevColor, MyLGM)
                    G.FillPath(LGB, MyTracePath)
                    LGB.Dispose()
                    MyTracePath.Reset()
                    PenColor = MyColorEntryA
                    PrevColor = MyColorStopA
                    picDrawOn.Refresh()
                    G.SmoothingMode = Drawing2D.SmoothingMode.None
                    ' Leaving here skips the square and star blocks and the final refresh.
                    Exit Sub
                End If


                'fill in path
                LGBA = New Drawing2D.PathGradientBrush(MyTracePath)


                'with our new center color
                LGBA.CenterColor = PenColor

                'and place our old center color on as the first and only surroundcolor
                Dim col2(0) As Color
                col2(0) = PrevColor
                LGBA.SurroundColors = col2

                'our PathGradientBrush now will blend from our current center color 
                'to the surround color when it hits the edge of our path
                G.FillPath(LGBA, MyTracePath)
                ' The path is cleared right after the gradient fill, before the Multi check.
                MyTracePath.Reset()
                LGBA.Dispose()


                ' Multi first draws the surround gradient above, then runs both multi-colour
                ' routines with NumOfPoints set to 10.
                If MyMulti = True Then
                    Dim SB As New SolidBrush(PenColor)

                    G.FillPath(SB, MyTracePath)

                    MyMultiColorPath = True
                    NumOfPoints = 10
                    MD_PathMultiColor()
                    MU_PathMultiColor()

                    MyMultiColorPath = False
                    MyTracePath.Reset()
                    SB.Dispose()
                    picDrawOn.Refresh()
                    G.SmoothingMode = Drawing2D.SmoothingMode.None
                    ' Like stripes, circle multi leaves before the square and star blocks.
                    Exit Sub

                End If
            End If

            ' This block is separate from the circle block. If MySquareSized is also set after a
            ' circle surround fill, it draws at the centred xx, yy.
            If MySquareSized = True And MyOutlined = True Then
                P.Color = PenColor
                P.Width = 3
                G.DrawRectangle(P, xx, yy, PenWidth, PenWidth)
                picDrawOn.Refresh()

            ElseIf MySquareSized = True And MyTwoColor = True Then

                Dim MyR As New Rectangle(xx, yy, PenWidth, PenWidth)

                Dim C1 As Color = PenColor
                Dim C2 As Color = PrevColor

                Dim RG As New Drawing2D.LinearGradientBrush(MyR, PenColor, PrevColor, MyLGM)

                G.FillRectangle(RG, MyR)
                RG.Dispose()
                PenColor = C1
                PrevColor = C2
                picDrawOn.Refresh()

            ElseIf MySquareSized = True And MySolid = True Then
                Psolid.Color = PenColor

                G.FillRectangle(Psolid, xx, yy, PenWidth, PenWidth)
                picDrawOn.Refresh()

                G.FillRectangle(Psolid, xx, yy, PenWidth, PenWidth)
                picDrawOn.Refresh()

            ElseIf MySquareSized = True And (MyMulti = True Or MySurround = True Or MyStripes = True) Then

                MyTracePath.FillMode = Drawing2D.FillMode.Winding

                ' Discards any figure left in the shared path before tracing the square clockwise
                ' from its top-left corner.
                MyTracePath.Reset()

                MyTracePath.AddLine(New Point(xx, yy), New Point(xx + PenWidth, yy))
                MyTracePath.AddLine(New Point(xx + PenWidth, yy), New Point(xx + PenWidth, yy + PenWidth))
                MyTracePath.AddLine(New Point(xx + PenWidth, yy + PenWidth), New Point(xx, yy + PenWidth))
                MyTracePath.AddLine(New Point(xx, yy + PenWidth), New Point(xx, yy))

                Dim MyColorEntry As Color
                Dim MyColorStop As Color

                If MyStripes = True Then
                    Dim MyR As New Rectangle(xx, yy, StripeSizeValue, StripeSizeValue)
                    MyColorEntry = PenColor
                    MyColorStop = PrevColor
                    Dim LGB As New Drawing2D.LinearGradientBrush(MyR, PenColor, PrevColor, MyLGM)
                    G.FillPath(LGB, MyTracePath)
                    LGB.Dispose()
                    MyTracePath.Reset()
                    PenColor = MyColorEntry
                    PrevColor = MyColorStop
                    picDrawOn.Refresh()
                    G.SmoothingMode = Drawing2D.SmoothingMode.None
                    Exit Sub
                End If


                'fill in path
                Dim LGBA As New Drawing2D.PathGradientBrush(MyTracePath)

                'with our new center color
                LGBA.CenterColor = PenColor

                'and place our old center color on as the first and only surroundcolor
                Dim col2(0) As Color
                col2(0) = PrevColor
                LGBA.SurroundColors = col2

                'our PathGradientBrush now will blend from our current center color 
                'to the surround color when it hits the edge of our path
                G.FillPath(LGBA, MyTracePath)
                MyTracePath.Reset()
                LGBA.Dispose()


                ' Unlike the circle, square multi does not exit, so the star checks and the final
                ' refresh still run.
                If MyMulti = True Then
                    Dim SB As New SolidBrush(PenColor)
                    G.FillPath(SB, MyTracePath)

                    MyMultiColorPath = True
                    NumOfPoints = 10
                    MD_PathMultiColor()
                    MU_PathMultiColor()
                    MyMultiColorPath = False
                    MyTracePath.Reset()
                    SB.Dispose()
                    picDrawOn.Refresh()
                End If

            End If

            If MyStar6Sized = True And MyOutlined = True Then
                P.Color = PenColor
                P.Width = 5
                ' The colour is replaced with a translucent copy whose alpha is ColorSoftValue,
                ' overriding the plain PenColor set just above.
                P.Color = Color.FromArgb(ColorSoftValue, PenColor)

                ' Two overlapping triangles form the six-pointed star. For PenWidth 90 (J=45,
                ' E=30), the first has its base at yy and apex at yy+45; the second has its base
                ' at yy+30 and apex at yy−15.
                G.DrawLine(P, xx, yy, xx + PenWidth, yy)
                G.DrawLine(P, xx, yy, xx + J, yy + J)
                G.DrawLine(P, xx + PenWidth, yy, xx + J, yy + J)

                G.DrawLine(P, xx, yy + E, xx + PenWidth, yy + E)
                G.DrawLine(P, xx, yy + E, xx + J, (yy + E) - J)
                G.DrawLine(P, xx + PenWidth, yy + E, xx + J, (yy + E) - J)

                picDrawOn.Refresh()
            End If

            If MyStar6Sized = True And (MySolid = True Or MyMulti = True) Then
                MyTracePath.Reset()
                ' The first triangle is filled, and multi-coloured if chosen, before the path is
                ' reset for the second, so each triangle is processed as its own path.
                MyTracePath.AddLine(New Point(xx, yy), New Point(xx + PenWidth, yy))
                MyTracePath.AddLine(New Point(xx + PenWidth, yy), New Point(xx + J, yy + J))
                MyTracePath.AddLine(New Point(xx + J, yy + J), New Point(xx, yy))

                Dim SB As New SolidBrush(PenColor)
                G.FillPath(SB, MyTracePath)

                If MyMulti = True Then
                    ' The six-point star checks MyTwoColorStar, while the five-point star below
                    ' checks MyTwoColorStars.
                    If MyTwoColorStar = True Then
                        MyTwoColorPath = True
                        NumOfPoints = 10
                        MU_PathTwoColor()
                        MyTwoColorPath = False
                    Else
                        MyMultiColorPath = True
                        NumOfPoints = 10
                        MD_PathMultiColor()
                        MU_PathMultiColor()
                        MyMultiColorPath = False
                    End If
                End If

                MyTracePath.Reset()

                MyTracePath.AddLine(New Point(xx, yy + E), New Point(xx + PenWidth, yy + E))
                MyTracePath.AddLine(New Point(xx + PenWidth, yy + E), New Point(xx + J, (yy + E) - J))
                MyTracePath.AddLine(New Point(xx + J, (yy + E) - J), New Point(xx, yy + E))

                G.FillPath(SB, MyTracePath)

                If MyMulti = True Then
                    If MyTwoColorStar = True Then
                        MyTwoColorPath = True
                        NumOfPoints = 10
                        MU_PathTwoColor()
                        MyTwoColorPath = False
                    Else
                        MyMultiColorPath = True
                        NumOfPoints = 10
                        ' For the second triangle, only MU_PathMultiColor runs, without
                        ' MD_PathMultiColor first.
                        MU_PathMultiColor()
                        MyMultiColorPath = False
                    End If
                End If

                SB.Dispose()

                MyTracePath.Reset()

                picDrawOn.Refresh()

            End If

            ' The five-point outline has its own flag, MyOutlinedStars, and takes its pen width
            ' from FrameHearts.
            If MyStar5Sized = True And MyOutlinedStars = True Then
                P.Color = PenColor
                P.Width = FrameHearts
                P.Color = Color.FromArgb(ColorSoftValue, PenColor)

                ' Ten vertices clockwise from the left tip. For PenWidth 100 they are (0,0),
                ' (37,0), (50,−30), (64,0), (100,0), (68,18), (82,50), (50,30), (18,50) and
                ' (30,18), relative to xx, yy. The top point rises N above the anchor.
                G.DrawLine(P, xx, yy, xx + K, yy)
                G.DrawLine(P, xx + K, yy, xx + M, (yy - N))
                G.DrawLine(P, xx + M, (yy - N), xx + Z0, yy)
                G.DrawLine(P, xx + Z0, yy, xx + PenWidth, yy)
                G.DrawLine(P, xx + PenWidth, yy, xx + Z1, yy + Z2)
                G.DrawLine(P, xx + Z1, yy + Z2, xx + Z3, yy + M)
                G.DrawLine(P, xx + Z3, yy + M, xx + M, (yy + N))
                G.DrawLine(P, xx + M, (yy + N), xx + Z2, yy + M)
                G.DrawLine(P, xx + Z2, yy + M, xx + N, yy + Z2)
                G.DrawLine(P, xx + N, yy + Z2, xx, yy)

                picDrawOn.Refresh()
            End If

            If MyStar5Sized = True And (MySolidStars = True Or MyMultiStars = True) Then

                MyTracePath.Reset()
                ' The same ten vertices as the outline, built as a closed path so it can be
                ' filled.
                MyTracePath.AddLine(New Point(xx, yy), New Point(xx + K, yy))
                MyTracePath.AddLine(New Point(xx + K, yy), New Point(xx + M, yy - N))
                MyTracePath.AddLine(New Point(xx + M, yy - N), New Point(xx + Z0, yy))
                MyTracePath.AddLine(New Point(xx + Z0, yy), New Point(xx + PenWidth, yy))
                MyTracePath.AddLine(New Point(xx + PenWidth, yy), New Point(xx + Z1, yy + Z2))
                MyTracePath.AddLine(New Point(xx + Z1, yy + Z2), New Point(xx + Z3, yy + M))
                MyTracePath.AddLine(New Point(xx + Z3, yy + M), New Point(xx + M, yy + N))
                MyTracePath.AddLine(New Point(xx + M, yy + N), New Point(xx + Z2, yy + M))
                MyTracePath.AddLine(New Point(xx + Z2, yy + M), New Point(xx + N, yy + Z2))
                MyTracePath.AddLine(New Point(xx + N, yy + Z2), New Point(xx, yy))

                Dim SB As New SolidBrush(PenColor)

                G.FillPath(SB, MyTracePath)

                If MyMultiStars = True Then

                    If MyTwoColorStars = True Then
                        MyTwoColorPath = True
                        NumOfPoints = 10
                        MU_PathTwoColor()
                        MyTwoColorPath = False
                    Else
                        MyMultiColorPath = True
                        NumOfPoints = 10
                        MD_PathMultiColor()
                        MU_PathMultiColor()
                        MyMultiColorPath = False
                    End If
                End If
                ' Records the star's bounding box: left and right span PenWidth, the top is N
                ' above yy because of the raised point, and the bottom is M below.
                LeftX = xx
                RightX = xx + PenWidth
                BottomY = yy + M
                TopY = yy - N

                If ShapesCopyYES = True Then
                    MU_MyButterflyLoad("OZO", EZE)
                End If

                MyTracePath.Reset()

                SB.Dispose()

                MyTracePath.Reset()
            End If

            ' A final refresh shows whatever the blocks above drew; smoothing is then reset and
            ' the box refreshed again.
            picDrawOn.Refresh()
            G.SmoothingMode = Drawing2D.SmoothingMode.None
            picDrawOn.Refresh()

        End If

    End Sub
End Class
