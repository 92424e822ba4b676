' Draws freehand brush strokes on G as the mouse moves. Each call paints a fan of offset lines
' from the previous point (Pxx, Pyy) to the current one (xx, yy), refreshes picDrawOn, and then
' makes the current point the previous one. While MMdown is set, a call skips the first move after
' a press and an auto-click that hasn't moved. It also copies the pen settings into the L-prefixed
' fields of each enabled tool and picks a random shade step from PenColor. Both routines share rr,
' gg, bb, the colorSub fields, P, G and Pxx/Pyy with the rest of the form.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub MM_OilBlobs()

        If MyOilBlobs = True Then

            If (MMdown = True) Then


                ' The first move after a press only sets FirstClick back to False and draws
                ' nothing, so the stroke starts on the following move.
                If FirstClick = True Then
                    FirstClick = False
                    Exit Sub
                End If

                ' With AutoClick on, a move that lands back on the press point (Xdown, Ydown) is
                ' ignored.
                If AutoClick = True Then
                    If Xdown = xx Then
                        If Ydown = yy Then
                            Exit Sub
                        End If
                    End If
                End If

                If LineSmoothing = True Then
                    G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Else
                    G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                End If


                Cursor.Current = Cursors.Hand
                ShowCursor()

                ' Copies the current pen into the oil-blob fields. The blob fields below are
                ' filled only when the Blobs menu item is checked, and with ColorFade on, the fade
                ' transparency and colors replace the pen's.
                LOBI = CurrentWidthIndex
                LOBW = PenWidth
                LOBCC = PenColor
                LOBPC = PrevColor
                LOBT = ColorSoftValue


                If mnuThingsBlobs.Checked = True Then
                    LBW = PenWidth
                    LBI = CurrentWidthIndex
                    LBCC = PenColor
                    LBPC = PrevColor
                    LBT = ColorSoftValue

                    If ColorFade = True Then
                        LBT = ColorFadeTrans
                        LBCC = ColorFadeColor
                        LBPC = ColorFadePrevious
                    End If

                End If

                rr = PenColor.R
                gg = PenColor.G
                bb = PenColor.B

                ' Pure black is replaced by a dark brown of 40, 20, 10, so the random step below
                ' has a nonzero channel to work from.
                If rr = 0 Then
                    If gg = 0 Then
                        If bb = 0 Then
                            rr = 40
                            gg = 20
                            bb = 10
                        End If
                    End If
                End If

                If rr = 0 Then
                    If gg = 0 Then
                        If bb = 0 Then
                            bb = 50
                        End If
                    End If
                End If

                ' Each step is a random whole number from 0 to the channel value, divided by five.
                ' For rr = 200, Int(201 * Rnd()) gives 0 to 200, so colorSubR falls between 0 and
                ' 40.
                colorSubR = Int((rr + 1) * Rnd()) / 5
                colorSubG = Int((gg + 1) * Rnd()) / 5
                colorSubB = Int((bb + 1) * Rnd()) / 5

            End If


            ' Runs on every call, pressed or not, and lowers only the largest channel by its step.
            ' On a tie, red is chosen before green and green before blue. rr, gg and bb are
            ' reloaded from PenColor only while MMdown is set, so calls without it keep
            ' subtracting from the last values.
            If rr >= gg And rr >= bb Then
                rr = rr - colorSubR
            ElseIf gg >= rr And gg >= bb Then
                gg = gg - colorSubG
            ElseIf bb >= rr And bb >= gg Then
                bb = bb - colorSubB
            End If

            Dim ct As Integer = Int(ColorSoftValue * Rnd())

            If rr > 255 Then
                rr = 255
                If gg > 255 Then
                    gg = 255
                    If bb > 255 Then
                        bb = 255
                    End If
                End If
            End If
            If rr < 0 Then
                rr = 0
                If gg < 0 Then
                    gg = 0
                    If bb < 0 Then
                        bb = 0
                    End If
                End If
            End If

            ' The final alpha is ColorSoftValue, because FromArgb(alpha, color) keeps only the RGB
            ' of ci. ColorSoftValue must lie within 0 to 255 or FromArgb throws.
            Dim ci As Color = Color.FromArgb(ct, rr, gg, bb)
            BlobColor = Color.FromArgb(ColorSoftValue, ci)
            ' Round caps let the short, closely spaced strokes merge into one rounded blob.
            P.StartCap = Drawing2D.LineCap.Round
            P.EndCap = Drawing2D.LineCap.Round
            P.Color = BlobColor
            P.Width = PenWidth
            ' Each stroke joins the current point to the previous point shifted left and raised,
            ' so a move paints parallel streaks trailing to the left of the pointer.
            G.DrawLine(P, xx - 24, yy, Pxx - 24, Pyy - 12)

            G.DrawLine(P, xx, yy, Pxx - 24, Pyy - 12)


            Dim SB As New SolidBrush(BlobColor)

            SB.Dispose()
            Dim h As Integer = 8
            G.DrawLine(P, xx - 6, yy, Pxx - 6, Pyy - 3)
            G.DrawLine(P, xx - 8, yy, Pxx - 8, Pyy - 4)
            ' The width drops to 1 for a thin stroke and is restored from TpenWidth, so PenWidth
            ' is unchanged when the routine ends.
            TpenWidth = PenWidth
            PenWidth = 1
            P.Color = BlobColor
            P.Width = PenWidth
            ' A vertical hairline at xx - 12, running from Pyy up 6 pixels.
            G.DrawLine(P, xx - 12, Pyy, xx - 12, Pyy - 6)
            PenWidth = TpenWidth
            P.Color = BlobColor
            P.Width = PenWidth
            G.DrawLine(P, xx - 15, yy, Pxx - 15, Pyy - h)
            G.DrawLine(P, xx - 18, yy, Pxx - 18, Pyy - h)

            G.DrawLine(P, xx - 2, yy, Pxx - 2, Pyy - h)
            G.DrawLine(P, xx - 4, yy, Pxx - 4, Pyy - h)
            TpenWidth = PenWidth
            PenWidth = 1
            P.Color = BlobColor
            P.Width = PenWidth
            G.DrawLine(P, xx, yy, Pxx, Pyy - 12)
            PenWidth = TpenWidth
            ' Pxx and Pyy are updated only after drawing, so the next call's segment starts where
            ' this one ended.
            picDrawOn.Refresh()

            Pxx = xx
            Pyy = yy
        End If

    End Sub

    ''' <summary>
    ''' Draws the same stroke as MM_OilBlobs but with a step divided by four. Hair strands keep the
    ''' plain pen color while pressed, the short hair option drops the outer strokes, and tall grass
    ''' lengthens four of them.
    ''' </summary>
    Public Sub MM_Blobs()

        If MyBlobs = True Then

            If (MMdown = True) Then


                If FirstClick = True Then
                    FirstClick = False
                    Exit Sub
                End If

                If AutoClick = True Then
                    If Xdown = xx Then
                        If Ydown = yy Then
                            Exit Sub
                        End If
                    End If
                End If

                If LineSmoothing = True Then
                    G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Else
                    G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                End If

                Cursor.Current = Cursors.Hand
                ShowCursor()


                ' Each enabled tool (blobs, hair strands, grass) gets its own copy of the pen
                ' settings, with the fade values replacing them when ColorFade is on.
                If mnuThingsBlobs.Checked = True Then
                    LBW = PenWidth
                    LBI = CurrentWidthIndex
                    LBCC = PenColor
                    LBPC = PrevColor
                    LBT = ColorSoftValue

                    If ColorFade = True Then
                        LBT = ColorFadeTrans
                        LBCC = ColorFadeColor
                        LBPC = ColorFadePrevious
                    End If

                End If
                If MyHairStrands = True Then
                    LHSW = PenWidth
                    LHSI = CurrentWidthIndex
                    LHSCC = PenColor
                    LHSPC = PrevColor
                    LHST = ColorSoftValue

                    If ColorFade = True Then
                        LHST = ColorFadeTrans
                        LHSCC = ColorFadeColor
                        LHSPC = ColorFadePrevious
                    End If


                End If
                If MyGrass = True Then
                    LGCC = PenColor
                    LGPC = PrevColor
                    LGT = ColorSoftValue
                    LGW = PenWidth
                    LGI = CurrentWidthIndex

                    If ColorFade = True Then
                        LGT = ColorFadeTrans
                        LGCC = ColorFadeColor
                        LGPC = ColorFadePrevious
                    End If
                End If

                rr = PenColor.R
                gg = PenColor.G
                bb = PenColor.B

                ' Hair strands skip the black replacement and the random step, so their color
                ' comes straight from PenColor.
                If MyHairStrands = False Then
                    If rr = 0 Then
                        If gg = 0 Then
                            If bb = 0 Then
                                rr = 40
                                gg = 20
                                bb = 10
                            End If
                        End If
                    End If

                    If rr = 0 Then
                        If gg = 0 Then
                            If bb = 0 Then
                                bb = 50
                            End If
                        End If
                    End If

                    ' The step is divided by four here, so for gg = 200 it falls between 0 and 50,
                    ' a wider variation than the oil blobs.
                    colorSubR = Int((rr + 1) * Rnd()) / 4
                    colorSubG = Int((gg + 1) * Rnd()) / 4
                    colorSubB = Int((bb + 1) * Rnd()) / 4
                End If
            End If

            ' Skipped only for a pressed hair-strand move. Otherwise the largest channel is
            ' lowered as in MM_OilBlobs, with the same tie order.
            If MMdown = False Or MyHairStrands = False Then
                If rr >= gg And rr >= bb Then
                    rr = rr - colorSubR
                ElseIf gg >= rr And gg >= bb Then
                    gg = gg - colorSubG
                ElseIf bb >= rr And bb >= gg Then
                    bb = bb - colorSubB
                End If

                Dim ct As Integer = Int(250 * Rnd())

                If rr > 255 Then
                    rr = 255
                    If gg > 255 Then
                        gg = 255
                        If bb > 255 Then
                            bb = 255
                        End If
                    End If
                End If
                If rr < 0 Then
                    rr = 0
                    If gg < 0 Then
                        gg = 0
                        If bb < 0 Then
                            bb = 0
                        End If
                    End If
                End If
            End If

            ' The alpha is ColorSoftValue, so stroke transparency follows the soft setting, not a
            ' random value.
            BlobColor = Color.FromArgb(ColorSoftValue, rr, gg, bb)
            P.StartCap = Drawing2D.LineCap.Round
            P.EndCap = Drawing2D.LineCap.Round
            P.Color = BlobColor
            P.Width = PenWidth
            If mnuThingsHairStrandsShort.Checked = False Then
                G.DrawLine(P, xx - 24, yy, Pxx - 24, Pyy - 12)
            End If

            Dim SB As New SolidBrush(BlobColor)
            ' A filled dot PenWidth across whose bounding box ends at the pointer, so it sits up
            ' and to the left of (xx, yy).
            G.FillEllipse(SB, xx - PenWidth, yy - PenWidth, PenWidth, PenWidth)
            SB.Dispose()
            Dim h As Integer
            ' h sets how far above the previous point the strokes at offsets 15, 18, 2 and 4 end:
            ' 28 pixels with tall grass, otherwise 8.
            If mnuThingsGrassTall.Checked = True Then

                h = 28
            Else
                h = 8
            End If

            G.DrawLine(P, xx - 6, yy, Pxx - 6, Pyy - 3)
            G.DrawLine(P, xx - 8, yy, Pxx - 8, Pyy - 4)
            TpenWidth = PenWidth
            PenWidth = 1
            P.Color = BlobColor
            P.Width = PenWidth
            ' The short hair option leaves out the strokes at offsets 24, 12, 15 and 18, keeping
            ' only the ones nearest the pointer.
            If mnuThingsHairStrandsShort.Checked = False Then
                G.DrawLine(P, xx - 12, Pyy, xx - 12, Pyy - 6)
            End If
            PenWidth = TpenWidth
            P.Color = BlobColor
            P.Width = PenWidth
            If mnuThingsHairStrandsShort.Checked = False Then
                G.DrawLine(P, xx - 15, yy, Pxx - 15, Pyy - h)
            End If

            If mnuThingsHairStrandsShort.Checked = False Then
                G.DrawLine(P, xx - 18, yy, Pxx - 18, Pyy - h)
            End If
            G.DrawLine(P, xx - 2, yy, Pxx - 2, Pyy - h)
            G.DrawLine(P, xx - 4, yy, Pxx - 4, Pyy - h)

            TpenWidth = PenWidth
            PenWidth = 1
            P.Color = BlobColor
            P.Width = PenWidth
            ' The closing hairline runs from the pointer to 12 pixels above the previous point,
            ' and the width is then restored as before.
            G.DrawLine(P, xx, yy, Pxx, Pyy - 12)
            PenWidth = TpenWidth
            picDrawOn.Refresh()

            Pxx = xx
            Pyy = yy
        End If

    End Sub
End Class
