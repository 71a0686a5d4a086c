' Edits one settings file for a hydrodynamic run, where each setting is a named key such as
' BAROCLINIC or OUTPUT_TIME, through check boxes, combo boxes, text boxes and the OutputOptions
' dialog. The path given to the constructor is kept in DataFile. On Load, ReadDataFile fills the
' controls from that file through EnterData. ButtonOK rewrites the file from the controls through
' OutData. Both methods walk the keys in the same order and under the same conditions, so a key
' written only in some cases is read back only in those cases. The CheckedChanged handlers enable
' or disable the controls that depend on a check box.
Partial Public Class Hydrodynamic
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Load handler reads DataFile, so the path has to be stored here, before the form is
    ''' shown.
    ''' </summary>
    Public Sub New(ByVal DF As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        DataFile = DF
    End Sub

    ''' <summary>
    ''' Runs once when the form first loads, so the controls show the file's values before the user
    ''' sees them.
    ''' </summary>
    Private Sub Hydrodynamic_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ReadDataFile()
        Catch ex As Exception
            ' An exception from any step is reported with the file path and the form still opens.
            ' Controls filled before the failure keep the values they were given, and the rest
            ' keep what they held.
            MsgBox("Error Reading " & DataFile, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Reads the Data File into the form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadDataFile()
        ' With no file, every control keeps its designer value. Pressing OK then creates the file
        ' from those values.
        If Not IO.File.Exists(DataFile) Then Exit Sub

        ' Each Get call below passes a control property along with its key. Read order matters,
        ' because later conditions test controls that earlier keys have just set.
        Dim IData As EnterData = New EnterData(DataFile)

        ' ReadString and NumLines are used only for the keys that are read with a line count.
        Dim ReadString As String
        Dim NumLines As Int32

        With IData

            .GetDataLog("BAROCLINIC", Me.chkBaroclinic.Checked)
            .GetDataLog("CONTINUOUS", Me.chkContinous.Checked)
            .GetDataLog("TIDE", Me.chkTide.Checked)

            .GetDataLog("ENTERING_WAVE", Me.chkEnteringWave.Checked)
            .GetDataStr("RADIATION", Me.ComboBarotropicRadiation.Text)

            ' This test sees the RADIATION value read just above, so that key must stay before it.
            ' "1" brings in WAVE_DIRECTION, "1" or "2" brings in the two minimum keys, and "3"
            ' brings in TLAG_FILE near the end.
            If Me.ComboBarotropicRadiation.Text = "1" Then
                .GetDataStr("WAVE_DIRECTION", Me.txtWaveDirection.Text)
            End If

            If Me.ComboBarotropicRadiation.Text = "1" Or Me.ComboBarotropicRadiation.Text = "2" Then
                .GetDataStr("MIN_VELOCITY", Me.txtMinVelocity.Text)
                .GetDataStr("MIN_COMPONENT", Me.txtMinComponent.Text)
            End If

            .GetDataLog("WATER_DISCHARGES", Me.chkWaterDischarges.Checked)

            .GetDataLog("RESIDUAL", Me.chkResidual.Checked)
            .GetDataLog("ENERGY", Me.chkEnergy.Checked)

            .GetDataStr("UP_CENTER", Me.txtUpStream_CenterDif.Text)
            .GetDataStr("IMPLICIT_VERTADVECTION", Me.txtImplicitVertAdvection.Text)
            .GetDataStr("IMPLICIT_VERTDIFFUSION", Me.txtImplicitVertDiffusion.Text)

            .GetDataStr("DISCRETIZATION", Me.ComboDiscretization.Text)
            .GetDataStr("UPSTREAM", Me.ComboUpstream.Text)

            .GetDataLog("TIME_SERIE", Me.chkTimeSerie.Checked)
            .GetDataStr("EVOLUTION", Me.ComboEvolution.Text)

            .GetDataLog("CORIOLIS", Me.chkCoriolis.Checked)
            .GetDataLog("VOLUMEVARIATION", Me.chkVolumeVariation.Checked)
            .GetDataLog("HORIZONTALADVECTION", Me.chkHorizontalAdv.Checked)
            .GetDataLog("HORIZONTALDIFFUSION", Me.chkHorizontalDiff.Checked)
            .GetDataLog("INITIAL_ELEVATION", Me.chkInitialElevation.Checked)
            ' INITIAL_ELEVATION_VALUE is read only when the flag came back ticked. Otherwise the
            ' text box keeps its earlier text, which WriteDataFile then leaves out of the file.
            If Me.chkInitialElevation.Checked = True Then
                .GetDataStr("INITIAL_ELEVATION_VALUE", Me.txtInitialElevationValue.Text)
            End If
            .GetDataStr("INITIAL_VEL_U", Me.txtInitialVelU.Text)
            .GetDataStr("INITIAL_VEL_V", Me.txtInitialVelV.Text)

            ' The ramp keys nest three levels deep. For example, with BAROCLINIC and RAMP ticked
            ' but CONTINUOUS not, INERTIAL_PERIODS is read and RAMP_START is skipped. This relies
            ' on CONTINUOUS having been read near the top.
            If Me.chkBaroclinic.Checked = True Then
                .GetDataLog("BOUNDARYBAROCLINIC", Me.chkBoundaryBaroclinic.Checked)
                .GetDataLog("RAMP", Me.chkBaroclinicRamp.Checked)

                If Me.chkBaroclinicRamp.Checked Then
                    .GetDataStr("INERTIAL_PERIODS", Me.txtInertialPeriods.Text)

                    If Me.chkContinous.Checked = True Then
                        ' RAMP_START is read as a time into the date picker's Value, not as text.
                        .GetDataTime("RAMP_START", Me.RampStart.Value)
                    End If

                End If
            End If

            .GetDataLog("VERTICALADVECTION", Me.chkVerticalAdvection.Checked)
            .GetDataLog("VERTICALDIFFUSION", Me.chkVerticalDiffusion.Checked)

            .GetDataStr("VELTANGENTIALBOUNDARY", Me.ComboVelTangentialBoundary.Text)
            .GetDataStr("VELNORMALBOUNDARY", Me.ComboVelNormalBoundary.Text)
            .GetDataLog("NULL_BOUND_HORADV", Me.chkNullBoundaryHorAdv.Checked)

            .GetDataLog("TIDEPOTENTIAL", Me.chkTidePotencial.Checked)
            .GetDataLog("WIND", Me.chkWind.Checked)
            ' WIND is read just above, so its smoothing period is taken only for a file that has
            ' wind turned on.
            If Me.chkWind.Checked Then
                .GetDataStr("WIND_SMOOTH_PERIOD", Me.txtWindSmoothPeriod.Text)
            End If

            .GetDataLog("ATM_PRESSURE", Me.chkAtmPressure.Checked)
            .GetDataLog("SURFACEWATERFLUX", Me.chkSurfaceWaterFlux.Checked)
            .GetDataStr("HMIN_CHEZY", Me.txtHminChezy.Text)
            .GetDataStr("VMIN_CHEZY", Me.txtVminChezy.Text)

            .GetDataLog("DATA_ASSIMILATION", Me.chkRelaxation.Checked)
            .GetDataLog("IMPLICIT_HORADVECTION", Me.chkImplicitHorAdv.Checked)
            .GetDataLog("RECORDING", Me.chkRecording.Checked)
            .GetDataLog("MOMENTUM_DISCHARGE", Me.chkMomentumDischarge.Checked)


            .GetDataStr("SLOWSTART", Me.txtSlowStart.Text)
            .GetDataStr("HMIN_ADVECTION", Me.txtHminAdvection.Text)
            .GetDataLog("LOCAL_DENSITY", Me.chkLocalDensity.Checked)

            .GetDataLog("CYCLIC_BOUNDARY", Me.chkCycleBoundary.Checked)
            ' CYCLE_BOUND_EXPLICIT depends on CYCLIC_BOUNDARY, which is read on the line before.
            If Me.chkCycleBoundary.Checked = True Then
                .GetDataLog("CYCLE_BOUND_EXPLICIT", Me.chkCycleBoundaryExplicit.Checked)
            End If

            .GetDataLog("CONSERVATIVE_HOR_DIF", Me.chkConservativeHorDiff.Checked)

            .GetDataLog("BIHARMONIC", Me.chkBiharmonic.Checked)
            ' BIHARMONIC_COEF is read whatever the BIHARMONIC flag says. Its text box is only
            ' enabled or disabled by chkBiharmonic_CheckedChanged.
            .GetDataStr("BIHARMONIC_COEF", Me.txtBiharmonicCoef.Text)

            .GetDataLog("SUBMODEL", Me.chkSubmodel.Checked)
            .GetDataLog("MISSING_NULL", Me.chkMissingNull.Checked)

            .GetDataLog("DEADZONE", Me.chkDeadZone.Checked)
            ' Like the statistics file below, the dead zone path is read only when its flag is
            ' ticked.
            If Me.chkDeadZone.Checked = True Then
                .GetDataStr("DEADZONE_FILE", Me.txtDeadZoneFile.Text)
            End If
            .GetDataStr("BAROCLINIC_RADIATION", Me.ComboBaroclinicRadiation.Text)
            .GetDataStr("LOCAL_SOLUTION", Me.ComboLocalSolution.Text)

            .GetDataLog("BOTTOMWATERFLUX", Me.chkBottomWaterFlux.Checked)

            .GetDataLog("SLIPPING_CONDITION", Me.chkSlipping.Checked)

            .GetDataLog("NONHYDROSTATIC", Me.chkNonHydrostatic.Checked)
            .GetDataLog("STATISTICS", Me.chkStatistics.Checked)
            If Me.chkStatistics.Checked Then
                .GetDataStr("STATISTICS_FILE", Me.txtStatisticFile.Text)
            End If
            ' BOXFLUXES has no checkbox key of its own. The key with a non-empty path ticks
            ' chkBoxFluxes, and that change enables the box controls through its handler; without
            ' it the box is unticked, whatever the path box still holds from an earlier opening.
            ' BOX_TIME_SERIE is read only when there is a path.
            .GetDataStr("BOXFLUXES", Me.txtBoxFluxFile.Text, , NumLines)
            Me.chkBoxFluxes.Checked = False
            If NumLines = 1 And Me.txtBoxFluxFile.Text <> "" Then
                Me.chkBoxFluxes.Checked = True
                .GetDataLog("BOX_TIME_SERIE", Me.chkBoxTimeSeries.Checked)
            End If

            ' DT_OUTPUT_TIME goes into the OutputOptions dialog, not this form. It depends on
            ' TIME_SERIE, which was read earlier.
            If Me.chkTimeSerie.Checked = True Then
                .GetDataStr("DT_OUTPUT_TIME", Me.OutputOptions.txtDTOutputTime.Text)
            End If

            ' OUTPUT_TIME is read with a line count, as BOXFLUXES is. NumLines = 1 means the key
            ' was found, and it turns on HDF output. The value is split at its first space: "0 3600"
            ' gives the first time "0" and the interval "3600", and Trim drops any extra spaces. A
            ' value with no space gives the first time alone and an empty interval.
            .GetDataStr("OUTPUT_TIME", ReadString, , NumLines)
            ' When OUTPUT_TIME is absent, chkHDF and both HDF fields keep whatever they already
            ' held.
            If NumLines = 1 Then
                Me.chkHDF.Checked = True
                Me.OutputOptions.txtHDFFirst.Text = ReadString.Substring(0, (ReadString & " ").IndexOf(" "))
                Me.OutputOptions.txtHDFDT.Text = Trim(ReadString.Substring((ReadString & " ").IndexOf(" ")))
            End If

            ' TLAG_FILE is the one key tied to radiation option "3". It is read last among the
            ' conditional keys, after RADIATION has long been set.
            If Me.ComboBarotropicRadiation.Text = "3" Then
                .GetDataStr("TLAG_FILE", Me.txtTLAGFile.Text)
            End If

            ' BRFORCE is read unconditionally and closes the read, matching its place at the end
            ' of WriteDataFile.
            .GetDataLog("BRFORCE", Me.chkBrforce.Checked)

        End With


    End Sub

    ''' <summary>
    ''' The old file is deleted before writing, so the new file holds only the keys written on this
    ''' pass. A key skipped under the current settings, such as WAVE_DIRECTION when RADIATION is not
    ''' "1", disappears from the file.
    ''' </summary>
    Private Sub WriteDataFile()
        If IO.File.Exists(DataFile) Then
            IO.File.Delete(DataFile)
        End If

        ' OutData writes one key per WriteDataLine call, in the same order ReadDataFile reads
        ' them, with values taken from Checked, Text or Value.
        Dim O As OutData = New OutData(DataFile)

        With O

            .WriteDataLine("BAROCLINIC", Me.chkBaroclinic.Checked)
            .WriteDataLine("CONTINUOUS", Me.chkContinous.Checked)
            .WriteDataLine("TIDE", Me.chkTide.Checked)
            .WriteDataLine("ENTERING_WAVE", Me.chkEnteringWave.Checked)
            .WriteDataLine("RADIATION", Me.ComboBarotropicRadiation.Text)
            ' These radiation conditions repeat the ones in ReadDataFile exactly. Changing one
            ' side alone would lose a value when the file is saved and reopened.
            If Me.ComboBarotropicRadiation.Text = "1" Then
                .WriteDataLine("WAVE_DIRECTION", Me.txtWaveDirection.Text)
            End If

            If Me.ComboBarotropicRadiation.Text = "1" Or Me.ComboBarotropicRadiation.Text = "2" Then
                .WriteDataLine("MIN_VELOCITY", Me.txtMinVelocity.Text)
                .WriteDataLine("MIN_COMPONENT", Me.txtMinComponent.Text)
            End If

            .WriteDataLine("WATER_DISCHARGES", Me.chkWaterDischarges.Checked)

            .WriteDataLine("RESIDUAL", Me.chkResidual.Checked)
            .WriteDataLine("ENERGY", Me.chkEnergy.Checked)

            .WriteDataLine("UP_CENTER", Me.txtUpStream_CenterDif.Text)
            .WriteDataLine("IMPLICIT_VERTADVECTION", Me.txtImplicitVertAdvection.Text)
            .WriteDataLine("IMPLICIT_VERTDIFFUSION", Me.txtImplicitVertDiffusion.Text)

            .WriteDataLine("DISCRETIZATION", Me.ComboDiscretization.Text)
            .WriteDataLine("UPSTREAM", Me.ComboUpstream.Text)

            .WriteDataLine("TIME_SERIE", Me.chkTimeSerie.Checked)
            .WriteDataLine("EVOLUTION", Me.ComboEvolution.Text)

            .WriteDataLine("CORIOLIS", Me.chkCoriolis.Checked)
            .WriteDataLine("VOLUMEVARIATION", Me.chkVolumeVariation.Checked)
            .WriteDataLine("HORIZONTALADVECTION", Me.chkHorizontalAdv.Checked)
            .WriteDataLine("HORIZONTALDIFFUSION", Me.chkHorizontalDiff.Checked)
            .WriteDataLine("INITIAL_ELEVATION", Me.chkInitialElevation.Checked)
            If Me.chkInitialElevation.Checked Then
                .WriteDataLine("INITIAL_ELEVATION_VALUE", Me.txtInitialElevationValue.Text)
            End If
            .WriteDataLine("INITIAL_VEL_U", Me.txtInitialVelU.Text)
            .WriteDataLine("INITIAL_VEL_V", Me.txtInitialVelV.Text)

            ' The ramp keys use the same three-level nesting as in ReadDataFile: BAROCLINIC, then
            ' RAMP, then CONTINUOUS for RAMP_START.
            If Me.chkBaroclinic.Checked Then
                .WriteDataLine("BOUNDARYBAROCLINIC", Me.chkBoundaryBaroclinic.Checked)
                .WriteDataLine("RAMP", Me.chkBaroclinicRamp.Checked)
                If Me.chkBaroclinicRamp.Checked Then
                    .WriteDataLine("INERTIAL_PERIODS", Me.txtInertialPeriods.Text)

                    If Me.chkContinous.Checked = True Then
                        ' RampStart.Value is passed as a date, which is what GetDataTime expects
                        ' back on reading.
                        .WriteDataLine("RAMP_START", Me.RampStart.Value)
                    End If

                End If
            End If

            .WriteDataLine("VERTICALADVECTION", Me.chkVerticalAdvection.Checked)
            .WriteDataLine("VERTICALDIFFUSION", Me.chkVerticalDiffusion.Checked)

            .WriteDataLine("VELTANGENTIALBOUNDARY", Me.ComboVelTangentialBoundary.Text)
            .WriteDataLine("VELNORMALBOUNDARY", Me.ComboVelNormalBoundary.Text)
            .WriteDataLine("NULL_BOUND_HORADV", Me.chkNullBoundaryHorAdv.Checked)

            .WriteDataLine("TIDEPOTENTIAL", Me.chkTidePotencial.Checked)
            .WriteDataLine("WIND", Me.chkWind.Checked)
            If Me.chkWind.Checked Then
                .WriteDataLine("WIND_SMOOTH_PERIOD", Me.txtWindSmoothPeriod.Text)
            End If
            .WriteDataLine("ATM_PRESSURE", Me.chkAtmPressure.Checked)
            .WriteDataLine("SURFACEWATERFLUX", Me.chkSurfaceWaterFlux.Checked)
            .WriteDataLine("HMIN_CHEZY", Me.txtHminChezy.Text)
            .WriteDataLine("VMIN_CHEZY", Me.txtVminChezy.Text)
            .WriteDataLine("DATA_ASSIMILATION", Me.chkRelaxation.Checked)
            .WriteDataLine("IMPLICIT_HORADVECTION", Me.chkImplicitHorAdv.Checked)
            .WriteDataLine("RECORDING", Me.chkRecording.Checked)
            .WriteDataLine("MOMENTUM_DISCHARGE", Me.chkMomentumDischarge.Checked)
            .WriteDataLine("SLOWSTART", Me.txtSlowStart.Text)
            .WriteDataLine("HMIN_ADVECTION", Me.txtHminAdvection.Text)
            .WriteDataLine("LOCAL_DENSITY", Me.chkLocalDensity.Checked)

            .WriteDataLine("CYCLIC_BOUNDARY", Me.chkCycleBoundary.Checked)
            If Me.chkCycleBoundary.Checked = True Then
                .WriteDataLine("CYCLE_BOUND_EXPLICIT", Me.chkCycleBoundaryExplicit.Checked)
            End If

            .WriteDataLine("CONSERVATIVE_HOR_DIF", Me.chkConservativeHorDiff.Checked)

            .WriteDataLine("BIHARMONIC", Me.chkBiharmonic.Checked)
            ' BIHARMONIC_COEF is written even when BIHARMONIC is off, matching its unconditional
            ' read.
            .WriteDataLine("BIHARMONIC_COEF", Me.txtBiharmonicCoef.Text)

            .WriteDataLine("SUBMODEL", Me.chkSubmodel.Checked)
            .WriteDataLine("MISSING_NULL", Me.chkMissingNull.Checked)
            .WriteDataLine("DEADZONE", Me.chkDeadZone.Checked)
            If Me.chkDeadZone.Checked = True Then
                .WriteDataLine("DEADZONE_FILE", Me.txtDeadZoneFile.Text)
            End If
            .WriteDataLine("BAROCLINIC_RADIATION", Me.ComboBaroclinicRadiation.Text)
            .WriteDataLine("LOCAL_SOLUTION", Me.ComboLocalSolution.Text)
            .WriteDataLine("BOTTOMWATERFLUX", Me.chkBottomWaterFlux.Checked)
            .WriteDataLine("SLIPPING_CONDITION", Me.chkSlipping.Checked)
            .WriteDataLine("NONHYDROSTATIC", Me.chkNonHydrostatic.Checked)
            .WriteDataLine("STATISTICS", Me.chkStatistics.Checked)
            If Me.chkStatistics.Checked Then
                .WriteDataLine("STATISTICS_FILE", Me.txtStatisticFile.Text)
            End If
            ' Box keys are written only when chkBoxFluxes is ticked and the path is non-empty.
            If Me.chkBoxFluxes.Checked And Me.txtBoxFluxFile.Text <> "" Then
                .WriteDataLine("BOXFLUXES", Me.txtBoxFluxFile.Text)
                .WriteDataLine("BOX_TIME_SERIE", Me.chkBoxTimeSeries.Checked)
            End If

            ' TIME_SERIE decides whether the interval from the OutputOptions dialog is saved.
            If Me.chkTimeSerie.Checked = True Then
                .WriteDataLine("DT_OUTPUT_TIME", Me.OutputOptions.txtDTOutputTime.Text)
            End If

            If Me.chkHDF.Checked = True Then
                ' The first time and the interval are joined with one space, which ReadDataFile
                ' splits apart again. For example, "0" and "3600" give "0 3600". An empty interval
                ' gives "0 ", which reads back as "0" and an empty interval.
                .WriteDataLine("OUTPUT_TIME", Me.OutputOptions.txtHDFFirst.Text & " " & Me.OutputOptions.txtHDFDT.Text)
            End If

            ' Only radiation option "3" writes TLAG_FILE, as in ReadDataFile.
            If Me.ComboBarotropicRadiation.Text = "3" Then
                .WriteDataLine("TLAG_FILE", Me.txtTLAGFile.Text)

            End If

            .WriteDataLine("BRFORCE", Me.chkBrforce.Checked)

            ' Finish is called once, after the last key has been written.
            .Finish()
        End With

    End Sub

    ''' <summary>
    ''' Saves every control to DataFile using the current values. The form's values are not read
    ''' again afterwards.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        WriteDataFile()
    End Sub

    ''' <summary>
    ''' These handlers run only when Checked actually changes. So the enabled state at startup comes
    ''' from the designer until a loaded value differs from the default.
    ''' </summary>
    Private Sub chkWind_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWind.CheckedChanged
        Me.txtWindSmoothPeriod.Enabled = Me.chkWind.Checked
    End Sub

    Private Sub chkBiharmonic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBiharmonic.CheckedChanged
        ' Only the coefficient box follows the flag; the key itself is read and written
        ' regardless.
        Me.txtBiharmonicCoef.Enabled = Me.chkBiharmonic.Checked
    End Sub

    Private Sub chkBaroclinic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBaroclinic.CheckedChanged
        ' One flag enables or disables the whole baroclinic group, which holds the controls for
        ' the nested ramp keys.
        Me.GroupBaroclinic.Enabled = Me.chkBaroclinic.Checked
    End Sub

    Private Sub ButtonOutputOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOutputOptions.Click
        ' The dialog is modal. Its text boxes keep their values after it closes, and both
        ' ReadDataFile and WriteDataFile use them.
        Me.OutputOptions.ShowDialog()
    End Sub


    Private Sub btnBrowseStatistic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseStatistic.Click
        ' A cancelled dialog leaves the current path unchanged.
        If Me.OpenFileDialog1.ShowDialog = DialogResult.OK Then
            Me.txtStatisticFile.Text = Me.OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub btnBrowseBoxFlux_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseBoxFlux.Click
        ' This is a second dialog, separate from the statistics one. The chosen path is saved only
        ' while chkBoxFluxes is ticked.
        If Me.OpenFileDialog2.ShowDialog = DialogResult.OK Then
            Me.txtBoxFluxFile.Text = Me.OpenFileDialog2.FileName
        End If
    End Sub

    Private Sub chkStatistics_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStatistics.CheckedChanged
        ' The browse button is enabled and disabled together with the path box, so a path can only
        ' be picked while statistics are on.
        Me.txtStatisticFile.Enabled = Me.chkStatistics.Checked
        Me.btnBrowseStatistic.Enabled = Me.chkStatistics.Checked
    End Sub

    ''' <summary>
    ''' ReadDataFile first sets chkBoxFluxes to False and then ticks it when a path is found. That
    ''' change fires this handler and enables all three box controls.
    ''' </summary>
    Private Sub chkBoxFluxes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBoxFluxes.CheckedChanged
        ' Habilita ou desabilita o Box Fluxes
        Me.txtBoxFluxFile.Enabled = Me.chkBoxFluxes.Checked
        Me.btnBrowseBoxFlux.Enabled = Me.chkBoxFluxes.Checked
        Me.chkBoxTimeSeries.Enabled = Me.chkBoxFluxes.Checked
    End Sub
End Class
