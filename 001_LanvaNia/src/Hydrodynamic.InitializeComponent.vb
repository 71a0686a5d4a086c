Partial Public Class Hydrodynamic
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Hydrodynamic))
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.TabColl = New System.Windows.Forms.TabControl()
        Me.TabGeneral = New System.Windows.Forms.TabPage()
        Me.chkNonHydrostatic = New System.Windows.Forms.CheckBox()
        Me.chkSlipping = New System.Windows.Forms.CheckBox()
        Me.chkBottomWaterFlux = New System.Windows.Forms.CheckBox()
        Me.chkLocalDensity = New System.Windows.Forms.CheckBox()
        Me.chkMomentumDischarge = New System.Windows.Forms.CheckBox()
        Me.chkSurfaceWaterFlux = New System.Windows.Forms.CheckBox()
        Me.chkAtmPressure = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtWindSmoothPeriod = New System.Windows.Forms.TextBox()
        Me.chkWind = New System.Windows.Forms.CheckBox()
        Me.chkTidePotencial = New System.Windows.Forms.CheckBox()
        Me.chkWaterDischarges = New System.Windows.Forms.CheckBox()
        Me.chkVerticalDiffusion = New System.Windows.Forms.CheckBox()
        Me.chkVerticalAdvection = New System.Windows.Forms.CheckBox()
        Me.chkHorizontalDiff = New System.Windows.Forms.CheckBox()
        Me.chkHorizontalAdv = New System.Windows.Forms.CheckBox()
        Me.chkVolumeVariation = New System.Windows.Forms.CheckBox()
        Me.chkCoriolis = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboEvolution = New System.Windows.Forms.ComboBox()
        Me.chkContinous = New System.Windows.Forms.CheckBox()
        Me.chkBaroclinic = New System.Windows.Forms.CheckBox()
        Me.chkSubmodel = New System.Windows.Forms.CheckBox()
        Me.TabInitial = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtHminAdvection = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtVminChezy = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtHminChezy = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtInitialVelV = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtInitialVelU = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtInitialElevationValue = New System.Windows.Forms.TextBox()
        Me.chkInitialElevation = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtSlowStart = New System.Windows.Forms.TextBox()
        Me.TabBoundary = New System.Windows.Forms.TabPage()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ComboBaroclinicRadiation = New System.Windows.Forms.ComboBox()
        Me.chkCycleBoundaryExplicit = New System.Windows.Forms.CheckBox()
        Me.chkCycleBoundary = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtMinComponent = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtMinVelocity = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtWaveDirection = New System.Windows.Forms.TextBox()
        Me.chkRelaxation = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboBarotropicRadiation = New System.Windows.Forms.ComboBox()
        Me.chkNullBoundaryHorAdv = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboVelNormalBoundary = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboVelTangentialBoundary = New System.Windows.Forms.ComboBox()
        Me.GroupBaroclinic = New System.Windows.Forms.GroupBox()
        Me.RampStart = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtInertialPeriods = New System.Windows.Forms.TextBox()
        Me.chkBaroclinicRamp = New System.Windows.Forms.CheckBox()
        Me.chkBoundaryBaroclinic = New System.Windows.Forms.CheckBox()
        Me.chkEnteringWave = New System.Windows.Forms.CheckBox()
        Me.chkTide = New System.Windows.Forms.CheckBox()
        Me.TabNumerical = New System.Windows.Forms.TabPage()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtBiharmonicCoef = New System.Windows.Forms.TextBox()
        Me.chkBiharmonic = New System.Windows.Forms.CheckBox()
        Me.chkConservativeHorDiff = New System.Windows.Forms.CheckBox()
        Me.chkImplicitHorAdv = New System.Windows.Forms.CheckBox()
        Me.Upstream = New System.Windows.Forms.Label()
        Me.ComboUpstream = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboDiscretization = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtImplicitVertDiffusion = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtImplicitVertAdvection = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtUpStream_CenterDif = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboLocalSolution = New System.Windows.Forms.ComboBox()
        Me.TabOutput = New System.Windows.Forms.TabPage()
        Me.chkBoxTimeSeries = New System.Windows.Forms.CheckBox()
        Me.btnBrowseBoxFlux = New System.Windows.Forms.Button()
        Me.txtBoxFluxFile = New System.Windows.Forms.TextBox()
        Me.chkBoxFluxes = New System.Windows.Forms.CheckBox()
        Me.btnBrowseStatistic = New System.Windows.Forms.Button()
        Me.txtStatisticFile = New System.Windows.Forms.TextBox()
        Me.chkStatistics = New System.Windows.Forms.CheckBox()
        Me.chkRecording = New System.Windows.Forms.CheckBox()
        Me.chkResidual = New System.Windows.Forms.CheckBox()
        Me.chkEnergy = New System.Windows.Forms.CheckBox()
        Me.chkHDF = New System.Windows.Forms.CheckBox()
        Me.chkTimeSerie = New System.Windows.Forms.CheckBox()
        Me.ButtonOutputOptions = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.chkBrforce = New System.Windows.Forms.CheckBox()
        Me.btnBrowseTLAG = New System.Windows.Forms.Button()
        Me.txtTLAGFile = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.chkMissingNull = New System.Windows.Forms.CheckBox()
        Me.chkDeadZone = New System.Windows.Forms.CheckBox()
        Me.btnBrowseDeadZone = New System.Windows.Forms.Button()
        Me.txtDeadZoneFile = New System.Windows.Forms.TextBox()
        Me.OpenFileDeadZone = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileTLAG = New System.Windows.Forms.OpenFileDialog()
        Me.TabColl.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        Me.TabInitial.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabBoundary.SuspendLayout()
        Me.GroupBaroclinic.SuspendLayout()
        Me.TabNumerical.SuspendLayout()
        Me.TabOutput.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(120, 376)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(200, 376)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "Cancel"
        '
        'TabColl
        '
        Me.TabColl.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabGeneral, Me.TabBoundary, Me.TabNumerical, Me.TabOutput, Me.TabInitial})
        Me.TabColl.Location = New System.Drawing.Point(8, 8)
        Me.TabColl.Name = "TabColl"
        Me.TabColl.SelectedIndex = 0
        Me.TabColl.Size = New System.Drawing.Size(384, 360)
        Me.TabColl.TabIndex = 2
        '
        'TabGeneral
        '
        Me.TabGeneral.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkNonHydrostatic, Me.chkSlipping, Me.chkBottomWaterFlux, Me.chkLocalDensity, Me.chkMomentumDischarge, Me.chkSurfaceWaterFlux, Me.chkAtmPressure, Me.Label13, Me.txtWindSmoothPeriod, Me.chkWind, Me.chkTidePotencial, Me.chkWaterDischarges, Me.chkVerticalDiffusion, Me.chkVerticalAdvection, Me.chkHorizontalDiff, Me.chkHorizontalAdv, Me.chkVolumeVariation, Me.chkCoriolis, Me.Label5, Me.ComboEvolution, Me.chkContinous, Me.chkBaroclinic, Me.chkSubmodel})
        Me.TabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Size = New System.Drawing.Size(376, 334)
        Me.TabGeneral.TabIndex = 0
        Me.TabGeneral.Text = "General Options"
        '
        'chkNonHydrostatic
        '
        Me.chkNonHydrostatic.Location = New System.Drawing.Point(264, 280)
        Me.chkNonHydrostatic.Name = "chkNonHydrostatic"
        Me.chkNonHydrostatic.TabIndex = 34
        Me.chkNonHydrostatic.Text = "Non Hydrostatic"
        '
        'chkSlipping
        '
        Me.chkSlipping.Checked = True
        Me.chkSlipping.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSlipping.Location = New System.Drawing.Point(144, 280)
        Me.chkSlipping.Name = "chkSlipping"
        Me.chkSlipping.Size = New System.Drawing.Size(120, 24)
        Me.chkSlipping.TabIndex = 33
        Me.chkSlipping.Text = "Slipping Condition"
        '
        'chkBottomWaterFlux
        '
        Me.chkBottomWaterFlux.Location = New System.Drawing.Point(16, 216)
        Me.chkBottomWaterFlux.Name = "chkBottomWaterFlux"
        Me.chkBottomWaterFlux.Size = New System.Drawing.Size(128, 24)
        Me.chkBottomWaterFlux.TabIndex = 32
        Me.chkBottomWaterFlux.Text = "Bottom Water Flux"
        '
        'chkLocalDensity
        '
        Me.chkLocalDensity.Checked = True
        Me.chkLocalDensity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLocalDensity.Location = New System.Drawing.Point(16, 72)
        Me.chkLocalDensity.Name = "chkLocalDensity"
        Me.chkLocalDensity.Size = New System.Drawing.Size(96, 24)
        Me.chkLocalDensity.TabIndex = 31
        Me.chkLocalDensity.Text = "Local Density"
        '
        'chkMomentumDischarge
        '
        Me.chkMomentumDischarge.Location = New System.Drawing.Point(144, 248)
        Me.chkMomentumDischarge.Name = "chkMomentumDischarge"
        Me.chkMomentumDischarge.Size = New System.Drawing.Size(136, 24)
        Me.chkMomentumDischarge.TabIndex = 30
        Me.chkMomentumDischarge.Text = "Momentum Discharge"
        '
        'chkSurfaceWaterFlux
        '
        Me.chkSurfaceWaterFlux.Location = New System.Drawing.Point(16, 184)
        Me.chkSurfaceWaterFlux.Name = "chkSurfaceWaterFlux"
        Me.chkSurfaceWaterFlux.Size = New System.Drawing.Size(128, 24)
        Me.chkSurfaceWaterFlux.TabIndex = 28
        Me.chkSurfaceWaterFlux.Text = "Surface Water Flux"
        '
        'chkAtmPressure
        '
        Me.chkAtmPressure.Location = New System.Drawing.Point(16, 152)
        Me.chkAtmPressure.Name = "chkAtmPressure"
        Me.chkAtmPressure.Size = New System.Drawing.Size(128, 24)
        Me.chkAtmPressure.TabIndex = 27
        Me.chkAtmPressure.Text = "Atmosf. Pressure"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(32, 128)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(136, 23)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Wind Smooth Period [s]"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtWindSmoothPeriod
        '
        Me.txtWindSmoothPeriod.Enabled = False
        Me.txtWindSmoothPeriod.Location = New System.Drawing.Point(168, 128)
        Me.txtWindSmoothPeriod.Name = "txtWindSmoothPeriod"
        Me.txtWindSmoothPeriod.Size = New System.Drawing.Size(40, 20)
        Me.txtWindSmoothPeriod.TabIndex = 25
        Me.txtWindSmoothPeriod.Text = "86400"
        Me.txtWindSmoothPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkWind
        '
        Me.chkWind.Location = New System.Drawing.Point(16, 104)
        Me.chkWind.Name = "chkWind"
        Me.chkWind.Size = New System.Drawing.Size(56, 24)
        Me.chkWind.TabIndex = 24
        Me.chkWind.Text = "Wind"
        '
        'chkTidePotencial
        '
        Me.chkTidePotencial.Location = New System.Drawing.Point(240, 40)
        Me.chkTidePotencial.Name = "chkTidePotencial"
        Me.chkTidePotencial.Size = New System.Drawing.Size(128, 24)
        Me.chkTidePotencial.TabIndex = 23
        Me.chkTidePotencial.Text = "Tide Potencial"
        '
        'chkWaterDischarges
        '
        Me.chkWaterDischarges.Location = New System.Drawing.Point(16, 248)
        Me.chkWaterDischarges.Name = "chkWaterDischarges"
        Me.chkWaterDischarges.Size = New System.Drawing.Size(120, 24)
        Me.chkWaterDischarges.TabIndex = 22
        Me.chkWaterDischarges.Text = "Water Discharges"
        '
        'chkVerticalDiffusion
        '
        Me.chkVerticalDiffusion.Checked = True
        Me.chkVerticalDiffusion.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVerticalDiffusion.Location = New System.Drawing.Point(240, 184)
        Me.chkVerticalDiffusion.Name = "chkVerticalDiffusion"
        Me.chkVerticalDiffusion.Size = New System.Drawing.Size(128, 24)
        Me.chkVerticalDiffusion.TabIndex = 16
        Me.chkVerticalDiffusion.Text = "Vertical Diffusion"
        '
        'chkVerticalAdvection
        '
        Me.chkVerticalAdvection.Checked = True
        Me.chkVerticalAdvection.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVerticalAdvection.Location = New System.Drawing.Point(240, 160)
        Me.chkVerticalAdvection.Name = "chkVerticalAdvection"
        Me.chkVerticalAdvection.Size = New System.Drawing.Size(128, 24)
        Me.chkVerticalAdvection.TabIndex = 15
        Me.chkVerticalAdvection.Text = "Vertical Advection"
        '
        'chkHorizontalDiff
        '
        Me.chkHorizontalDiff.Checked = True
        Me.chkHorizontalDiff.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHorizontalDiff.Location = New System.Drawing.Point(240, 136)
        Me.chkHorizontalDiff.Name = "chkHorizontalDiff"
        Me.chkHorizontalDiff.Size = New System.Drawing.Size(128, 24)
        Me.chkHorizontalDiff.TabIndex = 14
        Me.chkHorizontalDiff.Text = "Horizontal Diffusion"
        '
        'chkHorizontalAdv
        '
        Me.chkHorizontalAdv.Checked = True
        Me.chkHorizontalAdv.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHorizontalAdv.Location = New System.Drawing.Point(240, 112)
        Me.chkHorizontalAdv.Name = "chkHorizontalAdv"
        Me.chkHorizontalAdv.Size = New System.Drawing.Size(128, 24)
        Me.chkHorizontalAdv.TabIndex = 13
        Me.chkHorizontalAdv.Text = "Horizontal Advection"
        '
        'chkVolumeVariation
        '
        Me.chkVolumeVariation.Checked = True
        Me.chkVolumeVariation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVolumeVariation.Location = New System.Drawing.Point(240, 88)
        Me.chkVolumeVariation.Name = "chkVolumeVariation"
        Me.chkVolumeVariation.Size = New System.Drawing.Size(128, 24)
        Me.chkVolumeVariation.TabIndex = 12
        Me.chkVolumeVariation.Text = "Volume Variation"
        '
        'chkCoriolis
        '
        Me.chkCoriolis.Checked = True
        Me.chkCoriolis.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCoriolis.Location = New System.Drawing.Point(16, 40)
        Me.chkCoriolis.Name = "chkCoriolis"
        Me.chkCoriolis.Size = New System.Drawing.Size(64, 24)
        Me.chkCoriolis.TabIndex = 11
        Me.chkCoriolis.Text = "Coriolis"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 23)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Evolution"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboEvolution
        '
        Me.ComboEvolution.Items.AddRange(New Object() {"Solve_Equations", "Read_File", "No_hydrodynamic", "Residual_hydrodynamic", "Run_Off"})
        Me.ComboEvolution.Location = New System.Drawing.Point(80, 8)
        Me.ComboEvolution.Name = "ComboEvolution"
        Me.ComboEvolution.Size = New System.Drawing.Size(104, 21)
        Me.ComboEvolution.TabIndex = 7
        Me.ComboEvolution.Text = "Solve_Equations"
        '
        'chkContinous
        '
        Me.chkContinous.Location = New System.Drawing.Point(240, 8)
        Me.chkContinous.Name = "chkContinous"
        Me.chkContinous.Size = New System.Drawing.Size(80, 24)
        Me.chkContinous.TabIndex = 1
        Me.chkContinous.Text = "Continous"
        '
        'chkBaroclinic
        '
        Me.chkBaroclinic.Location = New System.Drawing.Point(120, 40)
        Me.chkBaroclinic.Name = "chkBaroclinic"
        Me.chkBaroclinic.Size = New System.Drawing.Size(72, 24)
        Me.chkBaroclinic.TabIndex = 0
        Me.chkBaroclinic.Text = "Baroclinic"
        '
        'chkSubmodel
        '
        Me.chkSubmodel.Location = New System.Drawing.Point(16, 280)
        Me.chkSubmodel.Name = "chkSubmodel"
        Me.chkSubmodel.Size = New System.Drawing.Size(80, 24)
        Me.chkSubmodel.TabIndex = 3
        Me.chkSubmodel.Text = "Submodel"
        '
        'TabInitial
        '
        Me.TabInitial.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnBrowseDeadZone, Me.txtDeadZoneFile, Me.chkDeadZone, Me.chkMissingNull, Me.Label25, Me.btnBrowseTLAG, Me.txtTLAGFile, Me.Label18, Me.txtHminAdvection, Me.Label16, Me.txtVminChezy, Me.Label15, Me.txtHminChezy, Me.GroupBox1, Me.Label17, Me.txtSlowStart})
        Me.TabInitial.Location = New System.Drawing.Point(4, 22)
        Me.TabInitial.Name = "TabInitial"
        Me.TabInitial.Size = New System.Drawing.Size(376, 334)
        Me.TabInitial.TabIndex = 4
        Me.TabInitial.Text = "Advanced"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(16, 192)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 23)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "H min Advection [m]"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHminAdvection
        '
        Me.txtHminAdvection.Location = New System.Drawing.Point(120, 192)
        Me.txtHminAdvection.Name = "txtHminAdvection"
        Me.txtHminAdvection.Size = New System.Drawing.Size(40, 20)
        Me.txtHminAdvection.TabIndex = 25
        Me.txtHminAdvection.Text = "0.50"
        Me.txtHminAdvection.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(16, 128)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 23)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "V min Chezy [m/s]"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVminChezy
        '
        Me.txtVminChezy.Location = New System.Drawing.Point(120, 128)
        Me.txtVminChezy.Name = "txtVminChezy"
        Me.txtVminChezy.Size = New System.Drawing.Size(40, 20)
        Me.txtVminChezy.TabIndex = 21
        Me.txtVminChezy.Text = "0.10"
        Me.txtVminChezy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(16, 96)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 23)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "H min Chezy [m]"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHminChezy
        '
        Me.txtHminChezy.Location = New System.Drawing.Point(120, 96)
        Me.txtHminChezy.Name = "txtHminChezy"
        Me.txtHminChezy.Size = New System.Drawing.Size(40, 20)
        Me.txtHminChezy.TabIndex = 19
        Me.txtHminChezy.Text = "0.10"
        Me.txtHminChezy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label8, Me.txtInitialVelV, Me.Label7, Me.txtInitialVelU, Me.Label6, Me.txtInitialElevationValue, Me.chkInitialElevation})
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 72)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Initial Conditions"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(128, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 23)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Initial Vel. V."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtInitialVelV
        '
        Me.txtInitialVelV.Location = New System.Drawing.Point(208, 40)
        Me.txtInitialVelV.Name = "txtInitialVelV"
        Me.txtInitialVelV.Size = New System.Drawing.Size(40, 20)
        Me.txtInitialVelV.TabIndex = 19
        Me.txtInitialVelV.Text = "0.0"
        Me.txtInitialVelV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(128, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 23)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Initial Vel. U."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtInitialVelU
        '
        Me.txtInitialVelU.Location = New System.Drawing.Point(208, 16)
        Me.txtInitialVelU.Name = "txtInitialVelU"
        Me.txtInitialVelU.Size = New System.Drawing.Size(40, 20)
        Me.txtInitialVelU.TabIndex = 17
        Me.txtInitialVelU.Text = "0.0"
        Me.txtInitialVelU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(24, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 23)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Value"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtInitialElevationValue
        '
        Me.txtInitialElevationValue.Location = New System.Drawing.Point(72, 40)
        Me.txtInitialElevationValue.Name = "txtInitialElevationValue"
        Me.txtInitialElevationValue.Size = New System.Drawing.Size(40, 20)
        Me.txtInitialElevationValue.TabIndex = 15
        Me.txtInitialElevationValue.Text = "0.0"
        Me.txtInitialElevationValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkInitialElevation
        '
        Me.chkInitialElevation.Location = New System.Drawing.Point(8, 16)
        Me.chkInitialElevation.Name = "chkInitialElevation"
        Me.chkInitialElevation.TabIndex = 14
        Me.chkInitialElevation.Text = "Initial Elevation"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(16, 160)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(96, 23)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "Slow Start [s]"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSlowStart
        '
        Me.txtSlowStart.Location = New System.Drawing.Point(120, 160)
        Me.txtSlowStart.Name = "txtSlowStart"
        Me.txtSlowStart.Size = New System.Drawing.Size(40, 20)
        Me.txtSlowStart.TabIndex = 23
        Me.txtSlowStart.Text = "0.0"
        Me.txtSlowStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabBoundary
        '
        Me.TabBoundary.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkBrforce, Me.Label23, Me.ComboBaroclinicRadiation, Me.chkCycleBoundaryExplicit, Me.chkCycleBoundary, Me.Label21, Me.txtMinComponent, Me.Label20, Me.txtMinVelocity, Me.Label19, Me.txtWaveDirection, Me.chkRelaxation, Me.Label14, Me.ComboBarotropicRadiation, Me.chkNullBoundaryHorAdv, Me.Label12, Me.ComboVelNormalBoundary, Me.Label11, Me.ComboVelTangentialBoundary, Me.GroupBaroclinic, Me.chkEnteringWave, Me.chkTide})
        Me.TabBoundary.Location = New System.Drawing.Point(4, 22)
        Me.TabBoundary.Name = "TabBoundary"
        Me.TabBoundary.Size = New System.Drawing.Size(376, 334)
        Me.TabBoundary.TabIndex = 2
        Me.TabBoundary.Text = "Boundary"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(24, 168)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(112, 23)
        Me.Label23.TabIndex = 26
        Me.Label23.Text = "Baroclinic Radiation"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBaroclinicRadiation
        '
        Me.ComboBaroclinicRadiation.Items.AddRange(New Object() {"0", "1", "2"})
        Me.ComboBaroclinicRadiation.Location = New System.Drawing.Point(160, 168)
        Me.ComboBaroclinicRadiation.Name = "ComboBaroclinicRadiation"
        Me.ComboBaroclinicRadiation.Size = New System.Drawing.Size(40, 21)
        Me.ComboBaroclinicRadiation.TabIndex = 25
        Me.ComboBaroclinicRadiation.Text = "0"
        '
        'chkCycleBoundaryExplicit
        '
        Me.chkCycleBoundaryExplicit.Location = New System.Drawing.Point(224, 192)
        Me.chkCycleBoundaryExplicit.Name = "chkCycleBoundaryExplicit"
        Me.chkCycleBoundaryExplicit.Size = New System.Drawing.Size(144, 24)
        Me.chkCycleBoundaryExplicit.TabIndex = 24
        Me.chkCycleBoundaryExplicit.Text = "Cycle Boundary Explicit"
        '
        'chkCycleBoundary
        '
        Me.chkCycleBoundary.Location = New System.Drawing.Point(224, 160)
        Me.chkCycleBoundary.Name = "chkCycleBoundary"
        Me.chkCycleBoundary.TabIndex = 23
        Me.chkCycleBoundary.Text = "Cycle Boundary"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(224, 120)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 23)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Min. Component"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMinComponent
        '
        Me.txtMinComponent.Location = New System.Drawing.Point(312, 120)
        Me.txtMinComponent.Name = "txtMinComponent"
        Me.txtMinComponent.Size = New System.Drawing.Size(40, 20)
        Me.txtMinComponent.TabIndex = 21
        Me.txtMinComponent.Text = "1e-3"
        Me.txtMinComponent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(224, 96)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 23)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "Min. Velocity [m/s]"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMinVelocity
        '
        Me.txtMinVelocity.Location = New System.Drawing.Point(312, 96)
        Me.txtMinVelocity.Name = "txtMinVelocity"
        Me.txtMinVelocity.Size = New System.Drawing.Size(40, 20)
        Me.txtMinVelocity.TabIndex = 19
        Me.txtMinVelocity.Text = "1e-6"
        Me.txtMinVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(224, 72)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 23)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Wave Direction"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtWaveDirection
        '
        Me.txtWaveDirection.Location = New System.Drawing.Point(312, 72)
        Me.txtWaveDirection.Name = "txtWaveDirection"
        Me.txtWaveDirection.Size = New System.Drawing.Size(40, 20)
        Me.txtWaveDirection.TabIndex = 17
        Me.txtWaveDirection.Text = "0.0"
        Me.txtWaveDirection.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkRelaxation
        '
        Me.chkRelaxation.Location = New System.Drawing.Point(256, 8)
        Me.chkRelaxation.Name = "chkRelaxation"
        Me.chkRelaxation.TabIndex = 16
        Me.chkRelaxation.Text = "Relaxation"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(16, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 23)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Barotropic Radiation"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBarotropicRadiation
        '
        Me.ComboBarotropicRadiation.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.ComboBarotropicRadiation.Location = New System.Drawing.Point(160, 72)
        Me.ComboBarotropicRadiation.Name = "ComboBarotropicRadiation"
        Me.ComboBarotropicRadiation.Size = New System.Drawing.Size(40, 21)
        Me.ComboBarotropicRadiation.TabIndex = 14
        Me.ComboBarotropicRadiation.Text = "0"
        '
        'chkNullBoundaryHorAdv
        '
        Me.chkNullBoundaryHorAdv.Checked = True
        Me.chkNullBoundaryHorAdv.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNullBoundaryHorAdv.Location = New System.Drawing.Point(16, 32)
        Me.chkNullBoundaryHorAdv.Name = "chkNullBoundaryHorAdv"
        Me.chkNullBoundaryHorAdv.Size = New System.Drawing.Size(152, 24)
        Me.chkNullBoundaryHorAdv.TabIndex = 13
        Me.chkNullBoundaryHorAdv.Text = "Null Horizontal Advection"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(16, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(136, 23)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Vel. Normal Boundary"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboVelNormalBoundary
        '
        Me.ComboVelNormalBoundary.Items.AddRange(New Object() {"1", "2"})
        Me.ComboVelNormalBoundary.Location = New System.Drawing.Point(160, 104)
        Me.ComboVelNormalBoundary.Name = "ComboVelNormalBoundary"
        Me.ComboVelNormalBoundary.Size = New System.Drawing.Size(40, 21)
        Me.ComboVelNormalBoundary.TabIndex = 11
        Me.ComboVelNormalBoundary.Text = "1"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 136)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 23)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Vel. Tangential Boundary"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboVelTangentialBoundary
        '
        Me.ComboVelTangentialBoundary.Items.AddRange(New Object() {"1", "2"})
        Me.ComboVelTangentialBoundary.Location = New System.Drawing.Point(160, 136)
        Me.ComboVelTangentialBoundary.Name = "ComboVelTangentialBoundary"
        Me.ComboVelTangentialBoundary.Size = New System.Drawing.Size(40, 21)
        Me.ComboVelTangentialBoundary.TabIndex = 9
        Me.ComboVelTangentialBoundary.Text = "1"
        '
        'GroupBaroclinic
        '
        Me.GroupBaroclinic.Controls.AddRange(New System.Windows.Forms.Control() {Me.RampStart, Me.Label10, Me.Label9, Me.txtInertialPeriods, Me.chkBaroclinicRamp, Me.chkBoundaryBaroclinic})
        Me.GroupBaroclinic.Location = New System.Drawing.Point(8, 224)
        Me.GroupBaroclinic.Name = "GroupBaroclinic"
        Me.GroupBaroclinic.Size = New System.Drawing.Size(360, 104)
        Me.GroupBaroclinic.TabIndex = 8
        Me.GroupBaroclinic.TabStop = False
        Me.GroupBaroclinic.Text = "Baroclinic"
        '
        'RampStart
        '
        Me.RampStart.CustomFormat = "dd-MMM-yyyy HH:mm:ss"
        Me.RampStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.RampStart.Location = New System.Drawing.Point(208, 72)
        Me.RampStart.Name = "RampStart"
        Me.RampStart.ShowUpDown = True
        Me.RampStart.Size = New System.Drawing.Size(136, 20)
        Me.RampStart.TabIndex = 28
        Me.RampStart.Value = New Date(2002, 10, 31, 12, 0, 0, 0)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(40, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 23)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Ramp Start"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(160, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 23)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Inertial Periods"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtInertialPeriods
        '
        Me.txtInertialPeriods.Location = New System.Drawing.Point(248, 40)
        Me.txtInertialPeriods.Name = "txtInertialPeriods"
        Me.txtInertialPeriods.Size = New System.Drawing.Size(40, 20)
        Me.txtInertialPeriods.TabIndex = 2
        Me.txtInertialPeriods.Text = "1.0"
        Me.txtInertialPeriods.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkBaroclinicRamp
        '
        Me.chkBaroclinicRamp.Location = New System.Drawing.Point(16, 40)
        Me.chkBaroclinicRamp.Name = "chkBaroclinicRamp"
        Me.chkBaroclinicRamp.Size = New System.Drawing.Size(128, 24)
        Me.chkBaroclinicRamp.TabIndex = 1
        Me.chkBaroclinicRamp.Text = "Ramp"
        '
        'chkBoundaryBaroclinic
        '
        Me.chkBoundaryBaroclinic.Checked = True
        Me.chkBoundaryBaroclinic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBoundaryBaroclinic.Location = New System.Drawing.Point(16, 16)
        Me.chkBoundaryBaroclinic.Name = "chkBoundaryBaroclinic"
        Me.chkBoundaryBaroclinic.Size = New System.Drawing.Size(128, 24)
        Me.chkBoundaryBaroclinic.TabIndex = 0
        Me.chkBoundaryBaroclinic.Text = "Boundary Baroclinic"
        '
        'chkEnteringWave
        '
        Me.chkEnteringWave.Location = New System.Drawing.Point(112, 8)
        Me.chkEnteringWave.Name = "chkEnteringWave"
        Me.chkEnteringWave.TabIndex = 6
        Me.chkEnteringWave.Text = "Entering Wave"
        '
        'chkTide
        '
        Me.chkTide.Location = New System.Drawing.Point(16, 8)
        Me.chkTide.Name = "chkTide"
        Me.chkTide.Size = New System.Drawing.Size(72, 24)
        Me.chkTide.TabIndex = 5
        Me.chkTide.Text = "Tide"
        '
        'TabNumerical
        '
        Me.TabNumerical.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label22, Me.txtBiharmonicCoef, Me.chkBiharmonic, Me.chkConservativeHorDiff, Me.chkImplicitHorAdv, Me.Upstream, Me.ComboUpstream, Me.Label4, Me.ComboDiscretization, Me.Label3, Me.txtImplicitVertDiffusion, Me.Label2, Me.txtImplicitVertAdvection, Me.Label1, Me.txtUpStream_CenterDif, Me.Label24, Me.ComboLocalSolution})
        Me.TabNumerical.Location = New System.Drawing.Point(4, 22)
        Me.TabNumerical.Name = "TabNumerical"
        Me.TabNumerical.Size = New System.Drawing.Size(376, 334)
        Me.TabNumerical.TabIndex = 3
        Me.TabNumerical.Text = "Numerical"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(32, 272)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(96, 23)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "Biharmonic Coef. "
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBiharmonicCoef
        '
        Me.txtBiharmonicCoef.Location = New System.Drawing.Point(128, 272)
        Me.txtBiharmonicCoef.Name = "txtBiharmonicCoef"
        Me.txtBiharmonicCoef.Size = New System.Drawing.Size(40, 20)
        Me.txtBiharmonicCoef.TabIndex = 13
        Me.txtBiharmonicCoef.Text = "1e9"
        Me.txtBiharmonicCoef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkBiharmonic
        '
        Me.chkBiharmonic.Location = New System.Drawing.Point(16, 240)
        Me.chkBiharmonic.Name = "chkBiharmonic"
        Me.chkBiharmonic.Size = New System.Drawing.Size(80, 24)
        Me.chkBiharmonic.TabIndex = 12
        Me.chkBiharmonic.Text = "Biharmonic"
        '
        'chkConservativeHorDiff
        '
        Me.chkConservativeHorDiff.Location = New System.Drawing.Point(16, 208)
        Me.chkConservativeHorDiff.Name = "chkConservativeHorDiff"
        Me.chkConservativeHorDiff.Size = New System.Drawing.Size(200, 24)
        Me.chkConservativeHorDiff.TabIndex = 11
        Me.chkConservativeHorDiff.Text = "Conservative Horizontal Diffusion"
        '
        'chkImplicitHorAdv
        '
        Me.chkImplicitHorAdv.Location = New System.Drawing.Point(16, 176)
        Me.chkImplicitHorAdv.Name = "chkImplicitHorAdv"
        Me.chkImplicitHorAdv.Size = New System.Drawing.Size(168, 24)
        Me.chkImplicitHorAdv.TabIndex = 10
        Me.chkImplicitHorAdv.Text = "Implicit Horizontal Advection"
        '
        'Upstream
        '
        Me.Upstream.Location = New System.Drawing.Point(16, 144)
        Me.Upstream.Name = "Upstream"
        Me.Upstream.Size = New System.Drawing.Size(136, 23)
        Me.Upstream.TabIndex = 9
        Me.Upstream.Text = "Horizontal Upstream"
        Me.Upstream.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboUpstream
        '
        Me.ComboUpstream.Items.AddRange(New Object() {"Upwind", "Quick"})
        Me.ComboUpstream.Location = New System.Drawing.Point(160, 144)
        Me.ComboUpstream.Name = "ComboUpstream"
        Me.ComboUpstream.Size = New System.Drawing.Size(80, 21)
        Me.ComboUpstream.TabIndex = 8
        Me.ComboUpstream.Text = "Upwind"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 23)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Discretization"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboDiscretization
        '
        Me.ComboDiscretization.Items.AddRange(New Object() {"1", "2"})
        Me.ComboDiscretization.Location = New System.Drawing.Point(160, 112)
        Me.ComboDiscretization.Name = "ComboDiscretization"
        Me.ComboDiscretization.Size = New System.Drawing.Size(40, 21)
        Me.ComboDiscretization.TabIndex = 6
        Me.ComboDiscretization.Text = "2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 23)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Vertical Implicit Diffusion"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtImplicitVertDiffusion
        '
        Me.txtImplicitVertDiffusion.Location = New System.Drawing.Point(160, 80)
        Me.txtImplicitVertDiffusion.Name = "txtImplicitVertDiffusion"
        Me.txtImplicitVertDiffusion.Size = New System.Drawing.Size(40, 20)
        Me.txtImplicitVertDiffusion.TabIndex = 4
        Me.txtImplicitVertDiffusion.Text = "1.0"
        Me.txtImplicitVertDiffusion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Vertical Implicit Advection"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtImplicitVertAdvection
        '
        Me.txtImplicitVertAdvection.Location = New System.Drawing.Point(160, 48)
        Me.txtImplicitVertAdvection.Name = "txtImplicitVertAdvection"
        Me.txtImplicitVertAdvection.Size = New System.Drawing.Size(40, 20)
        Me.txtImplicitVertAdvection.TabIndex = 2
        Me.txtImplicitVertAdvection.Text = "1.0"
        Me.txtImplicitVertAdvection.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Horizontal Up Center"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUpStream_CenterDif
        '
        Me.txtUpStream_CenterDif.Location = New System.Drawing.Point(160, 16)
        Me.txtUpStream_CenterDif.Name = "txtUpStream_CenterDif"
        Me.txtUpStream_CenterDif.Size = New System.Drawing.Size(40, 20)
        Me.txtUpStream_CenterDif.TabIndex = 0
        Me.txtUpStream_CenterDif.Text = "1.0"
        Me.txtUpStream_CenterDif.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(232, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 23)
        Me.Label24.TabIndex = 30
        Me.Label24.Text = "Local Solution"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboLocalSolution
        '
        Me.ComboLocalSolution.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.ComboLocalSolution.Location = New System.Drawing.Point(320, 16)
        Me.ComboLocalSolution.Name = "ComboLocalSolution"
        Me.ComboLocalSolution.Size = New System.Drawing.Size(40, 21)
        Me.ComboLocalSolution.TabIndex = 29
        Me.ComboLocalSolution.Text = "1"
        '
        'TabOutput
        '
        Me.TabOutput.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkBoxTimeSeries, Me.btnBrowseBoxFlux, Me.txtBoxFluxFile, Me.chkBoxFluxes, Me.btnBrowseStatistic, Me.txtStatisticFile, Me.chkStatistics, Me.chkRecording, Me.chkResidual, Me.chkEnergy, Me.chkHDF, Me.chkTimeSerie, Me.ButtonOutputOptions})
        Me.TabOutput.Location = New System.Drawing.Point(4, 22)
        Me.TabOutput.Name = "TabOutput"
        Me.TabOutput.Size = New System.Drawing.Size(376, 334)
        Me.TabOutput.TabIndex = 1
        Me.TabOutput.Text = "Output"
        '
        'chkBoxTimeSeries
        '
        Me.chkBoxTimeSeries.Location = New System.Drawing.Point(104, 256)
        Me.chkBoxTimeSeries.Name = "chkBoxTimeSeries"
        Me.chkBoxTimeSeries.Size = New System.Drawing.Size(112, 24)
        Me.chkBoxTimeSeries.TabIndex = 37
        Me.chkBoxTimeSeries.Text = "Box Time Series"
        '
        'btnBrowseBoxFlux
        '
        Me.btnBrowseBoxFlux.Enabled = False
        Me.btnBrowseBoxFlux.Location = New System.Drawing.Point(296, 224)
        Me.btnBrowseBoxFlux.Name = "btnBrowseBoxFlux"
        Me.btnBrowseBoxFlux.TabIndex = 36
        Me.btnBrowseBoxFlux.Text = "Browse..."
        '
        'txtBoxFluxFile
        '
        Me.txtBoxFluxFile.Enabled = False
        Me.txtBoxFluxFile.Location = New System.Drawing.Point(104, 224)
        Me.txtBoxFluxFile.Name = "txtBoxFluxFile"
        Me.txtBoxFluxFile.Size = New System.Drawing.Size(184, 20)
        Me.txtBoxFluxFile.TabIndex = 35
        Me.txtBoxFluxFile.Text = ""
        '
        'chkBoxFluxes
        '
        Me.chkBoxFluxes.Location = New System.Drawing.Point(16, 224)
        Me.chkBoxFluxes.Name = "chkBoxFluxes"
        Me.chkBoxFluxes.Size = New System.Drawing.Size(80, 24)
        Me.chkBoxFluxes.TabIndex = 34
        Me.chkBoxFluxes.Text = "Box Fluxes"
        '
        'btnBrowseStatistic
        '
        Me.btnBrowseStatistic.Enabled = False
        Me.btnBrowseStatistic.Location = New System.Drawing.Point(296, 184)
        Me.btnBrowseStatistic.Name = "btnBrowseStatistic"
        Me.btnBrowseStatistic.TabIndex = 33
        Me.btnBrowseStatistic.Text = "Browse..."
        '
        'txtStatisticFile
        '
        Me.txtStatisticFile.Enabled = False
        Me.txtStatisticFile.Location = New System.Drawing.Point(104, 184)
        Me.txtStatisticFile.Name = "txtStatisticFile"
        Me.txtStatisticFile.Size = New System.Drawing.Size(184, 20)
        Me.txtStatisticFile.TabIndex = 32
        Me.txtStatisticFile.Text = ""
        '
        'chkStatistics
        '
        Me.chkStatistics.Location = New System.Drawing.Point(16, 184)
        Me.chkStatistics.Name = "chkStatistics"
        Me.chkStatistics.Size = New System.Drawing.Size(64, 24)
        Me.chkStatistics.TabIndex = 31
        Me.chkStatistics.Text = "Statistic"
        '
        'chkRecording
        '
        Me.chkRecording.Location = New System.Drawing.Point(16, 152)
        Me.chkRecording.Name = "chkRecording"
        Me.chkRecording.Size = New System.Drawing.Size(80, 24)
        Me.chkRecording.TabIndex = 30
        Me.chkRecording.Text = "Recording"
        '
        'chkResidual
        '
        Me.chkResidual.Location = New System.Drawing.Point(16, 120)
        Me.chkResidual.Name = "chkResidual"
        Me.chkResidual.Size = New System.Drawing.Size(80, 24)
        Me.chkResidual.TabIndex = 27
        Me.chkResidual.Text = "Residual"
        '
        'chkEnergy
        '
        Me.chkEnergy.Location = New System.Drawing.Point(16, 88)
        Me.chkEnergy.Name = "chkEnergy"
        Me.chkEnergy.Size = New System.Drawing.Size(64, 24)
        Me.chkEnergy.TabIndex = 26
        Me.chkEnergy.Text = "Energy"
        '
        'chkHDF
        '
        Me.chkHDF.Location = New System.Drawing.Point(16, 48)
        Me.chkHDF.Name = "chkHDF"
        Me.chkHDF.Size = New System.Drawing.Size(136, 35)
        Me.chkHDF.TabIndex = 25
        Me.chkHDF.Text = "Outputs in HDF format"
        '
        'chkTimeSerie
        '
        Me.chkTimeSerie.Location = New System.Drawing.Point(16, 16)
        Me.chkTimeSerie.Name = "chkTimeSerie"
        Me.chkTimeSerie.Size = New System.Drawing.Size(120, 32)
        Me.chkTimeSerie.TabIndex = 24
        Me.chkTimeSerie.Text = "Output time series"
        '
        'ButtonOutputOptions
        '
        Me.ButtonOutputOptions.Location = New System.Drawing.Point(160, 32)
        Me.ButtonOutputOptions.Name = "ButtonOutputOptions"
        Me.ButtonOutputOptions.Size = New System.Drawing.Size(72, 24)
        Me.ButtonOutputOptions.TabIndex = 23
        Me.ButtonOutputOptions.Text = "Edit..."
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "dat"
        Me.OpenFileDialog1.Filter = "Statistic Files|*.dat|All Files|*.*"
        Me.OpenFileDialog1.RestoreDirectory = True
        Me.OpenFileDialog1.Title = "Choose Statics File..."
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.DefaultExt = "dat"
        Me.OpenFileDialog2.Filter = "Boxes Files|*.dat|All Files|*.*"
        Me.OpenFileDialog2.RestoreDirectory = True
        Me.OpenFileDialog2.Title = "Choose Boxes File..."
        '
        'chkBrforce
        '
        Me.chkBrforce.Location = New System.Drawing.Point(256, 32)
        Me.chkBrforce.Name = "chkBrforce"
        Me.chkBrforce.TabIndex = 27
        Me.chkBrforce.Text = "BR Force"
        '
        'btnBrowseTLAG
        '
        Me.btnBrowseTLAG.Enabled = False
        Me.btnBrowseTLAG.Location = New System.Drawing.Point(288, 232)
        Me.btnBrowseTLAG.Name = "btnBrowseTLAG"
        Me.btnBrowseTLAG.TabIndex = 35
        Me.btnBrowseTLAG.Text = "Browse..."
        '
        'txtTLAGFile
        '
        Me.txtTLAGFile.Enabled = False
        Me.txtTLAGFile.Location = New System.Drawing.Point(120, 232)
        Me.txtTLAGFile.Name = "txtTLAGFile"
        Me.txtTLAGFile.Size = New System.Drawing.Size(160, 20)
        Me.txtTLAGFile.TabIndex = 34
        Me.txtTLAGFile.Text = ""
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(16, 232)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(88, 23)
        Me.Label25.TabIndex = 36
        Me.Label25.Text = "TLAG File"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkMissingNull
        '
        Me.chkMissingNull.Location = New System.Drawing.Point(16, 264)
        Me.chkMissingNull.Name = "chkMissingNull"
        Me.chkMissingNull.TabIndex = 37
        Me.chkMissingNull.Text = "Missing Null"
        '
        'chkDeadZone
        '
        Me.chkDeadZone.Location = New System.Drawing.Point(16, 296)
        Me.chkDeadZone.Name = "chkDeadZone"
        Me.chkDeadZone.TabIndex = 38
        Me.chkDeadZone.Text = "Dead Zone"
        '
        'btnBrowseDeadZone
        '
        Me.btnBrowseDeadZone.Enabled = False
        Me.btnBrowseDeadZone.Location = New System.Drawing.Point(288, 296)
        Me.btnBrowseDeadZone.Name = "btnBrowseDeadZone"
        Me.btnBrowseDeadZone.TabIndex = 40
        Me.btnBrowseDeadZone.Text = "Browse..."
        '
        'txtDeadZoneFile
        '
        Me.txtDeadZoneFile.Enabled = False
        Me.txtDeadZoneFile.Location = New System.Drawing.Point(120, 296)
        Me.txtDeadZoneFile.Name = "txtDeadZoneFile"
        Me.txtDeadZoneFile.Size = New System.Drawing.Size(160, 20)
        Me.txtDeadZoneFile.TabIndex = 39
        Me.txtDeadZoneFile.Text = ""
        '
        'OpenFileDeadZone
        '
        Me.OpenFileDeadZone.DefaultExt = "dat"
        Me.OpenFileDeadZone.Filter = "Deadzone Files|*.dat|All Files|*.*"
        Me.OpenFileDeadZone.RestoreDirectory = True
        Me.OpenFileDeadZone.Title = "Choose Dead Zone File..."
        '
        'OpenFileTLAG
        '
        Me.OpenFileTLAG.DefaultExt = "dat"
        Me.OpenFileTLAG.Filter = "TLAG Files|*.dat|All Files|*.*"
        Me.OpenFileTLAG.RestoreDirectory = True
        Me.OpenFileTLAG.Title = "Choose TLAG File..."
        '
        'Hydrodynamic
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(402, 407)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabColl, Me.ButtonCancel, Me.ButtonOK})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Hydrodynamic"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Hydrodynamic"
        Me.TabColl.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        Me.TabInitial.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabBoundary.ResumeLayout(False)
        Me.GroupBaroclinic.ResumeLayout(False)
        Me.TabNumerical.ResumeLayout(False)
        Me.TabOutput.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
