' Compares an observed time series with a modelled one over the form's date window. It reports
' averages, bias, RMSE, R² and an efficiency score at three levels: every observed instant, daily
' averages and monthly averages. Choosing a file fills its property list and narrows the window.
' Process runs CollectValues to fill six paired collections, then DoStatistics writes labels and
' DoGraph draws scatter charts. The collections stay in fields so the time-series buttons can plot
' them later; FillComboBox disables those buttons on a file change and a finished run enables
' them.
Imports System.Globalization

Public Class FlowAnalyser

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' X collections hold observed ValuePairs and Y collections hold modelled ones. The item at
    ''' position i of an X collection pairs with position i of its Y partner, which DoStatistics and
    ''' both graph routines rely on. Items are 1-based, as Collection requires, and all six are
    ''' recreated on each Process click.
    ''' </summary>
    Private XAll As Collection
    Private YAll As Collection
    Private XDay As Collection
    Private YDay As Collection
    Private XMonth As Collection
    Private YMonth As Collection

    ''' <summary>
    ''' Order matters here: the collections must be filled before statistics and graphs read them.
    ''' Any level with fewer than two pairs skips its statistics.
    ''' </summary>
    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        XAll = New Collection
        YAll = New Collection
        XDay = New Collection
        YDay = New Collection
        XMonth = New Collection
        YMonth = New Collection

        UpdateLabelText("Collecting Data...")

        Dim WrongDates As Boolean = False
        CollectValues(WrongDates)
        ' An empty window stops the run before any statistics or graphs, leaving the time-series
        ' buttons in their previous state.
        If WrongDates Then MsgBox("Dates are inconsistent", vbOKOnly + vbCritical, "Erro") : Exit Sub

        ' Two pairs are the minimum because DoStatistics divides the RMSE sum by Count - 1.
        If XAll.Count > 1 Then
            UpdateLabelText("Statistic Calculations (All Values)")
            DoStatistics(XAll, YAll, LblObsAvgAll, LblModAvgAll, LblBIASAll, LblRMSEAll, LblR2All, LblMEAll)
        End If
        If XDay.Count > 1 Then
            UpdateLabelText("Statistic Calculations (Daily Averaged Values)")
            DoStatistics(XDay, YDay, LblDayObsAvg, LblDayModAvg, LblDayBias, LblDayRMSE, LblDayR2, LblDayME)
        Else
            MsgBox("No daily values available", MsgBoxStyle.Information, "Daily Values")
        End If
        If XMonth.Count > 1 Then
            UpdateLabelText("Statistic Calculations (Monthly Averaged Values)")
            DoStatistics(XMonth, YMonth, LblMonthObsAvg, LblMonthModAvg, LblMonthBias, LblMonthRMSE, LblMonthR2, LblMonthME)
        Else
            MsgBox("No monthly values available", MsgBoxStyle.Information, "Monthly Values")
        End If

        ' The progress bar is re-ranged to count the three charts, then reset to an idle 0..1
        ' range at the end.
        ProgressBar1.Minimum = 1
        ProgressBar1.Maximum = 3

        UpdateLabelText("Graphing...")
        ProgressBar1.Value = 1
        DoGraph(AxChartAll, XAll, YAll)
        ProgressBar1.Value = 2
        DoGraph(AxChartDay, XDay, YDay)
        ProgressBar1.Value = 3
        DoGraph(AxChartMonth, XMonth, YMonth)

        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 1
        ProgressBar1.Value = 0
        UpdateLabelText("Done!")
        ' Plotting is unlocked only now, when all six collections hold results for the current
        ' files.
        GroupBoxTS.Enabled = True
    End Sub

    ''' <summary>
    ''' Samples are taken at the observed file's own instants (ObsTS), and the model value (ModTS) is
    ''' interpolated at each of them.
    ''' </summary>
    Private Sub CollectValues(ByRef WrongDates As Boolean)
        ' Both files are reread on each run, so edits made to them since they were chosen are
        ' picked up.
        Dim ObsTS As New Mohid_Base.ReadMohidTimeSerie(ReadFileObserved.File)
        Dim ModTS As New Mohid_Base.ReadMohidTimeSerie(ReadFileModel.File)

        WrongDates = False
        ' The window must overlap both series. For example, a model that starts after EndDate, or
        ' an observed series that ends before StartDate, leaves nothing to compare.
        If ObsTS.InitialDate > EndDate.Value Then WrongDates = True
        If ModTS.InitialDate > EndDate.Value Then WrongDates = True
        If ObsTS.EndDate < StartDate.Value Then WrongDates = True
        If ModTS.EndDate < StartDate.Value Then WrongDates = True
        If WrongDates = True Then Exit Sub

        ' ActualDay and ActualMonth track the bucket being accumulated. They start at StartDate so
        ' the first sample normally joins the first bucket.
        Dim ActualDate As Date = StartDate.Value
        Dim ActualDay As Date = StartDate.Value
        Dim ActualMonth As Date = StartDate.Value
        Dim Index As Integer = 1

        Dim DateModel1 As Date
        Dim DateModel2 As Date
        Dim Value1 As Single
        Dim Value2 As Single
        Dim ValueObserved As Single
        Dim ValueModel As Single

        ' Day and month sums and counters are kept separately so both bucket levels are filled in
        ' the same single pass.
        Dim ModelDailyValue As Double = 0
        Dim ModelMonthlyValue As Double = 0
        Dim ObservedCounterDay As Double = 0
        Dim ObservedSumDay As Double = 0
        Dim ObservedCounterMonth As Double = 0
        Dim ObservedSumMonth As Double = 0
        '--------------------------------------------------------------------------------
        While StartDate.Value > ObsTS.DateTime(Index)   'Find the Index for the start date
            Index += 1
        End While
        ' StartIndex is the first observed record at or after StartDate.
        Dim StartIndex As Integer = Index
        While Index < ObsTS.Size AndAlso EndDate.Value > ObsTS.DateTime(Index) 'Find the Index for the end date
            Index += 1
        End While
        ' EndIndex is the first instant at or after EndDate, so the last sample may lie after
        ' EndDate, or the last record when EndDate lies after the series.
        Dim EndIndex As Integer = Index
        '--------------------------------------------------------------------------------

        ProgressBar1.Minimum = StartIndex
        ProgressBar1.Maximum = EndIndex
        ProgressBar1.Value = StartIndex
        ProgressBar1.Step = 1

        ' Each observed instant in the window yields one pair. Both series are evaluated at that
        ' instant, so the pair compares like with like.
        For Index = StartIndex To EndIndex
            ActualDate = ObsTS.DateTime(Index)
            ' GetTimeSeriesValue returns two instants with their values for the chosen column.
            ' InterpolateValueInTime blends them into a value at ActualDate.
            ObsTS.GetTimeSeriesValue(ActualDate, ComboObserved.SelectedIndex, DateModel1, Value1, DateModel2, Value2)
            ValueObserved = InterpolateValueInTime(ActualDate, DateModel1, Value1, DateModel2, Value2)

            ModTS.GetTimeSeriesValue(ActualDate, ComboModel.SelectedIndex, DateModel1, Value1, DateModel2, Value2)
            ValueModel = InterpolateValueInTime(ActualDate, DateModel1, Value1, DateModel2, Value2)

            ' X and Y are added together so their positions stay aligned.
            XAll.Add(New ValuePair(ActualDate, ValueObserved))
            YAll.Add(New ValuePair(ActualDate, ValueModel))

            '--------------------------------------------------------------------------------
            If ActualDay.Day = ActualDate.Day Then
                ObservedSumDay += ValueObserved
                ObservedCounterDay += 1
            End If
            ' The last sample also closes its day, so the final day is written too.
            If ActualDay.Day <> ActualDate.Day Or Index = EndIndex Then

                ' The bucket spans midnight to the next midnight, clipped to the window. For
                ' example, with StartDate on the 5th at 08:00, the first day bucket runs from
                ' 08:00 to midnight.
                Dim SelectedDate As Date = New Date(ActualDay.Year, ActualDay.Month, ActualDay.Day, 0, 0, 0)
                Dim Period As TimeSpan = New TimeSpan(1, 0, 0, 0, 0)
                Dim SelectedDateFinish As Date = SelectedDate.Add(Period)

                If SelectedDate < StartDate.Value Then SelectedDate = StartDate.Value
                If SelectedDateFinish > EndDate.Value Then SelectedDateFinish = EndDate.Value

                'Observed
                If ObservedCounterDay > 0 Then
                    XDay.Add(New ValuePair(SelectedDate, ObservedSumDay / ObservedCounterDay))
                    'Search for first val in the model TS that has the same day
                    Dim IndexTime As Integer = 1
                    ' The search restarts from the first record for every bucket.
                    While IndexTime <= ModTS.Size AndAlso SelectedDate > ModTS.DateTime(IndexTime)
                        IndexTime += 1
                    End While

                    'Modeled
                    ModelDailyValue = 0
                    ' The observed counter is reused here to count model records. This is harmless
                    ' because it is reset to 1 below.
                    ObservedCounterDay = 0
                    ' Model records with instants in [SelectedDate, SelectedDateFinish) are
                    ' averaged from the model's own timeline, not at observed instants. So the
                    ' daily model mean can use a different number of points than the observed
                    ' mean.
                    While IndexTime <= ModTS.Size AndAlso SelectedDateFinish > ModTS.DateTime(IndexTime)
                        Dim ActualModelDate As Date = ModTS.DateTime(IndexTime)
                        ModTS.GetTimeSeriesValue(ActualModelDate, ComboModel.SelectedIndex, DateModel1, Value1, DateModel2, Value2)
                        ValueModel = InterpolateValueInTime(ActualModelDate, DateModel1, Value1, DateModel2, Value2)
                        ModelDailyValue += ValueModel
                        ObservedCounterDay += 1
                        IndexTime += 1
                    End While
                    YDay.Add(New ValuePair(SelectedDate, ModelDailyValue / ObservedCounterDay))
                End If

                'Initiate
                ActualDay = ActualDate
                ObservedSumDay = ValueObserved
                ObservedCounterDay = 1
            End If
            '--------------------------------------------------------------------------------
            If ActualMonth.Month = ActualDate.Month Then

                ObservedSumMonth += ValueObserved
                ObservedCounterMonth += 1

            End If
            If ActualMonth.Month <> ActualDate.Month Or Index = EndIndex Then

                Dim SelectedDate As Date = New Date(ActualMonth.Year, ActualMonth.Month, 1, 0, 0, 0)
                Dim SelectedDateFinish As Date
                ' December rolls over to January 1st of the next year, because Month + 1 would be
                ' 13.
                If ActualMonth.Month = 12 Then
                    SelectedDateFinish = New Date(ActualMonth.Year + 1, 1, 1, 0, 0, 0)
                Else
                    SelectedDateFinish = New Date(ActualMonth.Year, ActualMonth.Month + 1, 1, 0, 0, 0)
                End If

                If SelectedDate < StartDate.Value Then SelectedDate = StartDate.Value
                If SelectedDateFinish > EndDate.Value Then SelectedDateFinish = EndDate.Value

                ' As with days, the guard keeps XMonth and YMonth the same length.
                If ObservedCounterMonth > 0 Then
                    XMonth.Add(New ValuePair(SelectedDate, ObservedSumMonth / ObservedCounterMonth))
                    Dim IndexTime As Integer = 1
                    'Seach for first val in the model TS that has the same month
                    While IndexTime <= ModTS.Size AndAlso SelectedDate > ModTS.DateTime(IndexTime)
                        IndexTime += 1
                    End While

                    'Modeled
                    ModelMonthlyValue = 0
                    ObservedCounterMonth = 0
                    While IndexTime <= ModTS.Size AndAlso SelectedDateFinish > ModTS.DateTime(IndexTime)
                        Dim ActualModelDate As Date = ModTS.DateTime(IndexTime)
                        ModTS.GetTimeSeriesValue(ActualModelDate, ComboModel.SelectedIndex, DateModel1, Value1, DateModel2, Value2)
                        ValueModel = InterpolateValueInTime(ActualModelDate, DateModel1, Value1, DateModel2, Value2)
                        ModelMonthlyValue += ValueModel
                        ObservedCounterMonth += 1
                        IndexTime += 1
                    End While
                    YMonth.Add(New ValuePair(SelectedDate, ModelMonthlyValue / ObservedCounterMonth))
                End If

                'Initiate
                ActualMonth = ActualDate
                ObservedSumMonth = ValueObserved
                ObservedCounterMonth = 1
            End If
            '--------------------------------------------------------------------------------

            ProgressBar1.PerformStep()
        Next
    End Sub

    ''' <summary>
    ''' X is treated as observed and Y as modelled. Worked example with X = 1,2,3 and Y = 2,2,4:
    ''' averages 2 and 2.667; bias 0.667; RMSE sqrt(2/2) = 1; R² = (2/sqrt(2.667×2))² = 0.75;
    ''' efficiency 1 − 2/2 = 0.
    ''' </summary>
    Private Sub DoStatistics(ByVal XValues As Collection, ByVal YValues As Collection, ByVal ObsAvgLabel As Label, ByVal ModAvgLabel As Label, ByVal BiasLabel As Label, ByVal RMSELabel As Label, ByVal R2Label As Label, ByVal MELabel As Label)
        Dim XVal As ValuePair
        Dim YVal As ValuePair

        Dim XSum As Double = 0
        Dim XAvg As Double
        Dim YSum As Double = 0

        Dim YAvg As Double = 0
        Dim Bias As Double = 0
        Dim RMSE As Double = 0
        Dim Num As Double = 0
        Dim Den As Double = 0
        Dim RR As Double = 0
        Dim MODE As Double = 0

        ' Each of the five passes rewinds the bar to 1 and steps once per pair.
        ProgressBar1.Minimum = 1
        ProgressBar1.Maximum = XValues.Count
        ProgressBar1.Value = 1
        Dim i As Integer

        For i = 1 To XValues.Count
            XVal = XValues.Item(i)
            YVal = YValues.Item(i)
            XSum += XVal.Value
            YSum += YVal.Value
            ProgressBar1.PerformStep()
        Next
        ' The averages must exist before the R² and efficiency passes, which use deviations from
        ' them.
        XAvg = XSum / XValues.Count
        YAvg = YSum / YValues.Count

        ProgressBar1.Value = 1
        Bias = 0
        For i = 1 To XValues.Count
            XVal = XValues.Item(i)
            YVal = YValues.Item(i)
            ' Bias is model minus observed, so a positive value means the model reads high on
            ' average.
            Bias += YVal.Value - XVal.Value
            ProgressBar1.PerformStep()
        Next
        Bias = Bias / XValues.Count

        RMSE = 0
        ProgressBar1.Value = 1
        For i = 1 To XValues.Count
            XVal = XValues.Item(i)
            YVal = YValues.Item(i)
            RMSE += ((YVal.Value - XVal.Value) ^ 2)
            ProgressBar1.PerformStep()
        Next
        ' The squared differences are divided by Count - 1 rather than Count, which is why callers
        ' need at least two pairs.
        RMSE = Math.Sqrt(RMSE / (XValues.Count - 1))

        ProgressBar1.Value = 1
        Num = 0
        Den = 0
        Dim Den1 As Double = 0
        Dim Den2 As Double = 0
        RR = 0
        For i = 1 To XValues.Count
            XVal = XValues.Item(i)
            YVal = YValues.Item(i)
            Num += (YVal.Value - YAvg) * (XVal.Value - XAvg)
            Den1 += (YVal.Value - YAvg) ^ 2
            Den2 += (XVal.Value - XAvg) ^ 2
            ProgressBar1.PerformStep()
        Next
        ' Squared correlation: covariance over the square root of both variance sums. For example,
        ' perfectly proportional series give 1.
        RR = (Num / (Math.Sqrt(Den1 * Den2))) ^ 2

        MODE = 0
        ProgressBar1.Value = 1
        Num = 0
        Den = 0
        For i = 1 To XValues.Count
            XVal = XValues.Item(i)
            YVal = YValues.Item(i)
            Num += (YVal.Value - XVal.Value) ^ 2
            Den += (XVal.Value - XAvg) ^ 2
            ProgressBar1.PerformStep()
        Next
        ' One minus the squared error over the observed variance sum. A perfect model gives 1, and
        ' a model no better than the observed mean gives 0 or less.
        MODE = 1 - (Num / Den)

        FormatNumber(XAvg, ObsAvgLabel)
        FormatNumber(YAvg, ModAvgLabel)
        FormatNumber(Bias, BiasLabel)
        FormatNumber(RMSE, RMSELabel)
        FormatNumber(RR, R2Label)
        FormatNumber(MODE, MELabel)
    End Sub

    ''' <summary>
    ''' Fixed en-US separators make the output independent of the machine's regional settings. For
    ''' example, 1234.5 shows as "1,234.50000".
    ''' </summary>
    Private Sub FormatNumber(ByVal Value As Double, ByVal TextBox As Label)
        Dim Culture As New CultureInfo("en-US", False)
        Dim FormatInfo As NumberFormatInfo = Culture.NumberFormat
        FormatInfo.NumberDecimalSeparator = "."
        FormatInfo.NumberGroupSeparator = ","
        FormatInfo.NumberDecimalDigits = 5
        TextBox.Text = Value.ToString("N", FormatInfo)
    End Sub

    ''' <summary>
    ''' The chart is cleared and rebuilt on every call, so repeated runs do not stack series. Each
    ''' point places an observed value against the model value at the same position.
    ''' </summary>
    Private Sub DoGraph(ByVal ChartSpace As AxOWC10.AxChartSpace, ByVal XValues As Collection, ByVal YValues As Collection)
        ChartSpace.Clear()
        ChartSpace.Charts.Add()
        ChartSpace.Charts(0).Type = OWC10.ChartChartTypeEnum.chChartTypeScatterMarkers
        ChartSpace.Charts(0).SeriesCollection.Add()
        ChartSpace.Charts(0).Axes(0).HasTitle = True
        ChartSpace.Charts(0).Axes(1).HasTitle = True
        ChartSpace.Charts(0).Axes(0).Title.Caption = "Model Data"
        ChartSpace.Charts(0).Axes(1).Title.Caption = "Observed Data"

        ' The 1-based Collection is copied into 0-based arrays because SetData takes literal
        ' arrays.
        Dim XData(XValues.Count - 1) As Object
        Dim YData(YValues.Count - 1) As Object
        Dim Index As Integer
        For Index = 0 To XValues.Count - 1 Step 1
            XData(Index) = CType(XValues.Item(Index + 1), ValuePair).Value
            YData(Index) = CType(YValues.Item(Index + 1), ValuePair).Value
        Next

        Dim Constants As Object = ChartSpace.Constants
        ChartSpace.Charts(0).SeriesCollection(0).SetData(OWC10.ChartDimensionsEnum.chDimXValues, [Constants].chDataLiteral, XData)
        ChartSpace.Charts(0).SeriesCollection(0).SetData(OWC10.ChartDimensionsEnum.chDimYValues, [Constants].chDataLiteral, YData)
    End Sub

    Private Sub UpdateLabelText(ByVal Text As String)
        LabelProgress.Text = Text
        ' DoEvents lets the label repaint while the long synchronous processing holds the UI
        ' thread.
        Application.DoEvents()
    End Sub

    Private Sub ReadFileModel_FileChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReadFileModel.FileChanged
        FillComboBox(ReadFileModel.File, ComboModel)
    End Sub

    Private Sub ReadFileObserved_FileChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReadFileObserved.FileChanged
        FillComboBox(ReadFileObserved.File, ComboObserved)
    End Sub

    ''' <summary>
    ''' With DatesOnly set, the property list is left alone and only the date window is narrowed.
    ''' </summary>
    Private Sub FillComboBox(ByVal FileName As String, ByVal ComboBox As ComboBox, Optional ByVal DatesOnly As Boolean = False)
        Try
            Dim TS As New Mohid_Base.ReadMohidTimeSerie(FileName)

            If DatesOnly = False Then
                ' Loading a new file invalidates the stored results, so the time-series buttons
                ' are disabled until Process runs again.
                GroupBoxTS.Enabled = False
                ComboBox.Items.Clear()
                For Each TSName As String In TS.PropName
                    ComboBox.Items.Add(TSName)
                Next
                ComboBox.SelectedIndex = 0
            End If

            ' The window only ever shrinks here: start moves later and end earlier. Loading both
            ' files leaves the overlap of their spans.
            If TS.InitialDate > StartDate.Value Then StartDate.Value = TS.InitialDate
            If TS.EndDate < EndDate.Value Then EndDate.Value = TS.EndDate
        Catch ex As Exception
            ' On any read failure the combo and dates keep whatever state the Try reached before
            ' the exception.
            MsgBox("Invalid Time Serie", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' This is linear interpolation by time distance. For example, with values 2 at 09:00 and 6 at
    ''' 11:00, 09:30 gives (1800×6 + 5400×2)/7200 = 3, and 10:00 gives 4.
    ''' </summary>
    Private Function InterpolateValueInTime(ByVal ActualTime As Date, ByVal Time1 As Date, ByVal Value1 As Single, ByVal Time2 As Date, ByVal Value2 As Single) As Single
        Dim Weight1 As Single = CType((ActualTime - Time1).TotalSeconds, Single)
        Dim Weight2 As Single = CType((Time2 - ActualTime).TotalSeconds, Single)
        Dim DT As Single = Weight1 + Weight2

        Return ((Weight1 * Value2) + (Weight2 * Value1)) / DT
    End Function

    ''' <summary>
    ''' WriteHeader opens a &lt;BeginTimeSerie&gt; block that CloseFiles must close. Rows are
    ''' written between the two calls.
    ''' </summary>
    Private Sub WriteHeader(ByVal File As Mohid_Base.OutData)
        File.WriteDataLine("TIME_UNITS", "DAYS")
        File.WriteDataLine("SERIE_INITIAL_DATA", StartDate.Value)
        File.WriteBlankLine()
        File.WriteDataLine("Days    Vol_Model   Vol_Observed    Coef")
        File.WriteDataLine("<BeginTimeSerie>")
    End Sub

    Private Sub CloseFiles(ByVal File As Mohid_Base.OutData)
        File.WriteDataLine("<EndTimeSerie>")
        ' Finish is called after the closing tag so the tag is included in the finished file.
        File.Finish()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Application.Exit()
    End Sub

    Private Sub FlowAnalyser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All three scatter charts are set up at load, before any data is drawn into them.
        AxChartAll.DisplayOfficeLogo = False
        AxChartDay.DisplayOfficeLogo = False
        AxChartMonth.DisplayOfficeLogo = False
    End Sub

    ''' <summary>
    ''' This button and the two below plot the stored results, so they are only meaningful after a
    ''' Process run.
    ''' </summary>
    Private Sub btnTSAllValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSAllValues.Click
        DoOneTSGraph(XAll, YAll)
    End Sub

    Private Sub btnTSDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSDay.Click
        DoOneTSGraph(XDay, YDay)
    End Sub

    Private Sub btnTSMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSMonth.Click
        DoOneTSGraph(XMonth, YMonth)
    End Sub

    ''' <summary>
    ''' Each call opens a new non-modal window. Observed and modelled series share the observed
    ''' instants as their time axis.
    ''' </summary>
    Private Sub DoOneTSGraph(ByVal XValues As Collection, ByVal YValues As Collection)
        Dim Form As New TimeSerieGraph
        Form.ChartSpace1.Clear()
        Form.ChartSpace1.Charts.Add()

        Form.ChartSpace1.Charts(0).Type = OWC10.ChartChartTypeEnum.chChartTypeScatterLine
        Form.ChartSpace1.Charts(0).Axes(0).HasTitle = True
        Form.ChartSpace1.Charts(0).Axes(1).HasTitle = True
        Form.ChartSpace1.Charts(0).Axes(0).Title.Caption = "Data Values"
        Form.ChartSpace1.Charts(0).Axes(1).Title.Caption = "Time"

        Dim XData(XValues.Count - 1) As Object
        Dim YData(XValues.Count - 1) As Object
        Dim YData2(YValues.Count - 1) As Object
        Dim Index As Integer

        ' The instants come from the observed collection. This relies on each Y item sitting at
        ' the same position and instant as its X partner.
        For Index = 0 To XValues.Count - 1 Step 1
            XData(Index) = CType(XValues.Item(Index + 1), ValuePair).Instant
            YData2(Index) = CType(XValues.Item(Index + 1), ValuePair).Value
            YData(Index) = CType(YValues.Item(Index + 1), ValuePair).Value
        Next

        Dim Constants As Object = Form.ChartSpace1.Constants

        Form.ChartSpace1.Charts(0).SeriesCollection.Add()
        Form.ChartSpace1.Charts(0).SeriesCollection(0).SetData(OWC10.ChartDimensionsEnum.chDimXValues, [Constants].chDataLiteral, XData)
        Form.ChartSpace1.Charts(0).SeriesCollection(0).SetData(OWC10.ChartDimensionsEnum.chDimYValues, [Constants].chDataLiteral, YData2)
        Form.ChartSpace1.Charts(0).SeriesCollection(0).Caption = "Observed Data"

        Form.ChartSpace1.Charts(0).SeriesCollection.Add()
        Form.ChartSpace1.Charts(0).SeriesCollection(1).SetData(OWC10.ChartDimensionsEnum.chDimXValues, [Constants].chDataLiteral, XData)
        Form.ChartSpace1.Charts(0).SeriesCollection(1).SetData(OWC10.ChartDimensionsEnum.chDimYValues, [Constants].chDataLiteral, YData)
        Form.ChartSpace1.Charts(0).SeriesCollection(1).Caption = "Modeled Data"

        Form.Show()
    End Sub

    ''' <summary>
    ''' Widening the dates to 1900–2100 and then re-reading both files with DatesOnly narrows the
    ''' window back to the overlap of the two series.
    ''' </summary>
    Private Sub btnResetDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetDates.Click
        If MsgBox("Do you want to reset the Dates?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Reset Dates") = MsgBoxResult.Yes Then
            StartDate.Value = New Date(1900, 1, 1)
            EndDate.Value = New Date(2100, 1, 1)

            FillComboBox(ReadFileModel.File, ComboModel, True)
            FillComboBox(ReadFileObserved.File, ComboModel, True)
        End If
    End Sub
End Class
