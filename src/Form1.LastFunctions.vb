' Replays a previously chosen tool by turning the integer in LastFunction back into a call to the
' matching menu Click handler. Five methods cover five tool groups (drawing, painting, shapes,
' things and text), and each reads the same shared LastFunction field through its own numbering,
' so one value means a different tool in each group. None of the methods records or checks which
' group the value came from, so the caller must pick the method for the group under which
' LastFunction was stored. The sender and event arguments are forwarded untouched to the chosen
' handler. Any value a group does not list ends up in mnuDrawOn_Click.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps LastFunction to a drawing-group handler. This table is the only one of the five that
    ''' uses 0 as a valid code, so its range runs from 0 to 51.
    ''' </summary>
    Private Sub GetLastDrawFunction(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Each Case makes exactly one call and then leaves the Select, so a single value triggers
        ' one handler. For example, LastFunction = 3 runs mnuDrawOil1_Click here, but the same 3
        ' runs mnuPaintBrushLarge_Click in the paint table and mnuShapesR2ColorSurround_Click in
        ' the shapes table.
        Select Case LastFunction
            ' Code 0 belongs only to the drawing group. In the other four tables, 0 has no Case
            ' and falls through to their Case Else.
            Case 0
                mnuEditSwirlyDraw_Click(sender, e)
            ' Code 1 and the Case Else at the end both call mnuDrawOn_Click, so in this group an
            ' unknown value behaves like code 1.
            Case 1
                mnuDrawOn_Click(sender, e)
            Case 2
                mnuDrawOnErase_Click(sender, e)
            ' Codes 2 to 49 map in order to the drawing handlers, with no gaps. Renumbering any
            ' entry changes which tool every stored value replays.
            Case 3
                mnuDrawOil1_Click(sender, e)
            Case 4
                mnuDrawOil2_Click(sender, e)
            Case 5
                mnuDrawOil3_Click(sender, e)
            Case 6
                mnuDrawRibbonThin_Click(sender, e)
            Case 7
                mnuDrawRibbonThick_Click(sender, e)
            Case 8
                mnuDrawLandScapeRight_Click(sender, e)
            Case 9
                mnuDrawLandScapeLeft_Click(sender, e)
            Case 10
                mnuDrawLandScapeBoth_Click(sender, e)
            Case 11
                mnuDrawingKnifeFlat_Click(sender, e)
            Case 12
                mnuDrawingKnifePlus45_Click(sender, e)
            Case 13
                mnuDrawingKnifeMinus45_Click(sender, e)
            Case 14
                mnuDrawingKnife180_Click(sender, e)
            Case 15
                mnuDrawingBlendToPreviousSlow_Click(sender, e)
            Case 16
                mnuDrawingBlendToPreviousMedium_Click(sender, e)
            Case 17
                mnuDrawingBlendToPreviousFast_Click(sender, e)
            Case 18
                mnuDrawingBlendToCurrentSlow_Click(sender, e)
            Case 19
                mnuDrawingBlendToCurrentMedium_Click(sender, e)
            Case 20
                mnuDrawingBlendToCurrentFast_Click(sender, e)
            Case 21
                mnuDrawCircle3D_Click(sender, e)
            Case 22
                mnuDrawEllipseV3D_Click(sender, e)
            Case 23
                mnuDrawEllipse3D_Click(sender, e)
            Case 24
                mnuDrawingTaperBlendOneWaySlow_Click(sender, e)
            Case 25
                mnuDrawingTaperBlendOneWayMedium_Click(sender, e)
            Case 26
                mnuDrawingTaperBlendOneWayFast_Click(sender, e)
            Case 27
                mnuDrawingTaperBlendDownSlow_Click(sender, e)
            Case 28
                mnuDrawingTaperBlendDownMedium_Click(sender, e)
            Case 29
                mnuDrawingTaperBlendDownFast_Click(sender, e)
            Case 30
                mnuDrawTaperCPPslow_Click(sender, e)
            Case 31
                mnuDrawTaperCPPmedium_Click(sender, e)
            Case 32
                mnuDrawTaperCPPfast_Click(sender, e)
            Case 33
                mnuDrawingBlendStatic_Click(sender, e)
            Case 34
                mnuDrawPath_Click(sender, e)
            Case 35
                mnuDrawTwoColor_Click(sender, e)
            Case 36
                mnuDrawMultiColorPath_Click(sender, e)
            Case 37
                mnuDrawingBlendPath_Click(sender, e)
            Case 38
                mnuDrawLight2Oil1_Click(sender, e)
            Case 39
                mnuDrawMedium2Oil2_Click(sender, e)
            Case 40
                mnuDrawHeavy2Oil3_Click(sender, e)
            Case 41
                mnuDrawOnSoftEdges_Click(sender, e)
            Case 42
                mnuDrawVeryHeavy2Oil3_Click(sender, e)
            Case 43
                mnuDrawOnNeonEdges_Click(sender, e)
            Case 44
                mnuDrawTwirlLines_Click(sender, e)
            Case 45
                mnuDrawSmoothLines_Click(sender, e)
            Case 46
                mnuDrawOutlines_Click(sender, e)
            Case 47
                mnuDrawShadow_Click(sender, e)
            Case 48
                mnuDrawSmoothLinesII_Click(sender, e)
            Case 49
                mnuDrawSmoothLinesIII_Click(sender, e)
            ' Code 50 calls a handler from the things menu even though it sits in the drawing
            ' table. Replaying it through GetLastDrawFunction therefore runs the cartoon-clouds
            ' tool.
            Case 50
                mnuThingsCartoonClouds_Click(sender, e)
            Case 51
                mnuDrawSoftBrush_Click(sender, e)
            ' Catches negatives, values above 51 and any other unlisted number. Because the
            ' fallback is mnuDrawOn_Click, a bad value still activates a tool instead of doing
            ' nothing.
            Case Else
                mnuDrawOn_Click(sender, e)
        End Select
    End Sub
    ''' <summary>
    ''' Maps LastFunction to a painting-group handler. Valid codes run from 1 to 44, and 0 is not
    ''' listed.
    ''' </summary>
    Private Sub GetLastPaintFunction(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The sender and e passed in are forwarded as they are. The painting handler sees whatever
        ' object started the replay, not its own menu item.
        Select Case LastFunction
            Case 1
                mnuPaintBrushSmall_Click(sender, e)
            Case 2
                mnuPaintBrushMedium_Click(sender, e)
            Case 3
                mnuPaintBrushLarge_Click(sender, e)
            Case 4
                mnuPaintBrushLarger_Click(sender, e)
            Case 5
                mnuPaintBrush2Small_Click(sender, e)
            Case 6
                mnuPaintBrush2Medium_Click(sender, e)
            Case 7
                mnuPaintBrush2Large_Click(sender, e)
            Case 8
                mnuPaintBrush2Larger_Click(sender, e)
            Case 9
                mnuPaintingSoftSquare_Click(sender, e)
            Case 10
                mnuPaintChalkVeryLightly_Click(sender, e)
            Case 11
                mnuPaintChalkLightly_Click(sender, e)
            Case 12
                mnPaintChalkMedium_Click(sender, e)
            Case 13
                mnPaintChalkHard_Click(sender, e)
            Case 14
                mnuPaintChalkVeryHard_Click(sender, e)
            Case 15
                mnuPaintingKnifeZero_Click(sender, e)
            Case 16
                mnuPaintingKnife90_Click(sender, e)
            Case 17
                mnuPaintingSprayFine_Click(sender, e)
            Case 18
                mnuPaintingSprayThin_Click(sender, e)
            Case 19
                mnuPaintingSprayRegular_Click(sender, e)
            Case 20
                mnuPaintingSprayThick_Click(sender, e)
            Case 21
                mnuPaintingSprayPenWidth_Click(sender, e)
            Case 22
                mnuPaintingKnife2Zero_Click(sender, e)
            Case 23
                mnuPaintingKnife290_Click(sender, e)
            Case 24
                mnuPaintingSpray2Fine_Click(sender, e)
            Case 25
                mnuPaintingSpray2Thin_Click(sender, e)
            Case 26
                mnuPaintingSpray2Regular_Click(sender, e)
            Case 27
                mnuPaintingSpray2Thick_Click(sender, e)
            Case 28
                mnuPaintingSpray2PenWidth_Click(sender, e)
            Case 29
                mnuPaintingSprayColorsFine_Click(sender, e)
            Case 30
                mnuPaintingSprayColorsThin_Click(sender, e)
            Case 31
                mnuPaintingSprayColorsRegular_Click(sender, e)
            Case 32
                mnuPaintingSprayColorsThick_Click(sender, e)
            Case 33
                mnuPaintingSprayStreak_Click(sender, e)
            Case 34
                mnuPaintingPatterns_Click(sender, e)
            Case 35
                mnuPaintingObjects_Click(sender, e)
            ' Code 36 calls mnuDrawMultiColorPath_Click, the same handler as code 36 in the
            ' drawing table. Replaying 36 through either method gives the same tool.
            Case 36
                mnuDrawMultiColorPath_Click(sender, e)
            Case 37
                mnuPaintOilBrush_Click(sender, e)
            Case 38
                mnuPaintWater_Click(sender, e)
            Case 39
                mnuPaintingSprayTexturedSmall_Click(sender, e)
            Case 40
                mnuPaintingSprayTexturedMedium_Click(sender, e)
            Case 41
                mnuPaintingSprayTexturedLarge_Click(sender, e)
            Case 42
                mnuPaintingSprayTextured2Small_Click(sender, e)
            Case 43
                mnuPaintingSprayTextured2Medium_Click(sender, e)
            Case 44
                mnuPaintingSprayTextured2Large_Click(sender, e)
            ' Unlisted painting codes, including 0 and anything above 44, run the drawing handler
            ' mnuDrawOn_Click instead of any painting handler.
            Case Else
                mnuDrawOn_Click(sender, e)
        End Select

    End Sub
    ''' <summary>
    ''' Maps LastFunction to a shapes-group handler for codes 1 to 36. The codes come in runs of
    ''' related variants: 1–7 rectangles, 8–14 circles, 15–21 ellipses, 22–25 lines, then the single
    ''' shapes from 26 on.
    ''' </summary>
    Private Sub GetLastShapesFunction(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Codes are checked from the top, and each Case holds a single constant. A value such as
        ' 37, or 0, matches nothing and reaches Case Else.
        Select Case LastFunction
            Case 1
                mnuShapesRectangleOutline_Click(sender, e)
            Case 2
                mnuShapesRectangleSolid_Click(sender, e)
            Case 3
                mnuShapesR2ColorSurround_Click(sender, e)
            Case 4
                mnuShapesR2Horizontal_Click(sender, e)
            Case 5
                mnuShapesR2Vertical_Click(sender, e)
            Case 6
                mnuShapesR2Fore_Click(sender, e)
            Case 7
                mnuShapesR2Back_Click(sender, e)
            Case 8
                mnuShapesCircleOutline_Click(sender, e)
            Case 9
                mnuShapesCircleSolid_Click(sender, e)
            Case 10
                mnuShapesC2ColorSurround_Click(sender, e)
            Case 11
                mnuShapesC2Horizontal_Click(sender, e)
            Case 12
                mnuShapesC2Vertical_Click(sender, e)
            Case 13
                mnuShapesC2ForWard_Click(sender, e)
            Case 14
                mnuShapesC2BackWard_Click(sender, e)
            Case 15
                mnuShapesEllipseOutline_Click(sender, e)
            Case 16
                mnuShapesEllipseSolid_Click(sender, e)
            Case 17
                mnuShapesE2Surround_Click(sender, e)
            Case 18
                mnuShapesE2Horizontal_Click(sender, e)
            Case 19
                mnuShapesE2Vertical_Click(sender, e)
            Case 20
                mnuShapesE2ForWard_Click(sender, e)
            Case 21
                mnuShapesE2BackWard_Click(sender, e)
            Case 22
                mnuShapesLineOneColor_Click(sender, e)
            Case 23
                mnuShapesLineTwoColor_Click(sender, e)
            Case 24
                mnuShapesLineSoftEdges_Click(sender, e)
            Case 25
                mnuShapesLineSurround_Click(sender, e)
            Case 26
                mnuShapesBezierSingle_Click(sender, e)
            Case 27
                mnuShapesBezier3D_Click(sender, e)
            Case 28
                mnuShapesSizedCircle_Click(sender, e)
            Case 29
                mnuShapesSizedSquare_Click(sender, e)
            Case 30
                mnuShapesJustLines_Click(sender, e)
            Case 31
                mnuShapesTriangle_Click(sender, e)
            Case 32
                mnuShapesParallelogram_Click(sender, e)
            Case 33
                mnuShapesHearts_Click(sender, e)
            Case 34
                mnuShapesBaloonHearts_Click(sender, e)
            Case 35
                mnuShapesButterfly_Click(sender, e)
            Case 36
                mnuShapesClosedCurve_Click(sender, e)
            ' The shapes group shares the same fallback as the other groups, so an out-of-range
            ' shapes code switches to mnuDrawOn_Click rather than to a shape tool.
            Case Else
                mnuDrawOn_Click(sender, e)
        End Select

    End Sub
    ''' <summary>
    ''' Maps LastFunction to a things-group handler for codes 1 to 38. Some codes here call handlers
    ''' named for other menus.
    ''' </summary>
    Private Sub GetLastThingsFunction(ByVal sender As Object, ByVal e As System.EventArgs)
        Select Case LastFunction
            Case 1
                mnuThingsBushesThinOrig_Click(sender, e)
            Case 2
                mnuThingsBushesRegularOrig_Click(sender, e)
            Case 3
                mnuThingsBushesThickOrig_Click(sender, e)
            Case 4
                mnuThingsBushesThinLast_Click(sender, e)
            Case 5
                mnuThingsBushesRegularLast_Click(sender, e)
            Case 6
                mnuThingsBushesThickLast_Click(sender, e)
            ' Code 7 calls a painting-menu handler from inside the things table. Replaying 7
            ' through this method therefore runs mnuPaintingSoftTapered_Click.
            Case 7
                mnuPaintingSoftTapered_Click(sender, e)
            Case 8
                mnuThingsCloudsLight1_Click(sender, e)
            Case 9
                mnuThingsCloudsLight2_Click(sender, e)
            Case 10
                mnuThingsCloudsDark1_Click(sender, e)
            Case 11
                mnuThingsCloudsDark2_Click(sender, e)
            Case 12
                mnuThingsSmoothWWUSmall_Click(sender, e)
            Case 13
                mnuThingsSmoothWWUMedium_Click(sender, e)
            Case 14
                mnuThingsSmoothWWULarge_Click(sender, e)
            Case 15
                mnuThingsWWUSmall_Click(sender, e)
            Case 16
                mnuThingsWWUMedium_Click(sender, e)
            Case 17
                mnuThingsWWULarge_Click(sender, e)
            Case 18
                mnuThingsRipplesSmall_Click(sender, e)
            Case 19
                mnuThingsRipplesMedium_Click(sender, e)
            Case 20
                mnuThingsRipplesLarge_Click(sender, e)
            Case 21
                mnuThingsSnowLight_Click(sender, e)
            Case 22
                mnuThingsSnowMedium_Click(sender, e)
            Case 23
                mnuThingsSnowDark_Click(sender, e)
            Case 24
                mnuThingsHairStrandsShort_Click(sender, e)
            Case 25
                mnuThingsHairStrandsLonger_Click(sender, e)
            Case 26
                mnuThingsHairStraightRight_Click(sender, e)
            Case 27
                mnuThingsHairStraightLeft_Click(sender, e)
            Case 28
                mnuThingsHairCurlyRight_Click(sender, e)
            Case 29
                mnuThingsHairCurlyLeft_Click(sender, e)
            Case 30
                mnuThingsGrassShort_Click(sender, e)
            Case 31
                mnuThingsGrassTall_Click(sender, e)
            ' Code 32 likewise calls a drawing-menu handler, mnuDrawCircleOfLines_Click, even
            ' though it is listed among the things.
            Case 32
                mnuDrawCircleOfLines_Click(sender, e)
            Case 33
                mnuThingsDecorations_Click(sender, e)
            Case 34
                mnuThingsRandomLines_Click(sender, e)
            Case 35
                mnuThingsHolidayBalls_Click(sender, e)
            Case 36
                mnuThingsHolidayTwinkle_Click(sender, e)
            Case 37
                mnuThingsDecorationsII_Click(sender, e)
            Case 38
                mnuThingsClouds_Click(sender, e)
            ' Anything outside 1 to 38 runs mnuDrawOn_Click, the same fallback every group uses.
            Case Else
                mnuDrawOn_Click(sender, e)
        End Select


    End Sub
    ''' <summary>
    ''' Maps LastFunction to a text-group handler. This is the smallest table, with only codes 1 to
    ''' 5.
    ''' </summary>
    Private Sub GetLastTextFunction(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Because the range is so short, most stored values miss here. For example, a LastFunction
        ' of 12 kept from another group would not print text; it would fall through to
        ' mnuDrawOn_Click.
        Select Case LastFunction
            Case 1
                mnuPrintingOneColor_Click(sender, e)
            Case 2
                mnuPrintingTwoColor_Click(sender, e)
            Case 3
                mnuPrinting1colorDraw_Click(sender, e)
            Case 4
                mnuPrinting2colorDraw_Click(sender, e)
            Case 5
                mnuPrinting3D_Click(sender, e)
            ' Codes 0, negatives and anything from 6 upward all reach this branch, which leaves
            ' text mode and runs the plain drawing tool.
            Case Else
                mnuDrawOn_Click(sender, e)
        End Select

    End Sub
End Class
