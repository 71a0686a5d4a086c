' Runs a Windows Forms window that opens time series files, lists them in a tree and charts the
' properties checked in each series' dialog. Files arrive from the command line, the Open dialog,
' shell drag and drop, or a window message that points at a temp data file, and every route ends
' in AddNewTimeSerie. Each loaded TimeSerie is stored in TimeSeriesList keyed by its tree node
' text, and the tree, the property lists, editing and removal all find a series by matching that
' text, so node texts must stay unique. Graphic reads the same collection to build an OWC10
' scatter-line chart.
Option Strict Off
Option Explicit On 
Imports Mohid_Base
Public Class TimeSerieEditor
    Implements IMessageFilter

    ''' <summary>
    ''' Holds the loaded TimeSerie objects. Each is keyed by its node text, and a VB Collection
    ''' rejects a duplicate key, case-insensitively.
    ''' </summary>
    Private TimeSeriesList As New Collection
    ''' <summary>
    ''' Counts successful loads. It is used only to make a duplicate node name unique, so it never
    ''' decreases when a series is removed.
    ''' </summary>
    Private TimeSerieID As Integer

    'Windows Messages
    Private WM_ADD_TS_FILE As Int32 = 49701
    ''' <summary>
    ''' Message the shell sends to a window registered through DragAcceptFiles when files are
    ''' dropped on it. It is caught in PreFilterMessage.
    ''' </summary>
    Public Const WM_DROPFILES As Int32 = &H233
    Private Declare Function DragAcceptFiles Lib "shell32.dll" (ByVal hwnd As IntPtr, ByVal accept As Boolean) As Long
    'Drag and Drop functions for files
    Private Declare Function DragQueryFile Lib "shell32.dll" Alias "DragQueryFile" (ByVal hdrop As IntPtr, ByVal ifile As Integer, ByVal fname As System.Text.StringBuilder, ByVal fnsize As Integer) As Integer
    Private Declare Sub DragFinish Lib "Shell32.dll" (ByVal hdrop As IntPtr)


    ''' <summary>
    ''' Shared options built from the startup folder. WndProc takes the temp directory of its data
    ''' file from here.
    ''' </summary>
    Public Shared lOptions As New ProjectOptions(Application.StartupPath)

    ''' <summary>
    ''' The message filter is installed before the command line is read. DragAcceptFiles needs
    ''' Me.Handle, which creates the window handle early.
    ''' </summary>
    Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'ADD Message pump filter
        Application.AddMessageFilter(Me)
        'Enable drag and drop
        Call DragAcceptFiles(Me.Handle, True)


        'Set initial configuration
        TimeSerieID = 0
        ' A file given on the command line is loaded during construction, so its modal dialog
        ' opens before Application.Run shows the main window.
        ReadCommandLine()

    End Sub

    ''' <summary>
    ''' Single-threaded apartment is needed for the COM chart control and for OLE drag and drop.
    ''' </summary>
    <STAThread()> _
    Shared Sub Main()
        Application.Run(New TimeSerieEditor())
    End Sub

    ''' <summary>
    ''' Treats the whole argument string as one file name. Several unquoted arguments are therefore
    ''' passed on as a single path.
    ''' </summary>
    Private Sub ReadCommandLine()
        Dim CmdLine As String
        CmdLine = Command()

        If CmdLine <> vbNullString Then

            ' When the string contains a quote, the first and last characters are dropped. For
            ' example, "C:\a b\x.srw" with its quotes becomes C:\a b\x.srw.
            If InStr(CmdLine, Chr(34)) Then
                CmdLine = CmdLine.Remove(0, 1)
                CmdLine = CmdLine.Remove(Len(CmdLine) - 1, 1)
                AddNewTimeSerie(CmdLine)
            Else
                AddNewTimeSerie(CmdLine)
            End If

        End If

    End Sub

    'MANAGEMENT FUNCTIONS

    Private Sub AddNewTimeSerie(ByVal FileName As String)

        ' Loads one file, adds it to the collection and the tree, then opens its dialog so the
        ' user can pick properties.
        Dim TimeS As TimeSerie
        Dim ok As Boolean

        ' Comparison is on the exact path string, so the same file reached through different
        ' spellings passes this check.
        If TimeSerieAlreadyExists(FileName) Then
            MsgBox("This time serie file is already open.", MsgBoxStyle.Exclamation, "Invalid operation")
        Else

            TimeS = New TimeSerie(FileName, ok)

            ' ok comes back from the TimeSerie constructor. When it is False, nothing is added and
            ' the ID is not advanced.
            If ok Then

                'Update ID
                TimeSerieID += 1

                'Check for same tree node text
                If TreeNodeAlreadyExists(ExtractNameFromFullPath(FileName)) Then
                    ' Appends the load counter to make the key unique. If a.srw is already listed
                    ' and this is the third successful load, the node reads "a.srw [3]".
                    TimeS.Node.Text = TimeS.Node.Text & " [" & TimeSerieID.ToString & "]"
                End If


                ' Must follow the renaming above, because the key is the final node text.
                TimeSeriesList.Add(TimeS, TimeS.Node.Text)

                'Add new node to tree
                TimeSeriesTree.Nodes(0).Text = "Currently opened time series"
                TimeSeriesTree.Select()
                ' Inserting at index 0 puts the newest series first, which is why Nodes(0) below
                ' refers to it.
                TimeSeriesTree.Nodes(0).Nodes.Insert(0, TimeS.Node)

                TimeSeriesTree.Nodes(0).Expand()

                ' The lists and chart buttons refresh only when the dialog returns OK. Checking
                ' properties and then cancelling leaves the controls stale until the next refresh.
                If TimeS.ShowDialog() = DialogResult.OK Then
                    CheckEnableChartButton()
                    ListTimeSeriesProperties(TimeS)

                End If

                TimeSeriesTree.Nodes(0).Nodes(0).Expand()

            End If

        End If

    End Sub


    'GRAPHICS
    Private Sub Graphic()


        ' Builds a new chart window on each call. It makes one chart series per checked property
        ' across all loaded series, in collection order.
        Dim myChart As TimeSerieGraph
        myChart = New TimeSerieGraph

        With myChart.ChartSpace1

            .Clear()

            .Charts.Add()

            Dim ChartSpaceConst
            ChartSpaceConst = .Constants
            .Charts(0).Type = OWC10.ChartChartTypeEnum.chChartTypeScatterLine

            Dim seriesC As Integer
            Dim seriesX As Integer

            seriesC = 0
            seriesX = 0

            Dim TimeSerie As TimeSerie
            Dim PropertiesNames, ItemObject As Object
            Dim TimeAxis(), DataAxis() As Object
            Dim User_P, Z, Z1, Z2, Z3, Z4 As Integer

            .Charts(0).HasLegend = True

            ' seriesX and seriesC keep counting across time series. Both passes below walk the
            ' same CheckedItems in the same order, so chart series n gets its caption in the first
            ' pass and its data in the second.
            For Each TimeSerie In TimeSeriesList

                .Charts(0).Axes(0).HasTitle = True
                .Charts(0).Axes(1).HasTitle = True

                For Each PropertiesNames In TimeSerie.ChkProperties.CheckedItems

                    .Charts(0).SeriesCollection.Add()

                    If chkAddFileNameToLegend.Checked = True Then

                        .Charts(0).SeriesCollection(seriesX).Caption = CType(PropertiesNames, String) & "(" & TimeSerie.Text & ")"
                        .Charts(0).Legend.Position = OWC10.ChartLegendPositionEnum.chLegendPositionBottom

                    Else

                        .Charts(0).SeriesCollection(seriesX).Caption = CType(PropertiesNames, String)

                    End If

                    seriesX += 1

                Next


                'Add series data
                For Each PropertiesNames In TimeSerie.ChkProperties.CheckedItems

                    ' ReDim to UpperBound - 1 gives indices 0 to UpperBound - 1. The loops read
                    ' source index Z + 1, so for UpperBound = 4 the array gets entries 1 to 4 of
                    ' the series. Slots below LowerBound stay Nothing.
                    ReDim TimeAxis(TimeSerie.UpperBound - 1)
                    ReDim DataAxis(TimeSerie.UpperBound - 1)


                    ' If the combo text matches no case, TimeAxis keeps its freshly cleared
                    ' entries and the time axis title is left unchanged.
                    Select Case ComboBoxX.Text

                        Case "Days"
                            For Z = TimeSerie.LowerBound To TimeSerie.UpperBound - 1
                                TimeAxis(Z) = TimeSerie.TimeDays(Z + 1)
                            Next Z
                            .Charts(0).Axes(1).Title.Caption = "Time [days]"

                        Case "Hours"
                            For Z1 = TimeSerie.LowerBound To TimeSerie.UpperBound - 1
                                TimeAxis(Z1) = TimeSerie.TimeHours(Z1 + 1)
                            Next Z1
                            .Charts(0).Axes(1).Title.Caption = "Time [h]"

                        Case "Minutes"
                            For Z2 = TimeSerie.LowerBound To TimeSerie.UpperBound - 1
                                TimeAxis(Z2) = TimeSerie.TimeMinutes(Z2 + 1)
                            Next Z2
                            .Charts(0).Axes(1).Title.Caption = "Time [minutes]"

                        Case "Seconds"
                            For Z3 = TimeSerie.LowerBound To TimeSerie.UpperBound - 1
                                TimeAxis(Z3) = TimeSerie.TimeSeconds(Z3 + 1)
                            Next Z3
                            .Charts(0).Axes(1).Title.Caption = "Time [seconds]"

                        Case "Date"
                            For Z4 = TimeSerie.LowerBound To TimeSerie.UpperBound - 1
                                TimeAxis(Z4) = TimeSerie.DateTime(Z4 + 1)
                            Next Z4
                            .Charts(0).Axes(1).Title.Caption = "Date"
                            .Charts(0).Axes(1).NumberFormat = "Short Date"

                    End Select


                    ' chdataliteral is read late-bound from the chart's Constants object, since
                    ' ChartSpaceConst is an untyped variable under Option Strict Off.
                    .Charts(0).SeriesCollection(seriesC).SetData(OWC10.ChartDimensionsEnum.chDimXValues, ChartSpaceConst.chdataliteral, TimeAxis)

                    ' User_P becomes the 1-based position of the property among all items, not
                    ' just the checked ones. With items temp, salinity, oxygen and salinity
                    ' checked, it is 2. A name found nowhere leaves it at the item count.
                    User_P = 0

                    For Each ItemObject In TimeSerie.ChkProperties.Items()

                        User_P += 1
                        If CType(ItemObject, String).Equals(CType(PropertiesNames, String)) Then Exit For

                    Next


                    ' ModelData is indexed by row Z + 1 and column User_P, matching the time
                    ' arrays above.
                    For Z = TimeSerie.LowerBound To TimeSerie.UpperBound - 1
                        DataAxis(Z) = TimeSerie.ModelData(Z + 1, User_P)
                    Next Z


                    .Charts(0).SeriesCollection(seriesC).SetData(OWC10.ChartDimensionsEnum.chDimYValues, ChartSpaceConst.chDataLiteral, DataAxis)

                    'AXES TITLES 
                    .Charts(0).Axes(0).Title.Caption = "Y Values"

                    seriesC += 1
                Next

            Next

        End With

        myChart.Show()

    End Sub

    Private Sub ListTimeSeriesProperties(ByVal TimeSerie As TimeSerie)

        ' Clears both lists even when the passed series matches no tree node.
        ListProperties.Items.Clear()
        ListAllProperties.Items.Clear()

        Dim Node As TreeNode
        Dim TS As TimeSerie
        Dim PropertyNames As Object

        For Each Node In TimeSeriesTree.Nodes(0).Nodes

            ' Compares the node text with the series' own Text property rather than its node text.
            ' A renamed duplicate such as "a.srw [3]" may therefore not match.
            If Node.Text = TimeSerie.Text Then

                For Each PropertyNames In TimeSerie.ChkProperties.CheckedItems
                    ListProperties.Items.Insert(ListProperties.Items.Count, PropertyNames)
                Next
                Exit For

            End If

        Next


        ' Gathers the checked properties of every loaded series in collection order. Names shared
        ' by several files appear once per file.
        For Each TS In TimeSeriesList

            For Each PropertyNames In TS.ChkProperties.CheckedItems

                ListAllProperties.Items.Insert(ListAllProperties.Items.Count, PropertyNames)

            Next

        Next


    End Sub

    Private Sub ShowTimeSerie()

        Dim Node As TimeSerie

        ' The loop does not stop at a match. With unique keys, at most one dialog opens. Selecting
        ' the root node opens none.
        For Each Node In TimeSeriesList
            If Node.Node.Text = TimeSeriesTree.SelectedNode.Text Then
                If Node.ShowDialog = DialogResult.OK Then
                    CheckEnableChartButton()
                    ListTimeSeriesProperties(Node)
                End If
            End If
        Next


    End Sub

    ''' <summary>
    ''' Enables or disables the chart group, the chart menu and the Remove, Chart and Edit buttons
    ''' together, based on whether any property is checked anywhere. It returns the same state.
    ''' </summary>
    Private Function CheckEnableChartButton() As Boolean

        Dim Node As TimeSerie
        Dim Total As Integer

        CheckEnableChartButton = False

        Total = 0

        For Each Node In TimeSeriesList
            Total += Node.ChkProperties.CheckedItems.Count
        Next

        If Total > 0 Then
            GroupChart.Enabled = True
            MenuChart.Enabled = True
            'ToolBar
            ToolBar.Buttons(ToolBar.Buttons.IndexOf(ToolBarRemove)).Enabled = True
            ToolBar.Buttons(ToolBar.Buttons.IndexOf(ToolBarChart)).Enabled = True
            ToolBar.Buttons(ToolBar.Buttons.IndexOf(ToolBarEdit)).Enabled = True

            CheckEnableChartButton = True
        Else
            GroupChart.Enabled = False
            MenuChart.Enabled = False
            'ToolBar
            ToolBar.Buttons(ToolBar.Buttons.IndexOf(ToolBarRemove)).Enabled = False
            ToolBar.Buttons(ToolBar.Buttons.IndexOf(ToolBarChart)).Enabled = False
            ToolBar.Buttons(ToolBar.Buttons.IndexOf(ToolBarEdit)).Enabled = False
        End If

    End Function

    ''' <summary>
    ''' Only resets the root caption when the list is empty. AddNewTimeSerie sets the non-empty
    ''' caption.
    ''' </summary>
    Private Sub CheckForTimeSeries()

        If TimeSeriesList.Count = 0 Then
            TimeSeriesTree.Nodes(0).Text = "No time series currently opened"
            TimeSeriesTree.Select()
        End If

    End Sub

    'CHECK FUNCTIONS
    Private Function TimeSerieAlreadyExists(ByVal FileName As String) As Boolean

        Dim TimeS As TimeSerie

        TimeSerieAlreadyExists = False

        For Each TimeS In TimeSeriesList
            If TimeS.TimeSerieFile = FileName Then
                TimeSerieAlreadyExists = True
                Exit For
            End If
        Next

    End Function

    Private Function TreeNodeAlreadyExists(ByVal TreeNodeText As String) As Boolean

        Dim TreeNode As TreeNode

        TreeNodeAlreadyExists = False

        For Each TreeNode In TimeSeriesTree.Nodes(0).Nodes
            ' Case-insensitive, matching how Collection keys compare, so "A.srw" and "a.srw" are
            ' treated as a clash.
            If TreeNode.Text.ToLower = TreeNodeText.ToLower Then
                TreeNodeAlreadyExists = True
                Exit For
            End If
        Next

    End Function

    'REMOVE FUNCTIONS

    Private Sub RemoveTimeSerie()

        Dim TimeS As TimeSerie

        ' Removing from the collection inside For Each is allowed only because the loop exits
        ' right after the removal.
        For Each TimeS In TimeSeriesList
            If TimeS.Node.Text = TimeSeriesTree.SelectedNode.Text Then
                ' Removal is by key, which is the node text used when the series was added.
                TimeSeriesList.Remove(TimeS.Node.Text)
                TimeS.Node.Remove()
                CheckForTimeSeries()
                CheckEnableChartButton()
                Exit For
            End If
        Next

    End Sub

    'WINDOWS NOTIFY MESSAGES (Bakcground Communication)
    Protected Overrides Sub WndProc(ByRef m As Message)

        Dim temp As String
        Dim MyTempEnterData As EnterData

        ' Any message whose WParam equals WM_ADD_TS_FILE triggers a load, whatever its message
        ' code. The path is not in the message itself; it is read from the FILE entry of
        ' TimeSerieEditor.dat in the options' temp directory.
        Select Case m.WParam.ToInt32()

            Case Is = WM_ADD_TS_FILE

                MyTempEnterData = New EnterData(lOptions.TempDir & "\TimeSerieEditor.dat")

                MyTempEnterData.GetDataStr("FILE", temp, 0, 0)
                AddNewTimeSerie(temp)

                MyTempEnterData = Nothing

        End Select

        ' Base processing runs for every message, including the handled one.
        MyBase.WndProc(m)

    End Sub

    'MENU - FILE - OPEN
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click

        Dim name As String

        If OpenTimeSerie.ShowDialog() = DialogResult.OK Then
            ' Each file's modal dialog must close before the next file in the selection is loaded.
            For Each name In OpenTimeSerie.FileNames
                AddNewTimeSerie(name)
            Next
        End If
    End Sub

    'MENU - FILE - EXIT
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Finalize()
        End
    End Sub

    'DOUBLE CLICK ON TREE
    Private Sub TimeSeriesTree_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimeSeriesTree.DoubleClick
        ShowTimeSerie()
    End Sub

    'MENU - TREE - REMOVE
    Private Sub TreeMenuRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeMenuRemove.Click
        RemoveTimeSerie()
    End Sub

    'MENU - TREE - EDIT
    Private Sub TreeMenuEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeMenuEdit.Click
        ShowTimeSerie()
    End Sub

    'AFTER SELECT ON TREE
    Private Sub TimeSeriesTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TimeSeriesTree.AfterSelect
        ListProperties.Items.Clear()
        ListAllProperties.Items.Clear()

        Dim TS As TimeSerie

        For Each TS In TimeSeriesList

            If TS.Node.Text = TimeSeriesTree.SelectedNode.Text Then
                ListTimeSeriesProperties(TS)
            End If

        Next


    End Sub

    'MENU - EDIT - EDIT 
    Private Sub MenuEditTimeSerie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditTimeSerie.Click
        ShowTimeSerie()
    End Sub

    'MENU - TOOLS - CHART
    Private Sub MenuChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuChart.Click
        Graphic()
    End Sub

    'MENU - EDIT - REMOVE
    Private Sub MenuRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRemove.Click
        RemoveTimeSerie()
    End Sub

    'BUTTON CHART 
    Private Sub ButtonChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonChart.Click
        Graphic()
    End Sub

    'TOOLBAR
    Private Sub ToolBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar.ButtonClick

        ' Buttons are matched by their index in the toolbar, so the cases work only while each
        ' button has a distinct position.
        Select Case ToolBar.Buttons.IndexOf(e.Button)

            Case Is = ToolBar.Buttons.IndexOf(ToolBarOpen)
                'Open
                mnuOpen.PerformClick()

            Case Is = ToolBar.Buttons.IndexOf(ToolBarRemove)
                'Remove
                RemoveTimeSerie()

            Case Is = ToolBar.Buttons.IndexOf(ToolBarEdit)
                'Edit
                ShowTimeSerie()

            Case Is = ToolBar.Buttons.IndexOf(ToolBarChart)
                'Chart
                Graphic()

        End Select

    End Sub

    Private Sub MenuOpenXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpenXML.Click

        ' Loads a saved chart definition straight into a new chart window. Nothing is added to
        ' TimeSeriesList.
        If OpenXMLTimeSerie.ShowDialog() = DialogResult.OK Then

            Dim myChart As TimeSerieGraph
            myChart = New TimeSerieGraph

            With myChart.ChartSpace1

                .Clear()

                .Charts.Add()

                .Charts(0).Type = OWC10.ChartChartTypeEnum.chChartTypeScatterLine

                .Charts(0).HasLegend = True

                .Load(OpenXMLTimeSerie.FileName)

            End With

            myChart.Show()

        End If

    End Sub

    'DRAG AND DROP IMPLEMENTATION
    Public Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage

        ' The filter sees messages for every window of the thread, so drops are caught here before
        ' they reach the form.
        If m.Msg = WM_DROPFILES Then

            'Get the number of files dropped into form
            Dim nFilesDropped As Int32 = DragQueryFile(m.WParam, -1, Nothing, 0)
            ' DragQueryFile with index -1 returns the number of files in the drop rather than a
            ' name.
            Dim count As Int32

            'Get the names of files and process each one
            For count = 0 To nFilesDropped
                ' Names longer than the 256-character buffer come back truncated.
                Dim fname As System.Text.StringBuilder = New System.Text.StringBuilder(256)
                DragQueryFile(m.WParam, count, fname, 256)
                HandleDroppedFiles(fname.ToString())
            Next

            ' Releases the shell's drop handle. The handle must not be used after this call.
            DragFinish(m.WParam)

            'Tell others you have handled the message
            Return True

        Else

            ' Returning False lets every other message be dispatched normally.
            Return False

        End If


    End Function
    Public Sub HandleDroppedFiles(ByVal file As String)
        ' Empty names are skipped, so an index with no file produces no load attempt.
        If Len(file) > 0 Then

            '**    Here is the Message we need to send:
            '       message hwnd="TimeSerieEditor"; WP="49701"; LP="0"; Flags="0"; Time="1"; X="10"; Y="6"
            '       49701  is an origignal not used ID for the  WM_ADD_TS_FILE

            AddNewTimeSerie(file)

        End If
    End Sub


End Class
