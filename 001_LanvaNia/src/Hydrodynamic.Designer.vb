Partial Class Hydrodynamic
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    Friend WithEvents chkVolumeVariation As System.Windows.Forms.CheckBox
    Friend WithEvents chkHorizontalAdv As System.Windows.Forms.CheckBox
    Friend WithEvents chkHorizontalDiff As System.Windows.Forms.CheckBox
    Friend WithEvents TabInitial As System.Windows.Forms.TabPage
    Friend WithEvents GroupBaroclinic As System.Windows.Forms.GroupBox
    Friend WithEvents chkBoundaryBaroclinic As System.Windows.Forms.CheckBox
    Friend WithEvents chkBaroclinicRamp As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtInertialPeriods As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents RampStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkVerticalAdvection As System.Windows.Forms.CheckBox
    Friend WithEvents chkVerticalDiffusion As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnergy As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboVelTangentialBoundary As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboVelNormalBoundary As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtWindSmoothPeriod As System.Windows.Forms.TextBox
    Friend WithEvents chkWind As System.Windows.Forms.CheckBox
    Friend WithEvents chkTidePotencial As System.Windows.Forms.CheckBox
    Friend WithEvents chkWaterDischarges As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBarotropicRadiation As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkAtmPressure As System.Windows.Forms.CheckBox
    Friend WithEvents chkSurfaceWaterFlux As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtInitialVelV As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtInitialVelU As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtInitialElevationValue As System.Windows.Forms.TextBox
    Friend WithEvents chkInitialElevation As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkRelaxation As System.Windows.Forms.CheckBox
    Friend WithEvents chkImplicitHorAdv As System.Windows.Forms.CheckBox
    Friend WithEvents chkMomentumDischarge As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkResidual As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecording As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatisticFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseStatistic As System.Windows.Forms.Button
    Friend WithEvents btnBrowseBoxFlux As System.Windows.Forms.Button
    Friend WithEvents txtBoxFluxFile As System.Windows.Forms.TextBox
    Friend WithEvents chkBoxFluxes As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxTimeSeries As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtWaveDirection As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtMinVelocity As System.Windows.Forms.TextBox
    Friend WithEvents txtMinComponent As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkNullBoundaryHorAdv As System.Windows.Forms.CheckBox
    Friend WithEvents txtSlowStart As System.Windows.Forms.TextBox
    Friend WithEvents txtVminChezy As System.Windows.Forms.TextBox
    Friend WithEvents txtHminAdvection As System.Windows.Forms.TextBox
    Friend WithEvents txtHminChezy As System.Windows.Forms.TextBox
    Friend WithEvents chkLocalDensity As System.Windows.Forms.CheckBox
    Friend WithEvents chkCycleBoundary As System.Windows.Forms.CheckBox
    Friend WithEvents chkCycleBoundaryExplicit As System.Windows.Forms.CheckBox
    Friend WithEvents chkSubmodel As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents chkBiharmonic As System.Windows.Forms.CheckBox
    Friend WithEvents chkConservativeHorDiff As System.Windows.Forms.CheckBox
    Friend WithEvents txtBiharmonicCoef As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ComboBaroclinicRadiation As System.Windows.Forms.ComboBox
    Friend WithEvents ComboLocalSolution As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents chkBottomWaterFlux As System.Windows.Forms.CheckBox
    Friend WithEvents chkNonHydrostatic As System.Windows.Forms.CheckBox
    Friend WithEvents chkSlipping As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatistics As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtTLAGFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseTLAG As System.Windows.Forms.Button
    Friend WithEvents chkBrforce As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileTLAG As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDeadZone As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtDeadZoneFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseDeadZone As System.Windows.Forms.Button
    Friend WithEvents chkDeadZone As System.Windows.Forms.CheckBox
    Friend WithEvents chkMissingNull As System.Windows.Forms.CheckBox

#End Region

End Class
