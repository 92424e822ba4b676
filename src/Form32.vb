Public Class Form32

    Public Shared labPoints2 As System.Windows.Forms.Label
    ''' <summary>
    ''' This guard is per instance and makes the tension default apply once, even though Load runs
    ''' on every activation.
    ''' </summary>
    Private FirstLoad As Boolean = True

    Private Sub Form32_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shared so that code outside this instance can update the point count label.
        labPoints2 = labPoints

        '*********************************************************************************************
        If FirstLoad = True Then
            FirstLoad = False
            'Default to 6th place in the list. At step .5 this is 3;at step .1 it is 5
            txtTension.SelectedIndex = 5
        End If
        '*********************************************************************************************
        If MyAdjustableCopy Then
            ' The caption tells the user which mode is active; Adjustable Copy offers only the
            ' Outline color and has no curve type or finalize controls.
            frmClosedCurves.Text = "          ADJUSTABLE  COPY"
            butStartNew.Text = "Step 1: Click Here to Start a New Copy /  OR,   Freeform String Points"
            labStep3.Visible = False
            labStep4.Visible = False
            mnuColor.Visible = True
            CCoutline.Visible = True
            CCsolid.Visible = False
            CCsolidOutlined.Visible = False
            CCsurround.Visible = False
            CCblended.Visible = False
            mnuCurveType.Visible = False
            butAccept.Visible = False
            butFinalize.Visible = False
            butCopy.Visible = False
        Else
            frmClosedCurves.Text = "          CURVES  CONTROL"
            butStartNew.Text = "Step 1: Click Here to Start a New Curve"
            labStep3.Visible = False
            labStep4.Visible = True
            mnuColor.Visible = True
            CCoutline.Visible = True
            CCsolid.Visible = True
            CCsolidOutlined.Visible = True
            CCsurround.Visible = True
            CCblended.Visible = False
            mnuCurveType.Visible = True
            butAccept.Visible = False
            butFinalize.Visible = True
            butCopy.Visible = False
        End If
        '*********************************************************************************************
        AddNewPoint = False
        ' NumberOfPoints is converted to text for the label. This is repeated on every activation
        ' so the label matches the shared count.
        labPoints.Text = NumberOfPoints
        labPoints.Refresh()
        '*********************************************************************************************
        If MyClosedCurves = True Then mnuClosedCurve_Click(sender, e)
        If MyOpenCurves = True Then mnuOpenCurve_Click(sender, e)
        '*********************************************************************************************
        If CCoutline32 = True Or CCoutline.Checked = True Then
            CCoutline_Click(sender, e)
        End If
        If CCsolid32 = True Or CCsolid.Checked = True Then
            CCsolid_Click(sender, e)
        End If
        If CCsurround32 = True Or CCsurround.Checked = True Then
            CCsurround_Click(sender, e)
        End If
        If CCsolidOutlined32 = True Or CCsolidOutlined.Checked = True Then
            CCsolidOutlined_Click(sender, e)
        End If
        '*********************************************************************************************
        If SingleClickPoints = True Then mnuSingleClick_Click(sender, e)
        If String10Points = True Then mnuString10_Click(sender, e)
        If String30Points = True Then mnuString30_Click(sender, e)
        If String50Points = True Then mnuString50_Click(sender, e)
        '*********************************************************************************************
        'For future checks to see if certain programs are open
        '*********************************************************************************************
        SeeForm5 = False
        SeeForm6 = False
        SeeForm6 = False
        SeeForm7 = False
        'Form13 is now combined with FORM31
        SeeForm31 = False
    End Sub

    Private Sub butHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butHide.Click
        frmClosedCurves.Hide()
        ' Hiding does not close the form. ExitCurvesRoutine is the signal to stop curve handling.
        SeeForm32 = False
        '*********************************************************************************************
        ExitCurvesRoutine = True
        '*********************************************************************************************
    End Sub

    Private Sub txtTension_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTension.SelectedIndexChanged
        ' Also runs when Load sets SelectedIndex, not only when the user picks an item.
        CCtension = txtTension.SelectedItem
    End Sub

    Private Sub butAddApoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddApoint.Click
        AddNewPoint = True
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        CancelCurrentCurve = True
        setCursor(sender, e)
        ' These resets return the form to point collection with an empty count. GetMorePoints=True
        ' also stops color clicks from triggering a redraw.
        AllSet = False
        PointIsSelected = False
        NumberOfPoints = 0
        GetMorePoints = True
        labPoints.Text = NumberOfPoints
    End Sub

    Private Sub butAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAccept.Click
        'Sets up the ability to undo a recently drawn curve.
        TrialFinishCurves = True
        setCursor(sender, e)
    End Sub

    Private Sub CCoutline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CCoutline.Click
        'On this form only!
        CCoutline32 = True
        CCsolid32 = False
        CCsurround32 = False
        CCsolidOutlined32 = False
        CCblended32 = False
        ' DefaultItem shows the current choice in bold, alongside the check mark.
        CCoutline.DefaultItem = True
        CCoutline.Checked = True
        CCsolid.DefaultItem = False
        CCsolid.Checked = False
        CCsurround.DefaultItem = False
        CCsurround.Checked = False
        CCsolidOutlined.DefaultItem = False
        CCsolidOutlined.Checked = False
        CCblended.DefaultItem = False
        CCblended.Checked = False
        '*********************************************************************************************
        'This makes is possible to keep making changes on screen and have appropriate curves drawn
        'on the screen,automatically. It assumes you were done drawing a curve, when you choose
        'to make a color change. It redraws the curve according to the next color you click for.
        '*********************************************************************************************
        If GetMorePoints = False Then
            '*********************************************************************************************
            'Sets up the ability to undo a recently drawn curve.
            TrialFinishCurves = True
            setCursor(sender, e)
            butEnough_Click(sender, e)
        End If
    End Sub

    Private Sub CCsolid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CCsolid.Click
        'On this form only!
        CCoutline32 = False
        CCsolid32 = True
        CCsurround32 = False
        CCsolidOutlined32 = False
        CCblended32 = False
        CCsolid.DefaultItem = True
        CCsolid.Checked = True
        CCoutline.DefaultItem = False
        CCoutline.Checked = False
        CCsurround.DefaultItem = False
        CCsurround.Checked = False
        CCsolidOutlined.DefaultItem = False
        CCsolidOutlined.Checked = False
        CCblended.DefaultItem = False
        CCblended.Checked = False
        '*********************************************************************************************
        'This makes is possible to keep making changes on screen and have appropriate curves drawn
        'on the screen,automatically. It assumes you were done drawing a curve, when you choose
        'to make a color change. It redraws the curve according to the next color you click for.
        '*********************************************************************************************
        If GetMorePoints = False Then
            '*********************************************************************************************
            'Sets up the ability to undo a recently drawn curve.
            TrialFinishCurves = True
            setCursor(sender, e)
            butEnough_Click(sender, e)
        End If
    End Sub

    Private Sub CCsurround_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CCsurround.Click
        'On this form only!
        CCoutline32 = False
        CCsolid32 = False
        CCsurround32 = True
        CCsolidOutlined32 = False
        CCblended32 = False
        CCsurround.DefaultItem = True
        CCsurround.Checked = True
        CCoutline.DefaultItem = False
        CCoutline.Checked = False
        CCsolid.DefaultItem = False
        CCsolid.Checked = False
        CCsolidOutlined.DefaultItem = False
        CCsolidOutlined.Checked = False
        CCblended.DefaultItem = False
        CCblended.Checked = False
        '*********************************************************************************************
        'This makes is possible to keep making changes on screen and have appropriate curves drawn
        'on the screen,automatically. It assumes you were done drawing a curve, when you choose
        'to make a color change. It redraws the curve according to the next color you click for.
        '*********************************************************************************************
        If GetMorePoints = False Then
            '*********************************************************************************************
            'Sets up the ability to undo a recently drawn curve.
            TrialFinishCurves = True
            setCursor(sender, e)
            butEnough_Click(sender, e)
        End If
    End Sub

    Private Sub CCsolidOutlined_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CCsolidOutlined.Click
        'On this form only!
        CCoutline32 = False
        CCsolid32 = False
        CCsurround32 = False
        CCsolidOutlined32 = True
        CCblended32 = False
        'On this form only!
        CCsolidOutlined.DefaultItem = True
        CCsolidOutlined.Checked = True
        CCsolid.DefaultItem = False
        CCsolid.Checked = False
        CCoutline.DefaultItem = False
        CCoutline.Checked = False
        CCsurround.DefaultItem = False
        CCsurround.Checked = False
        CCblended.DefaultItem = False
        CCblended.Checked = False
        '*********************************************************************************************
        'This makes is possible to keep making changes on screen and have appropriate curves drawn
        'on the screen,automatically. It assumes you were done drawing a curve, when you choose
        'to make a color change. It redraws the curve according to the next color you click for.
        '*********************************************************************************************
        If GetMorePoints = False Then
            '*********************************************************************************************
            'Sets up the ability to undo a recently drawn curve.
            TrialFinishCurves = True
            setCursor(sender, e)
            butEnough_Click(sender, e)
        End If
    End Sub

    Private Sub CCblended_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CCblended.Click
        'On this form only!
        CCoutline32 = False
        CCsolid32 = False
        CCsurround32 = False
        CCsolidOutlined32 = False
        CCblended32 = True
        CCblended.DefaultItem = True
        CCblended.Checked = True
        CCsurround.DefaultItem = False
        CCsurround.Checked = False
        CCoutline.DefaultItem = False
        CCoutline.Checked = False
        CCsolid.DefaultItem = False
        CCsolid.Checked = False
        CCsolidOutlined.DefaultItem = False
        CCsolidOutlined.Checked = False
        '*********************************************************************************************
        'This makes is possible to keep making changes on screen and have appropriate curves drawn
        'on the screen,automatically. It assumes you were done drawing a curve, when you choose
        'to make a color change. It redraws the curve according to the next color you click for.
        '*********************************************************************************************
        If GetMorePoints = False Then
            '*********************************************************************************************
            'Sets up the ability to undo a recently drawn curve.
            TrialFinishCurves = True
            setCursor(sender, e)
            butEnough_Click(sender, e)
        End If
    End Sub

    Private Sub Form32_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires every time this form regains focus, so the whole Load body runs again
        ' each time. Any handler that Load calls, and any flag it resets, is reapplied on every
        ' activation, not only the first.
        Dim SavedGetMorePoints As Boolean = GetMorePoints
        GetMorePoints = True
        Form32_Load(sender, e)
        GetMorePoints = SavedGetMorePoints
    End Sub

    Private Sub butEnough_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEnough.Click
        '*********************************************************************************************
        ShowNewCurve = True
        ' Once this is False, each color click starts a redraw through the CC
        ' handlers.
        GetMorePoints = False
        labPoints.Text = NumberOfPoints
        '*********************************************************************************************
        setCursor(sender, e)
        '*********************************************************************************************
    End Sub

    Private Sub mnuOpenCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenCurve.Click
        MyOpenCurves = True
        MyClosedCurves = False
        mnuOpenCurve.Checked = True
        mnuClosedCurve.Checked = False
    End Sub

    Private Sub mnuClosedCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClosedCurve.Click
        MyClosedCurves = True
        MyOpenCurves = False
        mnuClosedCurve.Checked = True
        mnuOpenCurve.Checked = False
    End Sub

    Private Sub butFinalize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFinalize.Click
        '*********************************************************************************************
        FinalizeCurve = True
        ' As with Show Curve, later color changes now redraw at once.
        GetMorePoints = False
        setCursor(sender, e)
        '*********************************************************************************************
    End Sub

    Private Sub mnuSingleClick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSingleClick.Click
        mnuSingleClick.Checked = True
        mnuString10.Checked = False
        mnuString30.Checked = False
        mnuString50.Checked = False
        SingleClickPoints = True
        String10Points = False
        String30Points = False
        String50Points = False
    End Sub

    Private Sub mnuString10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuString10.Click
        mnuSingleClick.Checked = False
        mnuString10.Checked = True
        mnuString30.Checked = False
        mnuString50.Checked = False
        SingleClickPoints = False
        String10Points = True
        String30Points = False
        String50Points = False
        '***********************************************************************************
        'The following determines the number of points collected in any string of points
        '***********************************************************************************
        CurrentTypePointSelection = 10
    End Sub

    Private Sub mnuString30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuString30.Click
        mnuSingleClick.Checked = False
        mnuString10.Checked = False
        mnuString30.Checked = True
        mnuString50.Checked = False
        SingleClickPoints = False
        String10Points = False
        String30Points = True
        String50Points = False
        '*********************************************************************************************
        'The following determines the number of points collected in any string of points
        '*********************************************************************************************
        CurrentTypePointSelection = 30
    End Sub

    Private Sub mnuString50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuString50.Click
        mnuSingleClick.Checked = False
        mnuString10.Checked = False
        mnuString30.Checked = False
        mnuString50.Checked = True
        SingleClickPoints = False
        String10Points = False
        String30Points = False
        String50Points = True
        '*********************************************************************************************
        'The following determines the number of points collected in any string of points
        '*********************************************************************************************
        CurrentTypePointSelection = 50
    End Sub

    ''' <summary>
    ''' The step labels act as extra buttons for the matching step. labStep4 reads "Step 3:" but
    ''' runs Finalize.
    ''' </summary>
    Private Sub labStep2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labStep2.Click
        butEnough_Click(sender, e)
    End Sub

    Private Sub labStep3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labStep3.Click
        butAccept_Click(sender, e)
    End Sub

    Private Sub labStep4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labStep4.Click
        butFinalize_Click(sender, e)
    End Sub

    Private Sub mnuPtSizeSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPtSizeSmall.Click
        SmallPoints = True
        LargePoints = False
        mnuPtSizeSmall.Checked = True
        mnuPtSizeLarge.Checked = False
    End Sub

    Private Sub mnuPtSizeLarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPtSizeLarge.Click
        LargePoints = True
        SmallPoints = False
        mnuPtSizeLarge.Checked = True
        mnuPtSizeSmall.Checked = False
    End Sub

    Private Sub setCursor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim XPos As Integer
        Dim YPos As Integer
        '-1-----------------------------------------------------------------------------------
        'This is in case form1 is hidden and only this form is visible, usually
        'only after flipping thru images has happened
        '***********************************************************************************
        If ResumeForm32 = True OrElse (MyMoveNow = False AndAlso MouseIsInForm1 = False) Then
            ' Me.Location and the picture's left edge are both in screen coordinates. A form that
            ' starts right of that edge gets the cursor one pixel left of the form; otherwise the
            ' cursor goes one pixel past the form's right edge.
            If Me.Location.X > 1 And _
            Me.Location.X > Form1.picDrawOn2.PointToScreen(Drawing.Point.Empty).X Then
                XPos = Me.Location.X - 1
            Else
                XPos = (Me.Location.X + Me.Width + 1)
            End If
            '------------------------------------------------------------------------------------
            If Me.Location.Y > 1 And _
                Me.Location.Y + Me.Height > Form1.picDrawOn2.Height Then
                YPos = Me.Location.Y - 1
            End If
            If Me.Location.Y < 1 Then
                YPos = Me.Location.Y + Me.Height + 1
            End If
            '------------------------------------------------------------------------------------
            If Me.Location.Y > 1 And _
                Me.Location.Y < Form1.picDrawOn2.Height Then
                YPos = Me.Location.Y - 1
            End If
            If Me.Location.Y < 70 Then
                YPos = Me.Location.Y + Me.Height + 1
            End If
            '************************************************************************************
            'Place the Curser inside this form.  
            '------------------------------------------------------------------------------------
            Cursor.Position = New Drawing.Point(XPos, YPos)
            ' The refresh redraws the drawing surface once the cursor has been placed.
            Form1.picDrawOn2.Refresh()
            '------------------------------------------------------------------------------------
        End If
    End Sub

    Private Sub butCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCopy.Click
        Call CheckForAPath()
        If APathExists = False Then Exit Sub
        ' A green Resume button is the cue that a copy is pending. Preview and Resume set it back
        ' to PaleTurquoise.
        butResume.BackColor = Color.LimeGreen
        '*********************************************************************************************
        CopyCurveNow = True
        setCursor(sender, e)
        '*********************************************************************************************
    End Sub

    Private Sub butStartNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStartNew.Click
        ' Cancel runs first so the flags, the point count and the label are reset before the path
        ' is cleared. CancelCurrentCurve stays True alongside StartNewCurve.
        butCancel_Click(sender, e)
        MyTracePath.Reset()
        '*********************************************************************************************
        StartNewCurve = True
        '*********************************************************************************************
        NumberOfPoints = 0
        labPoints.Text = NumberOfPoints
        GetMorePoints = True
        '*********************************************************************************************
        setCursor(sender, e)
    End Sub

    Private Sub butView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butView.Click
        '*********************************************************************************************
        ViewCurveNow = True
        setCursor(sender, e)
        '*********************************************************************************************
    End Sub


    Private Sub mnuFile32OpenPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile32OpenPath.Click
        '***********************************************************************************************
        'This allows an open path text file to be opened and the path traced
        '***********************************************************************************************
        'Comment this out if you want to see the errors in order to fix the code
        On Error Resume Next
        '***********************************************************************************************
        Dim OpenFileDialog1 As New OpenFileDialog()
        '***********************************************************************************************
        OpenFileDialog1.DefaultExt = "txt"
        OpenFileDialog1.Filter = "Text documents (*.txt)|*.txt"
        '***********************************************************************************************
        If SaveOpenMove = True Then GoTo SkipThis
        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        '***********************************************************************************************

        If OpenFileDialog1.FileNames.Length > 0 Then
            Dim strFilename As String
            ' FileNames holds at most one name here because Multiselect is left off. If the dialog
            ' is cancelled the routine has already exited above.
            For Each strFilename In OpenFileDialog1.FileNames
                OpenPathfilename = strFilename
            Next
        End If
