''' <summary>
''' A file name box with a browse button. FileChanged is raised when the user picks a file.
''' </summary>
Public Class ReadFile
    Inherits UserControl

    Public Event FileChanged(ByVal sender As Object, ByVal e As EventArgs)

    Public FileFilter As String = "All Files|*.*"
    Public FileID As String = ""
    Public NewFileDefaultName As String = ""
    Public NewFile As Boolean

    ''' <summary>
    ''' The box is read-only, so the name changes only through the browse button or the File
    ''' property.
    ''' </summary>
    Private Box As New TextBox With {.Dock = DockStyle.Fill, .ReadOnly = True}
    Friend ButtonBrowse As New Button With {.Dock = DockStyle.Right, .Width = 30, .Text = "..."}
    Friend OpenDialog As New OpenFileDialog
    Friend SaveDialog As New SaveFileDialog

    Public Sub New()
        ' The Fill box is added before the Right button, so the button is docked first and the box
        ' takes the remaining width.
        Controls.Add(Box)
        Controls.Add(ButtonBrowse)
        AddHandler ButtonBrowse.Click, AddressOf ButtonBrowse_Click
    End Sub

    Public Property File() As String
        Get
            Return Box.Text
        End Get
        Set(ByVal Value As String)
            Box.Text = Value
        End Set
    End Property

    Private Sub ButtonBrowse_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim Dialog As FileDialog = OpenDialog
        ' NewFile switches to the save dialog, preset with NewFileDefaultName; otherwise the open
        ' dialog is used.
        If NewFile Then
            Dialog = SaveDialog
            Dialog.FileName = NewFileDefaultName
        End If
        Dialog.Filter = FileFilter
        Dialog.Title = FileID
        ' Cancel leaves File unchanged and raises nothing. Setting File from code never raises
        ' FileChanged.
        If Dialog.ShowDialog(Me) = DialogResult.OK Then
            File = Dialog.FileName
            RaiseEvent FileChanged(Me, EventArgs.Empty)
        End If
    End Sub

End Class
