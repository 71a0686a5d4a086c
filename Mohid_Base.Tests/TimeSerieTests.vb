Imports Mohid_Base

Public Class TimeSerieTests

    ''' <summary>
    ''' Writes header keywords, a column name line, then three rows at 0, 6 and 18 hours after 12:00
    ''' on 31 January 2005. The split drops the trailing spaces in the rows.
    ''' </summary>
    Private Function WriteSerie() As String
        Dim FileName As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".srw")
        Dim O As New OutData(FileName)
        O.WriteDataLine("exported file")
        O.WriteDataLine("Original file", "C:\series\flow.srw")
        O.WriteBlankLine()
        O.WriteDataLine("SERIE_INITIAL_DATA", New Date(2005, 1, 31, 12, 0, 0))
        ' Written as "3" and read back through ParseNumber into LocI.
        O.WriteDataLine("LOCALIZATION_I", 3.0!)
        O.WriteDataLine("TIME_UNITS", "HOURS")
        O.WriteBlankLine()
        ' The last non-blank line before <BeginTimeSerie> supplies the column names; the blank
        ' lines around it are skipped.
        O.WriteDataLine("     hours     flow     level")
        O.WriteDataLine("<BeginTimeSerie>")
        O.WriteDataLine("0     10     1.5     ")
        O.WriteDataLine("6     20     2.5     ")
        O.WriteDataLine("18     50     0.5     ")
        O.WriteDataLine("<EndTimeSerie>")
        O.Finish()
        Return FileName
    End Function

    <Fact>
    Public Sub ExportedSerieReadsBackWithItsTimes()
        Dim FileName As String = WriteSerie()
        Dim TS As New ReadMohidTimeSerie(FileName)
        Assert.Equal(New String() {"hours", "flow", "level"}, TS.PropName)
        Assert.Equal(3, TS.LocI)
        ' LOCALIZATION_J is absent, so LocJ keeps its default of 0.
        Assert.Equal(0, TS.LocJ)
        Assert.Equal(3, CInt(TS.Size))
        Assert.Equal(New Date(2005, 1, 31, 12, 0, 0), TS.InitialDate)
        Assert.Equal(New Date(2005, 1, 31, 12, 0, 0), TS.DateTime(0))
        Assert.Equal(New Date(2005, 1, 31, 18, 0, 0), TS.DateTime(2))
        ' The last row is at 18 hours: 12:00 plus 18 h is 06:00 the next day.
        Assert.Equal(New Date(2005, 2, 1, 6, 0, 0), TS.EndDate)
        ' 18 h is 64800 s, and 64800 / 86400 gives 0.75 days.
        Assert.Equal(0.75!, TS.TimeDays(3))
        Assert.Equal(360.0!, TS.TimeMinutes(2))
        Assert.Equal(2.5!, TS.ModelData(2, 2))
        ' Column 0 of ModelData holds the time column itself.
        Assert.Equal(18.0!, TS.ModelData(3, 0))
        File.Delete(FileName)
    End Sub

    <Fact>
    Public Sub ValuesAreBracketedByTwoDistinctRecords()
        Dim FileName As String = WriteSerie()
        Dim TS As New ReadMohidTimeSerie(FileName)
        Dim D1 As Date, V1 As Single, D2 As Date, V2 As Single
        ' Between records.
        TS.GetTimeSeriesValue(New Date(2005, 1, 31, 20, 0, 0), 1, D1, V1, D2, V2)
        Assert.Equal(New Date(2005, 1, 31, 18, 0, 0), D1)
        Assert.Equal(20.0!, V1)
        Assert.Equal(New Date(2005, 2, 1, 6, 0, 0), D2)
        Assert.Equal(50.0!, V2)
        ' At a record: that record and the next one.
        TS.GetTimeSeriesValue(New Date(2005, 1, 31, 18, 0, 0), 2, D1, V1, D2, V2)
        Assert.Equal(2.5!, V1)
        Assert.Equal(0.5!, V2)
        ' At the last record: the one before it and the last.
        TS.GetTimeSeriesValue(TS.EndDate, 1, D1, V1, D2, V2)
        Assert.Equal(20.0!, V1)
        Assert.Equal(50.0!, V2)
        ' At the origin: the first two records.
        TS.GetTimeSeriesValue(TS.DateTime(0), 1, D1, V1, D2, V2)
        Assert.Equal(10.0!, V1)
        Assert.Equal(20.0!, V2)
        File.Delete(FileName)
    End Sub

End Class
