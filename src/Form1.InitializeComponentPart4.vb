Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        '
        ' mnuShapesLineTriangle
        Me.mnuShapesLineTriangle.Index = 10
        Me.mnuShapesLineTriangle.Text = "Triangle Pointer"
        ' MenuItem61
        Me.MenuItem61.Index = 11
        Me.MenuItem61.Text = "-"
        ' MenuItem209
        Me.MenuItem209.Index = 12
        Me.MenuItem209.Text = "-"
        ' mnuShapesLineStraight
        Me.mnuShapesLineStraight.Index = 13
        Me.mnuShapesLineStraight.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShapesLineOneColor, Me.mnuShapesLineTwoColor, Me.MenuItem137, Me.mnuShapesLineSoftEdges, Me.mnuShapesLineSurround})
        Me.mnuShapesLineStraight.Text = "             Straight  LINE"
        ' mnuShapesLineOneColor
        Me.mnuShapesLineOneColor.Index = 0
        Me.mnuShapesLineOneColor.Text = "One Color"
        ' mnuShapesLineTwoColor
        Me.mnuShapesLineTwoColor.Index = 1
        Me.mnuShapesLineTwoColor.Text = "Two Colors"
        ' MenuItem137
        Me.MenuItem137.Index = 2
        Me.MenuItem137.Text = "-"
        ' mnuShapesLineSoftEdges
        Me.mnuShapesLineSoftEdges.Index = 3
        Me.mnuShapesLineSoftEdges.Text = "Soft Edges"
        ' mnuShapesLineSurround
        Me.mnuShapesLineSurround.Index = 4
        Me.mnuShapesLineSurround.Text = "Surround Color"
        ' MenuItem31
        Me.MenuItem31.Index = 14
        Me.MenuItem31.Text = "-"
        ' MenuItem219
        Me.MenuItem219.Index = 15
        Me.MenuItem219.Text = "-"
        ' mnuShapesAdjustableCurves
        Me.mnuShapesAdjustableCurves.Index = 16
        Me.mnuShapesAdjustableCurves.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem207, Me.mnuShapesQCurves, Me.MenuItem223, Me.mnuShapesClosedCurve, Me.MenuItem224, Me.mnuShapesBezierSingle, Me.mnuShapesBezier3D})
        Me.mnuShapesAdjustableCurves.Text = "      Adjustable    CURVES"
        ' MenuItem207
        Me.MenuItem207.Index = 0
        Me.MenuItem207.Text = "-"
        ' mnuShapesQCurves
        Me.mnuShapesQCurves.Index = 1
        Me.mnuShapesQCurves.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem66, Me.MenuItem78, Me.mnuShapesQcurve2, Me.mnuShapesQcurve3, Me.mnuShapesQcurve4, Me.mnuShapesQcurve5})
        Me.mnuShapesQCurves.Text = "Quick        CURVES"
        ' MenuItem66
        Me.MenuItem66.Index = 0
        Me.MenuItem66.Text = "-"
        ' MenuItem78
        Me.MenuItem78.Index = 1
        Me.MenuItem78.Text = "*Number DragPoints*"
        ' mnuShapesQcurve2
        Me.mnuShapesQcurve2.Index = 2
        Me.mnuShapesQcurve2.Text = "     2"
        ' mnuShapesQcurve3
        Me.mnuShapesQcurve3.Index = 3
        Me.mnuShapesQcurve3.Text = "     3"
        ' mnuShapesQcurve4
        Me.mnuShapesQcurve4.Index = 4
        Me.mnuShapesQcurve4.Text = "     4"
        ' mnuShapesQcurve5
        Me.mnuShapesQcurve5.Index = 5
        Me.mnuShapesQcurve5.Text = "     5"
        ' MenuItem223
        Me.MenuItem223.Index = 2
        Me.MenuItem223.Text = ""
        ' mnuShapesClosedCurve
        Me.mnuShapesClosedCurve.Index = 3
        Me.mnuShapesClosedCurve.Text = "Complex   CURVES"
        ' MenuItem224
        Me.MenuItem224.Index = 4
        Me.MenuItem224.Text = "-"
        ' mnuShapesBezierSingle
        Me.mnuShapesBezierSingle.Index = 5
        Me.mnuShapesBezierSingle.Text = "Bezier                    CURVES"
        ' mnuShapesBezier3D
        Me.mnuShapesBezier3D.Index = 6
        Me.mnuShapesBezier3D.Text = "Bezier Framework CURVES"
        ' MenuItem226
        Me.MenuItem226.Index = 17
        Me.MenuItem226.Text = ""
        ' mnuFixedHeading
        Me.mnuFixedHeading.Index = 18
        Me.mnuFixedHeading.OwnerDraw = True
        Me.mnuFixedHeading.Text = "***  REPEATABLE     SHAPES ***"
        ' MenuItem125
        Me.MenuItem125.Index = 19
        Me.MenuItem125.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem210, Me.mnuShapesSizedCircle, Me.mnuShapesSizedSquare, Me.mnuLineShapes})
        Me.MenuItem125.Text = "Type  Shapes"
        ' MenuItem210
        Me.MenuItem210.Index = 0
        Me.MenuItem210.Text = "-"
        ' mnuShapesSizedCircle
        Me.mnuShapesSizedCircle.Index = 1
        Me.mnuShapesSizedCircle.Text = "Circle    (  Pre-Sized To Pen Width )"
        ' mnuShapesSizedSquare
        Me.mnuShapesSizedSquare.Index = 2
        Me.mnuShapesSizedSquare.Text = "Square  ( Pre-Sized To Pen Width )"
        ' mnuLineShapes
        Me.mnuLineShapes.Index = 3
        Me.mnuLineShapes.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuClickLineHeading, Me.mnuShapesJustLines, Me.mnuShapesRestartJustLines, Me.MenuItem64, Me.mnuSidesHeading, Me.mnuShapesTriangle, Me.mnuShapesParallelogram})
        Me.mnuLineShapes.Text = "LINE  Shapes"
        ' mnuClickLineHeading
        Me.mnuClickLineHeading.Index = 0
        Me.mnuClickLineHeading.OwnerDraw = True
        Me.mnuClickLineHeading.Text = "***  Draw/Click Next Line ***"
        ' mnuShapesJustLines
        Me.mnuShapesJustLines.Index = 1
        Me.mnuShapesJustLines.Text = "Connecting  Lines"
        ' mnuShapesRestartJustLines
        Me.mnuShapesRestartJustLines.Index = 2
        Me.mnuShapesRestartJustLines.Text = "Restart  Lines Series"
        ' MenuItem64
        Me.MenuItem64.Index = 3
        Me.MenuItem64.Text = "-"
        ' mnuSidesHeading
        Me.mnuSidesHeading.Index = 4
        Me.mnuSidesHeading.OwnerDraw = True
        Me.mnuSidesHeading.Text = "***  Draw or Click 2 Sides ***"
        ' mnuShapesTriangle
        Me.mnuShapesTriangle.Index = 5
        Me.mnuShapesTriangle.Text = "Triangle"
        ' mnuShapesParallelogram
        Me.mnuShapesParallelogram.Index = 6
        Me.mnuShapesParallelogram.Text = "Parallelogram"
        ' MenuItem116
        Me.MenuItem116.Index = 20
        Me.MenuItem116.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShapesSetOutline, Me.mnuShapesSetSolid, Me.mnuShapesSetBlend, Me.mnuShapesSetStripes, Me.mnuShapesSetSurround, Me.mnuShapesSetMulti})
        Me.MenuItem116.Text = "COLOR TYPE  For ^^ Shapes  "
        ' mnuShapesSetOutline
        Me.mnuShapesSetOutline.Checked = True
        Me.mnuShapesSetOutline.Index = 0
        Me.mnuShapesSetOutline.Text = "Outline"
        ' mnuShapesSetSolid
        Me.mnuShapesSetSolid.Index = 1
        Me.mnuShapesSetSolid.Text = "Solid Color "
        ' mnuShapesSetBlend
        Me.mnuShapesSetBlend.Index = 2
        Me.mnuShapesSetBlend.Text = "Blend Colors"
        ' mnuShapesSetStripes
        Me.mnuShapesSetStripes.Index = 3
        Me.mnuShapesSetStripes.Text = "Stripes"
        ' mnuShapesSetSurround
        Me.mnuShapesSetSurround.Index = 4
        Me.mnuShapesSetSurround.Text = "Surround"
        ' mnuShapesSetMulti
        Me.mnuShapesSetMulti.Index = 5
        Me.mnuShapesSetMulti.Text = "Multi Color"
        ' mnuThings
        Me.mnuThings.Index = 10
        Me.mnuThings.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem79, Me.MenuItem80, Me.mnuThingsBushHeading1, Me.mnuThingsBushHeading2, Me.mnuBushes, Me.mnuBushesLast, Me.MenuItem95, Me.mnuThingsTaperSmallLarge, Me.mnuThingsTaperLargeSmall, Me.mnuThingsTaperedBlend, Me.MenuItem120, Me.mnuThingsCartoonClouds, Me.MenuItem89, Me.mnuThingsCloudHeading, Me.mnuThingsCloudsRoundOrig, Me.mnuThingsClouds, Me.MenuItem134, Me.mnuThingsHoliday, Me.MenuItem167, Me.mnuThingsWWHeading, Me.mnuWaterWavesSmooth, Me.mnuWaterWavesRough, Me.mnuThingsWWcolors, Me.MenuItem164, Me.mnuThingsRipples, Me.MenuItem106, Me.mnuThingsSnow, Me.MenuItem182, Me.mnuThingsGrassHeading, Me.mnuThingsHairStrands, Me.mnuThingsHairStraight, Me.mnuThingsHairCurly, Me.MenuItem19, Me.mnuThingsGrass, Me.mnuDrawCircleOfLines, Me.mnuThingsFan})
        Me.mnuThings.OwnerDraw = True
        Me.mnuThings.Text = "&Things"
        ' MenuItem79
        Me.MenuItem79.Index = 0
        Me.MenuItem79.Text = "-"
        ' MenuItem80
        Me.MenuItem80.Index = 1
        Me.MenuItem80.Text = "-"
        ' mnuThingsBushHeading1
        Me.mnuThingsBushHeading1.Index = 2
        Me.mnuThingsBushHeading1.OwnerDraw = True
        Me.mnuThingsBushHeading1.Text = "*Branches/Limbs=Previous Color*"
        ' mnuThingsBushHeading2
        Me.mnuThingsBushHeading2.Index = 3
        Me.mnuThingsBushHeading2.OwnerDraw = True
        Me.mnuThingsBushHeading2.Text = " Leaves/Flowers = Current Color"
        ' mnuBushes
        Me.mnuBushes.Index = 4
        Me.mnuBushes.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuThingsBushesThinOrig, Me.mnuThingsBushesRegularOrig, Me.mnuThingsBushesThickOrig})
        Me.mnuBushes.Text = "Bushes / Trees Original Colors"
        Me.mnuBushes.Visible = False
        ' mnuThingsBushesThinOrig
        Me.mnuThingsBushesThinOrig.Index = 0
        Me.mnuThingsBushesThinOrig.Text = "Thin Paint"
        ' mnuThingsBushesRegularOrig
        Me.mnuThingsBushesRegularOrig.Index = 1
        Me.mnuThingsBushesRegularOrig.Text = "Regular Paint"
        ' mnuThingsBushesThickOrig
        Me.mnuThingsBushesThickOrig.Index = 2
        Me.mnuThingsBushesThickOrig.Text = "Thick Paint"
        ' mnuBushesLast
        Me.mnuBushesLast.Index = 5
        Me.mnuBushesLast.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuThingsBushesThinLast, Me.mnuThingsBushesRegularLast, Me.mnuThingsBushesThickLast})
        Me.mnuBushesLast.Text = "Bushes / Trees"
        ' mnuThingsBushesThinLast
        Me.mnuThingsBushesThinLast.Index = 0
        Me.mnuThingsBushesThinLast.Text = "Thin Paint"
        ' mnuThingsBushesRegularLast
        Me.mnuThingsBushesRegularLast.Index = 1
        Me.mnuThingsBushesRegularLast.Text = "Regular Paint"
        ' mnuThingsBushesThickLast
        Me.mnuThingsBushesThickLast.Index = 2
        Me.mnuThingsBushesThickLast.Text = "Thick Paint"
        ' MenuItem95
        Me.MenuItem95.Index = 6
        Me.MenuItem95.Text = "-"
        ' mnuThingsTaperSmallLarge
        Me.mnuThingsTaperSmallLarge.Index = 7
        Me.mnuThingsTaperSmallLarge.Text = "Tapered Stroke (Small  > Large)"
        ' mnuThingsTaperLargeSmall
        Me.mnuThingsTaperLargeSmall.Index = 8
        Me.mnuThingsTaperLargeSmall.Text = "Tapered Stroke (Large > Small)"
        ' mnuThingsTaperedBlend
        Me.mnuThingsTaperedBlend.Index = 9
        Me.mnuThingsTaperedBlend.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuThingsTaperedBlendSlow, Me.mnuThingsTaperedBlendMedium, Me.mnuThingsTaperedBlendFast})
        Me.mnuThingsTaperedBlend.Text = "Tapered Blended (Cur>Prev)"
        Me.mnuThingsTaperedBlend.Visible = False
        ' mnuThingsTaperedBlendSlow
        Me.mnuThingsTaperedBlendSlow.Index = 0
        Me.mnuThingsTaperedBlendSlow.Text = "Slow"
        ' mnuThingsTaperedBlendMedium
        Me.mnuThingsTaperedBlendMedium.Index = 1
        Me.mnuThingsTaperedBlendMedium.Text = "Medium"
        ' mnuThingsTaperedBlendFast
        Me.mnuThingsTaperedBlendFast.Index = 2
        Me.mnuThingsTaperedBlendFast.Text = "Fast"
        ' MenuItem120
        Me.MenuItem120.Index = 10
        Me.MenuItem120.Text = "-"
        ' mnuThingsCartoonClouds
        Me.mnuThingsCartoonClouds.Index = 11
        Me.mnuThingsCartoonClouds.Text = "CartoonClouds"
        ' MenuItem89
        Me.MenuItem89.Index = 12
        Me.MenuItem89.Text = "-"
        ' mnuThingsCloudHeading
        Me.mnuThingsCloudHeading.Index = 13
        Me.mnuThingsCloudHeading.OwnerDraw = True
        Me.mnuThingsCloudHeading.Text = "* Cloud Colors Are Fixed *"
        Me.mnuThingsCloudHeading.Visible = False
        ' mnuThingsCloudsRoundOrig
        Me.mnuThingsCloudsRoundOrig.Index = 14
        Me.mnuThingsCloudsRoundOrig.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuThingsCloudsLight1, Me.mnuThingsCloudsLight2, Me.mnuThingsCloudsDark1, Me.mnuThingsCloudsDark2})
        Me.mnuThingsCloudsRoundOrig.Text = "Clouds / Fog / Smoke"
        Me.mnuThingsCloudsRoundOrig.Visible = False
        ' mnuThingsCloudsLight1
        Me.mnuThingsCloudsLight1.Index = 0
        Me.mnuThingsCloudsLight1.Text = "Light 1"
        ' mnuThingsCloudsLight2
        Me.mnuThingsCloudsLight2.Index = 1
        Me.mnuThingsCloudsLight2.Text = "Light 2"
        ' mnuThingsCloudsDark1
        Me.mnuThingsCloudsDark1.Index = 2
        Me.mnuThingsCloudsDark1.Text = "Dark 1"
        ' mnuThingsCloudsDark2
        Me.mnuThingsCloudsDark2.Index = 3
        Me.mnuThingsCloudsDark2.Text = "Dark 2"
        ' mnuThingsClouds
        Me.mnuThingsClouds.Index = 15
        Me.mnuThingsClouds.Text = "Clouds"
        ' MenuItem134
        Me.MenuItem134.Index = 16
        Me.MenuItem134.Text = "-"
        ' mnuThingsHoliday
        Me.mnuThingsHoliday.Index = 17
        Me.mnuThingsHoliday.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem187, Me.mnuThingsDecorations, Me.mnuThingsDecorationsII, Me.mnuThingsHolidayBalls, Me.mnuThingsHolidayTwinkle})
        Me.mnuThingsHoliday.Text = "Holiday Decorations  2 Colors"
        ' MenuItem187
        Me.MenuItem187.Index = 0
        Me.MenuItem187.Text = "-"
        ' mnuThingsDecorations
        Me.mnuThingsDecorations.Index = 1
        Me.mnuThingsDecorations.Text = "Holiday I"
        ' mnuThingsDecorationsII
        Me.mnuThingsDecorationsII.Index = 2
        Me.mnuThingsDecorationsII.Text = "Holiday II"
        ' mnuThingsHolidayBalls
        Me.mnuThingsHolidayBalls.Index = 3
        Me.mnuThingsHolidayBalls.Text = "Holiday Balls"
        ' mnuThingsHolidayTwinkle
        Me.mnuThingsHolidayTwinkle.Index = 4
        Me.mnuThingsHolidayTwinkle.Text = "Holiday Twikle"
        ' MenuItem167
        Me.MenuItem167.Index = 18
        Me.MenuItem167.Text = "-"
        ' mnuThingsWWHeading
        Me.mnuThingsWWHeading.Index = 19
        Me.mnuThingsWWHeading.OwnerDraw = True
        Me.mnuThingsWWHeading.Text = "* Uses Curr / Previous Colors *"
        Me.mnuThingsWWHeading.Visible = False
        ' mnuWaterWavesSmooth
        Me.mnuWaterWavesSmooth.Index = 20
        Me.mnuWaterWavesSmooth.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuThingsSmoothWWUSmall, Me.mnuThingsSmoothWWUMedium, Me.mnuThingsSmoothWWULarge})
        Me.mnuWaterWavesSmooth.Text = "Water Waves (Smooth Water)"
        ' mnuThingsSmoothWWUSmall
        Me.mnuThingsSmoothWWUSmall.Index = 0
        Me.mnuThingsSmoothWWUSmall.Text = "Small"
        ' mnuThingsSmoothWWUMedium
        Me.mnuThingsSmoothWWUMedium.Index = 1
        Me.mnuThingsSmoothWWUMedium.Text = "Medium"
        ' mnuThingsSmoothWWULarge
        Me.mnuThingsSmoothWWULarge.Index = 2
        Me.mnuThingsSmoothWWULarge.Text = "Large"
        ' mnuWaterWavesRough
        Me.mnuWaterWavesRough.Index = 21
        Me.mnuWaterWavesRough.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuThingsWWUSmall, Me.mnuThingsWWUMedium, Me.mnuThingsWWULarge})
        Me.mnuWaterWavesRough.Text = "Water Waves ( Rough Water )"
        ' mnuThingsWWUSmall
        Me.mnuThingsWWUSmall.Index = 0
        Me.mnuThingsWWUSmall.Text = "Small"
        ' mnuThingsWWUMedium
        Me.mnuThingsWWUMedium.Index = 1
        Me.mnuThingsWWUMedium.Text = "Medium"
        ' mnuThingsWWULarge
        Me.mnuThingsWWULarge.Index = 2
        Me.mnuThingsWWULarge.Text = "Large"
        ' mnuThingsWWcolors
        Me.mnuThingsWWcolors.Index = 22
        Me.mnuThingsWWcolors.Text = "Return Waves To Original Colors"
        Me.mnuThingsWWcolors.Visible = False
        ' MenuItem164
        Me.MenuItem164.Index = 23
        Me.MenuItem164.Text = "-"
        ' mnuThingsRipples
        Me.mnuThingsRipples.Index = 24
        Me.mnuThingsRipples.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuThingsRipplesSmall, Me.mnuThingsRipplesMedium, Me.mnuThingsRipplesLarge})
        Me.mnuThingsRipples.Text = "Ocean Breakers/Stream Ripples"
        ' mnuThingsRipplesSmall
        Me.mnuThingsRipplesSmall.Index = 0
        Me.mnuThingsRipplesSmall.Text = "Small"
        ' mnuThingsRipplesMedium
        Me.mnuThingsRipplesMedium.Index = 1
        Me.mnuThingsRipplesMedium.Text = "Medium"
        ' mnuThingsRipplesLarge
        Me.mnuThingsRipplesLarge.Index = 2
        Me.mnuThingsRipplesLarge.Text = "Large"
        ' MenuItem106
        Me.MenuItem106.Index = 25
        Me.MenuItem106.Text = "-"
        ' mnuThingsSnow
        Me.mnuThingsSnow.Index = 26
        Me.mnuThingsSnow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuThingsSnowLight, Me.mnuThingsSnowMedium, Me.mnuThingsSnowDark})
        Me.mnuThingsSnow.Text = "Snow "
        ' mnuThingsSnowLight
        Me.mnuThingsSnowLight.Index = 0
        Me.mnuThingsSnowLight.Text = "Light     Snow"
        ' mnuThingsSnowMedium
        Me.mnuThingsSnowMedium.Index = 1
        Me.mnuThingsSnowMedium.Text = "Medium  Snow"
        ' mnuThingsSnowDark
        Me.mnuThingsSnowDark.Index = 2
        Me.mnuThingsSnowDark.Text = "Dark      Snow"
        ' MenuItem182
        Me.MenuItem182.Index = 27
        Me.MenuItem182.Text = "-"
        ' mnuThingsGrassHeading
        Me.mnuThingsGrassHeading.Index = 28
        Me.mnuThingsGrassHeading.OwnerDraw = True
        Me.mnuThingsGrassHeading.Text = "* Uses Current Color Only *"
        Me.mnuThingsGrassHeading.Visible = False
        ' mnuThingsHairStrands
        Me.mnuThingsHairStrands.Index = 29
        Me.mnuThingsHairStrands.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuThingsHairStrandsShort, Me.mnuThingsHairStrandsLonger})
        Me.mnuThingsHairStrands.Text = "Hair - Strands / Ocean Swells"
        Me.mnuThingsHairStrands.Visible = False
        ' mnuThingsHairStrandsShort
        Me.mnuThingsHairStrandsShort.Index = 0
        Me.mnuThingsHairStrandsShort.Text = "Narrow"
        ' mnuThingsHairStrandsLonger
        Me.mnuThingsHairStrandsLonger.Index = 1
        Me.mnuThingsHairStrandsLonger.Text = "Wide"
        ' mnuThingsHairStraight
        Me.mnuThingsHairStraight.Index = 30
        Me.mnuThingsHairStraight.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuThingsHairStraightRight, Me.mnuThingsHairStraightLeft})
        Me.mnuThingsHairStraight.Text = "Hair - Straight"
        Me.mnuThingsHairStraight.Visible = False
        ' mnuThingsHairStraightRight
        Me.mnuThingsHairStraightRight.Index = 0
        Me.mnuThingsHairStraightRight.Text = "Hair  Right Side"
        ' mnuThingsHairStraightLeft
        Me.mnuThingsHairStraightLeft.Index = 1
        Me.mnuThingsHairStraightLeft.Text = "Hair  Left Side"
        ' mnuThingsHairCurly
        Me.mnuThingsHairCurly.Index = 31
        Me.mnuThingsHairCurly.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuThingsHairCurlyRight, Me.mnuThingsHairCurlyLeft})
        Me.mnuThingsHairCurly.Text = "Hair - Curly"
        Me.mnuThingsHairCurly.Visible = False
        ' mnuThingsHairCurlyRight
        Me.mnuThingsHairCurlyRight.Index = 0
        Me.mnuThingsHairCurlyRight.Text = "Right Side"
        ' mnuThingsHairCurlyLeft
        Me.mnuThingsHairCurlyLeft.Index = 1
        Me.mnuThingsHairCurlyLeft.Text = "Left Side"
        ' MenuItem19
        Me.MenuItem19.Index = 32
        Me.MenuItem19.Text = "-"
        ' mnuThingsGrass
        Me.mnuThingsGrass.Index = 33
        Me.mnuThingsGrass.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuThingsGrassShort, Me.mnuThingsGrassTall})
        Me.mnuThingsGrass.Text = "Grass"
        Me.mnuThingsGrass.Visible = False
        ' mnuThingsGrassShort
        Me.mnuThingsGrassShort.Index = 0
        Me.mnuThingsGrassShort.Text = "Short"
        ' mnuThingsGrassTall
        Me.mnuThingsGrassTall.Index = 1
        Me.mnuThingsGrassTall.Text = "Tall"
        ' mnuDrawCircleOfLines
        Me.mnuDrawCircleOfLines.Index = 34
        Me.mnuDrawCircleOfLines.Text = "Grass Textured         2 Colors"
        ' mnuThingsFan
        Me.mnuThingsFan.Index = 35
        Me.mnuThingsFan.Text = "Fan / Palm Fronds"
        ' mnuTrace
        Me.mnuTrace.Index = 11
        Me.mnuTrace.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem55, Me.MenuItem51, Me.MenuItem9, Me.mnuTraceHeading1, Me.mnuTraceHeading2, Me.MenuItem35, Me.mnuTraceDoTrace, Me.MenuItem49, Me.mnuTraceHeading3, Me.MenuItem37, Me.mnuTraceGetImage, Me.MenuItem42, Me.mnuPicSeeThroughHeading, Me.MenuItem96, Me.mnuTraceOpacity, Me.MenuItem91, Me.mnuTraceHeading32, Me.mnuPicViewBackDrop, Me.MenuItem43, Me.mnuTraceHeading4, Me.MenuItem94, Me.mnuTraceOFF})
        Me.mnuTrace.OwnerDraw = True
        Me.mnuTrace.Text = "T&RACE"
        ' MenuItem55
        Me.MenuItem55.Index = 0
        Me.MenuItem55.Text = "-"
        ' MenuItem51
        Me.MenuItem51.Index = 1
        Me.MenuItem51.Text = ""
        ' MenuItem9
        Me.MenuItem9.Index = 2
        Me.MenuItem9.Text = "-"
        ' mnuTraceHeading1
        Me.mnuTraceHeading1.Index = 3
        Me.mnuTraceHeading1.OwnerDraw = True
        Me.mnuTraceHeading1.Text = "***SCREEN BECOMES TRANSPARENT AND***"
        ' mnuTraceHeading2
        Me.mnuTraceHeading2.Index = 4
        Me.mnuTraceHeading2.OwnerDraw = True
        Me.mnuTraceHeading2.Text = "   **PICTURE BENEATH CAN BE TRACED**"
        ' MenuItem35
        Me.MenuItem35.Index = 5
        Me.MenuItem35.Text = ""
        ' mnuTraceDoTrace
        Me.mnuTraceDoTrace.Index = 6
        Me.mnuTraceDoTrace.Text = "                  Turn ON  Transparency"
        ' MenuItem49
        Me.MenuItem49.Index = 7
        Me.MenuItem49.Text = "-"
        ' mnuTraceHeading3
        Me.mnuTraceHeading3.Index = 8
        Me.mnuTraceHeading3.OwnerDraw = True
        Me.mnuTraceHeading3.Text = "***USE TO OBTAIN ACCESS TO TRACE IMAGE***"
        ' MenuItem37
        Me.MenuItem37.Index = 9
        Me.MenuItem37.Text = ""
        ' mnuTraceGetImage
        Me.mnuTraceGetImage.Index = 10
        Me.mnuTraceGetImage.Text = "                      Get Trace Image"
        ' MenuItem42
        Me.MenuItem42.Index = 11
        Me.MenuItem42.Text = "-"
        ' mnuPicSeeThroughHeading
        Me.mnuPicSeeThroughHeading.Index = 12
        Me.mnuPicSeeThroughHeading.OwnerDraw = True
        Me.mnuPicSeeThroughHeading.Text = "***ADJUST OPACITY FOR TRACING*** "
        ' MenuItem96
        Me.MenuItem96.Index = 13
        Me.MenuItem96.Text = ""
        ' mnuTraceOpacity
        Me.mnuTraceOpacity.Index = 14
        Me.mnuTraceOpacity.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTraceHigh, Me.mnuTraceMedium, Me.mnuTraceLow})
        Me.mnuTraceOpacity.Text = "                      Set Transparency"
        ' mnuTraceHigh
        Me.mnuTraceHigh.Index = 0
        Me.mnuTraceHigh.Text = "High"
        ' mnuTraceMedium
        Me.mnuTraceMedium.Checked = True
        Me.mnuTraceMedium.Index = 1
        Me.mnuTraceMedium.Text = "Medium"
        ' mnuTraceLow
        Me.mnuTraceLow.Index = 2
        Me.mnuTraceLow.Text = "Low"
        ' MenuItem91
        Me.MenuItem91.Index = 15
        Me.MenuItem91.Text = "-"
        ' mnuTraceHeading32
        Me.mnuTraceHeading32.Index = 16
        Me.mnuTraceHeading32.OwnerDraw = True
        Me.mnuTraceHeading32.Text = "**CHANGE IMAGE SEEN BEHIND TRACE IMAGE**"
        ' mnuPicViewBackDrop
        Me.mnuPicViewBackDrop.Index = 17
        Me.mnuPicViewBackDrop.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPicWhite, Me.mnuPicBlack, Me.mnuPicBlue, Me.mnuPicBrown, Me.mnuPicChocolate, Me.mnuPicGray, Me.mnuPicTan, Me.mnuPicTeal, Me.mnuPicTomato})
        Me.mnuPicViewBackDrop.Text = "                   Select BackDrop  Color"
        ' mnuPicWhite
        Me.mnuPicWhite.Checked = True
        Me.mnuPicWhite.Index = 0
        Me.mnuPicWhite.Text = "White"
        ' mnuPicBlack
        Me.mnuPicBlack.Index = 1
        Me.mnuPicBlack.Text = "Black"
        ' mnuPicBlue
        Me.mnuPicBlue.Index = 2
        Me.mnuPicBlue.Text = "Blue"
        ' mnuPicBrown
        Me.mnuPicBrown.Index = 3
        Me.mnuPicBrown.Text = "Brown"
        ' mnuPicChocolate
        Me.mnuPicChocolate.Index = 4
        Me.mnuPicChocolate.Text = "Chocolate"
        ' mnuPicGray
        Me.mnuPicGray.Index = 5
        Me.mnuPicGray.Text = "Gray"
        ' mnuPicTan
        Me.mnuPicTan.Index = 6
        Me.mnuPicTan.Text = "Tan"
        ' mnuPicTeal
        Me.mnuPicTeal.Index = 7
        Me.mnuPicTeal.Text = "Teal"
        ' mnuPicTomato
        Me.mnuPicTomato.Index = 8
        Me.mnuPicTomato.Text = "Tomato"
        ' MenuItem43
        Me.MenuItem43.Index = 18
        Me.MenuItem43.Text = "-"
        ' mnuTraceHeading4
        Me.mnuTraceHeading4.Index = 19
        Me.mnuTraceHeading4.OwnerDraw = True
        Me.mnuTraceHeading4.Text = "**RETURN    TO   REGULAR   SCREEN   DRAWING**"
        ' MenuItem94
        Me.MenuItem94.Index = 20
        Me.MenuItem94.Text = ""
        Me.MenuItem94.Visible = False
        ' mnuTraceOFF
        Me.mnuTraceOFF.Index = 21
        Me.mnuTraceOFF.Text = "        Turn OFF Transparency Trace Method"
        ' mnuPrinting
        Me.mnuPrinting.Index = 12
        Me.mnuPrinting.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem71, Me.mnuPrintEnterHeading, Me.MenuItem70, Me.mnuPrintingEnterText, Me.MenuItem1, Me.mnuPrintprintHeading, Me.MenuItem10, Me.mnuPrintingOneColor, Me.mnuPrintingTwoColor, Me.MenuItem76, Me.mnuPrinting3D, Me.mnuPrintDrawHeading, Me.MenuItem185, Me.mnuPrinting1colorDraw, Me.mnuPrinting2colorDraw, Me.mnuPrintFontHeading, Me.MenuItem29, Me.mnuPrintingFont, Me.mnuPrintWidthHeading, Me.MenuItem62, Me.mnuPrintingSize})
        Me.mnuPrinting.OwnerDraw = True
        Me.mnuPrinting.Text = "TE&XT"
        ' MenuItem71
        Me.MenuItem71.Index = 0
        Me.MenuItem71.Text = "-"
        ' mnuPrintEnterHeading
        Me.mnuPrintEnterHeading.Index = 1
        Me.mnuPrintEnterHeading.OwnerDraw = True
        Me.mnuPrintEnterHeading.Text = "*** TEXT Will Remain Until Replaced ***"
        ' MenuItem70
        Me.MenuItem70.Index = 2
        Me.MenuItem70.Text = ""
        ' mnuPrintingEnterText
        Me.mnuPrintingEnterText.Index = 3
        Me.mnuPrintingEnterText.Text = "          ENTER  NEW  PRINT  TEXT"
        ' MenuItem1
        Me.MenuItem1.Index = 4
        Me.MenuItem1.Text = ""
        ' mnuPrintprintHeading
        Me.mnuPrintprintHeading.Index = 5
        Me.mnuPrintprintHeading.OwnerDraw = True
        Me.mnuPrintprintHeading.Text = "*** MOVE MOUSE TO PRINT ***"
        ' MenuItem10
        Me.MenuItem10.Index = 6
        Me.MenuItem10.Text = ""
        ' mnuPrintingOneColor
        Me.mnuPrintingOneColor.Index = 7
        Me.mnuPrintingOneColor.Text = "         Print Text One Color"
        ' mnuPrintingTwoColor
        Me.mnuPrintingTwoColor.Index = 8
        Me.mnuPrintingTwoColor.Text = "         Print Text Two Color"
        ' MenuItem76
        Me.MenuItem76.Index = 9
        Me.MenuItem76.Text = "-"
        ' mnuPrinting3D
        Me.mnuPrinting3D.Index = 10
        Me.mnuPrinting3D.Text = "         Print Text with 3D Letters"
        ' mnuPrintDrawHeading
        Me.mnuPrintDrawHeading.Index = 11
        Me.mnuPrintDrawHeading.OwnerDraw = True
        Me.mnuPrintDrawHeading.Text = "*** MAKE YOUR OWN BRUSHES ***"
        ' MenuItem185
        Me.MenuItem185.Index = 12
        Me.MenuItem185.Text = ""
        ' mnuPrinting1colorDraw
        Me.mnuPrinting1colorDraw.Index = 13
        Me.mnuPrinting1colorDraw.Text = "       Draw With Text One Color"
        ' mnuPrinting2colorDraw
        Me.mnuPrinting2colorDraw.Index = 14
        Me.mnuPrinting2colorDraw.Text = "       Draw With Text Two Colors"
        ' mnuPrintFontHeading
        Me.mnuPrintFontHeading.Index = 15
        Me.mnuPrintFontHeading.OwnerDraw = True
        Me.mnuPrintFontHeading.Text = "*** CALLS STANDARD FONT FORMS ***"
        ' MenuItem29
        Me.MenuItem29.Index = 16
        Me.MenuItem29.Text = ""
        ' mnuPrintingFont
        Me.mnuPrintingFont.Index = 17
        Me.mnuPrintingFont.Text = "                    Change  Font"
        ' mnuPrintWidthHeading
        Me.mnuPrintWidthHeading.Index = 18
        Me.mnuPrintWidthHeading.OwnerDraw = True
        Me.mnuPrintWidthHeading.Text = "*** CHANGE PEN WIDTH FIRST ***"
        ' MenuItem62
        Me.MenuItem62.Index = 19
        Me.MenuItem62.Text = ""
        ' mnuPrintingSize
        Me.mnuPrintingSize.Index = 20
        Me.mnuPrintingSize.Text = "    Set FontSize to Current Width"
        ' mnuScreenFillTop
        Me.mnuScreenFillTop.Index = 13
        Me.mnuScreenFillTop.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem33, Me.MenuItem34, Me.mnuFillTot1Heading, Me.mnuFillTot2Heading, Me.mnuFillTot3Heading, Me.mnuScreenFill, Me.MenuItem39, Me.mnuFillSome2Heading, Me.mnuFillFill, Me.MenuItem41, Me.mnuFillPath1Heading, Me.mnuFillPath2Heading, Me.mnuScreenFillPath, Me.MenuItem97, Me.MenuItem155, Me.MenuItem157, Me.mnuFillResume})
        Me.mnuScreenFillTop.OwnerDraw = True
        Me.mnuScreenFillTop.Text = "Fi&LL"
        ' MenuItem33
        Me.MenuItem33.Index = 0
        Me.MenuItem33.Text = "-"
        ' MenuItem34
        Me.MenuItem34.Index = 1
        Me.MenuItem34.Text = "-"
        ' mnuFillTot1Heading
        Me.mnuFillTot1Heading.Index = 2
        Me.mnuFillTot1Heading.OwnerDraw = True
        Me.mnuFillTot1Heading.Text = " ***  Screen and BackGround Are ***"
        ' mnuFillTot2Heading
        Me.mnuFillTot2Heading.Index = 3
        Me.mnuFillTot2Heading.OwnerDraw = True
        Me.mnuFillTot2Heading.Text = "** Changed To The  Current Color**"
        ' mnuFillTot3Heading
        Me.mnuFillTot3Heading.Index = 4
        Me.mnuFillTot3Heading.OwnerDraw = True
        Me.mnuFillTot3Heading.Text = " "" CLICK  Anywhere On The Screen*"
        ' mnuScreenFill
        Me.mnuScreenFill.Index = 5
        Me.mnuScreenFill.Text = "              FILL  TOTAL   SCREEN"
        ' MenuItem39
        Me.MenuItem39.Index = 6
        Me.MenuItem39.Text = "-"
        ' mnuFillSome2Heading
        Me.mnuFillSome2Heading.Index = 7
        Me.mnuFillSome2Heading.OwnerDraw = True
        Me.mnuFillSome2Heading.Text = "** Change Color Clicked To Current Colpr** "
        ' mnuFillFill
        Me.mnuFillFill.Index = 8
        Me.mnuFillFill.Text = "              FILL - CLOSED  AREA"
        ' MenuItem41
        Me.MenuItem41.Index = 9
        Me.MenuItem41.Text = "-"
        ' mnuFillPath1Heading
        Me.mnuFillPath1Heading.Index = 10
        Me.mnuFillPath1Heading.OwnerDraw = True
        Me.mnuFillPath1Heading.Text = "*** Trace Path To Fill With Current Color ***"
        ' mnuFillPath2Heading
        Me.mnuFillPath2Heading.Index = 11
        Me.mnuFillPath2Heading.OwnerDraw = True
        Me.mnuFillPath2Heading.Text = "                 ** Fill Closed Area**"
        ' mnuScreenFillPath
        Me.mnuScreenFillPath.Index = 12
        Me.mnuScreenFillPath.Text = "               DRAW PATH  and  FILL"
        ' MenuItem97
        Me.MenuItem97.Index = 13
        Me.MenuItem97.Text = "-"
        ' MenuItem155
        Me.MenuItem155.Index = 14
        Me.MenuItem155.Text = "-"
        ' MenuItem157
        Me.MenuItem157.Index = 15
        Me.MenuItem157.Text = "-"
        ' mnuFillResume
        Me.mnuFillResume.Index = 16
        Me.mnuFillResume.Text = "          RESUME   Previous  Function"
        ' mnuHelp
        Me.mnuHelp.Index = 14
        Me.mnuHelp.OwnerDraw = True
        Me.mnuHelp.Text = "&Help"
        ' Button1
        Me.Button1.Location = New System.Drawing.Point(344, 216)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(48, 23)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Darker"
        Me.Button1.Visible = False
        ' Button2
        Me.Button2.Location = New System.Drawing.Point(472, 216)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(79, 23)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Button2"
        Me.Button2.Visible = False
        ' Button3
        Me.Button3.Location = New System.Drawing.Point(272, 24)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(64, 32)
        Me.Button3.TabIndex = 16
        Me.Button3.Visible = False
        ' sdlgImage
        Me.sdlgImage.FilterIndex = 3
        ' picHold
        Me.picHold.Location = New System.Drawing.Point(256, 144)
        Me.picHold.Name = "picHold"
        Me.picHold.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHold.TabIndex = 19
        Me.picHold.TabStop = False
        Me.picHold.Visible = False
        ' Button4
        Me.Button4.Location = New System.Drawing.Point(64, 512)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(720, 23)
        Me.Button4.TabIndex = 31
        Me.Button4.Text = "Button4"
        Me.Button4.Visible = False
        ' MenuItem28
        Me.MenuItem28.Index = -1
        Me.MenuItem28.Text = ""
        ' CopyHold
        Me.CopyHold.Location = New System.Drawing.Point(384, 144)
        Me.CopyHold.Name = "CopyHold"
        Me.CopyHold.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CopyHold.TabIndex = 39
        Me.CopyHold.TabStop = False
        Me.CopyHold.Visible = False
        ' PrintPreviewDialog1
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Location = New System.Drawing.Point(17, 239)
        Me.PrintPreviewDialog1.MinimumSize = New System.Drawing.Size(375, 250)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.TransparencyKey = System.Drawing.Color.Empty
        Me.PrintPreviewDialog1.Visible = False
        ' labNamedColorsHide
        Me.labNamedColorsHide.BackColor = System.Drawing.SystemColors.Control
        Me.labNamedColorsHide.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, CType(System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNamedColorsHide.ForeColor = System.Drawing.Color.Red
        Me.labNamedColorsHide.Location = New System.Drawing.Point(103, -97)
        Me.labNamedColorsHide.Name = "labNamedColorsHide"
        Me.labNamedColorsHide.Size = New System.Drawing.Size(224, 97)
        Me.labNamedColorsHide.TabIndex = 25
        Me.labNamedColorsHide.Text = "   H I D E  Choices  Box"
        ' holdCurrentBitMap
        Me.holdCurrentBitMap.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.holdCurrentBitMap.Cursor = System.Windows.Forms.Cursors.Cross
        Me.holdCurrentBitMap.Location = New System.Drawing.Point(552, 312)
        Me.holdCurrentBitMap.Name = "holdCurrentBitMap"
        Me.holdCurrentBitMap.Size = New System.Drawing.Size(120, 88)
        Me.holdCurrentBitMap.TabIndex = 52
        Me.holdCurrentBitMap.TabStop = False
        Me.holdCurrentBitMap.Visible = False
        ' picCurrent
        Me.picCurrent.Cursor = System.Windows.Forms.Cursors.Cross
        Me.picCurrent.Location = New System.Drawing.Point(40, 104)
        Me.picCurrent.Name = "picCurrent"
        Me.picCurrent.Size = New System.Drawing.Size(122, 106)
        Me.picCurrent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCurrent.TabIndex = 53
        Me.picCurrent.TabStop = False
        Me.picCurrent.Visible = False
        ' picBackground
        Me.picBackground.Location = New System.Drawing.Point(560, 24)
        Me.picBackground.Name = "picBackground"
        Me.picBackground.Size = New System.Drawing.Size(222, 275)
        Me.picBackground.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBackground.TabIndex = 54
        Me.picBackground.TabStop = False
        Me.picBackground.Visible = False
        ' Timer1
        Me.Timer1.Interval = 1000
        ' labLeader
        Me.labLeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(System.Drawing.FontStyle.Bold, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLeader.ForeColor = System.Drawing.Color.Magenta
        Me.labLeader.Location = New System.Drawing.Point(0, 0)
        Me.labLeader.Name = "labLeader"
        Me.labLeader.Size = New System.Drawing.Size(328, 15)
        Me.labLeader.TabIndex = 55
        Me.labLeader.Visible = False
        ' labPleaseWait
        Me.labPleaseWait.AutoSize = True
        Me.labPleaseWait.BackColor = System.Drawing.Color.Yellow
        Me.labPleaseWait.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPleaseWait.ForeColor = System.Drawing.Color.Red
        Me.labPleaseWait.Location = New System.Drawing.Point(224, 240)
        Me.labPleaseWait.Name = "labPleaseWait"
        Me.labPleaseWait.Size = New System.Drawing.Size(79, 18)
        Me.labPleaseWait.TabIndex = 56
        Me.labPleaseWait.Text = "Please Wait"
        Me.labPleaseWait.Visible = False
        ' FolderBrowserDialog1
        Me.FolderBrowserDialog1.Description = "RIGHT  CLICK  FOLDER OR FILE  TO GAIN ACCESS TO STANDARD MICROSOFT  FEATURES.      Select   ' OPEN '  for   'Windows Picture Viewer' .  Use  ' X '   Close Button to BackUp To Browser.  "
        Me.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        ' MenuItem100
        Me.MenuItem100.Index = -1
        Me.MenuItem100.Text = ""
        ' ThreeDhold
        Me.ThreeDhold.Location = New System.Drawing.Point(368, 312)
        Me.ThreeDhold.Name = "ThreeDhold"
        Me.ThreeDhold.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ThreeDhold.TabIndex = 57
        Me.ThreeDhold.TabStop = False
        Me.ThreeDhold.Visible = False
        ' TransHold
        Me.TransHold.Location = New System.Drawing.Point(248, 312)
        Me.TransHold.Name = "TransHold"
        Me.TransHold.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.TransHold.TabIndex = 58
        Me.TransHold.TabStop = False
        Me.TransHold.Visible = False
        ' Cos1ADD
        Me.Cos1ADD.Items.AddRange(New Object() {"0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "0.9", "1.0", "1.1", "1.2", "1.3", "1.4", "1.5", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.Cos1ADD.Location = New System.Drawing.Point(48, 432)
        Me.Cos1ADD.Name = "Cos1ADD"
        Me.Cos1ADD.Size = New System.Drawing.Size(48, 30)
        Me.Cos1ADD.TabIndex = 62
        Me.Cos1ADD.Visible = False
        ' Cos1SUB
        Me.Cos1SUB.Items.AddRange(New Object() {"0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "0.9", "1.0", "1.1", "1.2", "1.3", "1.4", "1.5", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.Cos1SUB.Location = New System.Drawing.Point(112, 432)
        Me.Cos1SUB.Name = "Cos1SUB"
        Me.Cos1SUB.Size = New System.Drawing.Size(48, 30)
        Me.Cos1SUB.TabIndex = 63
        Me.Cos1SUB.Visible = False
        ' Cos1Result
        Me.Cos1Result.Location = New System.Drawing.Point(168, 432)
        Me.Cos1Result.Name = "Cos1Result"
        Me.Cos1Result.Size = New System.Drawing.Size(48, 23)
        Me.Cos1Result.TabIndex = 64
        Me.Cos1Result.Text = "2.5"
    End Sub
#End Region
End Class
