Imports System.IO

''' <summary>
''' Launch dialog: lists the project's simulations and runs; for the run picked it writes the
''' keyword file that hands the model the files of the run's modules in use, then starts the
''' project's model program (BatchFile) on it.
''' </summary>
Public Class ExecuteMohid
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The keyword file is written in the simulation's exe folder and passed, quoted, as the model
    ''' program's only argument.
    ''' </summary>
    Public Const KeywordFile As String = "RunFiles.dat"

    ''' <summary>
    ''' ProjectDir is joined to SimDir and to module file paths by plain concatenation, with no
    ''' separator added.
    ''' </summary>
    Private ProjectDir As String
    Friend WithEvents TreeView1 As New TreeView With {.Location = New Point(8, 8), .Size = New Size(300, 260), .HideSelection = False}
    Friend WithEvents ButtonMPI As New Button With {.Location = New Point(8, 276), .Size = New Size(100, 23), .Text = "MPI Options...", .Enabled = False}
    Friend WithEvents ButtonLaunch As New Button With {.Location = New Point(148, 276), .Text = "Launch", .Enabled = False}
    Friend WithEvents ButtonClose As New Button With {.Location = New Point(233, 276), .Text = "Close", .DialogResult = DialogResult.Cancel}

    Public Sub New(ByVal ProjectNode As myTreeNode, ByVal lProjectDir As String)
        ProjectDir = lProjectDir
        Text = "Launch"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(316, 308)
        Controls.AddRange(New Control() {TreeView1, ButtonMPI, ButtonLaunch, ButtonClose})
        CancelButton = ButtonClose
        ' A TreeNode can belong to only one tree, so the project node is copied recursively rather
        ' than added, leaving the main tree untouched.
        TreeView1.Nodes.Add(CopyNode(ProjectNode))
        TreeView1.ExpandAll()
    End Sub

    Private Function CopyNode(ByVal Node As myTreeNode) As myTreeNode
        Dim Copy As New myTreeNode(Node.TreeType, Node.SimulationID, Node.RunID, Node.Text)
        For Each Child As myTreeNode In Node.Nodes
            Copy.Nodes.Add(CopyNode(Child))
        Next
        Return Copy
    End Function

    Private Function SelectedSimulation() As Simulation
        Dim Node As myTreeNode = TreeView1.SelectedNode
        ' Any node other than the project, a run included, is matched on its SimulationID. The
        ' first simulation with that SimID wins, and no match gives Nothing.
        If Node Is Nothing OrElse Node.TreeType = TreeNodeType.Project Then Return Nothing
        For Each AuxSim As Simulation In Main.Simulations
            If AuxSim.SimID = Node.SimulationID Then Return AuxSim
        Next
        Return Nothing
    End Function

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        ButtonMPI.Enabled = SelectedSimulation() IsNot Nothing
        ' MPI options need only a simulation, but Launch needs a run node.
        ButtonLaunch.Enabled = CType(e.Node, myTreeNode).TreeType = TreeNodeType.Run
    End Sub

    Private Sub ButtonMPI_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonMPI.Click
        SelectedSimulation().DlgMPIOtions.ShowDialog(Me)
    End Sub

    Private Sub ButtonLaunch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLaunch.Click
        Dim AuxSim As Simulation = SelectedSimulation()
        Dim AuxRun As Run = Nothing, Father As Run = Nothing
        ' The loop does not stop at a match, so with repeated RunIDs the last one is used.
        For Each Candidate As Run In AuxSim.Runs
            If Candidate.RunID = CType(TreeView1.SelectedNode, myTreeNode).RunID Then AuxRun = Candidate
        Next
        For Each Candidate As Run In AuxSim.Runs
            ' A PrevID of 0 or less leaves Father as Nothing. Otherwise Father is the run with
            ' that ID.
            If AuxRun.PrevID > 0 AndAlso Candidate.RunID = AuxRun.PrevID Then Father = Candidate
        Next
        ' This check comes before any folder or file is created, so a missing program leaves the
        ' disk unchanged.
        If Not File.Exists(Main.lProject.BatchFile) Then
            MsgBox("Can't locate the model program " & Main.lProject.BatchFile & Chr(13) & "Check the Project Properties", vbOKOnly + MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If
        Dim ExeDir As String = ProjectDir & AuxSim.SimDir & "\exe"
        Directory.CreateDirectory(ExeDir)
        Dim Files As New OutData(ExeDir & "\" & KeywordFile)
        ' Modules is indexed from 1. A module in use always gives its data line and up to three
        ' more, one for each keyword that is not Nothing.
        For i As Integer = 1 To AuxRun.Modules.Count
            Dim Module1 As MohidModule = AuxRun.Modules(i)
            If Not Module1.InUse Then Continue For
            Files.WriteDataLine(Module1.DataKeyWord, ProjectDir & Module1.DataFile)
            If Module1.TransientKeyWord IsNot Nothing Then Files.WriteDataLine(Module1.TransientKeyWord, ProjectDir & Module1.TransientFile)
            If Module1.FinalKeyWord IsNot Nothing Then Files.WriteDataLine(Module1.FinalKeyWord, ProjectDir & Module1.FinalFile)
            If Father IsNot Nothing AndAlso Module1.PreviousKeyword IsNot Nothing Then
                ' The previous run's module at the same index supplies its final file, so both
                ' runs must list their modules in the same order.
                Files.WriteDataLine(Module1.PreviousKeyword, ProjectDir & CType(Father.Modules(i), MohidModule).FinalFile)
            End If
        Next
        Files.Finish()
        Directory.CreateDirectory(ProjectDir & AuxSim.SimDir & "\res")
        Dim Model As New Process
        Model.StartInfo.FileName = Main.lProject.BatchFile
        ' The quotes keep a path with spaces as one argument. The model runs in exe, and the
        ' dialog does not wait for it to end.
        Model.StartInfo.Arguments = """" & ExeDir & "\" & KeywordFile & """"
        Model.StartInfo.WorkingDirectory = ExeDir
        Model.StartInfo.UseShellExecute = False
        Model.Start()
    End Sub

End Class
