Imports GarveTro
Imports Mohid_Base
Imports ZensaTor

''' <summary>
''' Drives the flow analyser forms end to end: two generated series files are picked as observed and
''' model data, and processing is checked against statistics worked by hand. The run then opens the
''' time series graph, narrows it with the sliding window, saves it as GIF and XML, and reopens the
''' XML in the editor to compare points. Dialog replies are queued with UI.Answer before the click
''' that raises them.
''' </summary>
Public Class ZensaTorTests

    ''' <summary>
    ''' The header fixes the start time and hourly units; value i goes on the record at hour i, so
    ''' four values span hours 0 to 3.
    ''' </summary>
    Private Shared Function WriteSerie(ByVal Values As String()) As String
        Dim FileName As String = UI.TempName(".srh")
        Dim Lines As New List(Of String) From {"SERIE_INITIAL_DATA : 2006 03 01 00 00 00", "TIME_UNITS : HOURS", "hours value", "<BeginTimeSerie>"}
        For i As Integer = 0 To Values.Length - 1
            Lines.Add(i & " " & Values(i))
        Next
        Lines.Add("<EndTimeSerie>")
        File.WriteAllLines(FileName, Lines)
        Return FileName
    End Function

    Private Shared Sub Pick(ByVal Reader As ReadFile, ByVal FileName As String)
        ' The reply is queued first because the browse click is what opens the dialog.
        UI.Answer(UI.PickFile(Reader.OpenDialog, FileName))
        Reader.ButtonBrowse.PerformClick()
    End Sub

    <Fact>
    Public Sub StatisticsChartsAndTimeSerieGraph()
        Dim Analyser As New FlowAnalyser()
        Analyser.Show()
        Pick(Analyser.ReadFileObserved, WriteSerie(New String() {"1", "2", "3", "4"}))
        Pick(Analyser.ReadFileModel, WriteSerie(New String() {"2", "2", "4", "4", "9"}))
        ' Column names come from the header line "hours value", so index 1 below selects the value
        ' column.
        Assert.Equal(New Object() {"hours", "value"}, Analyser.ComboModel.Items.Cast(Of Object).ToArray())
        Assert.Equal(New Date(2006, 3, 1, 0, 0, 0), Analyser.StartDate.Value)
        ' The end is the observed file's last record at hour 3, not the model's at hour 4.
        Assert.Equal(New Date(2006, 3, 1, 3, 0, 0), Analyser.EndDate.Value)
        Analyser.ComboObserved.SelectedIndex = 1
        Analyser.ComboModel.SelectedIndex = 1

        ' Samples at every record of the observed file up to the end date: observed 1 2 3 4 and
        ' model 2 2 4 4, worked by hand.
        UI.Answer(Function() UI.ClickMessageBox("OK"), Function() UI.ClickMessageBox("OK"))
        ' Both OK replies queued above are used by message boxes during processing.
        Analyser.btnProcess.PerformClick()
        Assert.Equal("2.50000", Analyser.LblObsAvgAll.Text)
        Assert.Equal("3.00000", Analyser.LblModAvgAll.Text)
        ' Bias is model minus observed: 3 - 2.5.
        Assert.Equal("0.50000", Analyser.LblBIASAll.Text)
        ' Errors 1 0 1 0 give a squared sum of 2, and sqrt(2/3) = 0.81650, so the sum is divided
        ' by n - 1 = 3.
        Assert.Equal("0.81650", Analyser.LblRMSEAll.Text)
        ' Deviations -1.5 -0.5 0.5 1.5 and -1 -1 1 1 give a cross sum of 4, so 4² / (5 · 4) = 0.8.
        Assert.Equal("0.80000", Analyser.LblR2All.Text)
        ' One minus the squared error sum over the observed squared deviations: 1 - 2/5.
        Assert.Equal("0.60000", Analyser.LblMEAll.Text)
        Assert.Equal(4, Analyser.AxChartAll.Charts(0).SeriesCollection(0).Points().Count())
        ' The period's last day and month are averaged too.
        Assert.Equal(New Drawing.PointF(2.5, 8 / 3.0F), Analyser.AxChartDay.Charts(0).SeriesCollection(0).Points().Single())
        Assert.Single(Analyser.AxChartMonth.Charts(0).SeriesCollection(0).Points())

        Analyser.btnTSAllValues.PerformClick()
        Dim Graph As TimeSerieGraph = UI.OpenForm(Of TimeSerieGraph)()
        Dim Chart As OWC10.Chart = Graph.ChartSpace1.Charts(0)
        Assert.Equal("Time", Chart.Axes(1).Title.Caption)
        Assert.Equal("Data Values", Chart.Axes(0).Title.Caption)
        Assert.Equal(New String() {"Observed Data", "Modeled Data"}, Chart.SeriesCollection.Select(Function(S) S.Caption).ToArray())

        ' Sliding window: a width of 0.05 days centred on the slider.
        Graph.CheckBox1.Checked = True
        Graph.txtWidth.Text = "0.05"
        ' The trackbar value scaled by a tenth is the centre, with 0.025 on each side, compared to
        ' six decimals.
        Dim Centre As Double = Graph.TrackBar1.Value / 10
        Assert.Equal(Centre - 0.025, Chart.Axes(1).Scaling.Minimum, 6)
        Assert.Equal(Centre + 0.025, Chart.Axes(1).Scaling.Maximum, 6)

        ' Saved as a picture and as XML; the XML opens again in GarveTro's chart window.
        Dim Picture As String = UI.TempName(".gif"), Xml As String = UI.TempName(".xml")
        UI.Answer(UI.PickFile(Graph.SaveFileDialog1, Picture))
        Graph.btnSave.PerformClick()
        ' GIF files begin with the ASCII signature GIF8.
        Assert.Equal("GIF8", System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(Picture), 0, 4))
        UI.Answer(UI.PickFile(Graph.SaveXMLTimeSerie, Xml))
        Graph.ButtonSaveGraph.PerformClick()
        Graph.btnExit.PerformClick()

        Dim Editor As New TimeSerieEditor()
        Editor.Show()
        UI.Answer(UI.PickFile(Editor.OpenXMLTimeSerie, Xml))
        Editor.MenuOpenXML.PerformClick()
        Dim Reopened As OWC10.Chart = UI.OpenForm(Of TimeSerieGraph)().ChartSpace1.Charts(0)
        Assert.Equal("Modeled Data", Reopened.SeriesCollection(1).Caption)
        ' The modeled points must survive the XML round trip unchanged.
        Assert.Equal(Chart.SeriesCollection(1).Points().ToArray(), Reopened.SeriesCollection(1).Points().ToArray())
        UI.OpenForm(Of TimeSerieGraph)().Close()
        Editor.Close()

        ' Reset Dates widens the period again to both files.
        Analyser.StartDate.Value = New Date(2006, 3, 1, 1, 0, 0)
        UI.Answer(Function() UI.ClickMessageBox("Yes"))
        Analyser.btnResetDates.PerformClick()
        Assert.Equal(New Date(2006, 3, 1, 0, 0, 0), Analyser.StartDate.Value)

        ' An end date after both files' last records samples up to the observed file's last one.
        Analyser.EndDate.Value = New Date(2006, 3, 1, 6, 0, 0)
        Analyser.btnProcess.PerformClick()
        ' Still the four records at hours 0 to 3.
        Assert.Equal(4, Analyser.AxChartAll.Charts(0).SeriesCollection(0).Points().Count())
        Analyser.Close()
    End Sub

End Class
