' Drives the main window of a desktop tool that organises a project into nested simulations and
' runs, stores that tree in a text project file of keys and Begin/End blocks, and opens editors
' and viewers on each run's module files. The shared lProject, lOptions and Simulations hold the
' open project, while tree nodes refer back to it only through SimulationID and RunID, so handlers
' search Simulations and then a simulation's Runs for the selected node. OpenProject reads the
' file through EnterData, SaveProjectFile rewrites it through OutData, and FS keeps it locked in
' between. CurrentState selects the preprocessor or postprocessor view.
Imports System.IO
Imports System.Int16
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.ComponentModel
Imports Mohid_Base

''' <summary>
''' Main form; the comment box always belongs to CurrentTreeNode, which GetDescription and
''' TreeView1_AfterSelect_1 keep in step, and the list view is rebuilt from the shared project
''' objects on each change.
''' </summary>
Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Win32 entry points used by ListView1_DoubleClick in postprocessor view: FindWindow locates
    ''' an already open viewer or editor by its window title, SendMessage sends it a command, and
    ''' SetForegroundWindow raises it.
    ''' </summary>
    Public Declare Unicode Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Unicode Function FindWindow Lib "user32" Alias "FindWindowW" (<MarshalAs(UnmanagedType.LPWStr)> ByVal lpClassName As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal lpWindowName As String) As Integer
    Public Declare Unicode Function ShowWindow Lib "user32" (ByVal hwnd As Integer, ByVal nCmdShow As Int16) As Boolean
    Public Declare Unicode Function SetForegroundWindow Lib "user32" (ByVal hwnd As Integer) As Integer

    ''' <summary>
    ''' Controls are built before ReadCommandLine, because opening a project from the command line
    ''' fills TreeView1, the recent-file menu items and the menu states.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ReadCommandLine()
    End Sub

#Region " Private Variables "

    ''' <summary>
    ''' None means no project is open; PreProcessor lists each in-use module's data file;
    ''' PostProcessor lists result files. UpdateListView, SetMenuStates and ListView1_DoubleClick
    ''' all branch on it.
    ''' </summary>
    Enum State
        None
        PreProcessor
        PostProcessor
    End Enum

    Dim Help As System.Windows.Forms.Help
    ''' <summary>
    ''' Simulations is a VB Collection, indexed from 1, holding the project's Simulation objects in
    ''' the order they were added or read; SaveProjectFile writes them in that same order.
    ''' </summary>
    Public Shared lProject As Project = New Project
    Public Shared lOptions As ProjectOptions = New ProjectOptions(Application.StartupPath)
    Public Shared Simulations As Collection = New Collection

    ''' <summary>
    ''' CurrentState stays None until a project is created or opened. ProjectFileUpToDate turns
    ''' False on edits and True after a save or when the user declines to save; ProjectFileOpen is
    ''' set True only when OpenProject reads a current-format file.
    ''' </summary>
    Dim CurrentState As State = State.None
    Dim ProjectFileUpToDate As Boolean = True
    Dim ProjectFileOpen As Boolean = False
    ''' <summary>
    ''' Node whose object the comment box and list view currently show; set in AfterSelect and
    ''' cleared on close.
    ''' </summary>
    Dim CurrentTreeNode As myTreeNode

    ''' <summary>
    ''' Copy buffer filled by mnuCopy and consumed by mnuPaste: FilesToCopy holds data-file paths
    ''' relative to the project directory, FilesToCopyBaseName the module base names at the same
    ''' index, and TempInUse the source run's module InUse flags by module position.
    ''' </summary>
    Dim FilesToCopy() As String
    Dim FilesToCopyBaseName() As String
    Dim HasFilesToPaste As Boolean = False
    Dim TempInUse() As Boolean
    Dim CopyText As String
    ''' <summary>
    ''' Project file held open with FileShare.None while a project is open, so other processes
    ''' cannot open it; SaveProjectFile closes and reopens it around each rewrite.
    ''' </summary>
    Dim FS As FileStream

