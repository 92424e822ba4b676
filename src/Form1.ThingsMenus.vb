' Handles the Things menu of the drawing form: each click handler picks a drawing mode (bushes,
' clouds, hair, grass, tubes, kaleidoscope, snow, water waves or wings) by raising a mode flag and
' loading pen width, colours, transparency and status text from stored per-tool values. Most
' handlers keep the same order: TurnOff first, then the tool's settings, then AllThingsChecksOFF
' before the chosen item is checked, and last LastMenu and LastFunction to record the selection.
' CommonBushesLast, SetGrass and CommonWaves hold the setup shared by a group of items. The snow
' items reuse the thick spray handler and then change its colours.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Among the bush items, only the two Orig handlers write fixed colours into the stored bush
    ''' values LSPBCC and LSPBPC. CommonBushesLast then copies them into PenColor and PrevColor.
    ''' Because the values are stored, the Last handlers also pick up forest green and brown until
    ''' those fields are reassigned.
    ''' </summary>
    Private Sub mnuThingsBushesRegularOrig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsBushesRegularOrig.Click

        TurnOff()
        ' These must be set before CommonBushesLast runs, since that helper reads LSPBCC and
        ' LSPBPC. Set afterwards, they would not reach the pen until the next selection.
        LSPBCC = Color.ForestGreen
        LSPBPC = Color.FromArgb(80, 40, 0)
        CommonBushesLast()
        ' CommonBushesLast never touches PaintThickness or SprayLoops, so each handler picks the
        ' size after it. The three sizes are thin 2/5, regular 3/7 and thick 5/9.
        PaintThickness = 3
        SprayLoops = 7

        AllThingsChecksOFF()
        mnuThingsBushesRegularOrig.Checked = True
        mnuBushes.DefaultItem = True
        mnuThingsBushesRegularOrig.DefaultItem = True

        LastMenu = 5
        LastFunction = 2
        ' F271, F272 and F273 follow the thin, regular and thick sizes in the bush handlers. The
        ' Orig and Last versions of a size raise the same one.
        F272 = True
    End Sub

    ''' <summary>
    ''' Same as the regular Orig handler except for the larger spray values and LastFunction 3.
    ''' </summary>
    Private Sub mnuThingsBushesThickOrig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsBushesThickOrig.Click

        TurnOff()
        LSPBCC = Color.ForestGreen
        LSPBPC = Color.FromArgb(80, 40, 0)
        CommonBushesLast()
        PaintThickness = 5
        SprayLoops = 9

        AllThingsChecksOFF()
        mnuThingsBushesThickOrig.Checked = True
        mnuBushes.DefaultItem = True
        mnuThingsBushesThickOrig.DefaultItem = True

        LastMenu = 5
        LastFunction = 3
        F273 = True
    End Sub

    ''' <summary>
    ''' Uses the bush colours already stored in LSPBCC and LSPBPC rather than fixed ones. There is
    ''' no thin Orig handler here, and this one sets F271.
    ''' </summary>
    Private Sub mnuThingsBushesThinLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsBushesThinLast.Click

        TurnOff()
        CommonBushesLast()

        PaintThickness = 2
        SprayLoops = 5


        AllThingsChecksOFF()
        mnuThingsBushesThinLast.Checked = True
        mnuBushesLast.DefaultItem = True
        mnuThingsBushesThinLast.DefaultItem = True

        LastMenu = 5
        LastFunction = 4
        F271 = True
    End Sub

    ''' <summary>
    ''' Loads the pen from the stored bush values and builds both status messages from those same
    ''' values. That keeps the shown width and transparency equal to what the pen uses.
    ''' </summary>
    Private Sub CommonBushesLast()

        MySpray = True
        MyBushes = True

        ' CurrentWidthIndex and PenWidth are both taken from stored bush values (LSPBI and LSPBW),
        ' so they stay a matching pair only if those two are kept in step.
        CurrentWidthIndex = LSPBI
        CurrentWidthIndex = LSPBI
        PenWidth = LSPBW
        PenColor = LSPBCC
        PrevColor = LSPBPC
        ColorSoftValue = LSPBT

        TransparencyMsg = "  Transparency = " & LSPBT
        WidthMsg = "  Width = " & LSPBW
    End Sub

    ''' <summary>
    ''' Identical to the regular Orig handler except that the stored colours are left as they are
    ''' and LastFunction is 5.
    ''' </summary>
    Private Sub mnuThingsBushesRegularLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsBushesRegularLast.Click

        TurnOff()
        CommonBushesLast()
        PaintThickness = 3
        SprayLoops = 7

        AllThingsChecksOFF()
        mnuThingsBushesRegularLast.Checked = True
        mnuBushesLast.DefaultItem = True
        mnuThingsBushesRegularLast.DefaultItem = True

        LastMenu = 5
        LastFunction = 5
        F272 = True

    End Sub

    ''' <summary>
    ''' The thick Last item: thickness 5 and 9 spray loops with the stored bush colours, recorded as
    ''' LastFunction 6.
    ''' </summary>
    Private Sub mnuThingsBushesThickLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsBushesThickLast.Click

        TurnOff()
        CommonBushesLast()
        PaintThickness = 5
        SprayLoops = 9

        AllThingsChecksOFF()
        mnuThingsBushesThickLast.Checked = True
        mnuBushesLast.DefaultItem = True
        mnuThingsBushesThickLast.DefaultItem = True
        LastMenu = 5
        LastFunction = 6
        F273 = True
    End Sub

    ''' <summary>
    ''' Each of the four cloud handlers raises MyClouds plus one shade flag (Light1, Light2, Dark1
    ''' or Dark2) and loads the LSC values. Only this one then overrides the colours.
    ''' </summary>
    Private Sub mnuThingsCloudsLight1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsCloudsLight1.Click
        TurnOff()
        Light1 = True
        MyClouds = True

        PenWidth = LSCW

        I = 0
        ColorSoftValue = LSCT
        PrevColor = LSCPC
        PenColor = LSCCC

        CurrentWidthIndex = LSCI
        WidthMsg = "  Width = " & LSCW

        ' These fixed colours replace the LSCCC and LSCPC values loaded just above, so Light1
        ' always draws light grey over dim grey.
        PenColor = Color.FromArgb(225, 225, 225)
        PrevColor = Color.DimGray
        ' ColorSoftValue has already been copied from LSCT above. The 20 stored here therefore
        ' only reaches the pen on a later cloud selection that reads LSCT.
        LSCT = 20
        AllThingsChecksOFF()
        mnuThingsCloudsLight1.Checked = True
        mnuThingsCloudsRoundOrig.DefaultItem = True
        mnuThingsCloudsLight1.DefaultItem = True

        LastMenu = 5
        LastFunction = 8
        F271 = True
    End Sub
    Private Sub mnuThingsCloudsLight2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsCloudsLight2.Click
        TurnOff()
        mnuThingsCloudsLight2.Checked = True
        Light2 = True
        MyClouds = True

        PenWidth = LSCW

        I = 0
        ColorSoftValue = LSCT
        PrevColor = LSCPC
        PenColor = LSCCC

        CurrentWidthIndex = LSCI
        WidthMsg = "  Width = " & LSCW

        AllThingsChecksOFF()
        ' Checked is written again here, after AllThingsChecksOFF, so this item's state is the
        ' last one written.
        mnuThingsCloudsLight2.Checked = True
        mnuThingsCloudsRoundOrig.DefaultItem = True
        mnuThingsCloudsLight2.DefaultItem = True

        LastMenu = 5
        LastFunction = 9
        F272 = True
    End Sub
    Private Sub mnuThingsCloudsDark1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsCloudsDark1.Click
        TurnOff()
        mnuThingsCloudsDark1.Checked = True
        Dark1 = True
        MyClouds = True

        PenWidth = LSCW

        I = 0
        ColorSoftValue = LSCT
        PrevColor = LSCPC
        PenColor = LSCCC

        CurrentWidthIndex = LSCI
        WidthMsg = "  Width = " & LSCW

        AllThingsChecksOFF()
        mnuThingsCloudsDark1.Checked = True
        mnuThingsCloudsRoundOrig.DefaultItem = True
        mnuThingsCloudsDark1.DefaultItem = True

        LastMenu = 5
        LastFunction = 10
        F273 = True
    End Sub
    Private Sub mnuThingsCloudsDark2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsCloudsDark2.Click
        TurnOff()
        mnuThingsCloudsDark2.Checked = True
        Dark2 = True
        MyClouds = True

        PenWidth = LSCW

        I = 0
        ColorSoftValue = LSCT
        PrevColor = LSCPC
        PenColor = LSCCC

        CurrentWidthIndex = LSCI
        WidthMsg = "  Width = " & LSCW

        AllThingsChecksOFF()
        mnuThingsCloudsDark2.Checked = True
        mnuThingsCloudsRoundOrig.DefaultItem = True
        mnuThingsCloudsDark2.DefaultItem = True

        LastMenu = 5
        LastFunction = 11
        ' The cloud shades pair with F271 to F274 in order: Light1, Light2, Dark1, Dark2.
        F274 = True
    End Sub

    ''' <summary>
    ''' The hair handlers combine a style flag (MyHairStraight or MyHairCurly) with a side flag
    ''' (MyRightSide or MyLeftSide). Straight hair reads the LH values and curly hair reads the LHC
    ''' values. None of them raises an F27x flag.
    ''' </summary>
    Private Sub mnuThingsHairStraightRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsHairStraightRight.Click
        TurnOff()
        MyHairStraight = True
        MyRightSide = True

        I = 1
        PenColor = LHCC
        PrevColor = LHPC
        ColorSoftValue = LHT
        PenWidth = LHW
        CurrentWidthIndex = LHI
        WidthMsg = "  Width = " & LHW
        TransparencyMsg = "  Transparency = " & LHT

        ' Refresh repaints picDrawOn at once, so the picture is redrawn with the pen values loaded
        ' above before the menu marks change.
        Me.picDrawOn.Refresh()

        AllThingsChecksOFF()
        mnuThingsHairStraightRight.Checked = True
        mnuThingsHairStraight.DefaultItem = True
        mnuThingsHairStraightRight.DefaultItem = True
        LastMenu = 5
        LastFunction = 26
    End Sub
    Private Sub mnuThingsHairStraightLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsHairStraightLeft.Click
        TurnOff()
        MyHairStraight = True
        MyLeftSide = True

        I = 1
        PenColor = LHCC
        PrevColor = LHPC
        ColorSoftValue = LHT
        PenWidth = LHW
        CurrentWidthIndex = LHI
        WidthMsg = "  Width = " & LHW
        TransparencyMsg = "  Transparency = " & LHT

        Me.picDrawOn.Refresh()

        AllThingsChecksOFF()
        mnuThingsHairStraightLeft.Checked = True
        mnuThingsHairStraight.DefaultItem = True
        mnuThingsHairStraightLeft.DefaultItem = True
        LastMenu = 5
        LastFunction = 27
    End Sub
    ''' <summary>
    ''' The curly version reads LHCCC, LHCPC, LHCT, LHCW and LHCI, so curly and straight hair keep
    ''' separate stored pen settings.
    ''' </summary>
    Private Sub mnuThingsHairCurlyRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsHairCurlyRight.Click
        TurnOff()
        MyHairCurly = True
        MyRightSide = True

        I = 1
        PenColor = LHCCC
        PrevColor = LHCPC
        ColorSoftValue = LHCT
        PenWidth = LHCW
        CurrentWidthIndex = LHCI
        WidthMsg = "  Width = " & LHCW
        TransparencyMsg = "  Transparency = " & LHCT

        Me.picDrawOn.Refresh()

        AllThingsChecksOFF()
        mnuThingsHairCurlyRight.Checked = True
        mnuThingsHairCurly.DefaultItem = True
        mnuThingsHairCurlyRight.DefaultItem = True
        LastMenu = 5
        LastFunction = 28

    End Sub
    Private Sub mnuThingsHairCurlyLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsHairCurlyLeft.Click
        TurnOff()
        MyHairCurly = True
        MyLeftSide = True

        I = 1
        PenColor = LHCCC
        PrevColor = LHCPC
        ColorSoftValue = LHCT
        PenWidth = LHCW
        CurrentWidthIndex = LHCI
        WidthMsg = "  Width = " & LHCW
        TransparencyMsg = "  Transparency = " & LHCT

        Me.picDrawOn.Refresh()

        AllThingsChecksOFF()
        mnuThingsHairCurlyLeft.Checked = True
        mnuThingsHairCurly.DefaultItem = True
        mnuThingsHairCurlyLeft.DefaultItem = True
        LastMenu = 5
        LastFunction = 29

    End Sub

    ''' <summary>
    ''' The short and tall grass handlers run the same SetGrass setup. They differ only in the item
    ''' checked, LastFunction 30 or 31, and F271 or F272.
    ''' </summary>
    Private Sub mnuThingsGrassShort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsGrassShort.Click
        TurnOff()
        SetGrass()

        AllThingsChecksOFF()
        mnuThingsGrassShort.Checked = True
        mnuThingsGrass.DefaultItem = True

        LastMenu = 5
        LastFunction = 30
        F271 = True
    End Sub
    ''' <summary>
    ''' Turns on both the blob and grass flags and loads the pen from the stored grass values LG.
    ''' </summary>
    Private Sub SetGrass()
        MyBlobs = True
        MyGrass = True

        Pxx = xx
        PenColor = LGCC
        PrevColor = LGPC
        ColorSoftValue = LGT
        PenWidth = LGW
        CurrentWidthIndex = LGI
        WidthMsg = "  Width = " & LGW
        TransparencyMsg = "  Transparency = " & LGT

        Me.picDrawOn.Refresh()
        ' BlobColor is assigned after Refresh, so the repaint above still sees the previous
        ' BlobColor. It becomes LGCC, because PenColor was just loaded from LGCC.
        BlobColor = PenColor

    End Sub
    Private Sub mnuThingsGrassTall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsGrassTall.Click
        TurnOff()
        SetGrass()

        AllThingsChecksOFF()
        mnuThingsGrassTall.Checked = True
        mnuThingsGrass.DefaultItem = True

        LastMenu = 5
        LastFunction = 31
        F272 = True
    End Sub

    ''' <summary>
    ''' Unlike the handlers above, the tube handlers never call AllThingsChecksOFF, and they record
    ''' LastMenu 7. The selection is identified by the pair LastMenu and LastFunction: LastFunction
    ''' 15 and 16 are also used by the rough waves under LastMenu 5.
    ''' </summary>
    Private Sub mnuThingsTubesNOline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsTubesNOline.Click

        TurnOff()

        PenWidth = LTW

        PenColor = LTCC
        PrevColor = LTPC
        ColorSoftValue = LTT

        CurrentWidthIndex = LTI
        WidthMsg = "  Width = " & LTW
        TransparencyMsg = "  Transparency = " & LTT

        MyTube = True
        Me.picDrawOn.Refresh()
        mnuThingsTubesNOline.Checked = True
        mnuThingsTubesNOline.DefaultItem = True

        mnuKidsDraws.DefaultItem = True
        mnuThingsTubes.DefaultItem = True

        LastMenu = 7
        LastFunction = 15

    End Sub

    ''' <summary>
    ''' The version with a line keeps its own stored values (the LTL set), separate from the LT set
    ''' used without a line.
    ''' </summary>
    Private Sub mnuThingsTubesWline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsTubesWline.Click

        TurnOff()
        PenWidth = LTLW

        PenColor = LTLCC
        PrevColor = LTLPC
        ColorSoftValue = LTLT

        CurrentWidthIndex = LTLI
        WidthMsg = "  Width = " & LTLW
        TransparencyMsg = "  Transparency = " & LTLT

        MyTube = True
        Me.picDrawOn.Refresh()
        mnuThingsTubesWline.Checked = True
        mnuThingsTubesWline.DefaultItem = True
        mnuKidsDraws.DefaultItem = True
        mnuThingsTubes.DefaultItem = True

        LastMenu = 7
        LastFunction = 16
    End Sub

    ''' <summary>
    ''' Each kaleidoscope size sets the width, its matching CurrentWidthIndex and a literal width
    ''' message: 50 with 17, 300 with 30, 600 with 42. Changing a width means changing all three
    ''' together.
    ''' </summary>
    Private Sub mnuThingsKaleidoScopeSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsKaleidoScopeSmall.Click

        TurnOff()
        MyKaleidoScope = True
        SmallFlakes = True
        PenWidth = 50
        WidthMsg = "  Width = 50"
        CurrentWidthIndex = 17

        ' The repaint happens before the menu item is checked, once the flake size flag and width
        ' are set.
        Me.picDrawOn.Refresh()
        mnuThingsKaleidoScopeSmall.Checked = True

        mnuThingsKaleidoScopeSmall.DefaultItem = True
        mnuThingsKaleidoScope.DefaultItem = True
        LastMenu = 7
        LastFunction = 18
    End Sub
    Private Sub mnuThingsKaleidoScopeMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsKaleidoScopeMedium.Click

        TurnOff()
        MyKaleidoScope = True
        MediumFlakes = True
        PenWidth = 300

        CurrentWidthIndex = 30
        WidthMsg = "  Width = 300"

        Me.picDrawOn.Refresh()
        mnuThingsKaleidoScopeMedium.Checked = True

        mnuThingsKaleidoScopeMedium.DefaultItem = True
        mnuThingsKaleidoScope.DefaultItem = True
        LastMenu = 7
        LastFunction = 19
    End Sub
    Private Sub mnuThingsKaleidoScopeLarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsKaleidoScopeLarge.Click
        TurnOff()
        MyKaleidoScope = True
        LargeFlakes = True
        PenWidth = 600

        WidthMsg = "  Width = 600"
        CurrentWidthIndex = 42

        Me.picDrawOn.Refresh()
        mnuThingsKaleidoScopeLarge.Checked = True
        mnuThingsKaleidoScopeLarge.DefaultItem = True
        mnuThingsKaleidoScope.DefaultItem = True
        LastMenu = 7
        LastFunction = 20
    End Sub
    ''' <summary>
    ''' Runs the thick spray handler first to get its setup, then replaces its colours with snow
    ''' white over lavender. The spray item that handler may have checked is cleared, so only the
    ''' snow item remains marked.
    ''' </summary>
    Private Sub mnuThingsSnowLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsSnowLight.Click

        mnuPaintingSpray2Thick_Click(sender, e)
        PenColor = Color.Snow
        PrevColor = Color.Lavender

        ' Cleared separately, before AllThingsChecksOFF, because the spray item belongs to the
        ' painting menu.
        mnuPaintingSpray2Thick.Checked = False

        AllThingsChecksOFF()
        mnuThingsSnowLight.Checked = True

        mnuThingsSnow.DefaultItem = True

        mnuThingsSnowLight.DefaultItem = True
        LastMenu = 5
        LastFunction = 21
    End Sub
    ''' <summary>
    ''' Same as light snow, but the second colour is light grey.
    ''' </summary>
    Private Sub mnuThingsSnowMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsSnowMedium.Click

        mnuPaintingSpray2Thick_Click(sender, e)
        PenColor = Color.Snow
        PrevColor = Color.LightGray

        mnuPaintingSpray2Thick.Checked = False

        AllThingsChecksOFF()
        mnuThingsSnowMedium.Checked = True

        mnuThingsSnow.DefaultItem = True

        mnuThingsSnowMedium.DefaultItem = True
        LastMenu = 5
        LastFunction = 22
    End Sub
    ''' <summary>
    ''' Same as light snow, but the second colour is dark grey.
    ''' </summary>
    Private Sub mnuThingsSnowDark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsSnowDark.Click

        mnuPaintingSpray2Thick_Click(sender, e)
        PenColor = Color.Snow
        PrevColor = Color.DarkGray

        mnuPaintingSpray2Thick.Checked = False

        AllThingsChecksOFF()
        mnuThingsSnowDark.Checked = True

        mnuThingsSnow.DefaultItem = True

        mnuThingsSnowDark.DefaultItem = True
        LastMenu = 5
        LastFunction = 23
    End Sub

    Private Sub mnuThingsWWUSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsWWUSmall.Click
        ' CommonWaves calls TurnOff itself, so the wave handlers go straight to it. The size flag
        ' is raised only after that call returns.
        CommonWaves()
        UpSmallWaves = True
        ' This replaces the width message built in CommonWaves, so the status shows the wave size
        ' instead of the pen width.
        WidthMsg = "  Waves are Small"

        AllThingsChecksOFF()
        mnuThingsWWUSmall.Checked = True

        mnuWaterWavesRough.DefaultItem = True

        mnuThingsWWUSmall.DefaultItem = True
        LastMenu = 5
        LastFunction = 15
    End Sub

    ''' <summary>
    ''' Loads the pen from the stored wave values LDW, which mnuThingsWWcolors can overwrite.
    ''' </summary>
    Private Sub CommonWaves()
        TurnOff()
        MyWaves = True
        PenColor = LDWCC
        PrevColor = LDWPC
        ColorSoftValue = LDWT


        CurrentWidthIndex = LDWI
        PenWidth = LDWW
        WidthMsg = "  Width = " & LDWW
        TransparencyMsg = "  Transparency = " & LDWT

    End Sub

    ''' <summary>
    ''' Writes the stored wave values directly, so the next wave selection picks up width 1, index
    ''' 0, transparency 255 and the blue pair through CommonWaves. It also applies the colours to
    ''' the current pen at once, without TurnOff or any menu check change.
    ''' </summary>
    Private Sub mnuThingsWWcolors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsWWcolors.Click
        'for testing
        LDWW = 1
        LDWI = 0
        LDWT = 255
        LDWCC = Color.FromArgb(0, 0, 200)
        PenColor = Color.FromArgb(0, 0, 200)
        PrevColor = Color.CadetBlue
        LDWPC = Color.CadetBlue
        Me.picDrawOn.Refresh()
    End Sub

    Private Sub mnuThingsWWUMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsWWUMedium.Click
        CommonWaves()
        UpMediumWaves = True
        WidthMsg = "  Waves are Medium"

        AllThingsChecksOFF()
        mnuThingsWWUMedium.Checked = True
        mnuWaterWavesRough.DefaultItem = True

        mnuThingsWWUMedium.DefaultItem = True
        LastMenu = 5
        LastFunction = 16
    End Sub

    ''' <summary>
    ''' The large rough wave item, recorded as LastFunction 17 after small 15 and medium 16.
    ''' </summary>
    Private Sub mnuThingsWWULarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsWWULarge.Click
        CommonWaves()
        UpLargeWaves = True
        WidthMsg = "  Waves are Large"

        AllThingsChecksOFF()
        mnuThingsWWULarge.Checked = True
        mnuWaterWavesRough.DefaultItem = True

        mnuThingsWWULarge.DefaultItem = True
        LastMenu = 5
        LastFunction = 17
    End Sub

    ''' <summary>
    ''' The smooth handlers differ from the rough ones only in raising SmoothWaves and in their
    ''' default menu. They record LastFunction 12 to 14 instead of 15 to 17.
    ''' </summary>
    Private Sub mnuThingsSmoothWWUSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsSmoothWWUSmall.Click
        CommonWaves()

        UpSmallWaves = True
        mnuThingsSmoothWWUSmall.Checked = True
        WidthMsg = "  Waves are Small"

        ' Raised after CommonWaves, so the call to TurnOff inside it runs before this flag is set.
        SmoothWaves = True

        AllThingsChecksOFF()
        mnuThingsSmoothWWUSmall.Checked = True

        mnuWaterWavesSmooth.DefaultItem = True
        mnuThingsSmoothWWUSmall.DefaultItem = True
        LastMenu = 5
        LastFunction = 12
    End Sub

    Private Sub mnuThingsSmoothWWUMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsSmoothWWUMedium.Click
        CommonWaves()

        UpMediumWaves = True
        WidthMsg = "  Waves are Medium"

        SmoothWaves = True

        AllThingsChecksOFF()
        mnuThingsSmoothWWUMedium.Checked = True
        mnuWaterWavesSmooth.DefaultItem = True

        mnuThingsSmoothWWUMedium.DefaultItem = True
        LastMenu = 5
        LastFunction = 13
    End Sub

    Private Sub mnuThingsSmoothWWULarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsSmoothWWULarge.Click
        CommonWaves()

        UpLargeWaves = True
        WidthMsg = "  Waves are Large"

        SmoothWaves = True

        AllThingsChecksOFF()
        mnuThingsSmoothWWULarge.Checked = True
        mnuWaterWavesSmooth.DefaultItem = True

        mnuThingsSmoothWWULarge.DefaultItem = True
        LastMenu = 5
        LastFunction = 14
    End Sub

    ''' <summary>
    ''' Wings use a fixed width of 1 with index 0 instead of stored values. They record LastMenu 7
    ''' and LastFunction 21, a number the light snow item also uses under LastMenu 5.
    ''' </summary>
    Private Sub mnuThingsWings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThingsWings.Click
        TurnOff()

        MyWings = True
        PenWidth = 1
        CurrentWidthIndex = 0

        WidthMsg = "  Width = 1"

        ' The cross cursor is set here, before the repaint.
        Cursor.Current = Cursors.Cross
        Me.picDrawOn.Refresh()
        mnuThingsWings.Checked = True
        mnuThingsWings.DefaultItem = True
        LastMenu = 7
        LastFunction = 21
    End Sub
#Region "reset of sub Group 5 - now 5-4-3"

    ''' <summary>
    ''' A double click only matters while a curve mode is active. In any other mode AddNewPoint is
    ''' left unchanged.
    ''' </summary>
    Private Sub picDrawOn_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDrawOn.DoubleClick
        If MyClosedCurves = True Or MyOpenCurves = True Then
            'when drawing open or closed curves
            AddNewPoint = True
        End If
    End Sub

#End Region

#Region "main menu"
#Region "sub group 0"

#End Region
#End Region
End Class
