''' <summary>
''' The programs' options: paths of the external programs, the folder of the hand-over files and
''' how a module's data file is opened. They are kept in Options.dat in the folder given to the
''' constructor and saved when the dialog is closed with OK.
''' </summary>
Public Class ProjectOptions
    Inherits Form

    ''' <summary>
    ''' The values follow the item order of ComboOpenMethod, because the combo's SelectedIndex is
    ''' converted to and from this enum.
    ''' </summary>
    Public Enum OpenMethods
        Extern
        TextEditor
    End Enum

    ''' <summary>
    ''' The same rule holds for ComboRunName: its four items are in this order.
    ''' </summary>
    Public Enum RunNameTypes
        RunID
        StartDate
        Period
        RunTime
    End Enum

    ''' <summary>
    ''' These are Shared, so loading or saving any instance changes them for every instance.
    ''' </summary>
    Public Shared OpenMethod As OpenMethods = OpenMethods.Extern
    Public Shared NameFromDefinition As RunNameTypes = RunNameTypes.RunID

    Public GarveTro As String = ""
    Public MohidGIS As String = ""
    Public MohidPost As String = ""
    Public MohidScheduler As String = ""
    Public TextEditor As String = ""
    ''' <summary>
    ''' By default this is the temp folder, without a trailing separator.
    ''' </summary>
    Public TempDir As String = Path.GetTempPath().TrimEnd(Path.DirectorySeparatorChar)

    Private OptionsFile As String
    ''' <summary>
    ''' Index i ties together the keyword, the field's place in GetValues and SetValues, the label
    ''' and the box, so all six lists must stay in the same order.
    ''' </summary>
    Private Keywords As String() = {"GARVETRO", "MOHID_GIS", "MOHID_POST", "MOHID_SCHEDULER", "TEXT_EDITOR", "TEMP_DIR"}
    Private Boxes(5) As TextBox
    Private ComboOpenMethod As New ComboBox
    Private ComboRunName As New ComboBox

    Public Sub New(ByVal Folder As String)
        OptionsFile = Path.Combine(Folder, "Options.dat")
        If File.Exists(OptionsFile) Then
            Dim Data As New EnterData(OptionsFile)
            ' The current values are passed in as defaults, since GetDataStr leaves a value alone
            ' when its keyword is missing.
            Dim Values As String() = GetValues()
            For i As Integer = 0 To 5
                Data.GetDataStr(Keywords(i), Values(i), 1)
            Next
            SetValues(Values)
            ' The enum goes through GetDataStr's ByRef String parameter. The number that Save
            ' stores is converted back into the enum on return.
            Data.GetDataStr("OPEN_METHOD", OpenMethod, 1)
            Data.GetDataStr("RUN_NAME", NameFromDefinition, 1)
        End If

        Text = "Options"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ' The six rows are 30 pixels apart and end at y 160; the two combo rows and the buttons
        ' follow below them.
        ClientSize = New Size(460, 290)
        Dim Labels As String() = {"Time serie editor", "Bathymetry viewer", "Postprocessor", "Scheduler", "Text editor", "Temporary folder"}
        For i As Integer = 0 To 5
            Controls.Add(New Label With {.Text = Labels(i), .Location = New Point(8, 12 + i * 30), .Size = New Size(120, 20)})
            Boxes(i) = New TextBox With {.Location = New Point(130, 10 + i * 30), .Size = New Size(320, 20)}
            Controls.Add(Boxes(i))
        Next
        Controls.Add(New Label With {.Text = "Open modules with", .Location = New Point(8, 192), .Size = New Size(120, 20)})
        ComboOpenMethod.Items.AddRange(New Object() {"Module dialog", "Text editor"})
        ComboOpenMethod.DropDownStyle = ComboBoxStyle.DropDownList
        ComboOpenMethod.SetBounds(130, 190, 200, 20)
        Controls.Add(ComboOpenMethod)
        Controls.Add(New Label With {.Text = "New run names", .Location = New Point(8, 222), .Size = New Size(120, 20)})
        ComboRunName.Items.AddRange(New Object() {"Run ID", "Start date", "Period", "Run time"})
        ComboRunName.DropDownStyle = ComboBoxStyle.DropDownList
        ComboRunName.SetBounds(130, 220, 200, 20)
        Controls.Add(ComboRunName)
        Dim ButtonOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(290, 255)}
        Dim ButtonCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(375, 255)}
        Controls.Add(ButtonOK)
        Controls.Add(ButtonCancel)
        AcceptButton = ButtonOK
        CancelButton = ButtonCancel
    End Sub

    Private Function GetValues() As String()
        Return New String() {GarveTro, MohidGIS, MohidPost, MohidScheduler, TextEditor, TempDir}
    End Function

    Private Sub SetValues(ByVal Values As String())
        GarveTro = Values(0) : MohidGIS = Values(1) : MohidPost = Values(2)
        MohidScheduler = Values(3) : TextEditor = Values(4) : TempDir = Values(5)
    End Sub

    Private Sub ProjectOptions_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim Values As String() = GetValues()
        For i As Integer = 0 To 5
            Boxes(i).Text = Values(i)
        Next
        ' The enum value is used directly as the item index, which relies on the enum order.
        ComboOpenMethod.SelectedIndex = OpenMethod
        ComboRunName.SelectedIndex = NameFromDefinition
    End Sub

    Private Sub ProjectOptions_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Closing with Cancel or the window's close box keeps the old values and writes nothing.
        If DialogResult <> DialogResult.OK Then Exit Sub
        Dim Values(5) As String
        For i As Integer = 0 To 5
            Values(i) = Boxes(i).Text
        Next
        SetValues(Values)
        OpenMethod = CType(ComboOpenMethod.SelectedIndex, OpenMethods)
        NameFromDefinition = CType(ComboRunName.SelectedIndex, RunNameTypes)
        ' OutData truncates Options.dat, so every setting is rewritten on each save.
        Save()
    End Sub

    Private Sub Save()
        Dim Data As New OutData(OptionsFile)
        Dim Values As String() = GetValues()
        For i As Integer = 0 To 5
            Data.WriteDataLine(Keywords(i), Values(i))
        Next
        ' The enums widen to the Integer overload, so their numbers are stored.
        Data.WriteDataLine("OPEN_METHOD", OpenMethod)
        Data.WriteDataLine("RUN_NAME", NameFromDefinition)
        Data.Finish()
    End Sub

End Class
