Imports System.Globalization

''' <summary>
''' Writes a keyword file: one "KEYWORD : value" line per value, raw lines and blank lines.
''' </summary>
Public Class OutData
    ''' <summary>
    ''' The writer stays open between calls; once Finish has closed it, any further write throws.
    ''' </summary>
    Private Writer As StreamWriter

    ''' <summary>Creates the file, or truncates it when it exists.</summary>
    Public Sub New(ByVal FileName As String)
        Writer = New StreamWriter(FileName, False)
    End Sub

    Public Sub WriteDataLine(ByVal Line As String)
        Writer.WriteLine(Line)
    End Sub

    Public Sub WriteDataLine(ByVal Keyword As String, ByVal Value As String)
        ' Uses a space-colon-space separator. EnterData splits at the first colon and trims both
        ' sides.
        Writer.WriteLine(Keyword & " : " & Value)
    End Sub

    Public Sub WriteDataLine(ByVal Keyword As String, ByVal Value As Boolean)
        ' Written as 1 or 0, which GetDataLog reads back.
        WriteDataLine(Keyword, If(Value, "1", "0"))
    End Sub

    Public Sub WriteDataLine(ByVal Keyword As String, ByVal Value As Integer)
        WriteDataLine(Keyword, Value.ToString(CultureInfo.InvariantCulture))
    End Sub

    Public Sub WriteDataLine(ByVal Keyword As String, ByVal Value As Single)
        WriteDataLine(Keyword, Value.ToString(CultureInfo.InvariantCulture))
    End Sub

    Public Sub WriteDataLine(ByVal Keyword As String, ByVal Value As Decimal)
        WriteDataLine(Keyword, Value.ToString(CultureInfo.InvariantCulture))
    End Sub

    Public Sub WriteDataLine(ByVal Keyword As String, ByVal Value As Date)
        ' FFF drops trailing zeros of the fraction and leaves a bare point for whole seconds. For
        ' example, 13:07:09 gives "2004 03 05 13 07 09.", and TrimEnd removes the point; 09.5 s
        ' stays "09.5".
        WriteDataLine(Keyword, Value.ToString("yyyy MM dd HH mm ss.FFF", CultureInfo.InvariantCulture).TrimEnd("."c))
    End Sub

    Public Sub WriteBlankLine()
        Writer.WriteLine()
    End Sub

    Public Sub Finish()
        ' StreamWriter buffers its output, so the file is complete only after Close.
        Writer.Close()
    End Sub

End Class
