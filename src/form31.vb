' Lets the user pick a pen colour and a second, previous colour from a colour-wheel image, refine
' the pick on a 256-pixel shade bar, set its alpha and pen width, and keep up to eight quick
' colours. The wheel mouse handlers sample the pixel under the cursor into pixelColor. DoBar then
' paints a dark-to-light bar from that colour into the bitmap behind picColorBar, and the bar
' handlers sample that bitmap in turn. The MyGetColorCurrent25 and MyGetColorPrev25 pair decides
' whether a pick goes to PenColor or PrevColor, and the two select buttons keep the pair mutually
' exclusive. Colour, alpha and width live in shared variables outside the class, so Load,
' Activated and VisibleChanged copy them back into the controls, and changes made here raise
' ColorValChange, WidthValChange or TransValChange. form31_Load must create G25G before DoBar or
' DoBar2 can draw.
Option Strict Off
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices.Marshal
Imports System.Math
Public Class form31
    Inherits System.Windows.Forms.Form
    Dim First As Object
    ''' <summary>
    ''' Colours shown at several points in the showCurrentwTrans and showPreviouswTrans swatches.
    ''' They take PenColor and PrevColor on a pick, when a Hard*ValChange flag is set, inside
    ''' DoBar2, and in form31_Activated when LastMenu or LastFunction has moved on.
    ''' </summary>
    Dim HoldHardColorCur As Color
    Dim HoldHardColorPrev As Color
    ''' <summary>
    ''' Built from the shared PenColor and PenWidth when the form is constructed; DoBar and DoBar2
    ''' set its colour and a width of 2 before every bar line.
    ''' </summary>
    Dim P As Pen = New Pen(PenColor, PenWidth)
    ''' <summary>
    ''' Graphics over the bitmap that GetGRaphicsObject installs as picColorBar.Image, so drawing
    ''' through it changes the very pixels the bar handlers later read back with GetPixel.
    ''' </summary>
    Dim G25G As Graphics
    ''' <summary>
    ''' True between a press and its release on the wheel or the bar; both MouseMove handlers sample
    ''' only while it is set, which turns a drag into a live preview.
    ''' </summary>
    Dim MMdown As Boolean
    Dim pixelColor As Color
    ''' <summary>
    ''' Where the last press landed; PictureBox1_Click tests it against the small wheel, and
    ''' picColorBar_Click places BarTracker from it.
    ''' </summary>
    Dim Xdown, Ydown As Integer
    ''' <summary>
    ''' Last cursor position seen by a MouseMove or bar MouseDown handler; every pixel pick in this
    ''' class samples here rather than at the event's own coordinates.
    ''' </summary>
    Dim xpos, ypos As Integer
    ''' <summary>
    ''' Mode pair: after either select button runs, exactly one of this and MyGetColorPrev25 is
    ''' True; starting True means picks go to PenColor until butSelectPrevious is pressed.
    ''' </summary>
    Dim MyGetColorCurrent25 As Boolean = True
    Dim MyGetColorPrev25 As Boolean
    ''' <summary>
    ''' Set only around the DoBar call in picColorBar_MouseMove, so dragging along the bar updates
    ''' the preview and RGB labels without repainting the bar being sampled.
    ''' </summary>
    Dim FromColorBar As Boolean
    ''' <summary>
    ''' X of the last release on the bar; lblSmall_Click and lblLarge_Click put BarTracker back at
    ''' this X after the layout changes.
    ''' </summary>
    Dim LastXcolor As Integer
    ''' <summary>
    ''' Together with GetMyColor, decides whether a quick-colour label stores the active colour or
    ''' hands its own colour back; with the starting values, SaveMyColor False and GetMyColor True,
    ''' a click takes the label's colour.
    ''' </summary>
    Dim SaveMyColor As Boolean
    Dim GetMyColor As Boolean = True
    Dim ItemNumber As Integer
    ''' <summary>
    ''' Guards the one-time snapshot in form31_Load of the colours and of LastMenu and LastFunction,
    ''' which form31_Activated later compares against.
    ''' </summary>
    Dim FirstLoad As Boolean = True
    ''' <summary>
    ''' Lets form31_Load move the form to (530, 105) only on the first load of this instance.
    ''' </summary>
    Dim FirstLoadPosition As Boolean = True
    ''' <summary>
    ''' 0 while picks target the current colour and 1 while they target the previous one, matching
    ''' the mode pair.
    ''' </summary>
    Dim b1 As Integer = 0
    Dim selectedIndex As Integer = 0
    ''' <summary>
    ''' True after lblSmall_Click; it selects the hit-test rectangles for the wheel and the
    ''' BarTracker placement rules.
    ''' </summary>
    Dim WheelSizeSmall As Boolean
    Dim ObarDimState As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    '***********  LABEL SELECT QUICK COLOR *************
    Private Sub lblSave1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Xdown = e.X
        Ydown = e.Y
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub
    ''' <summary>
    ''' Switches to the compact 200×130 layout: loads the small wheel image, moves the bar to (0,
    ''' 94) and puts BarTracker at LastXcolor on the bar's new row.
    ''' </summary>
    Private Sub lblSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSmall.Click
        Me.SetBounds(135, 155, 200, 130)
        WheelSizeSmall = True
        lblSmall.BackColor = Color.LightGreen
        lblLarge.BackColor = Color.MistyRose
        Dim iMap As Image = PictureBox1.Image
        '''''' Change the JPEG the wheel is loading.  Load the Small version (6) 
        iMap = Image.FromFile(WheelPath & "/NetDrawWorkFiles/colorwheel6.jpg")
        PictureBox1.Image = iMap
        PictureBox1.Refresh()
        picColorBar.Location = New Point(0, 94)
        BarTracker.Location = New Point(LastXcolor, 94)
        ' Each handler here ends by handing focus back to ColorSoft, which keeps mouse-wheel turns
        ' going to ColorSoft_MouseWheel.
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Restores the full 560×288 layout with the large wheel, the bar at (8, 224) and BarTracker on
    ''' row 230 at LastXcolor.
    ''' </summary>
    Private Sub lblLarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLarge.Click
        Me.SetBounds(135, 155, 560, 288)
        WheelSizeSmall = False
        lblSmall.BackColor = Color.MistyRose
        lblLarge.BackColor = Color.LightGreen

        Dim iMap As Image = PictureBox1.Image
        '''' Change the JPEG the wheel is loading.  Load the large version (1)
        iMap = Image.FromFile(WheelPath & "/NetDrawWorkFiles/colorwheel1.jpg")
        PictureBox1.Image = iMap
        PictureBox1.Refresh()
        picColorBar.Location = New Point(8, 224)
        BarTracker.Location = New Point(LastXcolor, 230)
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub
    Private Sub form31_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SeeForm10 = False
        SeeForm5 = False
        SeeForm7 = False
        SeeForm11 = False

        ' When CallSix is set, the cursor is placed 100 px right of and 225 px below the form's
        ' top-left corner, and the flag is consumed so the jump happens once per request.
        If CallSix Then
            Cursor.Position = New Point((Me.Location.X + 100), (Me.Location.Y + 225))
            CallSix = False
        End If
        If FirstLoadPosition Then
            FirstLoadPosition = False
            Me.Location = New Point(530, 105)
        End If
        ' Width slot 43 holds whatever PenWidth is in use. When that slot is selected, its entry
        ' is replaced by the live PenWidth and then selected again, because removing the item
        ' drops the selection. The list must have at least 44 items for the index assignment to
        ' succeed.
        lboxWidth.SelectedIndex = CurrentWidthIndex
        If CurrentWidthIndex = 43 Then
            lboxWidth.Items.RemoveAt(43)
            lboxWidth.Items.Insert(43, PenWidth)
            lboxWidth.SelectedIndex = 43
        End If


        ' Reads back what the list actually selected, so CurrentWidthIndex stays in step with the
        ' control after the slot-43 swap.
        selectedItem = lboxWidth.SelectedItem
        selectedIndex = lboxWidth.SelectedIndex
        CurrentWidthIndex = selectedIndex

        ' The first load snapshots the shared colours into the swatch holders and records LastMenu
        ' and LastFunction as the baseline form31_Activated uses to decide whether the swatches
        ' need resetting.
        If FirstLoad Then
            HoldHardColorCur = PenColor
            HoldHardColorPrev = PrevColor
            LastMenuHold = LastMenu
            LastFunctionHold = LastFunction

        End If
        ' Each Hard*ValChange flag is consumed here and makes the matching holder take the shared
        ' colour again; form31_Activated and form31_VisibleChanged do the same.
        If HardCurColorValChange Then
            HardCurColorValChange = False
            HoldHardColorCur = PenColor
        End If
        If HardPrevColorValChange Then
            HardPrevColorValChange = False
            HoldHardColorPrev = PrevColor
        End If

        showCurrent.BackColor = PenColor
        showCurrent.Refresh()
        showPrevious.BackColor = PrevColor
        showPrevious.Refresh()
        labSoftValue.Text = ColorSoftValue
        labSoftValue.Refresh()
        ' Replaces picColorBar's image with a blank bitmap and keeps its Graphics in G25G; DoBar
        ' and DoBar2 draw only through it, so this must run before either, and each load starts
        ' from a blank bar.
        G25G = GetGRaphicsObject(picColorBar)

        ' Re-applies the saved mode so the select buttons' colours match it.
        If MyGetColorCurrent25 = True Then butSelectCurrent_Click(sender, e)
        If MyGetColorPrev25 = True Then butSelectPrevious_Click(sender, e)

        ' Tooltips appear after 1 s, stay for 5 s, and reappear after 0.5 s when moving between
        ' controls; ShowAlways keeps them working while the form is inactive.
        toolTip25.AutoPopDelay = 5000
        toolTip25.InitialDelay = 1000
        toolTip25.ReshowDelay = 500
        toolTip25.ShowAlways = True
        '' Set up the ToolTip text for the Objects

        toolTip25.SetToolTip(PictureBox1, "Click or Drag Mouse to Select Color and Build Color Bar Below !!!")
        toolTip25.SetToolTip(picColorBar, "Click on Color Bar to Select Color !!!")
        toolTip25.SetToolTip(lblColorPreview, "Shows The Color That Will Be Selected !!!")
        If FirstLoad Then
            FirstLoad = False
            b1 = 0
        End If

        ' Load always ends on the large wheel image and the large bar position, whatever
        ' WheelSizeSmall holds.
        Dim iMap As Image = PictureBox1.Image
        iMap = Image.FromFile(WheelPath & "/NetDrawWorkFiles/colorwheel1.jpg")
        PictureBox1.Image = iMap
        PictureBox1.Refresh()
        picColorBar.Location = New Point(8, 224)
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Creates a bitmap the size of the box, makes it the box's Image and returns a Graphics over
    ''' it; the bitmap stays as the box's image, and later GetPixel calls copy it.
    ''' </summary>
    Public Function GetGRaphicsObject(ByVal PBox As PictureBox) As Graphics
        Dim bmp As New Bitmap(PBox.Width, PBox.Height)
        PBox.Image = bmp
        Return Graphics.FromImage(bmp)
    End Function
    ''' <summary>
    ''' Records the press for PictureBox1_Click's small-wheel test and arms MMdown for drag
    ''' sampling.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        Xdown = e.X
        Ydown = e.Y
        MMdown = True
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub
    ''' <summary>
    ''' On release, samples the wheel at the last moved-to point if the release is inside the wheel
    ''' rectangle, previews that colour and rebuilds the bar. The rectangle is 6–252 by 6–221 for
    ''' the large image and 6–104 by 6–94 for the small one. This handler only previews; the pick is
    ''' committed to PenColor or PrevColor in PictureBox1_Click, which follows the release.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        MMdown = False
        Dim onWheel As Boolean = False
        If WheelSizeSmall = False And (e.X > 5 And e.X < 253) And (e.Y > 5 And e.Y < 222) Then onWheel = True
        If WheelSizeSmall = True And (e.X > 5 And e.X < 105) And (e.Y > 5 And e.Y < 95) Then onWheel = True
        If onWheel = True Then
            ' Copies the displayed image so GetPixel works on a Bitmap of its own; sampling takes
            ' image pixels and box coordinates as matching one to one.
            Dim newBitmap As New Bitmap(PictureBox1.Image)
            pixelColor = newBitmap.GetPixel(xpos, ypos)
            newBitmap.Dispose()
            lblColorPreview.Text = ""
            lblColorPreview.BackColor = pixelColor
            DoBar()
            picColorBar.Refresh()
            ColorSoft.Focus()
            ColorSoft.Select()
        End If
    End Sub
    ''' <summary>
    ''' Tracks the cursor on every move but samples only while a button is held; under On Error
    ''' Resume Next a failed sample leaves the previous pixelColor in place for DoBar.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        xpos = e.X
        ypos = e.Y
        If MMdown = True Then
            On Error Resume Next

            Dim onWheel As Boolean = False

            ' For example, on the large wheel (100, 50) is inside, while (5, 50) and (253, 50) are
            ' outside and show the prompt instead.
            If WheelSizeSmall = False And (e.X > 5 And e.X < 253) And (e.Y > 5 And e.Y < 222) Then onWheel = True

            If WheelSizeSmall = True And (e.X > 5 And e.X < 105) And (e.Y > 5 And e.Y < 95) Then onWheel = True
            If onWheel = True Then
                Dim newBitmap As New Bitmap(PictureBox1.Image)
                pixelColor = newBitmap.GetPixel(xpos, ypos)
                newBitmap.Dispose()
                DoBar()
            Else
                lblColorPreview.BackColor = Color.Beige
                lblColorPreview.Text = "   Drag Mouse On Color Wheel/Bars Or  Click To Select"
            End If
            onWheel = False
            ' After every drag step, both transparency swatches are reset to the plain swatches'
            ' colours.
            showCurrentwTrans.BackColor = showCurrent.BackColor
            showCurrentwTrans.Refresh()

            showPreviouswTrans.BackColor = showPrevious.BackColor
            showPreviouswTrans.Refresh()


        End If
    End Sub
    ''' <summary>
    ''' Leaving the wheel restores the instruction text, even in the middle of a drag.
    ''' </summary>
    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        lblColorPreview.BackColor = Color.Beige
        lblColorPreview.Text = "   Drag Mouse On Color Wheel/Bars Or  Click To Select"
    End Sub
    ''' <summary>
    ''' Closing hides and disposes the form held in frmWheel.
    ''' </summary>
    Private Sub form31_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        frmWheel.Hide()
        frmWheel.Dispose()
    End Sub
    ''' <summary>
    ''' Commits the pixel at the last moved-to point to PrevColor or PenColor, depending on the mode
    ''' pair, with alpha taken from ColorSoftValue.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        On Error Resume Next
        ' On the small wheel, a press outside 6–104 by 6–94 ends the click here, and the empty
        ' first branch lets presses inside fall through; the large wheel is not tested at this
        ' point.
        If WheelSizeSmall = True And (Xdown > 5 And Xdown < 105) And (Ydown > 5 And Ydown < 95) Then
        ElseIf WheelSizeSmall Then

            Exit Sub
        End If
        ' Previous-colour pick: only PrevColor and its swatches change, and both holders are
        ' re-synced so the transparency swatches match.
        If MyGetColorPrev25 Then
            Dim newBitmap As New Bitmap(PictureBox1.Image)
            PrevColor = newBitmap.GetPixel(xpos, ypos)
            PrevColor = Color.FromArgb(ColorSoftValue, PrevColor)
            showPrevious.BackColor = PrevColor
            showPreviouswTrans.BackColor = PrevColor
            HoldColor = PenColor
            HoldPrevious = PrevColor
            HoldHardColorCur = PenColor
            HoldHardColorPrev = PrevColor
            newBitmap.Dispose()
            ColorValChange = True
        Else
            Dim newBitmap As New Bitmap(PictureBox1.Image)
            PenColor = newBitmap.GetPixel(xpos, ypos)
            rr = PenColor.R
            gg = PenColor.G
            bb = PenColor.B
            ' At full opacity, a near-white pick with every channel above 250, such as (252, 251,
            ' 253), is snapped to pure white.
            If ColorSoftValue = 255 And rr > 250 And gg > 250 And bb > 250 Then
                PenColor = Color.FromArgb(ColorSoftValue, 255, 255, 255)
                ColorValChange = True
            End If
            ' Puts in the alpha from ColorSoftValue, replacing the alpha the sampled pixel
            ' carried.
            PenColor = Color.FromArgb(ColorSoftValue, PenColor)
            showCurrent.BackColor = PenColor
            showCurrentwTrans.BackColor = PenColor
            ToneHoldColor = PenColor
            HoldColor = PenColor
            HoldPrevious = PrevColor
            HoldHardColorCur = PenColor
            HoldHardColorPrev = PrevColor

            showCurrentwTrans.BackColor = HoldHardColorCur

            showCurrentwTrans.Refresh()
            ColorValChange = True
            newBitmap.Dispose()
            '' ON PictureClick  DoBar Proc
            Dim newBitmap2 As New Bitmap(PictureBox1.Image)
            pixelColor = newBitmap.GetPixel(xpos, ypos)
            newBitmap2.Dispose()
            ' Rebuilds the bar around pixelColor, so it matches the colour just committed.
            DoBar()
            picColorBar.Refresh()
            showCurrentwTrans.BackColor = showCurrent.BackColor
            showCurrentwTrans.Refresh()
            showPreviouswTrans.BackColor = showPrevious.BackColor
            showPreviouswTrans.Refresh()
            ColorSoft.Focus()
            ColorSoft.Select()
        End If

    End Sub
    ''' <summary>
    ''' Hides frmWheelVertical, clears SeeForm31 and resets the mode pair to the current colour, so
    ''' the next showing starts on it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmWheelVertical.Hide()
        SeeForm31 = False  ' Indicates Form31 is not visible
        MyGetColorCurrent25 = True
        MyGetColorPrev25 = False
    End Sub
    ''' <summary>
    ''' Each select button flips the mode pair, sets b1, and shows the active choice in LightGreen
    ''' and the other in MistyRose.
    ''' </summary>
    Private Sub butSelectCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectCurrent.Click
        MyGetColorCurrent25 = True
        MyGetColorPrev25 = False
        b1 = 0
        butSelectCurrent.BackColor = Color.LightGreen
        butSelectPrevious.BackColor = Color.MistyRose
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub
    Private Sub butSelectPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectPrevious.Click
        MyGetColorCurrent25 = False
        MyGetColorPrev25 = True
        b1 = 1

        butSelectPrevious.BackColor = Color.LightGreen
        butSelectCurrent.BackColor = Color.MistyRose
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Takes the clicked width as PenWidth and raises WidthValChange. With nothing selected (index
    ''' -1), PenWidth is kept, but WidthMsg and TPW2 are still rebuilt from it.
    ''' </summary>
    Private Sub lboxWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxWidth.Click
        selectedIndex = lboxWidth.SelectedIndex
        selectedItem = lboxWidth.SelectedItem
        If lboxWidth.SelectedIndex > -1 Then
            PenWidth = selectedItem
            CurrentWidthIndex = selectedIndex
            WidthValChange = True
        End If
        WidthMsg = "  Width = " & CStr(PenWidth)
        TPW2 = PenWidth
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Applies the new alpha to both PenColor and PrevColor, keeping their RGB, and publishes it
    ''' through ColorSoftValue, Trans, BlendSoftStartValue and TransparencyMsg. For example, value
    ''' 128 turns opaque red into ARGB (128, 255, 0, 0).
    ''' </summary>
    Private Sub ColorSoft_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorSoft.ValueChanged
        labSoftValue.Text = ColorSoft.Value
        PenColor = Color.FromArgb(ColorSoft.Value, PenColor)
        showCurrent.BackColor = PenColor
        PrevColor = Color.FromArgb(ColorSoft.Value, PrevColor)
        showPrevious.BackColor = PrevColor

        HoldColor = PenColor
        HoldPrevious = PrevColor

        ColorSoftValue = ColorSoft.Value

        rr = PenColor.R
        gg = PenColor.G
        bb = PenColor.B

        TransparencyMsg = "  Transparency = " & CStr(ColorSoftValue)
        Trans = ColorSoftValue
        BlendSoftStartValue = ColorSoftValue
        TransValChange = True
    End Sub

    ''' <summary>
    ''' Runs on every activation. It pulls the shared width, alpha and colours back into the
    ''' controls and redraws the bar from PenColor. The second half runs only when LastMenu or
    ''' LastFunction differs from the snapshot; it then resets both transparency swatches and
    ''' holders to the present colours and takes a new snapshot.
    ''' </summary>
    Private Sub form31_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' Setting ColorSoft.Value can raise ColorSoft_ValueChanged, which re-applies
        ' ColorSoftValue as the alpha of both colours.
        ColorSoft.Value = ColorSoftValue
        If MyGetColorCurrent25 = True Then butSelectCurrent_Click(sender, e)
        If MyGetColorPrev25 = True Then butSelectPrevious_Click(sender, e)
        lboxWidth.SelectedIndex = CurrentWidthIndex
        If CurrentWidthIndex = 43 Then
            lboxWidth.Items.RemoveAt(43)
            lboxWidth.Items.Insert(43, PenWidth)
            lboxWidth.SelectedIndex = 43
        End If

        If HardCurColorValChange Then
            HardCurColorValChange = False
            HoldHardColorCur = PenColor
        End If
        If HardPrevColorValChange Then
            HardPrevColorValChange = False
            HoldHardColorPrev = PrevColor
        End If

        showPrevious.BackColor = PrevColor
        showPrevious.Refresh()
        showCurrent.BackColor = PenColor
        showCurrent.Refresh()
        showPreviouswTrans.BackColor = HoldHardColorPrev
        showPreviouswTrans.Refresh()
        showCurrentwTrans.BackColor = HoldHardColorCur
        showCurrentwTrans.Refresh()
        labSoftValue.Text = ColorSoftValue
        labSoftValue.Refresh()
        ' The bar is rebuilt from PenColor whichever mode is active.
        pixelColor = PenColor
        DoBar()
        picColorBar.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()
        If LastMenu = LastMenuHold And LastFunction = LastFunctionHold Then Exit Sub
        LastMenuHold = LastMenu
        LastFunctionHold = LastFunction
        showPreviouswTrans.BackColor = PrevColor
        showPreviouswTrans.Refresh()
        showCurrentwTrans.BackColor = PenColor
        showCurrentwTrans.Refresh()
        showPrevious.BackColor = PrevColor
        showPrevious.Refresh()
        showCurrent.BackColor = PenColor
        showCurrent.Refresh()
        HoldHardColorPrev = PrevColor
        showPreviouswTrans.Refresh()
        HoldHardColorCur = PenColor
        showCurrentwTrans.Refresh()

    End Sub
    ''' <summary>
    ''' Whenever visibility flips, the width list, the swatch holders and ColorSoft are brought back
    ''' in line with the shared values.
    ''' </summary>
    Private Sub form31_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        lboxWidth.SelectedIndex = CurrentWidthIndex
        If HardCurColorValChange Then
            HardCurColorValChange = False
            HoldHardColorCur = PenColor
        End If
        If HardPrevColorValChange Then
            HardPrevColorValChange = False
            HoldHardColorPrev = PrevColor
        End If
        ColorSoft.Value = ColorSoftValue
    End Sub

    Private Sub ColorSoft_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorSoft.Scroll
    End Sub
    ''' <summary>
    ''' Shows pixelColor in the preview, snaps it, writes its channels to lblR, lblG and lblB, then
    ''' draws 64 lighter and 64 darker 2-px columns outward from x 128. Drawing is skipped while
    ''' FromColorBar is set. rr, gg and bb are shared variables, so after the call they hold the
    ''' darkest column's values, not the picked colour.
    ''' </summary>
    Private Sub DoBar()
        On Error Resume Next

        lblColorPreview.BackColor = pixelColor
        lblColorPreview.Text = ""

        rr = pixelColor.R
        gg = pixelColor.G
        bb = pixelColor.B

        ' Snapping works in three steps: all three channels above 250 become white, then any
        ' single channel above 244 becomes 255, then all three below 8 become black. For example,
        ' (246, 120, 30) becomes (255, 120, 30), and (3, 7, 5) becomes (0, 0, 0).
        If rr > 250 And gg > 250 And bb > 250 Then
            rr = 255
            gg = 255
            bb = 255
        End If
        If rr > 244 Then rr = 255
        If gg > 244 Then gg = 255
        If bb > 244 Then bb = 255

        If rr < 8 And gg < 8 And bb < 8 Then
            rr = 0
            gg = 0
            bb = 0
        End If

        lblR.Text = rr
        lblG.Text = gg
        lblB.Text = bb

        Dim xrcolor As Integer
        Dim gcolor As Integer
        Dim bcolor As Integer

        ' The snapped colour is saved so the darker half starts from it again after the lighter
        ' loop has moved rr, gg and bb.
        xrcolor = rr
        gcolor = gg
        bcolor = bb

        Dim X As Single = 0
        Dim x2 As Single
        Dim y1 As Single = 0
        x2 = 0
        Dim y2 As Single = 25


        ' The lighter half is 64 lines at x 128, 130 … 254, each 2 px wide. Each line adds 4 to
        ' every channel still below 255, stopping at 255. Starting from (100,100,100), the line at x
        ' 128 is (104,104,104) and the line at x 140 is (128,128,128).
        For X = 128 To 255 Step 2

            ' Each column is a vertical line from y 0 to y 24, so its two x values are equal.
            y1 = 0
            y2 = 24.0

            x2 = X
            If rr < 255 Then
                rr = Math.Min(rr + 4, 255)
            End If
            If gg < 255 Then
                gg = Math.Min(gg + 4, 255)
            End If
            If bb < 255 Then
                bb = Math.Min(bb + 4, 255)
            End If

            HoldColor = Color.FromArgb(255, rr, gg, bb)

            P.Color = HoldColor
            P.Width = 2.0
            If FromColorBar = False Then
                G25G.DrawLine(P, X, y1, x2, y2)
            End If

        Next

        rr = xrcolor
        gg = gcolor
        bb = bcolor

        ' The darker half is built the same way, working outward from the centre. Lines at x 127,
        ' 125 … 1 each take 4 off every channel above 0, stopping at 0, so the picked colour itself
        ' falls between x 127 and x 128.
        For X = 127 To 0 Step -2
            y1 = 0
            y2 = 24

            x2 = X

            If rr > 0 Then
                rr = Math.Max(rr - 4, 0)
            End If
            If gg > 0 Then
                gg = Math.Max(gg - 4, 0)
            End If
            If bb > 0 Then
                bb = Math.Max(bb - 4, 0)
            End If

            HoldColor = Color.FromArgb(255, rr, gg, bb)

            P.Color = HoldColor
            P.Width = 2.0
            If FromColorBar = False Then
                G25G.DrawLine(P, X, y1, x2, y2)
            End If
        Next

        picColorBar.Refresh()
    End Sub
    ''' <summary>
    ''' Commits the bar pixel under the last moved-to point, with the current alpha, either to
    ''' PrevColor (then returns) or to PenColor. Only the PenColor case also refreshes the RGB
    ''' labels and moves BarTracker.
    ''' </summary>
    Private Sub picColorBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picColorBar.Click
        On Error Resume Next
        If MyGetColorPrev25 Then
            Dim newBitmap As New Bitmap(picColorBar.Image)
            PrevColor = newBitmap.GetPixel(xpos, ypos)
            PrevColor = Color.FromArgb(ColorSoftValue, PrevColor)
            showPrevious.BackColor = PrevColor
            showPreviouswTrans.BackColor = PrevColor
            ColorValChange = True
            HoldColor = PenColor
            HoldPrevious = PrevColor
            HoldHardColorCur = PenColor
            HoldHardColorPrev = PrevColor
            newBitmap.Dispose()
            Exit Sub
        End If
        Dim newBitmap2 As New Bitmap(picColorBar.Image)
        PenColor = newBitmap2.GetPixel(xpos, ypos)
        PenColor = Color.FromArgb(ColorSoftValue, PenColor)
        showCurrent.BackColor = PenColor
        ToneHoldColor = PenColor
        HoldColor = PenColor
        HoldPrevious = PrevColor
        HoldHardColorCur = PenColor
        HoldHardColorPrev = PrevColor
        ColorValChange = True
        newBitmap2.Dispose()
        rr = PenColor.R
        gg = PenColor.G
        bb = PenColor.B
        lblR.Text = rr
        lblR.Refresh()
        lblG.Text = gg
        lblG.Refresh()
        lblB.Text = bb
        lblB.Refresh()
        picColorBar.Refresh()
        ' BarTracker sits 8 px right of the press on row 230 in the large layout, where the bar
        ' starts at x 8, and at the press itself on row 97 in the small one. It is black over the
        ' lighter half (x above 128) and white over the darker half.
        If WheelSizeSmall = False Then
            BarTracker.Location = New Point(Xdown + 8, 230)
            If xpos > 128 Then
                BarTracker.BackColor = Color.Black
            Else
                BarTracker.BackColor = Color.White
            End If
        Else
            BarTracker.Location = New Point(Xdown, 97)
            BarTracker.BackColor = Color.Red
            If xpos > 128 Then
                BarTracker.BackColor = Color.Black
            Else
                BarTracker.BackColor = Color.White
            End If
        End If
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub
    ''' <summary>
    ''' Pressing the bar records the point both as the press and as the sample point, so a click
    ''' without movement still samples where it landed.
    ''' </summary>
    Private Sub picColorBar_MouseDown(ByVal sender As System.Object, ByVal e As _
System.Windows.Forms.MouseEventArgs) Handles picColorBar.MouseDown
        Xdown = e.X
        Ydown = e.Y
        xpos = e.X
        ypos = e.Y
        MMdown = True
    End Sub
    ''' <summary>
    ''' While dragging inside 1–255 by 1–25, previews the bar pixel through DoBar with FromColorBar
    ''' set and recolours BarTracker without moving it; outside that area, the instruction text
    ''' returns.
    ''' </summary>
    Private Sub picColorBar_MouseMove(ByVal sender As System.Object, ByVal e As _
    System.Windows.Forms.MouseEventArgs) Handles picColorBar.MouseMove
        xpos = e.X
        ypos = e.Y
        If MMdown Then
            On Error Resume Next
            If (e.X > 0 And e.X < 256) And (e.Y > 0 And e.Y < 26) Then
                Dim newBitmap As New Bitmap(picColorBar.Image)
                pixelColor = newBitmap.GetPixel(xpos, ypos)
                newBitmap.Dispose()
                FromColorBar = True
                DoBar()
                FromColorBar = False
                If WheelSizeSmall = False Then
                    If xpos > 128 Then
                        BarTracker.BackColor = Color.Black
                    Else
                        BarTracker.BackColor = Color.White
                    End If
                Else
                    BarTracker.BackColor = Color.Red
                    If xpos > 128 Then
                        BarTracker.BackColor = Color.Black
                    Else
                        BarTracker.BackColor = Color.White
                    End If
                End If
            Else
                lblColorPreview.BackColor = Color.Beige
                lblColorPreview.Text = "   Drag Mouse On Color Wheel/Bars Or  Click To Select"
            End If
            showCurrentwTrans.BackColor = showCurrent.BackColor
            showCurrentwTrans.Refresh()
            showPreviouswTrans.BackColor = showPrevious.BackColor
            showPreviouswTrans.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Stores the release X in LastXcolor even when the release is off the bar. Inside the bar, it
    ''' previews the pixel and moves BarTracker as picColorBar_Click does, without changing PenColor
    ''' or PrevColor.
    ''' </summary>
    Private Sub picColorBar_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picColorBar.MouseUp
        MMdown = False
        LastXcolor = e.X
        If (e.X > 0 And e.X < 256) And (e.Y > 0 And e.Y < 26) Then
            Dim newBitmap As New Bitmap(picColorBar.Image)
            pixelColor = newBitmap.GetPixel(xpos, ypos)
            newBitmap.Dispose()
            lblColorPreview.Text = ""
            lblColorPreview.BackColor = pixelColor
            If WheelSizeSmall = False Then
                BarTracker.Location = New Point(xpos + 8, 230)
                If xpos > 128 Then
                    BarTracker.BackColor = Color.Black
                Else
                    BarTracker.BackColor = Color.White
                End If
            Else
                BarTracker.Location = New Point(xpos, 97)
                BarTracker.BackColor = Color.Red
                If xpos > 128 Then
                    BarTracker.BackColor = Color.Black
                Else
                    BarTracker.BackColor = Color.White
                End If

            End If
            ColorSoft.Focus()
            ColorSoft.Select()
            showCurrentwTrans.BackColor = showCurrent.BackColor
            showCurrentwTrans.Refresh()
            showPreviouswTrans.BackColor = showPrevious.BackColor
            showPreviouswTrans.Refresh()
        End If
    End Sub


    ''' <summary>
    ''' Draws the same bar as DoBar, but seeds it from the active colour (PenColor in current mode,
    ''' otherwise PrevColor) and always draws. The quick-colour labels call it after changing a
    ''' colour.
    ''' </summary>
    Private Sub DoBar2()
        On Error Resume Next
        lblColorPreview.Text = ""
        If MyGetColorCurrent25 Then
            lblColorPreview.BackColor = PenColor

            rr = PenColor.R
            gg = PenColor.G
            bb = PenColor.B
        Else
            lblColorPreview.BackColor = PrevColor

            rr = PrevColor.R
            gg = PrevColor.G
            bb = PrevColor.B
        End If

        If rr > 250 And gg > 250 And bb > 250 Then
            rr = 255
            gg = 255
            bb = 255
        End If
        If rr > 244 Then rr = 255
        If gg > 244 Then gg = 255
        If bb > 244 Then bb = 255

        If rr < 8 And gg < 8 And bb < 8 Then
            rr = 0
            gg = 0
            bb = 0
        End If

        lblR.Text = rr
        lblG.Text = gg
        lblB.Text = bb

        Dim xrcolor As Integer
        Dim gcolor As Integer
        Dim bcolor As Integer

        xrcolor = rr
        gcolor = gg
        bcolor = bb

        Dim X As Single = 0
        Dim x2 As Single
        Dim y1 As Single = 0
        x2 = 0
        Dim y2 As Single = 25


        ' The two loops match DoBar's column positions and 4-per-column steps.
        For X = 128 To 255 Step 2

            y1 = 0
            y2 = 24.0

            x2 = X
            If rr < 255 Then
                rr = Math.Min(rr + 4, 255)
            End If
            If gg < 255 Then
                gg = Math.Min(gg + 4, 255)
            End If
            If bb < 255 Then
                bb = Math.Min(bb + 4, 255)
            End If

            HoldColor = Color.FromArgb(255, rr, gg, bb)

            P.Color = HoldColor
            P.Width = 2.0

            ' Every column sets both holders to the same PenColor and PrevColor, so after DoBar2
            ' the transparency swatches' holders follow the present colours.
            HoldHardColorCur = PenColor
            HoldHardColorPrev = PrevColor

            G25G.DrawLine(P, X, y1, x2, y2)


        Next

        rr = xrcolor
        gg = gcolor
        bb = bcolor

        For X = 127 To 0 Step -2
            y1 = 0
            y2 = 24

            x2 = X

            If rr > 0 Then
                rr = Math.Max(rr - 4, 0)
            End If
            If gg > 0 Then
                gg = Math.Max(gg - 4, 0)
            End If
            If bb > 0 Then
                bb = Math.Max(bb - 4, 0)
            End If

            HoldColor = Color.FromArgb(255, rr, gg, bb)

            P.Color = HoldColor
            P.Width = 2.0
            HoldHardColorCur = PenColor
            HoldHardColorPrev = PrevColor

            G25G.DrawLine(P, X, y1, x2, y2)
        Next

        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()

        picColorBar.Refresh()

    End Sub

    ''' <summary>
    ''' Steps the alpha by 1 near either end (below 21 or above 234) and by 10 in between; a value
    ''' starting in 1–255 stays in that range. For example, 230 up gives 240, 240 up gives 241, 25
    ''' down gives 15, and 1 down stays 1.
    ''' </summary>
    Private Sub ColorSoft_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorSoft.MouseWheel
        If e.Delta < 0 Then
            If ColorSoftValue < 21 Or ColorSoftValue > 234 Then
                ColorSoftValue = ColorSoftValue - 1
                If ColorSoftValue <= 0 Then
                    ColorSoftValue = 1
                End If
            Else
                ColorSoftValue = ColorSoftValue - 10
            End If
        Else
            If ColorSoftValue > 234 Or ColorSoftValue < 21 Then
                ColorSoftValue = ColorSoftValue + 1
                If ColorSoftValue >= 255 Then ColorSoftValue = 255
            Else
                ColorSoftValue = ColorSoftValue + 10
            End If
        End If

        TransparencyMsg = "  Transparency = " & CStr(ColorSoftValue)
        Trans = ColorSoftValue
        BlendSoftStartValue = ColorSoftValue
        labSoftValue.Text = CStr(ColorSoftValue)
        ' Assigning ColorSoft.Value lets ColorSoft_ValueChanged re-apply the alpha to PenColor and
        ' PrevColor.
        ColorSoft.Value = ColorSoftValue
        ColorSoft.Refresh()
        labSoftValue.Refresh()

        showCurrentwTrans.BackColor = HoldHardColorCur
        showCurrentwTrans.Refresh()
        showPreviouswTrans.BackColor = HoldHardColorPrev
        showPreviouswTrans.Refresh()

        ' Repaints Form1.picDrawOn2 after each wheel step.
        Form1.picDrawOn2.Refresh()

    End Sub


    ''' <summary>
    ''' In save mode, a quick-colour slot stores the active colour in the label's BackColor. In get
    ''' mode, it gives that colour, with the current alpha, to PenColor or PrevColor per the mode
    ''' pair, then redraws the bar through DoBar2. lblSave2_Click to lblSave8_Click repeat this for
    ''' their own labels.
    ''' </summary>
    Private Sub lblSave1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSave1.Click
        If SaveMyColor And MyGetColorCurrent25 Then
            lblSave1.BackColor = PenColor
            DoBar2()
        End If

        If SaveMyColor And MyGetColorPrev25 Then
            lblSave1.BackColor = PrevColor
            DoBar2()
        End If

        If GetMyColor And MyGetColorCurrent25 Then
            ' FromArgb with ColorSoftValue keeps the label's RGB but swaps in the current alpha,
            ' so a stored colour comes back at the present transparency.
            PenColor = Color.FromArgb(ColorSoftValue, lblSave1.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            ColorValChange = True
        End If
        If GetMyColor And MyGetColorPrev25 Then
            PrevColor = Color.FromArgb(ColorSoftValue, lblSave1.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            ColorValChange = True
        End If
        ' Whichever path ran, both transparency swatches end up matching the plain swatches.
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub lblSave2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSave2.Click
        If SaveMyColor And MyGetColorCurrent25 Then
            lblSave2.BackColor = PenColor
            DoBar2()
        End If
        If SaveMyColor And MyGetColorPrev25 Then
            lblSave2.BackColor = PrevColor
            DoBar2()
        End If
        If GetMyColor And MyGetColorCurrent25 Then
            PenColor = Color.FromArgb(ColorSoftValue, lblSave2.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            ColorValChange = True
        End If
        If GetMyColor And MyGetColorPrev25 Then
            PrevColor = Color.FromArgb(ColorSoftValue, lblSave2.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            ColorValChange = True
        End If
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub lblSave3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSave3.Click
        If SaveMyColor And MyGetColorCurrent25 Then
            lblSave3.BackColor = PenColor
            DoBar2()
        End If
        If SaveMyColor And MyGetColorPrev25 Then
            lblSave3.BackColor = PrevColor
            DoBar2()
        End If
        If GetMyColor And MyGetColorCurrent25 Then
            PenColor = Color.FromArgb(ColorSoftValue, lblSave3.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            ColorValChange = True
        End If
        If GetMyColor And MyGetColorPrev25 Then
            PrevColor = Color.FromArgb(ColorSoftValue, lblSave3.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            ColorValChange = True
        End If
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub lblSave4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSave4.Click
        If SaveMyColor And MyGetColorCurrent25 Then
            lblSave4.BackColor = PenColor
            DoBar2()
        End If
        If SaveMyColor And MyGetColorPrev25 Then
            lblSave4.BackColor = PrevColor
            DoBar2()
        End If
        If GetMyColor And MyGetColorCurrent25 Then
            PenColor = Color.FromArgb(ColorSoftValue, lblSave4.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            ColorValChange = True
        End If
        If GetMyColor And MyGetColorPrev25 Then
            PrevColor = Color.FromArgb(ColorSoftValue, lblSave4.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            ColorValChange = True
        End If
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub lblSave5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSave5.Click
        If SaveMyColor And MyGetColorCurrent25 Then
            lblSave5.BackColor = PenColor
            DoBar2()
        End If
        If SaveMyColor And MyGetColorPrev25 Then
            lblSave5.BackColor = PrevColor
            DoBar2()
        End If
        If GetMyColor And MyGetColorCurrent25 Then
            PenColor = Color.FromArgb(ColorSoftValue, lblSave5.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            ColorValChange = True
        End If
        If GetMyColor And MyGetColorPrev25 Then
            PrevColor = Color.FromArgb(ColorSoftValue, lblSave5.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            ColorValChange = True
        End If
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub lblSave6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSave6.Click
        If SaveMyColor And MyGetColorCurrent25 Then
            lblSave6.BackColor = PenColor
            DoBar2()
        End If
        If SaveMyColor And MyGetColorPrev25 Then
            lblSave6.BackColor = PrevColor
            DoBar2()
        End If
        If GetMyColor And MyGetColorCurrent25 Then
            PenColor = Color.FromArgb(ColorSoftValue, lblSave6.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            ColorValChange = True
        End If
        If GetMyColor And MyGetColorPrev25 Then
            PrevColor = Color.FromArgb(ColorSoftValue, lblSave6.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            ColorValChange = True
        End If
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub lblSave7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSave7.Click
        If SaveMyColor And MyGetColorCurrent25 Then
            lblSave7.BackColor = PenColor
            DoBar2()
        End If
        If SaveMyColor And MyGetColorPrev25 Then
            lblSave7.BackColor = PrevColor
            DoBar2()
        End If
        If GetMyColor And MyGetColorCurrent25 Then
            PenColor = Color.FromArgb(ColorSoftValue, lblSave7.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            ColorValChange = True
        End If
        If GetMyColor And MyGetColorPrev25 Then
            PrevColor = Color.FromArgb(ColorSoftValue, lblSave7.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            ColorValChange = True
        End If
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    Private Sub lblSave8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSave8.Click
        If SaveMyColor And MyGetColorCurrent25 Then
            lblSave8.BackColor = PenColor
            DoBar2()
        End If
        If SaveMyColor And MyGetColorPrev25 Then
            lblSave8.BackColor = PrevColor
            DoBar2()
        End If
        If GetMyColor And MyGetColorCurrent25 Then
            PenColor = Color.FromArgb(ColorSoftValue, lblSave8.BackColor)
            showCurrent.BackColor = PenColor
            DoBar2()
            showCurrentwTrans.BackColor = HoldHardColorCur
            DoBar2()
            ColorValChange = True
        End If
        If GetMyColor And MyGetColorPrev25 Then
            PrevColor = Color.FromArgb(ColorSoftValue, lblSave8.BackColor)
            showPrevious.BackColor = PrevColor
            DoBar2()
            showPreviouswTrans.BackColor = HoldHardColorPrev
            DoBar2()
            ColorValChange = True
        End If
        showCurrentwTrans.BackColor = showCurrent.BackColor
        showCurrentwTrans.Refresh()
        showPreviouswTrans.BackColor = showPrevious.BackColor
        showPreviouswTrans.Refresh()
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

    ''' <summary>
    ''' Hides the frmWheel form and points the named-colour flags at the current colour before
    ''' showing the named-colour window.
    ''' </summary>
    Private Sub butNamedColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNamedColors.Click
        CurrentNamedColor = True
        PreviousNamedColor = False
        frmWheel.Visible = False
        ' The named-colour window is made again once it has been closed, and reused until then. The
        ' SeeForm flags then mark it as the visible one among these tool windows.
        If frmColors Is Nothing OrElse frmColors.IsDisposed Then
            frmColors = New Form10()
        End If
        frmColors.Activate()
        SeeForm5 = False
        SeeForm6 = False
        SeeForm6 = False
        SeeForm7 = False
        SeeForm31 = False
        SeeForm10 = True
        frmColors.Visible = True
        ColorSoft.Focus()
        ColorSoft.Select()
    End Sub

End Class
