''' <summary>
''' The project: its name, folder, file and model program. The dialog names a new project and
''' chooses where it lives; it returns OK only when both are given.
''' </summary>
Public Class Project
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only by the OK button while the folder can be chosen: the folder, then the name, then
    ''' ".moh".
    ''' </summary>
    Public ProjectFile As String
    ''' <summary>Folder of the project file, with its trailing separator.</summary>
    Public ProjectDir As String
    Public ProjectName As String
    Public BatchFile As String = ""
    Public Description As String = ""
    ''' <summary>
    ''' Its text follows the project name each time the dialog is confirmed with OK.
    ''' </summary>
    Public TNode As New myTreeNode(TreeNodeType.Project, 0, 0, "Project")

    Friend WithEvents txtName As New TextBox With {.Location = New Point(110, 12), .Size = New Size(280, 20)}
    ''' <summary>
    ''' Read-only, so the folder changes only through the browse button and is never typed.
    ''' </summary>
    Friend WithEvents txtDir As New TextBox With {.Location = New Point(110, 42), .Size = New Size(250, 20), .ReadOnly = True}
    Friend WithEvents ButtonBrowse As New Button With {.Location = New Point(362, 41), .Size = New Size(28, 22), .Text = "..."}
    Friend WithEvents txtBatchFile As New TextBox With {.Location = New Point(110, 72), .Size = New Size(250, 20)}
    Friend WithEvents ButtonBrowseBatch As New Button With {.Location = New Point(362, 71), .Size = New Size(28, 22), .Text = "..."}
    Friend WithEvents ButtonOK As New Button With {.Location = New Point(230, 108), .Text = "OK"}
    ''' <summary>
    ''' Cancel closes the dialog through its DialogResult without running the OK handler, so the
    ''' public fields keep their old values.
    ''' </summary>
    Friend WithEvents ButtonCancel As New Button With {.Location = New Point(315, 108), .Text = "Cancel", .DialogResult = DialogResult.Cancel}
    Friend FolderBrowser As New FolderBrowserDialog With {.Description = "Folder of the project"}
    Friend OpenBatchFile As New OpenFileDialog With {.Title = "Model program", .Filter = "All Files|*.*"}

    Public Sub New()
        Text = "Project"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(400, 142)
        Controls.Add(New Label With {.Text = "Name", .Location = New Point(8, 15), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Folder", .Location = New Point(8, 45), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Model program", .Location = New Point(8, 75), .AutoSize = True})
        Controls.AddRange(New Control() {txtName, txtDir, ButtonBrowse, txtBatchFile, ButtonBrowseBatch, ButtonOK, ButtonCancel})
        AcceptButton = ButtonOK
        CancelButton = ButtonCancel
    End Sub

    ''' <summary>
    ''' The caller sets these fields before showing the dialog; the boxes only mirror them, and
    ''' Nothing shows as an empty box.
    ''' </summary>
    Private Sub Project_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        txtName.Text = ProjectName
        txtDir.Text = ProjectDir
        txtBatchFile.Text = BatchFile
    End Sub

    Private Sub ButtonBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonBrowse.Click
        If FolderBrowser.ShowDialog(Me) = DialogResult.OK Then txtDir.Text = FolderBrowser.SelectedPath
    End Sub

    Private Sub ButtonBrowseBatch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonBrowseBatch.Click
        If OpenBatchFile.ShowDialog(Me) = DialogResult.OK Then txtBatchFile.Text = OpenBatchFile.FileName
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        ' A name made only of spaces counts as empty. Leaving without setting DialogResult keeps
        ' the modal dialog open for correction.
        If txtName.Text.Trim() = "" OrElse txtDir.Text = "" Then
            MsgBox("Give the project a name and a folder", vbOKOnly + vbExclamation, "Project")
            Exit Sub
        End If
        ProjectName = txtName.Text.Trim()
        BatchFile = txtBatchFile.Text
        ' With the browse button disabled, the folder, file and description are kept and only the
        ' name, model program and node text change, so ProjectFile keeps the old name.
        If ButtonBrowse.Enabled Then
            ProjectDir = txtDir.Text
            ' Example: folder "C:\Work" becomes "C:\Work\", and name "Bay" then gives
            ' "C:\Work\Bay.moh".
            If Not ProjectDir.EndsWith("\") And Not ProjectDir.EndsWith("/") Then ProjectDir &= IO.Path.DirectorySeparatorChar
            ProjectFile = ProjectDir & ProjectName & ".moh"
            Description = ""
        End If
        TNode.Text = ProjectName
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Re-enabling here lets the next showing choose a folder again unless the caller disables it
    ''' first.
    ''' </summary>
    Private Sub Project_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Properties disables the folder for one showing only.
        ButtonBrowse.Enabled = True
    End Sub

End Class
