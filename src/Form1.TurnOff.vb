' Resets the paint form to a neutral state when one tool is turned off or another is chosen.
' TurnOff first acts on the flags that still describe work in progress. It completes a pending
' simple curve, hides the picture-size window, restores the pen color after the path eraser,
' blanks the intro screen and redraws a pending bezier onto picDrawOn. Only after those checks
' does it set a long list of tool flags back to their idle values and clear the Checked and
' DefaultItem marks on the matching menu items, so the reads at the top must stay ahead of the
' resets. It then makes SaveCPath the current directory, turns the rainbow off when
' RainBowFromPlay is set, restores the default cursors and repaints picDrawOn.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports System.Resources


Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Dim Variables"

	''' <summary>
	''' Takes no arguments and returns nothing; everything it reads and writes is a field or control
	''' of the form. A second call straight after the first skips every conditional block, because
	''' the first call already cleared SimpleCurve, mnuChangePicSize.Checked, PathEraser, MyIntroON,
	''' MyBezier and RainBowFromPlay. The second call then only repeats the unconditional resets.
	''' </summary>
	Private Sub TurnOff()

		' Receives the working directory as it stands before SaveCPath is applied further down.
		Dim path As String
		' *************** creates warning for drawing ellipse and not completing the ellipse
		'the following code deals with Simple Curve- holding it down at end so that there will be
		'no bezier effect and the drawing will be locked until curve is completed

		If SimpleCurve And AllSetSimple Then
			' Reached only while both SimpleCurve and AllSetSimple are True. It must stay above
			' the reset of SimpleCurve further down; moved below that line, the test would always
			' fail and FinishSimpleCurve would never be called from here. The literal "ozo" and
			' EZE are passed as they stand.
			FinishSimpleCurve("ozo", EZE)
			' The point count goes back to zero right after the curve is finished, so the next
			' simple curve counts its points from zero.
			NumberOfPointsSimple = 0
		End If

		If SeeForm32 Then
		End If

        If (MyClosedCurves Or MyOpenCurves) And (FinalizeCurve Or AllSet) Then
        End If

		' Checked is read here before the menu resets further down set mnuChangePicSize.Checked to
		' False. If this test moved below that reset, frmPicSize would never be hidden by TurnOff.
		If mnuChangePicSize.Checked Then
			' Hide keeps the frmPicSize instance rather than closing it, and SeeForm11 is cleared
			' in the same step so the flag and the hidden window agree.
			frmPicSize.Hide()
			SeeForm11 = False
		End If

		If PathEraser Then
			' PenColor is put back to HoldColor only while PathEraser is still True. PathEraser is
			' cleared later among the eraser flags, so this restore has to stay above that reset
			' or it would never run.
			PenColor = HoldColor
		End If

		If MyIntroON = True Then
			' The intro flag is cleared before BlankScreen is called, so a later TurnOff does not
			' call BlankScreen a second time.
			MyIntroON = False

			BlankScreen()
		End If

		' The six coordinate and size fields are cleared together, so none of them carries a value
		' from the previous tool into the next one.
		Pxx = 0
		Pyy = 0
		PXdown = 0
		PYdown = 0
		Pwidth = 0
		Pheight = 0

		' A bezier still being edited is handled here, before MyBezier and MyBezierSetting are
		' cleared among the tool flags below; after that reset this block is skipped.
		If MyBezier = True Then
			' P takes the current PenColor and PenWidth first, so the redrawn curve uses the pen
			' settings active at the moment TurnOff runs rather than any left over from an earlier
			' tool.
			P.Color = PenColor
			P.Width = PenWidth

			' SetEnds is called first, and P1 to P4 are then built from p1x/p1y through p4x/p4y as
			' those fields stand after it returns. Swapping the order would build the points from
			' the values held before the call.
			SetEnds()
			P1 = New Point(p1x, p1y)
			P2 = New Point(p2x, p2y)
			P3 = New Point(p3x, p3y)
			P4 = New Point(p4x, p4y)
			' LineSmoothing chooses AntiAlias, otherwise HighSpeed. Either mode affects only the
			' DrawBezier call below, because the mode is set to None straight after it.
			If LineSmoothing Then
				G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
			Else
				G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed

			End If

			' the line below re-draws the bezier curve to picDrawOn- so that it will not be lost
			If MyBezierSetting = False Then
				' Drawn only when MyBezierSetting is False. When it is True nothing is drawn, but
				' the smoothing reset, the refresh and the control-point flags below still apply.
				G.DrawBezier(P, P1, P2, P3, P4)
			End If
			' Runs on both branches, so drawing through G after TurnOff doesn't inherit AntiAlias
			' or HighSpeed from this block.
			G.SmoothingMode = Drawing2D.SmoothingMode.None
			' Repaints picDrawOn so the curve just drawn shows at once, before the long run of
			' resets below.
			picDrawOn.Refresh()
			' Bcount goes back to 1 and P1on through P4on go to False, so the next bezier starts
			' with none of its four control-point flags set.
			Bcount = 1
			P1on = False
			P2on = False
			P3on = False
			P4on = False
		End If
		' From here the tool flags are cleared unconditionally. Each flag tested above has already
		' been used by this point, so any new test of a tool flag must be placed above this line
		' to see its old value.
		labLeader.Visible = False
		MyDrawOn = False
		MyDrawOnSoft = False
		MySpray = False
		MySpray2 = False
		MySprayPixels = False
		MyDrawOnNeon = False

		' FirstCropCircle is set to True, not False, like FirstTime and FirstLine further down,
		' while the flags around them are cleared.
		FirstCropCircle = True
		SimpleCurve = False
		MyCropCircles = False
		SmoothCircle = False
		SmoothCircleII = False
		SmoothCircleIII = False
		ShadowDraw = False
		SwirlCircle = False
		OutlinedCircle = False
		CartoonClouds = False
		MySoftBrush = False
		MyCircleOfLines = False
		MyTexturedGrass = False
		MyDecorationsI = False
		MyDecorationsII = False
		MyDecorations = False
		MyHolidayBalls = False
		MyHolidayTwinkle = False
		MyNewClouds = False
		MyCourseTexture = False
		MyDrawCourseTexture = False
		MyValentines = False
		MyBaloonHearts = False
		MyHeartCopy = False
		MoveWhileRotating = False
		Draw3D = False
		From3D = False
		My3DSwirly = False
		ThreeDellipse = False
		ThreeDellipseV = False
		ThreeDcircle = False
		MyOil = False
		MyOil1 = False
		MyOil2 = False
		MyOil3 = False
		OneColorOil = False
		TwoColorOil = False
		F271 = False
		F272 = False
		F273 = False
		F274 = False
		F275 = False
		MyOilBlobs = False
		MySpray1Painter = False
		MySpray2Painter = False
		MyEraseDraw = False
		MyRibbon = False
		ThickRibbon = False
		FirstDownRibbon = False
		MyBlend = False
		BlendStatic = False
		BlendToPrevious = False
		' BlendToPrevious is first cleared and then set back to True unless mnuPaintBlendOFF is
		' checked, so this one flag follows the menu. For example, with the OFF item unticked,
		' BlendToPrevious ends True after TurnOff. mnuPaintBlendOFF itself is not among the menu
		' items reset below, so its tick survives TurnOff and keeps deciding this value on every
		' call.
		If Not mnuPaintBlendOFF.Checked Then
			BlendToPrevious = True
		End If
		BlendToCurrent = False
		TaperBlend = False
		TaperBlend2 = False
		TaperBlendOneWay = False
		MyChalkVeryLight = False
		MyChalkLight = False
		MyChalkMedium = False
		MyChalkHard = False
		MyChalkVeryHard = False
		MySprayStreak = False
		MySprayTwoColor = False
		PenThick = False
		MyDesignDraw = False
		SmallDesign = False
		MediumDesign = False
		LargeDesign = False
		FlatLines = False
		FlatLeft = False
		FlatRight = False
		MyBushes = False
		MySnowFlakes = False
		MyBlendWater = False
		MyKaleidoScope = False
		MyMultiColorSpray = False
		MyRectangle = False
		MyLine = False
		MyTexturedSpray = False
		OneColorLine = False
		TwoColorLine = False
		SoftLine = False
		SurroundLine = False
		F13Line = False
		F13Curve1 = False
		F13Curve3 = False
		F13Changed = False
		MyWings = False
		MyTube = False
		MyBlobs = False
		MyClouds = False
		Light1 = False
		Light2 = False
		Dark1 = False
		Dark2 = False
		' Set to True for the same reason as FirstCropCircle above.
		FirstTime = True
		MyCircle = False
		MyWaves = False
		MyGrass = False
		UpSmallWaves = False
		UpMediumWaves = False
		UpLargeWaves = False
		SmoothWaves = False
		SmallFlakes = False
		MediumFlakes = False
		LargeFlakes = False
		MyRipples = False

		'form3_done from form 18
		MyCopy = False
		MyPathCopy = False
		MyEllipseCopy = False
		MyEllipseMaskCopy = False
		MyFill = False
		MyGetColor = False
		MyGetColorPrev = False
		MyTaper = False
		MyGetColorCurOnly = False
		MyGetColorPrevOnly = False
		MyTaperBack = False
		MyTaperSolid = False
		MyPath = False
		MyTwoColorPath = False
		MyPath1 = False
		MyPath2 = False
		MyPath99 = False
		MyPath4 = False
		MyFrm18Blend = False
		' MyBezier and MyBezierSetting are cleared together here, after the bezier block near the
		' top has already read both. The next bezier therefore starts with both False.
		MyBezier = False
		MyBezier1D = False   'newly added 5/25/06
		MyBezier3D = False   'newly added 5/25/06
		MyBezierSetting = False
		MyPaintBrush = False
		MyPaintBrush1 = False
		MyPaintBrush2 = False
		SmallPB = False
		MediumPB = False
		LargePB = False
		LargerPB = False
		MyFuzzyBrush = False

		'form4_done infrom form 19
		TheRaces = False
		FromRacing = False
		' The three racing flags are cleared together, so no part of the race state outlasts a
		' TurnOff.
		TheRacesFinished = False 'ADDED THESE 3 ON 5/27 MONDAY THOSE 3 FINISH RACING
		AddPath = False
		'form5_done in form 19

		MyDesignsDash = False
		MyDesignsDot = False
		MyDesignsDashDot = False
		MyDesignsDashDotDot = False
		MyDesignsSolid = False
		MyDesignNotDash = False

		MyQuickBlocks = False
		MySquareThings = False

		flip = False
		'form33_done
		MyKidsMenu = False
		'form29
		MouseDidMove = False
		'form 30
		SaveCanceled = False
		'form36 done
		RoundEnd = False
		' DONE IN FORM 37
		FlatEnd = False
		MyEraser = False
		SmallEraser = False
		MediumEraser = False
		LargeEraser = False
		' PathEraser is cleared only here, after its PenColor restore near the top has already had
		' its chance to run.
		PathEraser = False

		'form 41 done
		MyTransTexture = False
		MyDrawCopiedImage = False
		MyTexture = False
		MyMoveNow = False
		MyMoveTransparent = False
		MyMoveDrawNow = False
		MoveContinuous = False
		MoveByCopySize = False
		MoveByEnterWidth = False

		'form 44 done
		MyHairCurly = False
		MyLeftSide = False
		MyRightSide = False
		MyHairStrands = False
		MyHairStraight = False
		MySoftColorBrush = False

		'form 47 DONE
		MyPrintDraw = False
		MyTwoColorText = False
		My3DText = False
		MyPrint = False
		MySolidCircle = False
		MySolidRectangle = False
		MySolidEllipse = False
		MyEllipse = False
		MyOutline = False
		MySurround = False
		MySurround2 = False
		MyOneColorPath = False
		MyMultiColorPath = False
		MyOwnTexture = False
		MyCubeNow = False
		MyCopyWarp = False
		MyStretch = False ' newly added 5/25/06
		MyResize = False
		MyHatch = False
		LockBezier = False
		MySmudge = False
		MyFillRunning = False
		ContextMenuClick = False
		MyBrightness = False
		MyRotateAt = False
		MySpinCrazyDesign = False
		MyCurves = False
		MyClosedCurves = False
		MyOpenCurves = False
		MyButterfly = False
		FastPreview = False
		SlowPreview = False
		' The menu resets start here, after all the flags, so the visible menu marks go idle
		' together with the tool flags. Checked removes an item's tick; DefaultItem removes the
		' bold default marking of a MenuItem.
		mnuEditMoveOFF.Checked = False
		mnuDrawSmooth.DefaultItem = False
		mnuDrawSmoothTextures.DefaultItem = False
		mnuDrawSmoothLines.DefaultItem = False
		mnuDrawSmoothLines.Checked = False
		mnuDrawSmoothLinesII.DefaultItem = False
		mnuDrawSmoothLinesII.Checked = False
		mnuDrawSmoothLinesIII.DefaultItem = False
		mnuDrawSmoothLinesIII.Checked = False
		mnuThingsCartoonClouds.DefaultItem = False
		mnuThingsCartoonClouds.Checked = False
		mnuDrawOutlines.DefaultItem = False
		mnuDrawOutlines.Checked = False
		mnuDrawTwirlLines.DefaultItem = False
		mnuDrawTwirlLines.Checked = False
		mnuDrawShadow.DefaultItem = False
		mnuDrawShadow.Checked = False
		mnuShapesHearts.Checked = False 'NEWLY ADDED 5/26/06
		mnuShapesHearts.DefaultItem = False
		mnuShapesBaloonHearts.Checked = False
		mnuShapesBaloonHearts.DefaultItem = False
		mnuShapesVarious.DefaultItem = False
		mnuThingsRandomLines.DefaultItem = False
		mnuThingsRandomLinesFine.Checked = False
		mnuThingsRandomLinesFine.DefaultItem = False
		mnuThingsRandomLinesMedium.Checked = False
		mnuThingsRandomLinesMedium.DefaultItem = False
		mnuThingsRandomLinesCourse.Checked = False
		mnuThingsRandomLinesCourse.DefaultItem = False
		mnuDrawNewLines.DefaultItem = False
		mnuDrawOil1.Checked = False
		mnuDrawOil2.Checked = False
		mnuDrawOil3.Checked = False
		mnuDrawOil1.DefaultItem = False
		mnuDrawOil2.DefaultItem = False
		mnuDrawOil3.DefaultItem = False
		mnuDrawNewLines2.DefaultItem = False
		mnuDrawLight2Oil1.Checked = False
		mnuDrawLight2Oil1.DefaultItem = False
		mnuDrawMedium2Oil2.Checked = False
		mnuDrawMedium2Oil2.DefaultItem = False
		mnuDrawHeavy2Oil3.Checked = False
		mnuDrawHeavy2Oil3.DefaultItem = False
		mnuDrawVeryHeavy2Oil3.Checked = False
		mnuDrawVeryHeavy2Oil3.DefaultItem = False
		mnuThingsFan.Checked = False
		mnuThingsFan.DefaultItem = False
		MyJustLines = False
		FirstLine = True
		MyTriangle = False
		MyMeasure = False  'newly added 5/25/06
		MyMeasureSetWidth = False 'NEWLY ADDED
		MyParallelogram = False  'NEWLY ADDED
		MyCircleSized = False
		MyPreSized = False  'the equivalent of MyStar5Sized =False, this one works and others may not
		MySquareSized = False
		MyStar5Sized = False
		MyStar6Sized = False
		FreeCopyCut = False
		RectangleCut = False
		MyStarCopy = False
		Knife0 = False
		Knife45 = False
		Knife90 = False
		KnifeM45 = False
		KnifeOne = False
		KnifeTwo = False

		MyAddPath = False
		'  MOVED POINT AND CLICK VARIABLES TO MODULE1
		'now to set what Frm2 has already set
		setMenuWhiteTrue()
		'form 2 done
		path = Directory.GetCurrentDirectory()
		' Makes SaveCPath the process-wide current directory, so later relative file paths resolve
		' against it. If SaveCPath names a folder that doesn't exist,
		' Directory.SetCurrentDirectory throws. The exception then leaves TurnOff with the menu
		' resets, the rainbow reset and the cursor restore below not done.
		Directory.SetCurrentDirectory(SaveCPath)

		'reset menu
		'start with drawing, then the menu items

		'-------------------------------------------------------------
		mnuDrawCircleOfLines.DefaultItem = False
		' Most items below get both marks cleared. Items that open a submenu mostly get only
		' DefaultItem cleared, and some option items only get Checked cleared.
		mnuDrawCircleOfLines.Checked = False

		mnuShapesAdjustableCurves.DefaultItem = False
		mnuShapesQCurves.DefaultItem = False
		mnuShapesQcurve2.Checked = False
		mnuShapesQcurve3.Checked = False
		mnuShapesQcurve4.Checked = False
		mnuShapesQcurve5.Checked = False

		mnuThingsHoliday.DefaultItem = False
		mnuThingsDecorations.DefaultItem = False
		mnuThingsDecorations.Checked = False
		mnuThingsDecorationsII.DefaultItem = False
		mnuThingsDecorationsII.Checked = False
		mnuThingsHolidayBalls.DefaultItem = False
		mnuThingsHolidayBalls.Checked = False
		mnuThingsHolidayTwinkle.DefaultItem = False
		mnuThingsHolidayTwinkle.Checked = False
		mnuThingsClouds.DefaultItem = False
		mnuThingsClouds.Checked = False

		mnuDrawSoftBrush.DefaultItem = False
		mnuDrawSoftBrush.Checked = False
		mnuThingsRandomLines.DefaultItem = False
		mnuThingsRandomLines.Checked = False

		mnuDraw3D.DefaultItem = False
		mnuDraw3D.Checked = False
		mnuDrawCircle3D.Checked = False
		mnuDrawCircle3D.DefaultItem = False
		mnuDrawEllipse3D.Checked = False
		mnuDrawEllipse3D.DefaultItem = False
		mnuDrawEllipseV3D.Checked = False
		mnuDrawEllipseV3D.DefaultItem = False
		mnuThingsTaperSmallLarge.Checked = False
		mnuThingsTaperSmallLarge.DefaultItem = False
		mnuThingsTaperLargeSmall.Checked = False
		mnuThingsTaperLargeSmall.DefaultItem = False

		mnuDrawTaperChanging.Checked = False
		mnuDrawTaperChanging.DefaultItem = False
		mnuDrawTaperSolid.Checked = False
		mnuDrawTaperSolid.DefaultItem = False
		mnuDrawTapered.DefaultItem = False
		mnuDrawPath.DefaultItem = False
		mnuDrawTwoColor.DefaultItem = False
		mnuDrawMultiColorPath.DefaultItem = False
		mnuDrawPath.Checked = False
		mnuDrawTwoColor.Checked = False
		mnuDrawMultiColorPath.Checked = False

		mnuDrawingBlendPath.Checked = False
		mnuDrawingBlendPath.DefaultItem = False

		mnuPaintingSprayFine.Checked = False
		mnuPaintingSprayFine.DefaultItem = False
		mnuPaintingSprayThin.Checked = False
		mnuPaintingSprayThin.DefaultItem = False
		mnuPaintingSprayRegular.Checked = False
		mnuPaintingSprayRegular.DefaultItem = False
		mnuPaintingSprayThick.Checked = False
		mnuPaintingSprayThick.DefaultItem = False
		mnuPaintingSprayPenWidth.Checked = False
		mnuPaintingSprayPenWidth.DefaultItem = False
		' Parent entries such as mnuPaintingSprayPaint and mnuPaintingSprayColors have only
		' DefaultItem cleared, while each size entry under them loses both its tick and its
		' default marking.
		mnuPaintingSprayPaint.DefaultItem = False
		mnuPaintingSprayColorsFine.Checked = False
		mnuPaintingSprayColorsFine.DefaultItem = False
		mnuPaintingSprayColorsThin.Checked = False
		mnuPaintingSprayColorsThin.DefaultItem = False
		mnuPaintingSprayColorsRegular.Checked = False
		mnuPaintingSprayColorsRegular.DefaultItem = False
		mnuPaintingSprayColorsThick.Checked = False
		mnuPaintingSprayColorsThick.DefaultItem = False
		mnuPaintingSprayColors.DefaultItem = False

		mnuPaintingSprayTexturedSmall.Checked = False
		mnuPaintingSprayTexturedSmall.DefaultItem = False
		mnuPaintingSprayTexturedMedium.Checked = False
		mnuPaintingSprayTexturedMedium.DefaultItem = False
		mnuPaintingSprayTexturedLarge.Checked = False
		mnuPaintingSprayTexturedLarge.DefaultItem = False
		mnuPaintingSprayTextured.DefaultItem = False
		mnuPaintingSpray2Textured.DefaultItem = False
		mnuPaintingSprayTextured2Small.Checked = False
		mnuPaintingSprayTextured2Small.DefaultItem = False
		mnuPaintingSprayTextured2Medium.Checked = False
		mnuPaintingSprayTextured2Medium.DefaultItem = False
		mnuPaintingSprayTextured2Large.Checked = False
		mnuPaintingSprayTextured2Large.DefaultItem = False
		mnuPaintingSprayStreak.Checked = False
		mnuPaintingSprayStreak.DefaultItem = False
		mnuPaintSprayFunctions.DefaultItem = False

		mnuPaintingKnife1.DefaultItem = False
		' Both knife groups are cleared in full: the two parent entries lose DefaultItem, and the
		' zero and 90 entries under each lose their tick and their default marking.
		mnuPaintingKnifeZero.Checked = False
		mnuPaintingKnifeZero.DefaultItem = False
		mnuPaintingKnife90.Checked = False
		mnuPaintingKnife90.DefaultItem = False
		mnuPaintingKnife2.DefaultItem = False
		mnuPaintingKnife2Zero.Checked = False
		mnuPaintingKnife2Zero.DefaultItem = False
		mnuPaintingKnife290.Checked = False
		mnuPaintingKnife290.DefaultItem = False

		mnuPaintingSpray2Fine.Checked = False
		mnuPaintingSpray2Fine.DefaultItem = False
		mnuPaintingSpray2Thin.Checked = False
		mnuPaintingSpray2Thin.DefaultItem = False
		mnuPaintingSpray2Regular.Checked = False
		mnuPaintingSpray2Regular.DefaultItem = False
		mnuPaintingSpray2Thick.Checked = False
		mnuPaintingSpray2Thick.DefaultItem = False
		mnuPaintingSpray2PenWidth.Checked = False
		mnuPaintingSpray2PenWidth.DefaultItem = False
		mnuPaintSpray2Color.DefaultItem = False

		mnuThingsSnowLight.Checked = False
		mnuThingsSnowMedium.Checked = False
		mnuThingsSnowDark.Checked = False

		mnuPaintSomeEffects.DefaultItem = False
		mnuPaintOilBrush.Checked = False
		mnuPaintOilBrush.DefaultItem = False
		mnuPaintWater.DefaultItem = False
		mnuPaintWater.Checked = False
		mnuPaintSmudge.Checked = False
		mnuPaintSmudge.DefaultItem = False

		mnuPaintBrush1.DefaultItem = False
		mnuPaintPBfunctions.DefaultItem = False

		mnuPaintBrushSmall.Checked = False
		mnuPaintBrushSmall.DefaultItem = False
		mnuPaintBrushMedium.Checked = False
		mnuPaintBrushMedium.DefaultItem = False
		mnuPaintBrushLarge.Checked = False
		mnuPaintBrushLarge.DefaultItem = False
		mnuPaintBrushLarger.Checked = False
		mnuPaintBrushLarger.DefaultItem = False
		mnuPaintBrush2.DefaultItem = False

		mnuPaintBrush2Small.Checked = False
		mnuPaintBrush2Small.DefaultItem = False
		mnuPaintBrush2Medium.Checked = False
		mnuPaintBrush2Medium.DefaultItem = False
		mnuPaintBrush2Large.Checked = False
		mnuPaintBrush2Large.DefaultItem = False
		mnuPaintBrush2Larger.Checked = False
		mnuPaintBrush2Larger.DefaultItem = False

		'm My Patterns
		mnuPaintingPatterns.Checked = False
		mnuPaintingPatterns.DefaultItem = False
		mnuPaintingObjects.Checked = False
		mnuPaintingObjects.DefaultItem = False
		mnuPaintingTransObjects.Checked = False
		mnuPaintingTransObjects.DefaultItem = False
		mnuPaintingSoftSquare.Checked = False
		mnuPaintingSoftSquare.DefaultItem = False

		mnuPrintingOneColor.Checked = False
		mnuPrintingOneColor.DefaultItem = False
		mnuPrintingTwoColor.Checked = False
		mnuPrintingTwoColor.DefaultItem = False

		mnuPrinting1colorDraw.Checked = False
		mnuPrinting1colorDraw.DefaultItem = False
		mnuPrinting2colorDraw.Checked = False
		mnuPrinting2colorDraw.DefaultItem = False

		mnuPaintChalkVeryLightly.Checked = False
		mnuPaintChalkLightly.Checked = False
		mnPaintChalkMedium.Checked = False
		mnPaintChalkHard.Checked = False
		mnuPaintChalkVeryHard.Checked = False
		' The chalk entries keep their names as written, some starting with mn rather than mnu.
		' The parent mnPaintChalk has only DefaultItem cleared, while the five pressure entries
		' lose both marks.
		mnPaintChalk.DefaultItem = False
		mnuPaintChalkVeryLightly.DefaultItem = False
		mnuPaintChalkLightly.DefaultItem = False
		mnPaintChalkMedium.DefaultItem = False
		mnPaintChalkHard.DefaultItem = False
		mnuPaintChalkVeryHard.DefaultItem = False

		mnuShapesCircleOutline.Checked = False
		mnuShapesCircleSolid.Checked = False
		mnuShapesC2ColorSurround.Checked = False
		mnuShapesC2Horizontal.Checked = False
		mnuShapesC2Horizontal.DefaultItem = False
		mnuShapesC2Color.DefaultItem = False
		mnuShapesC2Vertical.Checked = False
		mnuShapesC2Vertical.DefaultItem = False
		mnuShapesC2ForWard.Checked = False
		mnuShapesC2ForWard.DefaultItem = False
		mnuShapesC2BackWard.Checked = False
		mnuShapesC2BackWard.DefaultItem = False

		mnuShapesCircle.DefaultItem = False
		mnuShapesCircleOutline.DefaultItem = False
		mnuShapesCircleSolid.DefaultItem = False
		mnuShapesC2ColorSurround.DefaultItem = False

		mnuShapesEllipse.DefaultItem = False
		mnuShapesE2Color.DefaultItem = False
		mnuShapesEllipseOutline.Checked = False
		mnuShapesEllipseOutline.DefaultItem = False
		mnuShapesEllipseSolid.Checked = False
		mnuShapesEllipseSolid.DefaultItem = False
		mnuShapesE2Surround.Checked = False
		mnuShapesE2Surround.DefaultItem = False
		mnuShapesE2Horizontal.Checked = False
		mnuShapesE2Horizontal.DefaultItem = False
		mnuShapesE2Vertical.Checked = False
		mnuShapesE2Vertical.DefaultItem = False
		mnuShapesE2ForWard.Checked = False
		mnuShapesE2ForWard.DefaultItem = False
		mnuShapesE2BackWard.Checked = False
		mnuShapesE2BackWard.DefaultItem = False

		mnuShapesRectangleOutline.Checked = False
		mnuShapesRectangleOutline.DefaultItem = False
		mnuShapesRectangleSolid.Checked = False
		mnuShapesRectangleSolid.DefaultItem = False
		mnuShapesR2ColorSurround.Checked = False
		mnuShapesR2ColorSurround.DefaultItem = False
		mnuShapesRectangle.DefaultItem = False
		mnuShapesR2Color.DefaultItem = False
		mnuShapesR2Horizontal.Checked = False
		mnuShapesR2Horizontal.DefaultItem = False
		mnuShapesR2Vertical.Checked = False
		mnuShapesR2Vertical.DefaultItem = False
		mnuShapesR2Fore.Checked = False
		mnuShapesR2Fore.DefaultItem = False
		mnuShapesR2Back.Checked = False
		mnuShapesR2Back.DefaultItem = False
		mnuShapesLine.DefaultItem = False
		mnuThingsKaleidoScope.DefaultItem = False
		mnuThingsKaleidoScopeSmall.Checked = False
		mnuThingsKaleidoScopeSmall.DefaultItem = False
		mnuThingsKaleidoScopeMedium.Checked = False
		mnuThingsKaleidoScopeMedium.DefaultItem = False
		mnuThingsKaleidoScopeLarge.Checked = False
		mnuThingsKaleidoScopeLarge.DefaultItem = False

		mnuDrawOnSoftEdges.Checked = False
		mnuDrawOnSoftEdges.DefaultItem = False
		mnuDrawOnNeonEdges.Checked = False
		mnuDrawOnNeonEdges.DefaultItem = False

		mnuDrawOn.Checked = False
		mnuDrawOn.DefaultItem = False
		mnuDrawPath.Checked = False
		mnuDrawOnErase.Checked = False
		mnuDrawOnErase.DefaultItem = False

		mnuKidsDesignDraw.DefaultItem = False
		mnuKidsDesignDrawSmall.DefaultItem = False
		mnuKidsDesignDraw.DefaultItem = False
		mnuKidsDesignDrawMedium.DefaultItem = False
		mnuKidsDesignDraw.DefaultItem = False
		mnuKidsDesignDrawLarge.DefaultItem = False
		mnuKidsDesignDrawSmall.Checked = False
		mnuKidsDesignDrawMedium.Checked = False
		mnuKidsDesignDrawLarge.Checked = False
		mnuKidsDesignDrawLines.Checked = False
		mnuKidsDesignDrawLines.DefaultItem = False
		mnuKidsDesignDrawLinesLeft.Checked = False
		mnuKidsDesignDrawLinesLeft.DefaultItem = False
		mnuKidsDesignDrawLinesBoth.Checked = False
		' The left, both and plain line entries of the kids design menu are unticked here, next to
		' the three size entries above.
		mnuKidsDesignDrawLinesBoth.DefaultItem = False

		mnuDrawingKnifeFlat.Checked = False
		mnuDrawingKnifeFlat.DefaultItem = False
		mnuDrawingKnifePlus45.Checked = False
		mnuDrawingKnifePlus45.DefaultItem = False
		mnuDrawingKnifeMinus45.Checked = False
		mnuDrawingKnifeMinus45.DefaultItem = False
		mnuDrawingKnife180.Checked = False
		mnuDrawingKnife180.DefaultItem = False

		mnuDrawEdges.DefaultItem = False
		mnuDrawLandScape.DefaultItem = False
		mnuDrawLandScapeRight.DefaultItem = False
		mnuDrawLandScapeLeft.DefaultItem = False
		mnuDrawLandScapeBoth.DefaultItem = False
		mnuDrawLandScapeRight.Checked = False
		mnuDrawLandScapeLeft.Checked = False
		mnuDrawLandScapeBoth.Checked = False

		mnuDrawBlending.DefaultItem = False
		mnuDrawingBlendStatic.Checked = False
		mnuDrawingBlendStatic.DefaultItem = False
		mnuDrawingBlendUp.Checked = False
		mnuDrawingBlendUp.DefaultItem = False
		mnuDrawingBlendDown.Checked = False
		mnuDrawingBlendDown.DefaultItem = False
		mnuDrawBlendTaper1.Checked = False
		mnuDrawBlendTaper1.DefaultItem = False
		mnuDrawBlendTaper2.Checked = False
		mnuDrawBlendTaper2.DefaultItem = False
		mnuDrawBlendTaper3.Checked = False
		mnuDrawBlendTaper3.DefaultItem = False
		mnuDrawBlendTaper2.DefaultItem = False
		mnuDrawTaperedLines.Checked = False
		mnuDrawTaperedLines.DefaultItem = False
		mnuThingsTaperedBlendSlow.Checked = False
		mnuThingsTaperedBlendSlow.DefaultItem = False
		mnuThingsTaperedBlendMedium.Checked = False
		mnuThingsTaperedBlendMedium.DefaultItem = False
		mnuThingsTaperedBlendFast.Checked = False
		mnuThingsTaperedBlendFast.DefaultItem = False
		mnuThingsTaperedBlend.DefaultItem = False
		mnuEditColorControls.Checked = False
		' mnuEditColorControls is reset with the blend group, losing both its tick and its default
		' marking.
		mnuEditColorControls.DefaultItem = False

		mnuDrawBlendTaper1.DefaultItem = False
		mnuDrawingBlendUp.DefaultItem = False
		mnuDrawTwoColor.Checked = False
		mnuDrawMultiColorPath.Checked = False

		mnuKidsMenu1.Checked = False
		mnuKidsMenu2.Checked = False
		mnuKidsMenu3.Checked = False

		mnuThingsBushesThinOrig.Checked = False
		mnuThingsBushesRegularOrig.Checked = False
		mnuThingsBushesThickOrig.Checked = False
		mnuThingsBushesThinLast.Checked = False
		mnuThingsBushesRegularLast.Checked = False
		mnuThingsBushesThickLast.Checked = False

		mnuThingsCloudsLight1.Checked = False
		mnuThingsCloudsLight2.Checked = False
		mnuThingsCloudsDark1.Checked = False
		mnuThingsCloudsDark2.Checked = False
		mnuThingsCloudsLight1.DefaultItem = False
		mnuThingsCloudsLight2.DefaultItem = False
		mnuThingsCloudsDark1.DefaultItem = False
		' The four cloud shades lose both marks, matching the Light1, Light2, Dark1 and Dark2
		' flags cleared earlier.
		mnuThingsCloudsDark2.DefaultItem = False


		mnuThingsWWUSmall.Checked = False
		mnuThingsWWUMedium.Checked = False
		mnuThingsWWULarge.Checked = False
		mnuThingsSmoothWWUSmall.Checked = False
		mnuThingsSmoothWWUMedium.Checked = False
		mnuThingsSmoothWWULarge.Checked = False

		mnuThingsSnowLight.Checked = False
		mnuThingsSnowMedium.Checked = False
		mnuThingsSnowDark.Checked = False

		mnuThingsHairStrandsShort.Checked = False
		mnuThingsHairStrandsLonger.Checked = False
		mnuThingsHairStraightLeft.Checked = False
		mnuThingsHairStraightRight.Checked = False
		mnuThingsHairCurlyRight.Checked = False
		mnuThingsHairCurlyLeft.Checked = False

		mnuThingsGrassTall.Checked = False
		mnuThingsGrassShort.Checked = False
		mnuBushes.DefaultItem = False
		mnuThingsBushesThinOrig.DefaultItem = False
		mnuThingsBushesRegularOrig.DefaultItem = False
		mnuThingsBushesThickOrig.DefaultItem = False
		mnuBushesLast.DefaultItem = False
		mnuThingsBushesThinLast.DefaultItem = False
		mnuThingsBushesRegularLast.DefaultItem = False
		mnuThingsBushesThickLast.DefaultItem = False

		mnuThingsCloudsRoundOrig.DefaultItem = False
		mnuThingsGrass.DefaultItem = False
		mnuWaterWavesSmooth.DefaultItem = False
		mnuThingsSmoothWWUSmall.DefaultItem = False
		mnuThingsSmoothWWUMedium.DefaultItem = False
		mnuThingsSmoothWWULarge.DefaultItem = False
		mnuWaterWavesRough.DefaultItem = False
		mnuThingsWWUSmall.DefaultItem = False
		mnuThingsWWUMedium.DefaultItem = False
		mnuThingsWWULarge.DefaultItem = False

		mnuThingsSnow.DefaultItem = False

		mnuThingsSnowLight.DefaultItem = False
		mnuThingsSnowMedium.DefaultItem = False
		mnuThingsSnowDark.DefaultItem = False

		mnuThingsHairCurly.DefaultItem = False
		mnuThingsHairCurlyLeft.DefaultItem = False
		mnuThingsHairCurlyRight.DefaultItem = False
		mnuThingsHairStrands.DefaultItem = False
		mnuThingsHairStrandsShort.DefaultItem = False
		mnuThingsHairStrandsLonger.DefaultItem = False
		mnuThingsHairStraight.DefaultItem = False
		mnuThingsHairStraightLeft.DefaultItem = False
		' Each hair entry is unticked above and loses its default marking here, including the
		' three parent entries for curly, strands and straight.
		mnuThingsHairStraightRight.DefaultItem = False

		mnuEditMasking.DefaultItem = False
		mnuEditSelCopy.DefaultItem = False
		mnuEditSelectCopy.Checked = False
		mnuEditRectangleCopyCut.Checked = False
		mnuEditMaskCopy.Checked = False
		mnuEditEllipseCopy.Checked = False
		mnuEditMaskCopyFreeForm.Checked = False
		mnuEditMaskCopyEllipse.Checked = False
		mnuEditMaskCopy.Checked = False

		mnuEditMove.Checked = False
		mnuEditMove.DefaultItem = False
		mnuEditMoveEnter.Checked = False
		mnuEditMoveSize.Checked = False
		mnuEditMoveDraw.DefaultItem = False
		mnuEditMoveEnter.DefaultItem = False
		mnuEditMoveSize.DefaultItem = False
		' The move entries lose their ticks and default markings. mnuEditMoveOFF lost its tick at
		' the start of the menu resets.
		mnuEditMoveSpecial.DefaultItem = False

		mnuEditMoveTransparent.Checked = False
		mnuEditMoveTransparent.DefaultItem = False
		mnuEditDraw.Checked = False
		mnuEditDraw.DefaultItem = False
		mnuEditSwirlyDraw.Checked = False
		mnuEditSwirlyDraw.DefaultItem = False

		mnuDrawWithCopiedImage.Checked = False
		mnuDrawWithCopiedImage.DefaultItem = False
		mnuShapesClosedCurve.Checked = False
		mnuShapesClosedCurve.DefaultItem = False

		mnuEditAdjustableCopy.Checked = False
		mnuEditAdjustableCopy.DefaultItem = False

		mnuShapesButterfly.DefaultItem = False
		mnuShapesButterfly.DefaultItem = False
		mnuEditMoveRotate.DefaultItem = False

		mnuEditMoveRotate.Checked = False
		mnuEditPathCopy.Checked = False
		mnuEditPathCopyCut.Checked = False
		mnuEditRotateLeft.Checked = False
		mnuEditRotateRight.Checked = False
		mnuEditHorizontal.Checked = False
		mnuEditVertical.Checked = False

		mnuEditCubeRotate.DefaultItem = False
		mnuEditCubeRight.Checked = False
		mnuEditCubeLeft.Checked = False
		mnuEditCube.DefaultItem = False
		mnuEditCubeRight.DefaultItem = False
		mnuEditCubeLeft.DefaultItem = False
		' The warp entries lose their ticks here and their default markings just below, so no warp
		' side stays marked.
		mnuEditWarpLeftSide.Checked = False

		mnuEditWarpBottom.Checked = False
		mnuEditWarpTopLeft.Checked = False
		mnuEditWarpBottomLeftTopRight.Checked = False
		mnuEditWarpTop.Checked = False
		mnuEditWarpRightSide.Checked = False
		mnuEditWarpBottomLeft.Checked = False
		mnuEditWarpTopRightResize.Checked = False

		mnuEditWarp.DefaultItem = False

		mnuEditStretchResize.Checked = False
		mnuEditStretchResize.DefaultItem = False
		mnuEditWarpLeftSide.DefaultItem = False
		mnuEditWarpBottom.DefaultItem = False
		mnuEditWarpTopLeft.DefaultItem = False
		mnuEditWarpBottomLeftTopRight.DefaultItem = False
		mnuEditWarpTop.DefaultItem = False
		mnuEditWarpRightSide.DefaultItem = False
		mnuEditWarpBottomLeft.DefaultItem = False
		mnuEditWarpTopRightResize.DefaultItem = False
		mnuEditSpinCrazyDesign.Checked = False
		mnuEditSpinCrazyDesign.DefaultItem = False

		mnuEditResize.Checked = False
		mnuEditResize.DefaultItem = False
		mnuEditSpinDegrees.Checked = False
		mnuEditSpinMouse.Checked = False
		mnuEditSpinMouse.DefaultItem = False
		mnuEditRotate.DefaultItem = False
		mnuEditSpinDegrees.DefaultItem = False
		mnuEditSpinWandering.Checked = False
		mnuEditSpinWandering.DefaultItem = False
		mnuShapesLine.Checked = False

		' The bezier menu items are unticked here; the MyBezier, MyBezier1D and MyBezier3D flags
		' were already cleared with the other tool flags.
		mnuShapesBezierSingle.Checked = False
		mnuShapesBezierSingle.DefaultItem = False
		mnuShapesBezier3D.Checked = False
		mnuShapesBezier3D.DefaultItem = False

		mnuThingsBlobs.Checked = False
		mnuThingsBlobs.DefaultItem = False
		mnuKidsDraws.DefaultItem = False
		mnuThingsSnowFlakes.DefaultItem = False
		mnuSnowFlakesNarrow.Checked = False
		mnuSnowFlakesNarrow.DefaultItem = False
		mnuSnowFlakesMedium.Checked = False
		mnuSnowFlakesMedium.DefaultItem = False
		mnuSnowFlakesWide.Checked = False
		mnuSnowFlakesWide.DefaultItem = False

		mnuThingsWings.Checked = False
		mnuThingsWings.DefaultItem = False
		mnuThingsBugs.DefaultItem = False
		mnuThingsFuzzy.Checked = False
		mnuThingsFuzzy.DefaultItem = False
		mnuThingsFuzzyWorm.Checked = False
		mnuThingsFuzzyWorm.DefaultItem = False
		mnuThingsBeetleEater.Checked = False
		mnuThingsBeetleEater.DefaultItem = False
		mnuThingsBeetle.Checked = False
		mnuThingsBeetle.DefaultItem = False

		mnuPlayingBugsRaces.DefaultItem = False
		mnuPlayingBugsRaceSlow.Checked = False
		mnuPlayingBugsRaceSlow.DefaultItem = False
		mnuPlayingBugsRaceNormal.Checked = False
		mnuPlayingBugsRaceNormal.DefaultItem = False
		mnuPlayingBugsRaceFast.Checked = False
		' The three race speed entries lose both marks and the parent mnuPlayingBugsRaces loses
		' its default marking, in step with the racing flags cleared earlier.
		mnuPlayingBugsRaceFast.DefaultItem = False

		mnuPlayingRibbonWrite.Checked = False
		mnuPlayingRibbonWrite.DefaultItem = False
		mnuDrawRibbon.DefaultItem = False
		mnuDrawRibbon.Checked = False

		' This is the item tested at the top of TurnOff; its tick is cleared only after frmPicSize
		' was hidden there, so the next TurnOff skips that Hide.
		mnuChangePicSize.Checked = False
		mnuEditStretch.Checked = False
		mnuShapesQuickBlocks.Checked = False
		mnuShapesQuickBlocks.DefaultItem = False
		mnuShapesDesigns.DefaultItem = False
		mnuShapesDash.Checked = False
		mnuShapesDash.DefaultItem = False
		mnuShapesDot.Checked = False
		mnuShapesDot.DefaultItem = False
		mnuShapesDashDot.Checked = False
		mnuShapesDashDot.DefaultItem = False
		mnuShapesDashDotDot.Checked = False
		mnuShapesDashDotDot.DefaultItem = False
		mnuShapesSolid.Checked = False
		mnuShapesSolid.DefaultItem = False

		' The three add entries lose only their tick; their DefaultItem is left as it is.
		mnuDrawingAddOne.Checked = False
		mnuDrawingAddTwo.Checked = False
		mnuDrawingAddMulti.Checked = False

		mnuEditBrighten.Checked = False
		mnuEditBright.DefaultItem = False
		mnuEditBrighten.DefaultItem = False

		mnuEditPreviewFast.Checked = False
		mnuEditPreviewSlow.Checked = False
		mnuEditBright.DefaultItem = False
		mnuEditReview.DefaultItem = False
		mnuEditPreviewFast.DefaultItem = False
		mnuEditPreviewSlow.DefaultItem = False

		mnuThingsTubesNOline.Checked = False
		mnuThingsTubesNOline.DefaultItem = False
		mnuThingsTubesWline.Checked = False
		mnuThingsTubesWline.DefaultItem = False
		mnuThingsTubes.DefaultItem = False
		mnuShapesLineStraight.DefaultItem = False
		mnuShapesLineSoftEdges.DefaultItem = False
		mnuShapesLineSoftEdges.Checked = False
		mnuShapesLineTwoColor.DefaultItem = False
		mnuShapesLineTwoColor.Checked = False
		mnuShapesLineOneColor.DefaultItem = False
		mnuShapesLineOneColor.Checked = False
		mnuShapesLineSurround.DefaultItem = False
		mnuShapesLineSurround.Checked = False

		mnuShapesJustLines.Checked = False
		mnuShapesJustLines.DefaultItem = False
		mnuShapesTriangle.Checked = False
		mnuShapesTriangle.DefaultItem = False
		mnuShapesParallelogram.Checked = False  'NEWLY ADDED
		mnuShapesParallelogram.DefaultItem = False
		mnuLineShapes.DefaultItem = False

		mnuShapesRestartJustLines.Checked = False
		mnuShapesSizedCircle.Checked = False
		mnuShapesSizedCircle.DefaultItem = False
		mnuShapesSizedSquare.Checked = False
		mnuShapesSizedSquare.DefaultItem = False
		mnuPlayingSetOutline.DefaultItem = False
		mnuPlayingSetSolid.DefaultItem = False
		mnuPlayingSetMulti.DefaultItem = False
		mnuKidsSetStars.DefaultItem = False
		mnuShapesStar5Sized.Checked = False
		mnuShapesStar5Sized.DefaultItem = False
		mnuShapesStar6Sized.Checked = False
		mnuShapesStar6Sized.DefaultItem = False
		mnuEditCopyStars.Checked = False
		mnuEditCopyStars.DefaultItem = False
		mnuEditCopyHearts.Checked = False
		mnuEditCopyHearts.DefaultItem = False

		mnuFileOpenReplaceClipboard.Checked = False  'did not see that these were checked
		mnuFileOpenNoClipboard.Checked = False 'did not see that these were checked
		mnuFileOpenReplaceClipboardOnly.Checked = False  'did not see that these were checked
		mnuFileOpenTransNoClipboard.Checked = False  'did not see that these were checked
		' File-menu open and save entries are unticked as well, so no open or save mode stays
		' marked after TurnOff.
		mnuFileOpenTransScreenAndClipboard.Checked = False
		mnuFileOpenLastSaved.Checked = False
		mnuFileHoldSwapping2.Checked = False
		mnuFileHoldSwapping.Checked = False
		mnuFileSaveAs.Checked = False
		mnuFileSaveNewSize.Checked = False
		mnuFilePrint.Checked = False  'did not see this one checked

		mnuFileOpenReplaceClipboardOnly.DefaultItem = False
		mnuFileOpenNoClipboard.DefaultItem = False
		mnuFileOpenTransparent.DefaultItem = False
		mnuFileOpenTransNoClipboard.DefaultItem = False
		mnuFileOpenTransScreenAndClipboard.DefaultItem = False
		mnuEditScreenClipBoard.Checked = False
		mnuEditScreenClipBoard.DefaultItem = False
		mnuEditClipBoardToScreen.Checked = False
		mnuEditClipBoardToScreen.DefaultItem = False
		mnuEditPrepareOutput.DefaultItem = False
		mnuEditClipBoardToScreenMain.DefaultItem = False
		mnuEditClipBoardToCenterScreen.Checked = False
		mnuEditClipBoardToCenterScreen.DefaultItem = False
		mnuEditMaskScreenToClipBoard.Checked = False
		mnuEditMaskScreenToClipBoard.DefaultItem = False

		mnuFileOpenReplaceClipboard.DefaultItem = False
		mnuFileOpenLastSaved.DefaultItem = False
		mnuFileSaveAs.DefaultItem = False
		mnuFileHoldSwapping2.DefaultItem = False
		mnuFileHoldSwapping.DefaultItem = False
		mnuFileSaveNewSize.DefaultItem = False
		mnuFilePrint.DefaultItem = False
		' The three fill entries lose both marks.
		mnuScreenFill.Checked = False
		mnuScreenFill.DefaultItem = False
		mnuFillFill.Checked = False
		mnuFillFill.DefaultItem = False
		mnuScreenFillPath.Checked = False
		mnuScreenFillPath.DefaultItem = False

		' The black-and-white, refine, blend and path save or retrieve entries lose only their
		' tick; of this group, only mnuEditBlur also has DefaultItem cleared.
		mnuEditBWlight.Checked = False
		mnuEditBWmedium.Checked = False
		mnuEditBWdark.Checked = False
		mnuEditBlur.Checked = False
		mnuEditBlur.DefaultItem = False
		mnuEditRefine.Checked = False
		mnuEditBlend.Checked = False
		mnuEditSavePath.Checked = False
		mnuEditRetrievePath.Checked = False

		mnuThingsRipplesSmall.Checked = False
		mnuThingsRipplesSmall.DefaultItem = False
		mnuThingsRipplesMedium.Checked = False
		mnuThingsRipplesMedium.DefaultItem = False
		mnuThingsRipplesLarge.Checked = False
		mnuThingsRipplesLarge.DefaultItem = False
		' The ripple parent loses its default marking after its three size entries, in step with
		' MyRipples cleared among the flags.
		mnuThingsRipples.DefaultItem = False

		' The rainbow is switched off only when RainBowFromPlay is True. Otherwise MyRainBow, the
		' two rainbow menu items and RainBowMsg are left exactly as they were.
		If RainBowFromPlay Then
			MyRainBow = False
			' RainBowFromPlay is cleared inside its own block, so a repeated TurnOff skips this
			' branch.
			RainBowFromPlay = False
			mnuDrawRainBowOn.Checked = False
			' The On and OFF items are set as a pair, so after this branch only the OFF item
			' carries a tick.
			mnuDrawRainBowOFF.Checked = True
			' RainBowMsg is updated in step with the menu pair; its leading spaces and trailing >>
			' are part of the literal.
			RainBowMsg = "  RainBow Is OFF >>"
		End If

		' The cursor is reset in two places. picDrawOn.Cursor clears any cursor a tool set on the
		' picture box, and Cursor.Current puts the current mouse cursor back to the default arrow.
		picDrawOn.Cursor = Cursors.Default
		Cursor.Current = Cursors.Default
		' The final Refresh comes after every flag, menu and cursor change above, so picDrawOn is
		' repainted once more with all of them already applied.
		picDrawOn.Refresh() 'move the point and click line
	End Sub

#End Region
End Class
