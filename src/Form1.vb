Imports System.IO
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing.Color
Imports System.Drawing.Brush
Imports System.Threading
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports Microsoft.Win32.SafeHandles
Imports CDImage = System.Drawing.Image


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind with Handles clauses. Assigning a different instance to a
    ''' WithEvents field moves those handlers to the new object and detaches them from the old one.
    ''' </summary>
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MenuItem raises Click only while Enabled is True. Setting Enabled to False greys the item
    ''' out, and no handler runs when the user chooses it. PerformClick raises the same Click event
    ''' from code, so a menu action can run without the user choosing it.
    ''' </summary>
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Calling Close from a Click handler raises the form's FormClosing event first, and setting
    ''' e.Cancel to True there keeps the form open. Closing the form that was passed to
    ''' Application.Run also ends the application's message loop.
    ''' </summary>
    Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' ShowDialog returns DialogResult.Cancel when the user dismisses it. FileName is only a valid
    ''' choice after DialogResult.OK.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' A MainMenu appears only after it is assigned to the form's Menu property, and assigning a
    ''' different MainMenu swaps the whole bar. A MenuItem belongs to one parent menu at a time.
    ''' Showing the same choice in both MainMenu1 and ContextMenu1 therefore needs a copy made with
    ''' CloneMenu.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' After Cancel, Color still holds whatever it held before the dialog opened, so check the
    ''' dialog result before using Color.
    ''' </summary>
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' Checked only draws a mark beside the item and does not clear the marks on its sibling items.
    ''' RadioCheck changes the mark to a dot. Keeping one choice of a group marked still needs code
    ''' that sets Checked to False on every other sibling.
    ''' </summary>
    Friend WithEvents mnuDraw As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' PictureBox does not dispose its previous Image when Image is reassigned. A replaced Bitmap
    ''' keeps its unmanaged memory until it is disposed or collected.
    ''' </summary>
    Friend WithEvents picDrawOn As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Popup is raised just before an item's submenu opens. Checked, Enabled and Text of its child
    ''' items can be updated there, and the user sees them in their new state as the submenu opens.
    ''' </summary>
    Friend WithEvents mnuThings As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBushes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSnowFlakesNarrow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSnowFlakesMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSnowFlakesWide As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesRectangle As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesLine As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsWings As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A Button raises Click for a mouse click, for Space or Enter while it has focus, and for
    ''' PerformClick called from code. Setting Enabled to False stops all three.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    ''' <summary>
    ''' Read FileName only after DialogResult.OK. With the default OverwritePrompt, the user must
    ''' confirm before an existing file is chosen.
    ''' </summary>
    Friend WithEvents sdlgImage As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuShapesCircle As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' SizeMode decides whether the Image is clipped, stretched or centred. Mouse coordinates match
    ''' image pixels only in Normal mode with the image at the top left.
    ''' </summary>
    Friend WithEvents picHold As System.Windows.Forms.PictureBox
    Friend WithEvents mnuEditSelectCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditRBP As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Image.RotateFlip with RotateFlipType.Rotate90FlipNone turns a bitmap in place by a quarter
    ''' turn clockwise, and Rotate270FlipNone turns it a quarter turn the other way. Both swap Width
    ''' and Height, so a 300 by 200 image becomes 200 by 300.
    ''' </summary>
    Friend WithEvents mnuEditRotateLeft As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditRotateRight As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' RotateFlipType.RotateNoneFlipX mirrors an image left to right, and RotateNoneFlipY mirrors
    ''' it top to bottom. Neither changes the size, and applying the same flip twice gives back the
    ''' original image.
    ''' </summary>
    Friend WithEvents mnuEditHorizontal As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditVertical As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFillFill As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawTaperSolid As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawTaperChanging As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawPath As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawRainBowOn As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditMove As System.Windows.Forms.MenuItem
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents mnuThingsWWUSmall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsWWUMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsWWULarge As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayThin As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayRegular As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayThick As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingPatterns As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawTapered As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingObjects As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrinting As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Font reflects the user's choice only after DialogResult.OK. Font objects are disposable.
    ''' </summary>
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    ''' <summary>
    ''' A Font cannot be changed after it is made, because Size, Style and Name are read-only. A
    ''' variant needs a new object, such as New Font(oldFont, FontStyle.Bold) or New
    ''' Font(familyName, size). The object it replaces should then be disposed.
    ''' </summary>
    Friend WithEvents mnuPrintingFont As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesRectangleOutline As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesRectangleSolid As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesCircleOutline As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesCircleSolid As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesEllipseOutline As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesEllipseSolid As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesR2Color As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesE2Color As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesC2Color As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesR2Horizontal As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesR2Vertical As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesR2Fore As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesR2Back As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesC2Horizontal As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesC2Vertical As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesC2ForWard As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesC2BackWard As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesE2Horizontal As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesE2Vertical As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesE2ForWard As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesE2BackWard As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesR2ColorSurround As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesC2ColorSurround As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesE2Surround As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintingOneColor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintingTwoColor As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Assigning one PictureBox's Image to another PictureBox shares a single Image object between
    ''' them, so drawing into that bitmap changes both boxes. New Bitmap(image) or Image.Clone gives
    ''' an independent copy that can be changed on its own.
    ''' </summary>
    Friend WithEvents CopyHold As System.Windows.Forms.PictureBox
    Friend WithEvents mnuScreenFill As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' PrintDocument.Print sends its pages to the printer named in PrinterSettings, which is the
    ''' default printer unless code or a PrintDialog changes it. No dialog appears by itself.
    ''' PrinterSettings.IsValid is False when the named printer does not exist.
    ''' </summary>
    Friend WithEvents mnuFilePrint As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' PrintPage runs once per page. Setting e.HasMorePages to True requests another page. Leaving
    ''' it False, the default, ends the job after the current page.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' A preview builds its pages by running the assigned document's print events. PrintPage
    ''' handlers therefore run once for the preview and again for a real print, so per-job state
    ''' must be reset in BeginPrint or before each run.
    ''' </summary>
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicViewSetSize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsKaleidoScopeSmall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsKaleidoScopeMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsKaleidoScopeLarge As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsMenu As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsMenu1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsMenu2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsMenu3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawRainBowOFF As System.Windows.Forms.MenuItem
    Friend WithEvents mnuControlsSwitch As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayColorsThin As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayColorsRegular As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayColorsThick As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawTwoColor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawMultiColorPath As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsBlobs As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPainting As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayPaint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayColors As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsSnowFlakes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsKaleidoScope As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScreenFillTop As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A label whose BackColor is Color.Transparent shows its parent control's background through
    ''' it, not any sibling control lying underneath. A Label never takes keyboard focus, so it
    ''' cannot be the target of keyboard input.
    ''' </summary>
    Friend WithEvents labNamedColorsHide As System.Windows.Forms.Label
    Friend WithEvents mnuThingsTubes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintBrushSmall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintBrushMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintBrushLarge As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintBrush2Small As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintBrush2Medium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintBrush2Large As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ContextMenu opens through Show or through a control's ContextMenu property. SourceControl
    ''' reports which control it opened on.
    ''' </summary>
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuCgetcontrols As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCundo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCredo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCclearscreen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsBugs As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsFuzzy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsBeetle As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsBeetleEater As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsFuzzyWorm As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem52 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem53 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem63 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem65 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesQuickBlocks As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesDesigns As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesDash As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesDot As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesDashDot As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesDashDotDot As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesSolid As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ColorMatrix applied through ImageAttributes changes every pixel in a single DrawImage
    ''' call, which is far faster than reading and writing pixels one at a time. Its fifth row adds
    ''' offsets in the 0 to 1 scale. An offset of 0.1 adds about 26 to each channel, and results
    ''' above 255 are clipped to 255.
    ''' </summary>
    Friend WithEvents mnuEditBrighten As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsGrass As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesLineArrow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesLineDiamond As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesLineRound As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesLineSquare As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesLineTriangle As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingAddOne As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingAddTwo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingAddMulti As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingAdd As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem61 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesBothON As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesNoPointers As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem54 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem67 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesBezier3D As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesOneON As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrinting1colorDraw As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrinting2colorDraw As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditWarp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditStretch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsGrassShort As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsGrassTall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsTubesNOline As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsTubesWline As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintingEnterText As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem71 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem74 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem79 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem80 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Image.FromFile keeps the file locked until the returned Image is disposed, so saving over
    ''' the same path while that image is alive fails. Copying it into New Bitmap(image) and then
    ''' disposing the loaded image releases the lock.
    ''' </summary>
    Friend WithEvents mnuFileOpenReplaceClipboard As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpenNoClipboard As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintingSize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayFine As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem81 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditWarpLeftSide As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditWarpBottom As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditWarpTopLeft As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditWarpTop As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditWarpRightSide As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem82 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem83 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditWarpBottomLeft As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem84 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditWarpTopRightResize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditWarpBottomLeftTopRight As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem86 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem87 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSpinMouse As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSpinCrazyDesign As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSpinWandering As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem93 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScreenFillPath As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem97 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem109 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesJustLines As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesTriangle As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesParallelogram As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem116 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesSetOutline As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesSetSolid As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesSetMulti As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesSizedCircle As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesSizedSquare As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesStar5Sized As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesStar6Sized As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlayingSetOutline As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlayingSetSolid As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlayingSetMulti As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicViewNormal As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem115 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSoftSquare As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsCloudsRoundOrig As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem120 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsBushesThinOrig As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsBushesRegularOrig As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsBushesThickOrig As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsBushesThinLast As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsBushesRegularLast As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsBushesThickLast As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsHairCurlyRight As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsHairCurlyLeft As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsHairStrandsShort As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsHairStrandsLonger As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsHairStraightRight As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsHairStraightLeft As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Bitmap.GetPixel returns an unnamed Color, so comparing it with = against a named colour such
    ''' as Color.Red gives False. GetPixel throws ArgumentOutOfRangeException for any X outside 0 to
    ''' Width - 1 or any Y outside 0 to Height - 1, for example a mouse position just past the image
    ''' edge.
    ''' </summary>
    Friend WithEvents mnuCgetColor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpenReplaceClipboardOnly As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem126 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' New Bitmap(source, width, height) resamples an image to a new pixel size in one call.
    ''' Image.Save writes the format given in its ImageFormat argument, whatever extension the file
    ''' name carries.
    ''' </summary>
    Friend WithEvents mnuFileSaveNewSize As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem128 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCportrait As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayStreak As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintSpray2Color As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawOnErase As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCgetPcolor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCenterWidth As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Image and BackgroundImage are separate properties, and Image is drawn on top of
    ''' BackgroundImage and BackColor. Transparent pixels in Image let BackgroundImage and BackColor
    ''' show through. Those visible pixels are not part of Image, so saving Image leaves them out.
    ''' </summary>
    Friend WithEvents picBackground As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Anything drawn on a PictureBox through CreateGraphics is erased the next time the control
    ''' repaints. Drawing into the Bitmap held in Image stays, and it appears on screen after
    ''' Invalidate or Refresh is called.
    ''' </summary>
    Friend WithEvents picCurrent As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A PictureBox keeps its Image while Visible is False, so a hidden box can hold a bitmap
    ''' without showing it. The bitmap stays in memory for as long as the box refers to it.
    ''' </summary>
    Friend WithEvents holdCurrentBitMap As System.Windows.Forms.PictureBox
    Friend WithEvents mnuCMeasure As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditPathCopyCut As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so handlers may use controls directly. A
    ''' long handler stalls painting and input, and missed ticks are not queued up while it runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents mnuEditPreviewSlow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditPreviewFast As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawOn As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem136 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingColorNormal As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingColorsBright As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingColorsDark As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingColorsFall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingColorsPastel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditMoveDraw As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditMoveSize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditMoveEnter As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem161 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem162 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSpray2Fine As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSpray2Thin As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem165 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSpray2Regular As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSpray2Thick As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsSnowLight As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem164 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem167 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingColorsRocks As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSpray2PenWidth As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem171 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileHoldSwapping As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsSnowMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsSnowDark As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem176 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem179 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem188 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsLockFileMenu As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsUnlockFileMenu As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditRectangleCopyCut As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCkids As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCgetNamedCurrent As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem202 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem64 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesRestartJustLines As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingBlendStatic As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingBlendDown As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingBlendUp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayColorsFine As System.Windows.Forms.MenuItem
    Friend WithEvents mnuChangePicSize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlayingBugsRaces As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlayingBugsRaceSlow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlayingBugsRaceNormal As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlayingBugsRaceFast As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' When AutoSize is True, a label grows to fit its Text on one line. When AutoSize is False,
    ''' text longer than the label's width wraps onto further lines and is cut off below the bottom
    ''' edge.
    ''' </summary>
    Friend WithEvents labLeader As System.Windows.Forms.Label
    Friend WithEvents MenuItem235 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem107 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingOptionsSquare As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingOptionsRound As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpenLastSaved As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem218 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayPenWidth As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileHoldSwapping2 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Graphics.Clear(color) sets every pixel of the surface, including its alpha, in one call.
    ''' Clear(Color.Transparent) on a 32-bit ARGB bitmap therefore leaves the whole image
    ''' see-through, while Clear(Color.White) makes it opaque white.
    ''' </summary>
    Friend WithEvents mnuEditClearScreen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditClearScreenPicSize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingKnife1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingKnife2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingKnifeFlat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingKnifePlus45 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingKnifeMinus45 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCmeasureSet As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditDraw As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlayingRibbonWrite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintBrushLarger As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintBrush2Larger As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsLighten As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDarken As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsLightenSlow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsLightenMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsLightenFast As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDarkenSlow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDarkenMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDarkenFast As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem156 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsCloudsLight1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsCloudsLight2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsCloudsDark1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsCloudsDark2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingKnife180 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingKnifeZero As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingKnife90 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingKnife2Zero As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingKnife290 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsSmoothWWUSmall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsSmoothWWUMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsSmoothWWULarge As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingBlendPath As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesSetBlend As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesSetSurround As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesSetStripes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsForm As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingSubPath As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingForm As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem59 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem258 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem266 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawingTargetForm As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem262 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem267 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBasicDrawHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBlendingHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPathHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptColorHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptColorHeading2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBrushHeading As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem57 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSprayHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuObjectHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSizeableHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLinesHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFixedHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSidesHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClickLineHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsPicHeading As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem56 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsMoreHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopyHeading As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem73 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditChangeHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditShowHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicClearHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicResHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditTraceHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditCutHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditAnchorHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptions1Heading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptions2Heading As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem102 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem72 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpenHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSwitchHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSaveHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileResizeHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsBushHeading1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsBushHeading2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsCloudHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsGrassHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsWWcolors As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsWWHeading As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintEnterHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintprintHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintDrawHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintFontHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintWidthHeading As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCpathEraser As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSquareEraserLarge As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSquareEraserMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSquareEraserSmall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCeraserOFF As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFillTot1Heading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFillTot2Heading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFillTot3Heading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFillSome2Heading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFillPath1Heading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFillPath2Heading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditAlterHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSpinHeading2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSpinHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCenterTrans As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicSeeThroughHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicViewBackDrop As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicBlack As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicBlue As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicBrown As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicChocolate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicGray As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicTan As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicTeal As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicTomato As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem55 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTraceHeading3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTraceHeading1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTraceHeading2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTraceHeading4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTrace As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTraceDoTrace As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTraceGetImage As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTraceOFF As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTraceHeading32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCenableMenus As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicWhite As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditBWmedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditBWHeeading As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' GetPixel and SetPixel lock and unlock the bitmap on each call. One pass over an 800 by 600
    ''' image makes 480,000 calls of each, which is slow. Bitmap.LockBits instead gives direct
    ''' access to the whole pixel buffer at once.
    ''' </summary>
    Friend WithEvents mnuEditBlur As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditBlurHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditBlend As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditRefine As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditRefineHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditBlendHeading As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A label made visible during long work on the UI thread does not repaint until that work
    ''' yields or Refresh is called on it.
    ''' </summary>
    Friend WithEvents labPleaseWait As System.Windows.Forms.Label
    Friend WithEvents mnuFileOpenTransNoClipboard As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpenTransScreenAndClipboard As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingTransObjects As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBushesLast As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWaterWavesSmooth As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWaterWavesRough As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsSnow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsHairStrands As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsHairStraight As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsHairCurly As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditReview As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditBright As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditRotate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsSetStars As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsDraws As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSavePathHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditCursorHeading As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem51 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem94 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTraceOpacity As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem91 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem96 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEraserNote As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem103 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTraceHigh As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTraceMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTraceLow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsRipples As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsRipplesMedium As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem106 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsRipplesSmall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsRipplesLarge As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsDesignDraw As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsDesignDrawMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsDesignDrawLarge As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsDesignDrawSmall As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem105 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsDesignDrawLines As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem108 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsDesignDrawLinesLeft As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsDesignDrawLinesBoth As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawLandScape As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawLandScapeRight As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawLandScapeLeft As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawLandScapeBoth As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintSetLow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintSetHigh As System.Windows.Forms.MenuItem
    Friend WithEvents mnPaintChalk As System.Windows.Forms.MenuItem
    Friend WithEvents mnPaintChalkMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnPaintChalkHard As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem113 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintBlend As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintBlendSlow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintBlendMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintBlendFast As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintBlendOFF As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem112 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditMaskCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem118 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditScreenClipBoard As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditClipBoardToScreen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditMaskScreenToClipBoard As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem119 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditComplexChangeHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditComplexCopyHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditComplexHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditStandardHeading As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem124 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem127 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsBugsVisible As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKidsBugsErase As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem129 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditResize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditStretchResize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditCube As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditCubeLeft As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditCubeRight As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCDotPoints As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCrulerHeading As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem75 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCruler As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCrulerV As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawCircle3D As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawEllipse3D As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' SizeMode values such as StretchImage and Zoom change only how Image is shown on screen. The
    ''' Bitmap in Image keeps its own pixel size, and that size is what gets saved or read back,
    ''' whatever size the box appears to be.
    ''' </summary>
    Friend WithEvents ThreeDhold As System.Windows.Forms.PictureBox
    Friend WithEvents mnuDrawEllipseV3D As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDraw3Dheading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDraw3D As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDraw3DH As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDraw3DV As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDraw3DF As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDraw3DB As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesLineStraight As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesLineOneColor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesLineTwoColor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesLineSoftEdges As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit2BrightHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit2PlaaceLeftCorner As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit2UserWillMove As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesLineSurround As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem137 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDefaults As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDefaultKids As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem132 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDefaultSmoothing As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsSmoothingON As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsSmoothingOFF As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCgetColorWheel As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsColorWheel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsStandardControls As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsKidsControls As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsPortraitControls As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlayingSetTwo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDefaultToolTips As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDefaultToolTipsON As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDefaultToolTipsOFF As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem138 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem139 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem140 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem141 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawRibbon As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintChalkVeryLightly As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintChalkLightly As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintChalkVeryHard As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Color.FromArgb(alpha, color) keeps the R, G and B of color and replaces only its alpha.
    ''' Color.FromArgb(128, Color.Red) therefore gives a half-transparent red. Alpha must lie in 0
    ''' to 255.
    ''' </summary>
    Friend WithEvents mnuEditApplyTrans As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A common grey level for a pixel is 0.299 R + 0.587 G + 0.114 B. Pure red (255, 0, 0) gives
    ''' about 76, and pure green (0, 255, 0) gives about 150, so equal amounts of different colours
    ''' come out as different greys.
    ''' </summary>
    Friend WithEvents mnuEditBWlight As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditBWdark As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpenRecent As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem143 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem144 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawNewLines As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawOil2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawOil3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawOil1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawHeading2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawBlending As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawHeadingSpecialized As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem142 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionCurrent As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionPrevious As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionCurPrev As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionAutoClickOFF As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem146 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem95 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintPBfunctions As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem147 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem148 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem149 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintSprayFunctions As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem152 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem153 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem154 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem114 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawOilHeading2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawOilHeading1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawOilHeading3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditMoveOFF As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCreturn As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFillResume As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem155 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem157 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem159 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawHeading1Oil2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawHeading2Oil2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawHeading3Oil2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem174 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawLight2Oil1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawMedium2Oil2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawNewLines2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawHeavy2Oil3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditEllipseCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem160 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem163 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsFan As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditResumeHdg As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCreturn2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCmeasurement As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem175 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem173 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditClipBoardToScreenMain As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem180 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditClipBoardToCenterScreen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem181 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem184 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawOilHeading4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawOilHeading5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawHeading4Oil2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawHeading5Oil2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem182 As System.Windows.Forms.MenuItem
    Friend WithEvents EditCopyClipBoard As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSpinDegrees As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditCubeRotate As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem183 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem172 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem70 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem185 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem62 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuViewLayersON As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Pixels with alpha below 255 in a PictureBox's Image blend only with what the box itself
    ''' paints beneath them, which is its BackColor and BackgroundImage. They do not reveal other
    ''' controls lying under the box.
    ''' </summary>
    Friend WithEvents TransHold As System.Windows.Forms.PictureBox
    Friend WithEvents mnuEditMoveTransparent As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsTaperedBlend As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsTaperedBlendSlow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsTaperedBlendMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsTaperedBlendFast As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem186 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsTaperSmallLarge As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsTaperLargeSmall As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem111 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem135 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEffectsHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawOnSoftEdges As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintOilBrush As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem151 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintWater As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Color.GetSaturation returns 0 for any grey and at most 1 for a fully saturated colour.
    ''' GetHue returns degrees from 0 up to 360, and GetBrightness returns 0 to 1.
    ''' </summary>
    Friend WithEvents mnuPicViewChangeSaturation As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSelectAreaHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSelectScreenWork As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSelectHoldAreaWork As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditCopyHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditCopyNoMaskHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuViewJustClick As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem122 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintSmudge As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPicViewBlackWhite As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem101 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem117 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem121 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem123 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem131 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem169 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayTextured As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayTexturedSmall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayTexturedMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayTexturedLarge As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem60 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawVeryHeavy2Oil3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEffectsBrightHeading As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem130 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawOnNeonEdges As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawSmooth As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawSmoothLines As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDefaultForms As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDefaultFormsNo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDefaultFormsYes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawOutlines As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawTwirlLines As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawTaperedLines As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem192 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintSomeEffects As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsColorWheelvertical As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCgetColorWheelVertical As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDefaultNotice As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDefaultNoticeON As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsDefaultNoticeOFF As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem88 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawBlendSpeedSlow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawBlendSpeedMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawBlendSpeedFast As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawCircleOfLines As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsDecorations As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsRandomLines As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsRandomLinesFine As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsRandomLinesMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsRandomLinesCourse As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawShadow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawSmoothLinesII As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawSmoothLinesIII As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsCartoonClouds As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem89 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem104 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayTextured2Small As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayTextured2Medium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSprayTextured2Large As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaintingSpray2Textured As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem145 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSwirlyDraw As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawWithCopiedImage As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem150 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditMaskCopyEllipse As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditMaskCopyFreeForm As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawSmoothTextures As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsDecorationsII As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsHoliday As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem187 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsHolidayBalls As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsHolidayTwinkle As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem134 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuThingsClouds As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrawSoftBrush As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesHearts As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesBaloonHearts As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditCopyStars As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem166 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditCopyHearts As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesSetFrameWidth As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesSetVeryThin As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesSetThin As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesSetMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesSetVeryThick As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditMoveRotate As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem191 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesClosedCurve As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesButterfly As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' An ampersand in a button's Text marks the next letter as an access key that is pressed
    ''' together with Alt. Showing a literal ampersand needs two of them, &amp;&amp;.
    ''' </summary>
    Friend WithEvents Button9 As System.Windows.Forms.Button
    ''' <summary>
    ''' SelectedIndex is -1 and SelectedItem is Nothing while no entry is selected.
    ''' </summary>
    Friend WithEvents Cos1ADD As System.Windows.Forms.ListBox
    ''' <summary>
    ''' SelectedIndexChanged is raised when code changes SelectedIndex, as well as when the user
    ''' clicks an item. A handler that sets SelectedIndex to a new value can therefore run itself
    ''' again.
    ''' </summary>
    Friend WithEvents Cos1SUB As System.Windows.Forms.ListBox
    ''' <summary>
    ''' A number converted to a button's Text through ToString uses the current culture. 0.5 shows
    ''' as "0,5" under cultures that use a comma as the decimal separator.
    ''' </summary>
    Friend WithEvents Cos1Result As System.Windows.Forms.Button
    Friend WithEvents Cos2Result As System.Windows.Forms.Button
    Friend WithEvents Cos2SUB As System.Windows.Forms.ListBox
    Friend WithEvents Cos2ADD As System.Windows.Forms.ListBox
    Friend WithEvents Sine1Result As System.Windows.Forms.Button
    Friend WithEvents Sine2SUB As System.Windows.Forms.ListBox
    Friend WithEvents Sine2ADD As System.Windows.Forms.ListBox
    Friend WithEvents Sine2Result As System.Windows.Forms.Button
    Friend WithEvents Sine1SUB As System.Windows.Forms.ListBox
    Friend WithEvents Sine1ADD As System.Windows.Forms.ListBox
    Friend WithEvents mnuShapesSetCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesNoCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesDoCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesCurvesHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDecorativeHeading As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesQcurve2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem66 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem78 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesQcurve3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesQcurve4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesQcurve5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesBezierSingle As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesQCurves As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditPreview As System.Windows.Forms.MenuItem
    Friend WithEvents PrintPreviewDialog2 As System.Windows.Forms.PrintPreviewDialog
    ''' <summary>
    ''' This document is separate from PrintDocument1. A preview dialog only shows whichever
    ''' document is set in its Document property.
    ''' </summary>
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditAdjustableCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrinting3D As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem76 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem110 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem133 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem168 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem170 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem177 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem178 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem193 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem194 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem195 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem196 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem197 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem198 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem199 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem190 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem200 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem203 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem204 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem205 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem207 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem208 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem209 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem125 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem210 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem212 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem213 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem215 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem216 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem214 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem217 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem219 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem220 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem221 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem222 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem223 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem224 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem225 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem226 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem227 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSelCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditMasking As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditMoveSpecial As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditPrepareOutput As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesAdjustableCurves As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShapesVarious As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem158 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' An Ax class wraps an ActiveX control through AxHost. The underlying COM control must be
    ''' registered on the machine, or the form fails to load.
    ''' </summary>
    Friend WithEvents LockIt1 As AxVBOLock.AxLockIt

#End Region

    ''' <summary>
    ''' Shared and declared outside the designer region, so the designer never creates it. It is
    ''' Nothing until code assigns a TrackBar. Setting Value outside Minimum to Maximum throws
    ''' ArgumentException.
    ''' </summary>
    Public Shared ColorSoft2 As System.Windows.Forms.TrackBar


    ''' <summary>
    ''' Shared members exist once for the whole Form1 class, not once per instance. Code outside the
    ''' form can reach these controls without a form reference. A second Form1 that assigns them
    ''' replaces the first one's references.
    ''' </summary>
    Public Shared picDrawOn2 As PictureBox
    Public Shared picHold2 As PictureBox
    Public Shared copyHold2 As PictureBox
    Public Shared button32 As Button
    Public Shared holdCurrentBitMap2 As PictureBox
    ''' <summary>
    ''' Same shared pattern as picDrawOn2, so only one Form1's label can be held here at a time.
    ''' </summary>
    Public Shared labPleaseWait2 As Label
    ''' <summary>
    ''' Math.Cos and Math.Sin return Double. Storing the result in a Single keeps about seven
    ''' significant digits, and under Option Strict On the narrowing needs CSng. Math.Cos(Math.PI /
    ''' 2) gives about 6.1E-17, not exactly 0.
    ''' </summary>
    Dim Cos1Amt As Single
    Dim Cos2Amt As Single
    Dim Sine1Amt As Single
    Dim Sine2Amt As Single
    ''' <summary>
    ''' An Object field accepts any value. A structure such as Point or Color stored here is boxed,
    ''' so changing a copy taken back out leaves the stored value unchanged. Under Option Strict
    ''' Off, member calls on it bind at run time and throw MissingMemberException when the member
    ''' does not exist.
    ''' </summary>
    Dim myObject As Object
    ''' <summary>
    ''' MouseEventArgs is read-only, so a stored event keeps the X, Y and Button it had when it was
    ''' raised.
    ''' </summary>
    Dim EZE As System.Windows.Forms.MouseEventArgs


    ''' <summary>
    ''' In VB.NET every name in a comma list before As takes that type, so all four here are
    ''' Boolean. Class-level Booleans start as False.
    ''' </summary>
    Dim SimpleCurve, FirstSimpleCurve, WeGotHand, PathPointFlip As Boolean
    ''' <summary>
    ''' For an array declared (n), an index counter must stay between 0 and n, because the array
    ''' holds n + 1 elements. Going one past n throws IndexOutOfRangeException.
    ''' </summary>
    Dim Pcnt, PointsInPlay As Integer

    Dim MyButterfly, FromMyLoad As Boolean

    ''' <summary>
    ''' Three separate Booleans. The declaration does not tie ShapesCopyNO and ShapesCopyYES to each
    ''' other, so both can be True at once, or both False, unless every assignment sets them as a
    ''' pair.
    ''' </summary>
    Dim ShapesCopyNO, ShapesCopyYES, TempMaskON As Boolean

    Dim MyCircleOfLines, MyDecorations, MyDecorationsII, MyDecorationsI As Boolean
    Dim MyHolidayBalls, MyCourseTexture, MyDrawCourseTexture, MyTexturedGrass, MyNewClouds As Boolean
    Dim MySoftBrush, MyHolidayTwinkle As Boolean
    ''' <summary>
    ''' Color is a structure, so assigning PenColorTwinkle to PrevColorTwinkle copies the value. A
    ''' later change to one leaves the other as it was.
    ''' </summary>
    Dim PenColorTwinkle, PrevColorTwinkle As Color
    Dim MyValentines, MyBaloonHearts As Boolean
    Dim MyHeartCopy, MyStarCopy As Boolean

    Dim FrameHearts As Integer
    ''' <summary>
    ''' Four independent Booleans, all False at the start. The declaration itself does not stop more
    ''' than one of them from being True at the same time.
    ''' </summary>
    Dim Frame5ON, Frame10ON, Frame15ON, Frame20ON As Boolean
    ''' <summary>
    ''' Four Singles by the comma-list rule. A Single holds every whole number up to 16,777,216
    ''' exactly, far beyond any screen coordinate. Converting these to Integer for drawing therefore
    ''' loses only the fraction, which CInt rounds half to even.
    ''' </summary>
    Dim LeftXhearts, TopYhearts, RightXhearts, BottomYhearts As Single
    Dim PXdownHearts, PYdownHearts, PwidthHearts, PheightHearts As Integer
    Dim LeftXcopy, TopYcopy, RightXcopy, BottomYcopy As Integer

    ''' <summary>
    ''' Only FastBlendSpeed starts True; SlowBlendSpeed and MediumBlendSpeed start False. VB does
    ''' not allow an initializer on a comma list that shares one As clause, so the True value needs
    ''' its own As Boolean = True clause.
    ''' </summary>
    Dim SlowBlendSpeed, MediumBlendSpeed As Boolean, FastBlendSpeed As Boolean = True

    Dim FirstAutoClickNotice, DefaultNoticeSwitch As Boolean

    Dim StealColorCnt As Integer
    Dim StartOilColor As Color
    Dim TempTrans As Integer

    ''' <summary>
    ''' Graphics.FromImage throws for a bitmap with an indexed pixel format, so a Bitmap loaded from
    ''' some GIF or 8-bit files cannot be drawn on directly.
    ''' </summary>
    Dim m_SourceBm As Bitmap
    ''' <summary>
    ''' These are plain Integer copies, so they stay readable after m_SourceBm is disposed or
    ''' replaced. Reading Width or Height on a disposed Bitmap itself throws ArgumentException.
    ''' </summary>
    Dim m_SourceWid As Integer
    Dim m_SourceHgt As Integer
    ''' <summary>
    ''' The centre fields are Single while the sizes are Integer. Graphics.TranslateTransform,
    ''' RotateTransform and Matrix.RotateAt all take Single or PointF arguments, so a centre held
    ''' here can be passed to them without conversion.
    ''' </summary>
    Dim m_SourceCx As Single
    Dim m_SourceCy As Single
    ''' <summary>
    ''' If passed to Graphics.DrawImage, a PointF array must hold exactly three points: upper-left,
    ''' upper-right, then lower-left. The fourth corner is implied, so the drawn result is always a
    ''' parallelogram.
    ''' </summary>
    Dim m_SourceCorners() As PointF

    ''' <summary>
    ''' If a destination must hold a W by H image turned by angle a, it needs W·|cos a| + H·|sin a|
    ''' in width and W·|sin a| + H·|cos a| in height. At 90 degrees, a 200 by 100 source needs 200
    ''' by 100 swapped to 100 by 200. At 45 degrees, it needs about 212 by 212.
    ''' </summary>
    Dim m_DestWid As Integer
    Dim m_DestHgt As Integer
    ''' <summary>
    ''' Single keeps a half-pixel centre: 101 / 2 gives 50.5, where an Integer field would store 50
    ''' (round half to even).
    ''' </summary>
    Dim m_DestCx As Single
    Dim m_DestCy As Single
    ''' <summary>
    ''' New Bitmap(width, height) creates a 32-bit ARGB image whose pixels all start as transparent
    ''' black, ARGB 0. Graphics.FromImage on it followed by Clear(m_DestBackColor) gives it a
    ''' background. If m_DestBackColor is still Color.Empty, that clear leaves the bitmap
    ''' transparent.
    ''' </summary>
    Dim m_DestBm As Bitmap
    Dim m_DestBackColor As Color

    Dim MoveWhileRotating, MyCropCircles, OutlinedCircle, SmoothCircle, SmoothCircleII As Boolean
    Dim ShadowDraw As Boolean
    Dim CartoonClouds As Boolean
    Dim FirstCropCircle As Boolean
    Dim SwirlCircle, FromSwirlCircle, SmoothCircleIII As Boolean
    Dim TransSpeed As Integer
    ''' <summary>
    ''' If tested as SkipCount Mod n = 0, the starting value 0 passes on the very first test. With n
    ''' = 3 the test passes at 0, 3 and 6, once in every three increments.
    ''' </summary>
    Dim SkipCount As Integer

    ''' <summary>
    ''' At class level, Private and Dim give the same access: visible only inside Form1.
    ''' </summary>
    Private XposHold, YposHold, PrevXdiff, PrevYdiff As Integer
    ''' <summary>
    ''' One full turn is 2 * Math.PI, about 6.2832 radians. Single holds about seven significant
    ''' digits, so an angle built by adding many small steps drifts slightly.
    ''' </summary>
    Private dtheta As Single
    ''' <summary>
    ''' Math.Atan2(dy, dx) returns radians from -π to π. Screen Y grows downward, so a point below
    ''' the centre gives a positive angle. Multiplying by 180 / Math.PI converts to degrees, so π /
    ''' 2 becomes 90.
    ''' </summary>
    Private theta As Single
    ''' <summary>
    ''' The upper bound is 120, so the array has 121 elements, with indices 0 to 120 and Length 121.
    ''' A loop written For i = 0 To 119 misses the last element.
    ''' </summary>
    Private CropAngle(120) As Single
    ''' <summary>
    ''' Each Single from here to inLbot is declared next to a Boolean. The Singles start at 0 and
    ''' the Booleans at False, and 0 is also a valid Single, so an unset value can only be told
    ''' apart from a real 0 through its flag.
    ''' </summary>
    Dim Rbot As Single
    Dim inRbot As Boolean
    Dim Rtop As Single
    Dim inRtop As Boolean
    Dim Ltop As Single
    Dim inLtop As Boolean
    Dim Lbot As Single
    Dim inLbot As Boolean
    ''' <summary>
    ''' A Single centre of an even-sized area falls on a pixel boundary. A 200-pixel span gives
    ''' 100.0, while a 201-pixel span gives 100.5.
    ''' </summary>
    Dim CenterY As Single
    Dim CenterX As Single
    Dim thisAngle As Single
    Dim amtToRotate As Single
    ''' <summary>
    ''' If angles come from Math.Atan2, the difference between two of them jumps by nearly 2π when
    ''' the pointer crosses the negative X axis. Going from 3.1 to -3.1 gives -6.2 instead of about
    ''' +0.08. Adding or subtracting 2 * Math.PI brings such a difference back into -π to π.
    ''' </summary>
    Dim prevAngle As Single
    ''' <summary>
    ''' A Single stored into this Integer rounds half to even, so 22.5 becomes 22 and 23.5 becomes
    ''' 24.
    ''' </summary>
    Dim PreviousDegrees As Integer
    Dim PrevPenWithValue As Integer
    Dim ProgramStart As Boolean

    Dim xc As Integer
    Dim yc As Integer
    Dim xc1 As Integer
    Dim yc1 As Integer
    Dim xc2 As Integer
    Dim yc2 As Integer
    Dim t As Integer

    ''' <summary>
    ''' With anti-aliasing, shape edges blend into the background. A flood fill or exact-colour test
    ''' afterward meets shaded edge pixels rather than one solid colour.
    ''' </summary>
    Dim LineSmoothing As Boolean
    Dim FirstBlendStatic As Boolean
    Dim ThreeDellipse, ThreeDellipseV As Boolean
    Dim Draw3D As Boolean
    Dim From3D As Boolean
    Dim My3DSwirly As Boolean

    ''' <summary>
    ''' A Graphics held in a field is bound to the surface it was made from and holds device
    ''' resources. When this reference is replaced, the old Graphics needs Dispose.
    ''' </summary>
    Dim G99 As System.Drawing.Graphics

    ''' <summary>
    ''' All 14 fields start as Color.Empty. Comparing colours with = also compares whether they are
    ''' named, so Color.Red = Color.FromArgb(255, 0, 0) is False. Compare ToArgb() values instead.
    ''' </summary>
    Dim M1Cfile, M1Cedit, M1Cview, M1Coptions, M1Cdraw, M1Cpaint, M1Ckids As Color
    Dim M2Cfile, M2Cedit, M2Cview, M2Coptions, M2Cdraw, M2Cpaint, M2Ckids As Color
    ''' <summary>
    ''' These are Color.Empty until set, like the fields above. Color.Empty.IsEmpty is True, but
    ''' Color.FromArgb(0, 0, 0, 0).IsEmpty is False, even though ToArgb() gives 0 for both.
    ''' </summary>
    Dim M1Ccontrols, M1Cshapes, M1Cthings, M1Ctrace, M1Ctext, M1Cfill, M1Chelp As Color
    Dim M2Ccontrols, M2Cshapes, M2Cthings, M2Ctrace, M2Ctext, M2Cfill, M2Chelp As Color
    ''' <summary>
    ''' These eight fields carry the mnu prefix used by the MenuItem fields above, but they are
    ''' Boolean flags, not menu items. All of them start False.
    ''' </summary>
    Dim mnuWhitefile, mnuWhiteedit, mnuWhiteedit2, mnuWhiteview, mnuWhiteoptions, mnuWhitedraw, mnuWhitepaint, mnuWhitekids As Boolean
    Dim mnuWhitecontrols, mnuWhiteshapes, mnuWhitethings, mnuWhitetrace, mnuWhitetext, mnuWhitefill As Boolean


    ''' <summary>
    ''' MouseEventArgs.X and Y are client coordinates of the control that raised the event.
    ''' Control.PointToScreen and PointToClient convert a position from one control's coordinates to
    ''' another's by way of screen coordinates.
    ''' </summary>
    Dim MenuMouseX As Integer
    ''' <summary>
    ''' Both are Integer by the comma-list rule and start at 0.
    ''' </summary>
    Dim MenuMouseYY, MenuMouseY As Integer
    ''' <summary>
    ''' MouseEventArgs.Delta arrives in multiples of 120 per wheel notch, positive when the wheel
    ''' moves away from the user. Divide by 120 to count notches, so 240 is two notches.
    ''' </summary>
    Dim MouseWheelCount As Integer
    Dim SaveOption As Integer
    ''' <summary>
    ''' TaperFlip = Not TaperFlip turns False into True and back again. Not on an Integer flips
    ''' every bit instead, so Not 1 gives -2, not 0.
    ''' </summary>
    Dim TaperFlip As Boolean
    Dim MiddleFlip As Boolean
    Dim HoldStaticPrevSoft As Integer

    ''' <summary>
    ''' Bitmap.MakeTransparent clears only pixels whose ARGB matches exactly, so a colour one step
    ''' off stays opaque.
    ''' </summary>
    Dim HoldTransparencyColor As Color
    ''' <summary>
    ''' If given to Form.Opacity, values run from 0.0 (invisible) to 1.0 (opaque), and values
    ''' outside that range are clamped.
    ''' </summary>
    Dim HoldOpacity As Double = 0.5, SaveOpacity As Double
    ''' <summary>
    ''' As an alpha for Color.FromArgb(alpha, baseColor), the value must lie in 0 to 255. 128 gives
    ''' about half opacity.
    ''' </summary>
    Dim HoldTrans As Integer
    Dim FreeCopyCut, RectangleCut As Boolean
    Dim MyStar5Sized, MyStar6Sized As Boolean
    Dim FirstLine As Boolean
    ''' <summary>
    ''' Four Integers by the comma-list rule. A straight distance from (FirstXdown, FirstYdown) to
    ''' (LastXdown, LastYdown) is Math.Sqrt(dx * dx + dy * dy), so (0, 0) to (30, 40) gives 50.
    ''' Math.Sqrt returns a Double.
    ''' </summary>
    Dim FirstXdown, FirstYdown, LastXdown, LastYdown As Integer
    ''' <summary>
    ''' VB names are not case-sensitive, so px4 and pX4 name the same field. Declaring both in one
    ''' class is a compile error, whatever mix of cases the other names here use.
    ''' </summary>
    Dim pX1, pX2, pX3, px4, pY1, pY2, pY3, py4 As Integer

    Dim RainBowFromPlay As Boolean

    ''' <summary>
    ''' Arrays declared with empty parentheses are Nothing until ReDim or assignment, so reading
    ''' Length or an element before then throws NullReferenceException. ReDim a(4) gives five
    ''' elements, indices 0 to 4.
    ''' </summary>
    Dim Cpoints() As Point
    ''' <summary>
    ''' Graphics.DrawPolygon and FillPolygon close a Point array automatically from its last point
    ''' back to its first. DrawLines leaves the shape open and needs at least two points, or it
    ''' throws ArgumentException.
    ''' </summary>
    Dim C2points() As Point
    ''' <summary>
    ''' Point is a structure that starts at (0, 0), and Point.Empty is also (0, 0). An unset
    ''' PrevPoint therefore cannot be told apart from a real click at the top-left corner.
    ''' </summary>
    Dim PrevPoint As Point

    ''' <summary>
    ''' Val reads leading digits and ignores the rest of the text, so Val("12px") gives 12 and
    ''' Val("abc") gives 0. CInt throws on "abc" instead.
    ''' </summary>
    Dim MyStringWidth As String
    ''' <summary>
    ''' CInt on non-numeric text such as "abc" throws InvalidCastException, and on "2.5" it rounds
    ''' half to even, giving 2. Integer.TryParse reports failure instead of throwing.
    ''' </summary>
    Dim MyNumericWidth As Integer

    ''' <summary>
    ''' ImageAttributes.SetGamma takes a Single. A gamma of 1.0 leaves colours unchanged. Other
    ''' values shift the mid-tones, while pure black and pure white stay where they are.
    ''' </summary>
    Dim InputGamma As Single
    Dim BitMaped As Boolean

    ''' <summary>
    ''' Math.Sin and Math.Cos take radians, so multiply a degree value by Math.PI / 180 first; 90
    ''' degrees is about 1.5708 radians. Graphics.RotateTransform and Matrix.Rotate take degrees
    ''' directly.
    ''' </summary>
    Dim RotateDegrees As Integer
    ''' <summary>
    ''' A typed angle of 450 means the same turn as 90, because 450 Mod 360 is 90. VB's Mod keeps
    ''' the sign of the left operand, so -90 Mod 360 is -90, and adding 360 before taking Mod gives
    ''' 270.
    ''' </summary>
    Dim InputRotateDegrees As Integer
    ''' <summary>
    ''' Matrix.RotateAt turns around a given point. Rotate turns around the origin (0, 0) at the
    ''' top-left. Rotating a point at (200, 200) by 90 degrees with Rotate moves it to (-200, 200),
    ''' outside the visible area.
    ''' </summary>
    Dim MyRotateAt As Boolean
    Dim MySpinCrazyDesign As Boolean
    ''' <summary>
    ''' Matrix wraps unmanaged GDI+ memory and is disposable. Rotate takes degrees. Each Rotate,
    ''' Scale or Translate call composes with what the matrix already holds, so the order of calls
    ''' changes the result.
    ''' </summary>
    Dim myMatrix As New Matrix
    Dim j, k As Integer
    ''' <summary>
    ''' VB checks Integer overflow by default, so counting past 2,147,483,647 throws
    ''' OverflowException rather than wrapping.
    ''' </summary>
    Dim MouseMoves As Integer
    ''' <summary>
    ''' A Point converts to a PointF implicitly. Going from PointF back to Point needs Point.Round
    ''' or Point.Truncate, which give different results: for 2.7, Round gives 3 and Truncate gives
    ''' 2.
    ''' </summary>
    Dim rotatePoint As PointF
    ''' <summary>
    ''' MouseEventArgs.Button is None on MouseMove when no button is held. A handler can tell a drag
    ''' from a plain move by testing Button, or by a flag that is set in MouseDown and cleared in
    ''' MouseUp.
    ''' </summary>
    Dim MMdown, RightMouse As Boolean
    Dim pt As Point

    Dim x As Integer

    Dim pt1, pt2 As Point
    ''' <summary>
    ''' GraphicsPath holds unmanaged GDI+ memory and is disposable. Both fields start as Nothing, so
    ''' a path must be created before AddLine or similar calls.
    ''' </summary>
    Dim xpath2, xpath3 As System.Drawing.Drawing2D.GraphicsPath
    ''' <summary>
    ''' GraphicsPath.PointCount counts every stored point, including Bezier control points. After
    ''' one AddLine it is 2, and adding a Bezier that continues from that line raises it further by
    ''' the Bezier's control and end points, not by one.
    ''' </summary>
    Dim SaveNumPointsPath2, SaveNumPointsPath3 As Integer
    ''' <summary>
    ''' GraphicsPath.GetBounds returns a RectangleF. For a path from (10, 20) to (60, 90), it gives
    ''' Left 10, Top 20, Right 60 and Bottom 90. Storing those values into Integers drops any
    ''' fraction, which CInt rounds half to even.
    ''' </summary>
    Dim SaveLeftXPath2, SaveLeftXPath3 As Integer
    Dim SaveRightXPath2, SaveRightXPath3 As Integer
    Dim SaveTopYPath2, SaveTopYPath3 As Integer
    Dim SaveBottomYPath2, SaveBottomYPath3 As Integer
    Dim HaveSavedPath2, HaveSavedPath3 As Boolean
    ''' <summary>
    ''' PathColor is an Integer, not a Color. Color.ToArgb produces such an Integer, and
    ''' Color.FromArgb(value) turns it back into a Color. Opaque colours come out negative, because
    ''' alpha 255 sets the sign bit: Color.Red.ToArgb() is -65536.
    ''' </summary>
    Dim LastDrawPath, PathColor As Integer
    ''' <summary>
    ''' Color fields start as Color.Empty, whose ToArgb() is 0 with alpha 0, so a pen or brush made
    ''' from an unset colour draws nothing visible. IsEmpty tells an unset field apart from a chosen
    ''' colour; Color.Black is &amp;HFF000000.
    ''' </summary>
    Dim BlobColor As System.Drawing.Color
    ''' <summary>
    ''' Color.FromArgb(r, g, b) makes an opaque colour. GetHue, GetSaturation and GetBrightness read
    ''' back the colour's hue in degrees from 0 up to 360 and its saturation and brightness from 0
    ''' to 1.
    ''' </summary>
    Dim WorkColor As System.Drawing.Color
    Dim someColor As Integer
    ''' <summary>
    ''' Pen.Width is a Single, and the Graphics transform scales it. A 4-pixel pen drawn after
    ''' ScaleTransform(2, 2) paints 8 pixels wide.
    ''' </summary>
    Dim TpenWidth As Integer

    ''' <summary>
    ''' The pen is created when the form instance is constructed, from whatever PenColor and
    ''' PenWidth hold at that moment. Color and Single values are copied into the pen, so later
    ''' assignments to PenColor or PenWidth leave it unchanged. Its Color and Width must be set
    ''' again to follow them. Pen is disposable.
    ''' </summary>
    Dim P As New Pen(PenColor, PenWidth)
    ''' <summary>
    ''' SolidBrush is disposable. A brush created with New should be disposed once replaced. The
    ''' shared Brushes.* instances should not be disposed.
    ''' </summary>
    Dim Psolid As SolidBrush = New SolidBrush(PenColor)
    ''' <summary>
    ''' VB ignores case, so Xpos and xpos name this same field. Xpos1 and Xpos2 are separate Integer
    ''' fields, and all six start at 0.
    ''' </summary>
    Dim xpos, ypos, Xpos1, Xpos2, Ypos1, Ypos2 As Integer
    ''' <summary>
    ''' If one of these holds the previous point of a stroke, its starting value of 0 means the
    ''' first segment begins at (0, 0). That happens unless the field is set, for instance in
    ''' MouseDown, before the first segment is drawn.
    ''' </summary>
    Dim PrevXX, PrevXX1, PrevXX2, PrevXX3, PrevXX4, PrevXX5, PrevXX6, PrevYY, PrevYY2, PrevYY3 As Integer


    Dim BugsReady As Boolean

    Dim EyeXdiff, EyeX2diff, EyeYdiff, EyeY2diff As Integer
    Dim TheRaces, TheRacesFinished, FromRacing As Boolean
    ''' <summary>
    ''' If applied as a Timer.Interval, a value below 1 throws ArgumentOutOfRangeException. A
    ''' smaller interval raises Tick more often: 50 milliseconds gives about 20 ticks per second, as
    ''' far as the UI thread keeps up.
    ''' </summary>
    Dim RaceSpeed As Integer
    ''' <summary>
    ''' ReDim without Preserve clears existing contents. ReDim Preserve keeps them but can only
    ''' change the last dimension.
    ''' </summary>
    Dim RaceResults(6) As Integer
    ''' <summary>
    ''' Three Integers starting at 0. Because 0 is also a valid index, an unset value used as an
    ''' index points at the first element of RaceResults, RanBee or RanBeeNames.
    ''' </summary>
    Dim First, Second, Third As Integer
    ''' <summary>
    ''' The upper bound 5 gives six elements, indices 0 to 5, which matches the six names in
    ''' RanBeeNames and the six elements of RanBeeXX. An index from rndd.Next(6) lands in range for
    ''' all three. RaceResults(6) has seven elements, one more than these.
    ''' </summary>
    Dim RanBee(5) As Integer
    Dim RanBeeXX(5) As Integer
    ''' <summary>
    ''' A new String array's elements are Nothing, not "". In VB, Nothing = "" is True and
    ''' Len(Nothing) is 0, but calling .Length on a Nothing element throws.
    ''' </summary>
    Dim RanBeeNames() As String = {"Red", "Blue", "Black", "Yellow", "Snow", "LimeGreen"}

    Dim xmod, xmod2, ymod, ymod2, rmod, rmod2 As Integer
    ''' <summary>
    ''' Windows can raise MouseMove without the pointer moving. Comparing the new X and Y with the
    ''' last values seen is the dependable test for real motion.
    ''' </summary>
    Dim MouseDidMove As Boolean
    Dim MyRibbon, ThickRibbon, FirstDownRibbon As Boolean
    Dim RibbonSoftSave As Integer
    ''' <summary>
    ''' 600 elements, indices 0 to 599, each Color.Empty until written. Color is a structure, so
    ''' each element holds its own value rather than a reference to a shared object.
    ''' </summary>
    Dim tt(599) As Color
    ''' <summary>
    ''' 5,000 elements, indices 0 to 4999, each Color.Empty until written. The index bound is one
    ''' less than the count.
    ''' </summary>
    Dim ttt(4999) As Color
    ''' <summary>
    ''' If applied as Pen.Width, a value of 0 still draws a line, at one device pixel wide,
    ''' regardless of any scale transform.
    ''' </summary>
    Dim NewPwidth As Integer

    Dim MyIntroON As Boolean
    Dim MySoftSquare, MySoftTaper As Boolean
    Dim MySprayStreak, MySprayTwoColor As Boolean
    Dim MyMultiColorSpray As Boolean
    Dim MyTexturedSpray As Boolean
    Dim MySnowFlakes As Boolean
    Dim MyWings As Boolean
    Dim MyKaleidoScope As Boolean
    ''' <summary>
    ''' Five Integers. An angle step written as 360 / n with '/' is a Double, and storing it into an
    ''' Integer rounds it. 360 / 7 (about 51.43) stores 51, and seven such steps add up to 357
    ''' rather than 360.
    ''' </summary>
    Dim AnglePoints, RadiusPoints, PointWidth, TotPoints, ThisPoint As Integer
    ''' <summary>
    ''' In VB, '/' on two Integers yields a Double, and storing it back into an Integer rounds half
    ''' to even: 5 / 2 stores 2 and 7 / 2 stores 4. The '\' operator truncates instead: 7 \ 2 is 3.
    ''' </summary>
    Dim radFromDiv, radToDiv, angleFrom, angleTo As Integer
    Dim SmallFlakes, MediumFlakes, LargeFlakes As Boolean

    Dim MyWaves, UpSmallWaves, UpMediumWaves, UpLargeWaves, SmoothWaves As Boolean

    ''' <summary>
    ''' If passed as an alpha to Color.FromArgb, the value must lie in 0 to 255. 0 is fully
    ''' transparent, so a pen or brush built from the starting value draws nothing visible.
    ''' </summary>
    Dim waveAlpha As Integer

    Dim MyRipples As Boolean
    Dim MyTube, MyBlobs, MyOilBlobs As Boolean
    ''' <summary>
    ''' By the same comma-list rule, all eight are Integer and start at 0.
    ''' </summary>
    Dim d1, low1, h1, h2, h3, h4, h5, h6 As Integer
    Dim FromPathCopy, Masking, MyMaskCopy, MyMaskCopyScreen As Boolean
    ''' <summary>
    ''' A Boolean checked inside a long loop on the UI thread only stops the loop if the click that
    ''' changes it gets processed, for example through Application.DoEvents. Otherwise the loop runs
    ''' to its end first.
    ''' </summary>
    Dim MyFill, FirstFill, MyFillRunning As Boolean
    Dim holdXdown, holdYdown As Integer
    Dim FirstTime, FirstClick As Boolean
    Dim VerticalLines, HorizontalLines As Boolean
    Dim VertCtr, HorCtr As Integer

    ''' <summary>
    ''' Dash, Dot, DashDot, DashDotDot and Solid are the names of DashStyle values for
    ''' Pen.DashStyle. The dash and gap lengths scale with the pen width, so a 10-pixel pen draws
    ''' dashes ten times longer than a 1-pixel pen.
    ''' </summary>
    Dim MySquareThings, MyQuickBlocks, MyDesignsDash, MyDesignsDot, MyDesignsDashDot, MyDesignsDashDotDot, MyDesignsSolid As Boolean
    Dim MyKidsMenu, KidsMenu1, KidsMenu2, KidsMenu3, KidsClear, KidsClearClear, ReturnFromKM As Boolean
    Dim MyEraser, SmallEraser, MediumEraser, LargeEraser, MyDesignNotDash, PathEraser, InPath1, InTwoColorPath As Boolean
    Dim InMultiColorPath As Boolean

    Dim MyMoveDrawNow, MoveContinuous, MoveByCopySize, MoveByEnterWidth As Boolean
    Dim MyDrawCopiedImage As Boolean
    Dim MyCubeNow, MyCopyWarp, MyStretch, MyBrightness, MyCopyHolding As Boolean
    ''' <summary>
    ''' Clipboard.GetImage returns Nothing when the clipboard holds no image. Clipboard calls need a
    ''' single-threaded apartment thread, which the Windows Forms UI thread is.
    ''' </summary>
    Dim MyClipBoard, MyTransNoClipBoard, MyTransScreenAndClipBoard As Boolean
    Dim MyHairCurly, MyHairStrands, MyHairStraight, MyLeftSide, MyRightSide As Boolean
    ''' <summary>
    ''' Graphics.DrawString wraps text within a width only when it is given a RectangleF. With a
    ''' PointF it starts a new line only at line breaks in the string. MeasureString returns a SizeF
    ''' a little wider than the drawn glyphs because it adds padding.
    ''' </summary>
    Dim MyPrint, MyPrintDraw, MyTwoColorText, My3DText As Boolean
    Dim MyPointer As Boolean
    Dim APictureExists As Boolean
    Dim FirstRect, SaveCanceled, AddPath As Boolean

    Dim Rbig, Gbig, Bbig, DidMD, DidMM As Boolean
    ''' <summary>
    ''' Cursor.Hide and Cursor.Show keep a count. Two Hide calls need two Show calls before the
    ''' pointer appears again.
    ''' </summary>
    Dim CursorIsOn, CursorOptionOn As Boolean
    ''' <summary>
    ''' Sizes from a mouse drag go negative when the drag runs up or left, and DrawRectangle,
    ''' FillRectangle and DrawEllipse draw nothing for a negative width or height. A drag from
    ''' (50,40) to (20,10) needs the corner (20,10) and a size of 30 by 30.
    ''' </summary>
    Dim FurWidth, Pxx, Pyy, PXdown, PYdown, Pwidth, Pheight As Integer
    ''' <summary>
    ''' Color.FromArgb throws ArgumentException for any component outside 0 to 255. A value reduced
    ''' by these must be clamped first; 30 - 50 gives -20, which would throw.
    ''' </summary>
    Dim colorSubR, colorSubG, colorSubB As Integer
    ''' <summary>
    ''' Bitmap wraps unmanaged GDI+ memory. Replacing the reference without Dispose leaves that
    ''' memory in use until the garbage collector finalizes the old object.
    ''' </summary>
    Dim cloneBitmap As Bitmap
    Dim Cnt100, picNumber As Integer
    ''' <summary>
    ''' Path.Combine joins a folder and a file name with one separator between them.
    ''' Path.GetExtension returns the extension including its dot, such as ".bmp", or "" when there
    ''' is none.
    ''' </summary>
    Dim TempName As String
    Dim HighRedo As Integer
    Dim Tempi, Tempj As Integer
    Dim TPW As Integer
    Dim Xstart, Ystart As Integer

    ''' <summary>
    ''' By the comma-list rule, all fourteen names are Integer and start at 0. pp4x and pp4y are
    ''' declared separately below, also as Integers.
    ''' </summary>
    Dim p1x, p1y, p2x, p2y, p3x, p3y, p4x, p4y, pp1x, pp1y, pp2x, pp2y, pp3x, pp3y As Integer

    Dim pp4x As Integer
    ''' <summary>
    ''' Bcount starts at 1, unlike the Integer fields around it that start at 0. A loop or index
    ''' that begins from Bcount skips element 0 unless Bcount is set to 0 first.
    ''' </summary>
    Dim pp4y As Integer, Bcount As Integer = 1


    ''' <summary>
    ''' Nine Points, each starting at (0, 0). Point is a structure, so assigning one of these to
    ''' another copies the coordinates, and changing the copy's X or Y leaves the original
    ''' unchanged.
    ''' </summary>
    Dim P1, P2, P3, P4, SB, LT, RT, RB, LB As Point

    Dim SBx, SBy, LTx, LTy, RTx, RTy, RBx, RBy, LBx, LBy As Integer


    Dim flip, flipoil, Decreasing, FirstMove, FromPathErase As Boolean

    ''' <summary>
    ''' Five colours, all Color.Empty until set. A LinearGradientBrush blends between exactly two
    ''' colours unless InterpolationColors is given a ColorBlend, whose Positions must start at 0
    ''' and end at 1 or ArgumentException is thrown.
    ''' </summary>
    Dim cenColor, s1color, s2color, s3color, s4color As Color
    Dim centerColor As Color ' Center Color in path.
    ''' <summary>
    ''' If assigned to PathGradientBrush.SurroundColors, this array may hold no more colours than
    ''' the path has points, or ArgumentException is thrown. With fewer colours, the last one is
    ''' used for the remaining points.
    ''' </summary>
    Dim surroundColors(3) As Color
    ''' <summary>
    ''' An unset HatchStyle is Horizontal, the enum's zero value.
    ''' </summary>
    Dim hatchit As HatchStyle
    ''' <summary>
    ''' Path.GetFileName returns the part of a path after its last separator, and
    ''' Path.GetDirectoryName returns the part before it. Neither checks whether the file exists.
    ''' </summary>
    Dim TPath As String
    ''' <summary>
    ''' Starts as Rectangle.Empty, 0 wide and 0 high. A LinearGradientBrush built from a rectangle
    ''' with zero width or height throws ArgumentException.
    ''' </summary>
    Dim rectBounding As Rectangle
    ''' <summary>
    ''' VB's Mid and Left count from 1, while String.Substring counts from 0. Mid(s, 1, 3) therefore
    ''' equals s.Substring(0, 3). Substring throws when asked for more characters than remain,
    ''' whereas Mid and Left return what there is.
    ''' </summary>
    Dim PrintString As String
    Dim PrintStringTest As String
    ''' <summary>
    ''' An unset LinearGradientMode is Horizontal, the enum's zero value, so all five mean
    ''' Horizontal until assigned.
    ''' </summary>
    Dim LGMV As LinearGradientMode = LinearGradientMode.Vertical, LGMH As LinearGradientMode = LinearGradientMode.Horizontal, LGMB As LinearGradientMode = LinearGradientMode.BackwardDiagonal, LGMF As LinearGradientMode = LinearGradientMode.ForwardDiagonal, MyLGM As LinearGradientMode
    Dim SaveNum As Integer
    ''' <summary>
    ''' Single fields start at 0. A scale factor of 0 in ScaleTransform or Matrix.Scale collapses
    ''' everything drawn to nothing and leaves a matrix that cannot be inverted. The neutral scale
    ''' is 1, not the starting value.
    ''' </summary>
    Dim prevXscale, prevYscale As Single
    ''' <summary>
    ''' Rectangle.FromLTRB(LeftX, TopY, RightX, BottomY) gives Width RightX - LeftX, so 10, 20, 110,
    ''' 70 gives 100 by 50. Rectangle.Contains treats the right and bottom edges as outside.
    ''' </summary>
    Dim LeftX, RightX, TopY, BottomY As Integer
    Dim Fcopy As Boolean
    ''' <summary>
    ''' One inch is Graphics.DpiX pixels across and DpiY pixels down. At 96 DPI, a 192-pixel line
    ''' measures 2 inches.
    ''' </summary>
    Dim MyMeasure As Boolean
    Dim MyMeasureSetWidth As Boolean
    Dim a, b, c As Integer

    Dim FastPreview, SlowPreview, FromFileRead, UserWillMove As Boolean
    ''' <summary>
    ''' One reused Random keeps values independent. New instances made in quick succession with the
    ''' default time-based seed can repeat a sequence. Next(1, 6) returns 1 to 5, never 6. Random is
    ''' not thread-safe.
    ''' </summary>
    Dim rndd As System.Random = New System.Random
    ''' <summary>
    ''' Nothing until sized. After ReDim, each element is Color.Empty until filled in.
    ''' </summary>
    Dim RockColor() As Color = {Color.Gray, Color.DarkGray, Color.DimGray, Color.SlateGray, Color.LightSlateGray, Color.Silver, Color.RosyBrown, Color.Tan, Color.DarkKhaki, Color.Gainsboro}
    ''' <summary>
    ''' Ten entries with indices 0 to 9, like RockColor and BrightColor, so an index from
    ''' rndd.Next(10) fits any of the three arrays.
    ''' </summary>
    Dim FallColor() As Color = {Color.OrangeRed, Color.DarkOrange, Color.Goldenrod, Color.Firebrick, Color.SaddleBrown, Color.Peru, Color.Chocolate, Color.DarkRed, Color.Olive, Color.Sienna}
    ''' <summary>
    ''' Color.Lime is (0, 255, 0), while Color.Green is only (0, 128, 0). The named colours do not
    ''' follow plain brightness names.
    ''' </summary>
    Dim BrightColor() As Color = {Color.Red, Color.Orange, Color.Yellow, Color.Lime, Color.Cyan, Color.Blue, Color.Magenta, Color.HotPink, Color.DeepSkyBlue, Color.Gold}
    ''' <summary>
    ''' Swap and Swapping are separate flags; setting one does not change the other.
    ''' </summary>
    Dim Swap As Boolean
    Dim Swapping As Boolean
    ''' <summary>
    ''' Both start as Nothing. VB's = treats Nothing and "" as equal, so a test against "" covers
    ''' both. String methods such as .Length or .Trim throw on Nothing.
    ''' </summary>
    Dim fnamesave As String
    Dim fnameread As String
    Dim notfirst As Boolean
    Dim SwapArea As Integer
    ''' <summary>
    ''' Exchanging two colours needs a third variable: save one here, copy the other across, then
    ''' copy the saved one back. Without the saved copy, both end up holding the same colour.
    ''' </summary>
    Dim pencolortemp As Color
    Dim prevcolortemp As Color
    ''' <summary>
    ''' An integer midpoint via '\' truncates: (3 + 8) \ 2 is 5. With '/', the 5.5 would round to 6.
    ''' </summary>
    Dim xmid As Integer
    Dim ymid As Integer
    ''' <summary>
    ''' File.Exists returns False for Nothing, "" or a missing path rather than throwing. Open and
    ''' save calls throw for those values.
    ''' </summary>
    Dim TheLastFileSaved As String
    Dim FromLastFileSaved As Boolean
    Dim FromKids3Menus As Boolean
    Dim GotCurrent As Boolean
    Dim DidFill As Boolean
    Dim FromSwap2 As Boolean
    Dim FirstFileOpen As Boolean
    Dim FirstFileSave As Boolean
    Dim KMreopen As Boolean
    ''' <summary>
    ''' Application.StartupPath gives the folder of the running program without a trailing
    ''' separator. Joining a file name to it needs Path.Combine or an added separator.
    ''' </summary>
    Dim FilePath As String
    Dim Win, Place, Show2 As Integer
    Dim RaceAgain As Boolean
    ''' <summary>
    ''' Math.Min and Math.Max put two coordinates in order whatever the drag direction. For 50 and
    ''' 20, Math.Min gives 20 as the smaller edge and Math.Max gives 50 as the larger.
    ''' </summary>
    Dim smallx, bigx, smally, bigy As Integer
    ''' <summary>
    ''' The Bitmap constructor throws ArgumentException for a width or height of 0 or below, and
    ''' very large sizes also fail. Check sizes before making a new bitmap.
    ''' </summary>
    Dim newwidth, newheight As Integer

    ''' <summary>
    ''' Seven Integers by the comma-list rule, all starting at 0.
    ''' </summary>
    Dim RfocusNow, GfocusNow, BfocusNow, TfocusNow, Rsameness, Gsameness, Bsameness As Integer
    ''' <summary>
    ''' As Integers, these can hold totals of many channel values without overflow. Nine samples of
    ''' at most 255 sum to at most 2,295, but such a total must be brought back into 0 to 255 before
    ''' it goes to Color.FromArgb.
    ''' </summary>
    Dim Rall As Integer
    Dim Gall As Integer
    Dim Ball As Integer
    Dim r1 As Integer
    Dim r2 As Integer
    Dim r3 As Integer
    Dim r4 As Integer
    Dim r5 As Integer
    Dim r6 As Integer
    Dim r7 As Integer
    Dim r8 As Integer
    Dim r9 As Integer
    Dim g1 As Integer
    Dim g2 As Integer
    Dim g3 As Integer
    Dim g4 As Integer
    Dim g5 As Integer
    Dim g6 As Integer
    Dim g7 As Integer
    Dim g8 As Integer
    Dim g9 As Integer
    Dim b1 As Integer
    Dim b2 As Integer
    Dim b3 As Integer
    Dim b4 As Integer
    Dim b5 As Integer
    Dim b6 As Integer
    Dim b7 As Integer
    Dim b8 As Integer
    Dim b9 As Integer
    ''' <summary>
    ''' Like every field from Rall down to P9t, this is an Integer. An average taken with '\'
    ''' truncates, so 2,294 \ 9 is 254, while 2,294 / 9 (about 254.9) stored into an Integer rounds
    ''' to 255.
    ''' </summary>
    Dim GTR As Integer
    Dim P1r As Integer
    Dim P2r As Integer
    Dim P3r As Integer
    Dim P4r As Integer
    Dim P5r As Integer
    Dim P6r As Integer
    Dim P7r As Integer
    Dim P8r As Integer
    Dim P9r As Integer
    Dim GTG As Integer
    Dim P1g As Integer
    Dim P2g As Integer
    Dim P3g As Integer
    Dim P4g As Integer
    Dim P5g As Integer
    Dim P6g As Integer
    Dim P7g As Integer
    Dim P8g As Integer
    Dim P9g As Integer
    Dim GTB As Integer
    Dim P1b As Integer
    Dim P2b As Integer
    Dim P3b As Integer
    Dim P4b As Integer
    Dim P5b As Integer
    Dim P6b As Integer
    Dim P7b As Integer
    Dim P8b As Integer
    Dim P9b As Integer
    Dim P1t As Integer
    Dim P2t As Integer
    Dim P3t As Integer
    Dim P4t As Integer
    Dim P5t As Integer
    Dim P6t As Integer
    Dim P7t As Integer
    Dim P8t As Integer
    Dim P9t As Integer

    ''' <summary>
    ''' Graphics.CopyFromScreen copies whatever pixels are on screen in the given area, including
    ''' parts of any window covering it, into the surface the Graphics draws on.
    ''' </summary>
    Dim ScreenToClipBoard As Boolean
    ''' <summary>
    ''' Centring a W by H image in an A by B area puts its corner at ((A - W) \ 2, (B - H) \ 2). A
    ''' 300 by 200 image in an 800 by 600 area goes at (250, 200). A negative result means the image
    ''' is larger than the area.
    ''' </summary>
    Dim MoveScreenHome As Boolean
    Dim MoveScreenCenter As Boolean
    ''' <summary>
    ''' Math.Abs of a difference gives a span regardless of drag direction. From 120 back to 80
    ''' gives 40, just as from 80 to 120 does.
    ''' </summary>
    Dim LastXmeasure, LastXdownMeasure, LastYmeasure, LastYdownMeasure As Integer

End Class
