Imports Mohid_Base

Public Class KeywordFileTests

    ''' <summary>
    ''' Each call gives a fresh name in the temp folder, so the tests never share or reuse a file,
    ''' and each test deletes its file at the end.
    ''' </summary>
    Private Function TempFile() As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".dat")
    End Function

    ''' <summary>
    ''' Joins the raw lines strictly between the markers of the block selected at Level, separated
    ''' by line feeds. GetFullLine keeps leading and trailing spaces. The first line gets no
    ''' separator before it, and an empty block returns Nothing.
    ''' </summary>
    Private Function ReadDescription(ByVal Data As EnterData, ByVal Level As Integer) As String
        Dim BI As Integer, EI As Integer, Line As String = Nothing, Text As String = Nothing
        Data.GetReadingLimits(BI, EI, Level)
        For i As Integer = BI + 1 To EI - 1
            Data.GetFullLine(i, Line)
            Text = If(Text Is Nothing, Line, Text & ControlChars.Lf & Line)
        Next
        Return Text
    End Function

    <Fact>
    Public Sub ProjectLayoutReadsBackBlockByBlock()
        Dim FileName As String = TempFile()
        Dim O As New OutData(FileName)
        O.WriteDataLine("PROJECT_VERSION", "2")
        O.WriteDataLine("PROJECT_NAME", "Tagus estuary")
        O.WriteDataLine("<BeginDescription>")
        O.WriteDataLine("first line")
        O.WriteDataLine("  second: with colon  ")
        O.WriteDataLine("<EndDescription>")
        For s As Integer = 1 To 2
            O.WriteDataLine("<BeginSimulation>")
            O.WriteDataLine("SIMULATION_ID", s)
            ' The value has a colon of its own. GetDataStr splits at the first colon only, so the
            ' path comes back whole.
            O.WriteDataLine("BATHYMETRY", "C:\data\bat " & s & ".dat")
            ' DayOfWeek widens to the Integer overload, so the file holds its number, which is
            ' converted back to the enum when read.
            O.WriteDataLine("SIMULATION_TYPE", DayOfWeek.Tuesday)
            O.WriteDataLine("<BeginDescription>")
            O.WriteDataLine("sim " & s)
            O.WriteDataLine("<EndDescription>")
            O.WriteDataLine("<BeginTimeSeriesToDB>")
            O.WriteDataLine("FILE_TSS", "db" & s)
            O.WriteDataLine("<EndTimeSeriesToDB>")
            ' Only simulation 1 gets a <BeginTimeSerie> block, so simulation 2 tests a failed
            ' search that is followed by runs.
            If s = 1 Then
                O.WriteDataLine("<BeginTimeSerie>")
                O.WriteDataLine("FILE_TSS", "ts1")
                O.WriteDataLine("<EndTimeSerie>")
            End If
            O.WriteDataLine("MPI_MAP", "0 3600")
            ' Simulation s gets s runs with RUN_ID s*10+r: 11 for the first simulation, 21 and 22
            ' for the second.
            For r As Integer = 1 To s
                O.WriteDataLine("<BeginRun>")
                O.WriteDataLine("RUN_ID", s * 10 + r)
                O.WriteDataLine("ACTIVE_MODEL", r = 1)
                O.WriteDataLine("<BeginDescription>")
                O.WriteDataLine("run " & r)
                O.WriteDataLine("<EndDescription>")
                O.WriteDataLine("<EndRun>")
            Next
            O.WriteDataLine("<EndSimulation>")
        Next
        O.Finish()

        Dim Data As New EnterData(FileName)
        ' The file is released at once: it can be locked right after.
        Using Lock As New FileStream(FileName, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
        End Using
        ' Flag starts at 5 so the asserts show that GetDataStr writes it both on a hit (1) and on
        ' a miss (0). On a miss, Text keeps its previous value.
        Dim Text As String = "unchanged", Flag As Integer = 5, Found As Boolean
        ' With ExtractType 0 and no block extracted yet, the lookup falls back to level 1, the
        ' whole file.
        Data.GetDataStr("PROJECT_NAME", Text, 0, Flag)
        Assert.Equal("Tagus estuary", Text)
        Assert.Equal(1, Flag)
        Data.GetDataStr("BATCH_FILE", Text, 0, Flag)
        Assert.Equal("Tagus estuary", Text)
        Assert.Equal(0, Flag)

        ' This first level 2 search starts at the top of the file and finds the project
        ' description. The simulation searches below then resume after its end marker.
        Data.ExtractBlockFromBuffer("<BeginDescription>", "<EndDescription>", Found)
        Assert.True(Found)
        Assert.Equal("first line" & ControlChars.Lf & "  second: with colon  ", ReadDescription(Data, 2))

        Dim Seen As New List(Of String)
        Do
            ' Each call resumes after the previous simulation's end marker and clears the inner
            ' levels, so the level 3 searches restart at this simulation's first line.
            Data.ExtractBlockFromBuffer("<BeginSimulation>", "<EndSimulation>", Found)
            If Not Found Then Exit Do
            Dim Id As Integer, SimType As DayOfWeek
            ' Level 2 covers the whole simulation, runs included, and the first match wins. RUN_ID
            ' only occurs inside the runs, so it cannot be mistaken for this.
            Data.GetDataStr("SIMULATION_ID", Id, 2)
            Data.GetDataStr("SIMULATION_TYPE", SimType, 2)
            Assert.Equal(DayOfWeek.Tuesday, SimType)
            Data.GetDataStr("BATHYMETRY", Text, 2)
            Assert.Equal("C:\data\bat " & Id & ".dat", Text)
            Data.ExtractBlockFromBlock("<BeginDescription>", "<EndDescription>", Found)
            Seen.Add(ReadDescription(Data, 3))
            Do
                Data.ExtractBlockFromBlock("<BeginTimeSeriesToDB>", "<EndTimeSeriesToDB>", Found)
                ' ExtractType 0 reads from the innermost selected block, which is the level 3
                ' block just found.
                If Found Then Data.GetDataStr("FILE_TSS", Text, 0) : Seen.Add(Text)
            Loop While Found
            Do
                ' <BeginTimeSerie> must not match <BeginTimeSeriesToDB>, and a failed search must
                ' not skip the runs.
                Data.ExtractBlockFromBlock("<BeginTimeSerie>", "<EndTimeSerie>", Found)
                If Found Then Data.GetDataStr("FILE_TSS", Text, 0) : Seen.Add(Text)
            Loop While Found
            ' After the failed level 3 search only level 2 is still selected, so MPI_MAP is read
            ' at level 2 explicitly.
            Data.GetDataStr("MPI_MAP", Text, 2)
            Assert.Equal("0 3600", Text)
            Do
                Data.ExtractBlockFromBlock("<BeginRun>", "<EndRun>", Found)
                If Found Then
                    Dim RunId As Integer, Active As Boolean = True
                    Data.GetDataStr("RUN_ID", RunId, 3)
                    ' Active starts True so that a missing keyword would show. The "0" written for
                    ' the second run of simulation 2 gives False.
                    Data.GetDataLog("ACTIVE_MODEL", Active, 3)
                    Data.ExtractBlockFromBlockFromBlock("<BeginDescription>", "<EndDescription>", Found)
                    Seen.Add(RunId & " " & Active & " " & ReadDescription(Data, 4))
                    ' Found was overwritten by the level 4 description search, so it is set again
                    ' to keep the run loop going.
                    Found = True
                End If
            Loop While Found
        Loop
        ' Simulation 2 has no ts entry, yet its runs are still found after its failed
        ' <BeginTimeSerie> search.
        Assert.Equal(New String() {"sim 1", "db1", "ts1", "11 True run 1", "sim 2", "db2", "21 True run 1", "22 False run 2"}, Seen.ToArray())
        File.Delete(FileName)
    End Sub

    <Fact>
    Public Sub DatesAndNumbersRoundTripWhateverTheCulture()
        Dim FileName As String = TempFile()
        Dim Saved As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-PT")
        Try
            Dim O As New OutData(FileName)
            O.WriteDataLine("RAMP_START", New Date(2004, 3, 5, 13, 7, 9))
            O.WriteDataLine("PO_DEFAULTVALUE", 0.35D)
            O.WriteDataLine("STATISTICS", "1")
            O.Finish()
            Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
            Dim Data As New EnterData(FileName)
            Dim RampStart As Date, Porosity As Decimal, Statistics As Boolean
            Data.GetDataTime("RAMP_START", RampStart)
            Data.GetDataLog("STATISTICS", Statistics, 1)
            Assert.Equal(New Date(2004, 3, 5, 13, 7, 9), RampStart)
            Assert.True(Statistics)
            Data.GetDataStr("PO_DEFAULTVALUE", Porosity, 1)
            Assert.Equal(0.35D, Porosity)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Saved
            File.Delete(FileName)
        End Try
    End Sub

    <Fact>
    Public Sub FileNameIsCutFromBothKindsOfPath()
        ' The name starts after whichever separator comes last, backslash or slash.
        Assert.Equal("a.srw", GlobalFunctions.ExtractNameFromFullPath("C:\P\res\a.srw"))
        Assert.Equal("b.moh", GlobalFunctions.ExtractNameFromFullPath("/home/u/p/b.moh"))
    End Sub

End Class
