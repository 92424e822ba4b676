''' <summary>
''' Adjusts the picture shown in Form1.picDrawOn2 through saturation, blur, sharpen-style refine,
''' 3x3 blend and an animated gamma sweep. Saturation and gamma are redrawn with GDI+ from the field
''' img, which Activated, Button1, Restore and Brighten reload from picDrawOn2. Blur, Refine and
''' Blend instead read Form1.copyHold2 pixel by pixel, so their output replaces whatever
''' NewCalcImage drew just before them. Every finished operation puts its bitmap into picDrawOn2 and
''' sets FromForm28 and FromForm29. The gamma sweep runs on Timer1, can be paused by hovering over
''' Button3 and stopped by clicking it.
''' </summary>
Public Class Form29

    ''' <summary>
    ''' Equals 1/255, so a slider value of 255 gives saturation 1.0 (unchanged colours), 0 gives
    ''' grey and 512 gives about 2.008.
    ''' </summary>
    Dim SatConstant As Single = 3.92156863921569E-03

    ''' <summary>
    ''' Lets Button3's MouseLeave restart the gamma timer; set True by Brighten_Click and False once
    ''' Button3 is clicked to stop.
    ''' </summary>
    Dim BrightenON As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Redraws img through a saturation ColorMatrix into a new bitmap sized to picDrawOn2. Because
    ''' img itself is not replaced here, repeated slider moves start from the same source and do not
    ''' compound.
    ''' </summary>
    Private Sub NewCalcImage()
        'calculate new image values

        If img Is Nothing Then
            Exit Sub
        End If

        ' The source image is stretched to the control's client size, not kept at its own size.
        Dim B As New System.Drawing.Bitmap(Form1.picDrawOn2.Width, Form1.picDrawOn2.Height)

        Dim G As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(B)

        Dim CM As System.Drawing.Imaging.ColorMatrix

        Dim IA As System.Drawing.Imaging.ImageAttributes

        ' Each weight is scaled by (1 - saturation), so at saturation 1 the off-diagonal terms
        ' vanish and the matrix is the identity.
        Dim rdiff As Single = 1 - _saturation
        Dim gdiff As Single
        Dim bdiff As Single

        Dim r As Single = 0.3086 * rdiff
        gdiff = 0.6094 * rdiff
        bdiff = 0.082 * rdiff

        ' Row n holds the contributions of input channel n to output red, green and blue. Example
        ' at saturation 0.5: r = 0.1543, so pure red (1,0,0) becomes (0.6543, 0.1543, 0.1543). At
        ' saturation 0 every channel becomes the same weighted grey.
        CM = New System.Drawing.Imaging.ColorMatrix(New Single()() _
        {New Single() {r + _saturation, r, r, 0, 0}, _
        New Single() {gdiff, gdiff + _saturation, gdiff, 0, 0}, _
        New Single() {bdiff, bdiff, bdiff + _saturation, 0, 0}, _
        New Single() {0, 0, 0, 1, 0}, _
        New Single() {0, 0, 0, 0, 1}})

        'attach color matrix to image attributes
        IA = New System.Drawing.Imaging.ImageAttributes()
        ' Alpha and the translation row stay at identity, so transparency is unchanged.
        IA.SetColorMatrix(CM)

        'draw with image attributes to apply color matrix

        G.DrawImage(img, _
        New Rectangle(0, 0, B.Width, B.Height), _
        0, 0, img.Width, img.Height, _
        GraphicsUnit.Pixel, IA)

        ' The new bitmap replaces the displayed image; the previous image object is not disposed
        ' here.
        Form1.picDrawOn2.Image = B

        G.Dispose()
        IA.Dispose()

        ' Records the drawn image's height in newheight2 and raises the shared flags so that other
        ' forms notice the change.
        newheight2 = img.Height
        FromForm28 = True
        FromForm29 = True

    End Sub

    ''' <summary>
    ''' Starts at 1.0, meaning no change, until the slider or Activated sets it.
    ''' </summary>
    Dim _saturation As Single = 1.0F 'saturation level

    ''' <summary>
    ''' Each scroll redraws straight away; the value is multiplied by SatConstant, so 128 gives
    ''' about 0.502.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        'set class-level variable to new slider value
        _saturation = SatConstant * TrackBar1.Value
        Call NewCalcImage()

    End Sub

    Private Sub TrackBar1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.MouseEnter

    End Sub

    ''' <summary>
    ''' Source for the saturation and gamma redraws; Activated, Button1, Restore and Brighten reload
    ''' it from picDrawOn2.
    ''' </summary>
    Dim img As System.Drawing.Image

    ''' <summary>
    ''' Applies saturation 2.008 to the current picture and then takes that result as the new source
    ''' for later changes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        img = Form1.picDrawOn2.Image
        ' Setting Value in code does not raise the Scroll event, so the handler is called by hand
        ' on the next line.
        TrackBar1.Value = 512
        TrackBar1_Scroll(sender, e)
        TrackBar1.Refresh()
        TrackBar1.Refresh()
        ' Reloading here makes later slider moves work on the boosted image rather than on the one
        ' before it.
        img = Form1.picDrawOn2.Image

    End Sub

    ''' <summary>
    ''' Hides the form without closing it and sets FromStop29 and FromStop30 for code elsewhere to
    ''' read.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Visible = False
        ' Puts the mouse pointer at screen point (150,150).
        Cursor.Position = New Point(150, 150)
        FromStop29 = True
        FromStop30 = True
        Cursor.Position = New Point(150, 150)
    End Sub

    ''' <summary>
    ''' The slider starts at 0, which would mean full grey, but nothing is redrawn until it is
    ''' moved.
    ''' </summary>
    Private Sub Form29_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TrackBar1.Value = 0

        tooTipBrighten.AutoPopDelay = 2000
        tooTipBrighten.InitialDelay = 1000
        tooTipBrighten.ReshowDelay = 1000
        ' Setting AutomaticDelay also sets AutoPopDelay, InitialDelay and ReshowDelay from it, so
        ' whichever delay is assigned last wins.
        tooTipBrighten.AutomaticDelay = 500
        tooTipBrighten.ShowAlways = True
        ' Set up the ToolTip text for the Object.
        tooTipBrighten.SetToolTip(Button3, "Mouse Hover to Pause  ---  Click to Stop !!!")

        tooTipBrighten.SetToolTip(Brighten, "Mouse Hover over Numbers Below to Pause  ---  Click to Stop !!!")

    End Sub

    ''' <summary>
    ''' Runs on each activation, so saturation always works on whatever picDrawOn2 shows at that
    ''' moment.
    ''' </summary>
    Private Sub Form29_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated


        img = Form1.picDrawOn2.Image

        ' FromStart29 is a one-shot flag: it is cleared here, and the slider is preset to 230
        ' (saturation about 0.902) without redrawing.
        If FromStart29 = True Then
            FromStart29 = False
            TrackBar1.Value = 230
            _saturation = SatConstant * TrackBar1.Value
        End If

    End Sub

    ''' <summary>
    ''' Reuses Button2's hide-and-flag steps, shows the form again and puts Form1.picHold2's image
    ''' back into picDrawOn2.
    ''' </summary>
    Private Sub Restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Restore.Click
        Button2_Click(sender, e)

        Me.Visible = True
        ' The restored image becomes the new img below, so later adjustments start from it.
        Form1.picDrawOn2.Image = Form1.picHold2.Image
        Form1.picDrawOn2.Refresh()

        img = Form1.picDrawOn2.Image

        ' The slider goes back to 230 and the saturation field follows it; the picture is redrawn
        ' only on the next scroll.
        TrackBar1.Value = 230
        _saturation = SatConstant * TrackBar1.Value

    End Sub

    ''' <summary>
    ''' Random-offset blur: each output pixel takes its colour from a pixel 0 to 3 steps to the
    ''' right and down.
    ''' </summary>
    Private Sub BlurImage()

        ' With Resume Next, any statement that raises an error, such as a GetPixel beyond the
        ' right or bottom edge, is skipped and the loop carries on.
        On Error Resume Next

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Two copies of copyHold2 are made, one written (also put back into copyHold2) and one
        ' only read, so writes never feed later reads.
        MyCopyHoldBitMap = New Bitmap(Form1.copyHold2.Image)
        Form1.copyHold2.Image = MyCopyHoldBitMap

        ' Read-only source, disposed at the end.
        Dim MyBitMap As Bitmap = New Bitmap(Form1.copyHold2.Image)

        Dim TopRowBase As Integer = MyBitMap.Width - 1
        Dim BottomRowBase As Integer = MyBitMap.Height - 1
        Dim J1, I1 As Integer
        Dim MyColor As Color

        For I = 0 To BottomRowBase
            For J = 0 To TopRowBase
                ' CInt rounds Rnd()*3, so each offset is 0, 1, 2 or 3; for example Rnd 0.6 gives
                ' 1.8, which rounds to 2.
                J1 = CInt(Rnd() * 3)
                I1 = CInt(Rnd() * 3)
                MyColor = MyBitMap.GetPixel(J + J1, I + I1)
                rr = MyColor.R
                MyColor = MyBitMap.GetPixel(J + J1, I + I1)
                gg = MyColor.G
                MyColor = MyBitMap.GetPixel(J + J1, I + I1)
                bb = MyColor.B

                ' If the sampled pixel lay outside the bitmap, rr, gg and bb keep the previous
                ' pixel's values.
                MyCopyHoldBitMap.SetPixel(J, I, Color.FromArgb(rr, gg, bb))
            Next J

            If I Mod 5 = 0 Then
            End If

        Next I

        Cursor.Current = System.Windows.Forms.Cursors.Default

        Blur.Text = "Blur Screen Image"
        Blur.BackColor = Color.Beige
        Blur.Refresh()
        Form1.picDrawOn2.Image = MyCopyHoldBitMap
        Form1.picDrawOn2.Refresh()
        FromForm28 = True
        FromForm29 = True
        MyBitMap.Dispose()

    End Sub

    ''' <summary>
    ''' Shows a busy caption first, since the per-pixel loop blocks the UI thread.
    ''' </summary>
    Private Sub Blur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Blur.Click

        On Error Resume Next
        Blur.Text = "PLEASE WAIT"
        Blur.BackColor = Color.SeaGreen
        Blur.Refresh()

        ' Saturation is drawn to picDrawOn2 first, but BlurImage reads copyHold2, so its result is
        ' what finally shows.
        Call NewCalcImage()

        Call BlurImage()

    End Sub

    Private Sub Refine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Refine.Click

        On Error Resume Next
        Refine.Text = "PLEASE WAIT"
        Refine.BackColor = Color.SeaGreen
        Refine.Refresh()

        Call NewCalcImage()

        Call RefineImage()

    End Sub

    ''' <summary>
    ''' Adds half the difference from the upper-left diagonal neighbour to each channel, sharpening
    ''' edges; row 0 and column 0 are left as copied.
    ''' </summary>
    Private Sub RefineImage()

        On Error Resume Next
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Same split as BlurImage: one copy is written and kept in copyHold2, the other is read.
        MyCopyHoldBitMap = New Bitmap(Form1.copyHold2.Image)
        Form1.copyHold2.Image = MyCopyHoldBitMap

        Dim MyBitMap As Bitmap = New Bitmap(Form1.copyHold2.Image)

        Dim TopRowBase As Integer = MyBitMap.Width - 1
        Dim BottomRowBase As Integer = MyBitMap.Height - 1
        Dim RRDiff, GGDiff, BBDiff As Integer
        Dim RRAvg, GGAvg, BBAvg As Integer
        Dim MyColor As Color

        For I = 1 To BottomRowBase
            For J = 1 To TopRowBase
                MyColor = MyBitMap.GetPixel(J, I)
                RRAvg = Int(MyColor.R)
                MyColor = MyBitMap.GetPixel(J, I)
                ' Example: R 200 with neighbour 100 gives 200 + 50 = 250. R 240 with neighbour 100
                ' gives 310, outside 0–255.
                RRDiff = Int(MyColor.R - Int(MyBitMap.GetPixel(J - 1, I - 1).R)) * 0.5
                rr = RRAvg + RRDiff
                MyColor = MyBitMap.GetPixel(J, I)
                GGAvg = Int(MyColor.G)
                MyColor = MyBitMap.GetPixel(J, I)
                GGDiff = Int(MyColor.G - Int(MyBitMap.GetPixel(J - 1, I - 1).G)) * 0.5
                gg = GGAvg + GGDiff
                MyColor = MyBitMap.GetPixel(J, I)
                BBAvg = Int(MyColor.B)
                MyColor = MyBitMap.GetPixel(J, I)
                BBDiff = Int(MyColor.B - Int(MyBitMap.GetPixel(J - 1, I - 1).B)) * 0.5
                bb = BBAvg + BBDiff

                ' When a channel leaves 0–255, FromArgb raises an error and, under Resume Next,
                ' this pixel keeps its copied value.
                MyCopyHoldBitMap.SetPixel(J, I, Color.FromArgb(rr, gg, bb))
            Next J

            If I Mod 5 = 0 Then
            End If

        Next I

        Cursor.Current = System.Windows.Forms.Cursors.Default

        Refine.Text = "Refine Screen  Image"
        Refine.BackColor = Color.Beige
        Refine.Refresh()
        Form1.picDrawOn2.Image = MyCopyHoldBitMap
        Form1.picDrawOn2.Refresh()
        FromForm28 = True
        FromForm29 = True
        MyBitMap.Dispose()

    End Sub

    ''' <summary>
    ''' 3x3 box average: each written pixel becomes the mean of itself and its eight neighbours. The
    ''' first row and column and the last two rows and columns keep their copied values.
    ''' </summary>
    Private Sub BlendImage()

        On Error Resume Next
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        MyCopyHoldBitMap = New Bitmap(Form1.copyHold2.Image)
        Form1.copyHold2.Image = MyCopyHoldBitMap

        Dim MyBitMap As Bitmap = New Bitmap(Form1.copyHold2.Image)

        Dim Rr3 As Integer
        Dim Gg3 As Integer
        Dim Bb3 As Integer

        Dim TopRowBase As Integer = MyBitMap.Width - 1
        Dim BottomRowBase As Integer = MyBitMap.Height - 1
        Dim Rr1, Rr2, Rr4, Rr5, Rr6, Rr7, Rr8, Rr9, Rr10 As Integer
        Dim Gg1, Gg2, Gg4, Gg5, Gg6, Gg7, Gg8, Gg9, Gg10 As Integer
        Dim Bb1, Bb2, Bb4, Bb5, Bb6, Bb7, Bb8, Bb9, Bb10 As Integer
        Dim MyColor As Color

        ' Starting at 1 and stopping at size minus 3 keeps every neighbour read inside the bitmap.
        For I = 1 To MyBitMap.Height - 3
            For J = 1 To MyBitMap.Width - 3
                MyColor = MyBitMap.GetPixel(J - 1, I - 1)
                Rr1 = Int(MyColor.R)
                Rr2 = Rr2 + Rr1
                MyColor = MyBitMap.GetPixel(J - 1, I - 1)
                Gg1 = Int(MyColor.G)
                Gg2 = Gg2 + Gg1
                MyColor = MyBitMap.GetPixel(J - 1, I - 1)
                Bb1 = Int(MyColor.B)
                Bb2 = Bb2 + Bb1
                '--------------------------
                MyColor = MyBitMap.GetPixel(J - 1, I)
                Rr4 = Int(MyColor.R)
                Rr2 = Rr2 + Rr4
                MyColor = MyBitMap.GetPixel(J - 1, I)
                Gg4 = Int(MyColor.G)
                Gg2 = Gg2 + Gg4
                MyColor = MyBitMap.GetPixel(J - 1, I)
                Bb4 = Int(MyColor.B)
                Bb2 = Bb2 + Bb4
                '---------------------------
                MyColor = MyBitMap.GetPixel(J - 1, I + 1)
                Rr5 = Int(MyColor.R)
                Rr2 = Rr2 + Rr5
                MyColor = MyBitMap.GetPixel(J - 1, I + 1)
                Gg5 = Int(MyColor.G)
                Gg2 = Gg2 + Gg5
                MyColor = MyBitMap.GetPixel(J - 1, I + 1)
                Bb5 = Int(MyColor.B)
                Bb2 = Bb2 + Bb5
                '----------------------------
                MyColor = MyBitMap.GetPixel(J, I - 1)
                Rr6 = Int(MyColor.R)
                Rr2 = Rr2 + Rr6
                MyColor = MyBitMap.GetPixel(J, I - 1)
                Gg6 = Int(MyColor.G)
                Gg2 = Gg2 + Gg6
                MyColor = MyBitMap.GetPixel(J, I - 1)
                Bb6 = Int(MyColor.B)
                Bb2 = Bb2 + Bb6
                '-----------------------------

                MyColor = MyBitMap.GetPixel(J, I)
                Rr7 = Int(MyColor.R)
                Rr2 = Rr2 + Rr7
                MyColor = MyBitMap.GetPixel(J, I)
                Gg7 = Int(MyColor.G)
                Gg2 = Gg2 + Gg7
                MyColor = MyBitMap.GetPixel(J, I)
                Bb7 = Int(MyColor.B)
                Bb2 = Bb2 + Bb7
                '------------------------
                MyColor = MyBitMap.GetPixel(J, I + 1)
                Rr8 = Int(MyColor.R)
                Rr2 = Rr2 + Rr8
                MyColor = MyBitMap.GetPixel(J, I + 1)
                Gg8 = Int(MyColor.G)
                Gg2 = Gg2 + Gg8
                MyColor = MyBitMap.GetPixel(J, I + 1)
                Bb8 = Int(MyColor.B)
                Bb2 = Bb2 + Bb8
                '------------------------
                MyColor = MyBitMap.GetPixel(J + 1, I - 1)
                Rr9 = Int(MyColor.R)
                Rr2 = Rr2 + Rr9
                MyColor = MyBitMap.GetPixel(J + 1, I - 1)
                Gg9 = Int(MyColor.G)
                Gg2 = Gg2 + Gg9
                MyColor = MyBitMap.GetPixel(J + 1, I - 1)
                Bb9 = Int(MyColor.B)
                Bb2 = Bb2 + Bb9
                '-------------------------
                MyColor = MyBitMap.GetPixel(J + 1, I)
                Rr10 = Int(MyColor.R)
                Rr2 = Rr2 + Rr10
                MyColor = MyBitMap.GetPixel(J + 1, I)
                Gg10 = Int(MyColor.G)
                Gg2 = Gg2 + Gg10
                MyColor = MyBitMap.GetPixel(J + 1, I)
                Bb10 = Int(MyColor.B)
                Bb2 = Bb2 + Bb10

                MyColor = MyBitMap.GetPixel(J + 1, I + 1)
                Rr3 = Int(MyColor.R)
                Rr2 = Rr2 + Rr3
                MyColor = MyBitMap.GetPixel(J + 1, I + 1)
                Gg3 = Int(MyColor.G)
                Gg2 = Gg2 + Gg3
                MyColor = MyBitMap.GetPixel(J + 1, I + 1)
                Bb3 = Int(MyColor.B)
                Bb2 = Bb2 + Bb3

                ' The nine sums are divided by 9 and then reset for the next pixel; for example
                ' nine reds totalling 900 give 100.
                Dim Rr3Blend As Integer = Rr2 / 9
                Rr2 = 0
                rr = Rr3Blend

                Dim Gg3Blend As Integer = Gg2 / 9
                Gg2 = 0
                gg = Gg3Blend

                Dim Bb3Blend As Integer = Bb2 / 9
                Bb2 = 0
                bb = Bb3Blend

                MyCopyHoldBitMap.SetPixel(J, I, Color.FromArgb(rr, gg, bb))

            Next J

            If I Mod 5 = 0 Then

            End If

        Next I

        Cursor.Current = System.Windows.Forms.Cursors.Default

        Blend.Text = "Blend Screen Image"
        Blend.BackColor = Color.Beige
        Blend.Refresh()
        Form1.picDrawOn2.Image = MyCopyHoldBitMap
        Form1.picDrawOn2.Refresh()
        FromForm28 = True
        FromForm29 = True
        MyBitMap.Dispose()

    End Sub

    Private Sub Blend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Blend.Click

        On Error Resume Next
        Blend.Text = "PLEASE WAIT"
        Blend.BackColor = Color.SeaGreen
        Blend.Refresh()

        Call NewCalcImage()

        Call BlendImage()

    End Sub

    ''' <summary>
    ''' Draws img at gamma 0.1 as the first frame, then hands the sweep to Timer1.
    ''' </summary>
    Private Sub BrightenImage()
        On Error Resume Next

        If img Is Nothing Then
            Exit Sub
        End If

        Dim B As New System.Drawing.Bitmap(Form1.picDrawOn2.Width, Form1.picDrawOn2.Height)

        Dim G As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(B)

        Dim IA As System.Drawing.Imaging.ImageAttributes

        Dim G1 As Single

        'attach gamma adjustment to image attributes
        IA = New System.Drawing.Imaging.ImageAttributes()

        ' 0.1 matches the gamma Timer1_Tick uses on its first tick, when InputGamma is 1.
        G1 = 0.1!

        IA.SetGamma(G1)

        G.DrawImage(img, _
        New Rectangle(0, 0, B.Width, B.Height), _
        0, 0, img.Width, img.Height, _
        GraphicsUnit.Pixel, IA)

        Form1.picDrawOn2.Image = B

        G.Dispose()

        newheight2 = img.Height

        Button3.Visible = True
        Button3.Refresh()

        ' Ticks every 125 ms, so the 99 steps take about 12.4 seconds unless paused or stopped.
        Timer1.Enabled = True

        Timer1.Interval = 125
        Timer1.Start()

    End Sub

    ''' <summary>
    ''' Resets the sweep: it reloads img, redraws saturation, starts the timer, then sets the
    ''' counter to 1.
    ''' </summary>
    Private Sub Brighten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Brighten.Click

        On Error Resume Next

        BrightenON = True

        img = Form1.picDrawOn2.Image

        Button3.Visible = True
        Button3.Refresh()


        Brighten.Text = "PLEASE WAIT"
        Brighten.BackColor = Color.SeaGreen
        Brighten.Refresh()

        Call NewCalcImage()

        Call BrightenImage()

        ' This runs after the timer is started, but ticks cannot run until this handler returns on
        ' the UI thread, so the first tick still sees 1.
        InputGamma = 1

    End Sub
    ''' <summary>
    ''' Gamma step counter from 1 to 99; gamma is this value divided by 10.
    ''' </summary>
    Private InputGamma As Integer

    ''' <summary>
    ''' Draws one frame per tick at gamma InputGamma/10 (0.1, 0.2 … 9.9) from the unchanged img, and
    ''' shows the step number on Button3.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        On Error Resume Next

        Dim B As New System.Drawing.Bitmap(Form1.picDrawOn2.Width, Form1.picDrawOn2.Height)

        Dim G As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(B)

        Dim IA As System.Drawing.Imaging.ImageAttributes

        Dim G1 As Single

        'attach gamma adjustment to image attributes
        IA = New System.Drawing.Imaging.ImageAttributes()

        ' Integer divided by 10 with / gives a Double, so 7 gives gamma 0.7.
        G1 = (InputGamma / 10)

        IA.SetGamma(G1)

        G.DrawImage(img, _
        New Rectangle(0, 0, B.Width, B.Height), _
        0, 0, img.Width, img.Height, _
        GraphicsUnit.Pixel, IA)

        Form1.picDrawOn2.Image = B

        G.Dispose()

        newheight2 = img.Height

        Button3.Visible = True
        Button3.Refresh()

        Button3.Text = InputGamma
        Button3.Refresh()

        InputGamma += 1

        ' After the frame for 99 (gamma 9.9), the timer stops, the counter resets and the Brighten
        ' button caption comes back; the last frame stays shown.
        If InputGamma > 99 Then

            Timer1.Stop()
            InputGamma = 1

            IA.SetGamma(G1)

            Button3.Visible = False
            Brighten.Text = "Brighten Screen Image"
            Brighten.BackColor = Color.Beige
            Brighten.Refresh()
            Form1.picDrawOn2.Refresh()
            G.Dispose()
            FromForm28 = True
            FromForm29 = True

        End If

        IA.Dispose()

    End Sub

    ''' <summary>
    ''' Stops the sweep, keeping the current gamma frame in picDrawOn2, and clears BrightenON so
    ''' that MouseLeave will not restart it.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        BrightenON = False
        Timer1.Stop()
        Button3.Visible = False
        Brighten.Text = "Brighten Screen Image"
        Brighten.BackColor = Color.Beige
        Brighten.Refresh()
        Form1.picDrawOn2.Refresh()
        G.Dispose()

        FromForm28 = True
        FromForm29 = True

    End Sub

    ''' <summary>
    ''' Hover and enter both pause the sweep, matching the tooltip text; the counter keeps its
    ''' place.
    ''' </summary>
    Private Sub Button3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.MouseHover
        Timer1.Stop()
    End Sub

    Private Sub Button3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.MouseEnter

        Timer1.Stop()

    End Sub

    ''' <summary>
    ''' Resumes from the paused step only while BrightenON is still True.
    ''' </summary>
    Private Sub Button3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.MouseLeave

        If BrightenON = True Then

            Timer1.Start()

        End If

    End Sub

End Class
