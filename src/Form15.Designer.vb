<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form15
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpColorControls = New System.Windows.Forms.GroupBox
        Me.radStandard = New System.Windows.Forms.RadioButton
        Me.radWheel = New System.Windows.Forms.RadioButton
        Me.radKids = New System.Windows.Forms.RadioButton
        Me.radPortrait = New System.Windows.Forms.RadioButton
        Me.grpSaveType = New System.Windows.Forms.GroupBox
        Me.radJPG = New System.Windows.Forms.RadioButton
        Me.radGIF = New System.Windows.Forms.RadioButton
        Me.radBMP = New System.Windows.Forms.RadioButton
        Me.grpPenEnds = New System.Windows.Forms.GroupBox
        Me.radRound = New System.Windows.Forms.RadioButton
        Me.radSquare = New System.Windows.Forms.RadioButton
        Me.grpSmoothing = New System.Windows.Forms.GroupBox
        Me.radSmoothingON = New System.Windows.Forms.RadioButton
        Me.radSmoothingOFF = New System.Windows.Forms.RadioButton
        Me.grpToolTips = New System.Windows.Forms.GroupBox
        Me.radToolTipsON = New System.Windows.Forms.RadioButton
        Me.radToolTipsOFF = New System.Windows.Forms.RadioButton
        Me.grpAutoClick = New System.Windows.Forms.GroupBox
        Me.radAutoCurrent = New System.Windows.Forms.RadioButton
        Me.radAutoPrevious = New System.Windows.Forms.RadioButton
        Me.radAutoBoth = New System.Windows.Forms.RadioButton
        Me.radAutoClickOFF = New System.Windows.Forms.RadioButton
        Me.grpRainBow = New System.Windows.Forms.GroupBox
        Me.radRainBowON = New System.Windows.Forms.RadioButton
        Me.radRainBowOFF = New System.Windows.Forms.RadioButton
        Me.grpSpectrum = New System.Windows.Forms.GroupBox
        Me.radNormal = New System.Windows.Forms.RadioButton
        Me.radBright = New System.Windows.Forms.RadioButton
        Me.radDark = New System.Windows.Forms.RadioButton
        Me.radFall = New System.Windows.Forms.RadioButton
        Me.radPastel = New System.Windows.Forms.RadioButton
        Me.radRock = New System.Windows.Forms.RadioButton
        Me.grpFade = New System.Windows.Forms.GroupBox
        Me.radLighten = New System.Windows.Forms.RadioButton
        Me.radDarken = New System.Windows.Forms.RadioButton
        Me.radColorFadeON = New System.Windows.Forms.RadioButton
        Me.radColorFadeOFF = New System.Windows.Forms.RadioButton
        Me.grpSpeed = New System.Windows.Forms.GroupBox
        Me.radSlow = New System.Windows.Forms.RadioButton
        Me.radMedium = New System.Windows.Forms.RadioButton
        Me.radFast = New System.Windows.Forms.RadioButton
        Me.butApply = New System.Windows.Forms.Button
        Me.butHide = New System.Windows.Forms.Button
        Me.grpColorControls.SuspendLayout()
        Me.grpSaveType.SuspendLayout()
        Me.grpPenEnds.SuspendLayout()
        Me.grpSmoothing.SuspendLayout()
        Me.grpToolTips.SuspendLayout()
        Me.grpAutoClick.SuspendLayout()
        Me.grpRainBow.SuspendLayout()
        Me.grpSpectrum.SuspendLayout()
        Me.grpFade.SuspendLayout()
        Me.grpSpeed.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpColorControls
        '
        Me.grpColorControls.Controls.Add(Me.radStandard)
        Me.grpColorControls.Controls.Add(Me.radWheel)
        Me.grpColorControls.Controls.Add(Me.radKids)
        Me.grpColorControls.Controls.Add(Me.radPortrait)
        Me.grpColorControls.Location = New System.Drawing.Point(5, 5)
        Me.grpColorControls.Name = "grpColorControls"
        Me.grpColorControls.Size = New System.Drawing.Size(200, 64)
        Me.grpColorControls.TabIndex = 0
        Me.grpColorControls.TabStop = False
        Me.grpColorControls.Text = "Color Controls"
        '
        'radStandard
        '
        Me.radStandard.Location = New System.Drawing.Point(8, 18)
        Me.radStandard.Name = "radStandard"
        Me.radStandard.Size = New System.Drawing.Size(90, 20)
        Me.radStandard.TabIndex = 1
        Me.radStandard.Text = "Standard"
        '
        'radWheel
        '
        Me.radWheel.Location = New System.Drawing.Point(104, 18)
        Me.radWheel.Name = "radWheel"
        Me.radWheel.Size = New System.Drawing.Size(90, 20)
        Me.radWheel.TabIndex = 2
        Me.radWheel.Text = "Wheel"
        '
        'radKids
        '
        Me.radKids.Location = New System.Drawing.Point(8, 40)
        Me.radKids.Name = "radKids"
        Me.radKids.Size = New System.Drawing.Size(90, 20)
        Me.radKids.TabIndex = 3
        Me.radKids.Text = "Kids"
        '
        'radPortrait
        '
        Me.radPortrait.Location = New System.Drawing.Point(104, 40)
        Me.radPortrait.Name = "radPortrait"
        Me.radPortrait.Size = New System.Drawing.Size(90, 20)
        Me.radPortrait.TabIndex = 4
        Me.radPortrait.Text = "Portrait"
        '
        'grpSaveType
        '
        Me.grpSaveType.Controls.Add(Me.radJPG)
        Me.grpSaveType.Controls.Add(Me.radGIF)
        Me.grpSaveType.Controls.Add(Me.radBMP)
        Me.grpSaveType.Location = New System.Drawing.Point(210, 5)
        Me.grpSaveType.Name = "grpSaveType"
        Me.grpSaveType.Size = New System.Drawing.Size(200, 64)
        Me.grpSaveType.TabIndex = 5
        Me.grpSaveType.TabStop = False
        Me.grpSaveType.Text = "Save Image Type"
        '
        'radJPG
        '
        Me.radJPG.Location = New System.Drawing.Point(8, 18)
        Me.radJPG.Name = "radJPG"
        Me.radJPG.Size = New System.Drawing.Size(90, 20)
        Me.radJPG.TabIndex = 6
        Me.radJPG.Text = "JPG"
        '
        'radGIF
        '
        Me.radGIF.Location = New System.Drawing.Point(104, 18)
        Me.radGIF.Name = "radGIF"
        Me.radGIF.Size = New System.Drawing.Size(90, 20)
        Me.radGIF.TabIndex = 7
        Me.radGIF.Text = "GIF"
        '
        'radBMP
        '
        Me.radBMP.Location = New System.Drawing.Point(8, 40)
        Me.radBMP.Name = "radBMP"
        Me.radBMP.Size = New System.Drawing.Size(90, 20)
        Me.radBMP.TabIndex = 8
        Me.radBMP.Text = "BMP"
        '
        'grpPenEnds
        '
        Me.grpPenEnds.Controls.Add(Me.radRound)
        Me.grpPenEnds.Controls.Add(Me.radSquare)
        Me.grpPenEnds.Location = New System.Drawing.Point(5, 74)
        Me.grpPenEnds.Name = "grpPenEnds"
        Me.grpPenEnds.Size = New System.Drawing.Size(200, 42)
        Me.grpPenEnds.TabIndex = 9
        Me.grpPenEnds.TabStop = False
        Me.grpPenEnds.Text = "Pen Ends"
        '
        'radRound
        '
        Me.radRound.Location = New System.Drawing.Point(8, 18)
        Me.radRound.Name = "radRound"
        Me.radRound.Size = New System.Drawing.Size(90, 20)
        Me.radRound.TabIndex = 10
        Me.radRound.Text = "Round"
        '
        'radSquare
        '
        Me.radSquare.Location = New System.Drawing.Point(104, 18)
        Me.radSquare.Name = "radSquare"
        Me.radSquare.Size = New System.Drawing.Size(90, 20)
        Me.radSquare.TabIndex = 11
        Me.radSquare.Text = "Square"
        '
        'grpSmoothing
        '
        Me.grpSmoothing.Controls.Add(Me.radSmoothingON)
        Me.grpSmoothing.Controls.Add(Me.radSmoothingOFF)
        Me.grpSmoothing.Location = New System.Drawing.Point(210, 74)
        Me.grpSmoothing.Name = "grpSmoothing"
        Me.grpSmoothing.Size = New System.Drawing.Size(200, 42)
        Me.grpSmoothing.TabIndex = 12
        Me.grpSmoothing.TabStop = False
        Me.grpSmoothing.Text = "Line Smoothing"
        '
        'radSmoothingON
        '
        Me.radSmoothingON.Location = New System.Drawing.Point(8, 18)
        Me.radSmoothingON.Name = "radSmoothingON"
        Me.radSmoothingON.Size = New System.Drawing.Size(90, 20)
        Me.radSmoothingON.TabIndex = 13
        Me.radSmoothingON.Text = "ON"
        '
        'radSmoothingOFF
        '
        Me.radSmoothingOFF.Location = New System.Drawing.Point(104, 18)
        Me.radSmoothingOFF.Name = "radSmoothingOFF"
        Me.radSmoothingOFF.Size = New System.Drawing.Size(90, 20)
        Me.radSmoothingOFF.TabIndex = 14
        Me.radSmoothingOFF.Text = "OFF"
        '
        'grpToolTips
        '
        Me.grpToolTips.Controls.Add(Me.radToolTipsON)
        Me.grpToolTips.Controls.Add(Me.radToolTipsOFF)
        Me.grpToolTips.Location = New System.Drawing.Point(5, 121)
        Me.grpToolTips.Name = "grpToolTips"
        Me.grpToolTips.Size = New System.Drawing.Size(200, 42)
        Me.grpToolTips.TabIndex = 15
        Me.grpToolTips.TabStop = False
        Me.grpToolTips.Text = "Tool Tips"
        '
        'radToolTipsON
        '
        Me.radToolTipsON.Location = New System.Drawing.Point(8, 18)
        Me.radToolTipsON.Name = "radToolTipsON"
        Me.radToolTipsON.Size = New System.Drawing.Size(90, 20)
        Me.radToolTipsON.TabIndex = 16
        Me.radToolTipsON.Text = "ON"
        '
        'radToolTipsOFF
        '
        Me.radToolTipsOFF.Location = New System.Drawing.Point(104, 18)
        Me.radToolTipsOFF.Name = "radToolTipsOFF"
        Me.radToolTipsOFF.Size = New System.Drawing.Size(90, 20)
        Me.radToolTipsOFF.TabIndex = 17
        Me.radToolTipsOFF.Text = "OFF"
        '
        'grpAutoClick
        '
        Me.grpAutoClick.Controls.Add(Me.radAutoCurrent)
        Me.grpAutoClick.Controls.Add(Me.radAutoPrevious)
        Me.grpAutoClick.Controls.Add(Me.radAutoBoth)
        Me.grpAutoClick.Controls.Add(Me.radAutoClickOFF)
        Me.grpAutoClick.Location = New System.Drawing.Point(210, 121)
        Me.grpAutoClick.Name = "grpAutoClick"
        Me.grpAutoClick.Size = New System.Drawing.Size(200, 64)
        Me.grpAutoClick.TabIndex = 18
        Me.grpAutoClick.TabStop = False
        Me.grpAutoClick.Text = "AutoClick"
        '
        'radAutoCurrent
        '
        Me.radAutoCurrent.Location = New System.Drawing.Point(8, 18)
        Me.radAutoCurrent.Name = "radAutoCurrent"
        Me.radAutoCurrent.Size = New System.Drawing.Size(90, 20)
        Me.radAutoCurrent.TabIndex = 19
        Me.radAutoCurrent.Text = "Current"
        '
        'radAutoPrevious
        '
        Me.radAutoPrevious.Location = New System.Drawing.Point(104, 18)
        Me.radAutoPrevious.Name = "radAutoPrevious"
        Me.radAutoPrevious.Size = New System.Drawing.Size(90, 20)
        Me.radAutoPrevious.TabIndex = 20
        Me.radAutoPrevious.Text = "Previous"
        '
        'radAutoBoth
        '
        Me.radAutoBoth.Location = New System.Drawing.Point(8, 40)
        Me.radAutoBoth.Name = "radAutoBoth"
        Me.radAutoBoth.Size = New System.Drawing.Size(90, 20)
        Me.radAutoBoth.TabIndex = 21
        Me.radAutoBoth.Text = "Both"
        '
        'radAutoClickOFF
        '
        Me.radAutoClickOFF.Location = New System.Drawing.Point(104, 40)
        Me.radAutoClickOFF.Name = "radAutoClickOFF"
        Me.radAutoClickOFF.Size = New System.Drawing.Size(90, 20)
        Me.radAutoClickOFF.TabIndex = 22
        Me.radAutoClickOFF.Text = "OFF"
        '
        'grpRainBow
        '
        Me.grpRainBow.Controls.Add(Me.radRainBowON)
        Me.grpRainBow.Controls.Add(Me.radRainBowOFF)
        Me.grpRainBow.Location = New System.Drawing.Point(5, 168)
        Me.grpRainBow.Name = "grpRainBow"
        Me.grpRainBow.Size = New System.Drawing.Size(200, 42)
        Me.grpRainBow.TabIndex = 23
        Me.grpRainBow.TabStop = False
        Me.grpRainBow.Text = "RainBow"
        '
        'radRainBowON
        '
        Me.radRainBowON.Location = New System.Drawing.Point(8, 18)
        Me.radRainBowON.Name = "radRainBowON"
        Me.radRainBowON.Size = New System.Drawing.Size(90, 20)
        Me.radRainBowON.TabIndex = 24
        Me.radRainBowON.Text = "ON"
        '
        'radRainBowOFF
        '
        Me.radRainBowOFF.Location = New System.Drawing.Point(104, 18)
        Me.radRainBowOFF.Name = "radRainBowOFF"
        Me.radRainBowOFF.Size = New System.Drawing.Size(90, 20)
        Me.radRainBowOFF.TabIndex = 25
        Me.radRainBowOFF.Text = "OFF"
        '
        'grpSpectrum
        '
        Me.grpSpectrum.Controls.Add(Me.radNormal)
        Me.grpSpectrum.Controls.Add(Me.radBright)
        Me.grpSpectrum.Controls.Add(Me.radDark)
        Me.grpSpectrum.Controls.Add(Me.radFall)
        Me.grpSpectrum.Controls.Add(Me.radPastel)
        Me.grpSpectrum.Controls.Add(Me.radRock)
        Me.grpSpectrum.Location = New System.Drawing.Point(210, 190)
        Me.grpSpectrum.Name = "grpSpectrum"
        Me.grpSpectrum.Size = New System.Drawing.Size(200, 86)
        Me.grpSpectrum.TabIndex = 26
        Me.grpSpectrum.TabStop = False
        Me.grpSpectrum.Text = "Color Spectrum"
        '
        'radNormal
        '
        Me.radNormal.Location = New System.Drawing.Point(8, 18)
        Me.radNormal.Name = "radNormal"
        Me.radNormal.Size = New System.Drawing.Size(90, 20)
        Me.radNormal.TabIndex = 27
        Me.radNormal.Text = "Normal"
        '
        'radBright
        '
        Me.radBright.Location = New System.Drawing.Point(104, 18)
        Me.radBright.Name = "radBright"
        Me.radBright.Size = New System.Drawing.Size(90, 20)
        Me.radBright.TabIndex = 28
        Me.radBright.Text = "Bright"
        '
        'radDark
        '
        Me.radDark.Location = New System.Drawing.Point(8, 40)
        Me.radDark.Name = "radDark"
        Me.radDark.Size = New System.Drawing.Size(90, 20)
        Me.radDark.TabIndex = 29
        Me.radDark.Text = "Dark"
        '
        'radFall
        '
        Me.radFall.Location = New System.Drawing.Point(104, 40)
        Me.radFall.Name = "radFall"
        Me.radFall.Size = New System.Drawing.Size(90, 20)
        Me.radFall.TabIndex = 30
        Me.radFall.Text = "Fall"
        '
        'radPastel
        '
        Me.radPastel.Location = New System.Drawing.Point(8, 62)
        Me.radPastel.Name = "radPastel"
        Me.radPastel.Size = New System.Drawing.Size(90, 20)
        Me.radPastel.TabIndex = 31
        Me.radPastel.Text = "Pastel"
        '
        'radRock
        '
        Me.radRock.Location = New System.Drawing.Point(104, 62)
        Me.radRock.Name = "radRock"
        Me.radRock.Size = New System.Drawing.Size(90, 20)
        Me.radRock.TabIndex = 32
        Me.radRock.Text = "Rock"
        '
        'grpFade
        '
        Me.grpFade.Controls.Add(Me.radLighten)
        Me.grpFade.Controls.Add(Me.radDarken)
        Me.grpFade.Controls.Add(Me.radColorFadeON)
        Me.grpFade.Controls.Add(Me.radColorFadeOFF)
        Me.grpFade.Location = New System.Drawing.Point(5, 215)
        Me.grpFade.Name = "grpFade"
        Me.grpFade.Size = New System.Drawing.Size(200, 64)
        Me.grpFade.TabIndex = 33
        Me.grpFade.TabStop = False
        Me.grpFade.Text = "Lighten Darken Fade"
        '
        'radLighten
        '
        Me.radLighten.Location = New System.Drawing.Point(8, 18)
        Me.radLighten.Name = "radLighten"
        Me.radLighten.Size = New System.Drawing.Size(90, 20)
        Me.radLighten.TabIndex = 34
        Me.radLighten.Text = "Lighten"
        '
        'radDarken
        '
        Me.radDarken.Location = New System.Drawing.Point(104, 18)
        Me.radDarken.Name = "radDarken"
        Me.radDarken.Size = New System.Drawing.Size(90, 20)
        Me.radDarken.TabIndex = 35
        Me.radDarken.Text = "Darken"
        '
        'radColorFadeON
        '
        Me.radColorFadeON.Location = New System.Drawing.Point(8, 40)
        Me.radColorFadeON.Name = "radColorFadeON"
        Me.radColorFadeON.Size = New System.Drawing.Size(90, 20)
        Me.radColorFadeON.TabIndex = 36
        Me.radColorFadeON.Text = "Color Fade"
        '
        'radColorFadeOFF
        '
        Me.radColorFadeOFF.Location = New System.Drawing.Point(104, 40)
        Me.radColorFadeOFF.Name = "radColorFadeOFF"
        Me.radColorFadeOFF.Size = New System.Drawing.Size(90, 20)
        Me.radColorFadeOFF.TabIndex = 37
        Me.radColorFadeOFF.Text = "Fade OFF"
        '
        'grpSpeed
        '
        Me.grpSpeed.Controls.Add(Me.radSlow)
        Me.grpSpeed.Controls.Add(Me.radMedium)
        Me.grpSpeed.Controls.Add(Me.radFast)
        Me.grpSpeed.Location = New System.Drawing.Point(210, 281)
        Me.grpSpeed.Name = "grpSpeed"
        Me.grpSpeed.Size = New System.Drawing.Size(200, 64)
        Me.grpSpeed.TabIndex = 38
        Me.grpSpeed.TabStop = False
        Me.grpSpeed.Text = "Speed"
        '
        'radSlow
        '
        Me.radSlow.Location = New System.Drawing.Point(8, 18)
        Me.radSlow.Name = "radSlow"
        Me.radSlow.Size = New System.Drawing.Size(90, 20)
        Me.radSlow.TabIndex = 39
        Me.radSlow.Text = "Slow"
        '
        'radMedium
        '
        Me.radMedium.Location = New System.Drawing.Point(104, 18)
        Me.radMedium.Name = "radMedium"
        Me.radMedium.Size = New System.Drawing.Size(90, 20)
        Me.radMedium.TabIndex = 40
        Me.radMedium.Text = "Medium"
        '
        'radFast
        '
        Me.radFast.Location = New System.Drawing.Point(8, 40)
        Me.radFast.Name = "radFast"
        Me.radFast.Size = New System.Drawing.Size(90, 20)
        Me.radFast.TabIndex = 41
        Me.radFast.Text = "Fast"
        '
        'butApply
        '
        Me.butApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butApply.ForeColor = System.Drawing.Color.Green
        Me.butApply.Location = New System.Drawing.Point(5, 355)
        Me.butApply.Name = "butApply"
        Me.butApply.Size = New System.Drawing.Size(200, 32)
        Me.butApply.TabIndex = 42
        Me.butApply.Text = "APPLY and HIDE"
        '
        'butHide
        '
        Me.butHide.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butHide.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.butHide.Location = New System.Drawing.Point(210, 355)
        Me.butHide.Name = "butHide"
        Me.butHide.Size = New System.Drawing.Size(200, 32)
        Me.butHide.TabIndex = 43
        Me.butHide.Text = "HIDE"
        '
        'Form15
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(415, 392)
        Me.Controls.Add(Me.grpColorControls)
        Me.Controls.Add(Me.grpSaveType)
        Me.Controls.Add(Me.grpPenEnds)
        Me.Controls.Add(Me.grpSmoothing)
        Me.Controls.Add(Me.grpToolTips)
        Me.Controls.Add(Me.grpAutoClick)
        Me.Controls.Add(Me.grpRainBow)
        Me.Controls.Add(Me.grpSpectrum)
        Me.Controls.Add(Me.grpFade)
        Me.Controls.Add(Me.grpSpeed)
        Me.Controls.Add(Me.butApply)
        Me.Controls.Add(Me.butHide)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "Form15"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "          Global Options "
        Me.grpColorControls.ResumeLayout(False)
        Me.grpSaveType.ResumeLayout(False)
        Me.grpPenEnds.ResumeLayout(False)
        Me.grpSmoothing.ResumeLayout(False)
        Me.grpToolTips.ResumeLayout(False)
        Me.grpAutoClick.ResumeLayout(False)
        Me.grpRainBow.ResumeLayout(False)
        Me.grpSpectrum.ResumeLayout(False)
        Me.grpFade.ResumeLayout(False)
        Me.grpSpeed.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpColorControls As System.Windows.Forms.GroupBox
    Friend WithEvents radStandard As System.Windows.Forms.RadioButton
    Friend WithEvents radWheel As System.Windows.Forms.RadioButton
    Friend WithEvents radKids As System.Windows.Forms.RadioButton
    Friend WithEvents radPortrait As System.Windows.Forms.RadioButton
    Friend WithEvents grpSaveType As System.Windows.Forms.GroupBox
    Friend WithEvents radJPG As System.Windows.Forms.RadioButton
    Friend WithEvents radGIF As System.Windows.Forms.RadioButton
    Friend WithEvents radBMP As System.Windows.Forms.RadioButton
    Friend WithEvents grpPenEnds As System.Windows.Forms.GroupBox
    Friend WithEvents radRound As System.Windows.Forms.RadioButton
    Friend WithEvents radSquare As System.Windows.Forms.RadioButton
    Friend WithEvents grpSmoothing As System.Windows.Forms.GroupBox
    Friend WithEvents radSmoothingON As System.Windows.Forms.RadioButton
    Friend WithEvents radSmoothingOFF As System.Windows.Forms.RadioButton
    Friend WithEvents grpToolTips As System.Windows.Forms.GroupBox
    Friend WithEvents radToolTipsON As System.Windows.Forms.RadioButton
    Friend WithEvents radToolTipsOFF As System.Windows.Forms.RadioButton
    Friend WithEvents grpAutoClick As System.Windows.Forms.GroupBox
    Friend WithEvents radAutoCurrent As System.Windows.Forms.RadioButton
    Friend WithEvents radAutoPrevious As System.Windows.Forms.RadioButton
    Friend WithEvents radAutoBoth As System.Windows.Forms.RadioButton
    Friend WithEvents radAutoClickOFF As System.Windows.Forms.RadioButton
    Friend WithEvents grpRainBow As System.Windows.Forms.GroupBox
    Friend WithEvents radRainBowON As System.Windows.Forms.RadioButton
    Friend WithEvents radRainBowOFF As System.Windows.Forms.RadioButton
    Friend WithEvents grpSpectrum As System.Windows.Forms.GroupBox
    Friend WithEvents radNormal As System.Windows.Forms.RadioButton
    Friend WithEvents radBright As System.Windows.Forms.RadioButton
    Friend WithEvents radDark As System.Windows.Forms.RadioButton
    Friend WithEvents radFall As System.Windows.Forms.RadioButton
    Friend WithEvents radPastel As System.Windows.Forms.RadioButton
    Friend WithEvents radRock As System.Windows.Forms.RadioButton
    Friend WithEvents grpFade As System.Windows.Forms.GroupBox
    Friend WithEvents radLighten As System.Windows.Forms.RadioButton
    Friend WithEvents radDarken As System.Windows.Forms.RadioButton
    Friend WithEvents radColorFadeON As System.Windows.Forms.RadioButton
    Friend WithEvents radColorFadeOFF As System.Windows.Forms.RadioButton
    Friend WithEvents grpSpeed As System.Windows.Forms.GroupBox
    Friend WithEvents radSlow As System.Windows.Forms.RadioButton
    Friend WithEvents radMedium As System.Windows.Forms.RadioButton
    Friend WithEvents radFast As System.Windows.Forms.RadioButton
    Friend WithEvents butApply As System.Windows.Forms.Button
    Friend WithEvents butHide As System.Windows.Forms.Button
End Class
