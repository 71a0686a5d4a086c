Imports GarveTro
Imports Mohid_Base
Imports ZensaTor

Public Class GarveTroTests

    ''' <summary>
    ''' Writes five records in hours, 6 h apart from 0 to 24, starting at 00:00 on 1 January 2005,
    ''' with columns hours, flow and level. The folder is created first so nested folders work.
    ''' </summary>
    Friend Shared Function WriteSerie(ByVal Folder As String, ByVal Name As String) As String
        Directory.CreateDirectory(Folder)
        Dim FileName As String = Path.Combine(Folder, Name)
        File.WriteAllLines(FileName, New String() {
            "SERIE_INITIAL_DATA : 2005 01 01 00 00 00", "TIME_UNITS : HOURS", "",
            "     hours     flow     level", "<BeginTimeSerie>",
            "0 10 1.5", "6 20 2.5", "12 15 2.0", "18 50 0.5", "24 30 1.0", "<EndTimeSerie>"})
        Return FileName
    End Function

    ''' <summary>
    ''' This is the answer for the series form that opens: it checks every property, then presses
    ''' OK.
    ''' </summary>
    Private Shared Sub CheckAllAndOK(ByVal TS As TimeSerie)
        For i As Integer = 0 To TS.ChkProperties.Items.Count - 1
            TS.ChkProperties.SetItemChecked(i, True)
        Next
        TS.ButtonOK.PerformClick()
    End Sub

    <Fact>
    Public Sub OpenSeriesThenChartEveryCheckedProperty()
        Dim Folder As String = UI.TempName("")
        Dim A As String = WriteSerie(Folder, "flow.srw")
        ' Uses the same file name in another folder, to test how duplicate names are labelled.
        Dim B As String = WriteSerie(Path.Combine(Folder, "other"), "flow.srw")
        Dim Editor As New TimeSerieEditor()
        Editor.Show()
        ' The answers are set up before the click that opens the dialogs they reply to.
        UI.Answer(UI.PickFile(Editor.OpenTimeSerie, A), UI.OnForm(Of TimeSerie)(AddressOf CheckAllAndOK))
        Editor.mnuOpen.PerformClick()
        UI.Answer(UI.PickFile(Editor.OpenTimeSerie, B), UI.OnForm(Of TimeSerie)(AddressOf CheckAllAndOK))
        Editor.mnuOpen.PerformClick()
        ' The same file again is refused.
        UI.Answer(UI.PickFile(Editor.OpenTimeSerie, A), Function() UI.ClickMessageBox("OK"))
        Editor.mnuOpen.PerformClick()

        Dim Root As TreeNode = Editor.TimeSeriesTree.Nodes(0)
        Assert.Equal("Currently opened time series", Root.Text)
        Assert.Equal(2, Root.Nodes.Count)
        ' The second file with the same name is shown with " [2]" and listed first.
        Assert.Equal("flow.srw [2]", Root.Nodes(0).Text)
        Assert.Equal("flow.srw", Root.Nodes(1).Text)
        Editor.TimeSeriesTree.SelectedNode = Root.Nodes(0)
        ' The selected series has two properties (flow and level, without the hours column); both
        ' series together have four.
        Assert.Equal(2, Editor.ListProperties.Items.Count)
        Assert.Equal(4, Editor.ListAllProperties.Items.Count)

        Editor.ComboBoxX.Text = "Hours"
        Editor.chkAddFileNameToLegend.Checked = True
        Editor.ButtonChart.PerformClick()
        Dim Graph As TimeSerieGraph = UI.OpenForm(Of TimeSerieGraph)()
        Dim Chart As OWC10.Chart = Graph.ChartSpace1.Charts(0)
        Assert.Equal(4, Chart.SeriesCollection.Count)
        ' The fourth series is the level of the selected file; its caption carries the file name
        ' because of the legend option.
        Assert.Equal("level(flow.srw [2])", Chart.SeriesCollection(3).Caption)
        Assert.Equal("Time [h]", Chart.Axes(1).Title.Caption)
        ' The time axis ends at the last record, 24 h.
        Assert.Equal(24.0, Chart.Axes(1).Scaling.Maximum)
        ' The value axis starts at the smallest level, 0.5.
        Assert.Equal(0.5, Chart.Axes(0).Scaling.Minimum)

        ' Remove the selected series.
        Editor.MenuRemove.PerformClick()
        Assert.Equal(1, Root.Nodes.Count)
        Graph.Close()
        Editor.Close()
    End Sub

    <Fact>
    Public Sub ExportedWindowReadsBackWithTheSameTimes()
        Dim Source As String = WriteSerie(UI.TempName(""), "flow.srw")
        Dim Target As String = UI.TempName(".srw")
        Dim ok As Boolean
        Dim TS As New TimeSerie(Source, ok)
        Assert.True(ok)
        TS.Show()
        ' The window starts between the records of 00:00 and 06:00.
        TS.NewInitialDate.Value = New Date(2005, 1, 1, 3, 0, 0)
        TS.NewEndDate.Value = New Date(2005, 1, 1, 18, 0, 0)
        ' Item 1 is level. Flow stays unchecked, so only the hours and level columns are exported.
        TS.ChkProperties.SetItemChecked(1, True)
        UI.Answer(UI.PickFile(TS.SaveFileDialog, Target))
        TS.ButtonExport.PerformClick()

        Dim Back As New ReadMohidTimeSerie(Target)
        Assert.Equal(New String() {"hours", "level"}, Back.PropName)
        ' Every record of the window, the first one (06:00) too, with its own time.
        Assert.Equal(3, CInt(Back.Size))
        ' The first record inside the window is at 06:00, not at the 03:00 start of the window.
        Assert.Equal(New Date(2005, 1, 1, 6, 0, 0), Back.DateTime(1))
        Assert.Equal(New Date(2005, 1, 1, 18, 0, 0), Back.EndDate)
        ' These are the level values at 06:00, 12:00 and 18:00.
        Assert.Equal(New Single() {2.5!, 2.0!, 0.5!}, {Back.ModelData(1, 1), Back.ModelData(2, 1), Back.ModelData(3, 1)})
        TS.Close()
    End Sub

    <Fact>
    Public Sub OpenFileStartsTheTextEditorOnTheSeries()
        Dim Source As String = WriteSerie(UI.TempName(""), "flow.srw")
        Dim ok As Boolean
        Dim TS As New TimeSerie(Source, ok)
        TS.Show()
        ' GarveTro runs from its folder, where the build put the text editor stand-in as notepad.exe.
        Dim Folder As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "005_GarveTro", "src", "bin", "Debug", "net48"))
        ' The log is deleted first so that one left by an earlier run cannot satisfy the check.
        Dim Log As String = Path.Combine(Folder, "started.log")
        File.Delete(Log)
        Dim Before As Integer() = UI.Running("notepad.exe")
        Dim Here As String = Environment.CurrentDirectory
        ' The current folder is changed only for the click and restored right after it.
        Environment.CurrentDirectory = Folder
        TS.ButtonOpen.PerformClick()
        Environment.CurrentDirectory = Here
        Assert.True(UI.WaitFor(Log, 1))
        ' The log contains the series path, which shows the editor was started on that file.
        Assert.Contains(Source, File.ReadAllText(Log))
        UI.EndStarted("notepad.exe", Before)
        TS.Close()
    End Sub

    <Fact>
    Public Sub EndBeforeStartIsRefused()
        Dim ok As Boolean
        Dim TS As New TimeSerie(WriteSerie(UI.TempName(""), "flow.srw"), ok)
        TS.Show()
        ' The end is set before the start.
        TS.NewInitialDate.Value = New Date(2005, 1, 1, 18, 0, 0)
        TS.NewEndDate.Value = New Date(2005, 1, 1, 6, 0, 0)
        UI.Answer(Function() UI.ClickMessageBox("OK"))
        TS.ButtonOK.PerformClick()
        ' After the refusal, both pickers fall back to the series' own start and end dates.
        Assert.Equal(TS.InitialDate.Value, TS.NewInitialDate.Value)
        Assert.Equal(TS.EndDate.Value, TS.NewEndDate.Value)
        TS.ChkProperties.SetItemChecked(1, True)
        ' Unchecks every property, including the one checked just before.
        TS.btnUncheckAll.PerformClick()
        Assert.Equal(0, TS.ChkProperties.CheckedItems.Count)
        TS.Close()
    End Sub

End Class
