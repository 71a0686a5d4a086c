Imports LanvaNia

Public Class LanvaNiaTests
    Inherits LanvaNiaWindow

    ''' <summary>
    ''' Each test gets a new LanvaNiaWindow instance, so a fresh window and temp folder are built
    ''' before it runs and closed after it by Dispose.
    ''' </summary>
    <Fact>
    Public Sub SaveThenOpenGivesBackTheProject()
        NewProject("Tagus")
        Assert.True(Directory.Exists(Path.Combine(Folder, "GeneralData")))
        ' Node(0) is the project root; the Setup delegate fills the simulation dialog before OK,
        ' and every value set here is checked again after the project is saved, closed and
        ' reopened.
        InsertSimulation(Node(0), Sub(S)
                                      S.txtBathymetry.Text = "bat.dat"
                                      S.DlgTimeSeriesToExport.ListView1.Items.Add("db.tss")
                                      S.DlgTimeSeriesToCreate.ListView1.Items.Add("ts.tss")
                                      S.DlgTidalChartsToCreate.ListView1.Items.Add("tide.chr")
                                      ' The image row has three columns; SubItems(0) is the item
                                      ' text "a.ims", so "figs" lands at SubItems(2), the index
                                      ' checked after reopening.
                                      Dim Image As New ListViewItem("a.ims")
                                      Image.SubItems.Add("a.dsd")
                                      Image.SubItems.Add("figs")
                                      S.DlgImagesToCreate.ListView1.Items.Add(Image)
                                      S.DlgMPIOtions.CurrentMap = "Z:"
                                  End Sub)
        Assert.True(Directory.Exists(Path.Combine(Folder, "Simulation_1", "data")))
        ' Node(0, 0) is Simulation_1, so Simulation_2 is nested in it, and the folder check that
        ' follows shows a nested simulation's folder goes inside its parent's folder.
        InsertSimulation(Node(0, 0), Sub(S) S.RadioLand.Checked = True)
        Assert.True(Directory.Exists(Path.Combine(Folder, "Simulation_1", "Simulation_2", "res")))
        ' New simulations take index 0 among their siblings, so this first run of Simulation_1
        ' becomes Node(0, 0, 1), and the run inserted under it becomes Node(0, 0, 1, 0).
        InsertRun(Node(0, 0))
        InsertRun(Node(0, 0, 1))
        ' A run inserted under a run continues it: the child starts at its father's end date, and
        ' PrevID holds the father's RunID, 1.
        Dim Father As Run = RunOf(Node(0, 0, 1)), Child As Run = RunOf(Node(0, 0, 1, 0))
        Assert.Equal(Father.EndDate.Value, Child.StartDate.Value)
        Assert.Equal(1, Child.PrevID)
        ' Module index 3 is the one whose data file is later expected to be Hydrodynamic_2.dat;
        ' switching it off must survive the save and the reopen.
        CType(Child.Modules(3), MohidModule).InUse = False
        ' Comments are kept per node.
        W.TreeView1.SelectedNode = Node(0)
        ' The text typed here is stored in Node(0) when the selection moves on; the description
        ' keeps the vbLf between the two lines.
        W.RichTextBox1.Text = "first" & vbLf & "second"
        W.TreeView1.SelectedNode = Node(0, 0, 1, 0)
        W.RichTextBox1.Text = "child run"
        W.TreeView1.SelectedNode = Node(0, 0)
        ' Expanding from the simulation node also opens the run below it, as the next assertion
        ' checks.
        W.mnuExpandTree.PerformClick()
        Assert.True(Node(0, 0, 1).IsExpanded)
        W.mnuSave.PerformClick()
        ' A comment typed after saving is stored by Close, which then asks to save.
        W.RichTextBox1.Text = "simulation one"
        ' The answer is queued before the click because Close shows a modal message box that
        ' blocks until the ticker answers it.
        UI.Answer(Function() UI.ClickMessageBox("Yes"))
        W.mnuClose.PerformClick()
        Assert.Equal(0, W.TreeView1.Nodes.Count)
        Assert.Equal(0, Main.Simulations.Count)

        Dim ProjectFile As String = Path.Combine(Folder, "Tagus.moh")
        ' PickFile is queued first so that it can fill and accept the modal open dialog that
        ' mnuOpen shows.
        UI.Answer(UI.PickFile(W.OpenFileDialog1, ProjectFile))
        W.mnuOpen.PerformClick()
        ' Opening a project puts its path into the first recent-file entry, which is used again at
        ' the end of this test.
        Assert.Equal(ProjectFile, W.mnuRecent1.Text)
        Assert.Equal("Tagus", Node(0).Text)
        ' "model.exe" is the default batch file that NewProject passes to the project dialog.
        Assert.Equal("model.exe", Main.lProject.BatchFile)
        Assert.Equal("first" & vbLf & "second", Main.lProject.Description)
        Assert.Equal("Simulation_2", Node(0, 0, 0).Text)
        Assert.Equal("Run_1", Node(0, 0, 1).Text)
        Assert.Equal("Run_2", Node(0, 0, 1, 0).Text)
        ' Simulations(1) is the one whose node was Node(0, 0) when "simulation one" was typed,
        ' that is Simulation_1.
        Dim Sim1 As Simulation = Main.Simulations(1)
        Assert.Equal("simulation one", Sim1.Description)
        Assert.Equal("bat.dat", Sim1.txtBathymetry.Text)
        Assert.Equal("db.tss", Sim1.DlgTimeSeriesToExport.ListView1.Items(0).Text)
        Assert.Equal("ts.tss", Sim1.DlgTimeSeriesToCreate.ListView1.Items(0).Text)
        Assert.Equal("tide.chr", Sim1.DlgTidalChartsToCreate.ListView1.Items(0).Text)
        Assert.Equal("figs", Sim1.DlgImagesToCreate.ListView1.Items(0).SubItems(2).Text)
        Assert.Equal("Z:", Sim1.DlgMPIOtions.CurrentMap)
        Assert.Equal(Simulation.SimulationTypes.MohidLand, CType(Main.Simulations(2), Simulation).SimulationType)
        Child = RunOf(Node(0, 0, 1, 0))
        Assert.Equal("child run", Child.Description)
        Assert.False(CType(Child.Modules(3), MohidModule).InUse)
        ' The stored path is relative to the project folder and uses backslashes.
        Assert.Equal("Simulation_1\data\Hydrodynamic_2.dat", CType(Child.Modules(3), MohidModule).DataFile)
        ' ReadDataFile reloads the run from its data file; the end date read there is two days
        ' after the father's start date.
        Child.ReadDataFile()
        Assert.Equal(Father.StartDate.Value.AddDays(2), Child.EndDate.Value)

        ' Recent: open again from the recent list after closing without saving a typed comment,
        ' which goes into no node of the project opened next.
        W.TreeView1.SelectedNode = Node(0, 0, 1, 0)
        W.RichTextBox1.Text = "discarded"
        UI.Answer(Function() UI.ClickMessageBox("No"))
        W.mnuClose.PerformClick()
        ' mnuRecent1 holds the path of Tagus.moh, so the project reopens without an open-file
        ' dialog.
        W.mnuRecent1.PerformClick()
        ' A count of 2 shows that both simulations were read back.
        Assert.Equal(2, Main.Simulations.Count)
        W.TreeView1.SelectedNode = Node(0)
        Assert.Equal("child run", RunOf(Node(0, 0, 1, 0)).Description)
    End Sub

    <Fact>
    Public Sub DeletingASimulationDeletesEveryRunsFiles()
        NewProject("Sado")
        ' Runs inserted under Node(0, 0) write Model_1.dat and Model_2.dat into Simulation_1\data.
        InsertSimulation(Node(0))
        InsertRun(Node(0, 0))
        InsertRun(Node(0, 0))
        ' The new simulation takes index 0, so Node(0, 0) is now this second simulation and
        ' Simulation_1 moves to Node(0, 1).
        InsertSimulation(Node(0))
        W.TreeView1.SelectedNode = Node(0, 0)
        ' "second" goes to the new simulation and is stored when Node(0, 1) is selected; Node(0,
        ' 1), Simulation_1, stays selected for the delete.
        W.RichTextBox1.Text = "second"
        W.TreeView1.SelectedNode = Node(0, 1)
        W.RichTextBox1.Text = "deleted with its simulation"
        Dim Model1 As String = Path.Combine(Folder, "Simulation_1", "data", "Model_1.dat")
        Dim Model2 As String = Path.Combine(Folder, "Simulation_1", "data", "Model_2.dat")
        Assert.True(File.Exists(Model1) And File.Exists(Model2))
        ' The delete dialog is answered with "delete files" ticked, so the model files of both
        ' runs of Simulation_1 must go.
        UI.Answer(UI.OnForm(Of RemoveItems)(Sub(D)
                                                  D.chkDeleteFiles.Checked = True
                                                  D.btnOK.PerformClick()
                                              End Sub))
        W.mnuDelete.PerformClick()
        Assert.False(File.Exists(Model1))
        Assert.False(File.Exists(Model2))
        ' Only the runs' files are removed; the simulation's own folder is left on disk.
        Assert.True(Directory.Exists(Path.Combine(Folder, "Simulation_1")))
        Assert.Equal(1, Node(0).Nodes.Count)
        Assert.Equal(1, Main.Simulations.Count)

        ' The deleted node's parent is selected, which stores nothing from the deleted node: a
        ' simulation inserted straight away goes under the project with an ID no other holds, and
        ' its run into its own folder.
        InsertSimulation(Nothing)
        Assert.Equal("second", CType(Main.Simulations(1), Simulation).Description)
        ' The ID is 3, not a reused 1, even though Simulation_1 was deleted.
        Assert.Equal("Simulation_3", Node(0, 0).Text)
        Assert.NotEqual(Node(0, 0).SimulationID, Node(0, 1).SimulationID)
        InsertRun(Node(0, 0))
        ' Run file numbers count per simulation, so the first run of Simulation_3 writes
        ' Model_1.dat again.
        Assert.True(File.Exists(Path.Combine(Folder, "Simulation_3", "data", "Model_1.dat")))
        ' A run inserted straight after deleting a child run continues the deleted run's father.
        InsertRun(Node(0, 0, 0))
        W.TreeView1.SelectedNode = Node(0, 0, 0, 0)
        UI.Answer(UI.OnForm(Of RemoveItems)(Sub(D) D.btnOK.PerformClick()))
        W.mnuDelete.PerformClick()
        ' Passing Nothing inserts under the selection the delete left behind, which is Run_1, so
        ' the new run's PrevID is 1.
        InsertRun(Nothing)
        Assert.Equal(1, RunOf(Node(0, 0, 0, 0)).PrevID)
    End Sub

    <Fact>
    Public Sub CopyPasteAndResultList()
        NewProject("Mondego")
        InsertSimulation(Node(0))
        InsertRun(Node(0, 0))
        InsertRun(Node(0, 0))
        ' Properties of the run: its dialog writes the run's Model file.
        W.TreeView1.SelectedNode = Node(0, 0, 0)
        ' The Run dialog opens from Properties; DT is set to 30 and OK writes the run's Model
        ' file.
        UI.Answer(UI.OnForm(Of Run)(Sub(R)
                                          R.txtDT.Text = "30"
                                          R.ButtonOK.PerformClick()
                                      End Sub))
        W.mnuProperties.PerformClick()
        ' In preprocessor mode the run's list holds six items, and the first is the Model item.
        Assert.Equal(6, W.ListView1.Items.Count)
        W.ListView1.Items(0).Selected = True
        W.mnuCopy.PerformClick()
        W.TreeView1.SelectedNode = Node(0, 0, 1)
        ' Saving first makes the project up to date, so the flag checked after the paste shows a
        ' change made by the paste itself.
        W.mnuSave.PerformClick()
        ' The answer queued here clicks Yes on the message box that the paste shows.
        UI.Answer(Function() UI.ClickMessageBox("Yes"))
        W.mnuPaste.PerformClick()
        Dim Run2 As Run = RunOf(Node(0, 0, 1))
        ' Reloading Run_2's data file shows that the pasted Model file brought DT 30 with it.
        Run2.ReadDataFile()
        Assert.Equal("30", Run2.txtDT.Text)
        ' The pasted module flags are a change to save.
        Assert.False(UI.GetField(Of Boolean)(W, "ProjectFileUpToDate"))

        ' Postprocessor mode lists the results of the run.
        Dim Res As String = Path.Combine(Folder, "Simulation_1", "res")
        ' Empty result files are written by hand: Surface_2.hdf5 matches run 2, and flow.srh sits
        ' in the Run2 subfolder.
        Directory.CreateDirectory(Path.Combine(Res, "Run2"))
        File.WriteAllText(Path.Combine(Res, "Run2", "flow.srh"), "")
        File.WriteAllText(Path.Combine(Res, "Surface_2.hdf5"), "")
        W.mnuPostProc.PerformClick()
        ' The module result is listed by its module name, Surface, before the other result file,
        ' which is listed by its file name.
        Assert.Equal(New String() {"Surface", "flow.srh"}, W.ListView1.Items.Cast(Of ListViewItem).Select(Function(I) I.Text).ToArray())
        ' The second column holds the path relative to the project folder.
        Assert.Equal("Simulation_1\res\Run2\flow.srh", W.ListView1.Items(1).SubItems(1).Text)
        W.mnuPreProc.PerformClick()
        Assert.Equal("Model", W.ListView1.Items(0).Text)
    End Sub

    <Fact>
    Public Sub EmptyAndOldFormatProjectFiles()
        ' An empty project file opens, after its backup copy is made.
        Dim Empty As String = Path.Combine(Folder, "Empty.moh")
        ' An empty project file is written to check that opening it does not fail.
        File.WriteAllText(Empty, "")
        UI.Answer(UI.PickFile(W.OpenFileDialog1, Empty))
        W.mnuOpen.PerformClick()
        ' Opening a project copies it to a .bak file beside it.
        Assert.True(File.Exists(Path.Combine(Folder, "Empty.bak")))
        W.mnuClose.PerformClick()

        ' An old-format project whose save in the new format is cancelled is closed again: none
        ' of it stays, and its file is not held.
        Dim Old As String = Path.Combine(Folder, "Old.moh")
        ' PROJECT_VERSION 1 marks the old format, and one simulation block gives it content that
        ' must not stay loaded.
        File.WriteAllLines(Old, {"PROJECT_VERSION : 1", "PROJECT_NAME : Old", "<BeginSimulation>", "SIMULATION_NAME : Sim", "SIMULATION_ID : 1", "<EndSimulation>"})
        ' Three steps run in this order: pick the file, press OK on the message box shown, then
        ' press the save dialog's cancel button, which is reached through its private fields.
        UI.Answer(UI.PickFile(W.OpenFileDialog1, Old), Function() UI.ClickMessageBox("OK"),
                  Function()
                      Dim Form As Form = UI.GetField(Of Form)(W.SaveFileDialog1, "form")
                      If Form Is Nothing OrElse Not Form.Visible Then Return False
                      UI.GetField(Of Button)(W.SaveFileDialog1, "cancelButton").PerformClick()
                      Return True
                  End Function)
        W.mnuOpen.PerformClick()
        Assert.Equal(0, Main.Simulations.Count)
        Assert.Equal(0, W.TreeView1.Nodes.Count)
        ' FileShare.None throws while any other handle to the file is open, so this line passes
        ' only if the file was released.
        File.Open(Old, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
    End Sub

End Class
