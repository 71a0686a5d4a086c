Imports System.Reflection

''' <summary>
''' Answers the dialogs a job opens: each step runs on a timer tick inside the modal loop, in
''' order. Message boxes left open are answered with their default button.
''' </summary>
Friend Module UI
    Private Steps As New Queue(Of Func(Of Boolean))
    ' A timer ticks only in the message loops of the thread that started it.
    <ThreadStatic> Private Ticker As Timer

    ''' <summary>Each step returns False while what it waits for is not open yet.</summary>
    Sub Answer(ByVal ParamArray Actions() As Func(Of Boolean))
        For Each Action As Func(Of Boolean) In Actions
            Steps.Enqueue(Action)
        Next
        If Ticker Is Nothing Then
            Ticker = New Timer With {.Interval = 150}
            AddHandler Ticker.Tick, AddressOf Ticker_Tick
            Ticker.Start()
        End If
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs)
        If Steps.Count > 0 Then
            If Steps.Peek()() Then Steps.Dequeue()
        Else
            ClickMessageBox(Nothing)
        End If
    End Sub

    ''' <summary>Enters FileName in an open file dialog and accepts it.</summary>
    Function PickFile(ByVal Dialog As FileDialog, ByVal FileName As String) As Func(Of Boolean)
        Return Function()
                   Dim Form As Form = GetField(Of Form)(Dialog, "form")
                   If Form Is Nothing OrElse Not Form.Visible Then Return False
                   GetField(Of ComboBox)(Dialog, "fileNameComboBox").Text = FileName
                   GetField(Of Button)(Dialog, "openSaveButton").PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Clicks the button with this text in an open message box (Nothing: its default button).</summary>
    Function ClickMessageBox(ByVal ButtonText As String) As Boolean
        For Each Form As Form In Application.OpenForms
            If Form.GetType().Name = "MessageBoxForm" Then
                For Each Control As Control In Form.Controls
                    If TypeOf Control Is Button AndAlso (ButtonText Is Nothing AndAlso Control Is Form.AcceptButton OrElse Control.Text = ButtonText) Then
                        CType(Control, Button).PerformClick()
                        Return True
                    End If
                Next
                If ButtonText Is Nothing Then Form.Close() : Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>Runs Action on the first open form of type T.</summary>
    Function OnForm(Of T As Form)(ByVal Action As Action(Of T)) As Func(Of Boolean)
        Return Function()
                   For Each Form As Form In Application.OpenForms
                       If TypeOf Form Is T AndAlso Form.Visible Then Action(CType(Form, T)) : Return True
                   Next
                   Return False
               End Function
    End Function

    Function OpenForm(Of T As Form)() As T
        For Each Form As Form In Application.OpenForms
            If TypeOf Form Is T Then Return CType(Form, T)
        Next
        Return Nothing
    End Function

    Function GetField(Of T)(ByVal Owner As Object, ByVal Name As String) As T
        Dim Type As Type = Owner.GetType()
        Do While Type.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            Type = Type.BaseType
        Loop
        Return CType(Type.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Owner), T)
    End Function

    Function WaitFor(ByVal FileName As String, Optional ByVal Lines As Integer = 0) As Boolean
        For i As Integer = 1 To 100
            If File.Exists(FileName) AndAlso File.ReadAllLines(FileName).Length >= Lines Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    ''' <summary>Ids of the running processes whose command line holds Name.</summary>
    Function Running(ByVal Name As String) As Integer()
        Dim Pgrep As Process = Process.Start(New ProcessStartInfo("pgrep", "-f " & Name) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim Ids As Integer() = Pgrep.StandardOutput.ReadToEnd().Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).Select(AddressOf Integer.Parse).ToArray()
        Pgrep.WaitForExit()
        Return Ids
    End Function

    ''' <summary>Ends, by id, the processes holding Name that were not running Before.</summary>
    Sub EndStarted(ByVal Name As String, ByVal Before As Integer())
        For Each Id As Integer In Running(Name).Except(Before)
            Process.Start("kill", Id.ToString()).WaitForExit()
        Next
    End Sub

    Function TempName(ByVal Extension As String) As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & Extension)
    End Function

End Module
