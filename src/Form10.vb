''' <summary>
''' Lets the user pick a named color from a list and apply it to either the shared current pen color
''' or the shared previous color, using the shared ColorSoftValue as the alpha. A single click only
''' previews the color on groupNamedColors. A double click commits it to PenColor or PrevColor,
''' whichever target was last chosen by clicking a swatch or its label, and sets ColorValChange.
''' Loading or activating the form refreshes both swatches and clears the SeeForm5, SeeForm6,
''' SeeForm7 and SeeForm11 flags.
''' </summary>
Public Class Form10

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub namedColorsBoxHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles namedColorsBoxHide.Click
        ' Hides the form held in frmColors and clears SeeForm10 so the shared state no longer
        ' records this window as shown.
        frmColors.Hide()
        SeeForm10 = False

    End Sub

    Private Sub lboxNamedColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxNamedColors.Click

        Dim NewColor As Color
        Dim nc2 As String
        Dim lengthofcolor As Integer
        Dim selectedColorName As String
        ' With nothing selected, SelectedItem is Nothing, Len returns 0, and the handler exits
        ' before any color lookup.
        selectedColorName = lboxNamedColors.SelectedItem
        lengthofcolor = Len(selectedColorName)
        If lengthofcolor < 1 Then
            Exit Sub
        Else
            ' The last two characters of the list text are dropped before the name lookup, so an
            ' item of length 7 is looked up by its first 5 characters.
            nc2 = Strings.Left(selectedColorName, lengthofcolor - 2)
            NewColor = Color.FromName(nc2)
            rr = NewColor.R
            gg = NewColor.G
            bb = NewColor.B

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
            ' This is a preview only: the group box shows the color with ColorSoftValue as alpha,
            ' but no shared pen or previous color changes.
            groupNamedColors.BackColor = (Color.FromArgb(ColorSoftValue, rr, gg, bb))
        End If
    End Sub

    Private Sub lboxNamedColors_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxNamedColors.DoubleClick

        Dim NewColor As Color
        Dim nc As String
        Dim lengthofcolor As Integer
        Dim selectedColorName As String
        selectedColorName = lboxNamedColors.SelectedItem
        lengthofcolor = Len(selectedColorName)
        If lengthofcolor < 1 Then
            Exit Sub
        Else
            nc = Strings.Left(selectedColorName, lengthofcolor - 2)
            NewColor = Color.FromName(nc)
            rr = NewColor.R
            gg = NewColor.G
            bb = NewColor.B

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

            ' Only the target chosen through showCurrent or Label2 (current), or through
            ' showPrevious or Label1 (previous), is replaced; if neither flag is set, both colors
            ' keep their values.
            If CurrentNamedColor = True Then
                PenColor = Color.FromArgb(ColorSoftValue, rr, gg, bb)
            End If
            If PreviousNamedColor = True Then
                PrevColor = Color.FromArgb(ColorSoftValue, rr, gg, bb)
            End If

            showCurrent.BackColor = PenColor
            showPrevious.BackColor = PrevColor
            ' Both Hold copies are resynced and ColorValChange is set on every double-click with a
            ' selection, whether or not either color actually changed.
            HoldColor = PenColor
            HoldPrevious = PrevColor
            TransparencyMsg = "  Transparency = " & ColorSoftValue
            ColorValChange = True
        End If
    End Sub

    Private Sub Form10_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activation repeats the Load refresh so the swatches show the shared colors each time the
        ' form regains focus.
        showCurrent.BackColor = PenColor
        showPrevious.BackColor = PrevColor
        SeeForm5 = False ' opacity
        SeeForm6 = False ' Line Width
        SeeForm7 = False   ' rotatetransparency
        SeeForm11 = False ' Back Color
    End Sub


    Private Sub Form10_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        showCurrent.BackColor = PenColor
        showPrevious.BackColor = PrevColor
        SeeForm5 = False ' opacity
        SeeForm6 = False ' Line Width
        SeeForm7 = False   ' rotatetransparency
        SeeForm11 = False ' Back Color
    End Sub


    Private Sub showCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showCurrent.Click
        ' Makes the current color the double-click target; light green marks the active target's
        ' label and misty rose marks the other, and Label2_Click does exactly the same.
        CurrentNamedColor = True
        PreviousNamedColor = False
        Label2.BackColor = Color.LightGreen
        Label1.BackColor = Color.MistyRose
    End Sub

    Private Sub showPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showPrevious.Click
        ' Mirror of showCurrent_Click that makes the previous color the target; Label1_Click
        ' repeats it.
        CurrentNamedColor = False
        PreviousNamedColor = True
        Label1.BackColor = Color.LightGreen
        Label2.BackColor = Color.MistyRose
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        CurrentNamedColor = True
        PreviousNamedColor = False
        Label2.BackColor = Color.LightGreen
        Label1.BackColor = Color.MistyRose
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        CurrentNamedColor = False
        PreviousNamedColor = True
        Label1.BackColor = Color.LightGreen
        Label2.BackColor = Color.MistyRose
    End Sub
End Class
