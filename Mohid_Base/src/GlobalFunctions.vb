Public Module GlobalFunctions

    ''' <summary>
    ''' The file name after the last folder separator, for backslash paths and for the '/' paths
    ''' that Mono's dialogs return.
    ''' </summary>
    Public Function ExtractNameFromFullPath(ByVal FullPath As String) As String
        Return FullPath.Substring(Math.Max(FullPath.LastIndexOf("\"), FullPath.LastIndexOf("/")) + 1)
    End Function

    ''' <summary>
    ''' Reads a date written by OutData ("yyyy MM dd HH mm ss", seconds may carry decimals).
    ''' </summary>
    Friend Function ParseDate(ByVal Text As String) As Date
        Dim Parts As String() = Text.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
        Dim N(5) As Double
        For i As Integer = 0 To Math.Min(5, Parts.Length - 1)
            N(i) = ParseNumber(Parts(i))
        Next
        Return New Date(CInt(N(0)), CInt(N(1)), CInt(N(2)), CInt(N(3)), CInt(N(4)), 0).AddSeconds(N(5))
    End Function

    ''' <summary>
    ''' A number written with a point, or with the decimal separator of this machine's culture.
    ''' </summary>
    Friend Function ParseNumber(ByVal Text As String) As Double
        Dim Value As Double
        If Double.TryParse(Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Value) Then Return Value
        Return Double.Parse(Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture)
    End Function

End Module
