''' <summary>
''' Dialog for one simulation. The caller sets SimulationType and the file paths before showing it, and
''' reads them back after OK.
''' </summary>
Public Class Simulation

    ''' <summary>
    ''' Simulation_Load maps each of these values to its radio button, and each radio handler maps
    ''' back, so a new member needs both a new button and a new branch in Simulation_Load.
    ''' </summary>
    Public Enum SimulationTypes
        MohidWater = 0
        MohidLand = 1
        MohidSoil = 2
        MohidRiver = 3
    End Enum

#Region "Variables"

    ''' <summary>
    ''' Starts as MohidWater, and the radio handlers overwrite it whenever a button becomes checked,
    ''' so after OK it matches the selected button.
    ''' </summary>
    Public SimulationType As SimulationTypes = SimulationTypes.MohidWater
    Public Description As String = "Comments go here"
    Public SimID As Integer         'RUN0001 goes in as 1
    Public PrevID As Integer
    Public SimDir As String         'The actual directory in Windows
    Public TNode As New myTreeNode(TreeNodeType.Simulation, 0, 0, "Simulation")
    Public Runs As New Collection
    ''' <summary>
    ''' These child dialogs are created once with this form and the same instance is shown on every
    ''' click, so values entered in them stay on the instance between openings and can be read from
    ''' these fields later.
    ''' </summary>
    Public DlgImagesToCreate As New ImagesToCreate
    Public DlgTidalChartsToCreate As New TidalChartsToCreate
    Public DlgTimeSeriesToCreate As New TimeSeriesToCreate
    Public DlgTimeSeriesToExport As New TimeSeriesToExport
    Public DlgMPIOtions As New MPIOptions

#End Region

    Sub New()
        MyBase.New()
        InitializeComponent()
        ' The MPI dialog starts with the local computer's name as its current computer, set after
        ' the designer controls exist.
        DlgMPIOtions.CurrentMpiComputer = System.Environment.MachineName
    End Sub

    Private Sub ButtonEditBathymetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEditBathymetry.Click
        ' The path is wrapped in quotes so a path with spaces reaches the editor as one argument,
        ' e.g. C:\My Data\bath.dat becomes "C:\My Data\bath.dat". With Wait set to True this
        ' handler blocks until the editor process exits.
        Shell(Main.lOptions.TextEditor & " """ & txtBathymetry.Text & """", AppWinStyle.NormalFocus, True)
    End Sub

    Private Sub txtBathymetry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBathymetry.TextChanged
        ' This runs on every edit of the text, including when Browse or the caller sets it, so the
        ' Edit button is enabled only while the text names an existing file.
        If IO.File.Exists(txtBathymetry.Text) Then
            ButtonEditBathymetry.Enabled = True
        Else
            ButtonEditBathymetry.Enabled = False
        End If
    End Sub

    Private Sub BrowseBathymetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseBathymetry.Click
        ' The file dialog opens in the project directory each time, not in the last folder used.
        OpenFileBathymetry.InitialDirectory = Main.lProject.ProjectDir
        If OpenFileBathymetry.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only a non-empty selection replaces the current path.
            If OpenFileBathymetry.FileName <> "" Then
                txtBathymetry.Text = OpenFileBathymetry.FileName
            End If
        End If
    End Sub

    Private Sub BrowseTidal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseTidal.Click
        OpenFileTidal.InitialDirectory = Main.lProject.ProjectDir
        If OpenFileTidal.ShowDialog() = DialogResult.OK Then
            If OpenFileTidal.FileName <> "" Then
                txtTidal.Text = OpenFileTidal.FileName
            End If
        End If
    End Sub

    Private Sub ButtonEditTidal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEditTidal.Click
        ' This launches Notepad by name, not the editor in Main.lOptions.TextEditor that the
        ' bathymetry and sediment Edit buttons use.
        Shell("notepad """ & txtTidal.Text & """", AppWinStyle.NormalFocus, True)
    End Sub

    Private Sub txtTidal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTidal.TextChanged
        If IO.File.Exists(txtTidal.Text) Then
            ButtonEditTidal.Enabled = True
        Else
            ButtonEditTidal.Enabled = False
        End If
    End Sub

    Private Sub btnTidalSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTidalSettings.Click
        DlgTidalChartsToCreate.ShowDialog()
    End Sub

    Private Sub btnImages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImages.Click
        DlgImagesToCreate.ShowDialog()
    End Sub

    Private Sub btnTimeSeriesSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeSeriesSettings.Click
        DlgTimeSeriesToCreate.ShowDialog()
    End Sub


    ''' <summary>
    ''' CheckedChanged fires both for the button losing the check and for the one gaining it, so the
    ''' Checked test lets only the newly selected button set the type and the group boxes. Water
    ''' enables all three group boxes.
    ''' </summary>
    Private Sub RadioWater_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioWater.CheckedChanged
        If RadioWater.Checked Then
            SimulationType = SimulationTypes.MohidWater
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            GroupBox4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Land and Soil disable only GroupBox1 and leave GroupBox2 and GroupBox4 enabled.
    ''' </summary>
    Private Sub RadioLand_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioLand.CheckedChanged
        If RadioLand.Checked Then
            SimulationType = SimulationTypes.MohidLand
            GroupBox1.Enabled = False
            GroupBox2.Enabled = True
            GroupBox4.Enabled = True
        End If
    End Sub

    Private Sub RadioSoil_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioSoil.CheckedChanged
        If RadioSoil.Checked Then
            SimulationType = SimulationTypes.MohidSoil
            GroupBox1.Enabled = False
            GroupBox2.Enabled = True
            GroupBox4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' River disables all three group boxes.
    ''' </summary>
    Private Sub RadioRiver_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioRiver.CheckedChanged
        If RadioRiver.Checked Then
            SimulationType = SimulationTypes.MohidRiver
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            GroupBox4.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Setting Checked here raises the matching CheckedChanged handler when the state changes,
    ''' which also sets the group boxes. An integer outside the enum, e.g. 7, falls to the Else
    ''' branch, and the Water handler then sets SimulationType back to MohidWater.
    ''' </summary>
    Private Sub Simulation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If SimulationType = SimulationTypes.MohidLand Then
            RadioLand.Checked = True
        ElseIf SimulationType = SimulationTypes.MohidWater Then
            RadioWater.Checked = True
        ElseIf SimulationType = SimulationTypes.MohidSoil Then
            RadioSoil.Checked = True
        ElseIf SimulationType = SimulationTypes.MohidRiver Then
            RadioRiver.Checked = True
        Else
            RadioWater.Checked = True
        End If
    End Sub

    Private Sub btnTimeSeriesToDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeSeriesToDB.Click
        DlgTimeSeriesToExport.ShowDialog()
    End Sub

    Private Sub ButtonEditSedGridData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEditSedGridData.Click
        Shell(Main.lOptions.TextEditor & " """ & txtSedimentGridData.Text & """", AppWinStyle.NormalFocus, True)
    End Sub

    Private Sub BrowseSedGridData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseSedGridData.Click
        ' This reuses the bathymetry open-file dialog, so its settings and starting folder apply
        ' to sediment grid data as well.
        OpenFileBathymetry.InitialDirectory = Main.lProject.ProjectDir
        If OpenFileBathymetry.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If OpenFileBathymetry.FileName <> "" Then
                txtSedimentGridData.Text = OpenFileBathymetry.FileName
            End If
        End If
    End Sub

    ''' <summary>
    ''' The same rule as the bathymetry box applies: Edit is enabled only while the text names an
    ''' existing file.
    ''' </summary>
    Private Sub txtSedimentGridData_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSedimentGridData.TextChanged
        If IO.File.Exists(txtSedimentGridData.Text) Then
            ButtonEditSedGridData.Enabled = True
        Else
            ButtonEditSedGridData.Enabled = False
        End If
    End Sub
End Class
