' Loads a time series file into a form and exports a chosen date window and chosen property
' columns to a new time series file. The second constructor reads the file through
' ReadMohidTimeSerie, fills the location, date and property controls, and keeps the arrays in
' fields. Before each export, FindTimeSerieSize turns the two new-date pickers into LowerBound and
' UpperBound record indexes. ButtonExport_Click then rebuilds the time column relative to the
' window start and copies the checked columns into the output.
Option Strict On
Option Explicit On 


Imports System.Windows.Forms
Imports Mohid_Base
Imports System.IO

Partial Public Class TimeSerie
    Inherits System.Windows.Forms.Form

    Public TimeSerieFile As String
    ''' <summary>
    ''' Rows are record indexes 0 to Size. Columns are property positions starting at 1, matching
    ''' the order of items in ChkProperties.
    ''' </summary>
    Public ModelData(,) As Single
    Public TimeDays() As Single
    Public TimeHours() As Single
    Public TimeMinutes() As Single
    Public TimeSeconds() As Single
    ''' <summary>
    ''' LowerBound and UpperBound mark the export window as record indexes. They start as the whole
    ''' series and are changed only by FindTimeSerieSize.
    ''' </summary>
    Public LowerBound As Long
    Public UpperBound As Long
    Public DateTime() As DateTime
    Public Node As New TreeNode

    ''' <summary>
    ''' Holds the full record count from the file, so every window search scans the whole series
    ''' even after the bounds have narrowed.
    ''' </summary>
    Private OriginalTimeSerieSize As Long
    Private NumberOfColumns As Long

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()


        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Success is set to False first and becomes True only if OpenFile reads the file. Callers
    ''' should discard the form otherwise.
    ''' </summary>
    Sub New(ByVal FileName As String, ByRef Success As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Success = False

        TimeSerieFile = FileName
        ' The node text also becomes the form caption in TimeSerie_Load.
        Node.Text = GlobalFunctions.ExtractNameFromFullPath(TimeSerieFile)

        Call OpenFile(Success)


    End Sub


    ''' <summary>
    ''' Any exception while reading or filling controls shows an error and leaves Success False.
    ''' Fields assigned before the failure keep their new values.
    ''' </summary>
    Private Sub OpenFile(ByRef Success As Boolean)
        Success = False

        Dim I As Integer
        Dim ReadTimeSerie As ReadMohidTimeSerie

        Try
            ReadTimeSerie = New ReadMohidTimeSerie(TimeSerieFile)
            LocI.Value = ReadTimeSerie.LocI
            LocJ.Value = ReadTimeSerie.LocJ
            LocK.Value = ReadTimeSerie.LocK
            InitialDate.Value = ReadTimeSerie.InitialDate
            EndDate.Value = ReadTimeSerie.EndDate
            txtTimeUnits.Text = ReadTimeSerie.TimeUnits

            NewInitialDate.Value = ReadTimeSerie.InitialDate
            ' Both new-date pickers are limited to the file's own date range, so a window outside
            ' the series cannot be chosen.
            NewInitialDate.MinDate = ReadTimeSerie.InitialDate
            NewInitialDate.MaxDate = ReadTimeSerie.EndDate

            NewEndDate.Value = ReadTimeSerie.EndDate
            NewEndDate.MinDate = ReadTimeSerie.InitialDate
            NewEndDate.MaxDate = ReadTimeSerie.EndDate

            ChkProperties.Items.Clear()
            NumberOfColumns = UBound(ReadTimeSerie.PropName)
            ' Starts at 1, so PropName(0) is never listed. Item position I-1 therefore corresponds
            ' to ModelData column I.
            For I = 1 To CInt(NumberOfColumns)
                ChkProperties.Items.Add(ReadTimeSerie.PropName(I))
            Next
            ModelData = ReadTimeSerie.ModelData
            TimeDays = ReadTimeSerie.TimeDays
            TimeHours = ReadTimeSerie.TimeHours
            TimeMinutes = ReadTimeSerie.TimeMinutes
            TimeSeconds = ReadTimeSerie.TimeSeconds
            DateTime = ReadTimeSerie.DateTime
            LowerBound = 0
            UpperBound = ReadTimeSerie.Size
            OriginalTimeSerieSize = ReadTimeSerie.Size

            GroupHeader.Enabled = True
            Me.Text = GlobalFunctions.ExtractNameFromFullPath(TimeSerieFile)
            Success = True
        Catch ex As Exception
            MsgBox("Invalid Time Serie File", CType(MsgBoxStyle.OkOnly + _
                              MsgBoxStyle.Critical, MsgBoxStyle), "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Success becomes True if either search finds a record. A bound whose search finds nothing
    ''' keeps its previous value.
    ''' </summary>
    Private Sub FindTimeSerieSize(ByRef Success As Boolean)
        Dim Count As Long

        Success = False

        ' Equal dates are also rejected. Both pickers are reset to the file's original range.
        If NewInitialDate.Value >= NewEndDate.Value Then
            MsgBox("End date cannot be previous to the initial date. Original values will be assumed.", _
                CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle), "Invalid date")
            NewInitialDate.Value = InitialDate.Value
            NewEndDate.Value = EndDate.Value
            Success = False
            Exit Sub
        End If

        ' Indexes run from 0 to Size inclusive. LowerBound becomes the record before the first
        ' one at or after the new initial date (at least 0), so that the records after it, which
        ' are written and drawn, start with the window's first record. It keeps its earlier value
        ' if none is found.
        For Count = 0 To OriginalTimeSerieSize
            If DateTime(CInt(Count)) >= NewInitialDate.Value Then
                LowerBound = Math.Max(Count - 1, 0)
                Success = True
                Exit For
            End If
        Next

        ' The search starts at LowerBound, so UpperBound is never below it. UpperBound is the
        ' first record at or after the new end date.
        For Count = LowerBound To OriginalTimeSerieSize
            If DateTime(CInt(Count)) >= NewEndDate.Value Then
                UpperBound = Count
                Success = True
                Exit For
            End If
        Next
    End Sub


    Private Sub TimeSerie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = Node.Text

    End Sub

    Private Sub ButtonOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click
        Dim MyProcess As Process

        MyProcess = New Process()
        MyProcess.StartInfo.FileName = "notepad.exe"
        MyProcess.StartInfo.Arguments = TimeSerieFile
        MyProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        MyProcess.Start()
    End Sub

    ''' <summary>
    ''' Only recomputes the window bounds. Nothing is written.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim Success As Boolean

        Call FindTimeSerieSize(Success)

        If Success = False Then Exit Sub

    End Sub

    Private Sub ButtonExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExport.Click
        Dim StringToRead As String
        Dim Value As Object
        Dim DoCount As Integer
        Dim PropertyName As String
        Dim CheckedCount As Integer
        Dim ListCount As Integer
        Dim Count As Object
        Dim I As Integer
        Dim NewData(,) As Single
        Dim InitialTime As Single
        Dim Success As Boolean
        Dim CurrentCount As Integer
        Dim NumReg As Integer

        Call FindTimeSerieSize(Success)

        If Success = False Then Exit Sub

        Dim OutputFile As OutData

        If SaveFileDialog.ShowDialog = DialogResult.OK Then
            OutputFile = New OutData(SaveFileDialog.FileName)

            OutputFile.WriteDataLine("Bradavo time serie exported file")
            OutputFile.WriteDataLine("Original file", TimeSerieFile)
            OutputFile.WriteBlankLine()
            OutputFile.WriteDataLine("SERIE_INITIAL_DATA", DateTime(CInt(LowerBound)))
            OutputFile.WriteDataLine("LOCALIZATION_I", LocI.Value)
            OutputFile.WriteDataLine("LOCALIZATION_J", LocJ.Value)
            OutputFile.WriteDataLine("LOCALIZATION_K", LocK.Value)
            OutputFile.WriteDataLine("TIME_UNITS", txtTimeUnits.Text)
            OutputFile.WriteBlankLine()

            PropertyName = Space(5) & (LCase(txtTimeUnits.Text))
            For I = 0 To ChkProperties.CheckedItems.Count - 1

                PropertyName = PropertyName & Space(5) & CStr(ChkProperties.CheckedItems(I))
            Next
            OutputFile.WriteDataLine(PropertyName)
            OutputFile.WriteDataLine("<BeginTimeSerie>")


            ' Example: with LowerBound 2 and UpperBound 5, NumReg is 3 and output rows 1 to 3 come
            ' from records 3 to 5.
            NumReg = CInt(UpperBound - LowerBound)
            ' Column 0 holds time, and columns 1 onward hold the checked properties in checked
            ' order. Row 0 is never written out.
            ReDim NewData(NumReg, ChkProperties.CheckedItems.Count)

            'Preencher as datas

            InitialTime = 0
            NewData(0, 0) = InitialTime

            CurrentCount = CInt(LowerBound + 1)
            ' Accumulates differences from the window start, so row DoCount gets
            ' Time(LowerBound+DoCount) minus Time(LowerBound). Example: hours 2,3,4,5 at records 2
            ' to 5 give 1,2,3. If the units text matches none of the four cases, the time column
            ' stays 0.
            For DoCount = 1 To NumReg
                Select Case txtTimeUnits.Text
                    Case "DAYS"
                        InitialTime = InitialTime + TimeDays(CurrentCount) - TimeDays(CurrentCount - 1)
                        NewData(DoCount, 0) = InitialTime
                    Case "HOURS"
                        InitialTime = InitialTime + TimeHours(CurrentCount) - TimeHours(CurrentCount - 1)
                        NewData(DoCount, 0) = InitialTime
                    Case "MINUTES"
                        InitialTime = InitialTime + TimeMinutes(CurrentCount) - TimeMinutes(CurrentCount - 1)
                        NewData(DoCount, 0) = InitialTime
                    Case "SECONDS"
                        InitialTime = InitialTime + TimeSeconds(CurrentCount) - TimeSeconds(CurrentCount - 1)
                        NewData(DoCount, 0) = InitialTime
                End Select

                CurrentCount = CurrentCount + 1
            Next

            'Preencher os dados
            CheckedCount = 0
            For Each Value In ChkProperties.CheckedItems
                ListCount = 1
                ' Finds each checked item's position by comparing text with every listed item.
                ' ListCount is 1-based so it indexes the matching ModelData column.
                For Each Count In ChkProperties.Items
                    StringToRead = CStr(Value)
                    If StringToRead.Equals(CStr(Count)) = True Then
                        CheckedCount = CheckedCount + 1
                        CurrentCount = CInt(LowerBound)
                        For DoCount = 1 To NumReg
                            ' Reads record LowerBound+DoCount, the same record whose time was put
                            ' in row DoCount.
                            NewData(DoCount, CheckedCount) = ModelData(CurrentCount + 1, ListCount)
                            CurrentCount = CurrentCount + 1
                        Next
                    End If
                    ListCount = ListCount + 1
                Next
            Next


            For DoCount = 1 To NumReg
                StringToRead = Nothing

                ' Runs to the checked count inclusive, so the time column plus each checked column
                ' are written, each followed by five spaces.
                For ListCount = 0 To ChkProperties.CheckedItems.Count
                    StringToRead = StringToRead & NewData(DoCount, ListCount).ToString & Space(5)
                Next

                OutputFile.WriteDataLine(StringToRead)

            Next
            OutputFile.WriteDataLine("<EndTimeSerie>")
            OutputFile.Finish()
        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim I As Integer
        For I = 0 To ChkProperties.Items.Count - 1

            ChkProperties.SetItemChecked(I, True)

        Next
    End Sub

    Private Sub btnCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckAll.Click
        Dim I As Integer
        ' Checks only items from position 6 onward. The first six keep their current state.
        For I = 6 To ChkProperties.Items.Count - 1

            ChkProperties.SetItemChecked(I, True)

        Next
    End Sub

    Private Sub btnUncheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUncheckAll.Click
        Dim I As Integer
        For I = 0 To ChkProperties.Items.Count - 1

            ChkProperties.SetItemChecked(I, False)

        Next
    End Sub
End Class
