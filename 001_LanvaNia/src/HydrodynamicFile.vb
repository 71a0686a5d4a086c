''' <summary>
''' A settings dialog for a hydrodynamic file that loads its values from a keyword data file into
''' checkboxes, text boxes and combo boxes when the form loads, and writes them back to the same
''' file when OK is clicked. ReadDataFile and WriteDataFile use the same keywords under the same
''' conditions, so a file that is written can be read back into the same state. The Input and Output
''' boxes decide whether their keyword groups are read or written at all. New-bathymetry output
''' applies only when a window or space integration is chosen, and the form enables that group by
''' the same rule.
''' </summary>
Public Class HydrodynamicFile
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The settings file used when the form is built with the parameterless constructor. The other
    ''' constructor replaces it before Load reads it.
    ''' </summary>
    Dim DataFile As String = "C:\Hydrodynamicfile.dat"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
    ''' <summary>
    ''' DF becomes the path that both ReadDataFile and WriteDataFile use.
    ''' </summary>
    Public Sub New(ByVal DF As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        DataFile = DF
    End Sub

    Private Sub chkInput_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInput.CheckedChanged
        TabInput.Enabled = chkInput.Checked
    End Sub

    Private Sub chkOutput_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOutput.CheckedChanged
        TabOutput.Enabled = chkOutput.Checked
    End Sub


    Private Sub btnBrowseInfield_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseInfield.Click
        If OpenFileInput.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtInField.Text = OpenFileInput.FileName
        End If
    End Sub
    Private Sub btnBrowseOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseOutput.Click
        If SaveFileOutput.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtOutField.Text = SaveFileOutput.FileName
        End If
    End Sub

    Private Sub chkSpaceIntegration_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSpaceIntegration.CheckedChanged
        GroupSpaceIntegration.Enabled = chkSpaceIntegration.Checked
        ' The new-bathymetry group depends on two boxes, so each handler checks both. This is the
        ' same test that guards NEW_BATIM in ReadDataFile and WriteDataFile.
        If chkWindow.Checked = True Or chkSpaceIntegration.Checked = True Then
            GroupNewBatim.Enabled = True
        Else
            GroupNewBatim.Enabled = False
        End If
    End Sub

    Private Sub chkWindow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWindow.CheckedChanged
        GroupWindow.Enabled = chkWindow.Checked
        If chkWindow.Checked = True Or chkSpaceIntegration.Checked = True Then
            GroupNewBatim.Enabled = True
        Else
            GroupNewBatim.Enabled = False
        End If
    End Sub

    Private Sub btnBrowseNewBatim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseNewBatim.Click
        If SaveFileBatim.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtNewBatim.Text = SaveFileBatim.FileName
        End If
    End Sub


    Private Sub HydrodynamicFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ReadDataFile()
        Catch ex As Exception
            ' The form still opens on a read error, keeping whatever values were set before the
            ' failing key.
            MsgBox("Error Reading " & DataFile, MsgBoxStyle.Critical, "Error")
        End Try
        ' Each tab follows its box as read. CheckedChanged is not raised when a box keeps its
        ' value, as on a second Load of the same form under Mono.
        TabInput.Enabled = chkInput.Checked
        TabOutput.Enabled = chkOutput.Checked
    End Sub

    Private Sub ReadDataFile()

        ' With no file, the controls keep their designer defaults.
        If Not IO.File.Exists(DataFile) Then Exit Sub
        Dim MyData As New Mohid_Base.EnterData(DataFile), Vector As String = Nothing
        ' INPUT and OUTPUT are read first because the blocks below test these boxes to decide
        ' which keywords to read.
        MyData.GetDataLog("INPUT", chkInput.Checked, 0, 0)
        MyData.GetDataLog("OUTPUT", chkOutput.Checked, 0, 0)
        If chkInput.Checked Then
            MyData.GetDataStr("IN_FIELD", txtInField.Text, 0, 0)
            MyData.GetDataStr("IN_FILE_TYPE", ComboFileType.Text, 0, 0)
            MyData.GetDataLog("LOAD_TO_MEMORY", chkLoadToMemory.Checked, 0, 0)
            MyData.GetDataStr("IN_FILE_VERSION", ComboInFileVersion.Text, 0, 0)
        End If

        If chkOutput.Checked Then
            MyData.GetDataStr("OUT_FIELD", txtOutField.Text, 0, 0)
            MyData.GetDataLog("TIME_INTEGRATION", chkTimeIntegation.Checked, 0, 0)
            MyData.GetDataStr("OUT_FILE_VERSION", ComboOutFileVersion.Text, 0, 0)
            MyData.GetDataLog("SPACE_INTEGRATION", chkSpaceIntegration.Checked, 0, 0)
            MyData.GetDataStr("DT_HYDROFILE", txtDTRecording.Text, 0, 0)

            ' If OUTPUT is off, SPACE_INTEGRATION is never read. The box keeps its earlier state,
            ' and that state still affects the NEW_BATIM test further down.
            If chkSpaceIntegration.Checked Then
                MyData.GetDataStr("N_ITEGRATION_CELLS", txtIntegrationCells.Text, 0, 0)
                MyData.GetDataStr("BAT_INTEGRATION_TYPE", ComboIntegrationType.Text, 0, 0)
            End If

        End If


        ' WINDOW is read whatever OUTPUT says. It holds four bounds separated by spaces.
        MyData.GetDataStr("WINDOW", Vector, 0, 0)
        Dim Sepparate() As String = Split(Vector, " ")
        ' The window is turned on only when the value splits into exactly four parts. For example,
        ' "1 10 1 20" gives UBound 3, but "1  10 1 20" with a double space gives five parts and
        ' turns the window off.
        If UBound(Sepparate) <> 3 Then
            chkWindow.Checked = False
        Else
            chkWindow.Checked = True
            txtILB.Text = Sepparate(0)
            txtIUB.Text = Sepparate(1)
            txtJLB.Text = Sepparate(2)
            txtJUB.Text = Sepparate(3)
        End If

        ' This uses the window state set just above, so it must come after the WINDOW parse.
        If chkWindow.Checked = True Or chkSpaceIntegration.Checked = True Then
            MyData.GetDataStr("NEW_BATIM", txtNewBatim.Text, 0, 0)
        End If
    End Sub
    Private Sub WriteDataFile()
        ' The old file is deleted first, so the output holds only the keywords written here.
        If IO.File.Exists(DataFile) Then IO.File.Delete(DataFile)

        Dim MyData As New Mohid_Base.OutData(DataFile)
        MyData.WriteDataLine("INPUT", chkInput.Checked)
        MyData.WriteDataLine("OUTPUT", chkOutput.Checked)
        If chkInput.Checked Then
            MyData.WriteDataLine("IN_FIELD", txtInField.Text)
            MyData.WriteDataLine("IN_FILE_TYPE", ComboFileType.Text)
            MyData.WriteDataLine("LOAD_TO_MEMORY", chkLoadToMemory.Checked)
            MyData.WriteDataLine("IN_FILE_VERSION", ComboInFileVersion.Text)
        End If
        If chkOutput.Checked Then
            MyData.WriteDataLine("OUT_FIELD", txtOutField.Text)
            MyData.WriteDataLine("TIME_INTEGRATION", chkTimeIntegation.Checked)
            MyData.WriteDataLine("OUT_FILE_VERSION", ComboOutFileVersion.Text)
            MyData.WriteDataLine("SPACE_INTEGRATION", chkSpaceIntegration.Checked)
            MyData.WriteDataLine("DT_HYDROFILE", txtDTRecording.Text)
            If chkSpaceIntegration.Checked Then
                MyData.WriteDataLine("N_ITEGRATION_CELLS", txtIntegrationCells.Text)
                MyData.WriteDataLine("BAT_INTEGRATION_TYPE", ComboIntegrationType.Text)
            End If
        End If
        ' The bounds are joined with single spaces, the format ReadDataFile splits back into four
        ' parts.
        If chkWindow.Checked Then MyData.WriteDataLine("WINDOW", txtILB.Text & " " & txtIUB.Text & " " & txtJLB.Text & " " & txtJUB.Text)
        If chkWindow.Checked = True Or chkSpaceIntegration.Checked = True Then
            MyData.WriteDataLine("NEW_BATIM", txtNewBatim.Text)
        End If
        ' Finish is called after the last line is written, so every keyword above reaches the
        ' file.
        MyData.Finish()
    End Sub


    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Saves the current control values to DataFile.
        WriteDataFile()
    End Sub

End Class
