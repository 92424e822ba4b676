' Mouse-move spray brushes for the form. Each routine checks its own tool flag, scatters small
' filled ellipses around the pointer position xx, yy on the shared Graphics G, then refreshes
' picDrawOn so the marks appear. The multi-color routines either give every dot a fresh random
' color or reuse PenColor. The textured routines make darker variants of the pen color and mix two
' alpha levels. They share form-level state with the rest of the class: pen width and thickness,
' ColorSoftValue as the alpha ceiling, the rr, gg and bb working channels, and the LSP fields that
' record the settings last used.
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a few random samples, each reflected into all four quadrants around the pointer, and
    ''' gives every sample its own random RGB color at alpha ColorSoftValue.
    ''' </summary>
    Private Sub MM_MultiColorSprayNew()
        Dim radius As Integer
        Dim SpecialPenWidth As Integer
        Dim ScatterFactor

        If (MyMultiColorSpray = True) Then
            ' Errors are skipped rather than raised. If Color.FromArgb fails, for example because
            ' ColorSoftValue is outside 0-255, PenColor keeps its earlier value and the remaining
            ' draws still run.
            On Error Resume Next
            Cursor.Current = Cursors.UpArrow
            Call ShowCursor()
            ' Records the width index, width and softness used by this spray in the LSPM fields,
            ' plus the fade values in the LDO fields when fading is on.
            LSPMI = CurrentWidthIndex
            LSPMW = PenWidth
            LSPMT = ColorSoftValue

            If ColorFade = True Then
                LDOT = ColorFadeTrans
                LDOCC = ColorFadeColor
                LDOPC = ColorFadePrevious
            End If

            radius = Int(PenWidth / 2)
            ScatterFactor = radius - radius / 5
            SpecialPenWidth = 2

            ' The dot count grows with brush size: above 80 gives 6, 41 to 80 gives 4, and 40 or
            ' less gives 3. Low volume halves it with truncation, so 6, 4 and 3 become 3, 2 and 1.
            If PenWidth > 80 Then SpecialPenWidth = 6
            If (PenWidth < 81) And (PenWidth > 40) Then SpecialPenWidth = 4
            If PenWidth < 41 Then SpecialPenWidth = 3
            If PaintLowVolume = True Then SpecialPenWidth = Int(SpecialPenWidth / 2)

            Dim tempX, tempY As Integer

            For I = 1 To SpecialPenWidth
                ' Offsets run 0..radius and are rounded to Integer. The limit 2*radius*pi*6 (about
                ' 37.7 times radius) only drops corner samples on larger brushes. Radius 25 gives
                ' a limit near 942 against a largest sum of 1250, while radius 10 gives a limit
                ' near 377 that the maximum of 200 never reaches.
                tempX = Rnd() * radius
                tempY = Rnd() * radius
                If ((tempY * tempY) + (tempX * tempX)) < (2 * radius * Math.PI * 6) Then
                    xmod = Rnd() * PenWidth
                    ymod = Rnd() * PenWidth
                    ' Randomize reseeds from the system timer, then each channel takes a value
                    ' from 0 to 255.
                    Randomize()
                    rr = Int(256 * Rnd())
                    gg = Int(256 * Rnd())
                    bb = Int(256 * Rnd())
                    PenColor = Color.FromArgb(ColorSoftValue, rr, gg, bb)
                    Dim MySpray As New System.Drawing.SolidBrush(PenColor)
                    ' One brush paints the sample mirrored across both axes through xx, yy, so
                    ' each accepted sample gives four dots of the same color.
                    G.FillEllipse(MySpray, xx + tempX, yy + tempY, PaintThickness, PaintThickness)
                    G.FillEllipse(MySpray, xx - tempX, yy - tempY, PaintThickness, PaintThickness)
                    G.FillEllipse(MySpray, xx + tempX, yy - tempY, PaintThickness, PaintThickness)
                    G.FillEllipse(MySpray, xx - tempX, yy + tempY, PaintThickness, PaintThickness)
                    MySpray.Dispose()
                End If
            Next I
            picDrawOn.Refresh()
            I = 0
        End If
    End Sub

    ''' <summary>
    ''' Paints only while MMdown is set, and uses the current PenColor rather than random colors.
    ''' </summary>
    Public Sub MM_MultiColorSpray()
        Dim SpecialPenWidth As Integer
        If (MyMultiColorSpray = True) Then
            On Error Resume Next
            Cursor.Current = Cursors.UpArrow
            Call ShowCursor()
            If MMdown = True Then
                LSPMI = CurrentWidthIndex
                LSPMW = PenWidth
                LSPMT = ColorSoftValue


                ' Low volume runs three passes; otherwise one.
                If PaintLowVolume = True Then
                    SpecialPenWidth = 3
                Else
                    SpecialPenWidth = 1
                End If
                For I = 1 To SpecialPenWidth
                    xmod = Rnd() * PenWidth
                    ymod = Rnd() * PenWidth
                    Dim MySpray As New System.Drawing.SolidBrush(PenColor)
                    ' Each pass puts two dots mirrored left and right of xx at the same height,
                    ' always ymod + 3 pixels above yy, with xmod and ymod in 0..PenWidth.
                    G.FillEllipse(MySpray, xx - xmod, yy - ymod - 3, PaintThickness, PaintThickness)
                    G.FillEllipse(MySpray, xx + xmod, yy - ymod - 3, PaintThickness, PaintThickness)
                    MySpray.Dispose()
                Next I
                picDrawOn.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each accepted sample takes the pen color or the previous color and lowers its strongest
    ''' channel. It then paints four mirrored ellipses, using either the full-alpha blob brush or a
    ''' randomly fainter one.
    ''' </summary>
    Private Sub MM_TexturedSprayNew()
        'Toned down bright spots
        Dim SpecialPenWidth As Integer
        Dim ScatterFactor As Integer

        If (MyTexturedSpray = True) Then
            On Error Resume Next
            Cursor.Current = Cursors.UpArrow
            Call ShowCursor()
            ' With AutoClick on, nothing is painted while the pointer still sits at the press
            ' point Xdown, Ydown.
            If Not (AutoClick = True And Xdown = xx And Ydown = yy) Then
                ' The first call after FirstClick is set only clears it, so painting starts on the
                ' next move.
                If Not FirstClick Then
                    ScatterFactor = Int(PenWidth / 2)
                    LSPTI = CurrentWidthIndex
                    LSPTW = PenWidth
                    LSPTT = ColorSoftValue
                    LSPTCC = PenColor
                    LSPTPC = PrevColor
                    If ColorFade = True Then
                        LSPTT = ColorFadeTrans
                        LSPTCC = ColorFadeColor
                        LSPTPC = ColorFadePrevious
                    End If
                    ' P takes the BlobColor left by the previous call; the ellipses below use
                    ' their own brushes.
                    P.StartCap = LineCap.Round
                    P.EndCap = LineCap.Round
                    P.Color = BlobColor
                    P.Width = PenWidth
                    ' Low volume gives 7 samples; otherwise 45.
                    If PaintLowVolume = True Then
                        SpecialPenWidth = 7
                    Else
                        SpecialPenWidth = 45
                    End If

                    For I = 1 To SpecialPenWidth
                        Dim tempX, tempY As Integer
                        Dim swingVal As Integer, signVal As Integer
                        Dim tempColor As Color

                        Randomize()
                        tempX = Rnd() * ScatterFactor
                        tempY = Rnd() * ScatterFactor
                        If ((tempY * tempY) + (tempX * tempX)) < (2 * ScatterFactor * Math.PI * 6) Then
                            ' Assigning Rnd()*1 to an Integer rounds it, so signVal is 0 or 1. The
                            ' same holds for colorRand below.
                            signVal = Rnd() * 1
                            If signVal = 0 Then
                                rr = PenColor.R
                                gg = PenColor.G
                                bb = PenColor.B
                            Else
                                ' When signVal is 1 and MySpray2 is off, rr, gg and bb keep the
                                ' values left by the last sample, which are already darkened, so
                                ' later samples can darken further.
                                If MySpray2 = True Then
                                    rr = PrevColor.R
                                    gg = PrevColor.G
                                    bb = PrevColor.B
                                End If
                            End If
                            ' Pure black is replaced by 40, 20, 10 before the darkening step.
                            If (rr = 0 And gg = 0 And bb = 0) Then
                                rr = 40 : gg = 20 : bb = 10
                            End If


                            If (rr = 0 And gg = 0 And bb = 0) Then bb = 50
                            ' Each subtraction is a random integer from 0 to the channel value,
                            ' divided by 5. Only the largest channel is reduced, with red winning
                            ' ties, then green. Example: PenColor 200, 100, 50 and Rnd 0.5 give
                            ' Int(201*0.5) = 100, and 100/5 = 20, so red becomes 180 while green
                            ' and blue stay the same.
                            colorSubR = Int((rr + 1) * Rnd()) / 5
                            colorSubG = Int((gg + 1) * Rnd()) / 5
                            colorSubB = Int((bb + 1) * Rnd()) / 5

                            If (rr >= gg And rr >= bb) Then
                                rr = rr - colorSubR
                            ElseIf (gg >= rr And gg >= bb) Then
                                gg = gg - colorSubG
                            ElseIf (bb >= rr And bb >= gg) Then
                                bb = bb - colorSubB
                            End If
                            ' swingVal is a random alpha from 0 to ColorSoftValue-1 for the
                            ' fainter brush. BlobColor keeps the same RGB at the full
                            ' ColorSoftValue alpha.
                            swingVal = Int(ColorSoftValue * Rnd())
                            If rr > 255 Then rr = 255 : If gg > 255 Then gg = 255 : If bb > 255 Then bb = 255
                            If rr < 0 Then rr = 0 : If gg < 0 Then gg = 0 : If bb < 0 Then bb = 0
                            tempColor = Color.FromArgb(swingVal, rr, gg, bb)
                            BlobColor = Color.FromArgb(ColorSoftValue, tempColor)
                            Dim rWidth As Integer
                            ' rWidth, from 0 to PaintThickness-1, swaps between width and height
                            ' across the four quadrants, giving a mix of horizontal and vertical
                            ' streaks.
                            rWidth = Int(PaintThickness * Rnd())
                            Dim MySprayBlob As New System.Drawing.SolidBrush(BlobColor)
                            Dim MySpray As New System.Drawing.SolidBrush(tempColor)
                            Dim colorRand As Integer
                            colorRand = Rnd() * 1

                            ' colorRand picks one brush for all four mirrored ellipses of this
                            ' sample.
                            If colorRand = 0 Then G.FillEllipse(MySprayBlob, xx + tempX, yy + tempY, rWidth, PaintThickness)
                            If colorRand = 0 Then G.FillEllipse(MySprayBlob, xx - tempX, yy - tempY, PaintThickness, rWidth)
                            If colorRand = 0 Then G.FillEllipse(MySprayBlob, xx + tempX, yy - tempY, PaintThickness, rWidth)
                            If colorRand = 0 Then G.FillEllipse(MySprayBlob, xx - tempX, yy + tempY, rWidth, PaintThickness)
                            If colorRand = 1 Then G.FillEllipse(MySpray, xx + tempX, yy + tempY, rWidth, PaintThickness)
                            If colorRand = 1 Then G.FillEllipse(MySpray, xx - tempX, yy - tempY, PaintThickness, rWidth)
                            If colorRand = 1 Then G.FillEllipse(MySpray, xx + tempX, yy - tempY, PaintThickness, rWidth)
                            If colorRand = 1 Then G.FillEllipse(MySpray, xx - tempX, yy + tempY, rWidth, PaintThickness)
                            MySprayBlob.Dispose()
                            MySpray.Dispose()
                        End If
                    Next I
                    picDrawOn.Refresh()
                    I = 0
                Else
                    FirstClick = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Computes the color once per call instead of per sample. Each pass then paints eight
    ''' independently offset ellipses above and below the pointer.
    ''' </summary>
    Public Sub MM_TexturedSprayOLD()
        'Toned down bright spots
        Dim SpecialPenWidth As Integer

        If (MyTexturedSpray = True) Then
            If Not (AutoClick = True And Xdown = xx And Ydown = yy) Then
                If Not FirstClick Then
                    On Error Resume Next
                    Cursor.Current = Cursors.UpArrow
                    Call ShowCursor()
                    ' Channels are reloaded from PenColor only while MMdown is set. Otherwise the
                    ' darkening below applies again to the rr, gg, bb and colorSub values kept
                    ' from the previous call.
                    If MMdown = True Then
                        LSPTI = CurrentWidthIndex
                        LSPTW = PenWidth
                        LSPTT = ColorSoftValue
                        LSPTCC = PenColor
                        If ColorFade = True Then
                            LSPTT = ColorFadeTrans
                            LSPTCC = ColorFadeColor
                            LSPTPC = ColorFadePrevious
                        End If
                        rr = PenColor.R
                        gg = PenColor.G
                        bb = PenColor.B
                        If (rr = 0 And gg = 0 And bb = 0) Then
                            rr = 40 : gg = 20 : bb = 10
                        End If
                        If (rr = 0 And gg = 0 And bb = 0) Then bb = 50
                        colorSubR = Int((rr + 1) * Rnd()) / 5
                        colorSubG = Int((gg + 1) * Rnd()) / 5
                        colorSubB = Int((bb + 1) * Rnd()) / 5
                    End If
                    If rr >= gg And rr >= bb Then
                        rr = rr - colorSubR
                    ElseIf gg >= rr And gg >= bb Then
                        gg = gg - colorSubG
                    ElseIf bb >= rr And bb >= gg Then
                        bb = bb - colorSubB
                    End If
                    Dim swingVal As Integer
                    swingVal = Int(ColorSoftValue * Rnd())
                    ' Each channel is held to 0..255 so that Color.FromArgb accepts it.
                    If rr > 255 Then rr = 255
                    If gg > 255 Then gg = 255
                    If bb > 255 Then bb = 255
                    If rr < 0 Then rr = 0
                    If gg < 0 Then gg = 0
                    If bb < 0 Then bb = 0
                    Dim tempColor As Color
                    tempColor = Color.FromArgb(swingVal, rr, gg, bb)
                    BlobColor = Color.FromArgb(ColorSoftValue, tempColor)
                    P.StartCap = LineCap.Round
                    P.EndCap = LineCap.Round
                    P.Color = BlobColor
                    P.Width = PenWidth
                    ' Low volume gives 3 passes; otherwise 15.
                    If PaintLowVolume = True Then
                        SpecialPenWidth = 3
                    Else
                        SpecialPenWidth = 15
                    End If

                    Dim aWidth As Integer
                    Dim tempX, tempY, tempX1, tempY1 As Integer
                    Dim tempX2, tempY2, tempX3, tempY3 As Integer
                    For I = 1 To SpecialPenWidth
                        aWidth = Int(PaintThickness * Rnd())
                        ' Eight separate offsets in 0..PenWidth/2 make the dots independent rather
                        ' than mirrored. tempX, tempY, tempX1 and tempY1 shift horizontally, while
                        ' tempX2, tempY2, tempX3 and tempY3 shift vertically.
                        tempX = Rnd() * PenWidth / 2
                        tempY = Rnd() * PenWidth / 2
                        tempX2 = Rnd() * PenWidth / 2
                        tempY2 = Rnd() * PenWidth / 2

                        tempX1 = Rnd() * PenWidth / 2
                        tempY1 = Rnd() * PenWidth / 2
                        tempX3 = Rnd() * PenWidth / 2
                        tempY3 = Rnd() * PenWidth / 2

                        Dim MySprayBlob As New System.Drawing.SolidBrush(BlobColor)
                        Dim MySpray As New System.Drawing.SolidBrush(tempColor)

                        ' Blob-colored dots use the tempX and tempY offsets and fainter dots use
                        ' tempX1 and tempY1, both above and below yy. aWidth serves as width or
                        ' height in turn.
                        G.FillEllipse(MySprayBlob, xx - tempX, yy - tempX2, aWidth, PaintThickness)
                        G.FillEllipse(MySprayBlob, xx + tempY, yy - tempY2, aWidth, PaintThickness)

                        G.FillEllipse(MySpray, xx - tempX1, yy - tempX3, PaintThickness, aWidth)
                        G.FillEllipse(MySpray, xx + tempY1, yy - tempY3, PaintThickness, aWidth)

                        G.FillEllipse(MySprayBlob, xx - tempX, yy + tempX2, PaintThickness, aWidth)
                        G.FillEllipse(MySprayBlob, xx + tempY, yy + tempY2, PaintThickness, aWidth)

                        G.FillEllipse(MySpray, xx - tempX1, yy + tempX3, aWidth, PaintThickness)
                        G.FillEllipse(MySpray, xx + tempY1, yy + tempY3, aWidth, PaintThickness)

                        MySprayBlob.Dispose()
                        MySpray.Dispose()
                    Next I
                    picDrawOn.Refresh()
                Else
                    FirstClick = False
                End If
            End If
        End If
    End Sub
End Class
