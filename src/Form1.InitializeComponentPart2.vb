Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Security.Permissions
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Me.Cos1ADD = New System.Windows.Forms.ListBox
        Me.Cos1SUB = New System.Windows.Forms.ListBox
        Me.Cos1Result = New System.Windows.Forms.Button
        Me.Cos2Result = New System.Windows.Forms.Button
        Me.Cos2SUB = New System.Windows.Forms.ListBox
        Me.Cos2ADD = New System.Windows.Forms.ListBox
        Me.Sine1Result = New System.Windows.Forms.Button
        Me.Sine2SUB = New System.Windows.Forms.ListBox
        Me.Sine2ADD = New System.Windows.Forms.ListBox
        Me.Sine2Result = New System.Windows.Forms.Button
        Me.Sine1SUB = New System.Windows.Forms.ListBox
        Me.Sine1ADD = New System.Windows.Forms.ListBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.PrintPreviewDialog2 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument
        Me.LockIt1 = New AxVBOLock.AxLockIt
        CType(Me.LockIt1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picDrawOn
        '
        Me.picDrawOn.BackColor = System.Drawing.Color.White
        Me.picDrawOn.ContextMenu = Me.ContextMenu1
        Me.picDrawOn.Cursor = System.Windows.Forms.Cursors.Default
        Me.picDrawOn.Location = New System.Drawing.Point(0, 0)
        Me.picDrawOn.Name = "picDrawOn"
        Me.picDrawOn.Size = New System.Drawing.Size(800, 553)
        Me.picDrawOn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picDrawOn.TabIndex = 0
        Me.picDrawOn.TabStop = False
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCscreenHeading, Me.mnuCclearscreen, Me.mnuCreturn2, Me.MenuItem136, Me.MenuItem18, Me.mnuCeraserOFF, Me.MenuItem14, Me.mnuCundo, Me.mnuCredo, Me.mnuCcolorHeading, Me.mnuCgetColor, Me.mnuCgetPcolor, Me.MenuItem172, Me.mnuCgetNamedCurrent, Me.MenuItem65, Me.mnuCgetColorWheelVertical, Me.mnuCgetColorWheel, Me.mnuCgetcontrols, Me.mnuCkids, Me.mnuCportrait, Me.mnuCwidthHeading, Me.mnuCenterWidth, Me.mnuCenterTrans, Me.MenuItem175, Me.MenuItem63, Me.mnuCescapeHeading, Me.mnuCenableMenus, Me.mnuCmeasurement, Me.mnuCreturn})
        '
        'mnuCscreenHeading
        '
        Me.mnuCscreenHeading.Index = 0
        Me.mnuCscreenHeading.OwnerDraw = True
        Me.mnuCscreenHeading.Text = "     *** SCREEN  FUNCTIONS ***"
        '
        'mnuCclearscreen
        '
        Me.mnuCclearscreen.Index = 1
        Me.mnuCclearscreen.Text = "CLEAR  SCREEN ( CurrentResolution Size )"
        '
        'mnuCreturn2
        '
        Me.mnuCreturn2.Index = 2
        Me.mnuCreturn2.Text = "    RESUME   Previous  Function"
        '
        'MenuItem136
        '
        Me.MenuItem136.Index = 3
        Me.MenuItem136.Text = "-"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 4
        Me.MenuItem18.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCeraseHeading, Me.mnuCpathEraser, Me.mnuCerasersHeading, Me.mnuSquareEraserLarge, Me.mnuSquareEraserMedium, Me.mnuSquareEraserSmall})
        Me.MenuItem18.Text = "             ERASERs  -  Turn ON  "
        '
        'mnuCeraseHeading
        '
        Me.mnuCeraseHeading.Index = 0
        Me.mnuCeraseHeading.OwnerDraw = True
        Me.mnuCeraseHeading.Text = "*** ERASE WITHIN TRACE PATH ***"
        '
        'mnuCpathEraser
        '
        Me.mnuCpathEraser.Index = 1
        Me.mnuCpathEraser.Text = "          Trace Path and Erase"
        '
        'mnuCerasersHeading
        '
        Me.mnuCerasersHeading.Index = 2
        Me.mnuCerasersHeading.OwnerDraw = True
        Me.mnuCerasersHeading.Text = "       *** SQUARE ERASERS ***"
        '
        'mnuSquareEraserLarge
        '
        Me.mnuSquareEraserLarge.Index = 3
        Me.mnuSquareEraserLarge.Text = "                    Large  "
        '
        'mnuSquareEraserMedium
        '
        Me.mnuSquareEraserMedium.Index = 4
        Me.mnuSquareEraserMedium.Text = "                    Medium    "
        '
        'mnuSquareEraserSmall
        '
        Me.mnuSquareEraserSmall.Index = 5
        Me.mnuSquareEraserSmall.Text = "                    Small  "
        '
        'mnuCeraserOFF
        '
        Me.mnuCeraserOFF.Index = 5
        Me.mnuCeraserOFF.Text = "      TURN OFF - Erasers / QUICK CURVES"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 6
        Me.MenuItem14.Text = "-"
        '
        'mnuCundo
        '
        Me.mnuCundo.Index = 7
        Me.mnuCundo.Text = "        UNDO    Last  Stroke"
        '
        'mnuCredo
        '
        Me.mnuCredo.Index = 8
        Me.mnuCredo.Text = "              REDO    Last  Stroke"
        '
        'mnuCcolorHeading
        '
        Me.mnuCcolorHeading.Index = 9
        Me.mnuCcolorHeading.OwnerDraw = True
        Me.mnuCcolorHeading.Text = "     *** COLOR  FUNCTIONS ***"
        '
        'mnuCgetColor
        '
        Me.mnuCgetColor.Index = 10
        Me.mnuCgetColor.Text = "Get    CURRENT - COLOR   From Screen"
        '
        'mnuCgetPcolor
        '
        Me.mnuCgetPcolor.Index = 11
        Me.mnuCgetPcolor.Text = "Get  PREVIOUS -  COLOR   From Screen"
        '
        'MenuItem172
        '
        Me.MenuItem172.Index = 12
        Me.MenuItem172.Text = "-"
        '
        'mnuCgetNamedCurrent
        '
        Me.mnuCgetNamedCurrent.Index = 13
        Me.mnuCgetNamedCurrent.Text = "Get   NAMED  COLORS     Selection Box"
        '
        'MenuItem65
        '
        Me.MenuItem65.Index = 14
        Me.MenuItem65.Text = "-"
        '
        'mnuCgetColorWheelVertical
        '
        Me.mnuCgetColorWheelVertical.Index = 15
        Me.mnuCgetColorWheelVertical.Text = "GET  COLOR WHEEL  (Vertical)"
        '
        'mnuCgetColorWheel
        '
        Me.mnuCgetColorWheel.Index = 16
        Me.mnuCgetColorWheel.Text = "GET  COLOR WHEEL  (Horizontal) "
        '
        'mnuCgetcontrols
        '
        Me.mnuCgetcontrols.Index = 17
        Me.mnuCgetcontrols.Text = "GET   Standard       COLOR  Controls"
        '
        'mnuCkids
        '
        Me.mnuCkids.Index = 18
        Me.mnuCkids.Text = "GET        KIDS'  COLOR   Controls"
        Me.mnuCkids.Visible = False
        '
        'mnuCportrait
        '
        Me.mnuCportrait.Index = 19
        Me.mnuCportrait.Text = "GET         Portrait   Palette"
        Me.mnuCportrait.Visible = False
        '
        'mnuCwidthHeading
        '
        Me.mnuCwidthHeading.Index = 20
        Me.mnuCwidthHeading.OwnerDraw = True
        Me.mnuCwidthHeading.Text = "  *** WIDTH / TRANS  FUNCTIONS ***"
        '
        'mnuCenterWidth
        '
        Me.mnuCenterWidth.Index = 21
        Me.mnuCenterWidth.Text = "             ENTER  PEN  WIDTH"
        '
        'mnuCenterTrans
        '
        Me.mnuCenterTrans.Index = 22
        Me.mnuCenterTrans.Text = "  ENTER  TRANSPARENCY  VALUE"
        '
        'MenuItem175
        '
        Me.MenuItem175.Index = 23
        Me.MenuItem175.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem173, Me.mnuCrulerHeading, Me.mnuCruler, Me.mnuCrulerV, Me.MenuItem75, Me.mnuCmeasureSet, Me.mnuCMeasure, Me.mnuCDotPoints})
        Me.MenuItem175.Text = "MEASUREMENT Functions"
        '
        'MenuItem173
        '
        Me.MenuItem173.Index = 0
        Me.MenuItem173.Text = "-"
        '
        'mnuCrulerHeading
        '
        Me.mnuCrulerHeading.Index = 1
        Me.mnuCrulerHeading.OwnerDraw = True
        Me.mnuCrulerHeading.Text = "*** MEASUREMENT FUNCTIONS ***"
        '
        'mnuCruler
        '
        Me.mnuCruler.Index = 2
        Me.mnuCruler.Text = "          Show Horizontal RULER"
        '
        'mnuCrulerV
        '
        Me.mnuCrulerV.Index = 3
        Me.mnuCrulerV.Text = "          Show Vertical     RULER"
        '
        'MenuItem75
        '
        Me.MenuItem75.Index = 4
        Me.MenuItem75.Text = "-"
        '
        'mnuCmeasureSet
        '
        Me.mnuCmeasureSet.Index = 5
        Me.mnuCmeasureSet.Text = "MEASURE  PIXELS  and  SET WIDTH"
        '
        'mnuCMeasure
        '
        Me.mnuCMeasure.Index = 6
        Me.mnuCMeasure.Text = "MEASURE  (Point to Point)  NO SET"
        '
        'mnuCDotPoints
        '
        Me.mnuCDotPoints.Index = 7
        Me.mnuCDotPoints.Text = "PLACE DOT at  Last Start-End Points"
        '
        'MenuItem63
        '
        Me.MenuItem63.Index = 24
        Me.MenuItem63.Text = "-"
        '
        'mnuCescapeHeading
        '
        Me.mnuCescapeHeading.Index = 25
        Me.mnuCescapeHeading.OwnerDraw = True
        Me.mnuCescapeHeading.Text = "     *** ESCAPE  FUNCTION ***"
        '
        'mnuCenableMenus
        '
        Me.mnuCenableMenus.Index = 26
        Me.mnuCenableMenus.Text = "RE-ENABLE  ALL  DISABLED MENUs"
        '
        'mnuCmeasurement
        '
        Me.mnuCmeasurement.Index = 27
        Me.mnuCmeasurement.Text = "-"
        '
        'mnuCreturn
        '
        Me.mnuCreturn.Index = 28
        Me.mnuCreturn.Text = "    RESUME   Previous  Function"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuEdit2, Me.mnuPicView, Me.mnuOptions, Me.mnuDraw, Me.mnuPainting, Me.mnuKidsMenu, Me.mnuControlsSwitch, Me.mnuShapes, Me.mnuThings, Me.mnuTrace, Me.mnuPrinting, Me.mnuScreenFillTop, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.mnuFileOpenHeading, Me.MenuItem36, Me.mnuFileOpenNoClipboard, Me.mnuFileOpenReplaceClipboard, Me.mnuFileOpenReplaceClipboardOnly, Me.MenuItem2, Me.mnuViewLayersON, Me.MenuItem45, Me.mnuFileOpenRecent, Me.mnuFileOpenLastSaved, Me.MenuItem126, Me.mnuFileOpenTransparent, Me.MenuItem118, Me.mnuBrozer, Me.MenuItem40, Me.mnuFileSwitchHeading, Me.mnuFileHoldSwapping, Me.mnuFileHoldSwapping2, Me.MenuItem171, Me.mnuFileSaveHeading, Me.mnuFileSaveAs, Me.MenuItem128, Me.mnuFileResizeHeading, Me.mnuFileSaveNewSize, Me.MenuItem109, Me.MenuItem6, Me.mnuFilePrint, Me.MenuItem7, Me.mnuFileExit})
        Me.mnuFile.OwnerDraw = True
        Me.mnuFile.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.mnuFile.Text = "&File"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 0
        Me.MenuItem5.Text = "-"
        '
        'mnuFileOpenHeading
        '
        Me.mnuFileOpenHeading.Index = 1
        Me.mnuFileOpenHeading.OwnerDraw = True
        Me.mnuFileOpenHeading.Text = "***  USE FILE IMAGE OPTIONS ***"
        '
        'MenuItem36
        '
        Me.MenuItem36.Index = 2
        Me.MenuItem36.Text = ""
        '
        'mnuFileOpenNoClipboard
        '
        Me.mnuFileOpenNoClipboard.Index = 3
        Me.mnuFileOpenNoClipboard.Text = "&Open File  (Screen Only -  No ClipBoard)"
        '
        'mnuFileOpenReplaceClipboard
        '
        Me.mnuFileOpenReplaceClipboard.Index = 4
        Me.mnuFileOpenReplaceClipboard.Text = "Open File  ( Place On Screen and ClipBoard )"
        Me.mnuFileOpenReplaceClipboard.Visible = False
        '
        'mnuFileOpenReplaceClipboardOnly
        '
        Me.mnuFileOpenReplaceClipboardOnly.Index = 5
        Me.mnuFileOpenReplaceClipboardOnly.Text = "Open File  ( Place on ClipBoard Only )"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 6
        Me.MenuItem2.Text = "-"
        '
        'mnuViewLayersON
        '
        Me.mnuViewLayersON.Index = 7
        Me.mnuViewLayersON.Text = "Tiff File Processing"
        '
        'MenuItem45
        '
        Me.MenuItem45.Index = 8
        Me.MenuItem45.Text = ""
        '
        'mnuFileOpenRecent
        '
        Me.mnuFileOpenRecent.Index = 9
        Me.mnuFileOpenRecent.Text = "Open File ( Most Recent Images )"
        '
        'mnuFileOpenLastSaved
        '
        Me.mnuFileOpenLastSaved.Index = 10
        Me.mnuFileOpenLastSaved.Text = "Open File ( The Last One Saved - Screen )"
        Me.mnuFileOpenLastSaved.Visible = False
        '
        'MenuItem126
        '
        Me.MenuItem126.Index = 11
        Me.MenuItem126.Text = "-"
        '
        'mnuFileOpenTransparent
        '
        Me.mnuFileOpenTransparent.Index = 12
        Me.mnuFileOpenTransparent.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileOpenTransNoClipboard, Me.mnuFileOpenTransScreenAndClipboard})
        Me.mnuFileOpenTransparent.Text = "Open File  ( Transparency Value Applied )"
        Me.mnuFileOpenTransparent.Visible = False
        '
        'mnuFileOpenTransNoClipboard
        '
        Me.mnuFileOpenTransNoClipboard.Index = 0
        Me.mnuFileOpenTransNoClipboard.Text = "Screen Only  -   No ClipBoard "
        '
        'mnuFileOpenTransScreenAndClipboard
        '
        Me.mnuFileOpenTransScreenAndClipboard.Index = 1
        Me.mnuFileOpenTransScreenAndClipboard.Text = "Place On Screen and ClipBoard"
        '
        'MenuItem118
        '
        Me.MenuItem118.Index = 13
        Me.MenuItem118.Text = "-"
        '
        'mnuBrozer
        '
        Me.mnuBrozer.Index = 14
        Me.mnuBrozer.Text = "Browse  ""My Pictures"" Folder"
        Me.mnuBrozer.Visible = False
        '
        'MenuItem40
        '
        Me.MenuItem40.Index = 15
        Me.MenuItem40.Text = "-"
        '
        'mnuFileSwitchHeading
        '
        Me.mnuFileSwitchHeading.Index = 16
        Me.mnuFileSwitchHeading.OwnerDraw = True
        Me.mnuFileSwitchHeading.Text = "*** SWITCH Screen and Temp Screen ***"
        '
        'mnuFileHoldSwapping
        '
        Me.mnuFileHoldSwapping.Index = 17
        Me.mnuFileHoldSwapping.Text = "SWAP - Return Screen Size Image"
        '
        'mnuFileHoldSwapping2
        '
        Me.mnuFileHoldSwapping2.Index = 18
        Me.mnuFileHoldSwapping2.Text = "SWAP - Return Actual  Size Image"
        '
        'MenuItem171
        '
        Me.MenuItem171.Index = 19
        Me.MenuItem171.Text = "-"
        '
        'mnuFileSaveHeading
        '
        Me.mnuFileSaveHeading.Index = 20
        Me.mnuFileSaveHeading.OwnerDraw = True
        Me.mnuFileSaveHeading.Text = "*** NORMAL Save - Current Screen ***"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Index = 21
        Me.mnuFileSaveAs.Text = "&Save As  ( Current Screen Size )"
        '
        'MenuItem128
        '
        Me.MenuItem128.Index = 22
        Me.MenuItem128.Text = "-"
        '
        'mnuFileResizeHeading
        '
        Me.mnuFileResizeHeading.Index = 23
        Me.mnuFileResizeHeading.OwnerDraw = True
        Me.mnuFileResizeHeading.Text = "*** Proportional Height Save ***"
        '
        'mnuFileSaveNewSize
        '
        Me.mnuFileSaveNewSize.Index = 24
        Me.mnuFileSaveNewSize.Text = "ReSize  then Save As  ( Enter Width )"
        '
        'MenuItem109
        '
        Me.MenuItem109.Index = 25
        Me.MenuItem109.Text = "-"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 26
        Me.MenuItem6.Text = "-"
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Index = 27
        Me.mnuFilePrint.Text = "P&rint Preview"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 28
        Me.MenuItem7.Text = "-"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 29
        Me.mnuFileExit.Text = "E&xit  Program"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditStandardHeading, Me.MenuItem227, Me.mnuCopyHeading, Me.MenuItem170, Me.MenuItem46, Me.mnuEditSelectCopy, Me.MenuItem158, Me.mnuEditSelCopy, Me.MenuItem217, Me.MenuItem166, Me.mnuEditScreenClipBoard, Me.MenuItem183, Me.EditCopyClipBoard, Me.MenuItem169, Me.mnuEditCopyHeading, Me.MenuItem177, Me.mnuEditMasking, Me.MenuItem11, Me.mnuEditShowHeading, Me.MenuItem178, Me.mnuEditMove, Me.MenuItem214, Me.mnuEditMoveSpecial, Me.MenuItem21, Me.mnuEditPrepareOutput, Me.MenuItem213, Me.MenuItem215, Me.mnuEditPreview, Me.mnuEditCopyNoMaskHeading, Me.mnuEditClipBoardToScreenMain})
        Me.mnuEdit.OwnerDraw = True
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuEditStandardHeading
        '
        Me.mnuEditStandardHeading.Enabled = False
        Me.mnuEditStandardHeading.Index = 0
        Me.mnuEditStandardHeading.OwnerDraw = True
        Me.mnuEditStandardHeading.Text = "  *** STANDARD EDIT FUNCTIONS ***"
        Me.mnuEditStandardHeading.Visible = False
        '
        'MenuItem227
        '
        Me.MenuItem227.Index = 1
        Me.MenuItem227.Text = ""
        '
        'mnuCopyHeading
        '
        Me.mnuCopyHeading.Index = 2
        Me.mnuCopyHeading.OwnerDraw = True
        Me.mnuCopyHeading.Text = "** COPY to ClipBoard and  HOLD AREA **"
        '
        'MenuItem170
        '
        Me.MenuItem170.Index = 3
        Me.MenuItem170.Text = ""
        '
        'MenuItem46
        '
        Me.MenuItem46.Index = 4
        Me.MenuItem46.Text = ""
        '
        'mnuEditSelectCopy
        '
        Me.mnuEditSelectCopy.Index = 5
        Me.mnuEditSelectCopy.Text = "Select and Copy        ( RECTANGLE)"
        '
        'MenuItem158
        '
        Me.MenuItem158.Index = 6
        Me.MenuItem158.Text = "_____     _____     _____     _____"
        '
        'mnuEditSelCopy
        '
        Me.mnuEditSelCopy.Index = 7
        Me.mnuEditSelCopy.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem110, Me.mnuEditEllipseCopy, Me.mnuEditPathCopy, Me.MenuItem133, Me.MenuItem220, Me.mnuEditAdjustableCopy, Me.MenuItem221, Me.MenuItem47, Me.mnuEditCopyHearts, Me.mnuEditCopyStars})
        Me.mnuEditSelCopy.Text = "Sel Image and COPY to ClipBoard  -  Plus"
        '
        'MenuItem110
        '
        Me.MenuItem110.Index = 0
        Me.MenuItem110.Text = "-"
        '
        'mnuEditEllipseCopy
        '
        Me.mnuEditEllipseCopy.Index = 1
        Me.mnuEditEllipseCopy.Text = "Select and Copy           ( ELLIPSE) "
        '
        'mnuEditPathCopy
        '
        Me.mnuEditPathCopy.Index = 2
        Me.mnuEditPathCopy.Text = "Select and Copy     ( FREEFORM PATH )"
        '
        'MenuItem133
        '
        Me.MenuItem133.Index = 3
        Me.MenuItem133.Text = "-"
        '
        'MenuItem220
        '
        Me.MenuItem220.Index = 4
        Me.MenuItem220.Text = ""
        '
        'mnuEditAdjustableCopy
        '
        Me.mnuEditAdjustableCopy.Index = 5
        Me.mnuEditAdjustableCopy.Text = "Select and Copy     ( ADJUSTABLE )"
        '
        'MenuItem221
        '
        Me.MenuItem221.Index = 6
        Me.MenuItem221.Text = ""
        '
        'MenuItem47
        '
        Me.MenuItem47.Index = 7
        Me.MenuItem47.Text = "-"
        '
        'mnuEditCopyHearts
        '
        Me.mnuEditCopyHearts.Index = 8
        Me.mnuEditCopyHearts.Text = "Select and Copy     ( Heart Shape PATH )"
        '
        'mnuEditCopyStars
        '
        Me.mnuEditCopyStars.Index = 9
        Me.mnuEditCopyStars.Text = "Select and Copy     ( Star   Shape PATH )"
        '
        'MenuItem217
        '
        Me.MenuItem217.Index = 8
        Me.MenuItem217.Text = "-"
        '
        'MenuItem166
        '
        Me.MenuItem166.Index = 9
        Me.MenuItem166.Text = "-"
        '
        'mnuEditScreenClipBoard
        '
        Me.mnuEditScreenClipBoard.Index = 10
        Me.mnuEditScreenClipBoard.Text = "AUTOCOPY   (COMPLETE SCREEN IMAGE) "
        '
        'MenuItem183
        '
        Me.MenuItem183.Index = 11
        Me.MenuItem183.Text = "-"
        '
        'EditCopyClipBoard
        '
        Me.EditCopyClipBoard.Index = 12
        Me.EditCopyClipBoard.Text = "COPY Prt Scr  to  Clipboard"
        '
        'MenuItem169
        '
        Me.MenuItem169.Index = 13
        Me.MenuItem169.Text = "-"
        '
        'mnuEditCopyHeading
        '
        Me.mnuEditCopyHeading.Index = 14
        Me.mnuEditCopyHeading.OwnerDraw = True
        Me.mnuEditCopyHeading.Text = "* COPY SEE-THRU IMAGE To HOLD AREA *"
        '
        'MenuItem177
        '
        Me.MenuItem177.Index = 15
        Me.MenuItem177.Text = ""
        '
        'mnuEditMasking
        '
        Me.mnuEditMasking.Index = 16
        Me.mnuEditMasking.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem168, Me.mnuEditMaskCopy, Me.mnuEditMaskCopyEllipse, Me.mnuEditMaskCopyFreeForm, Me.MenuItem150, Me.MenuItem222, Me.mnuEditMaskScreenToClipBoard})
        Me.mnuEditMasking.Text = "SELECT/COPY  while Masking Out Color"
        '
        'MenuItem168
        '
        Me.MenuItem168.Index = 0
        Me.MenuItem168.Text = "-"
        '
        'mnuEditMaskCopy
        '
        Me.mnuEditMaskCopy.Index = 1
        Me.mnuEditMaskCopy.Text = "Select/Copy Rectangle   (Mask Curr Color)"
        '
        'mnuEditMaskCopyEllipse
        '
        Me.mnuEditMaskCopyEllipse.Index = 2
        Me.mnuEditMaskCopyEllipse.Text = "Select/Copy Ellipse         (Mask Curr Color)"
        '
        'mnuEditMaskCopyFreeForm
        '
        Me.mnuEditMaskCopyFreeForm.Index = 3
        Me.mnuEditMaskCopyFreeForm.Text = "Select/Copy FreeForm   (Mask Curr Color)"
        '
        'MenuItem150
        '
        Me.MenuItem150.Index = 4
        Me.MenuItem150.Text = "-"
        '
        'MenuItem222
        '
        Me.MenuItem222.Index = 5
        Me.MenuItem222.Text = ""
        '
        'mnuEditMaskScreenToClipBoard
        '
        Me.mnuEditMaskScreenToClipBoard.Index = 6
        Me.mnuEditMaskScreenToClipBoard.Text = "AutoCopy FULL SCREEN (Mask Curr Color)"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 17
        Me.MenuItem11.Text = "-"
        '
        'mnuEditShowHeading
        '
        Me.mnuEditShowHeading.Index = 18
        Me.mnuEditShowHeading.OwnerDraw = True
        Me.mnuEditShowHeading.Text = "     *** SHOW HOLD AREA IMAGE ***"
        '
        'MenuItem178
        '
        Me.MenuItem178.Index = 19
        Me.MenuItem178.Text = ""
        '
        'mnuEditMove
        '
        Me.mnuEditMove.Index = 20
        Me.mnuEditMove.Text = "     MOVE Copied IMAGE To Screen       "
        '
        'MenuItem214
        '
        Me.MenuItem214.Index = 21
        Me.MenuItem214.Text = ""
        '
        'mnuEditMoveSpecial
        '
        Me.mnuEditMoveSpecial.Index = 22
        Me.mnuEditMoveSpecial.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem193, Me.mnuEditMoveTransparent, Me.MenuItem191, Me.mnuEditMoveRotate, Me.MenuItem50})
        Me.mnuEditMoveSpecial.Text = "    Specialty Move Image to Screen"
        '
        'MenuItem193
        '
        Me.MenuItem193.Index = 0
        Me.MenuItem193.Text = "-"
        '
        'mnuEditMoveTransparent
        '
        Me.mnuEditMoveTransparent.Index = 1
        Me.mnuEditMoveTransparent.Text = "     MOVE Image - Apply TRANSPARENCY "
        '
        'MenuItem191
        '
        Me.MenuItem191.Index = 2
        Me.MenuItem191.Text = "-"
        '
        'mnuEditMoveRotate
        '
        Me.mnuEditMoveRotate.Index = 3
        Me.mnuEditMoveRotate.Text = "     MOVE Image -While  ROTATING"
        '
        'MenuItem50
        '
        Me.MenuItem50.Index = 4
        Me.MenuItem50.Text = "-"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 23
        Me.MenuItem21.Text = "-"
        '
        'mnuEditPrepareOutput
        '
        Me.mnuEditPrepareOutput.Index = 24
        Me.mnuEditPrepareOutput.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem212, Me.mnuEditClipBoardToScreen, Me.MenuItem216, Me.mnuEditClipBoardToCenterScreen})
        Me.mnuEditPrepareOutput.Text = "    Prepare Image for OUTPUT"
        '
        'MenuItem212
        '
        Me.MenuItem212.Index = 0
        Me.MenuItem212.Text = "-"
        '
        'mnuEditClipBoardToScreen
        '
        Me.mnuEditClipBoardToScreen.Index = 1
        Me.mnuEditClipBoardToScreen.Text = "     MOVE IMAGE To Screen   ( TOP  LEFT) "
        '
        'MenuItem216
        '
        Me.MenuItem216.Index = 2
        Me.MenuItem216.Text = "-"
        '
        'mnuEditClipBoardToCenterScreen
        '
        Me.mnuEditClipBoardToCenterScreen.Index = 3
        Me.mnuEditClipBoardToCenterScreen.Text = "     MOVE IMAGE To Screen   (CENTERED)"
        '
        'MenuItem213
        '
        Me.MenuItem213.Index = 25
        Me.MenuItem213.Text = "-"
        '
        'MenuItem215
        '
        Me.MenuItem215.Index = 26
        Me.MenuItem215.Text = "-"
        '
        'mnuEditPreview
        '
        Me.mnuEditPreview.Index = 27
        Me.mnuEditPreview.Text = "    PREVIEW   Hold Area / ClipBoard"
        '
        'mnuEditCopyNoMaskHeading
        '
        Me.mnuEditCopyNoMaskHeading.Enabled = False
        Me.mnuEditCopyNoMaskHeading.Index = 28
        Me.mnuEditCopyNoMaskHeading.OwnerDraw = True
        Me.mnuEditCopyNoMaskHeading.Text = "     **COPY IMAGE To HOLD AREA**"
        Me.mnuEditCopyNoMaskHeading.Visible = False
        '
        'mnuEditClipBoardToScreenMain
        '
        Me.mnuEditClipBoardToScreenMain.Index = 29
        Me.mnuEditClipBoardToScreenMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem180})
        Me.mnuEditClipBoardToScreenMain.Text = "AUTO Move Image To Screen"
        Me.mnuEditClipBoardToScreenMain.Visible = False
        '
        'MenuItem180
        '
        Me.MenuItem180.Index = 0
        Me.MenuItem180.Text = "-"
        '
        'mnuEdit2
        '
        Me.mnuEdit2.Index = 2
        Me.mnuEdit2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditComplexHeading, Me.mnuEditComplexCopyHeading, Me.MenuItem218, Me.mnuEditComplexChangeHeading, Me.MenuItem117, Me.MenuItem26, Me.MenuItem121, Me.mnuEditMoveDraw, Me.mnuEditChangeHeading, Me.MenuItem8, Me.mnuEditRBP, Me.mnuEditApplyTrans, Me.MenuItem123, Me.mnuEditAlterHeading, Me.MenuItem119, Me.mnuEditResize, Me.mnuEditStretchResize, Me.mnuEditWarp, Me.mnuEditCubeRotate, Me.MenuItem131, Me.mnuEditResumeHdg, Me.mnuEditMoveOFF, Me.mnuEditStretch, Me.mnuEditRotate})
        Me.mnuEdit2.OwnerDraw = True
        Me.mnuEdit2.Text = "E&ffects"
        '
        'mnuEditComplexHeading
        '
        Me.mnuEditComplexHeading.Enabled = False
        Me.mnuEditComplexHeading.Index = 0
        Me.mnuEditComplexHeading.OwnerDraw = True
        Me.mnuEditComplexHeading.Text = "****  COMPLEX  EDIT  FUNCTIONS  ****"
        Me.mnuEditComplexHeading.Visible = False
        '
        'mnuEditComplexCopyHeading
        '
        Me.mnuEditComplexCopyHeading.Index = 1
        Me.mnuEditComplexCopyHeading.OwnerDraw = True
        Me.mnuEditComplexCopyHeading.Text = "***  COPY IMAGE  To HOLD AREA ***"
        Me.mnuEditComplexCopyHeading.Visible = False
        '
        'MenuItem218
        '
        Me.MenuItem218.Index = 2
        Me.MenuItem218.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditCutHeading, Me.mnuEditRectangleCopyCut, Me.mnuEditPathCopyCut, Me.MenuItem68, Me.MenuItem77, Me.mnuEditTraceHeading, Me.mnuEditSavePath, Me.MenuItem90, Me.mnuEditSavePathHeading, Me.mnuEditRetrievePath, Me.MenuItem92, Me.MenuItem99, Me.mnuEditCursorHeading, Me.MenuItem98})
        Me.MenuItem218.Text = "           CUTs  and  Target Copies"
        Me.MenuItem218.Visible = False
        '
        'mnuEditCutHeading
        '
        Me.mnuEditCutHeading.Index = 0
        Me.mnuEditCutHeading.OwnerDraw = True
        Me.mnuEditCutHeading.Text = "***  REPLACE CUT AREA WITH PREVIOUS COLOR ***"
        '
        'mnuEditRectangleCopyCut
        '
        Me.mnuEditRectangleCopyCut.Index = 1
        Me.mnuEditRectangleCopyCut.Text = "SELECT, COPY, CUT    ( Rectangle )"
        '
        'mnuEditPathCopyCut
        '
        Me.mnuEditPathCopyCut.Index = 2
        Me.mnuEditPathCopyCut.Text = "SELECT, COPY, CUT    ( FreeForm Path )"
        '
        'MenuItem68
        '
        Me.MenuItem68.Index = 3
        Me.MenuItem68.Text = "-"
        '
        'MenuItem77
        '
        Me.MenuItem77.Index = 4
        Me.MenuItem77.Text = "-"
        '
        'mnuEditTraceHeading
        '
        Me.mnuEditTraceHeading.Index = 5
        Me.mnuEditTraceHeading.OwnerDraw = True
        Me.mnuEditTraceHeading.Text = "***  TRACE PATH OF IMAGE TO BE COPIED ***"
        '
        'mnuEditSavePath
        '
        Me.mnuEditSavePath.Index = 6
        Me.mnuEditSavePath.Text = "SELECT, COPY and SAVE    (This Path Only)"
        '
        'MenuItem90
        '
        Me.MenuItem90.Index = 7
        Me.MenuItem90.Text = "-"
        '
        'mnuEditSavePathHeading
        '
        Me.mnuEditSavePathHeading.Index = 8
        Me.mnuEditSavePathHeading.OwnerDraw = True
        Me.mnuEditSavePathHeading.Text = "*** MOVE LAST SAVED COPY  PATH ***"
        '
        'mnuEditRetrievePath
        '
        Me.mnuEditRetrievePath.Index = 9
        Me.mnuEditRetrievePath.Text = "Place  SAVED Path Image On CLIPBOARD"
        '
        'MenuItem92
        '
        Me.MenuItem92.Index = 10
        Me.MenuItem92.Text = "-"
        '
        'MenuItem99
        '
        Me.MenuItem99.Index = 11
        Me.MenuItem99.Text = "-"
        '
        'mnuEditCursorHeading
        '
        Me.mnuEditCursorHeading.Index = 12
        Me.mnuEditCursorHeading.OwnerDraw = True
        Me.mnuEditCursorHeading.Text = "***  USEFUL FOR PRECISE TRACING ***"
        '
        'MenuItem98
        '
        Me.MenuItem98.Index = 13
        Me.MenuItem98.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptionsCursorOFF, Me.mnuOptionsCursorON})
        Me.MenuItem98.Text = "CURSOR  ON or OFF (For ALL PATH Functions)"
        '
        'mnuOptionsCursorOFF
        '
        Me.mnuOptionsCursorOFF.Index = 0
        Me.mnuOptionsCursorOFF.Text = "Turn OFF CURSOR"
        '
        'mnuOptionsCursorON
        '
        Me.mnuOptionsCursorON.Checked = True
        Me.mnuOptionsCursorON.Index = 1
        Me.mnuOptionsCursorON.Text = "Turn ON  CURSOR"
        '
        'mnuEditComplexChangeHeading
        '
        Me.mnuEditComplexChangeHeading.Index = 3
        Me.mnuEditComplexChangeHeading.OwnerDraw = True
        Me.mnuEditComplexChangeHeading.Text = "*** IMAGE APPEARANCE EFFECTS ***"
        '
        'MenuItem117
        '
        Me.MenuItem117.Index = 4
        Me.MenuItem117.Text = ""
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 5
        Me.MenuItem26.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditSelectAreaHeading, Me.mnuEditSelectScreenWork, Me.mnuEditSelectHoldAreaWork, Me.MenuItem27, Me.mnuEditRefineHeading, Me.mnuEditRefine, Me.mnuEditBlendHeading, Me.mnuEditBlend, Me.mnuEditBlurHeading, Me.mnuEditBlur, Me.mnuEffectsBrightHeading, Me.mnuEditPreviewSlow, Me.mnuEditBrighten, Me.mnuEditBWHeeading, Me.mnuEditBWlight, Me.mnuEditBWmedium, Me.mnuEditBWdark, Me.MenuItem130, Me.mnuEditTintingControlsHeading, Me.mnuEditColorControls, Me.mnuPicViewChangeSaturation, Me.mnuPicViewBlackWhite, Me.MenuItem101, Me.mnuEditReview, Me.mnuEditPreviewFast, Me.mnuEditBright})
        Me.MenuItem26.Text = "     IMAGE  FILTERS  >>>>>>"
        '
        'mnuEditSelectAreaHeading
        '
        Me.mnuEditSelectAreaHeading.Index = 0
        Me.mnuEditSelectAreaHeading.OwnerDraw = True
        Me.mnuEditSelectAreaHeading.Text = "           *** Select Image To Change ***"
        '
        'mnuEditSelectScreenWork
        '
        Me.mnuEditSelectScreenWork.Checked = True
        Me.mnuEditSelectScreenWork.Index = 1
        Me.mnuEditSelectScreenWork.Text = "                        SCREEN Image"
        '
        'mnuEditSelectHoldAreaWork
        '
        Me.mnuEditSelectHoldAreaWork.Index = 2
        Me.mnuEditSelectHoldAreaWork.Text = "                     HOLD AREA  Image"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 3
        Me.MenuItem27.Text = "-"
        '
        'mnuEditRefineHeading
        '
        Me.mnuEditRefineHeading.Index = 4
        Me.mnuEditRefineHeading.OwnerDraw = True
        Me.mnuEditRefineHeading.Text = "           *** REFINE  Focus of the Image***"
        '
        'mnuEditRefine
        '
        Me.mnuEditRefine.Index = 5
        Me.mnuEditRefine.Text = "                              Sharpen"
        '
        'mnuEditBlendHeading
        '
        Me.mnuEditBlendHeading.Enabled = False
        Me.mnuEditBlendHeading.Index = 6
        Me.mnuEditBlendHeading.OwnerDraw = True
        Me.mnuEditBlendHeading.Text = "                  *** BLEND Image Colors***"
        Me.mnuEditBlendHeading.Visible = False
        '
        'mnuEditBlend
        '
        Me.mnuEditBlend.Index = 7
        Me.mnuEditBlend.Text = "                               BLEND  "
        '
        'mnuEditBlurHeading
        '
        Me.mnuEditBlurHeading.Enabled = False
        Me.mnuEditBlurHeading.Index = 8
        Me.mnuEditBlurHeading.OwnerDraw = True
        Me.mnuEditBlurHeading.Text = "         *** BLUR The Focus of the Image***"
        Me.mnuEditBlurHeading.Visible = False
        '
        'mnuEditBlur
        '
        Me.mnuEditBlur.Index = 9
        Me.mnuEditBlur.Text = "                                BLUR  "
        '
        'mnuEffectsBrightHeading
        '
        Me.mnuEffectsBrightHeading.Index = 10
        Me.mnuEffectsBrightHeading.OwnerDraw = True
        Me.mnuEffectsBrightHeading.Text = "         *** Brighten / Darken the Image***"
        '
        'mnuEditPreviewSlow
        '
        Me.mnuEditPreviewSlow.Index = 11
        Me.mnuEditPreviewSlow.Text = "      Preview  Image Brightness  (Full Range)"
        '
        'mnuEditBrighten
        '
        Me.mnuEditBrighten.Index = 12
        Me.mnuEditBrighten.Text = "         Brighten/Darken Image   (One Value)      "
        '
        'mnuEditBWHeeading
        '
        Me.mnuEditBWHeeading.Enabled = False
        Me.mnuEditBWHeeading.Index = 13
        Me.mnuEditBWHeeading.OwnerDraw = True
        Me.mnuEditBWHeeading.Text = "                      *** EMBOSS Image***"
        Me.mnuEditBWHeeading.Visible = False
        '
        'mnuEditBWlight
        '
        Me.mnuEditBWlight.Enabled = False
        Me.mnuEditBWlight.Index = 14
        Me.mnuEditBWlight.Text = "                                LIGHT     "
        Me.mnuEditBWlight.Visible = False
        '
        'mnuEditBWmedium
        '
        Me.mnuEditBWmedium.Enabled = False
        Me.mnuEditBWmedium.Index = 15
        Me.mnuEditBWmedium.Text = "                               MEDIUM   "
        Me.mnuEditBWmedium.Visible = False
        '
        'mnuEditBWdark
        '
        Me.mnuEditBWdark.Enabled = False
        Me.mnuEditBWdark.Index = 16
        Me.mnuEditBWdark.Text = "                                DARK      "
        Me.mnuEditBWdark.Visible = False
        '
        'MenuItem130
        '
        Me.MenuItem130.Index = 17
        Me.MenuItem130.Text = ""
        '
        'mnuEditTintingControlsHeading
        '
        Me.mnuEditTintingControlsHeading.Index = 18
        Me.mnuEditTintingControlsHeading.OwnerDraw = True
        Me.mnuEditTintingControlsHeading.Text = "*** SCREEN IMAGE COLOR CONTROLS ***"
        '
        'mnuEditColorControls
        '
        Me.mnuEditColorControls.Index = 19
        Me.mnuEditColorControls.Text = "            TINT Image with R G B Colors"
        '
        'mnuPicViewChangeSaturation
        '
        Me.mnuPicViewChangeSaturation.Index = 20
        Me.mnuPicViewChangeSaturation.Text = "        Adjust Image COLOR SATURATION"
        '
        'mnuPicViewBlackWhite
        '
        Me.mnuPicViewBlackWhite.Index = 21
        Me.mnuPicViewBlackWhite.Text = "   EMBOSS or Change Image to Black/White"
        '
        'MenuItem101
        '
        Me.MenuItem101.Index = 22
        Me.MenuItem101.Text = "-"
        '
        'mnuEditReview
        '
        Me.mnuEditReview.Enabled = False
        Me.mnuEditReview.Index = 23
        Me.mnuEditReview.Text = "PREVIEW  Image Brightness  (Full Range)"
        Me.mnuEditReview.Visible = False
        '
        'mnuEditPreviewFast
        '
        Me.mnuEditPreviewFast.Enabled = False
        Me.mnuEditPreviewFast.Index = 24
        Me.mnuEditPreviewFast.Text = "      Preview  Image Brightness  (Full Range)"
        Me.mnuEditPreviewFast.Visible = False
        '
        'mnuEditBright
        '
        Me.mnuEditBright.Enabled = False
        Me.mnuEditBright.Index = 25
        Me.mnuEditBright.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEdit2BrightHeading, Me.mnuEdit2PlaaceLeftCorner, Me.mnuEdit2UserWillMove})
        Me.mnuEditBright.Text = "     SET to Pick Final Image Placement"
        Me.mnuEditBright.Visible = False
        '
        'mnuEdit2BrightHeading
        '
        Me.mnuEdit2BrightHeading.Index = 0
        Me.mnuEdit2BrightHeading.OwnerDraw = True
        Me.mnuEdit2BrightHeading.Text = "***  Image Placement Options ***"
        '
        'mnuEdit2PlaaceLeftCorner
        '
        Me.mnuEdit2PlaaceLeftCorner.Checked = True
        Me.mnuEdit2PlaaceLeftCorner.Index = 1
        Me.mnuEdit2PlaaceLeftCorner.Text = "Place at 0,0 (Upper Left Corner)"
        '
        'mnuEdit2UserWillMove
        '
        Me.mnuEdit2UserWillMove.Index = 2
        Me.mnuEdit2UserWillMove.Text = "Place By Moving Mouse Cursor"
        '
        'MenuItem121
        '
        Me.MenuItem121.Index = 6
        Me.MenuItem121.Text = ""
        '
        'mnuEditMoveDraw
        '
        Me.mnuEditMoveDraw.Enabled = False
        Me.mnuEditMoveDraw.Index = 7
        Me.mnuEditMoveDraw.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditMoveSize, Me.MenuItem161, Me.mnuEditMoveEnter, Me.MenuItem162})
        Me.mnuEditMoveDraw.Text = "          PASTE      IMAGE  Multiple Times"
        Me.mnuEditMoveDraw.Visible = False
        '
        'mnuEditMoveSize
        '
        Me.mnuEditMoveSize.Index = 0
        Me.mnuEditMoveSize.Text = "REPEAT PASTE - By Image Size"
        '
        'MenuItem161
        '
        Me.MenuItem161.Index = 1
        Me.MenuItem161.Text = "-"
        '
        'mnuEditMoveEnter
        '
        Me.mnuEditMoveEnter.Index = 2
        Me.mnuEditMoveEnter.Text = "REPEAT PASTE - By PenWidth"
        '
        'MenuItem162
        '
        Me.MenuItem162.Index = 3
        Me.MenuItem162.Text = "-"
        '
        'mnuEditChangeHeading
        '
        Me.mnuEditChangeHeading.Index = 8
        Me.mnuEditChangeHeading.OwnerDraw = True
        Me.mnuEditChangeHeading.Text = "*** CHANGE HOLD AREA IMAGE ***"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 9
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditHorizontal, Me.mnuEditVertical})
        Me.MenuItem8.Text = "  MIRROR Copy  Image  Hold Area"
        '
        'mnuEditHorizontal
        '
        Me.mnuEditHorizontal.Index = 0
        Me.mnuEditHorizontal.Text = "Horizontal"
        '
        'mnuEditVertical
        '
        Me.mnuEditVertical.Index = 1
        Me.mnuEditVertical.Text = "Vertical"
        '
        'mnuEditRBP
        '
        Me.mnuEditRBP.Index = 10
        Me.mnuEditRBP.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditRotateLeft, Me.mnuEditRotateRight})
        Me.mnuEditRBP.Text = "  ROTATE  Copy  Image Hold Area 90 %"
        '
        'mnuEditRotateLeft
        '
        Me.mnuEditRotateLeft.Index = 0
        Me.mnuEditRotateLeft.Text = "Rotate Left"
        '
        'mnuEditRotateRight
        '
        Me.mnuEditRotateRight.Index = 1
        Me.mnuEditRotateRight.Text = "Rotate Right"
        '
        'mnuEditApplyTrans
        '
        Me.mnuEditApplyTrans.Index = 11
        Me.mnuEditApplyTrans.Text = "  APPLY Transparency To Copy Hold"
        '
        'MenuItem123
        '
        Me.MenuItem123.Index = 12
        Me.MenuItem123.Text = ""
        '
        'mnuEditAlterHeading
        '
        Me.mnuEditAlterHeading.Index = 13
        Me.mnuEditAlterHeading.OwnerDraw = True
        Me.mnuEditAlterHeading.Text = "***ALTER/SHOW HOLD AREA IMAGE***"
        '
        'MenuItem119
        '
        Me.MenuItem119.Index = 14
        Me.MenuItem119.Text = "-"
        '
        'mnuEditResize
        '
        Me.mnuEditResize.Index = 15
        Me.mnuEditResize.Text = " Resize Copied Image by PenWidth Value"
        '
        'mnuEditStretchResize
        '
        Me.mnuEditStretchResize.Index = 16
        Me.mnuEditStretchResize.Text = " Stretch/Resize Copied  Image"
        '
        'mnuEditWarp
        '
        Me.mnuEditWarp.Index = 17
        Me.mnuEditWarp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditAnchorHeading, Me.mnuEditWarpTop, Me.mnuEditWarpBottom, Me.MenuItem82, Me.mnuEditWarpLeftSide, Me.mnuEditWarpRightSide, Me.MenuItem83, Me.MenuItem87, Me.mnuEditWarpTopLeft, Me.mnuEditWarpBottomLeft, Me.MenuItem84, Me.MenuItem23, Me.mnuEditWarpBottomLeftTopRight, Me.MenuItem86, Me.MenuItem17, Me.mnuEditWarpTopRightResize})
        Me.mnuEditWarp.Text = "          WARP                     Image          "
        '
        'mnuEditAnchorHeading
        '
        Me.mnuEditAnchorHeading.Index = 0
        Me.mnuEditAnchorHeading.OwnerDraw = True
        Me.mnuEditAnchorHeading.Text = "*** ANCHORED POINT REMAINS STILL ***"
        '
        'mnuEditWarpTop
        '
        Me.mnuEditWarpTop.Index = 1
        Me.mnuEditWarpTop.Text = "Top Anchored"
        '
        'mnuEditWarpBottom
        '
        Me.mnuEditWarpBottom.Index = 2
        Me.mnuEditWarpBottom.Text = "Bottom Anchored"
        '
        'MenuItem82
        '
        Me.MenuItem82.Index = 3
        Me.MenuItem82.Text = "-"
        '
        'mnuEditWarpLeftSide
        '
        Me.mnuEditWarpLeftSide.Index = 4
        Me.mnuEditWarpLeftSide.Text = "Left Side Anchored"
        '
        'mnuEditWarpRightSide
        '
        Me.mnuEditWarpRightSide.Index = 5
        Me.mnuEditWarpRightSide.Text = "Right Side Anchored"
        '
        'MenuItem83
        '
        Me.MenuItem83.Index = 6
        Me.MenuItem83.Text = "-"
        '
        'MenuItem87
        '
        Me.MenuItem87.Index = 7
        Me.MenuItem87.Text = "-"
        '
        'mnuEditWarpTopLeft
        '
        Me.mnuEditWarpTopLeft.Index = 8
        Me.mnuEditWarpTopLeft.Text = "TopLeftCorner Anchored"
        '
        'mnuEditWarpBottomLeft
        '
        Me.mnuEditWarpBottomLeft.Index = 9
        Me.mnuEditWarpBottomLeft.Text = "BottomLeftCorner Anchored"
        '
        'MenuItem84
        '
        Me.MenuItem84.Index = 10
        Me.MenuItem84.Text = "-"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 11
        Me.MenuItem23.Text = "-"
        '
        'mnuEditWarpBottomLeftTopRight
        '
        Me.mnuEditWarpBottomLeftTopRight.Index = 12
        Me.mnuEditWarpBottomLeftTopRight.Text = "TopRight/BottomLeftCorners Anchored"
        '
        'MenuItem86
        '
        Me.MenuItem86.Index = 13
        Me.MenuItem86.Text = "-"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 14
        Me.MenuItem17.Text = "-"
        '
        'mnuEditWarpTopRightResize
        '
        Me.mnuEditWarpTopRightResize.Index = 15
        Me.mnuEditWarpTopRightResize.Text = "BottomLeftCorner ReSize"
        '
        'mnuEditCubeRotate
        '
        Me.mnuEditCubeRotate.Index = 18
        Me.mnuEditCubeRotate.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditSpinHeading, Me.mnuEditSpinDegrees, Me.mnuEditSpinHeading2, Me.mnuEditSpinCrazyDesign, Me.mnuEditCube})
        Me.mnuEditCubeRotate.Text = "          CUBE or ROTATE    Image"
        '
        'mnuEditSpinHeading
        '
        Me.mnuEditSpinHeading.Index = 0
        Me.mnuEditSpinHeading.OwnerDraw = True
        Me.mnuEditSpinHeading.Text = "*** For Precise Positioning ***"
        '
        'mnuEditSpinDegrees
        '
        Me.mnuEditSpinDegrees.Index = 1
        Me.mnuEditSpinDegrees.Text = "ROTATE IMAGE  ( Input Degrees )"
        '
        'mnuEditSpinHeading2
        '
        Me.mnuEditSpinHeading2.Index = 2
        Me.mnuEditSpinHeading2.OwnerDraw = True
        Me.mnuEditSpinHeading2.Text = "*** SPINS Just For Fun ***"
        '
        'mnuEditSpinCrazyDesign
        '
        Me.mnuEditSpinCrazyDesign.Index = 3
        Me.mnuEditSpinCrazyDesign.Text = "          Spin CrazyDesign"
        '
        'mnuEditCube
        '
        Me.mnuEditCube.Index = 4
        Me.mnuEditCube.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditCubeLeft, Me.mnuEditCubeRight})
        Me.mnuEditCube.Text = "Cube Image (Size with Penwidth)"
        '
        'mnuEditCubeLeft
        '
        Me.mnuEditCubeLeft.Index = 0
        Me.mnuEditCubeLeft.Text = "  Cube Left    "
        '
        'mnuEditCubeRight
        '
        Me.mnuEditCubeRight.Index = 1
        Me.mnuEditCubeRight.Text = "  Cube Right  "
        '
        'MenuItem131
        '
        Me.MenuItem131.Index = 19
        Me.MenuItem131.Text = ""
        '
        'mnuEditResumeHdg
        '
        Me.mnuEditResumeHdg.Index = 20
        Me.mnuEditResumeHdg.OwnerDraw = True
        Me.mnuEditResumeHdg.Text = "***  EXIT REPEATING FUNCTIONS ***"
        '
        'mnuEditMoveOFF
        '
        Me.mnuEditMoveOFF.Index = 21
        Me.mnuEditMoveOFF.Text = "    RESUME   'PREVIOUS FUNCTION'"
        '
        'mnuEditStretch
        '
        Me.mnuEditStretch.Index = 22
        Me.mnuEditStretch.Text = "          STRETCH                Image"
        Me.mnuEditStretch.Visible = False
        '
        'mnuEditRotate
        '
        Me.mnuEditRotate.Index = 23
        Me.mnuEditRotate.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem32, Me.MenuItem73, Me.mnuEditSpinMouse, Me.mnuEditSpinWandering})
        Me.mnuEditRotate.Text = "          ROTATE                  Image"
        Me.mnuEditRotate.Visible = False
        '
        'MenuItem32
        '
        Me.MenuItem32.Index = 0
        Me.MenuItem32.Text = "-"
        '
        'MenuItem73
        '
        Me.MenuItem73.Index = 1
        Me.MenuItem73.Text = "-"
        '
        'mnuEditSpinMouse
        '
        Me.mnuEditSpinMouse.Index = 2
        Me.mnuEditSpinMouse.Text = "          Spin On Axis"
        '
        'mnuEditSpinWandering
        '
        Me.mnuEditSpinWandering.Index = 3
        Me.mnuEditSpinWandering.Text = "          Spin Wandering"
        '
        'mnuPicView
        '
        Me.mnuPicView.Index = 3
        Me.mnuPicView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem38, Me.MenuItem103, Me.mnuEraserNote, Me.mnuViewJustClick, Me.MenuItem122, Me.mnuPicClearHeading, Me.MenuItem60, Me.mnuPicViewNormal, Me.MenuItem202, Me.mnuEditClearScreen, Me.mnuEditClearScreenPicSize, Me.MenuItem115, Me.mnuPicResHeading, Me.mnuChangePicSize, Me.MenuItem111, Me.mnuPicViewSetSize})
        Me.mnuPicView.OwnerDraw = True
        Me.mnuPicView.Text = "&View"
        '
        'MenuItem38
        '
        Me.MenuItem38.Index = 0
        Me.MenuItem38.Text = "-"
        '
        'MenuItem103
        '
        Me.MenuItem103.Index = 1
        Me.MenuItem103.Text = ""
        '
        'mnuEraserNote
        '
        Me.mnuEraserNote.Index = 2
        Me.mnuEraserNote.OwnerDraw = True
        Me.mnuEraserNote.Text = "* ERASERS / Undo,  ReDo,  Etc. *"
        '
        'mnuViewJustClick
        '
        Me.mnuViewJustClick.Index = 3
        Me.mnuViewJustClick.OwnerDraw = True
        Me.mnuViewJustClick.Text = "    * Or Just Right Click Screen *"
        '
        'MenuItem122
        '
        Me.MenuItem122.Index = 4
        Me.MenuItem122.Text = ""
        '
        'mnuPicClearHeading
        '
        Me.mnuPicClearHeading.Index = 5
        Me.mnuPicClearHeading.OwnerDraw = True
        Me.mnuPicClearHeading.Text = "      ***  CLEAR  SCREEN ***"
        '
        'MenuItem60
        '
        Me.MenuItem60.Index = 6
        Me.MenuItem60.Text = "-"
        '
        'mnuPicViewNormal
        '
        Me.mnuPicViewNormal.Index = 7
        Me.mnuPicViewNormal.Text = "      ( TO MY SCREEN SIZE )"
        '
        'MenuItem202
        '
        Me.MenuItem202.Index = 8
        Me.MenuItem202.Text = "-"
        '
        'mnuEditClearScreen
        '
        Me.mnuEditClearScreen.Index = 9
        Me.mnuEditClearScreen.Text = "( To CurrentResolution   Size )"
        '
        'mnuEditClearScreenPicSize
        '
        Me.mnuEditClearScreenPicSize.Index = 10
        Me.mnuEditClearScreenPicSize.Text = "( To CurrentPicture         Size )"
        '
        'MenuItem115
        '
        Me.MenuItem115.Index = 11
        Me.MenuItem115.Text = "-"
        '
        'mnuPicResHeading
        '
        Me.mnuPicResHeading.Index = 12
        Me.mnuPicResHeading.OwnerDraw = True
        Me.mnuPicResHeading.Text = " * PIC SIZE and RESOLUTION*"
        '
        'mnuChangePicSize
        '
        Me.mnuChangePicSize.Index = 13
        Me.mnuChangePicSize.Text = "     CHANGE Size (10% Clicks)"
        '
        'MenuItem111
        '
        Me.MenuItem111.Index = 14
        Me.MenuItem111.Text = "-"
        '
        'mnuPicViewSetSize
        '
        Me.mnuPicViewSetSize.Index = 15
        Me.mnuPicViewSetSize.Text = "      Show Resolution Controls"
        '
        'mnuOptions
        '
        Me.mnuOptions.Index = 4
        Me.mnuOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem188, Me.mnuOptionsForm, Me.MenuItem72, Me.mnuOptions1Heading, Me.mnuOptions2Heading, Me.MenuItem102, Me.mnuOptionsDefaults, Me.MenuItem258, Me.mnuDrawRainBowOn, Me.mnuDrawRainBowOFF, Me.MenuItem179, Me.MenuItem44, Me.mnuOptionsFadeOFF, Me.MenuItem58, Me.mnuOptColorHeading, Me.mnuOptColorHeading2, Me.MenuItem176, Me.mnuPaintingColorNormal, Me.mnuPaintingColorsBright, Me.mnuPaintingColorsDark, Me.mnuPaintingColorsFall, Me.mnuPaintingColorsPastel, Me.mnuPaintingColorsRocks, Me.MenuItem156, Me.mnuOptionsLighten, Me.mnuOptionsDarken})
        Me.mnuOptions.OwnerDraw = True
        Me.mnuOptions.Text = "&Options"
        '
        'MenuItem188
        '
        Me.MenuItem188.Index = 0
        Me.MenuItem188.Text = "-"
        '
        'mnuOptionsForm
        '
        Me.mnuOptionsForm.Index = 1
        Me.mnuOptionsForm.OwnerDraw = True
        Me.mnuOptionsForm.Text = "+ GLOBAL OPTIONS FORM +"
        '
        'MenuItem72
        '
        Me.MenuItem72.Index = 2
        Me.MenuItem72.Text = ""
        '
        'mnuOptions1Heading
        '
        Me.mnuOptions1Heading.Index = 3
        Me.mnuOptions1Heading.OwnerDraw = True
        Me.mnuOptions1Heading.Text = "**  OPTIONS Remain ON **"
        '
        'mnuOptions2Heading
        '
        Me.mnuOptions2Heading.Index = 4
        Me.mnuOptions2Heading.OwnerDraw = True
        Me.mnuOptions2Heading.Text = "           Untill Clicked OFF"
        '
        'MenuItem102
        '
        Me.MenuItem102.Index = 5
        Me.MenuItem102.Text = "-"
        '
        'mnuOptionsDefaults
        '
        Me.mnuOptionsDefaults.Index = 6
        Me.mnuOptionsDefaults.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem16, Me.mnuOptionsDefaultKids, Me.mnuOptionsDefaultForms, Me.MenuItem3, Me.MenuItem107, Me.mnuOptionsDefaultSmoothing, Me.mnuOptionsDefaultToolTips, Me.MenuItem142, Me.mnuOptionsDefaultNotice})
        Me.mnuOptionsDefaults.Text = "Set Default Options"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 0
        Me.MenuItem16.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptionsStandardControls, Me.mnuOptionsColorWheelvertical, Me.mnuOptionsColorWheel, Me.mnuOptionsKidsControls, Me.mnuOptionsPortraitControls})
        Me.MenuItem16.Text = "SET  Default Color Controls"
        '
        'mnuOptionsStandardControls
        '
        Me.mnuOptionsStandardControls.Index = 0
        Me.mnuOptionsStandardControls.Text = "Standard Controls"
        '
        'mnuOptionsColorWheelvertical
        '
        Me.mnuOptionsColorWheelvertical.Index = 1
        Me.mnuOptionsColorWheelvertical.Text = "Color Wheel (Vertical)"
        '
        'mnuOptionsColorWheel
        '
        Me.mnuOptionsColorWheel.Index = 2
        Me.mnuOptionsColorWheel.Text = "Color Wheel (Horizontal)"
        '
        'mnuOptionsKidsControls
        '
        Me.mnuOptionsKidsControls.Index = 3
        Me.mnuOptionsKidsControls.Text = "KIDS        Controls"
        Me.mnuOptionsKidsControls.Visible = False
        '
        'mnuOptionsPortraitControls
        '
        Me.mnuOptionsPortraitControls.Index = 4
        Me.mnuOptionsPortraitControls.Text = "Portrait    Controls"
        Me.mnuOptionsPortraitControls.Visible = False
        '
        'mnuOptionsDefaultKids
        '
        Me.mnuOptionsDefaultKids.Index = 1
        Me.mnuOptionsDefaultKids.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptionsUnlockFileMenu, Me.mnuOptionsLockFileMenu, Me.MenuItem132})
        Me.mnuOptionsDefaultKids.Text = "SET  Kids Locked Out Options"
        '
        'mnuOptionsUnlockFileMenu
        '
        Me.mnuOptionsUnlockFileMenu.Index = 0
        Me.mnuOptionsUnlockFileMenu.Text = "UnLock File Menu and KidsMenu1"
        '
        'mnuOptionsLockFileMenu
        '
        Me.mnuOptionsLockFileMenu.Index = 1
        Me.mnuOptionsLockFileMenu.Text = "Lock     File Menu and KidsMenu1"
        '
        'MenuItem132
        '
        Me.MenuItem132.Index = 2
        Me.MenuItem132.Text = "-"
        '
        'mnuOptionsDefaultForms
        '
        Me.mnuOptionsDefaultForms.Index = 2
        Me.mnuOptionsDefaultForms.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptionsDefaultFormsNo, Me.mnuOptionsDefaultFormsYes})
        Me.mnuOptionsDefaultForms.Text = "SET  See Menu Drawing Forms"
        Me.mnuOptionsDefaultForms.Visible = False
        '
        'mnuOptionsDefaultFormsNo
        '
        Me.mnuOptionsDefaultFormsNo.Checked = True
        Me.mnuOptionsDefaultFormsNo.Index = 0
        Me.mnuOptionsDefaultFormsNo.Text = "No"
        '
        'mnuOptionsDefaultFormsYes
        '
        Me.mnuOptionsDefaultFormsYes.Index = 1
        Me.mnuOptionsDefaultFormsYes.Text = "Yes"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptionjpg, Me.mnuOptiongif, Me.mnuOptionbmp})
        Me.MenuItem3.Text = "SET  Default Save Image Type"
        '
        'mnuOptionjpg
        '
        Me.mnuOptionjpg.Index = 0
        Me.mnuOptionjpg.Text = "JPG"
        '
        'mnuOptiongif
        '
        Me.mnuOptiongif.Index = 1
        Me.mnuOptiongif.Text = "GIF"
        '
        'mnuOptionbmp
        '
        Me.mnuOptionbmp.Index = 2
        Me.mnuOptionbmp.Text = "BMP"
        '
        'MenuItem107
        '
        Me.MenuItem107.Index = 4
        Me.MenuItem107.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDrawingOptionsRound, Me.mnuDrawingOptionsSquare})
        Me.MenuItem107.Text = "SET  Drawing Pen Default"
        '
        'mnuDrawingOptionsRound
        '
        Me.mnuDrawingOptionsRound.Index = 0
        Me.mnuDrawingOptionsRound.Text = "Round  Ends"
        '
        'mnuDrawingOptionsSquare
        '
        Me.mnuDrawingOptionsSquare.Index = 1
        Me.mnuDrawingOptionsSquare.Text = "Square Ends"
        '
        'mnuOptionsDefaultSmoothing
        '
        Me.mnuOptionsDefaultSmoothing.Index = 5
        Me.mnuOptionsDefaultSmoothing.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptionsSmoothingOFF, Me.mnuOptionsSmoothingON})
        Me.mnuOptionsDefaultSmoothing.Text = "SET  Line Smoothing Default"
        '
        'mnuOptionsSmoothingOFF
        '
        Me.mnuOptionsSmoothingOFF.Index = 0
        Me.mnuOptionsSmoothingOFF.Text = "Smoothing OFF"
        '
        'mnuOptionsSmoothingON
        '
        Me.mnuOptionsSmoothingON.Index = 1
        Me.mnuOptionsSmoothingON.Text = "Smoothing ON"
        '
        'mnuOptionsDefaultToolTips
        '
        Me.mnuOptionsDefaultToolTips.Index = 6
        Me.mnuOptionsDefaultToolTips.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem138, Me.MenuItem139, Me.MenuItem140, Me.MenuItem141, Me.mnuOptionsDefaultToolTipsON, Me.mnuOptionsDefaultToolTipsOFF})
        Me.mnuOptionsDefaultToolTips.Text = "SET  Tool Tips  Default"
        '
        'MenuItem138
        '
        Me.MenuItem138.Index = 0
        Me.MenuItem138.Text = "***These Take Effect***"
        '
        'MenuItem139
        '
        Me.MenuItem139.Index = 1
        Me.MenuItem139.Text = "  **After Clicking The**"
        '
        'MenuItem140
        '
        Me.MenuItem140.Index = 2
        Me.MenuItem140.Text = "       *Main Screen*"
        '
        'MenuItem141
        '
        Me.MenuItem141.Index = 3
        Me.MenuItem141.Text = "-"
        '
        'mnuOptionsDefaultToolTipsON
        '
        Me.mnuOptionsDefaultToolTipsON.Index = 4
        Me.mnuOptionsDefaultToolTipsON.Text = "       Tool Tips ON"
        '
        'mnuOptionsDefaultToolTipsOFF
        '
        Me.mnuOptionsDefaultToolTipsOFF.Index = 5
        Me.mnuOptionsDefaultToolTipsOFF.Text = "      Tool Tips OFF"
        '
        'MenuItem142
        '
        Me.MenuItem142.Index = 7
        Me.MenuItem142.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptionAutoClickOFF, Me.MenuItem146, Me.mnuOptionCurrent, Me.mnuOptionPrevious, Me.mnuOptionCurPrev})
        Me.MenuItem142.Text = "SET  AutoClick Options"
        '
        'mnuOptionAutoClickOFF
        '
        Me.mnuOptionAutoClickOFF.Index = 0
        Me.mnuOptionAutoClickOFF.Text = "AutoClick  OFF"
        '
        'MenuItem146
        '
        Me.MenuItem146.Index = 1
        Me.MenuItem146.Text = "-"
        '
        'mnuOptionCurrent
        '
        Me.mnuOptionCurrent.Index = 2
        Me.mnuOptionCurrent.Text = "AutoClick Current Color"
        '
        'mnuOptionPrevious
        '
        Me.mnuOptionPrevious.Index = 3
        Me.mnuOptionPrevious.Text = "AutoClick Previous Color"
        '
        'mnuOptionCurPrev
        '
        Me.mnuOptionCurPrev.Index = 4
        Me.mnuOptionCurPrev.Text = "AutoClick Cur ( Cur >> Prev"
        '
        'mnuOptionsDefaultNotice
        '
        Me.mnuOptionsDefaultNotice.Index = 8
        Me.mnuOptionsDefaultNotice.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptionsDefaultNoticeON, Me.mnuOptionsDefaultNoticeOFF})
        Me.mnuOptionsDefaultNotice.Text = "SET  AutoClick Notice Message"
        '
        'mnuOptionsDefaultNoticeON
        '
        Me.mnuOptionsDefaultNoticeON.Index = 0
        Me.mnuOptionsDefaultNoticeON.Text = "Notice ON"
        '
        'mnuOptionsDefaultNoticeOFF
        '
        Me.mnuOptionsDefaultNoticeOFF.Index = 1
        Me.mnuOptionsDefaultNoticeOFF.Text = "Notice OFF"
        '
        'MenuItem258
        '
        Me.MenuItem258.Index = 7
        Me.MenuItem258.Text = "-"
        '
        'mnuDrawRainBowOn
        '
        Me.mnuDrawRainBowOn.Index = 8
        Me.mnuDrawRainBowOn.Text = "RainBow ON"
        '
        'mnuDrawRainBowOFF
        '
        Me.mnuDrawRainBowOFF.Checked = True
        Me.mnuDrawRainBowOFF.Index = 9
        Me.mnuDrawRainBowOFF.Text = "RainBow OFF"
        '
        'MenuItem179
        '
        Me.MenuItem179.Index = 10
        Me.MenuItem179.Text = "-"
        '
        'MenuItem44
        '
        Me.MenuItem44.Index = 11
        Me.MenuItem44.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptionsFadeSlow, Me.mnuOptionsFadeMedium, Me.mnuOptionsFadeFast})
        Me.MenuItem44.Text = "Color Fade"
        '
        'mnuOptionsFadeSlow
        '
        Me.mnuOptionsFadeSlow.Index = 0
        Me.mnuOptionsFadeSlow.Text = "Slow"
        '
        'mnuOptionsFadeMedium
        '
        Me.mnuOptionsFadeMedium.Index = 1
        Me.mnuOptionsFadeMedium.Text = "Medium"
        '
        'mnuOptionsFadeFast
        '
        Me.mnuOptionsFadeFast.Index = 2
        Me.mnuOptionsFadeFast.Text = "Fast"
        '
        'mnuOptionsFadeOFF
        '
        Me.mnuOptionsFadeOFF.Checked = True
        Me.mnuOptionsFadeOFF.Index = 12
        Me.mnuOptionsFadeOFF.Text = "Color Fade OFF"
        '
        'MenuItem58
        '
        Me.MenuItem58.Index = 13
        Me.MenuItem58.Text = "-"
        '
        'mnuOptColorHeading
        '
        Me.mnuOptColorHeading.Index = 14
        Me.mnuOptColorHeading.OwnerDraw = True
        Me.mnuOptColorHeading.Text = "* Pick Color Scheme Below *"
        '
        'mnuOptColorHeading2
        '
        Me.mnuOptColorHeading2.Index = 15
        Me.mnuOptColorHeading2.OwnerDraw = True
        Me.mnuOptColorHeading2.Text = "To OverRide Selected Colors"
        '
        'MenuItem176
        '
        Me.MenuItem176.Index = 16
        Me.MenuItem176.Text = "-"
        '
        'mnuPaintingColorNormal
        '
        Me.mnuPaintingColorNormal.Checked = True
        Me.mnuPaintingColorNormal.Index = 17
        Me.mnuPaintingColorNormal.Text = "Normal (Use Current/Previous)"
        '
        'mnuPaintingColorsBright
        '
        Me.mnuPaintingColorsBright.Index = 18
        Me.mnuPaintingColorsBright.Text = "   Bright Colors"
        '
        'mnuPaintingColorsDark
        '
        Me.mnuPaintingColorsDark.Index = 19
        Me.mnuPaintingColorsDark.Text = "   Dark Colors"
        '
        'mnuPaintingColorsFall
        '
        Me.mnuPaintingColorsFall.Index = 20
        Me.mnuPaintingColorsFall.Text = "   Fall Colors"
        '
        'mnuPaintingColorsPastel
        '
        Me.mnuPaintingColorsPastel.Index = 21
        Me.mnuPaintingColorsPastel.Text = "   Pastel Colors"
        '
        'mnuPaintingColorsRocks
        '
        Me.mnuPaintingColorsRocks.Index = 22
        Me.mnuPaintingColorsRocks.Text = "   Rock Colors"
        '
        'MenuItem156
        '
        Me.MenuItem156.Index = 23
        Me.MenuItem156.Text = "       --  OR --"
        '
        'mnuOptionsLighten
        '
        Me.mnuOptionsLighten.Index = 24
        Me.mnuOptionsLighten.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptionsLightenSlow, Me.mnuOptionsLightenMedium, Me.mnuOptionsLightenFast})
        Me.mnuOptionsLighten.Text = "   Auto Lighten PenColor  OFF   "
        '
        'mnuOptionsLightenSlow
        '
        Me.mnuOptionsLightenSlow.Index = 0
        Me.mnuOptionsLightenSlow.Text = "Slow Change"
        '
        'mnuOptionsLightenMedium
        '
        Me.mnuOptionsLightenMedium.Index = 1
        Me.mnuOptionsLightenMedium.Text = "Medium Change"
        '
        'mnuOptionsLightenFast
        '
        Me.mnuOptionsLightenFast.Index = 2
        Me.mnuOptionsLightenFast.Text = "Fast Change"
        '
        'mnuOptionsDarken
        '
        Me.mnuOptionsDarken.Index = 25
        Me.mnuOptionsDarken.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptionsDarkenSlow, Me.mnuOptionsDarkenMedium, Me.mnuOptionsDarkenFast})
        Me.mnuOptionsDarken.Text = "   Auto Darken  PenColor  OFF"
        '
        'mnuOptionsDarkenSlow
        '
        Me.mnuOptionsDarkenSlow.Index = 0
        Me.mnuOptionsDarkenSlow.Text = "Slow Change"
        '
        'mnuOptionsDarkenMedium
        '
        Me.mnuOptionsDarkenMedium.Index = 1
        Me.mnuOptionsDarkenMedium.Text = "Medium Change"
        '
        'mnuOptionsDarkenFast
        '
        Me.mnuOptionsDarkenFast.Index = 2
        Me.mnuOptionsDarkenFast.Text = "Fast Change"
        '
        'mnuDraw
        '
        Me.mnuDraw.DefaultItem = True
        Me.mnuDraw.Index = 5
    End Sub

#End Region


End Class