SkipThis:
        GetMorePoints = False
        '***********************************************************************************************
        OpenPathNow = True
        setCursor(sender, e)
        '***********************************************************************************************
    End Sub

    Private Sub mnuFile32SavePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile32SavePath.Click
        Call CheckForAPath()
        If APathExists = False Then Exit Sub
        '***********************************************************************************************
        'This allows an restored path text file to be saved
        '***********************************************************************************************
        Dim SaveFileDialog1 As New SaveFileDialog()   ' Create a new SaveFileDialog form

        Dim myStream As System.IO.Stream  ' Declare a Stream object that is assigned the value
        ' of the Stream value returned by OpenFile 
        SaveFileDialog1.Filter = "txt files (*.txt)|*.txt"  ' Define the filter to be used in searching
        ' Dialog boxes, those having only 
        ' text (.txt) files.            
        SaveFileDialog1.FilterIndex = 2  ' Make the selected filter that shown first in the Dialog box
        SaveFileDialog1.RestoreDirectory = True


        '***********************************************************************************************
        If SaveOpenMove = True Then GoTo SkipThis
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' invoke the ShowDialog method to show the Save As dialog box.

            myStream = SaveFileDialog1.OpenFile()
            ClosePathfilename = SaveFileDialog1.FileName
            ' The title bar shows the chosen file name until Load sets the caption again.
            Me.Text = ClosePathfilename
            ' Use the OpenFile method to save the file 

            If (Not (myStream) Is Nothing) Then
                myStream.Close()
            End If
        Else
            Exit Sub
        End If
