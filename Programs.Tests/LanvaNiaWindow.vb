Imports LanvaNia

''' <summary>LanvaNia's window with a new project folder, and the steps a user takes in it.</summary>
Public MustInherit Class LanvaNiaWindow
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets a unique folder under the temp path, created by the constructor.
    ''' </summary>
    Protected Folder As String = UI.TempName("")
    Protected W As Main

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' Calling Answer with no steps just starts the ticker on this thread, so message boxes are
        ' closed with their default button even when nothing is queued.
        UI.Answer()
        W = New Main()
        W.Show()
    End Sub

    ''' <summary>
    ''' Each index picks a child of the node before it; for example, Node(0, 0, 1) is the second
    ''' child of the first child of the first top-level node.
    ''' </summary>
    Protected Function Node(ByVal ParamArray Path() As Integer) As myTreeNode
        Dim Current As TreeNode = W.TreeView1.Nodes(Path(0))
        For i As Integer = 1 To Path.Length - 1
            Current = Current.Nodes(Path(i))
        Next
        Return CType(Current, myTreeNode)
    End Function

    Protected Sub NewProject(ByVal Name As String, Optional ByVal Model As String = "model.exe")
        UI.Answer(UI.OnForm(Of Project)(Sub(P)
                                              P.txtName.Text = Name
                                              P.txtDir.Text = Folder
                                              P.txtBatchFile.Text = Model
                                              P.ButtonOK.PerformClick()
                                          End Sub))
        W.mnuNew.PerformClick()
    End Sub

    ''' <summary>Inserts under Parent, or under the node selected when Parent is Nothing.</summary>
    Protected Sub InsertSimulation(ByVal Parent As myTreeNode, Optional ByVal Setup As Action(Of Simulation) = Nothing)
        ' The answer is queued before the click because the modal dialog blocks until the ticker
        ' runs the queued step.
        If Parent IsNot Nothing Then W.TreeView1.SelectedNode = Parent
        UI.Answer(UI.OnForm(Of Simulation)(Sub(S)
                                                 If Setup IsNot Nothing Then Setup(S)
                                                 S.ButtonOK.PerformClick()
                                             End Sub))
        W.mnuInsertSimulation.PerformClick()
    End Sub

    Protected Sub InsertRun(ByVal Parent As myTreeNode)
        If Parent IsNot Nothing Then W.TreeView1.SelectedNode = Parent
        UI.Answer(UI.OnForm(Of Run)(Sub(R) R.ButtonOK.PerformClick()))
        W.mnuInsertRun.PerformClick()
    End Sub

    ''' <summary>
    ''' The run is found by matching both SimulationID and RunID from the node; Nothing is returned
    ''' when no run matches.
    ''' </summary>
    Protected Function RunOf(ByVal RunNode As myTreeNode) As Run
        For Each S As Simulation In Main.Simulations
            For Each R As Run In S.Runs
                If S.SimID = RunNode.SimulationID AndAlso R.RunID = RunNode.RunID Then Return R
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Close may ask to save; with nothing queued, the ticker answers with the default button.
    ''' </summary>
    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        W.mnuClose.PerformClick()
        W.Close()
    End Sub

End Class
