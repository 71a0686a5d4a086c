' A Windows Forms dialog for setting up one surface property, where each radio button or check box
' changes which other inputs can be edited. Most handlers only switch ReadOnly or Enabled on
' related controls, so what the user can edit depends on the current choices. RadioDim1D is shared
' state: whenever the box-values boxes or the ASCII data-column boxes are editable, the second box
' of each pair is editable only when the 1D option is not selected. OpenFileDialog1 is shared by
' three browse buttons, and each copies the chosen path into its own text box.
Option Explicit On 
Option Strict On

Imports Microsoft.VisualBasic
Imports System
Imports Mohid_Base

Public Class SurfaceProperty

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Runs on CheckedChanged, so it fires when this option is checked and again when it is
    ''' unchecked, disabling the file group both times.
    ''' </summary>
    Private Sub RadioSpaceConstant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioSpaceConstant.CheckedChanged
        GroupBoxFile.Enabled = False
    End Sub

    Private Sub RadioSpaceBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioSpaceBox.CheckedChanged
        GroupBoxFile.Enabled = True
        ' The same 1D/2D rule is repeated in RadioDim1D_Changed, so a change to the dimension made
        ' after choosing boxes keeps the two value boxes consistent.
        If RadioDim1D.Checked Then
            Me.txtBoxesValue1.ReadOnly = False
            Me.txtBoxesValue2.ReadOnly = True
        Else
            Me.txtBoxesValue1.ReadOnly = False
            Me.txtBoxesValue2.ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Fires on Click only, making both box-value fields read-only because values come from the
    ''' file.
    ''' </summary>
    Private Sub RadioSpaceFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioSpaceFile.Click
        GroupBoxFile.Enabled = True
        Me.txtBoxesValue1.ReadOnly = True
        Me.txtBoxesValue2.ReadOnly = True
    End Sub

    Private Sub RadioDim1D_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioDim1D.CheckedChanged
        If RadioSpaceBox.Checked = True Then
            If Me.RadioDim1D.Checked Then
                Me.txtBoxesValue1.ReadOnly = False
                Me.txtBoxesValue2.ReadOnly = True
            Else
                Me.txtBoxesValue1.ReadOnly = False
                Me.txtBoxesValue2.ReadOnly = False
            End If
        End If
        ' Only the ASCII format uses data columns. In 1D the first column stays editable and the
        ' second is locked, while in 2D both are editable.
        If Me.RadioFileASCII.Checked = True Then
            If Me.RadioDim1D.Checked Then
                Me.txtDataColumn1.ReadOnly = False
                Me.txtDataColumn2.ReadOnly = True
            Else
                Me.txtDataColumn1.ReadOnly = False
                Me.txtDataColumn2.ReadOnly = False
            End If
        End If
        ' The second default value is editable only when the 1D option is not checked, whatever
        ' space or file option is chosen.
        If Me.RadioDim1D.Checked Then
            Me.txtDefault2.ReadOnly = True
        Else
            Me.txtDefault2.ReadOnly = False
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The path is copied only when the dialog returns OK with a non-empty name, so cancelling
        ' keeps the earlier text.
        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) AndAlso Not OpenFileDialog1.FileName = "" Then txtFileName.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub RadioTimeConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioTimeConstant.CheckedChanged
        If Me.RadioTimeConstant.Checked = True Then
            ' A constant value in time needs no time-series settings, so the whole time tab is
            ' disabled.
            Me.TabPageTime.Enabled = False
        Else
            Me.TabPageTime.Enabled = True
        End If
    End Sub

    Private Sub RadioSourceFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioSourceFile.CheckedChanged
        If Me.RadioSourceFile.Checked = True Then
            Me.GroupFileFormat.Enabled = True
        Else
            Me.GroupFileFormat.Enabled = False
        End If
    End Sub

    Private Sub RadioFileEU_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioFileEU.CheckedChanged
        ' The EU format locks both column boxes. Otherwise it applies the same 1D/2D rule as the
        ' ASCII case in RadioDim1D_Changed.
        If Me.RadioFileEU.Checked = True Then
            Me.txtDataColumn1.ReadOnly = True
            Me.txtDataColumn2.ReadOnly = True
        ElseIf Me.RadioDim1D.Checked Then
            Me.txtDataColumn1.ReadOnly = False
            Me.txtDataColumn2.ReadOnly = True
        Else
            Me.txtDataColumn1.ReadOnly = False
            Me.txtDataColumn2.ReadOnly = False
        End If
    End Sub

    Private Sub chkUseCDWind_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseCDWind.CheckedChanged
        If Me.chkUseCDWind.Checked = True Then
            Me.txtCDWind.ReadOnly = False
        Else
            Me.txtCDWind.ReadOnly = True
        End If
    End Sub

    Private Sub SurfaceProperty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The solar and wind groups stay enabled only when the name text is exactly "solar
        ' radiation" or "wind velocity". They are disabled once at load, and nothing here enables
        ' them again.
        If Not (txtName.Text = "solar radiation") Then
            GroupSolar.Enabled = False
        End If
        If Not (txtName.Text = "wind velocity") Then
            GroupWind.Enabled = False
        End If
        ' An empty units box gets the first list item, which needs the combo to hold at least one
        ' item, or the Item(0) lookup throws.
        If ComboBoxUnits.Text = "" Then ComboBoxUnits.Text = CStr(ComboBoxUnits.Items.Item(0))

    End Sub

    Private Sub chkStatistic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStatistic.CheckedChanged
        If Me.chkStatistic.Checked Then
            Me.txtStatisticsFile.ReadOnly = False
            ' The browse button for the statistics file is enabled together with its text box.
            Me.Button3.Enabled = True
        Else
            Me.txtStatisticsFile.ReadOnly = True
            Me.Button3.Enabled = False
        End If
    End Sub

    Private Sub chkHDF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHDF.CheckedChanged
        If Me.chkHDF.Checked Then
            ' The first-instant and time-step fields can be edited only while the HDF option is
            ' checked.
            Me.txtFirstInstant.ReadOnly = False
            Me.txtDTInstant.ReadOnly = False
        Else
            Me.txtFirstInstant.ReadOnly = True
            Me.txtDTInstant.ReadOnly = True
        End If
    End Sub


    Private Sub chkUseRandom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseRandom.CheckedChanged
        If Me.chkUseRandom.Checked Then
            Me.txtRandomComponent.ReadOnly = False
        Else
            Me.txtRandomComponent.ReadOnly = True
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) AndAlso Not OpenFileDialog1.FileName = "" Then txtStatisticsFile.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) AndAlso Not OpenFileDialog1.FileName = "" Then txtSourceFile.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub chkUseRamp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseRamp.CheckedChanged
        If Me.chkUseRamp.Checked Then
            ' The ramp period and its units are unlocked together, so a period is never entered
            ' without its unit.
            Me.txtRampPeridos.ReadOnly = False
            Me.ComboBoxRampUnits.Enabled = True
        Else
            Me.txtRampPeridos.ReadOnly = True
            Me.ComboBoxRampUnits.Enabled = False
        End If
    End Sub
End Class
