' A form that shows a time-series chart and lets the user export it as a GIF or JPEG picture, save
' its XML data to a file, or pan and zoom the axes. Ticking the checkbox copies axis 1's range
' onto the other axes with Position -1 or -2, then seeds the slider with that range's centre and
' the text box with its width. After that, moving the slider or editing the width recentres the
' window on those axes.
Partial Public Class TimeSerieGraph

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' While this is false, the slider and text box handlers skip rescaling, so the setup code can
    ''' set both controls without axes being changed halfway through.
    ''' </summary>
    Private ProcessTextChange As Boolean = True

    Private Sub TimeSerieGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChartSpace1.DisplayOfficeLogo = False
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            ChartSpace1.DisplayToolbar = False
            ' FilterIndex 1 exports GIF and 2 exports JPEG; any other index writes nothing, but
            ' the toolbar is still turned back on.
            Select Case SaveFileDialog1.FilterIndex
                Case 1
                    ChartSpace1.ExportPicture(SaveFileDialog1.FileName, "gif", ChartSpace1.Width(), ChartSpace1.Height())
                Case 2
                    ChartSpace1.ExportPicture(SaveFileDialog1.FileName, "jpeg", ChartSpace1.Width(), ChartSpace1.Height())
            End Select
            ChartSpace1.DisplayToolbar = True
        End If
    End Sub

    Private Sub ButtonSaveGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveGraph.Click
        If SaveXMLTimeSerie.ShowDialog() = DialogResult.OK Then
            Dim objOutData As New Mohid_Base.OutData(SaveXMLTimeSerie.FileName)

            ' The chart's entire XML data is written as a single line before the file is finished.
            objOutData.WriteDataLine(ChartSpace1.XMLData)

            objOutData.Finish()
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            'Compatible with XY Scatter
            For i As Integer = 2 To ChartSpace1.Charts(0).Axes.Count - 1
                If ChartSpace1.Charts(0).Axes(i).Position = -2 Or ChartSpace1.Charts(0).Axes(i).Position = -1 Then
                    ChartSpace1.Charts(0).Axes(i).Scaling.Minimum = ChartSpace1.Charts(0).Axes(1).Scaling.Minimum
                    ChartSpace1.Charts(0).Axes(i).Scaling.Maximum = ChartSpace1.Charts(0).Axes(1).Scaling.Maximum
                End If
            Next
            'Imposing slider and text box values
            TrackBar1.Enabled = True
            txtWidth.Enabled = True
            ' The slider's integer scale counts tenths. For example, an axis 1 range of 0 to 20
            ' gives a slider from 0 to 200 with ticks every 20.
            TrackBar1.Minimum = ChartSpace1.Charts(0).Axes(1).Scaling.Minimum * 10
            TrackBar1.Maximum = ChartSpace1.Charts(0).Axes(1).Scaling.Maximum * 10
            TrackBar1.LargeChange = (TrackBar1.Maximum - TrackBar1.Minimum) / 10
            TrackBar1.TickFrequency = TrackBar1.LargeChange
            ProcessTextChange = False
            ' The slider starts at the centre (100 here), and the width is the full range (20), so
            ' the first window matches axis 1.
            TrackBar1.Value = (TrackBar1.Maximum + TrackBar1.Minimum) / 2
            txtWidth.Text = ChartSpace1.Charts(0).Axes(1).Scaling.Maximum - ChartSpace1.Charts(0).Axes(1).Scaling.Minimum
            ProcessTextChange = True
            'End of Imposing slider and text box values
        Else
            TrackBar1.Enabled = False
            txtWidth.Enabled = False
        End If
    End Sub

    Private Sub txtWidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWidth.TextChanged
        If CheckBox1.Checked = True And IsNumeric(txtWidth.Text) And ProcessTextChange = True Then
        For i As Integer = 1 To ChartSpace1.Charts(0).Axes.Count - 1
            If ChartSpace1.Charts(0).Axes(i).Position = -2 Or ChartSpace1.Charts(0).Axes(i).Position = -1 Then
                ' The window is the slider position divided by ten, plus or minus half the width.
                ' For example, a value of 150 with width 20 gives 5 to 25. This loop starts at
                ' axis 1, unlike the checkbox loop.
                ChartSpace1.Charts(0).Axes(i).Scaling.Minimum = (TrackBar1.Value / 10) - (Val(txtWidth.Text) / 2)
                ChartSpace1.Charts(0).Axes(i).Scaling.Maximum = (TrackBar1.Value / 10) + (Val(txtWidth.Text) / 2)
            End If
        Next
        End If
    End Sub

    Private Sub TrackBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        If CheckBox1.Checked = True And ProcessTextChange = True Then
            ' This applies the same window as the width handler, so either control can move it.
            ' Val reads the current width text even if it is not numeric.
            For i As Integer = 1 To ChartSpace1.Charts(0).Axes.Count - 1
                If ChartSpace1.Charts(0).Axes(i).Position = -2 Or ChartSpace1.Charts(0).Axes(i).Position = -1 Then
                    ChartSpace1.Charts(0).Axes(i).Scaling.Minimum = (TrackBar1.Value / 10) - (Val(txtWidth.Text) / 2)
                    ChartSpace1.Charts(0).Axes(i).Scaling.Maximum = (TrackBar1.Value / 10) + (Val(txtWidth.Text) / 2)
                End If
            Next
        End If
    End Sub
End Class
