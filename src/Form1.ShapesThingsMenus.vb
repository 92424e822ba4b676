' Menu click handlers that switch the form's drawing mode. A typical handler calls TurnOff and
' then raises the flags for one shape or "thing". It loads pen width, width index, colour,
' previous colour and transparency, either as fixed numbers or from stored L-prefixed fields, then
' updates the status strings WidthMsg and TransparencyMsg, checks its own menu item and records a
' LastMenu/LastFunction pair. The pointer menus only set flags and check marks, and SetEnds reads
' them later to put caps on pen P. The fill-type items work as a one-of-six group, and
' ReinstateType replays whichever is checked so that the sized shapes and line shapes pick the
' fill back up after their own reset.
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Drawing.Text
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selects a two-colour blended ellipse using the LGMB gradient mode, tagged "lgmb". Unlike
    ''' most handlers here, TransparencyMsg gets only the bare number, so a ColorSoftValue of 120
    ''' shows as "120" with no label.
    ''' </summary>
    Private Sub mnuShapesE2BackWard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesE2BackWard.Click
        ' TurnOff comes first, so every assignment below is a value left in place after it
        ' returns.
        TurnOff()
        MyEllipse = True
        MyTwoColor = True
        MyLGM = LGMB
        MyOutline = False
        MySolidEllipse = False
        MySurround = False
        MyBlends = True
        MyLGMtype = "lgmb"
        ' Four handlers read this same LSS group of index, width, colours and transparency: this
        ' one and the rectangle, circle and ellipse surround handlers. Changing one stored LSS
        ' value therefore changes what all four menus start with.
        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST
        WidthMsg = "  BlendColor"
        TransparencyMsg = CStr(ColorSoftValue)
        mnuShapesE2BackWard.Checked = True
        mnuShapesEllipse.DefaultItem = True
        mnuShapesE2Color.DefaultItem = True
        mnuShapesE2BackWard.DefaultItem = True
        ' The LastMenu/LastFunction pair identifies the handler that ran last. Within this file no
        ' two handlers share a pair, so give any new handler a distinct one.
        LastMenu = 4
        LastFunction = 21
        F275 = True

    End Sub
    ''' <summary>
    ''' Selects a rectangle drawn with a surround colour and disables outline, solid, two-colour and
    ''' blend. Its final pen width, width index and colours come from the shared LSS group.
    ''' </summary>
    Private Sub mnuShapesR2ColorSurround_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesR2ColorSurround.Click
        TurnOff()
        MyRectangle = True
        MySurround = True
        PenWidth = 5
        MyOutline = False
        MySolidRectangle = False
        MyTwoColor = False
        MyBlends = False
        CurrentWidthIndex = 4
        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST
        WidthMsg = "  SurroundColor"
        mnuShapesR2ColorSurround.Checked = True
        mnuShapesRectangle.DefaultItem = True
        mnuShapesR2ColorSurround.DefaultItem = True
        LastMenu = 4
        LastFunction = 3
    End Sub
    ''' <summary>
    ''' Circle version of the surround mode, with the same LSS settings, and it records function 10
    ''' under menu 4.
    ''' </summary>
    Private Sub mnuShapesC2ColorSurround_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesC2ColorSurround.Click
        TurnOff()
        MyCircle = True
        MySurround = True
        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST
        WidthMsg = "  SurroundColor"
        MyOutline = False
        MySolidCircle = False
        MyTwoColor = False
        MyBlends = False
        mnuShapesC2ColorSurround.Checked = True
        mnuShapesCircle.DefaultItem = True
        mnuShapesC2ColorSurround.DefaultItem = True
        LastMenu = 4
        LastFunction = 10
    End Sub


    ''' <summary>
    ''' Ellipse version of the surround mode. Unlike the rectangle and circle versions, it ends by
    ''' repainting the canvas.
    ''' </summary>
    Private Sub mnuShapesE2Surround_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesE2Surround.Click
        TurnOff()
        MyEllipse = True
        MySurround = True
        MyOutline = False
        MySolidEllipse = False
        MyTwoColor = False
        MyBlends = False
        mnuShapesE2Surround.Checked = True
        mnuShapesEllipse.DefaultItem = True
        CurrentWidthIndex = LSSI
        PenWidth = LSSW
        PenColor = LSSCC
        PrevColor = LSSPC
        ColorSoftValue = LSST
        WidthMsg = "  SurroundColor"
        LastMenu = 4
        LastFunction = 17
        ' Refresh forces picDrawOn to repaint at once, so the canvas reflects the new mode without
        ' waiting for another invalidation.
        Me.picDrawOn.Refresh()
    End Sub

    ''' <summary>
    ''' Each pointer-shape handler clears all five shapes through CommonShapesSet and then sets its
    ''' own. As a result exactly one menu check and one matching flag are on afterwards.
    ''' </summary>
    Private Sub mnuShapesLineArrow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesLineArrow.Click
        CommonShapesSet()
        mnuShapesLineArrow.Checked = True
        MyArrowPointer = True
    End Sub
    ''' <summary>
    ''' Clears the check mark and flag of all five pointer shapes. If this runs on its own, no shape
    ''' is selected, so SetEnds matches none of its shape branches and leaves P's caps as they were,
    ''' unless no-pointers is in effect.
    ''' </summary>
    Private Sub CommonShapesSet()
        mnuShapesLineArrow.Checked = False
        MyArrowPointer = False
        mnuShapesLineDiamond.Checked = False
        MyDiamondPointer = False
        mnuShapesLineRound.Checked = False
        MyRoundPointer = False
        mnuShapesLineSquare.Checked = False
        MySquarePointer = False
        mnuShapesLineTriangle.Checked = False
        MyTrianglePointer = False
    End Sub
    Private Sub mnuShapesLineDiamond_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesLineDiamond.Click
        CommonShapesSet()
        mnuShapesLineDiamond.Checked = True
        MyDiamondPointer = True
    End Sub
    Private Sub mnuShapesLineRound_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesLineRound.Click
        CommonShapesSet()
        mnuShapesLineRound.Checked = True
        MyRoundPointer = True
    End Sub
    Private Sub mnuShapesLineSquare_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesLineSquare.Click
        CommonShapesSet()
        mnuShapesLineSquare.Checked = True
        MySquarePointer = True
    End Sub
    ''' <summary>
    ''' This one is Public, unlike its siblings, so code outside the form can select the triangle
    ''' pointer through it.
    ''' </summary>
    Public Sub mnuShapesLineTriangle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesLineTriangle.Click
        CommonShapesSet()
        mnuShapesLineTriangle.Checked = True
        MyTrianglePointer = True
    End Sub

    ''' <summary>
    ''' Selects an outlined rectangle mode with the square-things and quick-blocks flags, a fixed
    ''' pen width of 15 and width index 10. Pwidth and Pheight are zeroed before drawing starts.
    ''' </summary>
    Private Sub mnuShapesQuickBlocks_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesQuickBlocks.Click

        TurnOff()
        MyRectangle = True
        MyOutline = True
        PenWidth = 15
        Pwidth = 0
        Pheight = 0
        MySquareThings = True
        MyQuickBlocks = True

        WidthMsg = "  Blocks"
        CurrentWidthIndex = 10
        Me.picDrawOn.Refresh()
        mnuShapesQuickBlocks.Checked = True
        mnuShapesQuickBlocks.DefaultItem = True
        LastMenu = 7
        LastFunction = 1
    End Sub
    ''' <summary>
    ''' Does two jobs, chosen by MyDesignNotDash. On a direct click the flag is False, so the
    ''' handler turns everything off and selects the dash design. When Dot, DashDot, DashDotDot or
    ''' Solid call it, the flag is True, so the block is skipped and the caller's design flag
    ''' survives. Only the shared outline-rectangle settings below are then applied.
    ''' </summary>
    Private Sub mnuShapesDash_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesDash.Click
        If MyDesignNotDash = False Then
            TurnOff()
            MyDesignsDash = True
            mnuShapesDash.Checked = True
            mnuShapesDash.DefaultItem = True
        End If
        mnuShapesDesigns.DefaultItem = True
        MyRectangle = True
        MyOutline = True
        PenWidth = 5
        Pwidth = 0
        Pheight = 0
        ' Clearing the flag here means the next direct click on Dash takes the full path again. It
        ' also keeps a forwarded call from leaving the flag set.
        MyDesignNotDash = False
        MySquareThings = True
        WidthMsg = "  Width = 5"
        CurrentWidthIndex = 4
        Me.picDrawOn.Refresh()
        LastMenu = 7
        LastFunction = 2
    End Sub
    ''' <summary>
    ''' Order is essential here. TurnOff runs first, then the design flag and MyDesignNotDash are
    ''' set, and only then is Dash invoked. Trace: Dash skips its TurnOff, sets width 5 and index 4,
    ''' and writes LastFunction 2. Back here, the check mark and LastFunction 3 overwrite what Dash
    ''' recorded.
    ''' </summary>
    Private Sub mnuShapesDot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesDot.Click
        TurnOff()
        MyDesignsDot = True
        MyDesignNotDash = True
        mnuShapesDash_Click(sender, e)
        mnuShapesDot.Checked = True
        mnuShapesDot.DefaultItem = True
        LastMenu = 7
        LastFunction = 3
    End Sub
    ''' <summary>
    ''' Same forwarding pattern as Dot, setting the dash-dot design flag and recording function 4.
    ''' </summary>
    Private Sub mnuShapesDashDot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesDashDot.Click
        TurnOff()
        MyDesignsDashDot = True
        MyDesignNotDash = True
        mnuShapesDash_Click(sender, e)
        mnuShapesDashDot.Checked = True
        mnuShapesDashDot.DefaultItem = True
        LastMenu = 7
        LastFunction = 4
    End Sub
    ''' <summary>
    ''' Same forwarding pattern as Dot, setting the dash-dot-dot design flag and recording function
    ''' 5.
    ''' </summary>
    Private Sub mnuShapesDashDotDot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesDashDotDot.Click
        TurnOff()
        MyDesignsDashDotDot = True
        MyDesignNotDash = True
        mnuShapesDash_Click(sender, e)
        mnuShapesDashDotDot.Checked = True
        mnuShapesDashDotDot.DefaultItem = True
        LastMenu = 7
        LastFunction = 5
    End Sub
    ''' <summary>
    ''' Same forwarding pattern as Dot, setting the solid design flag and recording function 6.
    ''' </summary>
    Private Sub mnuShapesSolid_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesSolid.Click
        TurnOff()
        MyDesignsSolid = True
        MyDesignNotDash = True
        mnuShapesDash_Click(sender, e)
        mnuShapesSolid.Checked = True
        mnuShapesSolid.DefaultItem = True
        LastMenu = 7
        LastFunction = 6

    End Sub
    ''' <summary>
    ''' Sets the start and end caps of pen P from the pointer settings. Each test accepts either the
    ''' menu check or the matching flag, joined with Or. Branches are tried in order, and the first
    ''' match wins: no pointers, then each shape in both-ends form followed by one-end form. If
    ''' nothing matches, P keeps its previous caps. Example: the diamond flag is set, PointersOne is
    ''' True and BothON is unchecked. That reaches the diamond one-end branch, giving a
    ''' DiamondAnchor start and a NoAnchor end.
    ''' </summary>
    Private Sub SetEnds()

        ' The no-pointer test comes first, so it overrides any pointer shape that is still
        ' selected.
        If mnuShapesNoPointers.Checked = True Or PointersZero = True Then

            ' DrawSquareEnds picks flat caps. The flat branch leaves LineJoin untouched, while the
            ' other branch also sets a round join.
            If DrawSquareEnds Then

                P.StartCap = Drawing2D.LineCap.Flat
                P.EndCap = Drawing2D.LineCap.Flat
            Else
                P.LineJoin = Drawing2D.LineJoin.Round
                P.StartCap = Drawing2D.LineCap.Round
                P.EndCap = Drawing2D.LineCap.Round

            End If
        ElseIf mnuShapesLineArrow.Checked = True And (mnuShapesBothON.Checked = True Or PointersTwo = True) Then
            P.StartCap = Drawing2D.LineCap.ArrowAnchor
            P.EndCap = Drawing2D.LineCap.ArrowAnchor

        ElseIf (mnuShapesLineArrow.Checked = True Or MyArrowPointer = True) And (mnuShapesOneON.Checked = True Or PointersOne = True) Then
            P.StartCap = Drawing2D.LineCap.ArrowAnchor
            P.EndCap = Drawing2D.LineCap.NoAnchor

        ElseIf (mnuShapesLineDiamond.Checked = True Or MyDiamondPointer = True) And (mnuShapesBothON.Checked = True Or PointersTwo = True) Then
            P.StartCap = Drawing2D.LineCap.DiamondAnchor
            P.EndCap = Drawing2D.LineCap.DiamondAnchor
        ElseIf (mnuShapesLineDiamond.Checked = True Or MyDiamondPointer = True) And (mnuShapesOneON.Checked = True Or PointersOne = True) Then
            P.StartCap = Drawing2D.LineCap.DiamondAnchor
            P.EndCap = Drawing2D.LineCap.NoAnchor
        ElseIf (mnuShapesLineRound.Checked = True Or MyRoundPointer = True) And (mnuShapesBothON.Checked = True Or PointersTwo = True) Then
            P.StartCap = Drawing2D.LineCap.RoundAnchor
            P.EndCap = Drawing2D.LineCap.RoundAnchor
        ElseIf (mnuShapesLineRound.Checked = True Or MyRoundPointer = True) And (mnuShapesOneON.Checked = True Or PointersOne = True) Then
            P.StartCap = Drawing2D.LineCap.RoundAnchor
            P.EndCap = Drawing2D.LineCap.NoAnchor
        ElseIf (mnuShapesLineSquare.Checked = True Or MySquarePointer = True) And (mnuShapesBothON.Checked = True Or PointersTwo = True) Then
            P.StartCap = Drawing2D.LineCap.SquareAnchor
            P.EndCap = Drawing2D.LineCap.SquareAnchor
        ElseIf (mnuShapesLineSquare.Checked = True Or MySquarePointer = True) And (mnuShapesOneON.Checked = True Or PointersOne = True) Then
            P.StartCap = Drawing2D.LineCap.SquareAnchor
            P.EndCap = Drawing2D.LineCap.NoAnchor
        ElseIf (mnuShapesLineTriangle.Checked = True Or MyTrianglePointer = True) And (mnuShapesBothON.Checked = True Or PointersTwo = True) Then
            P.StartCap = Drawing2D.LineCap.Triangle
            P.EndCap = Drawing2D.LineCap.Triangle
        ElseIf (mnuShapesLineTriangle.Checked = True Or MyTrianglePointer = True) And (mnuShapesOneON.Checked = True Or PointersOne = True) Then
            P.StartCap = Drawing2D.LineCap.Triangle
            P.EndCap = Drawing2D.LineCap.NoAnchor
        End If
    End Sub
    ''' <summary>
    ''' NoPointers, OneON and BothON behave as a three-way radio group. Each one checks its own
    ''' item, unchecks the other two and sets exactly one of the PointersZero/One/Two flags. The F13
    ''' flag is only set True in these handlers and is never cleared here.
    ''' </summary>
    Private Sub mnuShapesNoPointers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesNoPointers.Click
        mnuShapesOneON.Checked = False
        mnuShapesBothON.Checked = False
        mnuShapesNoPointers.Checked = True
        PointersZero = True
        PointersOne = False
        PointersTwo = False
        F13PointersZero = True

    End Sub
    Private Sub mnuShapesOneON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesOneON.Click
        mnuShapesOneON.Checked = True
        mnuShapesBothON.Checked = False
        mnuShapesNoPointers.Checked = False
        PointersZero = False
        PointersOne = True
        PointersTwo = False
        F13PointersOne = True

    End Sub
    Private Sub mnuShapesBothON_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesBothON.Click
        mnuShapesBothON.Checked = True
        mnuShapesOneON.Checked = False
        mnuShapesNoPointers.Checked = False
        PointersZero = False
        PointersOne = False
        PointersTwo = True
        F13PointersTwo = True

    End Sub

    ''' <summary>
    ''' Re-applies the fill type that is currently checked by running its handler again. Each set
    ''' handler unchecks the other five items, so once one runs, the later If tests fail. The first
    ''' checked item in this order therefore wins: outline, solid, blend, multi, stripes, surround.
    ''' If none is checked, nothing changes.
    ''' </summary>
    Private Sub ReinstateType(ByVal sender As Object, ByVal e As EventArgs)

        If mnuShapesSetOutline.Checked = True Then
            mnuShapesSetOutline_Click(sender, e)
        End If

        If mnuShapesSetSolid.Checked = True Then
            mnuShapesSetSolid_Click(sender, e)
        End If
        If mnuShapesSetBlend.Checked = True Then
            mnuShapesSetBlend_Click(sender, e)
        End If
        If mnuShapesSetMulti.Checked = True Then
            mnuShapesSetMulti_Click(sender, e)
        End If
        If mnuShapesSetStripes.Checked = True Then
            mnuShapesSetStripes_Click(sender, e)
        End If
        If mnuShapesSetSurround.Checked = True Then
            mnuShapesSetSurround_Click(sender, e)
        End If

    End Sub
    ''' <summary>
    ''' Each fill-type handler writes all seven type flags and all six check marks. This keeps
    ''' exactly one fill type active and one item checked.
    ''' </summary>
    Private Sub mnuShapesSetOutline_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesSetOutline.Click
        MyOutlined = True
        MySolid = False
        MyTwoColor = False
        MySurround = False
        MyMulti = False
        MyStripes = False
        MySurround2 = False

        mnuShapesSetOutline.Checked = True
        mnuShapesSetSolid.Checked = False
        mnuShapesSetBlend.Checked = False
        mnuShapesSetSurround.Checked = False
        mnuShapesSetMulti.Checked = False
        mnuShapesSetStripes.Checked = False
    End Sub

    Private Sub mnuShapesSetSolid_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesSetSolid.Click
        MyOutlined = False
        MySolid = True
        MyTwoColor = False
        MySurround = False
        MyMulti = False
        MyStripes = False
        MySurround2 = False

        mnuShapesSetOutline.Checked = False
        mnuShapesSetSolid.Checked = True
        mnuShapesSetBlend.Checked = False
        mnuShapesSetSurround.Checked = False
        mnuShapesSetMulti.Checked = False
        mnuShapesSetStripes.Checked = False

    End Sub
    Private Sub mnuShapesSetBlend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesSetBlend.Click
        MyOutlined = False
        MySolid = False
        MyTwoColor = True
        MySurround = False
        MyMulti = False
        MyStripes = False
        MySurround2 = False

        mnuShapesSetOutline.Checked = False
        mnuShapesSetSolid.Checked = False
        mnuShapesSetBlend.Checked = True
        mnuShapesSetSurround.Checked = False
        mnuShapesSetMulti.Checked = False
        mnuShapesSetStripes.Checked = False

    End Sub
    Private Sub mnuShapesSetMulti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesSetMulti.Click
        MyOutlined = False
        MySolid = False
        MyTwoColor = False
        MySurround = False
        MyMulti = True
        MyStripes = False
        MySurround2 = False

        mnuShapesSetOutline.Checked = False
        mnuShapesSetSolid.Checked = False
        mnuShapesSetBlend.Checked = False
        mnuShapesSetSurround.Checked = False
        mnuShapesSetMulti.Checked = True
        mnuShapesSetStripes.Checked = False

    End Sub
    Private Sub mnuShapesSetStripes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesSetStripes.Click
        MyOutlined = False
        MySolid = False
        MyTwoColor = False
        MySurround = False
        MyMulti = False
        MyStripes = True
        MySurround2 = False

        mnuShapesSetOutline.Checked = False
        mnuShapesSetSolid.Checked = False
        mnuShapesSetBlend.Checked = False
        mnuShapesSetSurround.Checked = False
        mnuShapesSetMulti.Checked = False
        mnuShapesSetStripes.Checked = True

    End Sub
    ''' <summary>
    ''' Surround also sets MySurround2 and MySurroundShapes. No handler in this file sets
    ''' MySurroundShapes back to False.
    ''' </summary>
    Private Sub mnuShapesSetSurround_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesSetSurround.Click
        MyOutlined = False
        MySolid = False
        MyTwoColor = False
        MySurround = True
        MyMulti = False
        MyStripes = False
        MySurround2 = True
        MySurroundShapes = True

        mnuShapesSetOutline.Checked = False
        mnuShapesSetSolid.Checked = False
        mnuShapesSetBlend.Checked = False
        mnuShapesSetSurround.Checked = True
        mnuShapesSetMulti.Checked = False
        mnuShapesSetStripes.Checked = False

    End Sub
    ''' <summary>
    ''' Selects a pre-sized circle with a fixed width of 50 at index 17, and takes its colours and
    ''' transparency from the LC fields. For example, an LCT of 128 shows as "  Transparency = 128".
    ''' It zeroes xmod and ymod, then calls ReinstateType so the checked fill type is applied on
    ''' top.
    ''' </summary>
    Private Sub mnuShapesSizedCircle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesSizedCircle.Click
        TurnOff()
        MyCircleSized = True
        MyPreSized = True
        mnuShapesSizedCircle.Checked = True
        mnuShapesSizedCircle.DefaultItem = True
        PenWidth = 50
        PenColor = LCCC
        PrevColor = LCPC
        ColorSoftValue = LCT
        CurrentWidthIndex = 17
        WidthMsg = "  Width = " & 50
        TransparencyMsg = "  Transparency = " & LCT
        xmod = 0
        ymod = 0
        ' ReinstateType has to follow the shape flags, so the fill type is re-applied after
        ' TurnOff and the settings above.
        ReinstateType(sender, e)
        LastMenu = 4
        LastFunction = 28
    End Sub
    ''' <summary>
    ''' Selects a pre-sized square, loading width, index, colours and transparency from the LS
    ''' fields. It repaints the canvas before re-applying the checked fill type.
    ''' </summary>
    Private Sub mnuShapesSizedSquare_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesSizedSquare.Click
        TurnOff()
        MySquareSized = True
        MyPreSized = True

        mnuShapesSizedSquare.Checked = True
        mnuShapesSizedSquare.DefaultItem = True
        PenColor = LSCC
        PrevColor = LSPC
        ColorSoftValue = LST
        PenWidth = LSW
        CurrentWidthIndex = LSI
        WidthMsg = "  Width = " & LSW
        TransparencyMsg = "  Transparency = " & LST
        Me.picDrawOn.Refresh()
        ReinstateType(sender, e)
        LastMenu = 4
        LastFunction = 29
    End Sub
    ''' <summary>
    ''' Selects a pre-sized six-point star with fixed values: transparency 188, width 50 and index
    ''' 17. It leaves PenColor, PrevColor and TransparencyMsg unchanged, does not re-apply the fill
    ''' type, and records under menu 7 instead of 4.
    ''' </summary>
    Private Sub mnuShapesStar6Sized_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesStar6Sized.Click
        TurnOff()
        MyStar6Sized = True
        MyPreSized = True
        ColorSoftValue = 188
        PenWidth = 50
        CurrentWidthIndex = 17
        WidthMsg = "  Width = 50"
        mnuShapesStar6Sized.Checked = True
        mnuShapesStar6Sized.DefaultItem = True
        LastMenu = 7
        LastFunction = 8
        Me.picDrawOn.Refresh()
    End Sub
    ''' <summary>
    ''' The triangle, plain-lines and parallelogram handlers all load the shared LL group of width,
    ''' colours, transparency and index. This one adds the triangle flag and re-applies the checked
    ''' fill type.
    ''' </summary>
    Private Sub mnuShapesTriangle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesTriangle.Click
        TurnOff()
        MyJustLines = True
        MyTriangle = True
        PenWidth = LLW
        PenColor = LLCC
        PrevColor = LLPC
        ColorSoftValue = LLT
        CurrentWidthIndex = LLI
        WidthMsg = "  Width = " & LLW
        TransparencyMsg = "  Transparency = " & LLT
        mnuShapesTriangle.Checked = True
        mnuLineShapes.DefaultItem = True
        mnuShapesTriangle.DefaultItem = True
        ReinstateType(sender, e)
        LastMenu = 4
        LastFunction = 31

    End Sub

    ''' <summary>
    ''' Plain line drawing from the LL settings. Unlike the triangle and parallelogram handlers, it
    ''' does not call ReinstateType.
    ''' </summary>
    Private Sub mnuShapesJustLines_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesJustLines.Click
        TurnOff()
        MyJustLines = True
        PenWidth = LLW
        PenColor = LLCC
        PrevColor = LLPC
        ColorSoftValue = LLT
        CurrentWidthIndex = LLI
        WidthMsg = "  Width = " & LLW
        TransparencyMsg = "  Transparency = " & LLT
        mnuShapesJustLines.Checked = True
        mnuLineShapes.DefaultItem = True
        mnuShapesJustLines.DefaultItem = True
        LastMenu = 4
        LastFunction = 30
    End Sub
    ''' <summary>
    ''' Checks the restart item and then hands all settings to the JustLines handler, so the mode,
    ''' messages and the 4/30 pair are the same as choosing JustLines.
    ''' </summary>
    Private Sub mnuShapesRestartJustLines_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesRestartJustLines.Click
        mnuShapesRestartJustLines.Checked = True
        mnuShapesJustLines_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Parallelogram counterpart of the triangle handler: LL settings, its own shape flag, a
    ''' fill-type replay, and function 32.
    ''' </summary>
    Private Sub mnuShapesParallelogram_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShapesParallelogram.Click
        TurnOff()
        MyJustLines = True
        MyParallelogram = True
        PenWidth = LLW
        PenColor = LLCC
        PrevColor = LLPC
        ColorSoftValue = LLT
        CurrentWidthIndex = LLI
        WidthMsg = "  Width = " & LLW
        TransparencyMsg = "  Transparency = " & LLT
        mnuShapesParallelogram.Checked = True
        mnuLineShapes.DefaultItem = True
        mnuShapesParallelogram.DefaultItem = True
        ReinstateType(sender, e)
        LastMenu = 4
        LastFunction = 32

    End Sub

    ''' <summary>
    ''' The three snowflake handlers differ only in FurWidth (6, 15 or 50) and LastFunction (10, 11
    ''' or 12). Pen width stays 1 at index 0.
    ''' </summary>
    Private Sub mnuSnowFlakesNarrow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSnowFlakesNarrow.Click
        TurnOff()
        MySnowFlakes = True
        PenWidth = 1
        FurWidth = 6
        CurrentWidthIndex = 0
        WidthMsg = "  Width = 1"
        ' RainBowFromPlay is set before the rainbow handler is invoked, so that handler runs with
        ' it already True.
        RainBowFromPlay = True
        mnuDrawRainBowOn_Click(sender, e)
        Me.picDrawOn.Refresh()
        mnuSnowFlakesNarrow.Checked = True
        mnuSnowFlakesNarrow.DefaultItem = True
        mnuKidsDraws.DefaultItem = True
        mnuThingsSnowFlakes.DefaultItem = True
        LastMenu = 7
        LastFunction = 10
    End Sub
    Private Sub mnuSnowFlakesMedium_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSnowFlakesMedium.Click
        TurnOff()
        MySnowFlakes = True
        PenWidth = 1
        FurWidth = 15
        CurrentWidthIndex = 0
        WidthMsg = "  Width = 1"
        RainBowFromPlay = True
        mnuDrawRainBowOn_Click(sender, e)
        Me.picDrawOn.Refresh()
        mnuSnowFlakesMedium.Checked = True
        mnuSnowFlakesMedium.DefaultItem = True
        mnuKidsDraws.DefaultItem = True
        mnuThingsSnowFlakes.DefaultItem = True
        LastMenu = 7
        LastFunction = 11
    End Sub
    Private Sub mnuSnowFlakesWide_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSnowFlakesWide.Click
        TurnOff()
        MySnowFlakes = True
        PenWidth = 1
        FurWidth = 50
        CurrentWidthIndex = 0
        WidthMsg = "  Width = 1"
        RainBowFromPlay = True
        mnuDrawRainBowOn_Click(sender, e)
        Me.picDrawOn.Refresh()
        mnuSnowFlakesWide.Checked = True
        mnuSnowFlakesWide.DefaultItem = True
        mnuKidsDraws.DefaultItem = True
        mnuThingsSnowFlakes.DefaultItem = True
        LastMenu = 7
        LastFunction = 12
    End Sub
    ''' <summary>
    ''' The four bug brushes share the fuzzy-brush mode, a black PrevColor and a snapshot of xx into
    ''' Pxx. Beetle uses width 5 with DeepPink and thickness 4. BeetleEater uses width 30 with Blue,
    ''' Fuzzy uses width 20 with DeepPink, and FuzzyWorm uses width 20 with Red and thickness 2.
    ''' </summary>
    Private Sub mnuThingsBeetle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuThingsBeetle.Click
        TurnOff()
        MyFuzzyBrush = True
        ' Pxx takes the value xx has at the moment the menu is chosen. Later changes to xx do not
        ' affect it.
        Pxx = xx
        PaintThickness = 4
        mnuThingsBeetle.Checked = True
        PenWidth = 5
        CurrentWidthIndex = 4
        WidthMsg = "  Beetle"
        PrevColor = Color.Black
        PenColor = Color.DeepPink
        mnuThingsBeetle.Checked = True
        mnuThingsBeetle.DefaultItem = True
        mnuThingsBugs.DefaultItem = True
        LastMenu = 7
        LastFunction = 28
    End Sub
    ''' <summary>
    ''' BeetleEater differs from Beetle only in width 30 at index 13, a blue pen and function 29.
    ''' Unlike Fuzzy and FuzzyWorm, it does not repaint the canvas.
    ''' </summary>
    Private Sub mnuThingsBeetleEater_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuThingsBeetleEater.Click
        TurnOff()
        MyFuzzyBrush = True
        Pxx = xx
        PaintThickness = 4
        PenWidth = 30
        CurrentWidthIndex = 13
        WidthMsg = "  BeetleEater"
        PrevColor = Color.Black
        PenColor = Color.Blue
        mnuThingsBeetleEater.Checked = True
        mnuThingsBeetleEater.DefaultItem = True
        mnuThingsBugs.DefaultItem = True
        LastMenu = 7
        LastFunction = 29
    End Sub
    ''' <summary>
    ''' Fuzzy and FuzzyWorm both repaint the canvas after loading their settings, and then check
    ''' their items.
    ''' </summary>
    Private Sub mnuThingsFuzzy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuThingsFuzzy.Click
        TurnOff()
        MyFuzzyBrush = True
        Pxx = xx
        PaintThickness = 4
        PenWidth = 20
        CurrentWidthIndex = 11
        WidthMsg = "  FuzzyGobbler"
        PrevColor = Color.Black
        PenColor = Color.DeepPink

        Me.picDrawOn.Refresh()
        mnuThingsFuzzy.Checked = True
        mnuThingsFuzzy.DefaultItem = True
        mnuThingsBugs.DefaultItem = True
        LastMenu = 7
        LastFunction = 27
    End Sub
    Private Sub mnuThingsFuzzyWorm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuThingsFuzzyWorm.Click
        TurnOff()
        MyFuzzyBrush = True
        Pxx = xx
        PaintThickness = 2
        PenWidth = 20
        CurrentWidthIndex = 11
        WidthMsg = "  FuzzyWorm"
        PrevColor = Color.Black
        PenColor = Color.Red
        Me.picDrawOn.Refresh()
        mnuThingsFuzzyWorm.Checked = True
        mnuThingsFuzzyWorm.DefaultItem = True
        mnuThingsBugs.DefaultItem = True
        LastMenu = 7
        LastFunction = 26
    End Sub
    ''' <summary>
    ''' Selects blob drawing with settings from the LB fields.
    ''' </summary>
    Private Sub mnuThingsBlobs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuThingsBlobs.Click
        TurnOff()
        MyBlobs = True
        Pxx = xx
        PenColor = LBCC
        PrevColor = LBPC
        ' BlobColor is copied only after PenColor has been loaded from LBCC, so the two start out
        ' the same. Moving this line above the PenColor assignment would copy the old pen colour
        ' instead.
        BlobColor = PenColor
        ColorSoftValue = LBT
        PenWidth = LBW
        CurrentWidthIndex = LBI
        WidthMsg = "  Width = " & LBW
        TransparencyMsg = "  Transparency = " & LBT

        mnuThingsBlobs.Checked = True
        mnuThingsBlobs.DefaultItem = True
        mnuKidsDraws.DefaultItem = True
        LastMenu = 7
        LastFunction = 9
    End Sub

    ''' <summary>
    ''' Stores forest green and the colour ARGB (255, 80, 40, 0) into LSPBCC and LSPBPC before
    ''' CommonBushesLast runs, so that call sees the new values. Paint thickness 2 and five spray
    ''' loops are set after it. AllThingsChecksOFF runs before this item is checked, so the final
    ''' check mark is the one left standing.
    ''' </summary>
    Private Sub mnuThingsBushesThinOrig_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuThingsBushesThinOrig.Click
        TurnOff()
        LSPBCC = ForestGreen
        LSPBPC = Color.FromArgb(80, 40, 00)
        CommonBushesLast()
        PaintThickness = 2
        SprayLoops = 5
        AllThingsChecksOFF()
        mnuThingsBushesThinOrig.Checked = True
        mnuBushes.DefaultItem = True
        mnuThingsBushesThinOrig.DefaultItem = True
        LastMenu = 5
        LastFunction = 1
        F271 = True
    End Sub
End Class
