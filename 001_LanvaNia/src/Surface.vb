''' <summary>
''' Loads a data file of surface properties into SurfaceProperty dialogs, lets the user add, edit
''' and remove them, and writes them back when OK is pressed. Surface_Load empties the collection,
''' then fills it through ReadDataFile: one SurfaceProperty per
''' &lt;beginproperty&gt;…&lt;endproperty&gt; block, plus the top-level RUGOSITY value in
''' txtRugosity. SurfaceProperties is the state every handler shares. Update_ListBox rebuilds
''' ListBox1 from it in collection order, so list index i is collection item i + 1. ButtonOK_Click
''' saves through WriteDataFile, which uses the keywords and branch order that ReadDataFile expects,
''' so a saved file reads back into the same settings.
''' </summary>
Public Class Surface
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Path read on Load and rewritten on OK; only the constructor that takes a path sets it.
    ''' </summary>
    Dim Datafile As String
    ''' <summary>
    ''' Each SurfaceProperty form is both the editor and the stored record for one property. The
    ''' Collection is 1-based, and this form disposes an item whenever it removes it.
    ''' </summary>
    Dim SurfaceProperties As New Collection

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' The parameterless constructor leaves Datafile unset; this one gives the form the file to
    ''' read on Load and write on OK.
    ''' </summary>
    Public Sub New(ByVal lDataFile As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Datafile = lDataFile

    End Sub

    ''' <summary>
    ''' The new property takes its name from the combo box text. If any listed property already has
    ''' that name, the candidate is disposed before it is ever shown. Only a dialog closed with OK
    ''' is kept; a cancelled one is disposed, because nothing else refers to it.
    ''' </summary>
    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        Dim SurfaceProperty2Add As New SurfaceProperty
        SurfaceProperty2Add.txtName.Text = ComboBox1.Text
        Dim AProperty As SurfaceProperty
        For Each AProperty In SurfaceProperties
            If AProperty.txtName.Text = ComboBox1.Text Then
                MsgBox("Property " & ComboBox1.Text & " exists already", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Error")
                SurfaceProperty2Add.Dispose()
                Exit Sub
            End If
        Next AProperty
        If SurfaceProperty2Add.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            SurfaceProperties.Add(SurfaceProperty2Add)
        Else
            SurfaceProperty2Add.Dispose()
        End If
        ' Refreshes even after a cancel, which also moves the selection back to the first entry.
        Update_ListBox()
    End Sub

    Private Sub Surface_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load is raised on every ShowDialog under Mono: the list is emptied before the file is
        ' read again.
        ButtonClearAll_Click(sender, e)
        ' Any exception from reading is caught and reported. The form still opens with whatever
        ' properties were added before the failure.
        Try
            ReadDataFile()
        Catch ex As Exception
            MsgBox("Error Reading " & Datafile, MsgBoxStyle.Critical, "Error")
        End Try
        ' Starts the combo box on its first entry, which ButtonAdd then offers as the default
        ' name.
        ComboBox1.Text = ComboBox1.Items(0)
        Update_ListBox()
    End Sub

    ''' <summary>
    ''' Reopens the dialog of the property whose name matches the selected entry. Edits are kept
    ''' inside that SurfaceProperty and reach the file only through WriteDataFile. Returns at once
    ''' when nothing is selected.
    ''' </summary>
    Private Sub ButtonEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Dim AProperty As SurfaceProperty
        For Each AProperty In SurfaceProperties
            If ListBox1.Items(ListBox1.SelectedIndex) = AProperty.txtName.Text Then
                AProperty.ShowDialog(Me)
            End If
        Next AProperty
    End Sub

    ''' <summary>
    ''' Rebuilds the list in the collection's enumeration order, which is what lets the other
    ''' handlers map SelectedIndex to a collection position.
    ''' </summary>
    Private Sub Update_ListBox()
        ListBox1.Items.Clear()
        Dim ASurfaceProperty As SurfaceProperty
        For Each ASurfaceProperty In SurfaceProperties
            ListBox1.Items.Add(ASurfaceProperty.txtName.Text)
        Next ASurfaceProperty
        ' With an empty collection, the buttons that act on a selection are disabled, so Edit and
        ' Clear can't run with SelectedIndex at -1. Otherwise the first entry is selected.
        If (ListBox1.Items.Count = 0) Then
            ButtonEdit.Enabled = False
            ButtonClear.Enabled = False
            ButtonClearAll.Enabled = False
        Else
            ButtonEdit.Enabled = True
            ButtonClear.Enabled = True
            ButtonClearAll.Enabled = True
            ListBox1.SelectedIndex = 0
        End If
    End Sub

    Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        Dim AProperty As SurfaceProperty
        For Each AProperty In SurfaceProperties
            If ListBox1.Items(ListBox1.SelectedIndex) = AProperty.txtName.Text Then
                ' SelectedIndex is zero-based and the Collection is one-based, so the third list
                ' entry (index 2) is removed as collection item 3.
                SurfaceProperties.Remove(ListBox1.SelectedIndex + 1)
                AProperty.Dispose()
            End If
        Next AProperty
        Update_ListBox()
    End Sub

    Private Sub ButtonClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearAll.Click
        Dim index As Integer
        ' Count is read once, when the loop starts. With 3 items the body runs three times, each
        ' time disposing and removing the current first item until none remain; with 0 items it
        ' doesn't run. Load calls this directly to start from an empty list.
        For index = 1 To SurfaceProperties.Count
            CType(SurfaceProperties(1), SurfaceProperty).Dispose()
            SurfaceProperties.Remove(1)
        Next
        Update_ListBox()
    End Sub

    ''' <summary>
    ''' A double-click acts exactly like the Edit button.
    ''' </summary>
    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        ButtonEdit_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Writes RUGOSITY, then one block per property in list order, then calls Finish. Each block's
    ''' keywords follow the dialog's radio and check states, so only the settings that apply are
    ''' written.
    ''' </summary>
    Private Sub WriteDataFile()
        Dim DataFileOUT As Mohid_Base.OutData

        ' Any existing file at Datafile is deleted before the writer is created for that path.
        If IO.File.Exists(Datafile) Then
            IO.File.Delete(Datafile)
        End If
        DataFileOUT = New Mohid_Base.OutData(Datafile)
        'Write rugosity
        DataFileOUT.WriteDataLine("RUGOSITY", txtRugosity.Text)
        Dim ASurfaceProperty As SurfaceProperty
        For Each ASurfaceProperty In SurfaceProperties
            DataFileOUT.WriteDataLine("<beginproperty>")
            With ASurfaceProperty
                DataFileOUT.WriteDataLine("NAME", .txtName.Text)
                DataFileOUT.WriteDataLine("UNITS", .ComboBoxUnits.Text)
                DataFileOUT.WriteDataLine("DESCRIPTION", .txtDescription.Text)
                'time conditions
                If .RadioTimeConstant.Checked Then
                    DataFileOUT.WriteDataLine("IN_TIME", "CONSTANT")
                Else
                    DataFileOUT.WriteDataLine("IN_TIME", "VARIABLE")
                End If
                'space conditions
                If .RadioSpaceConstant.Checked Then
                    DataFileOUT.WriteDataLine("IN_SPACE", "CONSTANT")
                ElseIf .RadioSpaceBox.Checked Then
                    DataFileOUT.WriteDataLine("IN_SPACE", "BOXES")
                Else
                    DataFileOUT.WriteDataLine("IN_SPACE", "FILE")
                End If
                'value conditions
                If .RadioDim1D.Checked Then
                    DataFileOUT.WriteDataLine("DIMENSION", "1")
                    DataFileOUT.WriteDataLine("DEFAULTVALUE", .txtDefault1.Text)
                Else
                    ' In 2D both default values go on one line, joined by a single space;
                    ' ReadDataFile splits them again at the first space.
                    DataFileOUT.WriteDataLine("DIMENSION", "2")
                    DataFileOUT.WriteDataLine("DEFAULTVALUE", .txtDefault1.Text & " " & .txtDefault2.Text)
                End If
                'need for random component
                If .chkUseRandom.Checked Then
                    ' The keyword appears only when the box is checked, and ReadDataFile uses its
                    ' presence to restore the check.
                    DataFileOUT.WriteDataLine("RANDOM_COMPONENT", .txtRandomComponent.Text)
                End If
                'force time series
                DataFileOUT.WriteDataLine("TIME_SERIE", .chkTimeSerie.Checked)
                'variable time, must write the source of the information
                If .RadioTimeVariable.Checked Then
                    If .RadioSourceModel.Checked Then
                        DataFileOUT.WriteDataLine("MAIN_SOURCE", "MODEL")
                    Else
                        DataFileOUT.WriteDataLine("MAIN_SOURCE", "FILE")
                        DataFileOUT.WriteDataLine("FILENAME", .txtSourceFile.Text)
                        'file format
                        If .RadioFileASCII.Checked Then
                            DataFileOUT.WriteDataLine("FILE_FORMAT", "ASCII_COL")
                            If .RadioDim1D.Checked Then
                                DataFileOUT.WriteDataLine("DATA_COLUMN", .txtDataColumn1.Text)
                            Else
                                DataFileOUT.WriteDataLine("DATA_COLUMN_X", .txtDataColumn1.Text)
                                DataFileOUT.WriteDataLine("DATA_COLUMN_Y", .txtDataColumn2.Text)
                            End If
                        Else
                            DataFileOUT.WriteDataLine("FILE_FORMAT", "EU_CENTER")

                        End If
                    End If
                ElseIf .RadioSpaceBox.Checked Then
                    DataFileOUT.WriteDataLine("FILENAME", .txtFileName.Text)
                    If .RadioDim1D.Checked Then
                        DataFileOUT.WriteDataLine("BOXESVALUE", .txtBoxesValue1.Text)
                    Else
                        DataFileOUT.WriteDataLine("BOXESVALUE_X", .txtBoxesValue1.Text)
                        DataFileOUT.WriteDataLine("BOXESVALUE_Y", .txtBoxesValue2.Text)
                    End If
                ElseIf .RadioSpaceFile.Checked Then
                    DataFileOUT.WriteDataLine("FILENAME", .txtFileName.Text)
                End If
                'Statistics
                If .chkStatistic.Checked Then
                    DataFileOUT.WriteDataLine("STATISTICS", "1")
                    DataFileOUT.WriteDataLine("STATISTICS_FILE", .txtStatisticsFile.Text)
                End If
                'Outputtime
                If .chkHDF.Checked Then
                    ' First instant and step share one line, separated by a space, and are split
                    ' apart on read.
                    DataFileOUT.WriteDataLine("OUTPUT_TIME", .txtFirstInstant.Text & " " & .txtDTInstant.Text)
                End If
                ' Ramp up
                If .chkUseRamp.Checked Then
                    DataFileOUT.WriteDataLine("RAMP", .chkUseRamp.Checked)
                    DataFileOUT.WriteDataLine("RAMP_PERIOD", .txtRampPeridos.Text)
                    ' Any unit text other than "InertialPeriods" is written as "2", which
                    ' ReadDataFile turns back into "Seconds".
                    If .ComboBoxRampUnits.Text = "InertialPeriods" Then
                        DataFileOUT.WriteDataLine("RAMP_PERIOD_UNITS", "1")
                    Else
                        DataFileOUT.WriteDataLine("RAMP_PERIOD_UNITS", "2")
                    End If
                End If
            End With
            DataFileOUT.WriteDataLine("<endproperty>")
        Next ASurfaceProperty
        DataFileOUT.Finish()
    End Sub
    ''' <summary>
    ''' Reads RUGOSITY, then calls ExtractBlockFromBuffer until Flag comes back False. Each block
    ''' found becomes a new SurfaceProperty appended to the collection. If the file is missing, the
    ''' user gets a message and the collection is left untouched.
    ''' </summary>
    Private Sub ReadDataFile()
        Dim DataFileIn As Mohid_Base.EnterData
        Dim aux As String
        Dim Flag As Boolean
        Dim FromFile As Integer

        If IO.File.Exists(Datafile) = False Then
            MsgBox("Datafile " & Datafile & " does not exist!", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If

        DataFileIn = New Mohid_Base.EnterData(Datafile)

        aux = ""
        DataFileIn.GetDataStr("RUGOSITY", txtRugosity.Text, 1, 0)
        Do
            DataFileIn.ExtractBlockFromBuffer("<beginproperty>", "<endproperty>", Flag)
            If Flag Then
                Dim NewProperty As New SurfaceProperty
                With NewProperty
                    DataFileIn.GetDataStr("NAME", .txtName.Text, 2, 0)
                    DataFileIn.GetDataStr("UNITS", .ComboBoxUnits.Text, 2, 0)
                    DataFileIn.GetDataStr("DESCRIPTION", .txtDescription.Text, 2, 0)
                    'time conditions
                    DataFileIn.GetDataStr("IN_TIME", aux, 2, 0)
                    ' Any IN_TIME value other than CONSTANT, including a missing one, selects
                    ' variable time.
                    If aux = "CONSTANT" Then
                        .RadioTimeConstant.Checked = True
                    Else
                        .RadioTimeVariable.Checked = True
                    End If
                    'space conditions
                    DataFileIn.GetDataStr("IN_SPACE", aux, 2, 0)
                    ' Any value other than CONSTANT or BOXES selects space from file.
                    If aux = "CONSTANT" Then
                        .RadioSpaceConstant.Checked = True
                    ElseIf aux = "BOXES" Then
                        .RadioSpaceBox.Checked = True
                    Else
                        .RadioSpaceFile.Checked = True
                    End If
                    'value conditions
                    DataFileIn.GetDataStr("DIMENSION", aux, 2, 0)
                    ' Any DIMENSION other than "1" selects 2D.
                    If aux = "1" Then
                        .RadioDim1D.Checked = True
                        DataFileIn.GetDataStr("DEFAULTVALUE", .txtDefault1.Text, 2, 0)
                    Else
                        .RadioDim2D.Checked = True
                        DataFileIn.GetDataStr("DEFAULTVALUE", aux, 2, 0)
                        ' Appending a space makes IndexOf find a break even for a single value.
                        ' "0.5 1.2" gives index 3, so the fields become "0.5" and "1.2". "0.5"
                        ' alone also gives index 3: the first field is "0.5" and the second is
                        ' empty.
                        .txtDefault1.Text = aux.Substring(0, (aux & " ").IndexOf(" "))
                        .txtDefault2.Text = Trim(aux.Substring((aux & " ").IndexOf(" ")))
                    End If
                    'need for random component
                    DataFileIn.GetDataStr("RANDOM_COMPONENT", aux, 2, FromFile)
                    ' A FromFile of 1 is treated as the keyword having been present in the block;
                    ' the random component is switched on only then.
                    If FromFile = 1 Then
                        .chkUseRandom.Checked = True
                        .txtRandomComponent.Text = aux
                    Else
                        .chkUseRandom.Checked = False
                    End If
                    'force time series output
                    DataFileIn.GetDataLog("TIME_SERIE", .chkTimeSerie.Checked, 2, 0)
                    'variable time, must read the source of the information
                    If .RadioTimeVariable.Checked Then
                        DataFileIn.GetDataStr("MAIN_SOURCE", aux, 2, FromFile)
                        If aux = "MODEL" Then
                            .RadioSourceModel.Checked = True
                        Else
                            .RadioSourceFile.Checked = True
                            DataFileIn.GetDataStr("FILENAME", .txtSourceFile.Text, 2, FromFile)
                            'file format
                            DataFileIn.GetDataStr("FILE_FORMAT", aux, 2, FromFile)
                            If aux = "ASCII_COL" Then
                                .RadioFileASCII.Checked = True
                                If .RadioDim1D.Checked Then
                                    DataFileIn.GetDataStr("DATA_COLUMN", .txtDataColumn1.Text, 2, FromFile)
                                Else
                                    DataFileIn.GetDataStr("DATA_COLUMN_X", .txtDataColumn1.Text, 2, FromFile)
                                    DataFileIn.GetDataStr("DATA_COLUMN_Y", .txtDataColumn2.Text, 2, FromFile)
                                End If
                            Else
                                .RadioFileEU.Checked = True
                            End If
                        End If
                    ElseIf .RadioSpaceBox.Checked Then
                        DataFileIn.GetDataStr("FILENAME", .txtFileName.Text, 2, FromFile)
                        If .RadioDim1D.Checked Then
                            DataFileIn.GetDataStr("BOXESVALUE", .txtBoxesValue1.Text, 2, FromFile)
                        Else
                            DataFileIn.GetDataStr("BOXESVALUE_X", .txtBoxesValue1.Text, 2, FromFile)
                            DataFileIn.GetDataStr("BOXESVALUE_Y", .txtBoxesValue2.Text, 2, FromFile)
                        End If
                    ElseIf .RadioSpaceFile.Checked Then
                        DataFileIn.GetDataStr("FILENAME", .txtFileName.Text, 2, FromFile)
                    End If
                    'Statistic
                    DataFileIn.GetDataLog("STATISTICS", .chkStatistic.Checked, 2, FromFile)
                    If .chkStatistic.Checked Then
                        DataFileIn.GetDataStr("STATISTICS_FILE", .txtStatisticsFile.Text, 2, FromFile)
                    End If
                    'Outputtime
                    DataFileIn.GetDataStr("OUTPUT_TIME", aux, 2, FromFile)
                    ' Same presence test and split as above: "0 3600" fills the first instant with
                    ' "0" and the step with "3600".
                    If FromFile = 1 Then
                        .chkHDF.Checked = True
                        .txtFirstInstant.Text = aux.Substring(0, (aux & " ").IndexOf(" "))
                        .txtDTInstant.Text = Trim(aux.Substring((aux & " ").IndexOf(" ")))
                    Else
                        .chkHDF.Checked = False
                    End If
                    ' ramp up
                    DataFileIn.GetDataLog("RAMP", .chkUseRamp.Checked, 2, FromFile)
                    If .chkUseRamp.Checked Then
                        DataFileIn.GetDataStr("RAMP_PERIOD", .txtRampPeridos.Text, 2, FromFile)
                        DataFileIn.GetDataStr("RAMP_PERIOD_UNITS", aux, 2, FromFile)
                        ' "1" maps to InertialPeriods and any other value to Seconds, the reverse
                        ' of the mapping in WriteDataFile.
                        If aux = "1" Then
                            .ComboBoxRampUnits.Text = "InertialPeriods"
                        Else
                            .ComboBoxRampUnits.Text = "Seconds"
                        End If
                    End If

                End With
                ' The property is added even if some keywords were absent. Fields that weren't
                ' read keep the values the new SurfaceProperty started with.
                SurfaceProperties.Add(NewProperty)
            End If
        Loop Until (Flag = False)

    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' The button's DialogResult of OK closes the form; the properties stay listed until the
        ' next Load, so Closing may come first (as under Mono).
        WriteDataFile()
    End Sub
End Class
