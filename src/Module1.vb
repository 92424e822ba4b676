''' <summary>
''' Every member of a Module is implicitly Shared, so each field here is one program-wide copy that
''' every form reads and writes. A value set from one window is what all the others see next. Fields
''' without an initialiser start at their type's default: False, 0, Nothing or Color.Empty.
''' </summary>
Module Module1

    'Mouse positions
    Public xx As Integer
    Public yy As Integer
    ''' <summary>
    ''' Xdown, Ydown, Xup and Yup are plain Integers that start at 0. Before anything assigns them,
    ''' a down point and an up point both read as (0, 0), and any width or height taken between them
    ''' comes out as 0.
    ''' </summary>
    Public Xdown As Integer
    Public Ydown As Integer
    Public Xup As Integer
    Public Yup As Integer

    ''' <summary>
    ''' Strings without an initialiser start as Nothing, so calling a member such as Length on them
    ''' throws until something assigns them.
    ''' </summary>
    Public OpenPathfilename As String
    ''' <summary>
    ''' While either path name is still Nothing, comparing it with = "" gives True, because VB
    ''' string equality treats Nothing as the empty string. Only member access such as .Length
    ''' throws.
    ''' </summary>
    Public ClosePathfilename As String

    ''' <summary>
    ''' LastMenu, LastFunction and their Hold partners are four separate Integers that start at 0.
    ''' Copying one into another copies the number, so a later change to either side does not carry
    ''' over.
    ''' </summary>
    Public LastMenu As Integer
    Public LastFunction As Integer
    Public LastMenuHold As Integer
    Public LastFunctionHold As Integer

    ''' <summary>
    ''' bmwidth, newheight2 and InputWidth start at 0. MyWidth, ValidRotateValue and ValidWidthValue
    ''' start False, so a test on either Valid flag fails until some code sets it True.
    ''' </summary>
    Public bmwidth As Integer
    Public newheight2 As Integer
    Public MyWidth As Boolean
    Public ValidRotateValue As Boolean
    Public ValidWidthValue As Boolean
    Public InputWidth As Integer

    ''' <summary>
    ''' These arrays are Nothing until something ReDims them. Indexing them or reading Length before
    ''' that throws NullReferenceException.
    ''' </summary>
    Public SelPoint() As PointF
    ''' <summary>
    ''' ReDim on either array gives every element the PointF default of (0, 0). ReDim Preserve keeps
    ''' the existing points while it changes the upper bound; plain ReDim drops them. Nothing in
    ''' this module ties the point counters further down to these arrays' lengths.
    ''' </summary>
    Public SelPointSimple() As PointF
    ''' <summary>
    ''' These six flags start False, like every Boolean declared here without an initialiser.
    ''' </summary>
    Public AllSetSimple As Boolean
    Public SmallPoints As Boolean
    Public CopyCurveNow As Boolean
    Public StartNewCurve As Boolean
    Public MouseIsInForm1 As Boolean
    Public ResumeForm32 As Boolean
    ''' <summary>
    ''' Nothing until ReDimmed, like SelPoint above.
    ''' </summary>
    Public PtsON() As PointF
    ''' <summary>
    ''' P0ONc to P3ONc carry the numbers 0 to 3, while P1on to P4on further down carry 1 to 4. They
    ''' are eight separate Booleans, all False at start, and setting one set leaves the other
    ''' unchanged.
    ''' </summary>
    Public P0ONc As Boolean
    Public P1ONc As Boolean
    Public P2ONc As Boolean
    Public P3ONc As Boolean
    Public PointIsSelected As Boolean
    ''' <summary>
    ''' NeedMouseUp and PointIsSelected start False, and ThePointSelected and NumPixMoved start at
    ''' 0. Used as an array index, 0 addresses the first element, so ThePointSelected at its default
    ''' looks the same as element 0 having been chosen.
    ''' </summary>
    Public NeedMouseUp As Boolean
    Public ThePointSelected As Integer
    Public NumPixMoved As Integer
    ''' <summary>
    ''' The three String Points flags are independent Booleans that all start False, so none of them
    ''' reads True until code sets one.
    ''' </summary>
    Public String10Points As Boolean
    Public String30Points As Boolean
    Public String50Points As Boolean
    ''' <summary>
    ''' AddNewPoint through ThreeDcircle all start False. None of them gets a True initialiser,
    ''' unlike LargePoints, SingleClickPoints, GetMorePoints and FirstCurve further down.
    ''' </summary>
    Public AddNewPoint As Boolean
    Public APathExists As Boolean
    Public ViewCurveNow As Boolean
    Public SavePathNow As Boolean
    Public OpenPathNow As Boolean
    Public MovePathNow As Boolean
    Public PathCopyNow As Boolean
    Public MyAdjustableCopy As Boolean
    Public MyAdjustableCurves As Boolean
    Public SaveOpenMove As Boolean
    Public CancelCurrentCurve As Boolean
    Public TrialFinishCurves As Boolean
    Public FinalizeCurve As Boolean
    Public ExitCurvesRoutine As Boolean
    Public MyCurves As Boolean
    Public MyClosedCurves As Boolean
    Public MyOpenCurves As Boolean
    Public AllSet As Boolean
    Public ShowNewCurve As Boolean
    Public MovingCurves As Boolean
    Public CCsolid32 As Boolean
    Public CCsolidOutlined32 As Boolean
    Public CCsurround32 As Boolean
    Public CCoutline32 As Boolean
    Public CCblended32 As Boolean
    Public ThreeDcircle As Boolean

    'Global option settings
    Public StdControls As Boolean
    Public ColorWheelControls As Boolean
    Public ColorWheelControlsVertical As Boolean
    Public KidsControls As Boolean
    Public PortraitControls As Boolean
    ''' <summary>
    ''' JPG, GIF and BMP also start False together, and nothing in this module stops more than one
    ''' of them being True at once.
    ''' </summary>
    Public JPG As Boolean
    Public GIF As Boolean
    Public BMP As Boolean
    ''' <summary>
    ''' RoundPen and SquarePen, SmoothingON and SmoothingOFF, ToolTipsON and ToolTipsOFF, and
    ''' ShowFormsNO and ShowFormsYES are pairs of independent fields. Both members of each pair
    ''' start False, and keeping them opposite is left to the code that assigns them.
    ''' </summary>
    Public RoundPen As Boolean
    Public SquarePen As Boolean
    Public SmoothingON As Boolean
    Public SmoothingOFF As Boolean
    Public ToolTipsON As Boolean
    Public ToolTipsOFF As Boolean
    Public ShowFormsNO As Boolean
    Public ShowFormsYES As Boolean
    Public MyClouds As Boolean
    Public SquareClouds As Boolean
    ''' <summary>
    ''' Light1, Light2, Dark1 and Dark2 are four separate flags, all False at start.
    ''' </summary>
    Public Light1 As Boolean
    Public Light2 As Boolean
    Public Dark1 As Boolean
    Public Dark2 As Boolean

    ''' <summary>
    ''' SaveFileName starts as Nothing, while SaveFileNameIn and FileNameIn further down start with
    ''' literal text. These are separate fields, and none of them fills another.
    ''' </summary>
    Public SaveFileName As String
    Public MyBushes As Boolean
    Public MyOil As Boolean
    Public MyOil1 As Boolean
    Public MyOil2 As Boolean
    Public MyOil3 As Boolean
    Public MyCopy As Boolean
    Public MyMoveNow As Boolean
    Public MyMoveTransparent As Boolean
    Public MyPathCopy As Boolean
    Public MyPathMaskCopy As Boolean
    Public MyEllipseCopy As Boolean
    Public MyEllipseMaskCopy As Boolean
    Public MyResize As Boolean
    ''' <summary>
    ''' NumberRecents starts at 0. RecentPaths further down has twelve slots, so any index of 12 or
    ''' more into it throws IndexOutOfRangeException.
    ''' </summary>
    Public NumberRecents As Integer
    Public firstAct As Boolean
    Public NewLayer As Boolean
    Public RemoveThisLayer As Boolean
    ''' <summary>
    ''' RemoveLayerNumber, LayerNumber, CursorX and CursorY all start at 0, so 0 is what any reader
    ''' gets before assignment.
    ''' </summary>
    Public RemoveLayerNumber As Integer
    Public LayerNumber As Integer
    Public CursorX As Integer
    Public CursorY As Integer
    ''' <summary>
    ''' WheelPath and Response are Strings that start as Nothing, so they follow the same rule as
    ''' the path names above: = "" is True, and .Length throws.
    ''' </summary>
    Public WheelPath As String
    Public FromCloseHelp As Boolean
    Public FromMasking As Boolean
    Public mnuWhitehelp As Boolean
    Public Response As String
    Public MyGrass As Boolean
    Public ToolTipsOnOff As Boolean

    'Global fonts
    Public LPF As Font

    'Color fills
    Public MyCopyHoldBitMap As Bitmap
    ''' <summary>
    ''' Color's = compares more than the ARGB numbers. Color.Empty is not equal to Color.FromArgb(0,
    ''' 0, 0, 0), and a named colour such as Color.Red is not equal to Color.FromArgb(255, 255, 0,
    ''' 0). Comparing ToArgb() values compares only the four channels.
    ''' </summary>
    Public CurPixel As Color
    Public TargetPixel As Color
    Public MakeOutline As Boolean

    'Resolution
    Public XRes As Short
    Public YRes As Short
    Public XResOriginal As Short
    Public YResOriginal As Short
    ''' <summary>
    ''' CurResSize, CurPicSize and OrigResSize are three separate flags, all False at start.
    ''' </summary>
    Public CurResSize As Boolean
    Public CurPicSize As Boolean
    Public OrigResSize As Boolean

    'Dialog fonts
    Public NewFont As Font
    Public NewDialogFontStyle As FontStyle
    Public NewDialogFontFamily As FontFamily
    Public NewDialogFontFont As Font

    ''' <summary>
    ''' selectedHelpIndex starts at 0 and selectedHelpitem starts as Nothing. VB ignores case in
    ''' names, so selectedHelpItem written anywhere is this same field.
    ''' </summary>
    Public selectedHelpIndex As Integer
    Public selectedHelpitem As String
    Public HatchGroup As String
    Public G As Graphics
    Public h As Graphics
    ''' <summary>
    ''' controlsSize is a SizeF structure, so it starts with Width 0 and Height 0 rather than
    ''' Nothing, and copying it copies both numbers.
    ''' </summary>
    Public controlsSize As SizeF
    ''' <summary>
    ''' LastFilePath and RecentFilePath start as Nothing, while RecentPath further down starts as
    ''' the empty string. At start = treats all three as equal to "", but only RecentPath can have
    ''' Length read without throwing.
    ''' </summary>
    Public LastFilePath As String
    Public RecentFilePath As String
    ''' <summary>
    ''' ProportionalResolution, MyTexture, MyOwnTexture and MyTransTexture start False. TextureFile
    ''' starts as Nothing, while MyOwnTextureCPath further down starts with a literal path.
    ''' </summary>
    Public ProportionalResolution As Boolean
    Public MyTexture As Boolean
    Public MyOwnTexture As Boolean
    Public MyTransTexture As Boolean
    Public TextureFile As String
    Public I As Integer
    Public J As Integer
    Public K As Integer
    Public L As Integer
    Public SaveScreenWidth As Integer
    Public SaveScreenHeight As Integer
    ''' <summary>
    ''' Xratio, Yratio, Xratio28 and Yratio28 are Singles that start at 0. Single arithmetic does
    ''' not throw on division by zero: 5 / 0 gives Infinity and 0 / 0 gives NaN. Multiplying any
    ''' coordinate by a ratio still at 0 gives 0.
    ''' </summary>
    Public Xratio As Single
    Public Yratio As Single
    Public Xratio28 As Single
    Public Yratio28 As Single

    'The four Bezier control points
    Public P1on As Boolean
    Public P2on As Boolean
    Public P3on As Boolean
    Public P4on As Boolean
    ''' <summary>
    ''' LockBezier, ExitBezierRoutine, the Kids flags and the NamedColor flags start False. So do
    ''' MyBezier, MyBezier1D, MyBezier3D, MyBezierSetting and DoTrace.
    ''' </summary>
    Public LockBezier As Boolean
    Public ExitBezierRoutine As Boolean
    Public KidsSaveScreen As Boolean
    Public KidsOpenFile As Boolean
    Public CurrentNamedColor As Boolean
    Public PreviousNamedColor As Boolean
    Public MyBezier As Boolean
    Public MyBezier1D As Boolean
    Public MyBezier3D As Boolean
    Public MyBezierSetting As Boolean
    Public DoTrace As Boolean

    ''' <summary>
    ''' Colour fields without an initialiser are Color.Empty, whose alpha is 0. Anything painted
    ''' with one before it is assigned leaves no visible mark.
    ''' </summary>
    Public PenColor As Color
    Public PrevColor As Color
    Public HoldColor As Color
    Public HoldPrevious As Color
    Public ScreenColor As Color
    Public MyPixelColor As Color
    ''' <summary>
    ''' newColor differs from NewFont only in the case of its first letter. VB ignores case in
    ''' names, so NewColor written anywhere is this same field.
    ''' </summary>
    Public newColor As Color

    Public L1 As Integer
    Public L2 As Integer
    Public L3 As Integer
    Public L4 As Integer
    Public L5 As Integer
    Public L6 As Integer
    Public L7 As Integer
    Public L8 As Integer

    ''' <summary>
    ''' There are 27 Call flags, counting CallFormBlend, and all start False. The number words in
    ''' their names have gaps, so a name cannot be inferred from its neighbours. CallNineTeen can
    ''' also be written CallNineteen, since VB ignores case.
    ''' </summary>
    Public CallOne As Boolean
    Public CallTwo As Boolean
    Public CallThree As Boolean
    Public CallFour As Boolean
    Public CallFive As Boolean
    Public CallSix As Boolean
    Public CallSeven As Boolean
    Public CallTwelve As Boolean
    Public CallThirteen As Boolean
    Public CallFourteen As Boolean
    Public CallFifteen As Boolean
    Public CallSixteen As Boolean
    Public CallSeventeen As Boolean
    Public CallEighteen As Boolean
    Public CallNineTeen As Boolean
    Public CallTwenty As Boolean
    Public CallTwentyThree As Boolean
    Public CallTwentyFive As Boolean
    Public CallTwentySix As Boolean
    Public CallTwentySeven As Boolean
    Public CallFormBlend As Boolean
    Public CallTwentyEight As Boolean
    Public CallTwentyNine As Boolean
    Public CallThirty As Boolean
    Public CallThirtyOne As Boolean
    Public CallThirtyTwo As Boolean

    ''' <summary>
    ''' GreenPoint and CurveReady start False, like the drawing-mode flags after them.
    ''' </summary>
    Public GreenPoint As Boolean
    Public CurveReady As Boolean

    'Drawing modes
    Public MyDrawOn As Boolean
    Public MyDrawOnSoft As Boolean
    Public MyDrawOnNeon As Boolean
    Public MyBlend As Boolean
    Public MyBlendWater As Boolean
    Public MyEraseDraw As Boolean
    ''' <summary>
    ''' BlendStatic, BlendToPrevious, BlendToCurrent and the three Taper flags are six independent
    ''' Booleans. Setting one does not clear the others.
    ''' </summary>
    Public BlendStatic As Boolean
    Public BlendToPrevious As Boolean
    Public BlendToCurrent As Boolean
    Public TaperBlend As Boolean
    Public TaperBlend2 As Boolean
    Public TaperBlendOneWay As Boolean
    ''' <summary>
    ''' MyDesignDraw, SmallDesign, MediumDesign and LargeDesign are four flags, and none of the
    ''' three sizes starts True.
    ''' </summary>
    Public MyDesignDraw As Boolean
    Public SmallDesign As Boolean
    Public MediumDesign As Boolean
    Public LargeDesign As Boolean
    ''' <summary>
    ''' FlatLines, FlatLeft, FlatRight and DrawSquareEnds start False. RoundEnd and FlatEnd further
    ''' down are separate fields and also start False.
    ''' </summary>
    Public FlatLines As Boolean
    Public FlatLeft As Boolean
    Public FlatRight As Boolean
    Public DrawSquareEnds As Boolean
    ''' <summary>
    ''' BlendWait and BlendSpeed start at 0, as do ToneWait, ToneSpeed, FadeWait and ColorFadeSpeed
    ''' further down. A loop written as For n = 1 To BlendWait runs zero times while the value is 0.
    ''' </summary>
    Public BlendWait As Integer
    Public BlendSpeed As Integer

    ''' <summary>
    ''' The six Knife flags start False. The digits in Knife0, Knife45, Knife90 and KnifeM45 are
    ''' part of the names only and are not stored as values anywhere in this module.
    ''' </summary>
    Public Knife0 As Boolean
    Public Knife45 As Boolean
    Public Knife90 As Boolean
    Public KnifeM45 As Boolean
    Public KnifeOne As Boolean
    Public KnifeTwo As Boolean

    'Paths
    Public MyPath As Boolean
    Public MyPath1 As Boolean
    Public MyPath2 As Boolean
    Public MyPath99 As Boolean
    Public MyPath4 As Boolean
    ''' <summary>
    ''' MyOneColorPath, MyTwoColorPath, MyMultiColorPath and MyFrm18Blend start False.
    ''' </summary>
    Public MyOneColorPath As Boolean
    Public MyTwoColorPath As Boolean
    Public MyMultiColorPath As Boolean
    Public MyFrm18Blend As Boolean

    'Shapes
    Public MyRectangle As Boolean
    Public MyCircle As Boolean
    Public MyEllipse As Boolean
    Public MyOutline As Boolean
    Public MyBlends As Boolean
    Public MyStripes As Boolean
    Public MySolids As Boolean
    Public MySurround As Boolean
    Public MySurround2 As Boolean
    Public MySurroundShapes As Boolean
    Public MyTwoColor As Boolean
    Public MyLGMtype As String
    Public MyLGM As String

    'Lines and pointers
    Public MyLine As Boolean
    Public OneColorLine As Boolean
    Public TwoColorLine As Boolean
    Public SoftLine As Boolean
    Public SurroundLine As Boolean
    Public PointersZero As Boolean
    Public PointersOne As Boolean
    Public PointersTwo As Boolean
    ''' <summary>
    ''' The five pointer shapes and the star variants are independent Booleans. MyTwoColorStar and
    ''' MyTwoColorStars differ only by the final s and are two different fields.
    ''' </summary>
    Public MyArrowPointer As Boolean
    Public MyDiamondPointer As Boolean
    Public MyRoundPointer As Boolean
    Public MySquarePointer As Boolean
    Public MyTrianglePointer As Boolean
    Public MyJustLines As Boolean
    Public MyTriangle As Boolean
    Public MyParallelogram As Boolean
    Public MyPreSized As Boolean
    Public MyCircleSized As Boolean
    Public MySquareSized As Boolean
    Public MyOutlined As Boolean
    Public MySolid As Boolean
    Public MyMulti As Boolean
    Public MyTwoColorStar As Boolean
    Public MyOutlinedStars As Boolean
    Public MySolidStars As Boolean
    Public MyMultiStars As Boolean
    Public MyTwoColorStars As Boolean

    'Paint brushes and spray
    Public MyPaintBrush As Boolean
    Public MyPaintBrush1 As Boolean
    Public MyPaintBrush2 As Boolean
    Public MyFuzzyBrush As Boolean
    Public FirstPB As Boolean
    Public SmallPB As Boolean
    Public MediumPB As Boolean
    Public LargePB As Boolean
    Public LargerPB As Boolean
    Public MySpray As Boolean
    Public MySpray2 As Boolean
    Public MySprayPixels As Boolean
    Public MySpray1Painter As Boolean
    Public MySpray2Painter As Boolean
    ''' <summary>
    ''' CurrentSprayTemp and PrevSprayTemp are Color structures, so assigning one copies the colour
    ''' value rather than sharing it.
    ''' </summary>
    Public CurrentSprayTemp As Color
    Public PrevSprayTemp As Color
    ''' <summary>
    ''' SprayBlend and its Slow, Medium and Fast variants are four separate flags, all False at
    ''' start.
    ''' </summary>
    Public SprayBlend As Boolean
    Public SlowSprayBlend As Boolean
    Public MediumSprayBlend As Boolean
    Public FastSprayBlend As Boolean
    ''' <summary>
    ''' The five Chalk flags run from VeryLight to VeryHard in name only. They are independent
    ''' Booleans, and all start False.
    ''' </summary>
    Public MyChalkVeryLight As Boolean
    Public MyChalkLight As Boolean
    Public MyChalkMedium As Boolean
    Public MyChalkHard As Boolean
    Public MyChalkVeryHard As Boolean
    ''' <summary>
    ''' PaintThickness, SprayLoops and TempSoft start at 0, while ColorSoftValue starts at 255. At
    ''' that starting value, For n = 1 To SprayLoops would run zero times.
    ''' </summary>
    Public PaintThickness As Integer
    Public SprayLoops As Integer
    Public TempSoft As Integer
    Public PaintLowVolume As Boolean
    Public PenThick As Boolean
    Public MySoftColorBrush As Boolean
    Public MyTaper As Boolean
    Public MyTaperSolid As Boolean
    Public MyTaperBack As Boolean
    Public MyHatch As Boolean
    Public MySmudge As Boolean
    Public RoundEnd As Boolean
    Public FlatEnd As Boolean
    ''' <summary>
    ''' AutoClick, AutoCurrent, AutoPrev and AutoCurPrev start False. The F15 Auto fields further
    ''' down also start False, and the two sets are not linked.
    ''' </summary>
    Public AutoClick As Boolean
    Public AutoCurrent As Boolean
    Public AutoPrev As Boolean
    Public AutoCurPrev As Boolean
    ''' <summary>
    ''' MySolidRectangle, MySolidCircle and MySolidEllipse are fields separate from MyRectangle,
    ''' MyCircle and MyEllipse above.
    ''' </summary>
    Public MySolidRectangle As Boolean
    Public MySolidCircle As Boolean
    Public MySolidEllipse As Boolean

    ' Flags for the Picturebox5 Events Click MouseDown, MouseUp & MouseMove
    Public SavePath2 As Boolean
    ''' <summary>
    ''' SavePath2, SavePath3, UseXpath2, UseXpath3, RetrieveCopy and RetrieveDrawing all start
    ''' False.
    ''' </summary>
    Public SavePath3 As Boolean
    Public UseXpath2 As Boolean
    Public UseXpath3 As Boolean
    Public RetrieveCopy As Boolean
    Public RetrieveDrawing As Boolean

    ' TPW1 = Total Pixels Wide
    ' TPW2 = Total Pixels Wide tHalf
    Public TPW1 As Integer
    Public TPW2 As Integer
    Public jj As Short
    Public rr As Integer
    Public gg As Integer
    Public bb As Integer
    ''' <summary>
    ''' tTrans starts at 0 while Trans further down starts at 255. They are separate fields, so a
    ''' change to one does not reach the other.
    ''' </summary>
    Public tTrans As Integer
    Public rrr As Integer
    Public ggg As Integer
    Public bbb As Integer
    ''' <summary>
    ''' MyRainBow and MyRainBowOFF both start False, so at start neither the ON flag nor the OFF
    ''' flag is True.
    ''' </summary>
    Public MyRainBow As Boolean
    Public MyRainBowOFF As Boolean
    ''' <summary>
    ''' KM1ON, KM2ON, KM3ON and JustChangedResolution start False.
    ''' </summary>
    Public KM1ON As Boolean
    Public KM2ON As Boolean
    Public KM3ON As Boolean
    Public JustChangedResolution As Boolean

    'SelectedIndex and SelectedItem
    Public selectedItem As Object
    Public selectedIndex As Object

    'These Public variables let the Program know the action desired from the menu.
    Public Form6Select As Boolean
    ''' <summary>
    ''' Form6SelectPath, Form6Move and ContextMenuClick start False, like Form6Select.
    ''' </summary>
    Public Form6SelectPath As Boolean
    Public Form6Move As Boolean
    Public ContextMenuClick As Boolean

    Public Form6Draw As Boolean

    ''' <summary>
    ''' The Tone Increase and Tone Decrease groups each have Slow, Medium and Fast flags. That makes
    ''' six independent Booleans, none True at start.
    ''' </summary>
    Public Form6ToneIncreaseSlow As Boolean
    Public Form6ToneIncreaseMedium As Boolean
    Public Form6ToneIncreaseFast As Boolean

    Public Form6ToneDecreaseSlow As Boolean
    Public Form6ToneDecreaseMedium As Boolean
    Public Form6ToneDecreaseFast As Boolean

    Public Form6DrawErase As Boolean

    ''' <summary>
    ''' The CP and PC blend groups and the Taper group each hold Slow, Medium and Fast flags.
    ''' Form6CBlendStatic stands alone with no speed variants.
    ''' </summary>
    Public Form6CBlendCPslow As Boolean
    Public Form6CBlendCPmedium As Boolean
    Public Form6CBlendCPfast As Boolean

    Public Form6CBlendPCslow As Boolean
    Public Form6CBlendPCmedium As Boolean
    Public Form6CBlendPCfast As Boolean
    Public Form6CBlendStatic As Boolean

    Public Form6CBlendTaperSlow As Boolean
    Public Form6CBlendTaperMedium As Boolean
    Public Form6CBlendTaperFast As Boolean

    ''' <summary>
    ''' Paint1 and Paint2 each have the same five settings as separate fields: Fine, Thin, Regular,
    ''' Thick and PenWidth. F17 further down repeats those five names again.
    ''' </summary>
    Public Form6Paint1Fine As Boolean
    Public Form6Paint1Thin As Boolean
    Public Form6Paint1Regular As Boolean
    Public Form6Paint1Thick As Boolean
    Public Form6Paint1PenWidth As Boolean

    Public Form6Paint2Fine As Boolean
    Public Form6Paint2Thin As Boolean
    Public Form6Paint2Regular As Boolean
    Public Form6Paint2Thick As Boolean
    Public Form6Paint2PenWidth As Boolean

    ''' <summary>
    ''' Form7UnDo and Form7ReDo start False.
    ''' </summary>
    Public Form7UnDo As Boolean
    Public Form7ReDo As Boolean

    'Bug Painting
    Public Form7FuzzyWorm As Boolean
    Public Form7FuzzyGobbler As Boolean
    Public Form7Beetle As Boolean
    Public Form7BeetleEater As Boolean

    'Public boolean Variables used by Form11PicSize
    Public Form11Increase As Boolean
    Public Form11Decrease As Boolean
    Public Form11Cancel As Boolean
    Public Form11MenuEnable As Boolean

    ''' <summary>
    ''' Eight groups below each begin with a Changed flag: F12, F13, F14, F15, F16, F17, F18 and
    ''' F27. All eight start False.
    ''' </summary>
    Public F12Changed As Boolean
    Public Form12Gradient As Boolean

    ''' <summary>
    ''' F12Rectangle, F12Circle and F12Ellipse start False.
    ''' </summary>
    Public F12Rectangle As Boolean
    Public F12Circle As Boolean
    Public F12Ellipse As Boolean

    Public F13Changed As Boolean

    Public F13Line As Boolean
    Public F13Curve1 As Boolean
    Public F13Curve3 As Boolean

    ''' <summary>
    ''' F13PointersZero to F13PointersTwo match PointersZero to PointersTwo above in name but are
    ''' separate fields. Setting one set leaves the other unchanged.
    ''' </summary>
    Public F13PointersZero As Boolean
    Public F13PointersOne As Boolean
    Public F13PointersTwo As Boolean

    ''' <summary>
    ''' The five F13 pointer-shape flags are likewise separate from MyArrowPointer and its
    ''' companions.
    ''' </summary>
    Public F13ArrowPointer As Boolean
    Public F13DiamondPointer As Boolean
    Public F13RoundPointer As Boolean
    Public F13SquarePointer As Boolean
    Public F13TrianglePointer As Boolean

    Public F14Changed As Boolean

    ''' <summary>
    ''' The F14 flags, from F14JustLines to F14Parallelogram, all start False. Their names match
    ''' MyJustLines, MyTriangle and MyParallelogram above, but nothing in this module copies one set
    ''' into the other.
    ''' </summary>
    Public F14JustLines As Boolean

    Public F14Circles As Boolean
    Public F14Squares As Boolean

    Public F14Outline As Boolean
    Public F14Solid As Boolean
    Public F14MultiColor As Boolean
    Public F14SizedTwoColor As Boolean
    Public F14SizedStripes As Boolean
    Public F14SizedSurround As Boolean
    Public F14Triangle As Boolean
    Public F14Parallelogram As Boolean

    Public F15Changed As Boolean

    ''' <summary>
    ''' F15ColorFadeON and F15ColorFadeOFF are a Boolean pair, and both start False.
    ''' </summary>
    Public F15ColorFadeON As Boolean
    Public F15ColorFadeOFF As Boolean

    Public F15AutoCurrent As Boolean
    Public F15AutoPrevious As Boolean
    Public F15AutoBoth As Boolean
    Public F15AutoClickOFF As Boolean

    ''' <summary>
    ''' F15RainBowON and F15RainBowOFF follow the same pattern: two Booleans, both False at start.
    ''' </summary>
    Public F15RainBowON As Boolean
    Public F15RainBowOFF As Boolean

    ''' <summary>
    ''' The eight colour-scheme flags from F15Normal to F15Darken start False, while NormalColors
    ''' further down starts True. The two are not linked here.
    ''' </summary>
    Public F15Normal As Boolean
    Public F15Bright As Boolean
    Public F15Dark As Boolean
    Public F15Fall As Boolean
    Public F15Pastel As Boolean
    Public F15Rock As Boolean
    Public F15Lighten As Boolean
    Public F15Darken As Boolean

    ''' <summary>
    ''' F15Slow, F15Medium and F15Fast start False.
    ''' </summary>
    Public F15Slow As Boolean
    Public F15Medium As Boolean
    Public F15Fast As Boolean

    Public F15Standard As Boolean
    Public F15Wheel As Boolean
    Public F15Kids As Boolean
    Public F15Portrait As Boolean

    ''' <summary>
    ''' F15JPG, F15GIF and F15BMP start False, the same as JPG, GIF and BMP above.
    ''' </summary>
    Public F15JPG As Boolean
    Public F15GIF As Boolean
    Public F15BMP As Boolean

    ''' <summary>
    ''' F15Round and F15Square are Booleans, but the Smoothing and ToolTips partners just below are
    ''' not.
    ''' </summary>
    Public F15Round As Boolean
    Public F15Square As Boolean
    ''' <summary>
    ''' One As clause covers all four names, so all four are Object, not Boolean like the F15 fields
    ''' above. They start as Nothing rather than False, and a Boolean stored in one is boxed.
    ''' </summary>
    Public F15SmoothingON, F15SmoothingOFF, F15ToolTipsON, F15ToolTipsOFF As Object

    Public F16Changed As Boolean

    ''' <summary>
    ''' The F16 draw, blend, speed, colour-count and angle flags all start False.
    ''' </summary>
    Public F16DrawNormal As Boolean
    Public F16DrawErase As Boolean
    Public F16DrawKnife As Boolean
    Public F16DrawPath As Boolean
    Public F163D As Boolean

    Public F16BlendStatic As Boolean
    Public F16BlendPtoC As Boolean
    Public F16BlendPath As Boolean
    Public F16BlendCtoP As Boolean
    Public F16BlendTaperCtoC As Boolean
    Public F16BlendTaperCtoP As Boolean
    Public F16BlendTaper1Way As Boolean

    Public F16Slow As Boolean
    Public F16Medium As Boolean
    Public F16Fast As Boolean

    Public F16One As Boolean
    Public F16Two As Boolean
    Public F16Multi As Boolean

    Public F16Square As Boolean
    Public F16Round As Boolean
    ''' <summary>
    ''' F16Ninty, F16FortyFive, F16MinusFortyFive and F16Zero are named as they stand. F17Ninty and
    ''' F17Zero further down are separate fields with matching names.
    ''' </summary>
    Public F16Ninty As Boolean
    Public F16FortyFive As Boolean
    Public F16MinusFortyFive As Boolean
    Public F16Zero As Boolean

    ''' <summary>
    ''' MyAddPath sits among the F16 fields but has no F16 prefix.
    ''' </summary>
    Public MyAddPath As Boolean
    Public F16Textured As Boolean
    Public F16Landscape As Boolean
    Public F16Tapered As Boolean
    Public F16Bushes As Boolean

    Public F17Changed As Boolean

    ''' <summary>
    ''' F17PB1, F17PB2, F17Spray1 and F17Spray2 start False.
    ''' </summary>
    Public F17PB1 As Boolean
    Public F17PB2 As Boolean

    Public F17Spray1 As Boolean
    Public F17Spray2 As Boolean

    Public F17SoftBrush As Boolean
    Public F17SprayKnife As Boolean
    Public F17SprayKnife2 As Boolean

    Public F17TaperBrush As Boolean

    Public F17Patterns As Boolean
    Public F17Objects As Boolean

    ''' <summary>
    ''' The F17 size flags Small, Medium, Large and Largest start False, as do the five width-name
    ''' flags after them.
    ''' </summary>
    Public F17Small As Boolean
    Public F17Medium As Boolean
    Public F17Large As Boolean
    Public F17Largest As Boolean

    Public F17Fine As Boolean
    Public F17Thin As Boolean
    Public F17Regular As Boolean
    Public F17Thick As Boolean
    Public F17PenWidth As Boolean

    Public F17Ninty As Boolean
    Public F17Zero As Boolean

    Public F18Changed As Boolean

    ''' <summary>
    ''' F18One, F18Two and F18Multi match F16One, F16Two and F16Multi in name but are separate
    ''' fields.
    ''' </summary>
    Public F18One As Boolean
    Public F18Two As Boolean
    Public F18Multi As Boolean

    Public F18Blend As Boolean

    ''' <summary>
    ''' F18TargetCopy, F18TargetFill and F18NoTarget are three independent flags, all False, and
    ''' this module sets none of them True.
    ''' </summary>
    Public F18TargetCopy As Boolean
    Public F18TargetFill As Boolean

    Public F18NoTarget As Boolean

    ''' <summary>
    ''' F18NoCopyPathSaved and F18NoFillPathSaved start False, while HaveNotSavedCopyPath and
    ''' HaveNotSavedFillPath further down start True. They are separate fields.
    ''' </summary>
    Public F18NoCopyPathSaved As Boolean
    Public F18NoFillPathSaved As Boolean

    Public F18TraceSave As Boolean
    Public F18TraceMove As Boolean

    Public F18FunctionsOFF As Boolean

    ''' <summary>
    ''' F18DidP2 and F18DidP3 start False.
    ''' </summary>
    Public F18DidP2 As Boolean
    Public F18DidP3 As Boolean

    Public F27Changed As Boolean

    Public F27Draw As Boolean
    Public F27Oil As Boolean
    Public F27Scape As Boolean
    Public F27Free As Boolean
    Public F27Resizing As Boolean

    Public F27Bush As Boolean
    Public F27Taper As Boolean
    Public F27Water As Boolean

    Public F27Spray As Boolean
    Public F27Glaze As Boolean

    Public F27Copy As Boolean
    Public F27Resize2 As Boolean

    Public F27Move As Boolean
    Public F27FlipHor As Boolean
    Public F27LIne As Boolean
    Public F27Grass As Boolean

    Public F27Oil2 As Boolean
    Public F27Resume As Boolean

    Public F27Clouds As Boolean

    ''' <summary>
    ''' F271 to F275 are five separate Booleans, not an array, so no index selects among them.
    ''' </summary>
    Public F271 As Boolean
    Public F272 As Boolean
    Public F273 As Boolean
    Public F274 As Boolean
    Public F275 As Boolean

    Public TwoColorOil As Boolean
    Public BrightColors As Boolean
    Public DarkColors As Boolean
    Public PastelColors As Boolean
    Public FallColors As Boolean
    Public RockColors As Boolean
    ''' <summary>
    ''' AutoLighten, AutoDarken and KidsLockON start False.
    ''' </summary>
    Public AutoLighten As Boolean
    Public AutoDarken As Boolean
    Public KidsLockON As Boolean
    Public ToneWait As Integer
    Public ToneSpeed As Integer
    ''' <summary>
    ''' ToneHoldColor and ToneHoldColor2 are Color structures, so each assignment copies the colour
    ''' value.
    ''' </summary>
    Public ToneHoldColor As Color
    Public ToneHoldColor2 As Color

    'Public boolean variables for ColorFade 
    Public ColorFade As Boolean

    ''' <summary>
    ''' ColorFade and its Slow, Medium and Fast variants start False, while ColorFadeTrans further
    ''' down starts at 255.
    ''' </summary>
    Public ColorFadeSlow As Boolean
    Public ColorFadeMedium As Boolean
    Public ColorFadeFast As Boolean

    ''' <summary>
    ''' ColorFadeColor and ColorFadePrevious start as Color.Empty. ColorFadeSpeed,
    ''' FadeColorSoftValue and FadeWait start at 0.
    ''' </summary>
    Public ColorFadeColor As Color
    Public ColorFadePrevious As Color
    Public ColorFadeSpeed As Integer
    Public FadeColorSoftValue As Integer
    Public FadeWait As Integer

    ''' <summary>
    ''' TempTaperColor starts as Color.Empty, and KidsWidth and HatchNumber start at 0. HatchGroup
    ''' above is a String that starts as Nothing.
    ''' </summary>
    Public TempTaperColor As Color
    Public KidsWidth As Integer
    Public HatchNumber As Integer

    ''' <summary>
    ''' One shared path built when the module initialises. Figures added to it accumulate across
    ''' uses until something resets or replaces it.
    ''' </summary>
    Public MyTracePath As New System.Drawing.Drawing2D.GraphicsPath
    ''' <summary>
    ''' Starts True, unlike most flags here, which default to False.
    ''' </summary>
    Public BlankStartScreen As Boolean = True

    ''' <summary>
    ''' Writing = False gives the same starting value a Boolean has without an initialiser, so these
    ''' five ValChange flags begin False either way.
    ''' </summary>
    Public TransValChange As Boolean = False
    Public ColorValChange As Boolean = False
    Public WidthValChange As Boolean = False
    Public HardCurColorValChange As Boolean = False
    Public HardPrevColorValChange As Boolean = False

    ''' <summary>
    ''' CCtension is a Single. 0.6 has no exact binary form, so the stored value is the nearest
    ''' Single, about 0.60000002. A test such as CCtension = 0.6 compares against the Double 0.6 and
    ''' gives False.
    ''' </summary>
    Public CCtension As Single = 0.6

    ''' <summary>
    ''' NumOfPoints, NumberOfPoints and NumberOfPointsSimple are three distinct counters that all
    ''' start at 0. Their near-identical names do not make them aliases.
    ''' </summary>
    Public NumOfPoints As Integer = 0
    Public NumberOfPoints As Integer = 0
    Public NumberOfPointsSimple As Integer = 0
    ''' <summary>
    ''' LargePoints starts True while SmallPoints starts False, so the large setting is in force
    ''' first.
    ''' </summary>
    Public LargePoints As Boolean = True
    ''' <summary>
    ''' SingleClickPoints starts True, and CurrentTypePointSelection starts at 1 rather than 0.
    ''' </summary>
    Public SingleClickPoints As Boolean = True
    Public CurrentTypePointSelection As Integer = 1
    ''' <summary>
    ''' GetMorePoints and FirstCurve also start True, so any test on them passes until some code
    ''' sets them False.
    ''' </summary>
    Public GetMorePoints As Boolean = True
    Public FirstCurve As Boolean = True
    ''' <summary>
    ''' RoundClouds starts True while MyClouds and SquareClouds start False.
    ''' </summary>
    Public RoundClouds As Boolean = True

    ''' <summary>
    ''' FileNameIn starts as the literal text Type File Name, so at start it is neither Nothing nor
    ''' empty.
    ''' </summary>
    Public FileNameIn As String = "Type File Name"
    ''' <summary>
    ''' VB string literals have no escape sequences, so this is the three characters C, colon,
    ''' backslash.
    ''' </summary>
    Public SaveFileNameIn As String = "C:\"
    ''' <summary>
    ''' RecentPath is the empty string, not Nothing, so RecentPath.Length is 0 and does not throw.
    ''' </summary>
    Public RecentPath As String = ""

    ''' <summary>
    ''' FromForm22 through FromForm30 and FromForm3 start False, written out explicitly.
    ''' </summary>
    Public FromForm22 As Boolean = False
    Public FromForm26 As Boolean = False
    Public FromForm28 As Boolean = False
    Public FromForm29 As Boolean = False
    ''' <summary>
    ''' Each Start flag begins True and its Stop partner False.
    ''' </summary>
    Public FromStart29 As Boolean = True
    Public FromStop29 As Boolean = False
    Public FromForm30 As Boolean = False
    Public FromStart30 As Boolean = True
    Public FromStop30 As Boolean = False
    Public FromForm3 As Boolean = False

    ''' <summary>
    ''' FirstRecentsLoad starts True.
    ''' </summary>
    Public FirstRecentsLoad As Boolean = True
    ''' <summary>
    ''' Upper bound 11 gives twelve slots, indexes 0 through 11, each starting as Nothing.
    ''' </summary>
    Public RecentPaths(11) As String

    ''' <summary>
    ''' Both messages keep their leading and trailing spaces. Joined as FileNameMsg &amp; SavedMsg
    ''' they read ' Screen  Has Not Been Saved ', with two spaces in the middle.
    ''' </summary>
    Public FileNameMsg As String = " Screen "
    Public SavedMsg As String = " Has Not Been Saved "

    ''' <summary>
    ''' Twenty ToolTip components are created here during module initialisation. Module initialisers
    ''' run once and in the order written, so these exist before the form fields further down are
    ''' constructed. Each ToolTip is a separate instance, and tooTipBrighten is spelled as shown.
    ''' </summary>
    Public toolTip1 As New ToolTip()
    Public toolTip2 As New ToolTip()
    Public toolTip3 As New ToolTip()
    Public toolTip14 As New ToolTip()
    Public toolTip15 As New ToolTip()
    Public toolTip16 As New ToolTip()
    Public toolTip17 As New ToolTip()
    Public toolTip18 As New ToolTip()
    Public toolTip19 As New ToolTip()
    Public toolTip20 As New ToolTip()
    Public toolTip21 As New ToolTip()
    Public toolTip22 As New ToolTip()
    Public toolTip202 As New ToolTip()
    Public toolTip203 As New ToolTip()
    Public tooTipBrighten As New ToolTip()
    Public toolTip23 As New ToolTip()
    Public toolTip232 As New ToolTip()
    Public toolTip233 As New ToolTip()
    Public toolTip25 As New ToolTip()
    Public toolTip32 As New ToolTip()

    ''' <summary>
    ''' FirstColorWheel starts True.
    ''' </summary>
    Public FirstColorWheel As Boolean = True

    'Public Variables for Controls contained in both Form5contols & Form11PicSize
    Public LSSW As Integer = 15
    Public LSSI As Integer = 10
    ''' <summary>
    ''' Named colours such as Color.Red and Color.Blue are fully opaque, with alpha 255.
    ''' </summary>
    Public LSSCC As Color = Color.Red
    Public LSSPC As Color = Color.Blue
    ''' <summary>
    ''' T values across the groups run from 15 to 255, inside the 0 to 255 range of a colour
    ''' channel.
    ''' </summary>
    Public LSST As Integer = 255

    Public LDW As Integer = 30
    Public LDI As Integer = 13
    ''' <summary>
    ''' LDCC has alpha 255, so it is opaque, with red 0 and green and blue at 125 each.
    ''' </summary>
    Public LDCC As Color = Color.FromArgb(255, 0, 125, 125)
    Public LDPC As Color = Color.MediumTurquoise
    Public LDT As Integer = 255

    Public LDABW As Integer = 100
    Public LDABI As Integer = 22
    ''' <summary>
    ''' With four arguments, FromArgb takes alpha first. Alpha is 15 here, the same value as LDABT.
    ''' </summary>
    Public LDABCC As Color = Color.FromArgb(15, 255, 60, 15)
    Public LDABPC As Color = Color.Blue
    Public LDABT As Integer = 15

    Public LDNBW As Integer = 100
    Public LDNBI As Integer = 22
    Public LDNBCC As Color = Color.DarkViolet
    Public LDNBPC As Color = Color.DeepPink
    Public LDNBT As Integer = 255

    Public LDOW As Integer = 100
    Public LDOI As Integer = 22
    ''' <summary>
    ''' LDOCC has the same four channels as Color.Red, yet Color's = finds them unequal because one
    ''' is named and the other is not. LDOPC is the same opaque value as LSPTCC further down.
    ''' </summary>
    Public LDOCC As Color = Color.FromArgb(255, 255, 0, 0)
    Public LDOPC As Color = Color.FromArgb(255, 100, 0, 0)
    Public LDOT As Integer = 255

    Public LD3W As Integer = 100
    Public LD3I As Integer = 22
    Public LD3CC As Color = Color.Red
    ''' <summary>
    ''' With three arguments, FromArgb takes red, green and blue and makes the colour opaque: red
    ''' 255, green 0, blue 200, alpha 255.
    ''' </summary>
    Public LD3PC As Color = Color.FromArgb(255, 0, 200)
    Public LD3T As Integer = 255

    Public LDSW As Integer = 100
    Public LDSI As Integer = 22
    ''' <summary>
    ''' These colours carry their own alphas, 10 and 20, separate from the LDST value of 40.
    ''' </summary>
    Public LDSCC As Color = Color.FromArgb(10, 125, 75, 125)
    Public LDSPC As Color = Color.FromArgb(20, 100, 75, 50)
    Public LDST As Integer = 40

    Public LDS2W As Integer = 100
    Public LDS2I As Integer = 22
    ''' <summary>
    ''' LDS2CC has alpha 40 while LDS2T is 150, and LDS2PC is opaque Black. The colours' alphas and
    ''' the T value are independent numbers.
    ''' </summary>
    Public LDS2CC As Color = Color.FromArgb(40, 70, 70, 70)
    Public LDS2PC As Color = Color.Black
    Public LDS2T As Integer = 150

    Public LDS3W As Integer = 100
    Public LDS3I As Integer = 22
    ''' <summary>
    ''' LDS3CC and LDS3PC both have alpha 40, while LDS3T is 100.
    ''' </summary>
    Public LDS3CC As Color = Color.FromArgb(40, 255, 0, 0)
    Public LDS3PC As Color = Color.FromArgb(40, 50, 0, 0)
    Public LDS3T As Integer = 100

    Public LDSHW As Integer = 100
    Public LDSHI As Integer = 22
    ''' <summary>
    ''' LDSHCC and LDSHPC are opaque, with alpha 255, while LDSHT is 125.
    ''' </summary>
    Public LDSHCC As Color = Color.FromArgb(255, 0, 128, 255)
    Public LDSHPC As Color = Color.FromArgb(255, 0, 128, 192)
    Public LDSHT As Integer = 125

    Public LDCW As Integer = 100
    Public LDCI As Integer = 22
    Public LDCCC As Color = Color.FromArgb(50, 175, 215, 255)
    Public LDCPC As Color = Color.FromArgb(50, 100, 200, 255)
    Public LDCT As Integer = 50

    ''' <summary>
    ''' Every value in this group matches the LDC group above.
    ''' </summary>
    Public LDC2W As Integer = 100
    Public LDC2I As Integer = 22
    Public LDC2CC As Color = Color.FromArgb(50, 175, 215, 255)
    Public LDC2PC As Color = Color.FromArgb(50, 100, 200, 255)
    Public LDC2T As Integer = 50

    Public LDRW As Integer = 100
    Public LDRI As Integer = 22
    ''' <summary>
    ''' LDRCC and LDRPC are opaque named colours, while LDRT is 90.
    ''' </summary>
    Public LDRCC As Color = Color.Red
    Public LDRPC As Color = Color.Black
    Public LDRT As Integer = 90

    Public LDCLW As Integer = 100
    Public LDCLI As Integer = 22
    ''' <summary>
    ''' Both LDCL colours have alpha 100, while LDCLT is 255.
    ''' </summary>
    Public LDCLCC As Color = Color.FromArgb(100, 0, 100, 0)
    Public LDCLPC As Color = Color.FromArgb(100, 0, 50, 0)
    Public LDCLT As Integer = 255

    ''' <summary>
    ''' Every value in this group matches the LDCL group above.
    ''' </summary>
    Public LDCLgW As Integer = 100
    Public LDCLgI As Integer = 22
    Public LDCLgCC As Color = Color.FromArgb(100, 0, 100, 0)
    Public LDCLgPC As Color = Color.FromArgb(100, 0, 50, 0)
    Public LDCLgT As Integer = 255

    Public LDHDW As Integer = 100
    Public LDHDI As Integer = 22
    ''' <summary>
    ''' LDHDCC has alpha 200 and LDHDPC is opaque Red, while LDHDT is 255.
    ''' </summary>
    Public LDHDCC As Color = Color.FromArgb(200, 30, 100, 30)
    Public LDHDPC As Color = Color.Red
    Public LDHDT As Integer = 255

    Public LDHD2W As Integer = 100
    Public LDHD2I As Integer = 22
    Public LDHD2CC As Color = Color.Blue
    Public LDHD2PC As Color = Color.HotPink
    Public LDHD2T As Integer = 255

    Public LDRLW As Integer = 100
    Public LDRLI As Integer = 22
    Public LDRLCC As Color = Color.DarkRed
    Public LDRLPC As Color = Color.Red
    Public LDRLT As Integer = 255

    ''' <summary>
    ''' The LDRL group above and this LDHB group hold identical values: 100, 22, DarkRed, Red and
    ''' 255.
    ''' </summary>
    Public LDHBW As Integer = 100
    Public LDHBI As Integer = 22
    Public LDHBCC As Color = Color.DarkRed
    Public LDHBPC As Color = Color.Red
    Public LDHBT As Integer = 255

    Public LDHBcW As Integer = 100
    Public LDHBcI As Integer = 22
    ''' <summary>
    ''' Both colours have alpha 25, the same as LDHBcT.
    ''' </summary>
    Public LDHBcCC As Color = Color.FromArgb(25, 105, 105, 105)
    Public LDHBcPC As Color = Color.FromArgb(25, 175, 175, 150)
    Public LDHBcT As Integer = 25

    ''' <summary>
    ''' LDHBs is the only group that uses W 70, and it pairs it with I 20.
    ''' </summary>
    Public LDHBsW As Integer = 70
    Public LDHBsI As Integer = 20
    ''' <summary>
    ''' This colour has alpha 25, equal to LDHBsT, while the PC colour below is opaque Red.
    ''' </summary>
    Public LDHBsCC As Color = Color.FromArgb(25, 220, 0, 0)
    Public LDHBsPC As Color = Color.Red
    Public LDHBsT As Integer = 25

    Public LDHTW As Integer = 100
    Public LDHTI As Integer = 22
    Public LDHTCC As Color = Color.HotPink
    Public LDHTPC As Color = Color.ForestGreen
    Public LDHTT As Integer = 255

    Public LHHW As Integer = 250
    Public LHHI As Integer = 28
    Public LHHCC As Color = Color.Red
    Public LHHPC As Color = Color.DarkRed
    Public LHHT As Integer = 255

    ''' <summary>
    ''' Every value in this group matches the LHH group above.
    ''' </summary>
    Public LBHW As Integer = 250
    Public LBHI As Integer = 28
    Public LBHCC As Color = Color.Red
    Public LBHPC As Color = Color.DarkRed
    Public LBHT As Integer = 255

    Public LSTW As Integer = 150
    Public LSTI As Integer = 24
    Public LSTCC As Color = Color.SlateBlue
    Public LSTPC As Color = Color.Pink
    Public LSTT As Integer = 255

    Public LDFW As Integer = 25
    Public LDFI As Integer = 12
    Public LDFCC As Color = Color.SlateBlue
    Public LDFPC As Color = Color.Pink
    Public LDFT As Integer = 255

    Public LFLW As Integer = 100
    Public LFLI As Integer = 22
    Public LFLCC As Color = Color.Green
    Public LFLPC As Color = Color.DarkGreen
    Public LFLT As Integer = 255

    ''' <summary>
    ''' LDD uses the smallest pair, W 1 with I 0, which it shares with LDW, LHC, LHS and LG.
    ''' </summary>
    Public LDDW As Integer = 1
    Public LDDI As Integer = 0
    Public LDDCC As Color = Color.Red
    Public LDDPC As Color = Color.Blue
    Public LDDT As Integer = 255

    ''' <summary>
    ''' LWR with 4 and 3, and LTR with 3 and 2, are each the only group with their W value.
    ''' </summary>
    Public LWRW As Integer = 4
    Public LWRI As Integer = 3
    Public LWRCC As Color = Color.White
    Public LWRPC As Color = Color.LightSteelBlue
    Public LWRT As Integer = 255

    Public LTRW As Integer = 3
    Public LTRI As Integer = 2
    Public LTRCC As Color = Color.Brown
    Public LTRPC As Color = Color.Beige
    Public LTRT As Integer = 255

    Public LRW As Integer = 100
    Public LRI As Integer = 22
    Public LRCC As Color = Color.Yellow
    Public LRPC As Color = Color.Green
    Public LRT As Integer = 255

    Public LDWW As Integer = 1
    Public LDWI As Integer = 0
    ''' <summary>
    ''' Three arguments, so this is opaque blue 200 with alpha 255, not a colour with alpha 0.
    ''' </summary>
    Public LDWCC As Color = Color.FromArgb(0, 0, 200)
    Public LDWPC As Color = Color.CadetBlue
    Public LDWT As Integer = 255

    ''' <summary>
    ''' LDT, LT, LTL and LB all hold the same values: 30, 13, Red, Blue and 255.
    ''' </summary>
    Public LDTW As Integer = 30
    Public LDTI As Integer = 13
    Public LDTCC As Color = Color.Red
    Public LDTPC As Color = Color.Blue
    Public LDTT As Integer = 255

    ''' <summary>
    ''' LFW and LFI follow the 60 with 18 pairing. LFTW 2 with LFTI 1 follows the 2 with 1 pairing
    ''' used by LH and LTD.
    ''' </summary>
    Public LFW As Integer = 60
    Public LFI As Integer = 18
    Public LFTW As Integer = 2
    ''' <summary>
    ''' Declared As Object, unlike the Integer fields around it, so it holds a boxed Integer 1.
    ''' </summary>
    Public LFTI As Object = 1
    Public LFCC As Color = Color.Red
    Public LFPC As Color = Color.Black
    Public LFT As Integer = 255
    Public LFTBS As Integer = 255

    ''' <summary>
    ''' LPB1 and LPB2 have only T, CC and PC fields, with no W or I, and they hold identical values:
    ''' 255, Red and Blue.
    ''' </summary>
    Public LPB1T As Integer = 255
    Public LPB1CC As Color = Color.Red
    Public LPB1PC As Color = Color.Blue

    Public LPB2T As Integer = 255
    Public LPB2CC As Color = Color.Red
    Public LPB2PC As Color = Color.Blue

    Public LPB3W As Integer = 60
    Public LPB3I As Integer = 18
    Public LPB3CC As Color = Color.DodgerBlue
    Public LPB3PC As Color = Color.Gray
    Public LPB3T As Integer = 255

    Public LPB3TW As Integer = 8
    Public LPB3TI As Integer = 7
    ''' <summary>
    ''' LPB3TCC is the same opaque value as LTDCC further down: alpha 255, red 100, green 50, blue
    ''' 0.
    ''' </summary>
    Public LPB3TCC As Color = Color.FromArgb(255, 100, 50, 0)
    Public LPB3TPC As Color = Color.Yellow
    Public LPB3TT As Integer = 255

    Public LOBW As Integer = 60
    Public LOBI As Integer = 18
    Public LOBCC As Color = Color.Red
    Public LOBPC As Color = Color.Yellow
    ''' <summary>
    ''' LOBT is 30, while LOBCC and LOBPC are opaque named colours.
    ''' </summary>
    Public LOBT As Integer = 30

    Public LSPW As Integer = 40
    Public LSPI As Integer = 15
    Public LSPCC As Color = Color.Black
    Public LSPPC As Color = Color.Orange
    ''' <summary>
    ''' LSPT is 55, paired with opaque Black and Orange.
    ''' </summary>
    Public LSPT As Integer = 55

    Public LSPMW As Integer = 100
    Public LSPMI As Integer = 22
    Public LSPMCC As Color = Color.Red
    Public LSPMPC As Color = Color.Blue
    Public LSPMT As Integer = 255

    Public LSPTW As Integer = 100
    Public LSPTI As Integer = 22
    Public LSPTCC As Color = Color.FromArgb(255, 100, 0, 0)
    Public LSPTPC As Color = Color.FromArgb(255, 150, 0, 0)
    ''' <summary>
    ''' LSPTT is 35, and both LSPT colours are opaque, with red 100 and 150 and no green or blue.
    ''' </summary>
    Public LSPTT As Integer = 35

    Public LWCMW As Integer = 60
    Public LWCMI As Integer = 18
    ''' <summary>
    ''' Three arguments, so this colour is opaque.
    ''' </summary>
    Public LWCMCC As Color = Color.FromArgb(75, 75, 255)
    Public LWCMPC As Color = Color.Blue
    Public LWCMT As Integer = 255

    Public LSPBW As Integer = 15
    Public LSPBI As Integer = 10
    Public LSPBCC As Color = Color.ForestGreen
    ''' <summary>
    ''' Three arguments, so this colour is opaque.
    ''' </summary>
    Public LSPBPC As Color = Color.FromArgb(80, 40, 0)
    Public LSPBT As Integer = 255

    Public LSCW As Integer = 30
    Public LSCI As Integer = 13
    ''' <summary>
    ''' Three arguments, so this colour is opaque.
    ''' </summary>
    Public LSCCC As Color = Color.FromArgb(225, 225, 225)
    Public LSCPC As Color = Color.DimGray
    ''' <summary>
    ''' LSCT is 20, one of the lowest T values, against an opaque LSCCC.
    ''' </summary>
    Public LSCT As Integer = 20

    ''' <summary>
    ''' LL is the only group with W 10, and it pairs it with I 9.
    ''' </summary>
    Public LLW As Integer = 10
    Public LLI As Integer = 9
    Public LLCC As Color = Color.LightPink
    Public LLPC As Color = Color.Blue
    Public LLT As Integer = 255

    Public LTW As Integer = 30
    Public LTI As Integer = 13
    Public LTCC As Color = Color.Red
    Public LTPC As Color = Color.Blue
    Public LTT As Integer = 255

    Public LTLW As Integer = 30
    Public LTLI As Integer = 13
    Public LTLCC As Color = Color.Red
    Public LTLPC As Color = Color.Blue
    Public LTLT As Integer = 255

    ''' <summary>
    ''' LH and LHC share SandyBrown and BlanchedAlmond, but LH uses 2 with 1 and LHC uses 1 with 0.
    ''' </summary>
    Public LHW As Integer = 2
    Public LHI As Integer = 1
    Public LHCC As Color = Color.SandyBrown
    Public LHPC As Color = Color.BlanchedAlmond
    Public LHT As Integer = 255

    Public LHCW As Integer = 1
    Public LHCI As Integer = 0
    Public LHCCC As Color = Color.SandyBrown
    Public LHCPC As Color = Color.BlanchedAlmond
    Public LHCT As Integer = 255

    Public LHSW As Integer = 1
    Public LHSI As Integer = 0
    Public LHSCC As Color = Color.Black
    Public LHSPC As Color = Color.Gray
    Public LHST As Integer = 255

    Public LPW As Integer = 15
    Public LPI As Integer = 10
    Public LPCC As Color = Color.Red
    Public LPPC As Color = Color.Blue
    Public LPT As Integer = 255

    Public LGW As Integer = 1
    Public LGI As Integer = 0
    Public LGCC As Color = Color.ForestGreen
    Public LGPC As Color = Color.SandyBrown
    Public LGT As Integer = 255

    Public LBW As Integer = 30
    Public LBI As Integer = 13
    Public LBCC As Color = Color.Red
    Public LBPC As Color = Color.Blue
    Public LBT As Integer = 255

    Public LTDW As Integer = 2
    Public LTDI As Integer = 1
    Public LTDCC As Color = Color.FromArgb(255, 100, 50, 0)
    Public LTDPC As Color = Color.Blue
    Public LTDT As Integer = 255

    ''' <summary>
    ''' LS and LC hold identical values: 50, 17, Red, Blue and 255.
    ''' </summary>
    Public LSW As Integer = 50
    Public LSI As Integer = 17
    Public LSCC As Color = Color.Red
    Public LSPC As Color = Color.Blue
    Public LST As Integer = 255

    Public LCW As Integer = 50
    Public LCI As Integer = 17
    Public LCCC As Color = Color.Red
    Public LCPC As Color = Color.Blue
    Public LCT As Integer = 255

    Public LightConstant As Integer = 64

    ''' <summary>
    ''' DoOriginal starts True.
    ''' </summary>
    Public DoOriginal As Boolean = True
    ''' <summary>
    ''' Created once at module initialisation and shared by reference. Disposing it through any
    ''' holder leaves every other holder with a disposed Font.
    ''' </summary>
    Public MyOriginalFont As New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
    ''' <summary>
    ''' ChangingFont starts False and Loading starts True. NewDialogFontSize is a Single that starts
    ''' at 10, the size given to MyOriginalFont above.
    ''' </summary>
    Public ChangingFont As Boolean = False
    Public NewDialogFontSize As Single = 10.0
    Public Loading As Boolean = True

    Public b1 As Integer = 0
    Public SaveB1 As Integer = 0
    ''' <summary>
    ''' Form1Obar is a Double that starts at 1.
    ''' </summary>
    Public Form1Obar As Double = 1

    'The program's secondary windows
    Public frmHelp As New Form2
    Public frmScreen As New Form3
    Public frmCurve1 As New Form4
    Public frm5Controls As New Form5
    Public frmHatch As New Form8
    Public frmTexture As New Form9
    Public frmColors As New Form10
    Public frmPicSize As New Form11
    Public frmGlobalOptions As New Form15
    Public frmTempPic As New Form19
    Public frmBackStop As New Form21
    Public frmRuler As New Form20
    Public frmBWcontrols As New Form22
    Public frmRulerV As New Form23
    Public frmLicense As New Form24
    Public frmWheel As New Form25
    Public frmRecents As New Form26
    Public frmLayers As New Form28
    Public frmSaturation As New Form29
    Public frmBW As New Form30
    ''' <summary>
    ''' form31 is written in lower case, but VB ignores case in type names, so it names the same
    ''' class as Form31.
    ''' </summary>
    Public frmWheelVertical As New form31
    Public frmClosedCurves As New Form32

    ''' <summary>
    ''' SaveCPath and MyOwnTextureCPath start with the same three characters as SaveFileNameIn. They
    ''' are separate strings, and each changes independently.
    ''' </summary>
    Public SaveCPath As String = "C:\"
    Public MyOwnTextureCPath As String = "C:\"
    ''' <summary>
    ''' ExactResolution and FirstPaintObject start True.
    ''' </summary>
    Public ExactResolution As Boolean = True
    Public FirstPaintObject As Boolean = True

    ''' <summary>
    ''' Starting message text. The 255 in TransparencyMsg matches the starting Trans, and OFF in
    ''' RainBowMsg matches MyRainBow starting False.
    ''' </summary>
    Public RainBowMsg As String = "RainBow Is OFF >>"
    Public TransparencyMsg As String = "  Color = 255 >>"
    ''' <summary>
    ''' WidthMsg is a fixed literal, and nothing in this module recomputes it when a width field
    ''' changes.
    ''' </summary>
    Public WidthMsg As String = "  Width = 30"

    ''' <summary>
    ''' 800 by 553 is the starting size. SaveScreenWidth and SaveScreenHeight are separate fields
    ''' and start at 0.
    ''' </summary>
    Public MyScreenWidth As Integer = 800
    Public MyScreenHeight As Integer = 553
    ''' <summary>
    ''' SizeScreen starts False, IsSaved True and HelpIsOpen False.
    ''' </summary>
    Public SizeScreen As Boolean = False
    Public IsSaved As Boolean = True
    Public HelpIsOpen As Boolean = False

    ''' <summary>
    ''' The eight Kids flags here start False, written out explicitly.
    ''' </summary>
    Public KidsPatterns As Boolean = False
    Public KidsObjects As Boolean = False
    Public KidsSingleCurve As Boolean = False
    Public Kids3DCurve As Boolean = False
    Public KidsPrintScreen As Boolean = False
    Public KidsScreenFill As Boolean = False
    Public KidsPrint1 As Boolean = False
    Public KidsPrint2 As Boolean = False

    ''' <summary>
    ''' MyGetColorPrev, MyGetColorPrevOnly, MyGetColorCurOnly and DoBez start False, as does
    ''' MyGetColor below.
    ''' </summary>
    Public MyGetColorPrev As Boolean = False
    Public MyGetColorPrevOnly As Boolean = False
    Public MyGetColorCurOnly As Boolean = False
    Public DoBez As Boolean = False

    ''' <summary>
    ''' 255 is the top of the 0 to 255 colour-channel range.
    ''' </summary>
    Public Rset As Integer = 255
    ''' <summary>
    ''' With Rset, Gset and Bset at 255, Color.FromArgb(Rset, Gset, Bset) gives opaque white.
    ''' FromArgb throws ArgumentException for any value outside 0 to 255.
    ''' </summary>
    Public Gset As Integer = 255
    Public Bset As Integer = 255
    ''' <summary>
    ''' SeeForm22 is declared here, apart from the other SeeForm flags below.
    ''' </summary>
    Public SeeForm22 As Boolean = False
    ''' <summary>
    ''' These three also start at 255, the top of the channel range.
    ''' </summary>
    Public ColorSoftValue As Integer = 255
    Public BlendSoftStartValue As Integer = 255
    Public Trans As Integer = 255
    Public MyGetColor As Boolean = False

    ''' <summary>
    ''' Twenty-nine numbered SeeForm flags follow, plus SeeFormBlend, and all start False. SeeForm6
    ''' comes before SeeForm5 in the listing, which makes no difference because each flag is
    ''' independent.
    ''' </summary>
    Public SeeForm2 As Boolean = False
    Public SeeForm3 As Boolean = False
    Public SeeForm4 As Boolean = False
    Public SeeForm6 As Boolean = False
    Public SeeForm5 As Boolean = False
    Public SeeForm7 As Boolean = False
    Public SeeForm8 As Boolean = False
    Public SeeForm9 As Boolean = False
    Public SeeForm10 As Boolean = False
    Public SeeForm11 As Boolean = False
    Public SeeForm12 As Boolean = False
    Public SeeForm13 As Boolean = False
    Public SeeForm14 As Boolean = False
    Public SeeForm15 As Boolean = False
    Public SeeForm16 As Boolean = False
    Public SeeForm17 As Boolean = False
    Public SeeForm19 As Boolean = False
    Public SeeForm20 As Boolean = False
    Public SeeForm21 As Boolean = False
    Public SeeForm23 As Boolean = False
    Public SeeForm24 As Boolean = False
    Public SeeForm25 As Boolean = False
    Public SeeForm26 As Boolean = False
    Public SeeForm27 As Boolean = False
    Public SeeForm28 As Boolean = False
    Public SeeForm29 As Boolean = False
    Public SeeForm30 As Boolean = False
    Public SeeForm31 As Boolean = False
    Public SeeForm32 As Boolean = False
    Public SeeFormBlend As Boolean = False

    ''' <summary>
    ''' KeepBugs, HaveNotSavedCopyPath and HaveNotSavedFillPath start True.
    ''' </summary>
    Public KeepBugs As Boolean = True
    Public HaveNotSavedCopyPath As Boolean = True
    Public HaveNotSavedFillPath As Boolean = True
    ''' <summary>
    ''' PenWidth 1 with CurrentWidthIndex 0 is the same pairing as W 1 with I 0 in the presets
    ''' above.
    ''' </summary>
    Public PenWidth As Integer = 1
    Public CurrentWidthIndex As Integer = 0
    'This variable allows access to Form5controls when set to True from a button from other form
    Public FormControl As Boolean = False
    ''' <summary>
    ''' StripeSizeValue starts at 10.
    ''' </summary>
    Public StripeSizeValue As Integer = 10
    ''' <summary>
    ''' OneColorOil and NormalColors start True, while TwoColorOil and the Bright, Dark, Pastel,
    ''' Fall and Rock flags start False.
    ''' </summary>
    Public OneColorOil As Boolean = True
    Public NormalColors As Boolean = True
    ''' <summary>
    ''' ColorFadeTrans starts at 255 and FirstLoad starts True.
    ''' </summary>
    Public ColorFadeTrans As Integer = 255
    Public FirstLoad As Boolean = True
End Module
