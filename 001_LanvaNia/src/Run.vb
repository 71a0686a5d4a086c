''' <summary>
''' One run of a simulation: its name, kept in the project file (RUN_NAME), its time settings,
''' kept in the run's "Model" data file (this dialog is that module's dialog), and its modules
''' with their data and result files.
''' </summary>
Public Class Run
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to ConstructFileNames, so each run's module files get names that depend on this ID.
    ''' </summary>
    Public RunID As Integer
    Public PrevID As Integer
    Public SimDir As String
    Public Description As String = ""
    Public TNode As New myTreeNode(TreeNodeType.Run, 0, 0, "Run")
    ''' <summary>1-based, in the same order for every run.</summary>
    Public Modules As New Collection
    ''' <summary>
    ''' Passed to every module and decides whether loading reads the Model data file or keeps the
    ''' defaults.
    ''' </summary>
    Private IsNew As Boolean

    Friend WithEvents txtRunName As New TextBox With {.Location = New Point(110, 12), .Size = New Size(220, 20)}
    ''' <summary>
    ''' The custom format shows seconds, which the START and END values keep.
    ''' </summary>
    Friend WithEvents StartDate As New DateTimePicker With {.Location = New Point(110, 42), .Size = New Size(220, 20), .Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss"}
    Friend WithEvents EndDate As New DateTimePicker With {.Location = New Point(110, 72), .Size = New Size(220, 20), .Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss"}
    Friend WithEvents txtDT As New TextBox With {.Location = New Point(110, 102), .Size = New Size(80, 20), .Text = "60"}
    Friend WithEvents chkVariableDT As New CheckBox With {.Location = New Point(200, 102), .Size = New Size(130, 20), .Text = "Variable DT"}
    Friend WithEvents txtMaxDT As New TextBox With {.Location = New Point(110, 132), .Size = New Size(80, 20), .Text = "600"}
    Friend WithEvents TxtGmt As New TextBox With {.Location = New Point(110, 162), .Size = New Size(80, 20), .Text = "0"}
    Friend WithEvents ButtonOK As New Button With {.Location = New Point(170, 198), .Text = "OK"}
    Friend WithEvents ButtonCancel As New Button With {.Location = New Point(255, 198), .Text = "Cancel", .DialogResult = DialogResult.Cancel}

    ''' <summary>
    ''' Main.lProject must already be set, because the module dialogs are built here from its
    ''' ProjectDir.
    ''' </summary>
    Public Sub New(ByVal lRunID As Integer, ByVal lSimDir As String, ByVal lIsNew As Boolean, ByVal SimulationType As Simulation.SimulationTypes)
        RunID = lRunID
        SimDir = lSimDir
        IsNew = lIsNew
        Text = "Run"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(340, 232)
        Dim Labels As String() = {"Name", "Start", "End", "Time step (s)", "Maximum DT (s)", "GMT reference"}
        ' Each label is placed 30 pixels below the last, from y 15 to y 165, three pixels under
        ' its control at y 12 to y 162.
        For i As Integer = 0 To 5
            Controls.Add(New Label With {.Text = Labels(i), .Location = New Point(8, 15 + 30 * i), .AutoSize = True})
        Next
        Controls.AddRange(New Control() {txtRunName, StartDate, EndDate, txtDT, chkVariableDT, txtMaxDT, TxtGmt, ButtonOK, ButtonCancel})
        AcceptButton = ButtonOK
        CancelButton = ButtonCancel
        ' A new run defaults to midnight today until midnight tomorrow.
        StartDate.Value = Today
        EndDate.Value = Today.AddDays(1)

        ' Keywords under which the launch hands each module its files to the model.
        AddModule("Model", 1, "IN_MODEL", Nothing, Nothing, Nothing, Me)
        AddModule("Geometry", 2, "IN_GEOMETRY", Nothing, Nothing, Nothing, Nothing)
        Dim Hydrodynamic As MohidModule = AddModule("Hydrodynamic", 3, "IN_HYDRO", "OUT_HYDRO", "OUT_FIN_HYDRO", "IN_CONT_HYDRO", Nothing)
        ' AddModule has already called ConstructFileNames, so DataFile is filled in before the
        ' dialog gets the path of its data file.
        Hydrodynamic.DlgForm = New Hydrodynamic(Main.lProject.ProjectDir & Hydrodynamic.DataFile)
        Dim HydrodynamicFile As MohidModule = AddModule("HydrodynamicFile", 4, "IN_HYDRO_FILE", Nothing, Nothing, Nothing, Nothing)
        HydrodynamicFile.DlgForm = New HydrodynamicFile(Main.lProject.ProjectDir & HydrodynamicFile.DataFile)
        Dim Consolidation As MohidModule = AddModule("Consolidation", 5, "IN_CONSOLIDATION", "OUT_CONSOLIDATION", "OUT_FIN_CONSOLIDATION", "IN_CONT_CONSOLIDATION", Nothing)
        Consolidation.DlgForm = New Consolidation(Main.lProject.ProjectDir & Consolidation.DataFile)
        Dim Surface As MohidModule = AddModule("Surface", 6, "IN_SURFACE", "OUT_SURFACE", "OUT_FIN_SURFACE", "IN_CONT_SURFACE", Nothing)
        Surface.DlgForm = New Surface(Main.lProject.ProjectDir & Surface.DataFile)
    End Sub

    ''' <summary>
    ''' Each module is created with this run's IsNew, gets its file names from SimDir and RunID, and
    ''' is appended, so its index follows the order of the calls.
    ''' </summary>
    Private Function AddModule(ByVal BaseName As String, ByVal Image As Integer, ByVal DataKeyword As String, ByVal TransientKeyword As String, ByVal FinalKeyword As String, ByVal PreviousKeyword As String, ByVal Dialog As Form) As MohidModule
        Dim NewModule As New MohidModule(IsNew, True, BaseName, Image, DataKeyword, TransientKeyword, FinalKeyword, PreviousKeyword, Dialog)
        NewModule.ConstructFileNames(SimDir, RunID)
        Modules.Add(NewModule)
        Return NewModule
    End Function

    ''' <summary>
    ''' The data file name is joined to the project folder, which ends with a separator.
    ''' </summary>
    Private Function ModelFile() As String
        Return Main.lProject.ProjectDir & CType(Modules(1), MohidModule).DataFile
    End Function

    ''' <summary>Fills the dialog from the run's Model data file, when it exists.</summary>
    Public Sub ReadDataFile()
        ' Without a file, the controls keep their current values.
        If Not IO.File.Exists(ModelFile()) Then Exit Sub
        Dim Data As New EnterData(ModelFile())
        ' The keywords match those written by ButtonOK_Click, so a saved run reads back the same
        ' settings.
        Data.GetDataTime("START", StartDate.Value, 1)
        Data.GetDataTime("END", EndDate.Value, 1)
        Data.GetDataStr("DT", txtDT.Text, 1)
        Data.GetDataLog("VARIABLEDT", chkVariableDT.Checked, 1)
        Data.GetDataStr("MAXDT", txtMaxDT.Text, 1)
        Data.GetDataStr("GMTREFERENCE", TxtGmt.Text, 1)
    End Sub

    Private Sub Run_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' A new run shows what the caller set; a saved one shows its file.
        If Not IsNew Then ReadDataFile()
    End Sub

    ''' <summary>
    ''' The six keywords are written in the same order ReadDataFile reads them, and the text fields
    ''' are written as typed. A new run gets its Model data file here.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        Dim Data As New OutData(ModelFile())
        Data.WriteDataLine("START", StartDate.Value)
        Data.WriteDataLine("END", EndDate.Value)
        Data.WriteDataLine("DT", txtDT.Text)
        Data.WriteDataLine("VARIABLEDT", chkVariableDT.Checked)
        Data.WriteDataLine("MAXDT", txtMaxDT.Text)
        Data.WriteDataLine("GMTREFERENCE", TxtGmt.Text)
        ' Finish is called before DialogResult, so the file is written before the caller goes on.
        Data.Finish()
        DialogResult = DialogResult.OK
    End Sub

End Class