SkipThis:
        '***********************************************************************************************
        SavePathNow = True
        setCursor(sender, e)
        '***********************************************************************************************
    End Sub


    Private Sub mnuFile32MovePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile32MovePath.Click
        Call CheckForAPath()
        If APathExists = False Then Exit Sub
        '***********************************************************************************************
        GetMorePoints = False
        MovePathNow = True
        ' Open and Save check this flag, so after a Move they stop showing their dialogs.
        SaveOpenMove = True
        setCursor(sender, e)
    End Sub


    Private Sub mnuFile32PathCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile32PathCopy.Click
        '***********************************************************************************************
        PathCopyNow = True
        setCursor(sender, e)
        '***********************************************************************************************
    End Sub

    Private Sub mnuFile32CopyPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile32CopyPath.Click
        ' butCopy_Click runs the same check again. If this one passes, that one passes too unless
        ' NumberOfPoints changes in between.
        Call CheckForAPath()
        If APathExists = False Then Exit Sub
        '***********************************************************************************************
        butCopy_Click(sender, e)
    End Sub

    Private Sub mnuFile32PreviewPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile32PreviewPath.Click
        '***********************************************************************************************
        butResume.BackColor = Color.PaleTurquoise
        ' With ResumeForm32 True, setCursor always moves the cursor, whatever the mouse and move
        ' state.
        ResumeForm32 = True
        butView_Click(sender, e)
        '***********************************************************************************************
    End Sub

    Private Sub butResume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butResume.Click
        '***********************************************************************************************
        butResume.BackColor = Color.PaleTurquoise
        ResumeForm32 = True
        setCursor(sender, e)
        '***********************************************************************************************
    End Sub

    ''' <summary>
    ''' Sets APathExists, and tells the user when there is none. A path needs at least 3 points; 0,
    ''' 1 or 2 count as no path.
    ''' </summary>
    Private Sub CheckForAPath()

        APathExists = False

        If NumberOfPoints > 2 Then
            APathExists = True
            Exit Sub
        End If

        Dim PtLocn As New Drawing.Point

        '***********************************************************************************************
        'Inform the operator that no path is available
        '***********************************************************************************************
        PtLocn = New Drawing.Point((XResOriginal / 2) - (10), (YResOriginal / 2) + (120))
        Cursor.Position = PtLocn

        MsgBox("The Screen doew not display an open trace path!" + vbCr + vbCr _
          + "To  display a Trace Path you must either: " + vbCr + vbCr _
          + "     1.  Open an existing Trace Path .txt file, or" + vbCr + vbCr _
          + "     2.  Create a new Trace Path", , "        NO  TRACE PATH AVAILABLE")
        APathExists = False

    End Sub

    Private Sub butRemoveControlpoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveControlpoint.Click
        ' This guard keeps the count from going below zero. NumOfPoints is kept equal to
        ' NumberOfPoints.
        If NumberOfPoints > 0 Then
            NumberOfPoints = NumberOfPoints - 1
            NumOfPoints = NumberOfPoints
            labPoints.Text = NumberOfPoints
            setCursor(sender, e)
        End If
    End Sub

End Class
