''' <summary>Asks whether deleting a simulation or run also deletes its files and folders.</summary>
Public Class RemoveItems
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both boxes start unticked and are independent of each other. The dialog acts on neither, so
    ''' their Checked values are simply left to be read once ShowDialog has returned.
    ''' </summary>
    Friend WithEvents chkDeleteFiles As New CheckBox With {.Location = New Point(12, 12), .Size = New Size(260, 20), .Text = "Delete data and result files"}
    Friend WithEvents chkDeleteDir As New CheckBox With {.Location = New Point(12, 40), .Size = New Size(260, 20), .Text = "Delete folders"}
    ''' <summary>
    ''' Setting DialogResult on the button makes a click close the modal dialog and return OK from
    ''' ShowDialog, with no Click handler needed. btnCancel does the same with Cancel.
    ''' </summary>
    Friend WithEvents btnOK As New Button With {.Location = New Point(110, 72), .Text = "OK", .DialogResult = DialogResult.OK}
    Friend WithEvents btnCancel As New Button With {.Location = New Point(195, 72), .Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Delete"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(280, 105)
        Controls.AddRange(New Control() {chkDeleteFiles, chkDeleteDir, btnOK, btnCancel})
        ' Enter presses OK and Escape presses Cancel, so both keys end the dialog with the
        ' buttons' results.
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

End Class

''' <summary>
''' Same behaviour as TimeSeriesToExport, with checked rows of three columns: image settings file,
''' DSD file and destination folder.
''' </summary>
Public Class ImagesToCreate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each row is one job: the item text is the image settings path, and its two subitems are the
    ''' DSD path and the destination folder, in column order. Rows are added ticked, and CheckBoxes
    ''' lets the user untick one without removing it.
    ''' </summary>
    Friend WithEvents ListView1 As New ListView With {.Location = New Point(8, 16), .Size = New Size(456, 120), .View = View.Details, .CheckBoxes = True, .FullRowSelect = True, .GridLines = True}
    Friend WithEvents btnClearAll As New Button With {.Location = New Point(8, 144), .Text = "Clear All"}
    Friend WithEvents btnClear As New Button With {.Location = New Point(100, 144), .Text = "Clear"}
    Friend WithEvents btnAdd As New Button With {.Location = New Point(384, 144), .Text = "Add..."}
    Friend WithEvents btnOK As New Button With {.Location = New Point(160, 184), .Text = "OK", .DialogResult = DialogResult.OK}
    Friend WithEvents btnCancel As New Button With {.Location = New Point(240, 184), .Text = "Cancel", .DialogResult = DialogResult.Cancel}
    ''' <summary>
    ''' The three dialogs are kept as fields, so each reopens with the file name or folder chosen
    ''' last time.
    ''' </summary>
    Friend OpenIMS As New OpenFileDialog With {.Title = "Select Image Settings...", .Filter = "Image Settings|*.ims|All Files|*.*"}
    Friend OpenDSD As New OpenFileDialog With {.Title = "Select DSD File...", .Filter = "DSD Files|*.dsd|All Files|*.*"}
    Friend DestDir As New FolderBrowserDialog With {.Description = "Destination folder"}

    Public Sub New()
        Text = "ImagesToCreate"
        FormBorderStyle = FormBorderStyle.FixedSingle
        ClientSize = New Size(474, 215)
        ListView1.Columns.Add("Image Settings File", 150)
        ListView1.Columns.Add("DSD File", 150)
        ListView1.Columns.Add("Destination Folder", 150)
        Controls.AddRange(New Control() {ListView1, btnClearAll, btnClear, btnAdd, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' AndAlso stops at the first dialog that is not confirmed. Cancelling the IMS picker skips
        ' the other two, and cancelling any of the three adds no row, so a row never has an empty
        ' cell.
        If OpenIMS.ShowDialog() = DialogResult.OK AndAlso OpenDSD.ShowDialog() = DialogResult.OK AndAlso DestDir.ShowDialog() = DialogResult.OK Then
            Dim item As New ListViewItem(OpenIMS.FileName)
            item.SubItems.Add(OpenDSD.FileName)
            item.SubItems.Add(DestDir.SelectedPath)
            item.Checked = True
            ListView1.Items.Add(item)
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Removes the highlighted rows, not the ticked ones, so a row that is ticked but not
        ' selected stays.
        For Each item As ListViewItem In ListView1.SelectedItems
            item.Remove()
        Next
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        ' Items.Clear empties the rows but keeps the three columns set up in the constructor.
        ListView1.Items.Clear()
    End Sub

End Class

''' <summary>TimeSeriesToCreate's list, for tidal chart settings files.</summary>
Public Class TidalChartsToCreate
    Inherits TimeSeriesToCreate

    Public Sub New()
        Text = "TidalChartsToCreate"
        ' ColChart and OpenTSS belong to TimeSeriesToCreate. Only the header, the dialog title and
        ' the filter change, and this filter offers all files with no extension of its own.
        ColChart.Text = "Tidal Chart Definition File"
        OpenTSS.Title = "Select Tidal Chart Settings..."
        OpenTSS.Filter = "All Files|*.*"
    End Sub

End Class

''' <summary>Shown while the main window loads; closes itself.</summary>
Public Class Splash
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is a Windows Forms timer, whose Tick runs on the form's own thread, so the handler can
    ''' call Close directly.
    ''' </summary>
    Private WithEvents CloseTimer As New Timer With {.Interval = 1500}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(300, 100)
        Controls.Add(New Label With {.Text = "LanvaNia", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font(Font.FontFamily, 18)})
        CloseTimer.Start()
    End Sub

    Private Sub CloseTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles CloseTimer.Tick
        ' Stopping first makes the handler run once; without it the timer would keep ticking every
        ' 1.5 s after the form has closed.
        CloseTimer.Stop()
        Close()
    End Sub

End Class

''' <summary>The About box.</summary>
Public Class About
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Text = "About LanvaNia"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(300, 110)
        ' The version comes from the running assembly's metadata, and ToString gives all four
        ' parts, such as 1.2.0.0.
        Dim Version As Version = Reflection.Assembly.GetExecutingAssembly().GetName().Version
        Controls.Add(New Label With {.Text = "LanvaNia " & Version.ToString(), .Location = New Point(12, 20), .AutoSize = True})
        Dim ButtonOK As New Button With {.Text = "OK", .Location = New Point(210, 75), .DialogResult = DialogResult.OK}
        Controls.Add(ButtonOK)
        AcceptButton = ButtonOK
    End Sub

End Class

''' <summary>Output times of a module: time series interval and HDF first instant and interval.</summary>
Public Class OutputOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hydrodynamic reads these boxes directly: its ReadDataFile fills them from DT_OUTPUT_TIME and
    ''' from OUTPUT_TIME split at the first space, and WriteDataFile writes them back.
    ''' </summary>
    Friend WithEvents txtDTOutputTime As New TextBox With {.Location = New Point(160, 12), .Size = New Size(100, 20), .Text = "3600"}
    Friend WithEvents txtHDFFirst As New TextBox With {.Location = New Point(160, 42), .Size = New Size(100, 20), .Text = "0"}
    Friend WithEvents txtHDFDT As New TextBox With {.Location = New Point(160, 72), .Size = New Size(100, 20), .Text = "3600"}

    Public Sub New()
        Text = "Output Options"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(275, 140)
        Dim Labels As String() = {"Time series DT (s)", "HDF first output (s)", "HDF output DT (s)"}
        For i As Integer = 0 To 2
            ' Each label sits 3 px below its box: for i = 0, 1 and 2 the label tops are 15, 45 and
            ' 75, against boxes at 12, 42 and 72.
            Controls.Add(New Label With {.Text = Labels(i), .Location = New Point(8, 15 + 30 * i), .AutoSize = True})
        Next
        Dim ButtonOK As New Button With {.Text = "OK", .Location = New Point(185, 105), .DialogResult = DialogResult.OK}
        ' There is no Cancel button, and Hydrodynamic's handler ignores the result, so whatever is
        ' typed stays in the boxes even if the dialog is closed from the title bar.
        Controls.AddRange(New Control() {txtDTOutputTime, txtHDFFirst, txtHDFDT, ButtonOK})
        AcceptButton = ButtonOK
    End Sub

End Class

''' <summary>How a matrix (porosity) is filled: old values, a constant, layers, boxes or a file.</summary>
Public Class FillMatrix
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All five radio buttons sit directly on the form, so they form one group and ticking one
    ''' unticks the rest.
    ''' </summary>
    Friend WithEvents RadioOld As New RadioButton With {.Location = New Point(8, 8), .Size = New Size(200, 20), .Text = "Keep old values"}
    Friend WithEvents RadioConstant As New RadioButton With {.Location = New Point(8, 34), .Size = New Size(200, 20), .Text = "Constant", .Checked = True}
    Friend WithEvents RadioLayers As New RadioButton With {.Location = New Point(8, 60), .Size = New Size(90, 20), .Text = "Layers"}
    Friend WithEvents RadioBoxes As New RadioButton With {.Location = New Point(8, 112), .Size = New Size(90, 20), .Text = "Boxes"}
    Friend WithEvents RadioFile As New RadioButton With {.Location = New Point(8, 164), .Size = New Size(90, 20), .Text = "File"}
    ''' <summary>
    ''' The constant runs from NumericUpDown's default Minimum of 0 up to 1,000,000 with four
    ''' decimals, so a negative value can't be entered.
    ''' </summary>
    Friend WithEvents DefaultValue As New NumericUpDown With {.Location = New Point(210, 34), .Size = New Size(90, 20), .DecimalPlaces = 4, .Increment = 0.01D, .Maximum = 1000000}
    ''' <summary>
    ''' Layers and Boxes each take a file box on the radio's row and a values box below it (60/86
    ''' and 112/138), while File takes one box at 164.
    ''' </summary>
    Friend WithEvents txtLayersFile As New TextBox With {.Location = New Point(100, 60), .Size = New Size(200, 20)}
    Friend WithEvents txtLayersValues As New TextBox With {.Location = New Point(100, 86), .Size = New Size(200, 20)}
    Friend WithEvents txtBoxesFile As New TextBox With {.Location = New Point(100, 112), .Size = New Size(200, 20)}
    Friend WithEvents txtBoxesValues As New TextBox With {.Location = New Point(100, 138), .Size = New Size(200, 20)}
    Friend WithEvents txtFile As New TextBox With {.Location = New Point(100, 164), .Size = New Size(200, 20)}

    Public Sub New()
        Text = "Fill Matrix"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(310, 230)
        Dim ButtonOK As New Button With {.Text = "OK", .Location = New Point(225, 197), .DialogResult = DialogResult.OK}
        ' No handlers are attached, so every text box stays enabled whichever option is ticked.
        Controls.AddRange(New Control() {RadioOld, RadioConstant, RadioLayers, RadioBoxes, RadioFile, DefaultValue, txtLayersFile, txtLayersValues, txtBoxesFile, txtBoxesValues, txtFile, ButtonOK})
        AcceptButton = ButtonOK
    End Sub

End Class
