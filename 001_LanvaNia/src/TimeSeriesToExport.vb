''' <summary>
''' Two forms with the same code each keep a ListView of file paths picked through the OpenTSS
''' dialog, one in TimeSeriesToExport and one in TimeSeriesToCreate. Add appends the chosen path as
''' a new row, Clear drops the selected rows, and Clear All empties the list.
''' </summary>
Public Class TimeSeriesToExport

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Only an OK result adds a row, so cancelling leaves the list unchanged. The same path can
        ' be added more than once.
        If OpenTSS.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim item As ListViewItem
            item = New ListViewItem
            item.Text = OpenTSS.FileName
            ListView1.Items.Add(item)
        End If
    End Sub

    ''' <summary>
    ''' Acts only on selected rows; with nothing selected the list stays as it is.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Dim item As ListViewItem
        For Each item In ListView1.SelectedItems
            item.Remove()
        Next

    End Sub

    ''' <summary>
    ''' Empties every row, whatever is selected.
    ''' </summary>
    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        ListView1.Items.Clear()

    End Sub

End Class

#Region "Create"
''' <summary>
''' Works like TimeSeriesToExport, for the create form's list.
''' </summary>
Public Class TimeSeriesToCreate

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Cancelling the dialog adds nothing; an OK adds the full path as a row, duplicates
        ' included.
        If OpenTSS.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim item As ListViewItem
            item = New ListViewItem
            item.Text = OpenTSS.FileName
            ListView1.Items.Add(item)
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Dim item As ListViewItem
        For Each item In ListView1.SelectedItems
            item.Remove()
        Next
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        ListView1.Items.Clear()
    End Sub

End Class
#End Region
