''' <summary>
''' Reads a time series file: header keywords, a line naming the columns, then the rows between
''' &lt;BeginTimeSerie&gt; and &lt;EndTimeSerie&gt;. Column 0 is the time elapsed since
''' SERIE_INITIAL_DATA in TIME_UNITS. Rows are 1 to Size; index 0 of DateTime and the Time arrays
''' is the series origin.
''' </summary>
Public Class ReadMohidTimeSerie
    Public LocI As Integer
    Public LocJ As Integer
    Public LocK As Integer
    Public InitialDate As Date
    Public EndDate As Date
    Public TimeUnits As String = "SECONDS"
    Public PropName() As String
    Public ModelData(,) As Single
    Public TimeDays() As Single
    Public TimeHours() As Single
    Public TimeMinutes() As Single
    Public TimeSeconds() As Single
    Public DateTime() As Date
    Public Size As Integer

    Public Sub New(ByVal FileName As String)
        Dim Data As New EnterData(FileName)
        Dim Text As String = Nothing, Flag As Integer
        Data.GetDataStr("SERIE_INITIAL_DATA", Text, 1, Flag)
        If Flag = 1 Then InitialDate = ParseDate(Text)
        Data.GetDataStr("TIME_UNITS", TimeUnits, 1)
        Data.GetDataStr("LOCALIZATION_I", Text, 1, Flag)
        If Flag = 1 Then LocI = CInt(ParseNumber(Text))
        Data.GetDataStr("LOCALIZATION_J", Text, 1, Flag)
        If Flag = 1 Then LocJ = CInt(ParseNumber(Text))
        Data.GetDataStr("LOCALIZATION_K", Text, 1, Flag)
        If Flag = 1 Then LocK = CInt(ParseNumber(Text))

        Dim Found As Boolean, BI As Integer, EI As Integer
        Data.ExtractBlockFromBuffer("<BeginTimeSerie>", "<EndTimeSerie>", Found)
        If Not Found Then Throw New InvalidDataException("No <BeginTimeSerie> block in " & FileName)
        Data.GetReadingLimits(BI, EI, 2)

        Dim Separators As Char() = New Char() {" "c, ControlChars.Tab}
        Dim i As Integer = BI - 1
        Text = ""
        Do While i >= 0 AndAlso Text.Trim() = ""
            Data.GetFullLine(i, Text)
            i -= 1
        Loop
        PropName = Text.Split(Separators, StringSplitOptions.RemoveEmptyEntries)

        Dim Rows As New List(Of String())
        For i = BI + 1 To EI - 1
            Data.GetFullLine(i, Text)
            If Text.Trim() <> "" Then Rows.Add(Text.Split(Separators, StringSplitOptions.RemoveEmptyEntries))
        Next
        Size = Rows.Count

        Dim SecondsPerUnit As Double
        Select Case TimeUnits.ToUpper()
            Case "DAYS" : SecondsPerUnit = 86400
            Case "HOURS" : SecondsPerUnit = 3600
            Case "MINUTES" : SecondsPerUnit = 60
            Case Else : SecondsPerUnit = 1
        End Select

        ReDim ModelData(Size, PropName.Length - 1)
        ReDim TimeDays(Size), TimeHours(Size), TimeMinutes(Size), TimeSeconds(Size), DateTime(Size)
        DateTime(0) = InitialDate
        For r As Integer = 1 To Size
            Dim Row As String() = Rows(r - 1)
            For c As Integer = 0 To Math.Min(Row.Length, PropName.Length) - 1
                ModelData(r, c) = CSng(ParseNumber(Row(c)))
            Next
            Dim Seconds As Double = ParseNumber(Row(0)) * SecondsPerUnit
            TimeSeconds(r) = CSng(Seconds)
            TimeMinutes(r) = CSng(Seconds / 60)
            TimeHours(r) = CSng(Seconds / 3600)
            TimeDays(r) = CSng(Seconds / 86400)
            DateTime(r) = InitialDate.AddSeconds(Seconds)
        Next
        EndDate = DateTime(Size)
    End Sub

    ''' <summary>
    ''' The two records that bracket Instant, with their values in Column: the last record at or
    ''' before Instant and the one after it, or the first or last two records when Instant lies
    ''' outside the series.
    ''' </summary>
    Public Sub GetTimeSeriesValue(ByVal Instant As Date, ByVal Column As Integer, ByRef Date1 As Date, ByRef Value1 As Single, ByRef Date2 As Date, ByRef Value2 As Single)
        Dim After As Integer = 1
        Do While After < Size AndAlso DateTime(After) <= Instant
            After += 1
        Loop
        Dim Before As Integer = Math.Max(1, After - 1)
        If Before = After And Size > 1 Then After = 2
        Date1 = DateTime(Before)
        Value1 = ModelData(Before, Column)
        Date2 = DateTime(After)
        Value2 = ModelData(After, Column)
    End Sub

End Class
