' Handles clicks on the drawing picture box. When the full-screen kids menu is showing, the click
' position is mapped onto a grid of tool cells and the matching menu handler is called. The saved
' working image is then reloaded, and any file, print, fill, curve or text action queued by flags
' runs. Outside the kids menu, a click that ends where the mouse went down can copy the screen
' color under it into the current or previous pen color. Helpers re-enable or disable the
' top-level menus, map the save dialog's filter to an image format, paint a file onto the shared
' graphics object, and grow or shrink the picture by about ten percent before saving size and undo
' state.
#Region "Imports"

Imports Microsoft.VisualBasic.ControlChars
Imports System
Imports System.Drawing.Text
Imports System.Double
Imports System.Math
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Windows.Forms.DataFormats

#End Region
#Region " Public Class Form1 "
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Flow runs through numbered labels: 0 scales the grid, then page 1, 2 or 3 dispatches a tool,
    ''' 1 reloads the working image and runs queued actions, 4 handles text entry, and 5 resets the
    ''' kids-menu state; each dispatch path ends at label 5.
    ''' </summary>
    Private Sub picDrawOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDrawOn.Click

        Timer1.Stop() 'this is for multi-color path /ribbon thin when key stays down and mouse stays still

        ' The empty Then branch means the auto color pick runs only when neither the kids menu nor
        ' Bezier mode is active.
        If MyKidsMenu = True Or MyBezier = True Then
        Else
            If AutoClick = True Then PicClick_AutoClick()
        End If

        If MyKidsMenu = True Then

0:          Xratio = XRes / 800
            ' The menu grid is laid out for an 800 by 600 screen, and these ratios scale every
            ' cell boundary to the real resolution; at XRes 1600 Xratio is 2, so the first column
            ' spans x from 90 to 370.
            Yratio = YRes / 600

            ' Turns the top-level menus back on before any tool handler is dispatched; the File
            ' menu is left alone while its lock option is checked.
            MenuEnable()


            ' The page 1 grid is used when KidsMenu1 is set, and also when no page flag is set;
            ' pages 2 and 3 are reached only when KidsMenu1 is False.
            If KidsMenu1 = False Then
                If KidsMenu2 = True Then GoTo 2
                If KidsMenu3 = True Then GoTo 3
            End If


            ' Five columns (45 to 185, 184 to 325, 324 to 460, 459 to 600, 599 to 745) and four
            ' rows given only by upper y bounds 145, 275, 405 and 535. Because of the ElseIf
            ' order, the first matching column and the first row whose bound exceeds y win. At 800
            ' by 600 a click at (200, 300) misses column one and lands in column two, row three
            ' (twirl lines). A click outside every cell dispatches nothing but still reaches label
            ' 1.
            If xpos > 45 * Xratio And xpos < 185 * Xratio And ypos < 145 * Yratio Then 'open file

                ' With the lock on, this cell only turns move mode off and jumps to the reload, so
                ' KidsOpenFile stays unset and no open dialog appears on this click.
                If KidsLockON = True Then mnuEditMoveOFF_Click(sender, e) : GoTo 1
                KidsOpenFile = True

            ElseIf xpos > 45 * Xratio And xpos < 185 * Xratio And ypos < 275 * Yratio Then 'save file

                If KidsLockON = True Then mnuEditMoveOFF_Click(sender, e) : GoTo 1
                KidsSaveScreen = True

            ElseIf xpos > 45 * Xratio And xpos < 185 * Xratio And ypos < 405 * Yratio Then 'print file

                If KidsLockON = True Then mnuEditMoveOFF_Click(sender, e) : GoTo 1
                TurnOff() 'this turns off dash
                KidsPrintScreen = True

            ElseIf xpos > 45 * Xratio And xpos < 185 * Xratio And ypos < 535 * Yratio Then 'Return to Editor


                ' After the exit handler returns, control still falls through to the common reload
                ' at label 1 like the other cells.
                mnuFileExit_Click(sender, e)

            ElseIf xpos > 184 * Xratio And xpos < 325 * Xratio And ypos < 145 * Yratio Then 'Clear screen


                ' Clear raises both clear flags, resets the view and move mode, then jumps
                ' straight to label 5, skipping the reload of the hold file and every queued
                ' action.
                KidsClear = True
                KidsClearClear = True

                mnuPicViewNormal_Click(sender, e)
                mnuEditMoveOFF_Click(sender, e)

                GoTo 5

            ElseIf xpos > 184 * Xratio And xpos < 325 * Xratio And ypos < 275 * Yratio Then


                mnuDrawOnNeonEdges_Click(sender, e)

            ElseIf xpos > 184 * Xratio And xpos < 325 * Xratio And ypos < 405 * Yratio Then


                mnuDrawTwirlLines_Click(sender, e)

            ElseIf xpos > 184 * Xratio And xpos < 325 * Xratio And ypos < 535 * Yratio Then 'erase


                mnuDrawEraserLarge_Click(sender, e)

            ElseIf xpos > 324 * Xratio And xpos < 460 * Xratio And ypos < 145 * Yratio Then



                mnuDrawOnSoftEdges_Click(sender, e)

            ElseIf xpos > 324 * Xratio And xpos < 460 * Xratio And ypos < 275 * Yratio Then



                mnuThingsDecorations_Click(sender, e)

            ElseIf xpos > 324 * Xratio And xpos < 460 * Xratio And ypos < 405 * Yratio Then



                mnuDrawHeavy2Oil3_Click(sender, e)

            ElseIf xpos > 324 * Xratio And xpos < 460 * Xratio And ypos < 535 * Yratio Then



                mnuDrawCircleOfLines_Click(sender, e)

            ElseIf xpos > 459 * Xratio And xpos < 600 * Xratio And ypos < 145 * Yratio Then



                mnuDrawShadow_Click(sender, e)

            ElseIf xpos > 459 * Xratio And xpos < 600 * Xratio And ypos < 275 * Yratio Then




                mnuThingsCartoonClouds_Click(sender, e)

            ElseIf xpos > 459 * Xratio And xpos < 600 * Xratio And ypos < 405 * Yratio Then


                mnuPaintingSprayTextured2Medium_Click(sender, e)

            ElseIf xpos > 459 * Xratio And xpos < 600 * Xratio And ypos < 535 * Yratio Then


                mnuPaintingSpray2PenWidth_Click(sender, e)

            ElseIf xpos > 599 * Xratio And xpos < 745 * Xratio And ypos < 145 * Yratio Then


                mnuDrawSmoothLinesIII_Click(sender, e)

            ElseIf xpos > 599 * Xratio And xpos < 745 * Xratio And ypos < 275 * Yratio Then


                mnuFillFill_Click(sender, e)

            ElseIf xpos > 599 * Xratio And xpos < 745 * Xratio And ypos < 405 * Yratio Then


                mnuDrawOutlines_Click(sender, e)

            ElseIf xpos > 599 * Xratio And xpos < 745 * Xratio And ypos < 535 * Yratio Then



                mnuPaintingSprayColorsRegular_Click(sender, e)

            End If

            ' Page 1 ends by jumping over the page 2 and 3 blocks to the common reload.
            GoTo 1


2:          If KidsMenu2 = True Then
                ' Same cell geometry and first-match order as page 1, with a different set of
                ' tools.
                If xpos > 45 * Xratio And xpos < 185 * Xratio And ypos < 145 * Yratio Then


                    mnuDrawPath_Click(sender, e)

                ElseIf xpos > 45 * Xratio And xpos < 185 * Xratio And ypos < 275 * Yratio Then


                    mnuDrawTwoColor_Click(sender, e)

                ElseIf xpos > 45 * Xratio And xpos < 185 * Xratio And ypos < 405 * Yratio Then


                    mnuDrawMultiColorPath_Click(sender, e)

                ElseIf xpos > 45 * Xratio And xpos < 185 * Xratio And ypos < 535 * Yratio Then


                    mnuPaintingSprayRegular_Click(sender, e)

                ElseIf xpos > 184 * Xratio And xpos < 325 * Xratio And ypos < 145 * Yratio Then

                    mnuShapesStar5Sized_Click(sender, e)

                ElseIf xpos > 184 * Xratio And xpos < 325 * Xratio And ypos < 275 * Yratio Then


                    mnuDrawOn_Click(sender, e)

                ElseIf xpos > 184 * Xratio And xpos < 325 * Xratio And ypos < 405 * Yratio Then


                    mnuDrawTaperSolid_Click(sender, e)

                ElseIf xpos > 184 * Xratio And xpos < 325 * Xratio And ypos < 535 * Yratio Then


                    mnuPaintingSpray2Regular_Click(sender, e)

                ElseIf xpos > 324 * Xratio And xpos < 460 * Xratio And ypos < 145 * Yratio Then


                    mnuThingsTubesNOline_Click(sender, e)

                ElseIf xpos > 324 * Xratio And xpos < 460 * Xratio And ypos < 275 * Yratio Then


                    mnuShapesButterfly_Click(sender, e)

                ElseIf xpos > 324 * Xratio And xpos < 460 * Xratio And ypos < 405 * Yratio Then


                    mnuThingsBlobs_Click(sender, e)

                ElseIf xpos > 324 * Xratio And xpos < 460 * Xratio And ypos < 535 * Yratio Then


                    mnuDrawRibbonThin_Click(sender, e)

                ElseIf xpos > 459 * Xratio And xpos < 600 * Xratio And ypos < 145 * Yratio Then


                    mnuThingsBeetle_Click(sender, e)

                ElseIf xpos > 459 * Xratio And xpos < 600 * Xratio And ypos < 275 * Yratio Then


                    mnuThingsBeetleEater_Click(sender, e)

                ElseIf xpos > 459 * Xratio And xpos < 600 * Xratio And ypos < 405 * Yratio Then


                    mnuThingsWings_Click(sender, e)

                ElseIf xpos > 459 * Xratio And xpos < 600 * Xratio And ypos < 535 * Yratio Then


                    mnuDraw3D_Click(sender, e)

                ElseIf xpos > 599 * Xratio And xpos < 745 * Xratio And ypos < 145 * Yratio Then


                    mnuThingsFuzzyWorm_Click(sender, e)

                ElseIf xpos > 599 * Xratio And xpos < 745 * Xratio And ypos < 275 * Yratio Then


                    mnuThingsFuzzy_Click(sender, e)

                ElseIf xpos > 599 * Xratio And xpos < 745 * Xratio And ypos < 405 * Yratio Then


                    mnuThingsBushesRegularOrig_Click(sender, e)

                ElseIf xpos > 599 * Xratio And xpos < 745 * Xratio And ypos < 535 * Yratio Then


                    mnuThingsCloudsLight1_Click(sender, e)
                End If


            End If

            ' Skips the page 3 block so a page 2 click goes straight to the reload.
            GoTo 1

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
3:          If KidsMenu3 = True Then
                ' Page 3 uses the same grid; the patterns and objects cells also set a flag so
                ' their handler runs a second time after the reload.
                If xpos > 45 * Xratio And xpos < 185 * Xratio And ypos < 145 * Yratio Then


                    mnuShapesRectangleOutline_Click(sender, e)

                ElseIf xpos > 45 * Xratio And xpos < 185 * Xratio And ypos < 275 * Yratio Then


                    mnuShapesRectangleSolid_Click(sender, e)

                ElseIf xpos > 45 * Xratio And xpos < 185 * Xratio And ypos < 405 * Yratio Then


                    mnuShapesR2Fore_Click(sender, e)

                ElseIf xpos > 45 * Xratio And xpos < 185 * Xratio And ypos < 535 * Yratio Then


                    mnuShapesR2ColorSurround_Click(sender, e)


                ElseIf xpos > 184 * Xratio And xpos < 325 * Xratio And ypos < 145 * Yratio Then


                    mnuShapesCircleOutline_Click(sender, e)

                ElseIf xpos > 184 * Xratio And xpos < 325 * Xratio And ypos < 275 * Yratio Then


                    mnuShapesCircleSolid_Click(sender, e)

                ElseIf xpos > 184 * Xratio And xpos < 325 * Xratio And ypos < 405 * Yratio Then


                    mnuShapesC2BackWard_Click(sender, e)

                ElseIf xpos > 184 * Xratio And xpos < 325 * Xratio And ypos < 535 * Yratio Then


                    mnuShapesC2ColorSurround_Click(sender, e)

                ElseIf xpos > 324 * Xratio And xpos < 460 * Xratio And ypos < 145 * Yratio Then


                    mnuShapesEllipseOutline_Click(sender, e)

                ElseIf xpos > 324 * Xratio And xpos < 460 * Xratio And ypos < 275 * Yratio Then 'ellipse


                    mnuShapesEllipseSolid_Click(sender, e)

                ElseIf xpos > 324 * Xratio And xpos < 460 * Xratio And ypos < 405 * Yratio Then


                    mnuShapesE2Vertical_Click(sender, e)

                ElseIf xpos > 324 * Xratio And xpos < 460 * Xratio And ypos < 535 * Yratio Then


                    mnuShapesE2Surround_Click(sender, e)

                ElseIf xpos > 459 * Xratio And xpos < 600 * Xratio And ypos < 145 * Yratio Then


                    mnuThingsKaleidoScopeSmall_Click(sender, e)

                ElseIf xpos > 459 * Xratio And xpos < 600 * Xratio And ypos < 275 * Yratio Then


                    ' KidsPatterns makes the patterns handler run again after the working image is
                    ' reloaded; the flag is cleared there.
                    KidsPatterns = True
                    mnuPaintingPatterns_Click(sender, e)

                ElseIf xpos > 459 * Xratio And xpos < 600 * Xratio And ypos < 405 * Yratio Then


                    mnuShapesDash_Click(sender, e)

                ElseIf xpos > 459 * Xratio And xpos < 600 * Xratio And ypos < 535 * Yratio Then


                    ' This cell calls two handlers in sequence, the multi setting first and then
                    ' the sized square.
                    mnuShapesSetMulti_Click(sender, e)
                    mnuShapesSizedSquare_Click(sender, e)

                ElseIf xpos > 599 * Xratio And xpos < 745 * Xratio And ypos < 145 * Yratio Then


                    mnuShapesBaloonHearts_Click(sender, e)

                ElseIf xpos > 599 * Xratio And xpos < 745 * Xratio And ypos < 275 * Yratio Then


                    mnuShapesHearts_Click(sender, e)

                ElseIf xpos > 599 * Xratio And xpos < 745 * Xratio And ypos < 405 * Yratio Then


                    KidsObjects = True
                    mnuPaintingObjects_Click(sender, e)

                ElseIf xpos > 599 * Xratio And xpos < 745 * Xratio And ypos < 535 * Yratio Then

                    mnuShapesLineSurround_Click(sender, e)

                End If

            End If

1:          If SwirlCircle = False Then
                ' Unless SwirlCircle is set, the picture is cleared; KidsClear is raised only
                ' around the view reset and clear calls.
                KidsClear = True

                mnuPicViewNormal_Click(sender, e)
                mnuEditClear_Click(sender, e)
                KidsClear = False


            End If
            ' Reloads the working image from QuickHold plus TempName plus .bmp in the
            ' NetDrawWorkFiles folder under the current directory; with TempName "7" the path ends
            ' in /NetDrawWorkFiles/QuickHold7.bmp.
            Dim WorkDir As String = Directory.GetCurrentDirectory()
            Dim QuickHoldFile As String = WorkDir & "/NetDrawWorkFiles/QuickHold" & TempName & ".bmp"
            ' FileNameIn is pointed at the hold file only for the open call and restored from
            ' SaveFileName afterwards; KMreopen and FromKids3Menus are likewise raised only around
            ' that call.
            SaveFileName = FileNameIn
            FileNameIn = QuickHoldFile
            TheLastFileSaved = QuickHoldFile
            FromLastFileSaved = True
            KMreopen = True
            FromKids3Menus = True
            mnuFileOpenNoClipboard_Click(sender, e)
            FromKids3Menus = False
            FileNameIn = SaveFileName
            KMreopen = False
            picDrawOn.Refresh()

            ' Queued actions run after the reload in a fixed order: patterns, objects, Bezier
            ' curves, save, open, print, screen fill, then text. Each flag is cleared after its
            ' handler runs, except the curve and text flags, which this method does not change.
            If KidsPatterns = True Then
                mnuPaintingPatterns_Click(sender, e)
                KidsPatterns = False
            End If

            If KidsObjects = True Then
                mnuPaintingObjects_Click(sender, e)
                KidsObjects = False
            End If


            If KidsSingleCurve = True Then mnuShapesBezierSingle_Click(sender, e)
            If Kids3DCurve = True Then mnuShapesBezier3D_Click(sender, e)


            ' The cursor is shown for the save dialog and hidden again once the dialog returns;
            ' the open step below does the same.
            If KidsSaveScreen = True Then

                ShowCursor()

                mnuFileSaveAs_Click(sender, e)

                HideCursor()
                KidsSaveScreen = False

            End If
            If KidsOpenFile = True Then

                ShowCursor()

                mnuFileOpenNoClipboard_Click(sender, e)

                HideCursor()
                KidsOpenFile = False

            End If
            If KidsPrintScreen = True Then

                mnuFilePrint_Click(sender, e)

                KidsPrintScreen = False

            End If
            If KidsScreenFill = True Then

                mnuScreenFill_Click(sender, e)

                KidsScreenFill = False

            End If
4:          If KidsPrint1 = True Then mnuPrintingEnterText_Click(sender, e)
            ' KidsPrint1 and KidsPrint2 call the same text handler, so with both set it runs
            ' twice.
            If KidsPrint2 = True Then mnuPrintingEnterText_Click(sender, e)


5:          MyKidsMenu = False
            ' Clearing every page flag and MyKidsMenu makes the next click a normal drawing click;
            ' MMdown is reset and the cursor is shown again.
            KidsMenu2 = False
            KidsMenu1 = False
            KidsMenu3 = False
            KidsClearClear = False
            MMdown = False
            ShowCursor()
            ReturnFromKM = True '  this was used for - driver - screen fill color on resolution change



            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Copies the color under a stationary click into the pen colors. It returns early when color
    ''' picking is active, AutoClick is off, the mouse moved, or any Bezier or curve mode is on. The
    ''' first qualifying click in a run only shows a notice.
    ''' </summary>
    Private Sub PicClick_AutoClick()

        If MyGetColor = False Then Else Exit Sub


        If AutoClick = True Then Else Exit Sub


        ' A click counts only when the current position equals the mouse-down position; any drag
        ' returns here.
        If xx <> Xdown Or yy <> Ydown Then Exit Sub


        If MyBezier = True Then Exit Sub


        If MyCurves = True Then Exit Sub


        If MyClosedCurves = True Then Exit Sub


        If MyOpenCurves = True Then Exit Sub

        ' The first qualifying click shows the notice and returns without picking a color; the
        ' cursor is first placed 10 left of and 120 below the original screen center, so 1024 by
        ' 768 gives (502, 504).
        If FirstAutoClickNotice = True Then

            Dim mypoint As New Point(XResOriginal / 2 - 10, YResOriginal / 2 + 120)
            Cursor.Position = mypoint

            ShowCursor()

            MsgBox("        DRAWING STARTS BY:  LEFT MOUSE DOWN AND MOVING THE CURSOR," & vbCr & vbCr & "IF YOU SINGLE CLICK THE SCREEN, YOU ARE AUTO SELECTING THAT SCREEN COLOR....!" & vbCr & vbCr & "     1.  The Previous Color will be changed to the Current Color." & vbCr & vbCr & "     2.  The Current Color will be changed to the Screen Color Clicked." & vbCr & vbCr & vbCr & "     CAUTION:  Select screen color white & it draws invisible or erases ." & vbCr & vbCr & vbCr & "        The AutoClick Color Defaults can be turned on or off under the Options Main Menu." & vbCr & vbCr & vbCr & "        This Once per run Notice can also be turned off for good under the Options Main Menu." & vbCr & vbCr & vbCr & "        HAVE  MORE  DRAWING  FUN  BY  USING  AUTOCLICK  COLOR  SELECTION" & vbCr & vbCr & vbCr & "      ", , "ONE TIME NOTICE:     THE AUTOCLICK COLOR OPTION IS TURNED ON")
            FirstAutoClickNotice = False
            picDrawOn.Refresh()
            Exit Sub
        End If


        ' The pixel is read from a copy of the picture image, and the Finally block disposes the
        ' copy even if GetPixel throws, as it does for a point outside the bitmap.
        Dim tempb As Bitmap = New Bitmap(picDrawOn.Image)
        Dim temp As Color
        Try
            temp = tempb.GetPixel(Xdown, Ydown)
        Finally
            tempb.Dispose()
        End Try
        ' Both hard-change flags are reset on each pick, then set only for the color that actually
        ' gets overwritten.
        HardPrevColorValChange = False
        HardCurColorValChange = False
        ' AutoPrev takes precedence and sends the picked color to the previous color only.
        ' Otherwise AutoCurrent sends it to the pen color, and AutoCurPrev first moves the old pen
        ' color to the previous color. ColorSoftValue replaces the pixel's alpha, so with
        ' ColorSoftValue 128 an opaque red pick becomes red at half alpha.
        If AutoPrev = True Then 'during draw sequence, color keys change currentcolor & press mouse assigns prevcolor

            PrevColor = Color.FromArgb(ColorSoftValue, temp)
            HoldPrevious = PrevColor
            prevcolortemp = PrevColor
            tempb.Dispose()
            ColorValChange = True
            HardPrevColorValChange = True

        Else
            If AutoCurrent = True Or AutoCurPrev = True Then
                If AutoCurPrev = True Then 'during draw sequence, color keys fix current color value & left mouse assigns prevcolor
                    ' Module1.PenColor is read here, before the next statement assigns PenColor
                    ' from the picked pixel.
                    PrevColor = Color.FromArgb(ColorSoftValue, Module1.PenColor)
                    HoldPrevious = PrevColor
                    prevcolortemp = PrevColor
                    HardPrevColorValChange = True
                End If
                PenColor = Color.FromArgb(ColorSoftValue, temp)
                HoldColor = PenColor
                pencolortemp = PenColor
                ToneHoldColor = PenColor
                HardCurColorValChange = True
                tempb.Dispose()
                ColorValChange = True


            End If


            ' Blend settings copy the alpha and both colors; this runs in every non-AutoPrev pick,
            ' even when neither AutoCurrent nor AutoCurPrev changed a color.
            If MyBlend = True Then
                'derivation lines blend
                LFT = ColorSoftValue
                LFCC = PenColor
                LFPC = PrevColor
            End If
        End If
    End Sub


    ''' <summary>
    ''' Sets Enabled on each top-level menu; File is enabled only when its lock option is unchecked
    ''' and otherwise keeps whatever state it had.
    ''' </summary>
    Private Function MenuEnable()

        If mnuOptionsLockFileMenu.Checked = False Then mnuFile.Enabled = True
        mnuEdit.Enabled = True
        mnuEdit2.Enabled = True
        mnuPicView.Enabled = True
        mnuKidsMenu.Enabled = True
        mnuDraw.Enabled = True
        mnuPainting.Enabled = True
        mnuShapes.Enabled = True
        mnuThings.Enabled = True
        mnuControlsSwitch.Enabled = True
        mnuScreenFillTop.Enabled = True
        mnuOptions.Enabled = True
        mnuPrinting.Enabled = True
        mnuTrace.Enabled = True
    End Function
    ''' <summary>
    ''' Disables every top-level menu, including File, whatever the lock option says.
    ''' </summary>
    Private Function MenuDissable()
        mnuFile.Enabled = False
        mnuEdit.Enabled = False
        mnuEdit2.Enabled = False
        mnuPicView.Enabled = False
        mnuKidsMenu.Enabled = False
        mnuDraw.Enabled = False
        mnuPainting.Enabled = False
        mnuShapes.Enabled = False
        mnuThings.Enabled = False
        mnuControlsSwitch.Enabled = False
        mnuScreenFillTop.Enabled = False
        mnuOptions.Enabled = False
        mnuPrinting.Enabled = False
        mnuTrace.Enabled = False
    End Function

    ''' <summary>
    ''' Filter index 1 gives BMP, 2 JPEG and 3 GIF; any other index gives Icon, so the order must
    ''' match the save dialog's filter list.
    ''' </summary>
    Private Function GetImageFormat() As Imaging.ImageFormat
        Select Case sdlgImage.FilterIndex

            Case 1 : Return Imaging.ImageFormat.Bmp
            Case 2 : Return Imaging.ImageFormat.Jpeg
            Case 3 : Return Imaging.ImageFormat.Gif
            Case Else : Return Imaging.ImageFormat.Icon

        End Select

    End Function

    ''' <summary>
    ''' Loads FileNameIn and paints it at the top-left of G at its own size; the Using block
    ''' disposes the image, which releases the file, before the picture box refreshes.
    ''' </summary>
    Public Sub DrawShape(ByVal GraphicObject As Graphics)

        Using img As Image = Image.FromFile(FileNameIn)
            G.DrawImage(img, New PointF(0, 0))
        End Using
        picDrawOn.Refresh()

    End Sub

    ''' <summary>
    ''' Acts only while the change-size option is checked, growing the picture box by ten percent
    ''' with truncation, so 800 by 600 becomes 880 by 660. On Error Resume Next skips any failing
    ''' step and runs the rest.
    ''' </summary>
    Private Sub butSizeIncrease_Click(ByVal sender As Object, ByVal e As System.EventArgs)


        If mnuChangePicSize.Checked = False Then
        Else
            On Error Resume Next
            ' SizeFactor is 1 on both paths, so FullRect is the picture size before growing.
            Dim SizeFactor As Long = 1
            Dim FullRect As Rectangle
            If JustChangedResolution = True Then
                SizeFactor = 1
                JustChangedResolution = False
            End If


            ' The copy and FullRect are taken before the resize, so the old picture is drawn back
            ' into G at its previous size at the origin; MyScreenWidth and MyScreenHeight still
            ' hold the old size when FullRect is built.
            Dim picturecopy As Bitmap = New Bitmap(picDrawOn.Image)
            FullRect = New Rectangle(0, 0, MyScreenWidth * SizeFactor, MyScreenHeight * SizeFactor)

            picDrawOn.Width = Int(picturecopy.Width * 1.1)
            picDrawOn.Height = Int(picturecopy.Height * 1.1)
            MyScreenWidth = picDrawOn.Width
            MyScreenHeight = picDrawOn.Height

            G.DrawImage(picturecopy, FullRect)

            APictureExists = True

            picturecopy.Dispose()
            picDrawOn.Refresh()


            ' Size state is saved before the undo snapshot, both after the refresh.
            SizeChangeSave()
            MU_UnDoSave()

        End If


    End Sub

    ''' <summary>
    ''' Acts only while the change-size option is checked and shrinks the picture box by dividing by
    ''' 1.1 with truncation, so 1000 by 500 becomes 909 by 454. The copy taken beforehand is drawn
    ''' into G at its full pre-shrink size.
    ''' </summary>
    Private Sub butSizeDecrease_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If mnuChangePicSize.Checked = False Then
        Else
            On Error Resume Next
            Dim SizeFactor As Long = 1
            Dim FullRect As Rectangle
            Dim SmallBitmap As Image
            If JustChangedResolution = True Then
                SizeFactor = 1
                JustChangedResolution = False
            End If

            ' With SizeFactor at 1 these two lines leave the size unchanged.
            picDrawOn.Width = Int(picDrawOn.Width / SizeFactor)
            picDrawOn.Height = Int(picDrawOn.Height / SizeFactor)
            MyScreenWidth = picDrawOn.Width
            MyScreenHeight = picDrawOn.Height


            ' FullRect is built from the current size recorded just above, before the box shrinks,
            ' so it matches the copy's dimensions.
            Dim picturecopy As Bitmap = New Bitmap(picDrawOn.Image)
            FullRect = New Rectangle(0, 0, MyScreenWidth * SizeFactor, MyScreenHeight * SizeFactor)

            picDrawOn.Width = Int(picturecopy.Width / 1.1)
            picDrawOn.Height = Int(picturecopy.Height / 1.1)
            MyScreenWidth = picDrawOn.Width
            MyScreenHeight = picDrawOn.Height
            flip = True
            Decreasing = True
            flip = False
            Decreasing = False
            G.DrawImage(picturecopy, FullRect)

            APictureExists = True

            SmallBitmap = New Bitmap(picDrawOn.Width, picDrawOn.Height)
            SmallBitmap.Dispose()

            SmallBitmap = picDrawOn.Image
            picturecopy.Dispose()
            picDrawOn.Refresh()

            ' As when growing, size state is saved before the undo snapshot.
            SizeChangeSave()
            MU_UnDoSave()

        End If
    End Sub

End Class
#End Region 'Namespace
