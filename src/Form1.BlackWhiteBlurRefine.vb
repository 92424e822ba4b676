' Menu handlers here run pixel filters on the bitmap held in CopyHold: a black-and-white edge
' conversion at two light levels, a random-offset blur, a diagonal-difference refine, and a blend
' step. Each handler follows the same sequence: optionally move screen work through the clipboard,
' confirm through CheckForBitMap that a bitmap exists, show the "Please Wait" label, run the
' filter, then call mnuEditMove_Click. Each filter replaces CopyHold.Image with a fresh bitmap
' that it writes into. It reads from a second copy taken before any write, so every output pixel
' is computed from unmodified input. LightConstant, BitMaped and UserWillMove are form-level state
' shared with the rest of the form.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
	Private Sub mnuEditBWmedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditBWmedium.Click
		' Any runtime error in this handler or in the calls it makes is skipped, and execution
		' carries on with the next statement.
		On Error Resume Next
		If mnuEditSelectScreenWork.Checked = True Then mnuEditScreenClipBoard_Click(sender, e)
		
		CheckForBitMap()
		' CheckForBitMap sets BitMaped, and nothing below runs when there is no image to convert.
		If BitMaped = False Then Exit Sub
		
		Cursor.Position = New Point(222, 222)
		labPleaseWait.Location = New Point(253, 253)
		labPleaseWait.Text = "Please Wait"
		labPleaseWait.Visible = True
		
		' The refreshes paint the label right away, before the filter's long loop ties up the UI
		' thread.
		picDrawOn.Refresh()
		
		labPleaseWait.Refresh()
		
		' mnuEditBlackWhite reads LightConstant as the output level for flat areas, so it must be
		' set before that call; 90 gives the lighter medium result.
		LightConstant = 90
		
		If mnuEditSelectScreenWork.Checked = True Then mnuEditScreenClipBoard_Click(sender, e)
		
		mnuEditBlackWhite(sender, e)
		
		CopyHold.Invalidate()
		
		' mnuEditMove_Click runs after the filter and the invalidate, so it works with the
		' converted image.
		mnuEditMove_Click(sender, e)
		If mnuEditSelectScreenWork.Checked = True Then mnuEditClipBoardToScreen_Click(sender, e)
		
		mnuEditBWmedium.Checked = True
	End Sub
	
    Private Sub mnuEditBWdark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditBWdark.Click
        On Error Resume Next
        If mnuEditSelectScreenWork.Checked = True Then mnuEditScreenClipBoard_Click(sender, e)

        CheckForBitMap()
        If BitMaped = False Then Exit Sub

        Cursor.Position = New Point(222, 222)
        labPleaseWait.Location = New Point(253, 253)
        labPleaseWait.Text = "Please Wait"
        labPleaseWait.Visible = True

        picDrawOn.Refresh()

        labPleaseWait.Refresh()

        ' At 50, flat areas come out darker gray than the medium variant's 90.
        LightConstant = 50

        If mnuEditSelectScreenWork.Checked = True Then mnuEditScreenClipBoard_Click(sender, e)

        mnuEditBlackWhite(sender, e)

        CopyHold.Invalidate()

        mnuEditMove_Click(sender, e)
        If mnuEditSelectScreenWork.Checked = True Then mnuEditClipBoardToScreen_Click(sender, e)

        mnuEditBWdark.Checked = True
    End Sub

    Private Sub mnuEditBlackWhite(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        ShowCursor()

        Cursor.Current = Cursors.WaitCursor

        ' The new bitmap becomes CopyHold's image and is the write target, so the previous image
        ' object is no longer the one displayed.
        MyCopyHoldBitMap = New Bitmap(CopyHold.Image)

        CopyHold.Image = MyCopyHoldBitMap

        ' This read-only copy is taken before any SetPixel call, so neighbor lookups never see
        ' pixels already converted in this pass.
        Dim BlackWhiteDone As New Bitmap(CopyHold.Image)
        Dim MaxXX As Integer = BlackWhiteDone.Width - 1
        Dim MaxYY As Integer = BlackWhiteDone.Height - 1

        Dim rrCur, ggCur, bbCur As Integer
        Dim rrTarget, ggTarget, bbTarget As Integer

        ' The loops stop one short of the last row and column because each pixel is compared with
        ' its lower-right neighbor. For width 100, MaxXX is 99, j runs 2 to 98, and j + 1 reaches
        ' at most 99. Rows 0, 1 and the last row and column are left unchanged.
        For I = 2 To MaxYY - 1
            For j = 2 To MaxXX - 1

                CurPixel = BlackWhiteDone.GetPixel(j, I)
                TargetPixel = BlackWhiteDone.GetPixel(j + 1, I + 1)

                rrCur = CurPixel.R
                ggCur = CurPixel.G
                bbCur = CurPixel.B

                rrTarget = TargetPixel.R
                ggTarget = TargetPixel.G
                bbTarget = TargetPixel.B

                ' The output is the difference with the diagonal neighbor plus LightConstant. A
                ' flat area gives exactly LightConstant (gray). At an edge where the current R is
                ' 120 and the target R is 100, medium gives 120 - 100 + 90 = 110.
                rr = rrCur - rrTarget + LightConstant
                gg = ggCur - ggTarget + LightConstant
                bb = bbCur - bbTarget + LightConstant

                ' The clamping keeps every channel within the 0 to 255 range that Color.FromArgb
                ' accepts.
                If rr > 255 Then rr = 255
                If gg > 255 Then gg = 255
                If bb > 255 Then bb = 255

                If rr < 0 Then rr = 0
                If gg < 0 Then gg = 0
                If bb < 0 Then bb = 0

                If rr > 160 And rr < 170 And (gg > 160 And gg < 170) And (bb > 160 And bb < 170) Then
                    rrCur = 170
                    ggCur = 170
                    bbCur = 170

                    MyCopyHoldBitMap.SetPixel(j, I, Color.FromArgb(rrCur, ggCur, bbCur))
                Else
                    If rr > 170 And rr < 190 And (gg > 170 And gg < 190) And (bb > 170 And bb < 190) Then
                        rrCur = 255
                        ggCur = 255
                        bbCur = 255
                        MyCopyHoldBitMap.SetPixel(j, I, Color.FromArgb(rrCur, ggCur, bbCur))
                    End If
                    MyCopyHoldBitMap.SetPixel(j, I, Color.FromArgb(rr, gg, bb))
                End If

                ' After the branch, each interior pixel is left holding the clamped difference
                ' value as an opaque color.
                MyCopyHoldBitMap.SetPixel(j, I, Color.FromArgb(rr, gg, bb))
            Next j

            ' Progress is reported every fifth row. For a 102-pixel-high image at row 50, 100 * 50
            ' / 100 gives 50%.
            If I Mod 5 = 0 Then
                labPleaseWait.Text = (Int(100 * I / (CopyHold.Image.Height - 2))).ToString & "%"
                picDrawOn.Refresh()
                labPleaseWait.Refresh()
            End If
        Next I

        BlackWhiteDone.Dispose()

        ' When SeeForm22 is set, frmBWcontrols is activated after the conversion.
        If SeeForm22 = True Then
            If frmBWcontrols Is Nothing = True Then
                Dim NewBWcontrols As New Form22
            End If

            frmBWcontrols.Activate()
        End If
    End Sub

    Private Sub BlurFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        ShowCursor()

        Cursor.Current = Cursors.WaitCursor

        MyCopyHoldBitMap = New Bitmap(CopyHold.Image)

        CopyHold.Image = MyCopyHoldBitMap

        Dim BlackWhiteDone As New Bitmap(CopyHold.Image)
        Dim MaxXX As Integer = BlackWhiteDone.Width - 1
        Dim MaxYY As Integer = BlackWhiteDone.Height - 1

        Dim BlurPixel As Color

        ' Unlike the edge filter, the blur covers every pixel, because the sampling offsets are
        ' clamped below instead of being limited by the loop bounds.
        For I = 0 To MaxYY
            For j = 0 To MaxXX

                ' Each pixel takes its color from a random position up to three steps to the right
                ' and below it, which scatters detail into a blur.
                xmod = Rnd() * 3
                ymod = Rnd() * 3
                ' Offsets are cut back so the sample stays inside the image. At j = MaxXX the
                ' offset becomes 0 and the pixel samples its own column.
                If j + xmod > MaxXX Then xmod = MaxXX - j
                If I + ymod > MaxYY Then ymod = MaxYY - I
                BlurPixel = BlackWhiteDone.GetPixel(j + xmod, I + ymod)

                tTrans = Int(BlurPixel.A)

                ' Fully transparent samples are skipped, so the destination pixel keeps its
                ' earlier color instead of turning into black.
                If tTrans = 0 Then
                Else
                    rr = BlackWhiteDone.GetPixel(j + xmod, I + ymod).R
                    gg = BlackWhiteDone.GetPixel(j + xmod, I + ymod).G
                    bb = BlackWhiteDone.GetPixel(j + xmod, I + ymod).B

                    ' FromArgb with three arguments writes an opaque pixel, whatever the alpha of
                    ' the sampled pixel.
                    MyCopyHoldBitMap.SetPixel(j, I, Color.FromArgb(rr, gg, bb))
                End If

            Next j

            If I Mod 5 = 0 Then
                labPleaseWait.Text = (Int(100 * I / (CopyHold.Image.Height - 2))).ToString & "%"
                picDrawOn.Refresh()
                labPleaseWait.Refresh()
            End If

        Next I

        Cursor.Current = Cursors.Default

        Cursor.Current = Cursors.Default

        ' The ready message is placed at the vertical middle of the image, 100 pixels from the
        ' left.
        labPleaseWait.Location = New Point(100, CopyHold.Image.Height / 2)
        labPleaseWait.Text = "Image Is Ready! Use an 'Edit-2 Move Image' or MouseDown and Move Cursor To Show."
        labPleaseWait.Visible = True
        BlackWhiteDone.Dispose()
        picDrawOn.Refresh()
        labPleaseWait.Refresh()
    End Sub

    Private Sub mnuEditBlur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditBlur.Click
        On Error Resume Next
        If mnuEditSelectScreenWork.Checked = True Then mnuEditScreenClipBoard_Click(sender, e)

        CheckForBitMap()
        ' Blurring is skipped entirely when CheckForBitMap reports no bitmap.
        If BitMaped = False Then Exit Sub

        Cursor.Position = New Point(222, 222)
        labPleaseWait.Location = New Point(253, 253)
        labPleaseWait.Text = "Please Wait"
        labPleaseWait.Visible = True

        picDrawOn.Refresh()

        labPleaseWait.Refresh()

        If mnuEditSelectScreenWork.Checked = True Then mnuEditScreenClipBoard_Click(sender, e)

        BlurFocus(sender, e)

        CopyHold.Invalidate()

        mnuEditMove_Click(sender, e)

        If mnuEditSelectScreenWork.Checked = True Then mnuEditClipBoardToScreen_Click(sender, e)

        mnuEditBlur.Checked = True
        ' The blur item also becomes the menu's default item.
        mnuEditBlur.DefaultItem = True
        ' When the user has not chosen to move the image, moving is switched off again after
        ' mnuEditMove_Click turned it on.
        If UserWillMove = False Then mnuEditMoveOFF_Click(sender, e)
    End Sub

	Private Sub RefineFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
		On Error Resume Next
        ShowCursor()

		Cursor.Current = Cursors.WaitCursor

		MyCopyHoldBitMap = New Bitmap(CopyHold.Image)

		CopyHold.Image = MyCopyHoldBitMap

		Dim BlackWhiteDone As New Bitmap(CopyHold.Image)
		Dim MaxXX As Integer = BlackWhiteDone.Width - 1
		Dim MaxYY As Integer = BlackWhiteDone.Height - 1

		'Traverse the entire bitmap.
        For I = 1 To MaxYY
            ' Starting at 1 keeps the upper-left neighbor (j - 1, I - 1) inside the image; row 0
            ' and column 0 are left unchanged.
            For j = 1 To MaxXX

                RfocusNow = Int(BlackWhiteDone.GetPixel(j, I).R)
                GfocusNow = Int(BlackWhiteDone.GetPixel(j, I).G)
                BfocusNow = Int(BlackWhiteDone.GetPixel(j, I).B)
                TfocusNow = Int(BlackWhiteDone.GetPixel(j, I).A)

                ' Pixels whose four channels are all zero (transparent black) are left as they
                ' are.
                If RfocusNow = 0 And GfocusNow = 0 And BfocusNow = 0 And TfocusNow = 0 Then
                Else

                    ' Each channel is pushed away from its upper-left neighbor by half their
                    ' difference, which sharpens edges. A current R of 120 beside a neighbor of 80
                    ' gives 120 + 20 = 140; equal values leave the channel unchanged.
                    Rsameness = ((Int(BlackWhiteDone.GetPixel(j, I).R) - Int(BlackWhiteDone.GetPixel(j - 1, I - 1).R)) / 2)
                    rr = RfocusNow + Rsameness

                    Gsameness = ((Int(BlackWhiteDone.GetPixel(j, I).G) - Int(BlackWhiteDone.GetPixel(j - 1, I - 1).G)) / 2)
                    gg = GfocusNow + Gsameness

                    Bsameness = ((Int(BlackWhiteDone.GetPixel(j, I).B) - Int(BlackWhiteDone.GetPixel(j - 1, I - 1).B)) / 2)
                    bb = BfocusNow + Bsameness

                    If rr > 255 Then rr = 255
                    If gg > 255 Then gg = 255
                    If bb > 255 Then bb = 255

                    If rr < 0 Then rr = 0
                    If gg < 0 Then gg = 0
                    If bb < 0 Then bb = 0

                    ' The sum is clamped to 0 to 255 before this write.
                    MyCopyHoldBitMap.SetPixel(j, I, Color.FromArgb(rr, gg, bb))

                End If

			Next j

            ' Unlike the other filters, this progress update repaints only the label, not
            ' picDrawOn.
            If I Mod 5 = 0 Then
                labPleaseWait.Text = (Int(100 * I / (CopyHold.Image.Height - 2))).ToString & "%"
                labPleaseWait.Refresh()
            End If
        Next I


		Cursor.Current = Cursors.Default
		labPleaseWait.Location = New Point(100, CopyHold.Image.Height / 2)
		labPleaseWait.Text = "Image Is Ready! Use an 'EDIT-2 Move Image' or use 'MouseDown and Move Cursor' To Show Results."
		labPleaseWait.Visible = True
		BlackWhiteDone.Dispose()
		picDrawOn.Refresh()

		labPleaseWait.Refresh()

		If SeeForm22 = True Then
			If frmBWcontrols Is Nothing = True Then
				Dim NewBWcontrols As New Form22
			End If

			frmBWcontrols.Activate()
		End If

	End Sub

    Private Sub mnuEditRefine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditRefine.Click
        On Error Resume Next
        If mnuEditSelectScreenWork.Checked = True Then mnuEditScreenClipBoard_Click(sender, e)

        CheckForBitMap()
        If BitMaped = False Then Exit Sub

        Cursor.Position = New Point(222, 222)
        labPleaseWait.Location = New Point(253, 253)
        labPleaseWait.Text = "Please Wait"
        labPleaseWait.Visible = True

        picDrawOn.Refresh()

        labPleaseWait.Refresh()

        If mnuEditSelectScreenWork.Checked = True Then mnuEditScreenClipBoard_Click(sender, e)

        ' RefineFocus shows its own completion message, which replaces the "Please Wait" text set
        ' above.
        RefineFocus(sender, e)

        CopyHold.Invalidate()

        mnuEditMove_Click(sender, e)

        If mnuEditSelectScreenWork.Checked = True Then mnuEditClipBoardToScreen_Click(sender, e)

        mnuEditRefine.Checked = True
        If UserWillMove = False Then mnuEditMoveOFF_Click(sender, e)
    End Sub

    Private Sub mnuEditBlend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditBlend.Click
        On Error Resume Next
        If mnuEditSelectScreenWork.Checked = True Then mnuEditScreenClipBoard_Click(sender, e)

        CheckForBitMap()
        If BitMaped = False Then Exit Sub

        Cursor.Position = New Point(222, 222)
        labPleaseWait.Location = New Point(253, 253)
        labPleaseWait.Text = "Please Wait"
        labPleaseWait.Visible = True

        picDrawOn.Refresh()

        labPleaseWait.Refresh()

        If mnuEditSelectScreenWork.Checked = True Then mnuEditScreenClipBoard_Click(sender, e)

        ' BlendImageEdges is the step that makes this handler different from the blur and refine
        ' handlers; the rest of the sequence is the same.
        BlendImageEdges(sender, e)

        CopyHold.Invalidate()

        mnuEditMove_Click(sender, e)

        If mnuEditSelectScreenWork.Checked = True Then mnuEditClipBoardToScreen_Click(sender, e)

        mnuEditBlend.Checked = True
        If UserWillMove = False Then mnuEditMoveOFF_Click(sender, e)
    End Sub

End Class