#End Region

    ''' <summary>
    ''' Opens the project named on the command line. An empty command line compares equal to Nothing
    ''' in VB, so nothing is opened. ProjectDir keeps everything up to and including the last slash
    ''' or backslash, so C:\p\a.prj gives C:\p\; with no separator LastIndexOfAny returns -1 and
    ''' ProjectDir becomes empty.
    ''' </summary>
    Private Sub ReadCommandLine()
        Dim CmdLine As String = Command()
        Dim Success As Boolean
        If CmdLine <> Nothing Then
            ' Any quote anywhere triggers the trim, which drops the first and last characters on
            ' the assumption that quotes wrap the whole argument.
            If InStr(CmdLine, """") <> 0 Then
                CmdLine = CmdLine.Remove(0, 1)
                CmdLine = CmdLine.Remove(Len(CmdLine) - 1, 1)
            End If
            lProject.ProjectFile = CmdLine
            lProject.ProjectDir = CmdLine.Substring(0, CmdLine.LastIndexOfAny("\/".ToCharArray()) + 1)
            ' Success is not used here; OpenProject itself sets the preprocessor state and menus
            ' when it succeeds.
            OpenProject(Success)
        End If
    End Sub

#Region "Project Menu"

    ''' <summary>
    ''' Me.Close at the end raises Main_Closing, which asks about saving whenever
    ''' ProjectFileUpToDate is False.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Ask only when an open project has unsaved changes, the comment box included.
        GetDescription()
        If (Not ProjectFileUpToDate And ProjectFileOpen) Then
            If MsgBox("Save Project File?", vbYesNo + vbQuestion, "Exit Project") = vbYes Then
                SaveProjectFile()
            End If
            ' Marked up to date whether or not the user saved, so Main_Closing, reached through
            ' Me.Close below, does not ask the same question again.
            ProjectFileUpToDate = True
        End If
        If Not IsNothing(FS) Then FS.Close()
        Me.Close()
    End Sub 'Exit Project

    ''' <summary>
    ''' The Project dialog supplies ProjectDir, ProjectFile and ProjectName. The new project starts
    ''' unsaved, so the file is first written on Save or through the save prompts at close.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        If lProject.ShowDialog(Me) = DialogResult.OK Then
            'New Project Dir
            If Not Directory.Exists(lProject.ProjectDir & "Figures") Then Directory.CreateDirectory(lProject.ProjectDir & "Figures")
            If Not Directory.Exists(lProject.ProjectDir & "GeneralData") Then Directory.CreateDirectory(lProject.ProjectDir & "GeneralData")
            If Not Directory.Exists(lProject.ProjectDir & "Temp") Then Directory.CreateDirectory(lProject.ProjectDir & "Temp")
            ' Only a path not already listed is pushed to the top: with A, B, C, D listed, E gives
            ' E, A, B, C and D drops off. A path already listed leaves the order unchanged.
            If lProject.ProjectFile <> mnuRecent1.Text And _
               lProject.ProjectFile <> mnuRecent2.Text And _
               lProject.ProjectFile <> mnuRecent3.Text And _
               lProject.ProjectFile <> mnuRecent4.Text Then
                ' Recent files
                mnuRecent4.Text = mnuRecent3.Text
                mnuRecent3.Text = mnuRecent2.Text
                mnuRecent2.Text = mnuRecent1.Text
                mnuRecent1.Text = lProject.ProjectFile
            End If
            ' The node text follows the project name from the dialog; TNode is the node owned by
            ' the shared project object.
            lProject.TNode.Text = lProject.ProjectName
            TreeView1.Nodes.Add(lProject.TNode)
            TreeView1.Select()
            ProjectFileUpToDate = False
            CurrentState = State.PreProcessor  'New project enter preprocessor
            SetMenuStates()
            ' Reuses the preprocessor handler to relabel the list column and refresh the list for
            ' the new state.
            mnuPreProc_Click(sender, e)
        End If
    End Sub 'New Project 

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        SaveProjectFile()
    End Sub 'Save Project File

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Dim Success As Boolean
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            If OpenFileDialog1.FileName <> "" Then
                lProject.ProjectFile = OpenFileDialog1.FileName
                ' ProjectDir is cut after the last slash or backslash, as in ReadCommandLine.
                lProject.ProjectDir = OpenFileDialog1.FileName.Substring(0, OpenFileDialog1.FileName.LastIndexOfAny("\/".ToCharArray()) + 1)
                OpenProject(Success)
                ' The view switches to the preprocessor only when the file was actually read.
                If Success Then mnuPreProc_Click(sender, e)
            End If
        End If
    End Sub 'Open Project
    ''' <summary>
    ''' Opening runs in this order: test that the file can be opened exclusively, copy it to a .bak
    ''' beside it, load it through EnterData, lock it again in FS for as long as the project stays
    ''' open, then rebuild the tree from the old or the current format. Success stays False when the
    ''' file is missing, cannot be opened, or an old file is imported and its save dialog is
    ''' cancelled.
    ''' </summary>
    Private Sub OpenProject(ByRef Success As Boolean)
        Success = False
        If Not File.Exists(lProject.ProjectFile) Then
            MsgBox("Project File does not exists", vbOKOnly + vbExclamation, "Error")
            Exit Sub
        Else
            Dim FileErr As Boolean = False
            ' A short exclusive open checks that no other process holds the file; on failure only
            ' the message is shown and the project stays closed.
            Try
                Dim fStream As FileStream = New FileStream(lProject.ProjectFile, FileMode.OpenOrCreate, _
                                                           FileAccess.ReadWrite, FileShare.None)
                fStream.Close()
            Catch ex As Exception
                FileErr = True
                MsgBox(ex.Message)
            End Try
            If Not FileErr Then
                'Create Back File
                File.Copy(lProject.ProjectFile, Path.ChangeExtension(lProject.ProjectFile, ".bak"), True)
                ' EnterData is created before FS locks the file again below.
                Dim DataF As EnterData = New EnterData(lProject.ProjectFile)
                Dim ProjectStream As FileStream = New FileStream(lProject.ProjectFile, FileMode.OpenOrCreate, _
                                                       FileAccess.ReadWrite, FileShare.None)
                Me.FS = ProjectStream
                ' Recent files
                If lProject.ProjectFile <> mnuRecent1.Text And _
                   lProject.ProjectFile <> mnuRecent2.Text And _
                   lProject.ProjectFile <> mnuRecent3.Text And _
                   lProject.ProjectFile <> mnuRecent4.Text Then
                    ' Same four-slot shift as in mnuNew_Click.
                    mnuRecent4.Text = mnuRecent3.Text
                    mnuRecent3.Text = mnuRecent2.Text
                    mnuRecent2.Text = mnuRecent1.Text
                    mnuRecent1.Text = lProject.ProjectFile
                End If
                ' The tree is emptied before reading; the reader adds the project node again.
                TreeView1.Nodes.Clear()
                Dim tmp As String
                ' PROJECT_VERSION "1" selects the old-format importer; SaveProjectFile writes "2",
                ' and any value other than "1" takes the ReadProjectFile path.
                DataF.GetDataStr("PROJECT_VERSION", tmp, 1, 0)
                If tmp = "1" Then
                    'Import Old Project
                    ImportOldProject(DataF)
                    MsgBox("You have to save the project file in a new file format", vbInformation + vbOKOnly, "Information")
                    ' Cancelling the save dialog closes what was imported and returns with Success
                    ' False.
                    If SaveFileDialog1.ShowDialog() <> DialogResult.OK OrElse SaveFileDialog1.FileName = "" Then mnuClose_Click(Nothing, Nothing) : Exit Sub
                    ' From here the project lives in the newly chosen file; the old-format file is
                    ' left as it was.
                    lProject.ProjectFile = SaveFileDialog1.FileName
                    SaveProjectFile()
                Else
                    ' ReadProjectFile builds objects and nodes from the current format, and the
                    ' file just read counts as saved.
                    ReadProjectFile(DataF)
                    ProjectFileUpToDate = True : ProjectFileOpen = True
                End If
                Success = True
                ' State is set here, before callers such as mnuOpen_Click refresh the view through
                ' mnuPreProc_Click.
                CurrentState = State.PreProcessor
                SetMenuStates()
            End If
        End If
    End Sub 'Open Project File
    ''' <summary>
    ''' Reads an old-format file: project name and batch file, then each simulation block with its
    ''' run blocks. Every simulation goes directly under the project node and uses its name as
    ''' SimDir. Old files carry no ACTIVE_ keys, so every module of every run is marked in use
    ''' before its file names are read.
    ''' </summary>
    Private Sub ImportOldProject(ByVal DataF As EnterData)
        DataF.GetDataStr("PROJECT_NAME", lProject.ProjectName, 0, 0)
        DataF.GetDataStr("BATCH_FILE", lProject.BatchFile, 0, 0)
        lProject.TNode.Text = lProject.ProjectName
        TreeView1.Nodes.Add(lProject.TNode)
        Dim FoundA As Boolean = True
        ' Each ExtractBlockFromBuffer call moves to the next simulation block and sets FoundA
        ' False when none is left; ExtractBlockFromBlock does the same for run blocks inside the
        ' current simulation block.
        Do
            DataF.ExtractBlockFromBuffer("<BeginSimulation>", "<EndSimulation>", FoundA)
            If FoundA Then
                Dim AuxSim As Simulation = New Simulation
                DataF.GetDataStr("SIMULATION_NAME", AuxSim.txtSimulationName.Text, 2, 0)
                DataF.GetDataStr("SIMULATION_ID", AuxSim.SimID, 2, 0)
                DataF.GetDataStr("BATHYMETRY", AuxSim.txtBathymetry.Text, 2, 0)
                DataF.GetDataStr("TIDAL_FILE", AuxSim.txtTidal.Text, 2, 0)
                ' SimDir, the simulation folder relative to ProjectDir, is taken from the
                ' simulation name.
                AuxSim.SimDir = AuxSim.txtSimulationName.Text
                Simulations.Add(AuxSim)
                AuxSim.TNode.Text = AuxSim.txtSimulationName.Text
                AuxSim.TNode.SimulationID = AuxSim.SimID
                lProject.TNode.Nodes.Add(AuxSim.TNode)
                Dim FoundR As Boolean = True
                Do
                    DataF.ExtractBlockFromBlock("<BeginRun>", "<EndRun>", FoundR)
                    If FoundR Then
                        Dim Id As Integer
                        Dim FatherId As Integer
                        DataF.GetDataStr("RUN_ID", Id, 3, 0)
                        ' SimulationType is not read in this format, so the Simulation's own value
                        ' is passed to the Run constructor as it stands.
                        Dim AuxRun As Run = New Run(Id, AuxSim.SimDir, False, AuxSim.SimulationType)
                        DataF.GetDataStr("RUN_NAME", AuxRun.txtRunName.Text, 3, 0)
                        DataF.GetDataStr("FATHER_RUN_ID", FatherId, 3, 0)
                        Dim Module1 As MohidModule
                        For Each Module1 In AuxRun.Modules
                            Module1.InUse = True
                            DataF.GetDataStr("DATA_" & Module1.BaseName.ToUpper, Module1.DataFile, 3, 0)
                            DataF.GetDataStr("FINAL_" & Module1.BaseName.ToUpper, Module1.FinalFile, 3, 0)
                            DataF.GetDataStr("TRANS_" & Module1.BaseName.ToUpper, Module1.TransientFile, 3, 0)
                        Next
                        AuxSim.Runs.Add(AuxRun)
                        AuxRun.TNode.Text = AuxRun.txtRunName.Text
                        AuxRun.TNode.RunID = AuxRun.RunID
                        AuxRun.TNode.SimulationID = AuxSim.SimID
                        ' FATHER_RUN_ID 0 places the run directly under the simulation; otherwise
                        ' it goes under the run with that ID, searched among runs already added,
                        ' so a father has to come before its children in the file.
                        If FatherId = 0 Then
                            AuxSim.TNode.Nodes.Add(AuxRun.TNode)
                        Else
                            Dim AuxRun2 As Run
                            For Each AuxRun2 In AuxSim.Runs
                                If AuxRun2.RunID = FatherId Then Exit For
                            Next
                            AuxRun2.TNode.Nodes.Add(AuxRun.TNode)
                        End If
                    End If
                Loop While FoundR
            End If
        Loop While FoundA
    End Sub
    ''' <summary>
    ''' Rewrites the whole project file from memory. The comment box is stored first, the old file
    ''' is deleted and OutData writes it anew with keys in the order ReadProjectFile reads them;
    ''' after Finish the file is reopened into FS and the project counts as saved. Any change to
    ''' keys or block order here needs the same change in ReadProjectFile.
    ''' </summary>
    Private Sub SaveProjectFile()
        Dim Run1 As Run
        Dim Module1 As MohidModule
        Dim fStream As FileStream
        Dim Sim1 As Simulation
        GetDescription()
        ' FS holds the file with no sharing (the old one when saved under a new name), so it has
        ' to be closed first or the delete fails.
        If Not IsNothing(FS) Then FS.Close()
        'Delete Current
        If File.Exists(lProject.ProjectFile) Then
            File.Delete(lProject.ProjectFile)
        End If
        Dim DataF As OutData = New OutData(lProject.ProjectFile)
        ' Version 2 keeps OpenProject from sending the file through ImportOldProject again.
        DataF.WriteDataLine("PROJECT_VERSION", "2")
        DataF.WriteDataLine("PROJECT_NAME", lProject.ProjectName)
        DataF.WriteDataLine("BATCH_FILE", lProject.BatchFile)
        WriteDescription(DataF, lProject.Description)
        ' Simulations are written in collection order; a child simulation is always added after
        ' its parent, so the reader finds each FATHER_ID among simulations already read.
        For Each Sim1 In Simulations
            DataF.WriteDataLine("<BeginSimulation>")
            DataF.WriteDataLine("SIMULATION_NAME", Sim1.txtSimulationName.Text)
            DataF.WriteDataLine("SIMULATION_ID", Sim1.SimID)
            DataF.WriteDataLine("SIMULATION_DIR", Sim1.SimDir)
            ' FATHER_ID is the PrevID set from the selected node on insert; the reader hangs a
            ' simulation with 0 directly under the project node.
            DataF.WriteDataLine("FATHER_ID", Sim1.PrevID)
            DataF.WriteDataLine("BATHYMETRY", Sim1.txtBathymetry.Text)
            DataF.WriteDataLine("SEDIMENT", Sim1.txtSedimentGridData.Text)
            DataF.WriteDataLine("SIMULATION_TYPE", Sim1.SimulationType)
            ' TIDAL_FILE exists only for MohidWater simulations; the reader applies the same test.
            If Sim1.SimulationType = Simulation.SimulationTypes.MohidWater Then
                DataF.WriteDataLine("TIDAL_FILE", Sim1.txtTidal.Text)
            End If
            ' Simulation and run descriptions are nested blocks, which ReadDescription picks up at
            ' the matching nesting level.
            WriteDescription(DataF, Sim1.Description)
            Dim key2 As ListViewItem
            ' The four dialog lists are stored as repeated sub-blocks, one per list item, in the
            ' order the reader looks for them: time series to export, time series to create,
            ' images, tidal charts.
            For Each key2 In Sim1.DlgTimeSeriesToExport.ListView1.Items
                DataF.WriteDataLine("<BeginTimeSeriesToDB>")
                DataF.WriteDataLine("FILE_TSS", key2.Text)
                DataF.WriteDataLine("<EndTimeSeriesToDB>")
            Next
            For Each key2 In Sim1.DlgTimeSeriesToCreate.ListView1.Items
                DataF.WriteDataLine("<BeginTimeSerie>")
                DataF.WriteDataLine("FILE_TSS", key2.Text)
                DataF.WriteDataLine("<EndTimeSerie>")
            Next
            For Each key2 In Sim1.DlgImagesToCreate.ListView1.Items
                DataF.WriteDataLine("<BeginImages>")
                DataF.WriteDataLine("FILE_IMS", key2.Text)
                ' Image items keep three columns and a check box: subitems 1 and 2 go out as
                ' FILE_DSD and DEST_DIR, the check state as CHECKED.
                DataF.WriteDataLine("FILE_DSD", key2.SubItems(1).Text)
                DataF.WriteDataLine("DEST_DIR", key2.SubItems(2).Text)
                DataF.WriteDataLine("CHECKED", key2.Checked)
                DataF.WriteDataLine("<EndImages>")
            Next
            For Each key2 In Sim1.DlgTidalChartsToCreate.ListView1.Items
                DataF.WriteDataLine("<BeginTidalChart>")
                DataF.WriteDataLine("FILE_CHART", key2.Text)
                DataF.WriteDataLine("<EndTidalChart>")
            Next
            ' MPI settings are single keys at simulation level, written after the list blocks and
            ' before the runs.
            DataF.WriteDataLine("MPI_COMPUTER", Sim1.DlgMPIOtions.CurrentMpiComputer)
            DataF.WriteDataLine("MPI_MAP", Sim1.DlgMPIOtions.CurrentMap)
            DataF.WriteDataLine("MPI_MAPAS", Sim1.DlgMPIOtions.CurrentMapAs)
            For Each Run1 In Sim1.Runs
                With DataF
                    .WriteDataLine("<BeginRun>")
                    .WriteDataLine("RUN_NAME", Run1.txtRunName.Text)
                    .WriteDataLine("RUN_ID", Run1.RunID)
                    'Old version compatibility
                    .WriteDataLine("FATHER_RUN_ID", Run1.PrevID)
                    WriteDescription(DataF, Run1.Description)
                    For Each Module1 In Run1.Modules
                        ' Module keys are a fixed prefix plus the upper-cased base name, so base
                        ' name Model gives ACTIVE_MODEL, DATA_MODEL, FINAL_MODEL and TRANS_MODEL;
                        ' changing a module's BaseName changes its keys in the file.
                        .WriteDataLine("ACTIVE_" & Module1.BaseName.ToUpper(), Module1.InUse)
                        .WriteDataLine("DATA_" & Module1.BaseName.ToUpper(), Module1.DataFile)
                        .WriteDataLine("FINAL_" & Module1.BaseName.ToUpper(), Module1.FinalFile)
                        .WriteDataLine("TRANS_" & Module1.BaseName.ToUpper(), Module1.TransientFile)
                    Next
                    .WriteDataLine("<EndRun>")
                End With
            Next
            DataF.WriteDataLine("<EndSimulation>")
        Next
        ' FS is reopened only after Finish, once OutData has written the file.
        DataF.Finish()
        ProjectFileUpToDate = True
        ' The new stream uses FileShare.None, locking the saved file until the next save or close.
        fStream = New FileStream(lProject.ProjectFile, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None)
        FS = fStream
    End Sub
    ''' <summary>
    ''' Writes Description as one line per LF-separated piece between the Begin and End markers: "a"
    ''' LF "b" gives the lines a and b, and an empty description gives one empty line.
    ''' ReadDescription joins the lines back with LF.
    ''' </summary>
    Private Sub WriteDescription(ByVal DataFile As OutData, ByVal Description As String)
        Dim Value As String() = Description.Split(New Char() {ControlChars.Lf})
        Dim key As String
        DataFile.WriteDataLine("<BeginDescription>")
        For Each key In Value
            DataFile.WriteDataLine(key)
        Next
        DataFile.WriteDataLine("<EndDescription>")
    End Sub
    ''' <summary>
    ''' Reads the current format in the key and block order SaveProjectFile writes it, creating each
    ''' Simulation and Run together with its tree node. Where a call receives ReadFlag, a result of
    ''' 0 is treated as "key not found" and a default is applied.
    ''' </summary>
    Private Sub ReadProjectFile(ByVal DataF As EnterData)
        Dim ReadFlag As Integer
        DataF.GetDataStr("PROJECT_NAME", lProject.ProjectName, 0, 0)
        DataF.GetDataStr("BATCH_FILE", lProject.BatchFile, 0, 0)
        ReadDescription(DataF, lProject.Description, 1)
        lProject.TNode.Text = lProject.ProjectName
        TreeView1.Nodes.Add(lProject.TNode)
        Dim FoundS As Boolean = True
        Do
            DataF.ExtractBlockFromBuffer("<BeginSimulation>", "<EndSimulation>", FoundS)
            If FoundS Then
                Dim AuxSim As Simulation = New Simulation
                DataF.GetDataStr("SIMULATION_NAME", AuxSim.txtSimulationName.Text, 2, 0)
                DataF.GetDataStr("SIMULATION_ID", AuxSim.SimID, 2, 0)
                DataF.GetDataStr("BATHYMETRY", AuxSim.txtBathymetry.Text, 2, 0)
                DataF.GetDataStr("SEDIMENT", AuxSim.txtSedimentGridData.Text, 2, 0)
                DataF.GetDataStr("SIMULATION_DIR", AuxSim.SimDir, 2, 0)
                DataF.GetDataStr("FATHER_ID", AuxSim.PrevID, 2, 0)
                ' Files without SIMULATION_TYPE load as MohidWater.
                DataF.GetDataStr("SIMULATION_TYPE", AuxSim.SimulationType, 2, ReadFlag)
                If ReadFlag = 0 Then AuxSim.SimulationType = Simulation.SimulationTypes.MohidWater
                If AuxSim.SimulationType = Simulation.SimulationTypes.MohidWater Then
                    DataF.GetDataStr("TIDAL_FILE", AuxSim.txtTidal.Text, 2, 0)
                End If
                ReadDescription(DataF, AuxSim.Description, 2)
                Simulations.Add(AuxSim)
                ' The status bar shows which simulation is being read.
                Status1.Text = AuxSim.txtSimulationName.Text
                AuxSim.TNode.Text = AuxSim.txtSimulationName.Text
                AuxSim.TNode.SimulationID = AuxSim.SimID
                ' FATHER_ID 0 puts the simulation under the project node; otherwise it goes under
                ' the simulation with that SimID, found among those already read, which is why the
                ' save order matters.
                If AuxSim.PrevID = 0 Then
                    lProject.TNode.Nodes.Add(AuxSim.TNode)
                Else
                    Dim Simtmp As Simulation
                    For Each Simtmp In Simulations
                        If Simtmp.SimID = AuxSim.PrevID Then Exit For
                    Next
                    ' Inserted at position 0, as mnuInsertSimulation does, so a child simulation
                    ' appears above the runs already listed under its parent.
                    Simtmp.TNode.Nodes.Insert(0, AuxSim.TNode)
                End If
                ' Each sub-block loop runs until its next block is not found; the four loops match
                ' the four lists written by SaveProjectFile.
                Dim FoundTS As Boolean = True
                Do
                    DataF.ExtractBlockFromBlock("<BeginTimeSeriesToDB>", "<EndTimeSeriesToDB>", FoundTS)
                    If FoundTS Then
                        Dim PropLVItem As ListViewItem = New ListViewItem
                        DataF.GetDataStr("FILE_TSS", PropLVItem.Text, 0, 0)
                        AuxSim.DlgTimeSeriesToExport.ListView1.Items.Add(PropLVItem)
                    End If
                Loop While FoundTS
                Dim FoundBTSC As Boolean = True
                Do
                    DataF.ExtractBlockFromBlock("<BeginTimeSerie>", "<EndTimeSerie>", FoundBTSC)
                    If FoundBTSC Then
                        Dim PropLVItem As ListViewItem = New ListViewItem
                        DataF.GetDataStr("FILE_TSS", PropLVItem.Text, 0, 0)
                        AuxSim.DlgTimeSeriesToCreate.ListView1.Items.Add(PropLVItem)
                    End If
                Loop While FoundBTSC
                Dim Found As Boolean = True
                ' These values are declared once and shared by all image blocks of the simulation.
                Dim ImsFile As String, destdir As String, tmp As Boolean, tmp2 As String
                Do
                    DataF.ExtractBlockFromBlock("<BeginImages>", "<EndImages>", Found)
                    If Found Then
                        DataF.GetDataStr("FILE_IMS", ImsFile, 3, 0)
                        DataF.GetDataStr("FILE_DSD", tmp2, 3, 0)
                        DataF.GetDataStr("DEST_DIR", destdir, 3, 0)
                        ' CHECKED is read as a Boolean; files that lack it load the item checked.
                        DataF.GetDataLog("CHECKED", tmp, 3, ReadFlag)
                        If ReadFlag = 0 Then tmp = True
                        Dim PropLVItem As ListViewItem = New ListViewItem
                        PropLVItem.Text = ImsFile
                        PropLVItem.SubItems.Add(tmp2)
                        PropLVItem.SubItems.Add(destdir)
                        PropLVItem.Checked = tmp
                        AuxSim.DlgImagesToCreate.ListView1.Items.Add(PropLVItem)
                    End If
                Loop While Found
                Dim FoundM As Boolean = True
                Do
                    DataF.ExtractBlockFromBlock("<BeginTidalChart>", "<EndTidalChart>", FoundM)
                    If FoundM Then
                        Dim PropLVItem As ListViewItem = New ListViewItem
                        DataF.GetDataStr("FILE_CHART", PropLVItem.Text, 0, 0)
                        AuxSim.DlgTidalChartsToCreate.ListView1.Items.Add(PropLVItem)
                    End If
                Loop While FoundM
                DataF.GetDataStr("MPI_COMPUTER", AuxSim.DlgMPIOtions.CurrentMpiComputer, 2, 0)
                DataF.GetDataStr("MPI_MAP", AuxSim.DlgMPIOtions.CurrentMap, 2, 0)
                DataF.GetDataStr("MPI_MAPAS", AuxSim.DlgMPIOtions.CurrentMapAs, 2, 0)
                ' Runs follow the list blocks and MPI keys inside each simulation block.
                Dim FoundR As Boolean = True
                Do
                    DataF.ExtractBlockFromBlock("<BeginRun>", "<EndRun>", FoundR)
                    If FoundR Then
                        Dim Id As Integer
                        DataF.GetDataStr("RUN_ID", Id, 3, 0)
                        ' The Run is created from SimDir and SimulationType, which are already
                        ' read at this point.
                        Dim AuxRun As Run = New Run(Id, AuxSim.SimDir, False, AuxSim.SimulationType)
                        DataF.GetDataStr("RUN_NAME", AuxRun.txtRunName.Text, 3, 0)
                        ' PrevID holds the father run's ID; 0 means the run has no father.
                        DataF.GetDataStr("FATHER_RUN_ID", AuxRun.PrevID, 3, 0)
                        ReadDescription(DataF, AuxRun.Description, 3)
                        Status1.Text = AuxSim.txtSimulationName.Text & "\" & AuxRun.txtRunName.Text
                        Dim Module1 As MohidModule
                        For Each Module1 In AuxRun.Modules
                            ' ReadFlag reflects only the ACTIVE_ key, because the three calls
                            ' after it pass 0 instead of ReadFlag; a missing ACTIVE_GEOMETRY in a
                            ' MohidLand simulation is turned into in-use.
                            DataF.GetDataLog("ACTIVE_" & Module1.BaseName.ToUpper(), Module1.InUse, 3, ReadFlag)
                            DataF.GetDataStr("DATA_" & Module1.BaseName.ToUpper(), Module1.DataFile, 3, 0)
                            DataF.GetDataStr("FINAL_" & Module1.BaseName.ToUpper(), Module1.FinalFile, 3, 0)
                            DataF.GetDataStr("TRANS_" & Module1.BaseName.ToUpper(), Module1.TransientFile, 3, 0)
                            If ReadFlag = 0 And Module1.BaseName.ToUpper.Equals("GEOMETRY") And AuxSim.SimulationType = Simulation.SimulationTypes.MohidLand Then
                                Module1.InUse = True
                            End If
                        Next
                        AuxSim.Runs.Add(AuxRun)
                        AuxRun.TNode.Text = AuxRun.txtRunName.Text
                        AuxRun.TNode.RunID = AuxRun.RunID
                        AuxRun.TNode.SimulationID = AuxSim.SimID
                        ' Same father rule as in ImportOldProject: the father run has to be read
                        ' earlier within the same simulation.
                        If AuxRun.PrevID = 0 Then
                            AuxSim.TNode.Nodes.Add(AuxRun.TNode)
                        Else
                            Dim AuxRun2 As Run
                            For Each AuxRun2 In AuxSim.Runs
                                If AuxRun2.RunID = AuxRun.PrevID Then Exit For
                            Next
                            AuxRun2.TNode.Nodes.Add(AuxRun.TNode)
                        End If
                    End If
                Loop While FoundR
            End If
        Loop While FoundS
    End Sub
    Private Sub ReadDescription(ByVal DataFile As EnterData, ByRef Description As String, ByVal ExtractType As Integer)
        ' Starting from Nothing lets the first line be taken as it is, without a leading LF.
        Description = Nothing
        Select Case ExtractType
            Case 1
                'From file
                Dim AuxString As String
                Dim Found As Boolean, BI As Integer, EI As Integer
                DataFile.ExtractBlockFromBuffer("<BeginDescription>", "<EndDescription>", Found)
                If Found Then
                    DataFile.GetReadingLimits(BI, EI, 2)
                    Dim i As Integer
                    ' BI and EI are the marker lines, so only the lines strictly between them are
                    ' read.
                    For i = BI + 1 To EI - 1
                        DataFile.GetFullLine(i, AuxString)
                        If IsNothing(Description) Then
                            Description = AuxString
                        Else
                            Description = Description & ControlChars.Lf & AuxString
                        End If
                    Next
                Else
                    Description = ""
                End If
            Case 2
                'From Simulation
                Dim AuxString As String
                Dim Found As Boolean, BI As Integer, EI As Integer
                DataFile.ExtractBlockFromBlock("<BeginDescription>", "<EndDescription>", Found)
                If Found Then
                    DataFile.GetReadingLimits(BI, EI, 3)
                    Dim i As Integer
                    For i = BI + 1 To EI - 1
                        DataFile.GetFullLine(i, AuxString)
                        If IsNothing(Description) Then
                            Description = AuxString
                        Else
                            Description = Description & ControlChars.Lf & AuxString
                        End If
                    Next
                Else
                    Description = ""
                End If
            Case 3
                'From Run
                Dim AuxString As String
                Dim Found As Boolean, BI As Integer, EI As Integer
                DataFile.ExtractBlockFromBlockFromBlock("<BeginDescription>", _
                                                        "<EndDescription>", Found)
                If Found Then
                    DataFile.GetReadingLimits(BI, EI, 4)
                    Dim i As Integer
                    For i = BI + 1 To EI - 1
                        DataFile.GetFullLine(i, AuxString)
                        If IsNothing(Description) Then
                            Description = AuxString
                        Else
                            Description = Description & ControlChars.Lf & AuxString
                        End If
                    Next
                Else
                    Description = ""
                End If
        End Select
    End Sub

#End Region
#Region " Form Load and close "

    ''' <summary>
    ''' Restores window position, size, tree width, list height and the four recent files from the
    ''' per-user settings that Main_Closing saves, using the given defaults on first run; the stored
    ''' strings convert implicitly to the integer properties. The splash screen is then shown
    ''' modally.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Top = GetSetting("LanvaNia", "Startup", "Top", "0")
        Left = GetSetting("LanvaNia", "Startup", "Left", "0")
        Width = GetSetting("LanvaNia", "Startup", "Width", "500")
        Height = GetSetting("LanvaNia", "Startup", "Height", "400")
        TreeView1.Width = GetSetting("LanvaNia", "Startup", "TreeWidth", "200")
        ListView1.Height = GetSetting("LanvaNia", "Startup", "ListHeight", "200")
        'Get Recent Files
        mnuRecent1.Text = GetSetting("LanvaNia", "Recent", "File1", "")
        mnuRecent2.Text = GetSetting("LanvaNia", "Recent", "File2", "")
        mnuRecent3.Text = GetSetting("LanvaNia", "Recent", "File3", "")
        mnuRecent4.Text = GetSetting("LanvaNia", "Recent", "File4", "")
        Dim f As Splash = New Splash
        f.ShowDialog()
    End Sub 'Form load

    ''' <summary>
    ''' Closes the project: after the save question, where Cancel aborts, FS is released, every
    ''' Simulation is removed from the collection together with its node without deleting any files,
    ''' the tree is emptied and the UI returns to the None state.
    ''' </summary>
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        ' The comment box is stored first, so an edited comment counts as a change.
        GetDescription()
        If Not ProjectFileUpToDate Then
            Select Case MsgBox("Save Project File?", vbYesNoCancel + vbQuestion, "Exit Project")
                Case vbYes
                    ' SaveProjectFile reopens FS, so it is closed again right after.
                    SaveProjectFile()
                    FS.Close()
                    ProjectFileOpen = False
                Case vbNo
                    ' Choosing No discards the changes; the flag is reset so the later close
                    ' prompts stay silent.
                    ProjectFileUpToDate = True
                    If Not IsNothing(FS) Then FS.Close()
                    ProjectFileOpen = False
                Case vbCancel
                    Exit Sub
            End Select
        End If
        'Close and delete all
        If Not IsNothing(FS) Then FS.Close()
        ' Each pass removes Simulations(1) and its whole subtree; the loop ends only because
        ' RemoveChildSimulations takes that entry, and any nested simulations, out of the
        ' collection.
        While Simulations.Count >= 1
            Dim tmpSim As Simulation
            tmpSim = Simulations(1)
            RemoveChildSimulations(tmpSim.TNode, False, False, False)
        End While
        TreeView1.Nodes.Clear()
        ' No node of the closed project stays current, or its comment would go to the next one.
        CurrentTreeNode = Nothing
        CurrentState = State.None
        SetMenuStates()
    End Sub 'Close Project

    ''' <summary>
    ''' Runs on every way the window closes, including Me.Close from mnuExit. It offers Yes or No
    ''' only, so closing cannot be cancelled here, then stores the window layout and the four recent
    ''' paths for Main_Load.
    ''' </summary>
    Private Sub Main_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        GetDescription()
        If Not ProjectFileUpToDate Then
            If MsgBox("Save Project File?", vbYesNo + vbQuestion, "Exit Project") = vbYes Then
                SaveProjectFile()
            End If
        End If
        'Save Sets
        SaveSetting("LanvaNia", "Startup", "Top", Top)
        SaveSetting("LanvaNia", "Startup", "Left", Left)
        SaveSetting("LanvaNia", "Startup", "Width", Width)
        SaveSetting("LanvaNia", "Startup", "Height", Height)
        SaveSetting("LanvaNia", "Startup", "TreeWidth", TreeView1.Width)
        SaveSetting("LanvaNia", "Startup", "ListHeight", ListView1.Height)
        'Save Recent Files
        SaveSetting("LanvaNia", "Recent", "File1", mnuRecent1.Text)
        SaveSetting("LanvaNia", "Recent", "File2", mnuRecent2.Text)
        SaveSetting("LanvaNia", "Recent", "File3", mnuRecent3.Text)
        SaveSetting("LanvaNia", "Recent", "File4", mnuRecent4.Text)
    End Sub 'Form Close


#End Region

#Region " Tree View "

    ''' <summary>
    ''' Removes a simulation node and everything below it from both the collection and the tree. It
    ''' first recurses into the first child with RemoveBrother True, so that child and all its
    ''' following siblings, simulations or runs, go; then, if asked, into its own next sibling; last
    ''' it drops its own Simulations entry and, for a simulation node, its tree node. Callers pass
    ''' RemoveBrother False so siblings of the chosen node stay.
    ''' </summary>
    Private Sub RemoveChildSimulations(ByVal Currnode As myTreeNode, ByVal RemoveBrother As Boolean, Optional ByVal DeleteFiles As Boolean = False, Optional ByVal DeleteDirs As Boolean = False)
        Dim TmpSim As Simulation
        Dim ChildNode As myTreeNode = Currnode.FirstNode
        If Not IsNothing(ChildNode) Then
            If ChildNode.TreeType = TreeNodeType.Simulation Then
                ' The recursive calls leave DeleteDirs at False; the top simulation's folder is
                ' deleted with all its contents, which includes child simulation folders since
                ' mnuInsertSimulation creates them inside the parent's folder.
                RemoveChildSimulations(ChildNode, True, DeleteFiles)
            ElseIf ChildNode.TreeType = TreeNodeType.Run Then
                RemoveChildRuns(ChildNode, True, DeleteFiles)
            End If
        End If
        If RemoveBrother Then
            Dim BrotherNode As myTreeNode = Currnode.NextNode
            If Not IsNothing(BrotherNode) Then
                If BrotherNode.TreeType = TreeNodeType.Simulation Then
                    RemoveChildSimulations(BrotherNode, True, DeleteFiles)
                ElseIf BrotherNode.TreeType = TreeNodeType.Run Then
                    RemoveChildRuns(BrotherNode, True, DeleteFiles)
                End If
            End If
        End If
        ' count is the 1-based Collection index of the match; the loop exits right after Remove so
        ' the enumeration does not continue over a changed collection.
        Dim count As Integer = 0
        For Each TmpSim In Simulations
            count += 1
            If TmpSim.SimID = Currnode.SimulationID Then
                If DeleteDirs Then
                    Try
                        ' Directory errors, such as a folder that is already gone, are ignored so
                        ' the removal from memory still completes.
                        Directory.Delete(lProject.ProjectDir & TmpSim.SimDir, True)
                    Catch ex As Exception

                    End Try
                End If
                Simulations.Remove(count)
                Exit For
            End If
        Next
        ' Only simulation nodes are detached here; for other node types only what lies below them
        ' is removed.
        If Currnode.TreeType = TreeNodeType.Simulation Then
            Currnode.Remove()
        End If
    End Sub
    ''' <summary>
    ''' Same scheme for runs: recurse into the first child run with its siblings, then into the
    ''' node's own siblings if asked, then remove this run from its simulation's Runs by 1-based
    ''' index and detach its node. With DeleteFiles the run's module files are deleted first.
    ''' </summary>
    Private Sub RemoveChildRuns(ByVal CurrNode As myTreeNode, ByVal RemoveBrothers As Boolean, Optional ByVal DeleteFiles As Boolean = False)
        ' The owning simulation is found through the node's SimulationID, which run nodes receive
        ' when they are created or read.
        Dim AuxSim As Simulation
        For Each AuxSim In Simulations
            If AuxSim.SimID = CurrNode.SimulationID Then Exit For
        Next
        Dim ChildNode As myTreeNode = CurrNode.FirstNode
        If Not IsNothing(ChildNode) Then
            RemoveChildRuns(ChildNode, True, DeleteFiles)
        End If
        If RemoveBrothers Then
            Dim BrotherNode As myTreeNode = CurrNode.NextNode
            If Not IsNothing(BrotherNode) Then
                RemoveChildRuns(BrotherNode, True, DeleteFiles)
            End If
        End If
        Dim count As Integer = 0
        Dim AuxRun As Run
        For Each AuxRun In AuxSim.Runs
            count += 1
            If AuxRun.RunID = CurrNode.RunID Then
                If DeleteFiles Then
                    Dim module1 As MohidModule
                    For Each module1 In AuxRun.Modules
                        ' One Try covers all five deletes of a module, so an exception skips that
                        ' module's remaining files and moves on to the next module; a missing file
                        ' alone does not make File.Delete throw.
                        Try
                            'Delete Files
                            File.Delete(lProject.ProjectDir & module1.DataFile)
                            File.Delete(lProject.ProjectDir & module1.TransientFile)
                            File.Delete(lProject.ProjectDir & module1.FinalFile)
                            ' The names with "5" appended are the result files that the
                            ' postprocessor view lists.
                            File.Delete(lProject.ProjectDir & module1.TransientFile & "5")
                            File.Delete(lProject.ProjectDir & module1.FinalFile & "5")
                        Catch ex As Exception

                        End Try
                    Next
                End If
                AuxSim.Runs.Remove(count)
                Exit For
            End If
        Next
        ' Nodes under a run node are run nodes, so this one method handles the whole run subtree.
        If CurrNode.TreeType = TreeNodeType.Run Then
            CurrNode.Remove()
        End If
    End Sub
    ''' <summary>
    ''' BeforeSelect has already stored the old node's comment, so the box can be overwritten with
    ''' the new node's description. A project shows its name, a simulation its SimDir, a run its
    ''' module list and "SimDir -&gt; run name"; the menus then follow the new node.
    ''' </summary>
    Private Sub TreeView1_AfterSelect_1(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim AuxRun As Run
        Dim AuxSim As Simulation
        CurrentTreeNode = e.Node
        'Escreve Comentários
        RichTextBox1.Clear()
        ListView1.Items.Clear()
        Status1.Text = ""
        Select Case CurrentTreeNode.TreeType
            Case TreeNodeType.Project
                RichTextBox1.Text = lProject.Description
                Status1.Text = lProject.ProjectName
            Case TreeNodeType.Simulation
                For Each AuxSim In Simulations
                    If AuxSim.SimID = CurrentTreeNode.SimulationID Then
                        Exit For
                    End If
                Next
                RichTextBox1.Text = AuxSim.Description
                Status1.Text = AuxSim.SimDir
            Case TreeNodeType.Run
                For Each AuxSim In Simulations
                    If AuxSim.SimID = CurrentTreeNode.SimulationID Then
                        Exit For
                    End If
                Next
                For Each AuxRun In AuxSim.Runs
                    If AuxRun.RunID = CurrentTreeNode.RunID Then
                        Exit For
                    End If
                Next
                UpdateListView(AuxSim, AuxRun)
                RichTextBox1.Text = AuxRun.Description
                Status1.Text = AuxSim.SimDir & " -> " & AuxRun.txtRunName.Text
        End Select
        SetMenuStates()
    End Sub
    ''' <summary>
    ''' Toolbar buttons map by position to the menu handlers, so each button runs the same code as
    ''' its menu item.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim index As Integer = ToolBar1.Buttons.IndexOf(e.Button)
        If index = ToolBar1.Buttons.IndexOf(ToolBarButtonNew) Then
            mnuNew_Click(sender, e)
        ElseIf index = ToolBar1.Buttons.IndexOf(ToolBarButtonOpen) Then
            mnuOpen_Click(sender, e)
        ElseIf index = ToolBar1.Buttons.IndexOf(ToolBarButtonClose) Then
            mnuClose_Click(sender, e)
        ElseIf index = ToolBar1.Buttons.IndexOf(ToolBarButtonSave) Then
            mnuSave_Click(sender, e)
        ElseIf index = ToolBar1.Buttons.IndexOf(ToolBarButtonInsertSimulation) Then
            mnuInsertSimulation_Click(sender, e)
        ElseIf index = ToolBar1.Buttons.IndexOf(ToolBarButtonInsertRun) Then
            mnuInsertRun_Click(sender, e)
        ElseIf index = ToolBar1.Buttons.IndexOf(ToolBarButtonCopy) Then
            mnuCopy_Click(sender, e)
        ElseIf index = ToolBar1.Buttons.IndexOf(ToolBarButtonPaste) Then
            mnuPaste_Click(sender, e)
        ElseIf index = ToolBar1.Buttons.IndexOf(ToolBarButtonDelete) Then
            mnuDelete_Click(sender, e)
        ElseIf index = ToolBar1.Buttons.IndexOf(ToolBarPre) Then
            mnuPreProc_Click(sender, e)
        ElseIf index = ToolBar1.Buttons.IndexOf(ToolBarPost) Then
            mnuPostProc_Click(sender, e)
        End If
    End Sub

#End Region

#Region " Easy buttons "

    ''' <summary>
    ''' External tools start from paths kept in the project options; a missing executable only
    ''' produces a message.
    ''' </summary>
    Private Sub mnuTimeSerieEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTimeSerieEdit.Click
        If File.Exists(lOptions.GarveTro) Then
            Process.Start(lOptions.GarveTro)
        Else
            MsgBox("Can't locate GarveTro" & Chr(13) & "Check the Project Options", vbOKOnly + MsgBoxStyle.Exclamation, "Error")
        End If
    End Sub
    ''' <summary>
    ''' The launch dialog gets the project root node and directory and is disposed once the modal
    ''' call returns.
    ''' </summary>
    Private Sub mnuLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLaunch.Click
        Dim LaunchDlg As ExecuteMohid = New ExecuteMohid(lProject.TNode, _
                       lProject.ProjectDir)
        LaunchDlg.ShowDialog(Me)
        LaunchDlg.Dispose()
    End Sub
    ''' <summary>
    ''' Opening from the first slot needs no reordering. The recent items are reachable only with no
    ''' project open, because SetMenuStates disables the recent menu in the other states.
    ''' </summary>
    Private Sub mnuRecent1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecent1.Click
        Dim Success As Boolean
        lProject.ProjectFile = mnuRecent1.Text
        lProject.ProjectDir = mnuRecent1.Text.Substring(0, mnuRecent1.Text.LastIndexOfAny("\/".ToCharArray()) + 1)
        OpenProject(Success)
        If Success Then mnuPreProc_Click(sender, e)
    End Sub
    ''' <summary>
    ''' After a successful open the chosen entry swaps with the first slot: with A, B, C, D, picking
    ''' B gives B, A, C, D. OpenProject does not reorder, since the path is already listed.
    ''' </summary>
    Private Sub mnuRecent2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecent2.Click
        Dim Success As Boolean
        lProject.ProjectFile = mnuRecent2.Text
        lProject.ProjectDir = mnuRecent2.Text.Substring(0, mnuRecent2.Text.LastIndexOfAny("\/".ToCharArray()) + 1)
        OpenProject(Success)
        If Success Then
            mnuPreProc_Click(sender, e)
            Dim tmp As String = mnuRecent2.Text
            mnuRecent2.Text = mnuRecent1.Text
            mnuRecent1.Text = tmp
        End If
    End Sub
    ''' <summary>
    ''' Same swap with the first slot: picking C from A, B, C, D gives C, B, A, D.
    ''' </summary>
    Private Sub mnuRecent3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecent3.Click
        Dim Success As Boolean
        lProject.ProjectFile = mnuRecent3.Text
        lProject.ProjectDir = mnuRecent3.Text.Substring(0, mnuRecent3.Text.LastIndexOfAny("\/".ToCharArray()) + 1)
        OpenProject(Success)
        If Success Then
            mnuPreProc_Click(sender, e)
            Dim tmp As String = mnuRecent3.Text
            mnuRecent3.Text = mnuRecent1.Text
            mnuRecent1.Text = tmp
        End If
    End Sub
    ''' <summary>
    ''' Same swap: picking D from A, B, C, D gives D, B, C, A.
    ''' </summary>
    Private Sub mnuRecent4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecent4.Click
        Dim Success As Boolean
        lProject.ProjectFile = mnuRecent4.Text
        lProject.ProjectDir = mnuRecent4.Text.Substring(0, mnuRecent4.Text.LastIndexOfAny("\/".ToCharArray()) + 1)
        OpenProject(Success)
        If Success Then
            mnuPreProc_Click(sender, e)
            Dim tmp As String = mnuRecent4.Text
            mnuRecent4.Text = mnuRecent1.Text
            mnuRecent1.Text = tmp
        End If
    End Sub
    ''' <summary>
    ''' Records the run's selected list rows and a snapshot of its module InUse flags. Column 1
    ''' holds each data file path relative to the project directory and the item text holds the
    ''' module base name; mnuPaste later copies these files into the selected run's data folder.
    ''' </summary>
    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        Dim AuxRun As Run
        Dim AuxSim As Simulation
        For Each AuxSim In Simulations
            If AuxSim.SimID = CurrentTreeNode.SimulationID Then Exit For
        Next
        For Each AuxRun In AuxSim.Runs
            If AuxRun.RunID = CurrentTreeNode.RunID Then Exit For
        Next
        ' Arrays are sized to the selection; with no rows they become empty, but the command is
        ' enabled only when a row is selected, as ListView1_SelectedIndexChanged decides.
        ReDim FilesToCopy(ListView1.SelectedItems.Count - 1)
        ReDim FilesToCopyBaseName(ListView1.SelectedItems.Count - 1)
        HasFilesToPaste = True
        Dim i As Integer
        For i = 0 To ListView1.SelectedItems.Count - 1
            FilesToCopy(i) = ListView1.SelectedItems(i).SubItems(1).Text
            FilesToCopyBaseName(i) = ListView1.SelectedItems(i).Text
        Next
        ' InUse flags are stored by module position, not by name.
        ReDim TempInUse(AuxRun.Modules.Count - 1)
        Dim Module1 As MohidModule
        Dim j As Integer = 0
        For Each Module1 In AuxRun.Modules
            TempInUse(j) = Module1.InUse
            j += 1
        Next
    End Sub
    ''' <summary>
    ''' Applies the copied InUse flags to the selected run position by position, then offers to copy
    ''' each buffered file to SimDir\data\BaseName_RunID.dat under ProjectDir; module Model pasted
    ''' into run 3 of folder SimA goes to SimA\data\Model_3.dat. Existing targets ask before being
    ''' replaced; missing sources are only reported.
    ''' </summary>
    Private Sub mnuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaste.Click
        Dim AuxRun As Run
        Dim AuxSim As Simulation
        Dim i As Integer
        For Each AuxSim In Simulations
            If AuxSim.SimID = CurrentTreeNode.SimulationID Then Exit For
        Next
        For Each AuxRun In AuxSim.Runs
            If AuxRun.RunID = CurrentTreeNode.RunID Then Exit For
        Next
        Dim Module1 As MohidModule
        i = 0
        For Each Module1 In AuxRun.Modules
            ' Index i maps the source run's i-th module onto this run's i-th module, so both runs
            ' are expected to list the same modules in the same order.
            Module1.InUse = TempInUse(i)
            i += 1
        Next
        ' The flags changed even if no file gets copied, so the project counts as modified.
        ProjectFileUpToDate = False

        Dim tmp1 As String, tmp2 As String
        For i = 0 To FilesToCopy.Length - 1
            tmp1 = lProject.ProjectDir & FilesToCopy(i)
            tmp2 = lProject.ProjectDir & AuxRun.SimDir & "\data\" & FilesToCopyBaseName(i) & "_" & Format(AuxRun.RunID, "G") & ".dat"
            If File.Exists(tmp1) Then
                If File.Exists(tmp2) Then
                    If MsgBox("Replace " & tmp2 & Chr(13) & "with" & Chr(13) & tmp1 & "?", vbYesNo + vbQuestion, "Copy Data File") = vbYes Then
                        File.Copy(tmp1, tmp2, True)
                    End If
                Else
                    If MsgBox("Copy " & tmp1 & Chr(13) & "to" & Chr(13) & tmp2 & "?", vbYesNo + vbQuestion, "Copy Data File") = vbYes Then
                        File.Copy(tmp1, tmp2, True)
                    End If
                End If
            Else
                MsgBox("Can't copy " & tmp1 & Chr(13) & "It doesn't exists", vbInformation + vbOKOnly, "Information")
            End If
        Next i
    End Sub

    Private Sub mnuBathymViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBathymViewer.Click
        If File.Exists(lOptions.MohidGIS) Then
            Process.Start(lOptions.MohidGIS)
        Else
            MsgBox("Can't locate Mohid GIS" & Chr(13) & "Check the Project Options", vbOKOnly + MsgBoxStyle.Exclamation, "Error")
        End If
    End Sub

    Private Sub mnuHDF5Viewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHDF5Viewer.Click
        If File.Exists(lOptions.MohidPost) Then
            Process.Start(lOptions.MohidPost)
        Else
            MsgBox("Can't locate Mohid Post" & Chr(13) & "Check the Project Options", vbOKOnly + MsgBoxStyle.Exclamation, "Error")
        End If
    End Sub

#End Region

#Region " List view "
    ''' <summary>
    ''' Acts on the first selected row. In the preprocessor it edits the matching module's data
    ''' through its dialog or in the text editor; in the postprocessor it opens a result file in the
    ''' viewer, or a file from the run's res folder in the time series editor, reusing an already
    ''' open window found by title.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Dim AuxSim As Simulation
        Dim AuxRun As Run
        Dim AuxMohModule As MohidModule
        Dim LetsRun As Process = New Process
        Dim ResFile As String
        Dim MohidRunning As Boolean
        For Each AuxSim In Simulations
            If AuxSim.SimID = CurrentTreeNode.SimulationID Then Exit For
        Next
        For Each AuxRun In AuxSim.Runs
            If AuxRun.RunID = CurrentTreeNode.RunID Then Exit For
        Next
        Select Case CurrentState
            Case State.PreProcessor
                For Each AuxMohModule In AuxRun.Modules
                    ' A row is matched to a module by comparing its text with BaseName, which
                    ' UpdateListView put there.
                    If ListView1.SelectedItems(0).Text.Equals(AuxMohModule.BaseName) Then
                        ' With OpenMethods.Extern a module's own dialog is used when it has one
                        ' and the text editor otherwise; with any other method the data file goes
                        ' to the text editor.
                        If ProjectOptions.OpenMethod = ProjectOptions.OpenMethods.Extern Then
                            If Not IsNothing(AuxMohModule.DlgForm) Then
                                ' A dialog closed without OK changes nothing and ends the module
                                ' loop.
                                If Not AuxMohModule.DlgForm.ShowDialog() = DialogResult.OK Then Exit For
                                'Update RunName in tree
                                If AuxMohModule.BaseName = "Model" Then TreeView1.SelectedNode.Text = AuxRun.txtRunName.Text
                                ProjectFileUpToDate = False
                            Else
                                ' An empty file is created first so the editor opens an existing
                                ' file; the path is quoted so spaces stay inside one argument.
                                CreateFileIfNotExists(lProject.ProjectDir & AuxMohModule.DataFile)
                                LetsRun.StartInfo.FileName = lOptions.TextEditor
                                LetsRun.StartInfo.Arguments = """" & lProject.ProjectDir & AuxMohModule.DataFile & """"
                                LetsRun.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                                LetsRun.Start()
                            End If
                        Else
                            CreateFileIfNotExists(lProject.ProjectDir & AuxMohModule.DataFile)
                            LetsRun.StartInfo.FileName = lOptions.TextEditor
                            LetsRun.StartInfo.Arguments = """" & lProject.ProjectDir & AuxMohModule.DataFile & """"
                            LetsRun.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                            LetsRun.Start()
                        End If
                        Exit For
                    End If
                Next
                ' Refreshed so a data file just created, or changed through a dialog, shows its
                ' date and size.
                UpdateListView(AuxSim, AuxRun)
            Case State.PostProcessor
                Dim Str As String = "MOHID Postprocessor"

                ' FindWindow with no class name matches by window title alone and returns 0 when
                ' no such window exists.
                Dim hWnd As Integer = FindWindow(Nothing, Str)
                Dim COPY_DROP As Integer, COPY_READ As Integer
                ' WM_COMMAND is the standard Win32 command message; COPY_DROP and COPY_READ go as
                ' its wParam to the running tools.
                Dim WM_COMMAND As Integer = &H111
                'Set up constants to identify the strings
                COPY_DROP = &HC224
                COPY_READ = &HC225
                ' MohidRunning records whether the row matched a module; rows that match none come
                ' from the res folder and go to the time series editor below.
                MohidRunning = False
                For Each AuxMohModule In AuxRun.Modules
                    If ListView1.SelectedItems(0).Text.Equals(AuxMohModule.BaseName) Then
                        MohidRunning = True
                        'Launch Postprocessor
                        ResFile = lProject.ProjectDir & AuxMohModule.TransientFile & "5"
                        If Not File.Exists(ResFile) Then
                            MsgBox("File does not exists" & Chr(13) & ResFile, vbOKOnly + MsgBoxStyle.Information, "Information")
                        ElseIf hWnd = 0 Then
                            If Not File.Exists(lOptions.MohidPost) Then
                                MsgBox("File " & lOptions.MohidPost & " does not exists", _
                                 MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Warning")
                            Else
                                LetsRun.StartInfo.FileName = lOptions.MohidPost
                                LetsRun.StartInfo.Arguments = """" & ResFile & """"
                                LetsRun.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                                LetsRun.Start()
                            End If
                        Else
                            ' With the viewer already open, the result path is written to
                            ' MohidTemp.dat in the folder of the viewer executable, everything
                            ' before the last backslash of MohidPost, and the command tells the
                            ' window to read it; a viewer at C:\Tools\Post.exe uses
                            ' C:\Tools\MohidTemp.dat.
                            Dim postarg As OutData = New OutData(lOptions.MohidPost.Substring(0, lOptions.MohidPost.LastIndexOf("\")) & "\MohidTemp.dat")
                            postarg.WriteDataLine(ResFile)
                            postarg.Finish()
                            SendMessage(hWnd, WM_COMMAND, COPY_DROP, 0)
                        End If
                    End If
                Next

                ' The time series editor window is looked up by its title in the same way.
                Str = "Time Serie Editor"
                hWnd = FindWindow(Nothing, Str)
                If Not MohidRunning Then
                    If Not File.Exists(lOptions.GarveTro) Then
                        MsgBox("File " & lOptions.GarveTro & " does not exists", _
                         MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Warning")
                    ElseIf hWnd = 0 Then
                        If Not File.Exists(lOptions.GarveTro) Then
                            MsgBox("File " & lOptions.GarveTro & " does not exists", _
                             MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Warning")
                        Else
                            LetsRun.StartInfo.FileName = lOptions.GarveTro
                            ' Column 1 of a res-folder row holds its path relative to ProjectDir.
                            LetsRun.StartInfo.Arguments = """" & lProject.ProjectDir & ListView1.SelectedItems(0).SubItems(1).Text & """"
                            LetsRun.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                            LetsRun.Start()
                        End If
                    Else
                        ' An open editor receives the file as a FILE key in TimeSerieEditor.dat
                        ' under the options' TempDir, then is brought to the front.
                        Dim postarg As OutData = New OutData(lOptions.TempDir & "\TimeSerieEditor.dat")
                        postarg.WriteDataLine("FILE", lProject.ProjectDir & ListView1.SelectedItems(0).SubItems(1).Text)
                        postarg.Finish()
                        SendMessage(hWnd, WM_COMMAND, COPY_READ, 0)
                        SetForegroundWindow(hWnd)
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Writes an empty file through OutData so external editors have something to open; an existing
    ''' file is left untouched.
    ''' </summary>
    Private Sub CreateFileIfNotExists(ByVal FileName As String)
        If Not File.Exists(FileName) Then
            Dim newfile As OutData = New OutData(FileName)
            newfile.Finish()
        End If
    End Sub
    ''' <summary>
    ''' Copy is offered only for a selected row of a run node in the preprocessor view;
    ''' SetMenuStates turns it off again on each state or node change.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        mnuCopy.Enabled = False
        ToolBarButtonCopy.Enabled = False
        ' CurrentTreeNode has to be set here: the plain And operators evaluate both of their
        ' terms, so TreeType is read whatever the state is.
        If CurrentTreeNode.TreeType = TreeNodeType.Run And CurrentState = State.PreProcessor AndAlso ListView1.SelectedItems.Count > 0 Then
            mnuCopy.Enabled = True
            ToolBarButtonCopy.Enabled = True
        End If
    End Sub
#End Region

#Region " Menu Click "

    ''' <summary>
    ''' Shows the properties dialog for the selected node and marks the project changed whatever the
    ''' dialog returns. The project's browse button is disabled; a simulation's name is read-only,
    ''' and its SimDir, built from the name at creation, is not recomputed; after a run dialog the
    ''' node text and the module list are refreshed.
    ''' </summary>
    Private Sub mnuProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProperties.Click
        If Not IsNothing(CurrentTreeNode) Then
            Dim AuxSim As Simulation, AuxRun As Run
            Select Case CurrentTreeNode.TreeType
                Case TreeNodeType.Project
                    lProject.ButtonBrowse.Enabled = False
                    lProject.ShowDialog(Me)
                Case TreeNodeType.Simulation
                    For Each AuxSim In Simulations
                        If AuxSim.SimID = CurrentTreeNode.SimulationID Then Exit For
                    Next
                    AuxSim.txtSimulationName.ReadOnly = True
                    AuxSim.ShowDialog(Me)
                Case TreeNodeType.Run
                    For Each AuxSim In Simulations
                        If AuxSim.SimID = CurrentTreeNode.SimulationID Then Exit For
                    Next
                    For Each AuxRun In AuxSim.Runs
                        If AuxRun.RunID = CurrentTreeNode.RunID Then Exit For
                    Next
                    AuxRun.ShowDialog(Me)
                    AuxRun.TNode.Text = AuxRun.txtRunName.Text
                    UpdateListView(AuxSim, AuxRun)
            End Select
            ProjectFileUpToDate = False
        End If
    End Sub
    ''' <summary>
    ''' Switches to the preprocessor view: column 1 becomes the data file column and, for a run
    ''' node, the list is rebuilt from data files. SetMenuStates runs before the node check so the
    ''' menus change even with nothing selected.
    ''' </summary>
    Private Sub mnuPreProc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreProc.Click
        Dim AuxRun As Run
        Dim AuxSim As Simulation
        CurrentState = State.PreProcessor
        ListView1.Columns(1).Text = "Data File"
        SetMenuStates()
        If IsNothing(CurrentTreeNode) Then Exit Sub
        Select Case CurrentTreeNode.TreeType
            Case TreeNodeType.Run
                For Each AuxSim In Simulations
                    If AuxSim.SimID = CurrentTreeNode.SimulationID Then Exit For
                Next
                For Each AuxRun In AuxSim.Runs
                    If AuxRun.RunID = CurrentTreeNode.RunID Then Exit For
                Next
                UpdateListView(AuxSim, AuxRun)
        End Select
    End Sub
    ''' <summary>
    ''' Mirror of mnuPreProc_Click for results: column 1 names result files and UpdateListView also
    ''' adds the run's res folder files.
    ''' </summary>
    Private Sub mnuPostProc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPostProc.Click
        Dim AuxRun As Run
        Dim AuxSim As Simulation
        CurrentState = State.PostProcessor
        ListView1.Columns(1).Text = "Result File"
        SetMenuStates()
        If IsNothing(CurrentTreeNode) Then Exit Sub
        Select Case CurrentTreeNode.TreeType
            Case TreeNodeType.Run
                For Each AuxSim In Simulations
                    If AuxSim.SimID = CurrentTreeNode.SimulationID Then Exit For
                Next
                For Each AuxRun In AuxSim.Runs
                    If AuxRun.RunID = CurrentTreeNode.RunID Then Exit For
                Next
                UpdateListView(AuxSim, AuxRun)
        End Select
    End Sub
    ''' <summary>
    ''' The options dialog edits the shared lOptions, whose tool paths and folders the launch
    ''' handlers read.
    ''' </summary>
    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        lOptions.ShowDialog(Me)
    End Sub

#End Region

    ''' <summary>
    ''' Adds a simulation under the selected project or simulation node. The selected node's
    ''' SimulationID becomes PrevID, later saved as FATHER_ID. After OK, its folder with data, exe,
    ''' res and figures subfolders is created and the node is inserted first under the selected
    ''' node; Cancel or an existing folder disposes the dialog and adds nothing.
    ''' </summary>
    Private Sub mnuInsertSimulation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInsertSimulation.Click
        Dim AuxSim As New Simulation
        AuxSim.PrevID = CurrentTreeNode.SimulationID
        ' SimID is one above the highest ID in use, and the default name follows it: with
        ' simulations 1 and 3 the new one gets ID 4 and Simulation_4.
        AuxSim.SimID = 1
        For Each Sim1 As Simulation In Simulations
            If Sim1.SimID >= AuxSim.SimID Then AuxSim.SimID = Sim1.SimID + 1
        Next
        AuxSim.txtSimulationName.Text = "Simulation_" & Format(AuxSim.SimID, "G")
        If AuxSim.ShowDialog(Me) = DialogResult.OK Then
            'Simulation at selected tree node
            Dim Dir As String
            ' The folder follows the tree: FullPath joins node texts with the default backslash
            ' separator and the leading project name is cut off, so selecting Project\SimA and
            ' naming the new one SimB gives SimDir SimA\SimB, a folder inside SimA's.
            Dim TmpDir As String = TreeView1.SelectedNode.FullPath
            Dim PosBar As Integer = TmpDir.IndexOf("\")
            ' No backslash in the path means the project node itself is selected.
            If PosBar = -1 Then ' Project node
                AuxSim.SimDir = AuxSim.txtSimulationName.Text
            Else
                AuxSim.SimDir = TmpDir.Substring(PosBar + 1) & "\" & AuxSim.txtSimulationName.Text
            End If
            Dir = lProject.ProjectDir & AuxSim.SimDir
            If Directory.Exists(Dir) Then
                MsgBox("Directory: " & Dir & " exists already", vbOKOnly, "Error creating Simulation")
                AuxSim.Dispose()
                Exit Sub
            End If
            Directory.CreateDirectory(Dir)
            Directory.CreateDirectory(Dir & "\data")
            Directory.CreateDirectory(Dir & "\exe")
            Directory.CreateDirectory(Dir & "\res")
            Directory.CreateDirectory(Dir & "\figures")
            ' The simulation joins the collection only after its folders exist; its tree node is
            ' set up below.
            Simulations.Add(AuxSim)
        Else
            AuxSim.Dispose()
            Exit Sub
        End If
        AuxSim.TNode.SimulationID = AuxSim.SimID
        AuxSim.TNode.Text = AuxSim.txtSimulationName.Text
        TreeView1.SelectedNode.Nodes.Insert(0, AuxSim.TNode)
        TreeView1.SelectedNode.Expand()
        ProjectFileUpToDate = False
    End Sub 'Insert Simulation

    ''' <summary>
    ''' Adds a run under the selected simulation or run. Its ID is the smallest positive number not
    ''' yet used in that simulation: with runs 1, 2 and 4 it gets 3. Under a run, the new run
    ''' inherits start date, time step settings and module InUse flags from that father and, after
    ''' OK, copies of the father's in-use data files except Model's.
    ''' </summary>
    Private Sub mnuInsertRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInsertRun.Click
        Dim AuxSim As Simulation
        Dim AuxRun As Run
        Dim RunId As Integer = 0
        Dim FoundId As Boolean = False

        For Each AuxSim In Simulations
            If AuxSim.SimID = CurrentTreeNode.SimulationID Then
                ' Once runs are being added, the simulation type radio buttons are disabled, even
                ' if this run dialog is then cancelled.
                AuxSim.RadioLand.Enabled = False
                AuxSim.RadioSoil.Enabled = False
                AuxSim.RadioWater.Enabled = False
                Exit For
            End If
        Next
        ' RunId counts up from 1 until no run of the simulation carries it.
        While Not FoundId
            RunId = RunId + 1
            FoundId = True
            For Each AuxRun In AuxSim.Runs
                If AuxRun.RunID = RunId Then
                    FoundId = False
                    Exit For
                End If
            Next
        End While
        Dim dlgNewRun As Run = New Run(RunId, AuxSim.SimDir, True, AuxSim.SimulationType)
        Dim FatherRun As Run
        ' RunID 0 means a simulation node is selected; FatherRun then stays Nothing and nothing is
        ' inherited.
        If CurrentTreeNode.RunID > 0 Then
            For Each FatherRun In AuxSim.Runs
                If FatherRun.RunID = CurrentTreeNode.RunID Then Exit For
            Next
            ' ReadDataFile is called on the father before its fields are read; the new run starts
            ' at the father's end date and lasts one day.
            FatherRun.ReadDataFile()
            dlgNewRun.StartDate.Value = FatherRun.EndDate.Value
            dlgNewRun.EndDate.Value = dlgNewRun.StartDate.Value.AddDays(1)
            dlgNewRun.PrevID = CurrentTreeNode.RunID
            dlgNewRun.txtDT.Text = FatherRun.txtDT.Text
            dlgNewRun.chkVariableDT.Checked = FatherRun.chkVariableDT.Checked
            dlgNewRun.TxtGmt.Text = FatherRun.TxtGmt.Text
            dlgNewRun.txtMaxDT.Text = FatherRun.txtMaxDT.Text
            ' Flags are copied by 1-based position in Modules, so both runs are expected to list
            ' the same modules in the same order.
            For i As Integer = 1 To FatherRun.Modules.Count
                dlgNewRun.Modules.Item(i).InUse = FatherRun.Modules.Item(i).InUse
            Next
        End If
        ' The default name depends on the NameFromDefinition option: Run_ID, the start date as
        ' dd-MMM-yyyy, start to end in that format, or the start date as yyyyMMdd; any other value
        ' falls back to Run_ID.
        Select Case ProjectOptions.NameFromDefinition
            Case ProjectOptions.RunNameTypes.RunID
                dlgNewRun.txtRunName.Text = "Run_" & Format(dlgNewRun.RunID, "G")
            Case ProjectOptions.RunNameTypes.StartDate
                dlgNewRun.txtRunName.Text = Format(dlgNewRun.StartDate.Value, "dd-MMM-yyyy")
            Case ProjectOptions.RunNameTypes.Period
                dlgNewRun.txtRunName.Text = Format(dlgNewRun.StartDate.Value, "dd-MMM-yyyy") & " to " & _
                                            Format(dlgNewRun.EndDate.Value, "dd-MMM-yyyy")
            Case ProjectOptions.RunNameTypes.RunTime
                dlgNewRun.txtRunName.Text = Format(dlgNewRun.StartDate.Value, "yyyyMMdd")
            Case Else
                dlgNewRun.txtRunName.Text = "Run_" & Format(dlgNewRun.RunID, "G")
        End Select
        If dlgNewRun.ShowDialog() = DialogResult.OK Then
            AuxSim.Runs.Add(dlgNewRun)
            If Not IsNothing(FatherRun) Then
                Dim i As Integer
                ' Father data files are copied only for modules in use whose file exists, skipping
                ' Model, and overwrite the new run's data file of the same module position.
                For i = 1 To FatherRun.Modules.Count
                    If FatherRun.Modules(i).InUse AndAlso _
                       File.Exists(lProject.ProjectDir & FatherRun.Modules(i).DataFile) AndAlso _
                        Not FatherRun.Modules(i).BaseName.Equals("Model") Then
                        File.Copy(lProject.ProjectDir & FatherRun.Modules(i).DataFile, _
                             lProject.ProjectDir & dlgNewRun.Modules(i).DataFile, True)
                    End If
                Next
            End If
        Else
            dlgNewRun.Dispose()
            Exit Sub
        End If
        dlgNewRun.TNode.Text = dlgNewRun.txtRunName.Text
        dlgNewRun.TNode.SimulationID = AuxSim.SimID
        dlgNewRun.TNode.RunID = dlgNewRun.RunID
        ' The node goes under the selected node, so a run created from a run appears as its child,
        ' matching its PrevID.
        TreeView1.SelectedNode.Nodes.Add(dlgNewRun.TNode)
        TreeView1.SelectedNode.Expand()
        ProjectFileUpToDate = False
    End Sub 'Insert Run

    ''' <summary>
    ''' Deletes the selected simulation or run with the options chosen in RemoveItems; the directory
    ''' option applies only to simulations. Siblings are kept because RemoveBrother is False, and a
    ''' project node has no delete case.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        'Delete Simulation or run
        Dim DlgOptions As RemoveItems = New RemoveItems
        ' Once the node is removed its parent is selected (Mono's tree may select none, or another
        ' node), so that AfterSelect sets CurrentTreeNode, the comment box and the menus again.
        Dim ParentNode As TreeNode = CurrentTreeNode.Parent

        Select Case CurrentTreeNode.TreeType
            Case TreeNodeType.Simulation
                If DlgOptions.ShowDialog() = DialogResult.OK Then
                    RemoveChildSimulations(CurrentTreeNode, False, DlgOptions.chkDeleteFiles.Checked, DlgOptions.chkDeleteDir.Checked)
                End If
            Case TreeNodeType.Run
                DlgOptions.chkDeleteDir.Enabled = False
                If DlgOptions.ShowDialog() = DialogResult.OK Then
                    RemoveChildRuns(CurrentTreeNode, False, DlgOptions.chkDeleteFiles.Checked)
                End If
        End Select
        ' The form's DialogResult holds what ShowDialog returned; for a project node the dialog
        ' was never shown, so nothing is reselected.
        If DlgOptions.DialogResult = DialogResult.OK Then TreeView1.SelectedNode = ParentNode
        ProjectFileUpToDate = False
    End Sub 'Delete

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim dlg As About = New About
        dlg.ShowDialog()
    End Sub 'Show about dialog

    ''' <summary>
    ''' BeforeSelect runs while CurrentTreeNode is still the old node, so the comment box is stored
    ''' with the node it belongs to before AfterSelect replaces its text.
    ''' </summary>
    Private Sub TreeView1_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeSelect
        GetDescription()
    End Sub 'Before selection save comments
    ''' <summary>
    ''' Copies the comment box text into the project, simulation or run of CurrentTreeNode and marks
    ''' the project changed only when the text differs. It runs before selection changes, saving,
    ''' closing and exiting.
    ''' </summary>
    Private Sub GetDescription()
        Dim Simulation1 As Simulation
        Dim Run1 As Run
        If Not IsNothing(CurrentTreeNode) Then 'Safety code

            Select Case CurrentTreeNode.TreeType
                Case TreeNodeType.Project
                    If lProject.Description <> RichTextBox1.Text Then ProjectFileUpToDate = False
                    lProject.Description = RichTextBox1.Text
                Case TreeNodeType.Simulation
                    For Each Simulation1 In Simulations
                        If Simulation1.SimID = CurrentTreeNode.SimulationID Then Exit For
                    Next
                    ' For Each leaves the last item when nothing matches: no such node, nothing stored.
                    If IsNothing(Simulation1) OrElse Simulation1.SimID <> CurrentTreeNode.SimulationID Then Exit Sub
                    If Simulation1.Description <> RichTextBox1.Text Then ProjectFileUpToDate = False
                    Simulation1.Description = RichTextBox1.Text
                Case TreeNodeType.Run
                    For Each Simulation1 In Simulations
                        If Simulation1.SimID = CurrentTreeNode.SimulationID Then Exit For
                    Next
                    If IsNothing(Simulation1) OrElse Simulation1.SimID <> CurrentTreeNode.SimulationID Then Exit Sub
                    For Each Run1 In Simulation1.Runs
                        If Run1.RunID = CurrentTreeNode.RunID Then Exit For
                    Next
                    If IsNothing(Run1) OrElse Run1.RunID <> CurrentTreeNode.RunID Then Exit Sub
                    If Run1.Description <> RichTextBox1.Text Then ProjectFileUpToDate = False
                    Run1.Description = RichTextBox1.Text
            End Select
        End If
    End Sub
    Private Sub RichTextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged

    End Sub

#Region " UI Indicator "

    ''' <summary>
    ''' Sets the title, menu items and toolbar buttons from CurrentState and the selected node. None
    ''' allows New, Open and the recent list; PreProcessor allows editing by node type (project:
    ''' insert simulation; simulation: insert simulation or run, delete; run: insert run, delete,
    ''' paste after a copy); PostProcessor turns editing and launching off. Copy starts disabled and
    ''' only ListView1_SelectedIndexChanged enables it.
    ''' </summary>
    Private Sub SetMenuStates()
        Select Case CurrentState
            Case State.None
                Me.Text = "LanvaNia"
                Status1.Text = "No project open"

                mnuNew.Enabled = True
                mnuOpen.Enabled = True
                mnuRecentProjects.Enabled = True
                mnuClose.Enabled = False
                mnuSave.Enabled = False
                ToolBarButtonNew.Enabled = True
                ToolBarButtonOpen.Enabled = True
                ToolBarButtonClose.Enabled = False
                ToolBarButtonSave.Enabled = False

                mnuInsertSimulation.Enabled = False
                mnuInsertSimulationC.Enabled = False
                mnuInsertRun.Enabled = False
                mnuInsertRunC.Enabled = False
                mnuDelete.Enabled = False
                mnuCopy.Enabled = False
                mnuPaste.Enabled = False
                mnuProperties.Enabled = True
                ToolBarButtonInsertSimulation.Enabled = False
                ToolBarButtonInsertRun.Enabled = False
                ToolBarButtonCopy.Enabled = False
                ToolBarButtonPaste.Enabled = False
                ToolBarButtonDelete.Enabled = False

                mnuPreProc.Enabled = False
                mnuPostProc.Enabled = False
                mnuPreProc.Checked = False
                mnuPostProc.Checked = False
                ToolBarPre.Enabled = False
                ToolBarPost.Enabled = False
                ToolBarPre.Pushed = False
                ToolBarPost.Pushed = False

                mnuLaunch.Enabled = False
            Case State.PreProcessor
                Me.Text = "LanvaNia - Preprocessor"

                mnuNew.Enabled = False
                mnuOpen.Enabled = False
                mnuRecentProjects.Enabled = False
                mnuClose.Enabled = True
                mnuSave.Enabled = True
                ToolBarButtonNew.Enabled = False
                ToolBarButtonOpen.Enabled = False
                ToolBarButtonClose.Enabled = True
                ToolBarButtonSave.Enabled = True

                ' No node selected, as right after opening: editing and Properties stay off until
                ' a node is chosen.
                If Not IsNothing(CurrentTreeNode) Then
                    Select Case CurrentTreeNode.TreeType
                        Case TreeNodeType.Project
                            mnuInsertSimulation.Enabled = True
                            mnuInsertSimulationC.Enabled = True
                            mnuInsertRun.Enabled = False
                            mnuInsertRunC.Enabled = False
                            mnuDelete.Enabled = False
                            mnuCopy.Enabled = False
                            mnuPaste.Enabled = False
                            mnuProperties.Enabled = True
                            ToolBarButtonInsertSimulation.Enabled = True
                            ToolBarButtonInsertRun.Enabled = False
                            ToolBarButtonCopy.Enabled = False
                            ToolBarButtonPaste.Enabled = False
                            ToolBarButtonDelete.Enabled = False
                        Case TreeNodeType.Simulation
                            mnuInsertSimulation.Enabled = True
                            mnuInsertSimulationC.Enabled = True
                            mnuInsertRun.Enabled = True
                            mnuInsertRunC.Enabled = True
                            mnuDelete.Enabled = True
                            mnuCopy.Enabled = False
                            mnuPaste.Enabled = False
                            mnuProperties.Enabled = True
                            ToolBarButtonInsertSimulation.Enabled = True
                            ToolBarButtonInsertRun.Enabled = True
                            ToolBarButtonCopy.Enabled = False
                            ToolBarButtonPaste.Enabled = False
                            ToolBarButtonDelete.Enabled = True
                        Case TreeNodeType.Run
                            mnuInsertSimulation.Enabled = False
                            mnuInsertSimulationC.Enabled = False
                            mnuInsertRun.Enabled = True
                            mnuInsertRunC.Enabled = True
                            mnuDelete.Enabled = True
                            mnuCopy.Enabled = False
                            ' Paste needs an earlier copy; mnuCopy sets HasFilesToPaste.
                            If HasFilesToPaste Then
                                mnuPaste.Enabled = True
                                ToolBarButtonPaste.Enabled = True
                            Else
                                mnuPaste.Enabled = False
                                ToolBarButtonPaste.Enabled = False
                            End If
                            mnuProperties.Enabled = True
                            ToolBarButtonInsertSimulation.Enabled = False
                            ToolBarButtonInsertRun.Enabled = True
                            ToolBarButtonCopy.Enabled = False
                            ToolBarButtonDelete.Enabled = True
                    End Select
                Else
                    mnuInsertSimulation.Enabled = False
                    mnuInsertSimulationC.Enabled = False
                    mnuInsertRun.Enabled = False
                    mnuInsertRunC.Enabled = False
                    mnuDelete.Enabled = False
                    mnuCopy.Enabled = False
                    mnuPaste.Enabled = False
                    mnuProperties.Enabled = False
                    ToolBarButtonInsertSimulation.Enabled = False
                    ToolBarButtonInsertRun.Enabled = False
                    ToolBarButtonCopy.Enabled = False
                    ToolBarButtonPaste.Enabled = False
                    ToolBarButtonDelete.Enabled = False
                End If

                mnuPreProc.Enabled = True
                mnuPostProc.Enabled = True
                mnuPreProc.Checked = True
                mnuPostProc.Checked = False
                ToolBarPre.Enabled = True
                ToolBarPost.Enabled = True
                ToolBarPre.Pushed = True
                ToolBarPost.Pushed = False

                mnuLaunch.Enabled = True
                RichTextBox1.Show()
            Case State.PostProcessor
                Me.Text = "LanvaNia - Postprocessor"

                mnuNew.Enabled = False
                mnuOpen.Enabled = False
                mnuRecentProjects.Enabled = False
                mnuClose.Enabled = True
                mnuSave.Enabled = True
                ToolBarButtonNew.Enabled = False
                ToolBarButtonOpen.Enabled = False
                ToolBarButtonClose.Enabled = True
                ToolBarButtonSave.Enabled = True

                mnuInsertSimulation.Enabled = False
                mnuInsertSimulationC.Enabled = False
                mnuInsertRun.Enabled = False
                mnuInsertRunC.Enabled = False
                mnuDelete.Enabled = False
                mnuCopy.Enabled = False
                mnuPaste.Enabled = False
                mnuProperties.Enabled = True
                ToolBarButtonInsertSimulation.Enabled = False
                ToolBarButtonInsertRun.Enabled = False
                ToolBarButtonCopy.Enabled = False
                ToolBarButtonPaste.Enabled = False
                ToolBarButtonDelete.Enabled = False

                mnuPreProc.Enabled = True
                mnuPostProc.Enabled = True
                mnuPreProc.Checked = False
                mnuPostProc.Checked = True
                ToolBarPre.Enabled = True
                ToolBarPost.Enabled = True
                ToolBarPre.Pushed = False
                ToolBarPost.Pushed = True

                mnuLaunch.Enabled = False
        End Select
    End Sub
#End Region

#Region " Form updates "
    ''' <summary>
    ''' Rebuilds the list for a run. Each row holds the module base name, the file path relative to
    ''' ProjectDir, the last write time and the size in KB. ItemCount is the index of the row just
    ''' added, so it advances only when a row is added; modules not in use add no row, and in the
    ''' postprocessor neither do modules without a result file.
    ''' </summary>
    Private Sub UpdateListView(ByVal AuxSim As Simulation, ByVal AuxRun As Run)
        ListView1.Items.Clear()
        Dim AuxMohModule As MohidModule
        Dim ItemCount As Integer = 0
        For Each AuxMohModule In AuxRun.Modules
            If AuxMohModule.InUse Then
                Select Case CurrentState
                    Case State.None
                    Case State.PreProcessor
                        ListView1.Items.Add(AuxMohModule.BaseName)
                        ListView1.Items(ItemCount).ImageIndex = AuxMohModule.ImageIndex
                        ListView1.Items(ItemCount).SubItems.Add(AuxMohModule.DataFile)
                        If File.Exists(lProject.ProjectDir & AuxMohModule.DataFile) Then
                            ListView1.Items(ItemCount).SubItems.Add(File.GetLastWriteTime(lProject.ProjectDir & AuxMohModule.DataFile))
                            ' Size is Int(bytes / 1000 + 1), so 2500 bytes show 3 KB and an empty
                            ' file 1 KB; a missing file shows the text below instead.
                            ListView1.Items(ItemCount).SubItems.Add(Int(FileLen(lProject.ProjectDir & AuxMohModule.DataFile) / 1000 + 1).ToString & " KB")
                        Else
                            ListView1.Items(ItemCount).SubItems.Add("File does not exist")
                            ListView1.Items(ItemCount).SubItems.Add("0 kB")
                        End If
                        ItemCount += 1
                    Case State.PostProcessor
                        If File.Exists(lProject.ProjectDir & AuxMohModule.TransientFile & "5") Then
                            ListView1.Items.Add(AuxMohModule.BaseName)
                            ListView1.Items(ItemCount).ImageIndex = 19
                            ListView1.Items(ItemCount).SubItems.Add(AuxMohModule.TransientFile & "5")
                            ListView1.Items(ItemCount).SubItems.Add(File.GetLastWriteTime(lProject.ProjectDir & AuxMohModule.TransientFile & "5"))
                            ' Same rounding written differently: Int(2500 / 1000) + 1 = 3 KB.
                            ListView1.Items(ItemCount).SubItems.Add(Int(FileLen(lProject.ProjectDir & AuxMohModule.TransientFile & "5") / 1000) + 1 & " KB")
                            ItemCount += 1
                        End If
                End Select
            End If
        Next
        If CurrentState = State.PostProcessor Then
            ' The run's result folder is ProjectDir plus SimDir\res\Run and the run ID, so run 3
            ' of SimA uses SimA\res\Run3.
            Dim Dir As String = lProject.ProjectDir & AuxSim.SimDir & "\res\Run" & Format(AuxRun.RunID, "G")

            If Directory.Exists(Dir) Then
                ' Files matching *.s* and *.BX* are added with image indexes 20 and 21 and keep
                ' their relative path in column 1 for ListView1_DoubleClick.
                Dim files() As String = Directory.GetFiles(Dir, "*.s*")
                Dim files2() As String = Directory.GetFiles(Dir, "*.BX*")
                Dim ResultFile As String
                For Each ResultFile In files
                    ListView1.Items.Add(GlobalFunctions.ExtractNameFromFullPath(ResultFile))
                    ListView1.Items(ItemCount).ImageIndex = 20
                    ListView1.Items(ItemCount).SubItems.Add(AuxSim.SimDir & "\res\Run" & Format(AuxRun.RunID, "G") & "\" & GlobalFunctions.ExtractNameFromFullPath(ResultFile))
                    ListView1.Items(ItemCount).SubItems.Add(File.GetLastWriteTime(ResultFile))
                    ListView1.Items(ItemCount).SubItems.Add(Int(FileLen(ResultFile) / 1000) + 1 & " KB")
                    ItemCount += 1
                Next ResultFile
                For Each ResultFile In files2
                    ListView1.Items.Add(GlobalFunctions.ExtractNameFromFullPath(ResultFile))
                    ListView1.Items(ItemCount).ImageIndex = 21
                    ListView1.Items(ItemCount).SubItems.Add(AuxSim.SimDir & "\res\Run" & Format(AuxRun.RunID, "G") & "\" & GlobalFunctions.ExtractNameFromFullPath(ResultFile))
                    ListView1.Items(ItemCount).SubItems.Add(File.GetLastWriteTime(ResultFile))
                    ListView1.Items(ItemCount).SubItems.Add(Int(FileLen(ResultFile) / 1000) + 1 & " KB")
                    ItemCount += 1
                Next ResultFile
            End If
        End If
    End Sub 'Updates class values with form info

#End Region

#Region "Timer"


    ''' <summary>
    ''' Status bar clock, refreshed on each tick with the regional short date and time formats.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        StatusDate.Text = Format(Now, "Short Date")
        StatusTime.Text = Format(Now, "Short Time")
    End Sub 'Displays time and date
#End Region

    ''' <summary>
    ''' Context menu entries run the same handlers as the main menu.
    ''' </summary>
    Private Sub mnuInsertRunC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInsertRunC.Click
        mnuInsertRun_Click(sender, e)
    End Sub
    Private Sub mnuInsertSimulationC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInsertSimulationC.Click
        mnuInsertSimulation_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Expands everything below the selected node, which has to exist.
    ''' </summary>
    Private Sub mnuExpandTree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpandTree.Click
        TreeView1.SelectedNode.ExpandAll()
    End Sub 'Expand all nodes

    Private Sub mnuScheduler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScheduler.Click
        If File.Exists(lOptions.MohidScheduler) Then
            Process.Start(lOptions.MohidScheduler)
        Else
            MsgBox("Can't locate Mohid Scheduler" & Chr(13) & "Check the Project Options", vbOKOnly + MsgBoxStyle.Exclamation, "Error")
        End If
    End Sub

    ''' <summary>
    ''' PerformClick raises the menu item's Click event, so the context menu reuses
    ''' mnuProperties_Click.
    ''' </summary>
    Private Sub ContextMenuItemProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuItemProperties.Click
        mnuProperties.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens the help file named by HelpProvider at the LanvaNia topic, with the Find tab here and
    ''' the contents in the next handler.
    ''' </summary>
    Private Sub MenuHelpFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelpFind.Click
        Help.ShowHelp(Me, HelpProvider.HelpNamespace, HelpNavigator.Find, _
            "Mohid Graphical User Interface.htm#LanvaNia")
    End Sub

    Private Sub MenuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelpContents.Click
        Help.ShowHelp(Me, HelpProvider.HelpNamespace, HelpNavigator.TableOfContents, _
                          "Mohid Graphical User Interface.htm#LanvaNia")
    End Sub

    ''' <summary>
    ''' Copy and paste in the comment box go through the clipboard; pasted text is stored by
    ''' GetDescription like typed text.
    ''' </summary>
    Private Sub mnuCopyText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                  Handles mnuCopyText.Click
        RichTextBox1.Copy()
    End Sub

    Private Sub mnuPasteText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                   Handles mnuPasteText.Click
        RichTextBox1.Paste()
    End Sub
End Class
