''' <summary>
''' Reads a keyword file into memory (the file is released at once) and looks values up in the
''' whole file (level 1) or in nested blocks: ExtractBlockFromBuffer selects a level 2 block,
''' ExtractBlockFromBlock a level 3 block inside it, ExtractBlockFromBlockFromBlock a level 4 one.
''' </summary>
Public Class EnterData
    Private Lines As String()
    ' Per level: marker lines of the selected block, whether one is selected, and where the next
    ' search at that level starts.
    Private BlockBegin(4) As Integer
    Private BlockEnd(4) As Integer
    Private Selected(4) As Boolean
    Private NextSearch(4) As Integer

    Public Sub New(ByVal FileName As String)
        Lines = File.ReadAllLines(FileName)
        BlockBegin(1) = -1
        BlockEnd(1) = Lines.Length
        Selected(1) = True
        NextSearch(2) = 0
    End Sub

    Public Sub ExtractBlockFromBuffer(ByVal BeginMark As String, ByVal EndMark As String, ByRef Found As Boolean)
        ExtractBlock(2, BeginMark, EndMark, Found)
    End Sub

    Public Sub ExtractBlockFromBlock(ByVal BeginMark As String, ByVal EndMark As String, ByRef Found As Boolean)
        ExtractBlock(3, BeginMark, EndMark, Found)
    End Sub

    Public Sub ExtractBlockFromBlockFromBlock(ByVal BeginMark As String, ByVal EndMark As String, ByRef Found As Boolean)
        ExtractBlock(4, BeginMark, EndMark, Found)
    End Sub

    ''' <summary>
    ''' Selects the next block after the previous one at this level, inside the selected block one
    ''' level up. A failed search leaves the search position where it was.
    ''' </summary>
    Private Sub ExtractBlock(ByVal Level As Integer, ByVal BeginMark As String, ByVal EndMark As String, ByRef Found As Boolean)
        Found = False
        If Selected(Level - 1) Then
            For i As Integer = NextSearch(Level) To BlockEnd(Level - 1) - 1
                If Lines(i).Trim() = BeginMark Then
                    Dim Depth As Integer = 0
                    For j As Integer = i + 1 To BlockEnd(Level - 1) - 1
                        Dim Line As String = Lines(j).Trim()
                        If Line = BeginMark Then
                            Depth += 1
                        ElseIf Line = EndMark Then
                            If Depth = 0 Then
                                BlockBegin(Level) = i
                                BlockEnd(Level) = j
                                NextSearch(Level) = j + 1
                                Found = True
                                Exit For
                            End If
                            Depth -= 1
                        End If
                    Next
                    Exit For
                End If
            Next
        End If
        Selected(Level) = Found
        For Inner As Integer = Level + 1 To 4
            Selected(Inner) = False
        Next
        If Found And Level < 4 Then NextSearch(Level + 1) = BlockBegin(Level) + 1
    End Sub

    ''' <summary>Line numbers of the markers of the block selected at Level (1: the whole file).</summary>
    Public Sub GetReadingLimits(ByRef BeginLine As Integer, ByRef EndLine As Integer, ByVal Level As Integer)
        BeginLine = BlockBegin(Level)
        EndLine = BlockEnd(Level)
    End Sub

    Public Sub GetFullLine(ByVal LineIndex As Integer, ByRef Line As String)
        Line = Lines(LineIndex)
    End Sub

    ''' <summary>
    ''' Value is the rest of the keyword's line after the colon, trimmed. ExtractType 1 looks in
    ''' the whole file, 2 to 4 in the block selected at that level, 0 in the innermost selected
    ''' block. Flag is 1 when found and 0 when not, and then Value is left as it was.
    ''' </summary>
    Public Sub GetDataStr(ByVal Keyword As String, ByRef Value As String, Optional ByVal ExtractType As Integer = 0, Optional ByRef Flag As Integer = 0)
        Dim Level As Integer = ExtractType
        If Level = 0 Then
            Level = 4
            Do While Not Selected(Level)
                Level -= 1
            Loop
        End If
        Flag = 0
        If Not Selected(Level) Then Exit Sub
        For i As Integer = BlockBegin(Level) + 1 To BlockEnd(Level) - 1
            Dim Separator As Integer = Lines(i).IndexOf(":")
            If Separator > 0 AndAlso Lines(i).Substring(0, Separator).Trim() = Keyword Then
                Value = Lines(i).Substring(Separator + 1).Trim()
                Flag = 1
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>Reads "1" or "0", as OutData writes a Boolean.</summary>
    Public Sub GetDataLog(ByVal Keyword As String, ByRef Value As Boolean, Optional ByVal ExtractType As Integer = 0, Optional ByRef Flag As Integer = 0)
        Dim Text As String = Nothing
        GetDataStr(Keyword, Text, ExtractType, Flag)
        If Flag = 1 Then Value = (Text = "1" OrElse Text.ToUpper() = "TRUE")
    End Sub

    Public Sub GetDataTime(ByVal Keyword As String, ByRef Value As Date, Optional ByVal ExtractType As Integer = 0, Optional ByRef Flag As Integer = 0)
        Dim Text As String = Nothing
        GetDataStr(Keyword, Text, ExtractType, Flag)
        If Flag = 1 Then Value = ParseDate(Text)
    End Sub

End Class
