Imports System.Reflection
Imports LanvaNia
Imports Mohid_Base

''' <summary>Module dialogs, launch, results and tools, through LanvaNia's window.</summary>
Public Class LanvaNiaToolTests
    Inherits LanvaNiaWindow

    ''' <summary>
    ''' StandIn builds an absolute path four folders above the test base directory; for example,
    ''' StandIn("Model") gives ...\stubs\Model\bin\Debug\net48\Model.exe.
    ''' </summary>
    Private Shared Function StandIn(ByVal Name As String) As String
        Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", Name, "bin", "Debug", "net48", Name & ".exe"))
    End Function

    ''' <summary>
    ''' The tests delete this log before starting HostProgram and then count its lines with WaitFor,
    ''' expecting one more line for each start.
    ''' </summary>
    Private Shared ReadOnly StartedLog As String = Path.Combine(Path.GetDirectoryName(StandIn("HostProgram")), "started.log")

    ''' <summary>
    ''' The ids are taken when the instance is built, so Dispose ends only HostProgram processes
    ''' started during this test.
    ''' </summary>
    Private ReadOnly Before As Integer() = UI.Running("HostProgram.exe")

    ''' <summary>
    ''' The window is closed first, and then every HostProgram process started since construction is
    ''' killed.
    ''' </summary>
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        UI.EndStarted("HostProgram.exe", Before)
    End Sub

    ''' <summary>
    ''' Only the item with matching text is left selected, so the double-click acts on that item
    ''' alone.
    ''' </summary>
    Private Sub DoubleClickItem(ByVal Text As String)
        For Each Item As ListViewItem In W.ListView1.Items
            Item.Selected = (Item.Text = Text)
        Next
        ' OnDoubleClick is protected, so it is invoked by reflection; this raises the list's
        ' DoubleClick event without needing any mouse coordinates.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(W.ListView1, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The batch file is the Model executable, and the second run is inserted under the first, so
    ''' Run_2 is the child at Node(0, 0, 0, 0).
    ''' </summary>
    Private Sub ProjectWithTwoRuns(ByVal Name As String)
        NewProject(Name, StandIn("Model"))
        InsertSimulation(Node(0))
        InsertRun(Node(0, 0))
        InsertRun(Node(0, 0, 0))
    End Sub

    ''' <summary>Launches the run that Pick finds from the first run in the launch dialog's tree.</summary>
    Private Sub Launch(ByVal Pick As Func(Of TreeNode, TreeNode))
        ' In the launch dialog's tree, node 0 is the project, its first child the simulation, and
        ' that node's first child the first run; Pick starts from that run.
        UI.Answer(UI.OnForm(Of ExecuteMohid)(Sub(D)
                                                   D.TreeView1.SelectedNode = Pick(D.TreeView1.Nodes(0).Nodes(0).Nodes(0))
                                                   D.ButtonLaunch.PerformClick()
                                                   D.ButtonClose.PerformClick()
                                               End Sub))
        W.mnuLaunch.PerformClick()
    End Sub

    <Fact>
    Public Sub ModuleDialogsWriteWhatTheyReadBack()
        ProjectWithTwoRuns("Lima")
        ' With Run_1 selected, a double-click on a list item opens that module's dialog, so each
        ' answer is queued before the double-click.
        W.TreeView1.SelectedNode = Node(0, 0, 0)
        UI.Answer(UI.OnForm(Of Consolidation)(Sub(D)
                                                    D.txtDT.Text = "0.5"
                                                    D.ButtonOK.PerformClick()
                                                End Sub))
        DoubleClickItem("Consolidation")
        UI.Answer(UI.OnForm(Of Hydrodynamic)(Sub(D)
                                                   D.txtUpStream_CenterDif.Text = "0.25"
                                                   D.txtBoxFluxFile.Text = "boxes.dat"
                                                   D.chkBoxFluxes.Checked = False
                                                   D.ButtonOK.PerformClick()
                                               End Sub))
        DoubleClickItem("Hydrodynamic")
        Dim Data As String = Path.Combine(Folder, "Simulation_1", "data")
        ' Building the dialog again from the written file and reading its field after Show checks
        ' what was actually saved.
        Dim Again As New Consolidation(Path.Combine(Data, "Consolidation_1.dat"))
        Again.Show()
        Assert.Equal("0.5", Again.txtDT.Text)
        Again.Close()
        Dim Hydro As New Hydrodynamic(Path.Combine(Data, "Hydrodynamic_1.dat"))
        Hydro.Show()
        Assert.Equal("0.25", Hydro.txtUpStream_CenterDif.Text)
        Hydro.Close()
        ' Box fluxes left unticked stay off when the dialog opens again, whatever its path box holds.
        Dim BoxFluxes As Boolean = True
        UI.Answer(UI.OnForm(Of Hydrodynamic)(Sub(D)
                                                   BoxFluxes = D.chkBoxFluxes.Checked
                                                   D.ButtonCancel.PerformClick()
                                               End Sub))
        DoubleClickItem("Hydrodynamic")
        Assert.False(BoxFluxes)

        ' Each dialog opens again in the same session with what it wrote: two surface properties
        ' (the first time it says that its file does not exist yet), one with HDF output and a 2-D
        ' default, the other read from an EU file with a 2-D default of one value, which OK
        ' without a change writes back as they were; and the hydrodynamic file's input tab
        ' enabled as its box is ticked.
        Dim AddProperty = Function(Name As String) UI.OnForm(Of Surface)(Sub(D)
                                                                                D.ComboBox1.Text = Name
                                                                                D.BeginInvoke(New Action(AddressOf D.ButtonAdd.PerformClick))
                                                                            End Sub)
        Dim OutputAnd2D = UI.OnForm(Of SurfaceProperty)(Sub(P)
                                                            P.RadioDim2D.Checked = True
                                                            P.txtDefault2.Text = "4"
                                                            P.chkHDF.Checked = True
                                                            P.txtFirstInstant.Text = "0"
                                                            P.txtDTInstant.Text = "600"
                                                            P.ButtonOK.PerformClick()
                                                        End Sub)
        UI.Answer(Function() UI.ClickMessageBox("OK"), AddProperty("CO2"), OutputAnd2D,
                  AddProperty("O2"), UI.OnForm(Of SurfaceProperty)(Sub(P)
                                                                       P.RadioTimeVariable.Checked = True
                                                                       P.RadioSourceFile.Checked = True
                                                                       P.RadioFileEU.Checked = True
                                                                       P.RadioDim2D.Checked = True
                                                                       P.txtDefault2.Text = ""
                                                                       P.ButtonOK.PerformClick()
                                                                   End Sub),
                  UI.OnForm(Of Surface)(Sub(D) D.ButtonOK.PerformClick()))
        ' This single double-click opens the Surface dialog, and its nested dialogs then work
        ' through the queued steps in order.
        DoubleClickItem("Surface")
        Dim SurfaceFile As String = Path.Combine(Data, "Surface_1.dat"), Written As String = File.ReadAllText(SurfaceFile)
        ' "0 600" comes from a first instant of 0 and an interval of 600; EU_CENTER comes from the
        ' EU file choice.
        Assert.Contains("OUTPUT_TIME : 0 600", Written)
        Assert.Contains("FILE_FORMAT : EU_CENTER", Written)
        Dim Reread As New Surface(SurfaceFile)
        Reread.Show()
        ' Two entries show that both properties were written to the file.
        Assert.Equal(2, Reread.ListBox1.Items.Count)
        Reread.Close()
        Dim Listed As String() = Nothing
        UI.Answer(UI.OnForm(Of Surface)(Sub(D)
                                              Listed = D.ListBox1.Items.Cast(Of String).ToArray()
                                              D.ButtonOK.PerformClick()
                                          End Sub))
        DoubleClickItem("Surface")
        Assert.Equal(New String() {"CO2", "O2"}, Listed)
        ' OK with no change rewrites exactly the same text.
        Assert.Equal(Written, File.ReadAllText(SurfaceFile))
        UI.Answer(UI.OnForm(Of HydrodynamicFile)(Sub(D)
                                                       D.chkInput.Checked = True
                                                       D.ButtonOK.PerformClick()
                                                   End Sub))
        DoubleClickItem("HydrodynamicFile")
        Dim InputTab As Boolean
        UI.Answer(UI.OnForm(Of HydrodynamicFile)(Sub(D)
                                                       InputTab = D.TabInput.Enabled
                                                       D.ButtonCancel.PerformClick()
                                                   End Sub))
        DoubleClickItem("HydrodynamicFile")
        Assert.True(InputTab)

        ' With the text editor chosen in the options, the data file goes to the editor.
        File.Delete(StartedLog)
        Main.lOptions.TextEditor = StandIn("HostProgram")
        ProjectOptions.OpenMethod = ProjectOptions.OpenMethods.TextEditor
        DoubleClickItem("Surface")
        ' OpenMethod is shared, so it is set back to Extern before the wait; a failed assertion
        ' then cannot leave the text-editor mode set.
        ProjectOptions.OpenMethod = ProjectOptions.OpenMethods.Extern
        Assert.True(WaitFor(StartedLog))
        Assert.Contains("Surface_1.dat", File.ReadAllText(StartedLog))
    End Sub

    <Fact>
    Public Sub LaunchRunsTheModelAndResultsGoToTheirPrograms()
        ProjectWithTwoRuns("Faro")
        Dim Res As String = Path.Combine(Folder, "Simulation_1", "res")
        ' Father is the first run, so it is launched itself and its final Surface file is awaited.
        Launch(Function(Father) Father)
        Assert.True(WaitFor(Path.Combine(Res, "Surface_1.fin5")))
        Launch(Function(Father) Father.Nodes(0))
        ' The child run continues from its father's final file.
        Assert.True(WaitFor(Path.Combine(Res, "Surface_2.fin5"), 3))
        Assert.Contains("Surface_1.fin5", File.ReadAllText(Path.Combine(Res, "Surface_2.fin5")))
        ' ProjectDir is joined directly to the relative path, so it already ends with a separator;
        ' the child's input comes from run 1 and its output carries suffix 2.
        Dim Keywords As String = File.ReadAllText(Path.Combine(Folder, "Simulation_1", "exe", ExecuteMohid.KeywordFile))
        Assert.Contains("IN_CONT_HYDRO : " & Main.lProject.ProjectDir & "Simulation_1\res\Hydrodynamic_1.fin", Keywords)
        Assert.Contains("OUT_SURFACE : " & Main.lProject.ProjectDir & "Simulation_1\res\Surface_2.hdf", Keywords)

        W.TreeView1.SelectedNode = Node(0, 0, 0, 0)
        W.mnuPostProc.PerformClick()
        ' For the child run, the postprocessor list shows module results in this order.
        Assert.Equal(New String() {"Hydrodynamic", "Consolidation", "Surface"}, W.ListView1.Items.Cast(Of ListViewItem).Select(Function(I) I.Text).ToArray())

        ' A module result goes to the postprocessor, any other result file to the time series editor.
        File.Delete(StartedLog)
        Main.lOptions.MohidPost = StandIn("HostProgram")
        Main.lOptions.GarveTro = StandIn("HostProgram")
        ' The Surface module result goes to the postprocessor program, which adds one line to the
        ' log.
        DoubleClickItem("Surface")
        Assert.True(WaitFor(StartedLog, 1))
        ' The new file appears only after the list is rebuilt, so postprocessor mode is selected
        ' again.
        Directory.CreateDirectory(Path.Combine(Res, "Run2"))
        File.WriteAllText(Path.Combine(Res, "Run2", "flow.srh"), "")
        W.mnuPostProc.PerformClick()
        DoubleClickItem("flow.srh")
        ' The .srh file goes to the time series program, which adds a second log line.
        Assert.True(WaitFor(StartedLog, 2))
        Dim Started As String = File.ReadAllText(StartedLog)
        Assert.Contains("Simulation_1\res\Surface_2.hdf5", Started)
        Assert.Contains("Simulation_1\res\Run2\flow.srh", Started)
    End Sub

    <Fact>
    Public Sub ToolsStartTheProgramsOfTheOptions()
        File.Delete(StartedLog)
        ' Both tools point to HostProgram, so each menu click adds one line to the same log.
        Main.lOptions.MohidGIS = StandIn("HostProgram")
        Main.lOptions.MohidScheduler = StandIn("HostProgram")
        W.mnuBathymViewer.PerformClick()
        Assert.True(WaitFor(StartedLog, 1))
        W.mnuScheduler.PerformClick()
        Assert.True(WaitFor(StartedLog, 2))
    End Sub

End Class
