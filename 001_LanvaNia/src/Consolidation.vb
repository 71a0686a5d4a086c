' Edits a keyword data file for consolidation settings through this form and two dialogs it owns.
' On Load, ReadDataFile fills the form's own controls and controls on the porosity (FillMatrix)
' and OutputOptions dialogs. The buttons show those dialogs modally. Each dialog instance lives in
' a field, so its controls keep their values between showings. ButtonOK rewrites the file from all
' these controls through WriteDataFile.
Option Explicit On
Public Class Consolidation

    ''' <summary>
    ''' Path used by both reading and writing; it stays Nothing when the parameterless constructor
    ''' is used.
    ''' </summary>
    Private DataFile As String
    Private OutputOptions As New OutputOptions
    ''' <summary>
    ''' Created once with the form; WriteDataFile reads its radio buttons and text boxes directly,
    ''' so edits made in the dialog persist until OK.
    ''' </summary>
    Private Porosity As New FillMatrix

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal lDataFile As String)
        DataFile = lDataFile
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Any exception while reading is reported with the file name instead of propagating, so the
    ''' form still opens with whatever values were loaded before the failure.
    ''' </summary>
    Private Sub Consolidation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ReadDataFile()
        Catch ex As Exception
            MsgBox("Error Reading " & DataFile, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Error")
        End Try
    End Sub

    Private Sub ReadDataFile()
        ' A missing file leaves every control at its designer default.
        If Not System.IO.File.Exists(DataFile) Then Exit Sub

        Dim FileEnter As New Mohid_Base.EnterData(DataFile)
        Dim Flag As Integer
        'Global Parameters
        With FileEnter
            ' Control properties passed ByRef are copied back by VB after the call, so each Text
            ' or Checked property receives the value GetDataStr produced.
            .GetDataStr("SEDIMENT_DT", txtDT.Text, 1, 0)
            .GetDataStr("FI_STATIONARY", txtStationary.Text, 1, 0)
            .GetDataStr("DECAYTIME", txtDecay.Text, 1, 0)
            .GetDataStr("TORTUOSITY", txtTortuosity.Text, 1, 0)
            .GetDataStr("PO_OLD", Porosity.RadioOld.Checked, 1, 0)
            ' The method keys are read only when PO_OLD did not check RadioOld; the method string
            ' then selects which radio button and which file and field boxes receive values.
            If Not Porosity.RadioOld.Checked Then
                Dim Answer As String
                .GetDataStr("PO_INITIALIZATION_METHOD", Answer, 1, 0)
                .GetDataStr("PO_DEFAULTVALUE", Porosity.DefaultValue.Value, 1, 0)
                Select Case Answer
                    Case "CONSTANT"
                        Porosity.RadioConstant.Checked = True
                    Case "LAYERS"
                        Porosity.RadioLayers.Checked = True
                        .GetDataStr("PO_FILENAME", Porosity.txtLayersFile.Text, 1, 0)
                        .GetDataStr("PO_LAYERSFIELD", Porosity.txtLayersValues.Text, 1, 0)
                    Case "BOXES"
                        Porosity.RadioBoxes.Checked = True
                        .GetDataStr("PO_FILENAME", Porosity.txtBoxesFile.Text, 1, 0)
                        .GetDataStr("PO_BOXESFIELD", Porosity.txtBoxesValues.Text, 1, 0)
                    Case "FILE"
                        Porosity.RadioFile.Checked = True
                        .GetDataStr("PO_FILENAME", Porosity.txtFile.Text, 1, 0)
                End Select
            End If
            ' Setting Checked raises chkTimeSerie_CheckedChanged, which enables the DT output box.
            .GetDataStr("TIME_SERIE", chkTimeSerie.Checked, 1, 0)
            If chkTimeSerie.Checked Then
                .GetDataStr("DT_OUTPUT_TIME", OutputOptions.txtDTOutputTime.Text, 1, 0)
            End If
            Dim Both As String
            ' Flag is passed ByRef; the HDF option is switched on only when it comes back as 1.
            .GetDataStr("OUTPUT_TIME", Both, 1, Flag)
            If Flag = 1 Then
                chkHDF.Checked = True
                ' Appending a space guarantees IndexOf finds one: "0 3600" yields first "0" and
                ' step "3600", while a lone "0" yields first "0" and an empty step.
                OutputOptions.txtHDFFirst.Text = Both.Substring(0, (Both & " ").IndexOf(" "))
                OutputOptions.txtHDFDT.Text = Trim(Both.Substring((Both & " ").IndexOf(" ")))
            End If
        End With
    End Sub

    Private Sub WriteDataFile()
        ' Any existing file is removed before OutData opens the same path.
        If System.IO.File.Exists(DataFile) Then
            System.IO.File.Delete(DataFile)
        End If
        Dim FileOut As New Mohid_Base.OutData(DataFile)
        'Global Parameters
        With FileOut
            .WriteDataLine("SEDIMENT_DT", txtDT.Text)
            .WriteDataLine("FI_STATIONARY", txtStationary.Text)
            .WriteDataLine("DECAYTIME", txtDecay.Text)
            .WriteDataLine("TORTUOSITY", txtTortuosity.Text)
            ' In this ElseIf chain the first checked radio wins, so at most one porosity block is
            ' written. PO_OLD is written only when true, which is the only case where ReadDataFile
            ' skips the method keys.
            If Porosity.RadioOld.Checked Then
                .WriteDataLine("PO_OLD", Porosity.RadioOld.Checked)
            ElseIf Porosity.RadioConstant.Checked Then
                .WriteDataLine("PO_INITIALIZATION_METHOD", "CONSTANT")
                .WriteDataLine("PO_DEFAULTVALUE", Porosity.DefaultValue.Value)
            ElseIf Porosity.RadioBoxes.Checked Then
                .WriteDataLine("PO_INITIALIZATION_METHOD", "BOXES")
                .WriteDataLine("PO_DEFAULTVALUE", Porosity.DefaultValue.Value)
                .WriteDataLine("PO_FILENAME", Porosity.txtBoxesFile.Text)
                .WriteDataLine("PO_BOXESFIELD", Porosity.txtBoxesValues.Text)
            ElseIf Porosity.RadioLayers.Checked Then
                .WriteDataLine("PO_INITIALIZATION_METHOD", "LAYERS")
                .WriteDataLine("PO_DEFAULTVALUE", Porosity.DefaultValue.Value)
                .WriteDataLine("PO_FILENAME", Porosity.txtLayersFile.Text)
                .WriteDataLine("PO_LAYERSFIELD", Porosity.txtLayersValues.Text)
            ElseIf Porosity.RadioFile.Checked Then
                .WriteDataLine("PO_INITIALIZATION_METHOD", "FILE")
                .WriteDataLine("PO_DEFAULTVALUE", Porosity.DefaultValue.Value)
                .WriteDataLine("PO_FILENAME", Porosity.txtFile.Text)
            End If
            ' Both keys are written only when checked, matching ReadDataFile, which reads
            ' DT_OUTPUT_TIME only after TIME_SERIE checks the box.
            If chkTimeSerie.Checked Then
                .WriteDataLine("TIME_SERIE", chkTimeSerie.Checked)
                .WriteDataLine("DT_OUTPUT_TIME", OutputOptions.txtDTOutputTime.Text)
            End If
            If chkHDF.Checked Then
                ' Joined with one space, the form that ReadDataFile splits back into first time
                ' and interval.
                .WriteDataLine("OUTPUT_TIME", OutputOptions.txtHDFFirst.Text & " " & OutputOptions.txtHDFDT.Text)
            End If

            ' Finish is called only after every keyword line.
            .Finish()
        End With
    End Sub
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        WriteDataFile()
    End Sub

    Private Sub ButtonOutputOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOutputOptions.Click
        ' Modal; values entered stay in the OutputOptions field instance and are read by
        ' WriteDataFile.
        OutputOptions.ShowDialog()
    End Sub

    Private Sub chkTimeSerie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTimeSerie.CheckedChanged
        OutputOptions.txtDTOutputTime.Enabled = chkTimeSerie.Checked
    End Sub

    Private Sub chkHDF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHDF.CheckedChanged
        ' Both HDF boxes follow the check box, so they are editable only while HDF output is
        ' selected.
        OutputOptions.txtHDFDT.Enabled = chkHDF.Checked
        OutputOptions.txtHDFFirst.Enabled = chkHDF.Checked
    End Sub

    Private Sub ButtonInitializePorosity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInitializePorosity.Click
        Porosity.ShowDialog()
    End Sub
End Class
