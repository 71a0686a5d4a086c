Partial Class FlowAnalyser
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents GroupInput As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents btnProcess As System.Windows.Forms.Button
	Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	Friend WithEvents EndDate As System.Windows.Forms.DateTimePicker
	Friend WithEvents StartDate As System.Windows.Forms.DateTimePicker
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents GroupParameter As System.Windows.Forms.GroupBox
	Friend WithEvents ComboObserved As System.Windows.Forms.ComboBox
	Friend WithEvents ComboModel As System.Windows.Forms.ComboBox
	Friend WithEvents ReadFileObserved As Mohid_Base.ReadFile
	Friend WithEvents ReadFileModel As Mohid_Base.ReadFile
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabPageGeral As System.Windows.Forms.TabPage
	Friend WithEvents TabPageAllGraph As System.Windows.Forms.TabPage
	Friend WithEvents TabPageStatAll As System.Windows.Forms.TabPage
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents LblMEAll As System.Windows.Forms.Label
	Friend WithEvents LblR2All As System.Windows.Forms.Label
	Friend WithEvents LblBIASAll As System.Windows.Forms.Label
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents Label28 As System.Windows.Forms.Label
	Friend WithEvents Label29 As System.Windows.Forms.Label
	Friend WithEvents Label30 As System.Windows.Forms.Label
	Friend WithEvents Label31 As System.Windows.Forms.Label
	Friend WithEvents LblRMSEAll As System.Windows.Forms.Label
	Friend WithEvents LblModAvgAll As System.Windows.Forms.Label
	Friend WithEvents LblObsAvgAll As System.Windows.Forms.Label
	Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
	Friend WithEvents LabelProgress As System.Windows.Forms.Label
	Friend WithEvents TabPageStatDay As System.Windows.Forms.TabPage
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents LblDayME As System.Windows.Forms.Label
	Friend WithEvents LblDayR2 As System.Windows.Forms.Label
	Friend WithEvents LblDayBias As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents LblDayRMSE As System.Windows.Forms.Label
	Friend WithEvents LblDayModAvg As System.Windows.Forms.Label
	Friend WithEvents LblDayObsAvg As System.Windows.Forms.Label
	Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
	Friend WithEvents TabPageStatMonth As System.Windows.Forms.TabPage
	Friend WithEvents RichTextBox3 As System.Windows.Forms.RichTextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label32 As System.Windows.Forms.Label
	Friend WithEvents LblMonthME As System.Windows.Forms.Label
	Friend WithEvents LblMonthR2 As System.Windows.Forms.Label
	Friend WithEvents LblMonthBias As System.Windows.Forms.Label
	Friend WithEvents Label36 As System.Windows.Forms.Label
	Friend WithEvents Label37 As System.Windows.Forms.Label
	Friend WithEvents Label38 As System.Windows.Forms.Label
	Friend WithEvents Label39 As System.Windows.Forms.Label
	Friend WithEvents Label40 As System.Windows.Forms.Label
	Friend WithEvents Label41 As System.Windows.Forms.Label
	Friend WithEvents LblMonthRMSE As System.Windows.Forms.Label
	Friend WithEvents LblMonthModAvg As System.Windows.Forms.Label
	Friend WithEvents LblMonthObsAvg As System.Windows.Forms.Label
	Friend WithEvents TabPageDayGraph As System.Windows.Forms.TabPage
	Friend WithEvents TabPageMonthGraph As System.Windows.Forms.TabPage
	Friend WithEvents AxChartAll As AxOWC10.AxChartSpace
	Friend WithEvents AxChartDay As AxOWC10.AxChartSpace
	Friend WithEvents AxChartMonth As AxOWC10.AxChartSpace
	Friend WithEvents btnTSAllValues As System.Windows.Forms.Button
	Friend WithEvents GroupBoxTS As System.Windows.Forms.GroupBox
	Friend WithEvents btnTSDay As System.Windows.Forms.Button
	Friend WithEvents btnTSMonth As System.Windows.Forms.Button
	Friend WithEvents btnResetDates As System.Windows.Forms.Button
	Friend WithEvents Label33 As System.Windows.Forms.Label

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FlowAnalyser))
		Me.GroupInput = New System.Windows.Forms.GroupBox()
		Me.ComboObserved = New System.Windows.Forms.ComboBox()
		Me.ReadFileObserved = New Mohid_Base.ReadFile()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.ReadFileModel = New Mohid_Base.ReadFile()
		Me.ComboModel = New System.Windows.Forms.ComboBox()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.btnProcess = New System.Windows.Forms.Button()
		Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
		Me.EndDate = New System.Windows.Forms.DateTimePicker()
		Me.StartDate = New System.Windows.Forms.DateTimePicker()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.GroupParameter = New System.Windows.Forms.GroupBox()
		Me.btnResetDates = New System.Windows.Forms.Button()
		Me.AxChartAll = New AxOWC10.AxChartSpace()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabPageGeral = New System.Windows.Forms.TabPage()
		Me.GroupBoxTS = New System.Windows.Forms.GroupBox()
		Me.btnTSMonth = New System.Windows.Forms.Button()
		Me.btnTSDay = New System.Windows.Forms.Button()
		Me.btnTSAllValues = New System.Windows.Forms.Button()
		Me.LabelProgress = New System.Windows.Forms.Label()
		Me.TabPageStatAll = New System.Windows.Forms.TabPage()
		Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.LblMEAll = New System.Windows.Forms.Label()
		Me.LblR2All = New System.Windows.Forms.Label()
		Me.LblBIASAll = New System.Windows.Forms.Label()
		Me.Label26 = New System.Windows.Forms.Label()
		Me.Label27 = New System.Windows.Forms.Label()
		Me.Label28 = New System.Windows.Forms.Label()
		Me.Label29 = New System.Windows.Forms.Label()
		Me.Label30 = New System.Windows.Forms.Label()
		Me.Label31 = New System.Windows.Forms.Label()
		Me.LblRMSEAll = New System.Windows.Forms.Label()
		Me.LblModAvgAll = New System.Windows.Forms.Label()
		Me.LblObsAvgAll = New System.Windows.Forms.Label()
		Me.TabPageStatDay = New System.Windows.Forms.TabPage()
		Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.LblDayME = New System.Windows.Forms.Label()
		Me.LblDayR2 = New System.Windows.Forms.Label()
		Me.LblDayBias = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.Label25 = New System.Windows.Forms.Label()
		Me.LblDayRMSE = New System.Windows.Forms.Label()
		Me.LblDayModAvg = New System.Windows.Forms.Label()
		Me.LblDayObsAvg = New System.Windows.Forms.Label()
		Me.TabPageStatMonth = New System.Windows.Forms.TabPage()
		Me.RichTextBox3 = New System.Windows.Forms.RichTextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label32 = New System.Windows.Forms.Label()
		Me.LblMonthME = New System.Windows.Forms.Label()
		Me.LblMonthR2 = New System.Windows.Forms.Label()
		Me.LblMonthBias = New System.Windows.Forms.Label()
		Me.Label36 = New System.Windows.Forms.Label()
		Me.Label37 = New System.Windows.Forms.Label()
		Me.Label38 = New System.Windows.Forms.Label()
		Me.Label39 = New System.Windows.Forms.Label()
		Me.Label40 = New System.Windows.Forms.Label()
		Me.Label41 = New System.Windows.Forms.Label()
		Me.LblMonthRMSE = New System.Windows.Forms.Label()
		Me.LblMonthModAvg = New System.Windows.Forms.Label()
		Me.LblMonthObsAvg = New System.Windows.Forms.Label()
		Me.TabPageAllGraph = New System.Windows.Forms.TabPage()
		Me.TabPageDayGraph = New System.Windows.Forms.TabPage()
		Me.AxChartDay = New AxOWC10.AxChartSpace()
		Me.TabPageMonthGraph = New System.Windows.Forms.TabPage()
		Me.AxChartMonth = New AxOWC10.AxChartSpace()
		Me.Label33 = New System.Windows.Forms.Label()
		Me.GroupInput.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.GroupParameter.SuspendLayout()
		CType(Me.AxChartAll, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabControl1.SuspendLayout()
		Me.TabPageGeral.SuspendLayout()
		Me.GroupBoxTS.SuspendLayout()
		Me.TabPageStatAll.SuspendLayout()
		Me.TabPageStatDay.SuspendLayout()
		Me.TabPageStatMonth.SuspendLayout()
		Me.TabPageAllGraph.SuspendLayout()
		Me.TabPageDayGraph.SuspendLayout()
		CType(Me.AxChartDay, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPageMonthGraph.SuspendLayout()
		CType(Me.AxChartMonth, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'GroupInput
		'
		Me.GroupInput.Controls.Add(Me.ComboObserved)
		Me.GroupInput.Controls.Add(Me.ReadFileObserved)
		Me.GroupInput.Location = New System.Drawing.Point(8, 8)
		Me.GroupInput.Name = "GroupInput"
		Me.GroupInput.Size = New System.Drawing.Size(528, 48)
		Me.GroupInput.TabIndex = 2
		Me.GroupInput.TabStop = False
		Me.GroupInput.Text = "Observed Data"
		'
		'ComboObserved
		'
		Me.ComboObserved.Location = New System.Drawing.Point(400, 16)
		Me.ComboObserved.Name = "ComboObserved"
		Me.ComboObserved.Size = New System.Drawing.Size(121, 21)
		Me.ComboObserved.TabIndex = 1
		'
		'ReadFileObserved
		'
		Me.ReadFileObserved.File = "Filename"
		Me.ReadFileObserved.FileFilter = "Mohid Time Series|*.s*|All Files|*.*"
		Me.ReadFileObserved.FileID = "Filename"
		Me.ReadFileObserved.Location = New System.Drawing.Point(8, 16)
		Me.ReadFileObserved.Name = "ReadFileObserved"
		Me.ReadFileObserved.NewFile = False
		Me.ReadFileObserved.NewFileDefaultName = ""
		Me.ReadFileObserved.Size = New System.Drawing.Size(384, 24)
		Me.ReadFileObserved.TabIndex = 34
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.ReadFileModel)
		Me.GroupBox1.Controls.Add(Me.ComboModel)
		Me.GroupBox1.Location = New System.Drawing.Point(8, 64)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(528, 48)
		Me.GroupBox1.TabIndex = 3
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Model Data"
		'
		'ReadFileModel
		'
		Me.ReadFileModel.File = "Filename"
		Me.ReadFileModel.FileFilter = "Mohid Time Series|*.s*|All Files|*.*"
		Me.ReadFileModel.FileID = "Filename"
		Me.ReadFileModel.Location = New System.Drawing.Point(8, 16)
		Me.ReadFileModel.Name = "ReadFileModel"
		Me.ReadFileModel.NewFile = False
		Me.ReadFileModel.NewFileDefaultName = ""
		Me.ReadFileModel.Size = New System.Drawing.Size(384, 24)
		Me.ReadFileModel.TabIndex = 3
		'
		'ComboModel
		'
		Me.ComboModel.Location = New System.Drawing.Point(400, 16)
		Me.ComboModel.Name = "ComboModel"
		Me.ComboModel.Size = New System.Drawing.Size(121, 21)
		Me.ComboModel.TabIndex = 2
		'
		'Button1
		'
		Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.Button1.Location = New System.Drawing.Point(496, 472)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(72, 23)
		Me.Button1.TabIndex = 4
		Me.Button1.Text = "Exit"
		'
		'btnProcess
		'
		Me.btnProcess.Location = New System.Drawing.Point(8, 208)
		Me.btnProcess.Name = "btnProcess"
		Me.btnProcess.Size = New System.Drawing.Size(528, 23)
		Me.btnProcess.TabIndex = 6
		Me.btnProcess.Text = "Process..."
		'
		'ProgressBar1
		'
		Me.ProgressBar1.Location = New System.Drawing.Point(8, 240)
		Me.ProgressBar1.Name = "ProgressBar1"
		Me.ProgressBar1.Size = New System.Drawing.Size(528, 8)
		Me.ProgressBar1.TabIndex = 7
		'
		'EndDate
		'
		Me.EndDate.CustomFormat = "dd-MMM-yyyy HH:mm:ss"
		Me.EndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.EndDate.Location = New System.Drawing.Point(48, 48)
		Me.EndDate.Name = "EndDate"
		Me.EndDate.ShowUpDown = True
		Me.EndDate.Size = New System.Drawing.Size(136, 20)
		Me.EndDate.TabIndex = 32
		Me.EndDate.Value = New Date(2100, 10, 31, 13, 0, 0, 0)
		'
		'StartDate
		'
		Me.StartDate.CustomFormat = "dd-MMM-yyyy HH:mm:ss"
		Me.StartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.StartDate.Location = New System.Drawing.Point(48, 24)
		Me.StartDate.Name = "StartDate"
		Me.StartDate.ShowUpDown = True
		Me.StartDate.Size = New System.Drawing.Size(136, 20)
		Me.StartDate.TabIndex = 31
		Me.StartDate.Value = New Date(1900, 10, 31, 12, 0, 0, 0)
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(8, 48)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(40, 20)
		Me.Label3.TabIndex = 30
		Me.Label3.Text = "End"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(8, 24)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(40, 20)
		Me.Label2.TabIndex = 29
		Me.Label2.Text = "Start"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'GroupParameter
		'
		Me.GroupParameter.Controls.Add(Me.btnResetDates)
		Me.GroupParameter.Controls.Add(Me.Label3)
		Me.GroupParameter.Controls.Add(Me.StartDate)
		Me.GroupParameter.Controls.Add(Me.EndDate)
		Me.GroupParameter.Controls.Add(Me.Label2)
		Me.GroupParameter.Location = New System.Drawing.Point(8, 120)
		Me.GroupParameter.Name = "GroupParameter"
		Me.GroupParameter.Size = New System.Drawing.Size(528, 80)
		Me.GroupParameter.TabIndex = 33
		Me.GroupParameter.TabStop = False
		Me.GroupParameter.Text = "Parameter"
		'
		'btnResetDates
		'
		Me.btnResetDates.Location = New System.Drawing.Point(208, 32)
		Me.btnResetDates.Name = "btnResetDates"
		Me.btnResetDates.Size = New System.Drawing.Size(96, 23)
		Me.btnResetDates.TabIndex = 33
		Me.btnResetDates.Text = "Reset Dates"
		'
		'AxChartAll
		'
		Me.AxChartAll.ContainingControl = CType(Me, System.Windows.Forms.ContainerControl)
		Me.AxChartAll.DataSource = Nothing
		Me.AxChartAll.Enabled = True
		Me.AxChartAll.Location = New System.Drawing.Point(8, 8)
		Me.AxChartAll.Name = "AxChartAll"
		Me.AxChartAll.OcxState = CType(resources.GetObject("AxChartAll.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AxChartAll.Size = New System.Drawing.Size(536, 416)
		Me.AxChartAll.TabIndex = 34
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.TabPageGeral)
		Me.TabControl1.Controls.Add(Me.TabPageStatAll)
		Me.TabControl1.Controls.Add(Me.TabPageStatDay)
		Me.TabControl1.Controls.Add(Me.TabPageStatMonth)
		Me.TabControl1.Controls.Add(Me.TabPageAllGraph)
		Me.TabControl1.Controls.Add(Me.TabPageDayGraph)
		Me.TabControl1.Controls.Add(Me.TabPageMonthGraph)
		Me.TabControl1.Location = New System.Drawing.Point(8, 8)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(560, 456)
		Me.TabControl1.TabIndex = 45
		'
		'TabPageGeral
		'
		Me.TabPageGeral.Controls.Add(Me.GroupBoxTS)
		Me.TabPageGeral.Controls.Add(Me.LabelProgress)
		Me.TabPageGeral.Controls.Add(Me.GroupInput)
		Me.TabPageGeral.Controls.Add(Me.ProgressBar1)
		Me.TabPageGeral.Controls.Add(Me.GroupBox1)
		Me.TabPageGeral.Controls.Add(Me.GroupParameter)
		Me.TabPageGeral.Controls.Add(Me.btnProcess)
		Me.TabPageGeral.Location = New System.Drawing.Point(4, 22)
		Me.TabPageGeral.Name = "TabPageGeral"
		Me.TabPageGeral.Size = New System.Drawing.Size(552, 430)
		Me.TabPageGeral.TabIndex = 0
		Me.TabPageGeral.Text = "Geral"
		'
		'GroupBoxTS
		'
		Me.GroupBoxTS.Controls.Add(Me.btnTSMonth)
		Me.GroupBoxTS.Controls.Add(Me.btnTSDay)
		Me.GroupBoxTS.Controls.Add(Me.btnTSAllValues)
		Me.GroupBoxTS.Enabled = False
		Me.GroupBoxTS.Location = New System.Drawing.Point(8, 288)
		Me.GroupBoxTS.Name = "GroupBoxTS"
		Me.GroupBoxTS.Size = New System.Drawing.Size(528, 64)
		Me.GroupBoxTS.TabIndex = 43
		Me.GroupBoxTS.TabStop = False
		Me.GroupBoxTS.Text = "Show Time Series"
		'
		'btnTSMonth
		'
		Me.btnTSMonth.Location = New System.Drawing.Point(400, 24)
		Me.btnTSMonth.Name = "btnTSMonth"
		Me.btnTSMonth.Size = New System.Drawing.Size(120, 23)
		Me.btnTSMonth.TabIndex = 44
		Me.btnTSMonth.Text = "Monthly Values"
		'
		'btnTSDay
		'
		Me.btnTSDay.Location = New System.Drawing.Point(204, 24)
		Me.btnTSDay.Name = "btnTSDay"
		Me.btnTSDay.Size = New System.Drawing.Size(120, 23)
		Me.btnTSDay.TabIndex = 43
		Me.btnTSDay.Text = "Daily Values"
		'
		'btnTSAllValues
		'
		Me.btnTSAllValues.Location = New System.Drawing.Point(8, 24)
		Me.btnTSAllValues.Name = "btnTSAllValues"
		Me.btnTSAllValues.Size = New System.Drawing.Size(120, 23)
		Me.btnTSAllValues.TabIndex = 42
		Me.btnTSAllValues.Text = "All Values"
		'
		'LabelProgress
		'
		Me.LabelProgress.Location = New System.Drawing.Point(16, 256)
		Me.LabelProgress.Name = "LabelProgress"
		Me.LabelProgress.Size = New System.Drawing.Size(520, 23)
		Me.LabelProgress.TabIndex = 41
		Me.LabelProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'TabPageStatAll
		'
		Me.TabPageStatAll.Controls.Add(Me.RichTextBox1)
		Me.TabPageStatAll.Controls.Add(Me.Label17)
		Me.TabPageStatAll.Controls.Add(Me.Label18)
		Me.TabPageStatAll.Controls.Add(Me.Label19)
		Me.TabPageStatAll.Controls.Add(Me.Label20)
		Me.TabPageStatAll.Controls.Add(Me.Label21)
		Me.TabPageStatAll.Controls.Add(Me.Label22)
		Me.TabPageStatAll.Controls.Add(Me.LblMEAll)
		Me.TabPageStatAll.Controls.Add(Me.LblR2All)
		Me.TabPageStatAll.Controls.Add(Me.LblBIASAll)
		Me.TabPageStatAll.Controls.Add(Me.Label26)
		Me.TabPageStatAll.Controls.Add(Me.Label27)
		Me.TabPageStatAll.Controls.Add(Me.Label28)
		Me.TabPageStatAll.Controls.Add(Me.Label29)
		Me.TabPageStatAll.Controls.Add(Me.Label30)
		Me.TabPageStatAll.Controls.Add(Me.Label31)
		Me.TabPageStatAll.Controls.Add(Me.LblRMSEAll)
		Me.TabPageStatAll.Controls.Add(Me.LblModAvgAll)
		Me.TabPageStatAll.Controls.Add(Me.LblObsAvgAll)
		Me.TabPageStatAll.Location = New System.Drawing.Point(4, 22)
		Me.TabPageStatAll.Name = "TabPageStatAll"
		Me.TabPageStatAll.Size = New System.Drawing.Size(552, 430)
		Me.TabPageStatAll.TabIndex = 2
		Me.TabPageStatAll.Text = "Statistic (All)"
		'
		'RichTextBox1
		'
		Me.RichTextBox1.Location = New System.Drawing.Point(8, 184)
		Me.RichTextBox1.Name = "RichTextBox1"
		Me.RichTextBox1.ReadOnly = True
		Me.RichTextBox1.Size = New System.Drawing.Size(528, 96)
		Me.RichTextBox1.TabIndex = 78
		Me.RichTextBox1.Text = "Notes:" & Global.Microsoft.VisualBasic.ChrW(10) & "- Statistcs from All Observed Data (X" & _
	" Values). " & Global.Microsoft.VisualBasic.ChrW(10) & "- For each observed data value the corresponding" & _
	" model value is linear interpolated (Y Values)." & Global.Microsoft.VisualBasic.ChrW(10) & "- Statistics analysis" & _
	" are based on X and Y values."
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label17.Location = New System.Drawing.Point(256, 32)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(280, 23)
		Me.Label17.TabIndex = 77
		Me.Label17.Text = "Average of Modeled Data (see Note)"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label18.Location = New System.Drawing.Point(256, 8)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(280, 23)
		Me.Label18.TabIndex = 76
		Me.Label18.Text = "Average of All Observed Data"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label19.Location = New System.Drawing.Point(256, 144)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(280, 23)
		Me.Label19.TabIndex = 75
		Me.Label19.Text = "Negative - Bad, 0 - Good as average, 1 - perfect results"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label20.Location = New System.Drawing.Point(256, 112)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(280, 23)
		Me.Label20.TabIndex = 74
		Me.Label20.Text = "Correlation Coefficient (0 - bad results, 1- perfect results)"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label21.Location = New System.Drawing.Point(256, 88)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(280, 23)
		Me.Label21.TabIndex = 73
		Me.Label21.Text = "Root Mean Square Error"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label22.Location = New System.Drawing.Point(256, 64)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(280, 23)
		Me.Label22.TabIndex = 72
		Me.Label22.Text = "Should be close to 0"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LblMEAll
		'
		Me.LblMEAll.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblMEAll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblMEAll.Location = New System.Drawing.Point(120, 144)
		Me.LblMEAll.Name = "LblMEAll"
		Me.LblMEAll.Size = New System.Drawing.Size(120, 23)
		Me.LblMEAll.TabIndex = 71
		Me.LblMEAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblR2All
		'
		Me.LblR2All.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblR2All.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblR2All.Location = New System.Drawing.Point(120, 112)
		Me.LblR2All.Name = "LblR2All"
		Me.LblR2All.Size = New System.Drawing.Size(120, 23)
		Me.LblR2All.TabIndex = 70
		Me.LblR2All.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblBIASAll
		'
		Me.LblBIASAll.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblBIASAll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblBIASAll.Location = New System.Drawing.Point(120, 64)
		Me.LblBIASAll.Name = "LblBIASAll"
		Me.LblBIASAll.Size = New System.Drawing.Size(120, 23)
		Me.LblBIASAll.TabIndex = 69
		Me.LblBIASAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label26
		'
		Me.Label26.Location = New System.Drawing.Point(8, 144)
		Me.Label26.Name = "Label26"
		Me.Label26.Size = New System.Drawing.Size(104, 23)
		Me.Label26.TabIndex = 68
		Me.Label26.Text = "Model Efficiency"
		Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label27
		'
		Me.Label27.Location = New System.Drawing.Point(8, 112)
		Me.Label27.Name = "Label27"
		Me.Label27.Size = New System.Drawing.Size(104, 23)
		Me.Label27.TabIndex = 67
		Me.Label27.Text = "R2"
		Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label28
		'
		Me.Label28.Location = New System.Drawing.Point(8, 88)
		Me.Label28.Name = "Label28"
		Me.Label28.Size = New System.Drawing.Size(104, 23)
		Me.Label28.TabIndex = 66
		Me.Label28.Text = "RMSE"
		Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label29
		'
		Me.Label29.Location = New System.Drawing.Point(8, 64)
		Me.Label29.Name = "Label29"
		Me.Label29.Size = New System.Drawing.Size(104, 23)
		Me.Label29.TabIndex = 65
		Me.Label29.Text = "Bias"
		Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label30
		'
		Me.Label30.Location = New System.Drawing.Point(8, 32)
		Me.Label30.Name = "Label30"
		Me.Label30.Size = New System.Drawing.Size(104, 23)
		Me.Label30.TabIndex = 64
		Me.Label30.Text = "Modeled Average"
		Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label31
		'
		Me.Label31.Location = New System.Drawing.Point(8, 8)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(104, 23)
		Me.Label31.TabIndex = 63
		Me.Label31.Text = "Observed Average"
		Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LblRMSEAll
		'
		Me.LblRMSEAll.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblRMSEAll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblRMSEAll.Location = New System.Drawing.Point(120, 88)
		Me.LblRMSEAll.Name = "LblRMSEAll"
		Me.LblRMSEAll.Size = New System.Drawing.Size(120, 23)
		Me.LblRMSEAll.TabIndex = 62
		Me.LblRMSEAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblModAvgAll
		'
		Me.LblModAvgAll.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblModAvgAll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblModAvgAll.Location = New System.Drawing.Point(120, 32)
		Me.LblModAvgAll.Name = "LblModAvgAll"
		Me.LblModAvgAll.Size = New System.Drawing.Size(120, 23)
		Me.LblModAvgAll.TabIndex = 60
		Me.LblModAvgAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblObsAvgAll
		'
		Me.LblObsAvgAll.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblObsAvgAll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblObsAvgAll.Location = New System.Drawing.Point(120, 8)
		Me.LblObsAvgAll.Name = "LblObsAvgAll"
		Me.LblObsAvgAll.Size = New System.Drawing.Size(120, 23)
		Me.LblObsAvgAll.TabIndex = 61
		Me.LblObsAvgAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TabPageStatDay
		'
		Me.TabPageStatDay.Controls.Add(Me.RichTextBox2)
		Me.TabPageStatDay.Controls.Add(Me.Label5)
		Me.TabPageStatDay.Controls.Add(Me.Label6)
		Me.TabPageStatDay.Controls.Add(Me.Label7)
		Me.TabPageStatDay.Controls.Add(Me.Label8)
		Me.TabPageStatDay.Controls.Add(Me.Label9)
		Me.TabPageStatDay.Controls.Add(Me.Label10)
		Me.TabPageStatDay.Controls.Add(Me.LblDayME)
		Me.TabPageStatDay.Controls.Add(Me.LblDayR2)
		Me.TabPageStatDay.Controls.Add(Me.LblDayBias)
		Me.TabPageStatDay.Controls.Add(Me.Label14)
		Me.TabPageStatDay.Controls.Add(Me.Label15)
		Me.TabPageStatDay.Controls.Add(Me.Label16)
		Me.TabPageStatDay.Controls.Add(Me.Label23)
		Me.TabPageStatDay.Controls.Add(Me.Label24)
		Me.TabPageStatDay.Controls.Add(Me.Label25)
		Me.TabPageStatDay.Controls.Add(Me.LblDayRMSE)
		Me.TabPageStatDay.Controls.Add(Me.LblDayModAvg)
		Me.TabPageStatDay.Controls.Add(Me.LblDayObsAvg)
		Me.TabPageStatDay.Location = New System.Drawing.Point(4, 22)
		Me.TabPageStatDay.Name = "TabPageStatDay"
		Me.TabPageStatDay.Size = New System.Drawing.Size(552, 430)
		Me.TabPageStatDay.TabIndex = 3
		Me.TabPageStatDay.Text = "Statistic (Daily)"
		'
		'RichTextBox2
		'
		Me.RichTextBox2.Location = New System.Drawing.Point(8, 184)
		Me.RichTextBox2.Name = "RichTextBox2"
		Me.RichTextBox2.ReadOnly = True
		Me.RichTextBox2.Size = New System.Drawing.Size(528, 96)
		Me.RichTextBox2.TabIndex = 96
		Me.RichTextBox2.Text = "Notes:" & Global.Microsoft.VisualBasic.ChrW(10) & "- Statistcs from Daily Averaged Observed Data (X V" & _
	"alues). " & Global.Microsoft.VisualBasic.ChrW(10) & "- For each observed data value the corresponding model " & _
	"value (daily averaged) is used (Y Values)." & Global.Microsoft.VisualBasic.ChrW(10) & "- Statistics analysis are" & _
	" based on X and Y values."
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label5.Location = New System.Drawing.Point(256, 32)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(280, 23)
		Me.Label5.TabIndex = 95
		Me.Label5.Text = "Average of Modeled Data (see Note)"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label6.Location = New System.Drawing.Point(256, 8)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(280, 23)
		Me.Label6.TabIndex = 94
		Me.Label6.Text = "Average of Daily Averaged Observed Data"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label7.Location = New System.Drawing.Point(256, 144)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(280, 23)
		Me.Label7.TabIndex = 93
		Me.Label7.Text = "Negative - Bad, 0 - Good as average, 1 - perfect results"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label8.Location = New System.Drawing.Point(256, 112)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(280, 23)
		Me.Label8.TabIndex = 92
		Me.Label8.Text = "Correlation Coefficient (0 - bad results, 1- perfect results)"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label9.Location = New System.Drawing.Point(256, 88)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(280, 23)
		Me.Label9.TabIndex = 91
		Me.Label9.Text = "Root Mean Square Error"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label10.Location = New System.Drawing.Point(256, 64)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(280, 23)
		Me.Label10.TabIndex = 90
		Me.Label10.Text = "Should be close to 0"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LblDayME
		'
		Me.LblDayME.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblDayME.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblDayME.Location = New System.Drawing.Point(120, 144)
		Me.LblDayME.Name = "LblDayME"
		Me.LblDayME.Size = New System.Drawing.Size(120, 23)
		Me.LblDayME.TabIndex = 89
		Me.LblDayME.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblDayR2
		'
		Me.LblDayR2.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblDayR2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblDayR2.Location = New System.Drawing.Point(120, 112)
		Me.LblDayR2.Name = "LblDayR2"
		Me.LblDayR2.Size = New System.Drawing.Size(120, 23)
		Me.LblDayR2.TabIndex = 88
		Me.LblDayR2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblDayBias
		'
		Me.LblDayBias.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblDayBias.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblDayBias.Location = New System.Drawing.Point(120, 64)
		Me.LblDayBias.Name = "LblDayBias"
		Me.LblDayBias.Size = New System.Drawing.Size(120, 23)
		Me.LblDayBias.TabIndex = 87
		Me.LblDayBias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label14
		'
		Me.Label14.Location = New System.Drawing.Point(8, 144)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(104, 23)
		Me.Label14.TabIndex = 86
		Me.Label14.Text = "Model Efficiency"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label15
		'
		Me.Label15.Location = New System.Drawing.Point(8, 112)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(104, 23)
		Me.Label15.TabIndex = 85
		Me.Label15.Text = "R2"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label16
		'
		Me.Label16.Location = New System.Drawing.Point(8, 88)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(104, 23)
		Me.Label16.TabIndex = 84
		Me.Label16.Text = "RMSE"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label23
		'
		Me.Label23.Location = New System.Drawing.Point(8, 64)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(104, 23)
		Me.Label23.TabIndex = 83
		Me.Label23.Text = "Bias"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label24
		'
		Me.Label24.Location = New System.Drawing.Point(8, 32)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(104, 23)
		Me.Label24.TabIndex = 82
		Me.Label24.Text = "Modeled Average"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label25
		'
		Me.Label25.Location = New System.Drawing.Point(8, 8)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(104, 23)
		Me.Label25.TabIndex = 81
		Me.Label25.Text = "Observed Average"
		Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LblDayRMSE
		'
		Me.LblDayRMSE.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblDayRMSE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblDayRMSE.Location = New System.Drawing.Point(120, 88)
		Me.LblDayRMSE.Name = "LblDayRMSE"
		Me.LblDayRMSE.Size = New System.Drawing.Size(120, 23)
		Me.LblDayRMSE.TabIndex = 80
		Me.LblDayRMSE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblDayModAvg
		'
		Me.LblDayModAvg.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblDayModAvg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblDayModAvg.Location = New System.Drawing.Point(120, 32)
		Me.LblDayModAvg.Name = "LblDayModAvg"
		Me.LblDayModAvg.Size = New System.Drawing.Size(120, 23)
		Me.LblDayModAvg.TabIndex = 78
		Me.LblDayModAvg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblDayObsAvg
		'
		Me.LblDayObsAvg.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblDayObsAvg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblDayObsAvg.Location = New System.Drawing.Point(120, 8)
		Me.LblDayObsAvg.Name = "LblDayObsAvg"
		Me.LblDayObsAvg.Size = New System.Drawing.Size(120, 23)
		Me.LblDayObsAvg.TabIndex = 79
		Me.LblDayObsAvg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TabPageStatMonth
		'
		Me.TabPageStatMonth.Controls.Add(Me.RichTextBox3)
		Me.TabPageStatMonth.Controls.Add(Me.Label1)
		Me.TabPageStatMonth.Controls.Add(Me.Label4)
		Me.TabPageStatMonth.Controls.Add(Me.Label11)
		Me.TabPageStatMonth.Controls.Add(Me.Label12)
		Me.TabPageStatMonth.Controls.Add(Me.Label13)
		Me.TabPageStatMonth.Controls.Add(Me.Label32)
		Me.TabPageStatMonth.Controls.Add(Me.LblMonthME)
		Me.TabPageStatMonth.Controls.Add(Me.LblMonthR2)
		Me.TabPageStatMonth.Controls.Add(Me.LblMonthBias)
		Me.TabPageStatMonth.Controls.Add(Me.Label36)
		Me.TabPageStatMonth.Controls.Add(Me.Label37)
		Me.TabPageStatMonth.Controls.Add(Me.Label38)
		Me.TabPageStatMonth.Controls.Add(Me.Label39)
		Me.TabPageStatMonth.Controls.Add(Me.Label40)
		Me.TabPageStatMonth.Controls.Add(Me.Label41)
		Me.TabPageStatMonth.Controls.Add(Me.LblMonthRMSE)
		Me.TabPageStatMonth.Controls.Add(Me.LblMonthModAvg)
		Me.TabPageStatMonth.Controls.Add(Me.LblMonthObsAvg)
		Me.TabPageStatMonth.Location = New System.Drawing.Point(4, 22)
		Me.TabPageStatMonth.Name = "TabPageStatMonth"
		Me.TabPageStatMonth.Size = New System.Drawing.Size(552, 430)
		Me.TabPageStatMonth.TabIndex = 4
		Me.TabPageStatMonth.Text = "Statistic (Monthly)"
		'
		'RichTextBox3
		'
		Me.RichTextBox3.Location = New System.Drawing.Point(8, 184)
		Me.RichTextBox3.Name = "RichTextBox3"
		Me.RichTextBox3.ReadOnly = True
		Me.RichTextBox3.Size = New System.Drawing.Size(528, 96)
		Me.RichTextBox3.TabIndex = 115
		Me.RichTextBox3.Text = "Notes:" & Global.Microsoft.VisualBasic.ChrW(10) & "- Statistcs from Monthly Averaged Observed Data (X " & _
	"Values). " & Global.Microsoft.VisualBasic.ChrW(10) & "- For each observed data value the corresponding " & _
	"model value monthly averaged) is used (Y Values)." & Global.Microsoft.VisualBasic.ChrW(10) & "- Statistics analys" & _
	"is are based on X and Y values."
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label1.Location = New System.Drawing.Point(256, 32)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(280, 23)
		Me.Label1.TabIndex = 114
		Me.Label1.Text = "Average of Modeled Data (see Note)"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label4.Location = New System.Drawing.Point(256, 8)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(280, 23)
		Me.Label4.TabIndex = 113
		Me.Label4.Text = "Average of Monthly Averaged Observed Data"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label11.Location = New System.Drawing.Point(256, 144)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(280, 23)
		Me.Label11.TabIndex = 112
		Me.Label11.Text = "Negative - Bad, 0 - Good as average, 1 - perfect results"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label12.Location = New System.Drawing.Point(256, 112)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(280, 23)
		Me.Label12.TabIndex = 111
		Me.Label12.Text = "Correlation Coefficient (0 - bad results, 1- perfect results)"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label13.Location = New System.Drawing.Point(256, 88)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(280, 23)
		Me.Label13.TabIndex = 110
		Me.Label13.Text = "Root Mean Square Error"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label32
		'
		Me.Label32.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label32.Location = New System.Drawing.Point(256, 64)
		Me.Label32.Name = "Label32"
		Me.Label32.Size = New System.Drawing.Size(280, 23)
		Me.Label32.TabIndex = 109
		Me.Label32.Text = "Should be close to 0"
		Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LblMonthME
		'
		Me.LblMonthME.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblMonthME.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblMonthME.Location = New System.Drawing.Point(120, 144)
		Me.LblMonthME.Name = "LblMonthME"
		Me.LblMonthME.Size = New System.Drawing.Size(120, 23)
		Me.LblMonthME.TabIndex = 108
		Me.LblMonthME.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblMonthR2
		'
		Me.LblMonthR2.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblMonthR2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblMonthR2.Location = New System.Drawing.Point(120, 112)
		Me.LblMonthR2.Name = "LblMonthR2"
		Me.LblMonthR2.Size = New System.Drawing.Size(120, 23)
		Me.LblMonthR2.TabIndex = 107
		Me.LblMonthR2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblMonthBias
		'
		Me.LblMonthBias.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblMonthBias.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblMonthBias.Location = New System.Drawing.Point(120, 64)
		Me.LblMonthBias.Name = "LblMonthBias"
		Me.LblMonthBias.Size = New System.Drawing.Size(120, 23)
		Me.LblMonthBias.TabIndex = 106
		Me.LblMonthBias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label36
		'
		Me.Label36.Location = New System.Drawing.Point(8, 144)
		Me.Label36.Name = "Label36"
		Me.Label36.Size = New System.Drawing.Size(104, 23)
		Me.Label36.TabIndex = 105
		Me.Label36.Text = "Model Efficiency"
		Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label37
		'
		Me.Label37.Location = New System.Drawing.Point(8, 112)
		Me.Label37.Name = "Label37"
		Me.Label37.Size = New System.Drawing.Size(104, 23)
		Me.Label37.TabIndex = 104
		Me.Label37.Text = "R2"
		Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label38
		'
		Me.Label38.Location = New System.Drawing.Point(8, 88)
		Me.Label38.Name = "Label38"
		Me.Label38.Size = New System.Drawing.Size(104, 23)
		Me.Label38.TabIndex = 103
		Me.Label38.Text = "RMSE"
		Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label39
		'
		Me.Label39.Location = New System.Drawing.Point(8, 64)
		Me.Label39.Name = "Label39"
		Me.Label39.Size = New System.Drawing.Size(104, 23)
		Me.Label39.TabIndex = 102
		Me.Label39.Text = "Bias"
		Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label40
		'
		Me.Label40.Location = New System.Drawing.Point(8, 32)
		Me.Label40.Name = "Label40"
		Me.Label40.Size = New System.Drawing.Size(104, 23)
		Me.Label40.TabIndex = 101
		Me.Label40.Text = "Modeled Average"
		Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label41
		'
		Me.Label41.Location = New System.Drawing.Point(8, 8)
		Me.Label41.Name = "Label41"
		Me.Label41.Size = New System.Drawing.Size(104, 23)
		Me.Label41.TabIndex = 100
		Me.Label41.Text = "Observed Average"
		Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LblMonthRMSE
		'
		Me.LblMonthRMSE.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblMonthRMSE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblMonthRMSE.Location = New System.Drawing.Point(120, 88)
		Me.LblMonthRMSE.Name = "LblMonthRMSE"
		Me.LblMonthRMSE.Size = New System.Drawing.Size(120, 23)
		Me.LblMonthRMSE.TabIndex = 99
		Me.LblMonthRMSE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblMonthModAvg
		'
		Me.LblMonthModAvg.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblMonthModAvg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblMonthModAvg.Location = New System.Drawing.Point(120, 32)
		Me.LblMonthModAvg.Name = "LblMonthModAvg"
		Me.LblMonthModAvg.Size = New System.Drawing.Size(120, 23)
		Me.LblMonthModAvg.TabIndex = 97
		Me.LblMonthModAvg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblMonthObsAvg
		'
		Me.LblMonthObsAvg.BackColor = System.Drawing.SystemColors.ControlDark
		Me.LblMonthObsAvg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblMonthObsAvg.Location = New System.Drawing.Point(120, 8)
		Me.LblMonthObsAvg.Name = "LblMonthObsAvg"
		Me.LblMonthObsAvg.Size = New System.Drawing.Size(120, 23)
		Me.LblMonthObsAvg.TabIndex = 98
		Me.LblMonthObsAvg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TabPageAllGraph
		'
		Me.TabPageAllGraph.Controls.Add(Me.AxChartAll)
		Me.TabPageAllGraph.Location = New System.Drawing.Point(4, 22)
		Me.TabPageAllGraph.Name = "TabPageAllGraph"
		Me.TabPageAllGraph.Size = New System.Drawing.Size(552, 430)
		Me.TabPageAllGraph.TabIndex = 1
		Me.TabPageAllGraph.Text = "Graph (All)"
		'
		'TabPageDayGraph
		'
		Me.TabPageDayGraph.Controls.Add(Me.AxChartDay)
		Me.TabPageDayGraph.Location = New System.Drawing.Point(4, 22)
		Me.TabPageDayGraph.Name = "TabPageDayGraph"
		Me.TabPageDayGraph.Size = New System.Drawing.Size(552, 430)
		Me.TabPageDayGraph.TabIndex = 5
		Me.TabPageDayGraph.Text = "Graph (Daily)"
		'
		'AxChartDay
		'
		Me.AxChartDay.ContainingControl = CType(Me, System.Windows.Forms.ContainerControl)
		Me.AxChartDay.DataSource = Nothing
		Me.AxChartDay.Enabled = True
		Me.AxChartDay.Location = New System.Drawing.Point(8, 7)
		Me.AxChartDay.Name = "AxChartDay"
		Me.AxChartDay.OcxState = CType(resources.GetObject("AxChartDay.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AxChartDay.Size = New System.Drawing.Size(536, 416)
		Me.AxChartDay.TabIndex = 35
		'
		'TabPageMonthGraph
		'
		Me.TabPageMonthGraph.Controls.Add(Me.AxChartMonth)
		Me.TabPageMonthGraph.Location = New System.Drawing.Point(4, 22)
		Me.TabPageMonthGraph.Name = "TabPageMonthGraph"
		Me.TabPageMonthGraph.Size = New System.Drawing.Size(552, 430)
		Me.TabPageMonthGraph.TabIndex = 6
		Me.TabPageMonthGraph.Text = "Graph (Monthly)"
		'
		'AxChartMonth
		'
		Me.AxChartMonth.ContainingControl = CType(Me, System.Windows.Forms.ContainerControl)
		Me.AxChartMonth.DataSource = Nothing
		Me.AxChartMonth.Enabled = True
		Me.AxChartMonth.Location = New System.Drawing.Point(8, 7)
		Me.AxChartMonth.Name = "AxChartMonth"
		Me.AxChartMonth.OcxState = CType(resources.GetObject("AxChartMonth.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AxChartMonth.Size = New System.Drawing.Size(536, 416)
		Me.AxChartMonth.TabIndex = 35
		'
		'Label33
		'
		Me.Label33.Location = New System.Drawing.Point(8, 472)
		Me.Label33.Name = "Label33"
		Me.Label33.Size = New System.Drawing.Size(440, 32)
		Me.Label33.TabIndex = 46
		Me.Label33.Text = "Copyright (C) 1985, 1998, 2002, 2006. Sample Research Group, Sample College"
		'
		'FlowAnalyser
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(578, 504)
		Me.Controls.Add(Me.Label33)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.Button1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Name = "FlowAnalyser"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Mohid Statistical Analyser"
		Me.GroupInput.ResumeLayout(False)
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupParameter.ResumeLayout(False)
		CType(Me.AxChartAll, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabControl1.ResumeLayout(False)
		Me.TabPageGeral.ResumeLayout(False)
		Me.GroupBoxTS.ResumeLayout(False)
		Me.TabPageStatAll.ResumeLayout(False)
		Me.TabPageStatDay.ResumeLayout(False)
		Me.TabPageStatMonth.ResumeLayout(False)
		Me.TabPageAllGraph.ResumeLayout(False)
		Me.TabPageDayGraph.ResumeLayout(False)
		CType(Me.AxChartDay, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPageMonthGraph.ResumeLayout(False)
		CType(Me.AxChartMonth, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
