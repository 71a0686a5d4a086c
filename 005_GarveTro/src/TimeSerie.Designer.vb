Partial Public Class TimeSerie
    Inherits System.Windows.Forms.Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents GroupHeader As System.Windows.Forms.GroupBox
    Friend WithEvents LocI As Mohid_Base.ReadValue
    Friend WithEvents btnUncheckAll As System.Windows.Forms.Button
    Friend WithEvents LocJ As Mohid_Base.ReadValue
    Friend WithEvents btnCheckAll As System.Windows.Forms.Button
    Friend WithEvents ButtonExport As System.Windows.Forms.Button
    Friend WithEvents GroupChooseDates As System.Windows.Forms.GroupBox
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents NewEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents LocK As Mohid_Base.ReadValue
    Friend WithEvents lblInitialDate As System.Windows.Forms.Label
    Friend WithEvents lblTimeUnits As System.Windows.Forms.Label
    Friend WithEvents EndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtTimeUnits As System.Windows.Forms.TextBox
    Friend WithEvents lblNewEndDate As System.Windows.Forms.Label
    Friend WithEvents ChkProperties As System.Windows.Forms.CheckedListBox
    Friend WithEvents NewInitialDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblNewInitialDate As System.Windows.Forms.Label
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
    Friend WithEvents InitialDate As System.Windows.Forms.DateTimePicker
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.GroupHeader = New System.Windows.Forms.GroupBox
        Me.EndDate = New System.Windows.Forms.DateTimePicker
        Me.lblEndDate = New System.Windows.Forms.Label
        Me.txtTimeUnits = New System.Windows.Forms.TextBox
        Me.lblTimeUnits = New System.Windows.Forms.Label
        Me.lblInitialDate = New System.Windows.Forms.Label
        Me.InitialDate = New System.Windows.Forms.DateTimePicker
        Me.LocK = New Mohid_Base.ReadValue
        Me.LocJ = New Mohid_Base.ReadValue
        Me.LocI = New Mohid_Base.ReadValue
        Me.ChkProperties = New System.Windows.Forms.CheckedListBox
        Me.ButtonOpen = New System.Windows.Forms.Button
        Me.lblNewInitialDate = New System.Windows.Forms.Label
        Me.NewInitialDate = New System.Windows.Forms.DateTimePicker
        Me.lblNewEndDate = New System.Windows.Forms.Label
        Me.NewEndDate = New System.Windows.Forms.DateTimePicker
        Me.ButtonExport = New System.Windows.Forms.Button
        Me.GroupChooseDates = New System.Windows.Forms.GroupBox
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.btnCheckAll = New System.Windows.Forms.Button
        Me.btnUncheckAll = New System.Windows.Forms.Button
        Me.GroupHeader.SuspendLayout()
        Me.GroupChooseDates.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(104, 368)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(192, 368)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "Cancel"
        '
        'GroupHeader
        '
        Me.GroupHeader.Controls.Add(Me.EndDate)
        Me.GroupHeader.Controls.Add(Me.lblEndDate)
        Me.GroupHeader.Controls.Add(Me.txtTimeUnits)
        Me.GroupHeader.Controls.Add(Me.lblTimeUnits)
        Me.GroupHeader.Controls.Add(Me.lblInitialDate)
        Me.GroupHeader.Controls.Add(Me.InitialDate)
        Me.GroupHeader.Controls.Add(Me.LocK)
        Me.GroupHeader.Controls.Add(Me.LocJ)
        Me.GroupHeader.Controls.Add(Me.LocI)
        Me.GroupHeader.Location = New System.Drawing.Point(8, 8)
        Me.GroupHeader.Name = "GroupHeader"
        Me.GroupHeader.Size = New System.Drawing.Size(376, 120)
        Me.GroupHeader.TabIndex = 2
        Me.GroupHeader.TabStop = False
        Me.GroupHeader.Text = "Original Header"
        '
        'EndDate
        '
        Me.EndDate.CustomFormat = "dd-MMM-yyyy HH:mm:ss"
        Me.EndDate.Enabled = False
        Me.EndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EndDate.Location = New System.Drawing.Point(224, 56)
        Me.EndDate.Name = "EndDate"
        Me.EndDate.ShowUpDown = True
        Me.EndDate.Size = New System.Drawing.Size(136, 20)
        Me.EndDate.TabIndex = 8
        '
        'lblEndDate
        '
        Me.lblEndDate.Location = New System.Drawing.Point(168, 56)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.Size = New System.Drawing.Size(56, 23)
        Me.lblEndDate.TabIndex = 7
        Me.lblEndDate.Text = "End Date"
        Me.lblEndDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTimeUnits
        '
        Me.txtTimeUnits.Location = New System.Drawing.Point(224, 88)
        Me.txtTimeUnits.Name = "txtTimeUnits"
        Me.txtTimeUnits.ReadOnly = True
        Me.txtTimeUnits.Size = New System.Drawing.Size(136, 20)
        Me.txtTimeUnits.TabIndex = 6
        Me.txtTimeUnits.Text = ""
        '
        'lblTimeUnits
        '
        Me.lblTimeUnits.Location = New System.Drawing.Point(160, 88)
        Me.lblTimeUnits.Name = "lblTimeUnits"
        Me.lblTimeUnits.Size = New System.Drawing.Size(64, 23)
        Me.lblTimeUnits.TabIndex = 5
        Me.lblTimeUnits.Text = "Time Units"
        Me.lblTimeUnits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInitialDate
        '
        Me.lblInitialDate.Location = New System.Drawing.Point(160, 24)
        Me.lblInitialDate.Name = "lblInitialDate"
        Me.lblInitialDate.Size = New System.Drawing.Size(64, 23)
        Me.lblInitialDate.TabIndex = 4
        Me.lblInitialDate.Text = "Initial Date"
        Me.lblInitialDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InitialDate
        '
        Me.InitialDate.CustomFormat = "dd-MMM-yyyy HH:mm:ss"
        Me.InitialDate.Enabled = False
        Me.InitialDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.InitialDate.Location = New System.Drawing.Point(224, 24)
        Me.InitialDate.Name = "InitialDate"
        Me.InitialDate.ShowUpDown = True
        Me.InitialDate.Size = New System.Drawing.Size(136, 20)
        Me.InitialDate.TabIndex = 3
        '
        'LocK
        '
        Me.LocK.Enabled = False
        Me.LocK.LabelText = "Localization K"
        Me.LocK.Location = New System.Drawing.Point(8, 88)
        Me.LocK.Name = "LocK"
        Me.LocK.Size = New System.Drawing.Size(152, 24)
        Me.LocK.TabIndex = 2
        Me.LocK.Value = 0.0!
        '
        'LocJ
        '
        Me.LocJ.Enabled = False
        Me.LocJ.LabelText = "Localization J"
        Me.LocJ.Location = New System.Drawing.Point(8, 56)
        Me.LocJ.Name = "LocJ"
        Me.LocJ.Size = New System.Drawing.Size(152, 24)
        Me.LocJ.TabIndex = 1
        Me.LocJ.Value = 0.0!
        '
        'LocI
        '
        Me.LocI.Enabled = False
        Me.LocI.LabelText = "Localization I"
        Me.LocI.Location = New System.Drawing.Point(8, 24)
        Me.LocI.Name = "LocI"
        Me.LocI.Size = New System.Drawing.Size(152, 24)
        Me.LocI.TabIndex = 0
        Me.LocI.Value = 0.0!
        '
        'ChkProperties
        '
        Me.ChkProperties.CheckOnClick = True
        Me.ChkProperties.Location = New System.Drawing.Point(8, 224)
        Me.ChkProperties.Name = "ChkProperties"
        Me.ChkProperties.Size = New System.Drawing.Size(376, 139)
        Me.ChkProperties.TabIndex = 3
        '
        'ButtonOpen
        '
        Me.ButtonOpen.Location = New System.Drawing.Point(232, 144)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(72, 23)
        Me.ButtonOpen.TabIndex = 4
        Me.ButtonOpen.Text = "Open file..."
        '
        'lblNewInitialDate
        '
        Me.lblNewInitialDate.Location = New System.Drawing.Point(8, 16)
        Me.lblNewInitialDate.Name = "lblNewInitialDate"
        Me.lblNewInitialDate.Size = New System.Drawing.Size(64, 32)
        Me.lblNewInitialDate.TabIndex = 5
        Me.lblNewInitialDate.Text = "Initial Date"
        Me.lblNewInitialDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NewInitialDate
        '
        Me.NewInitialDate.CustomFormat = "dd-MMM-yyyy HH:mm:ss"
        Me.NewInitialDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.NewInitialDate.Location = New System.Drawing.Point(72, 24)
        Me.NewInitialDate.Name = "NewInitialDate"
        Me.NewInitialDate.ShowUpDown = True
        Me.NewInitialDate.Size = New System.Drawing.Size(136, 20)
        Me.NewInitialDate.TabIndex = 6
        '
        'lblNewEndDate
        '
        Me.lblNewEndDate.Location = New System.Drawing.Point(8, 56)
        Me.lblNewEndDate.Name = "lblNewEndDate"
        Me.lblNewEndDate.Size = New System.Drawing.Size(56, 24)
        Me.lblNewEndDate.TabIndex = 7
        Me.lblNewEndDate.Text = "End Date"
        Me.lblNewEndDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NewEndDate
        '
        Me.NewEndDate.CustomFormat = "dd-MMM-yyyy HH:mm:ss"
        Me.NewEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.NewEndDate.Location = New System.Drawing.Point(72, 56)
        Me.NewEndDate.Name = "NewEndDate"
        Me.NewEndDate.ShowUpDown = True
        Me.NewEndDate.Size = New System.Drawing.Size(136, 20)
        Me.NewEndDate.TabIndex = 8
        '
        'ButtonExport
        '
        Me.ButtonExport.Location = New System.Drawing.Point(312, 144)
        Me.ButtonExport.Name = "ButtonExport"
        Me.ButtonExport.Size = New System.Drawing.Size(72, 23)
        Me.ButtonExport.TabIndex = 9
        Me.ButtonExport.Text = "Export..."
        '
        'GroupChooseDates
        '
        Me.GroupChooseDates.Controls.Add(Me.lblNewInitialDate)
        Me.GroupChooseDates.Controls.Add(Me.NewInitialDate)
        Me.GroupChooseDates.Controls.Add(Me.lblNewEndDate)
        Me.GroupChooseDates.Controls.Add(Me.NewEndDate)
        Me.GroupChooseDates.Location = New System.Drawing.Point(8, 128)
        Me.GroupChooseDates.Name = "GroupChooseDates"
        Me.GroupChooseDates.Size = New System.Drawing.Size(216, 88)
        Me.GroupChooseDates.TabIndex = 10
        Me.GroupChooseDates.TabStop = False
        Me.GroupChooseDates.Text = "Choose dates"
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.DefaultExt = "dat"
        Me.SaveFileDialog.FileName = "NewTimeSerie"
        Me.SaveFileDialog.Filter = "All files(*.*)|*.*"
        Me.SaveFileDialog.Title = "Save new time serie"
        '
        'btnCheckAll
        '
        Me.btnCheckAll.Location = New System.Drawing.Point(232, 176)
        Me.btnCheckAll.Name = "btnCheckAll"
        Me.btnCheckAll.Size = New System.Drawing.Size(72, 23)
        Me.btnCheckAll.TabIndex = 11
        Me.btnCheckAll.Text = "Check All"
        '
        'btnUncheckAll
        '
        Me.btnUncheckAll.Location = New System.Drawing.Point(312, 176)
        Me.btnUncheckAll.Name = "btnUncheckAll"
        Me.btnUncheckAll.Size = New System.Drawing.Size(72, 23)
        Me.btnUncheckAll.TabIndex = 12
        Me.btnUncheckAll.Text = "Uncheck All"
        '
        'TimeSerie
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(394, 400)
        Me.Controls.Add(Me.btnUncheckAll)
        Me.Controls.Add(Me.btnCheckAll)
        Me.Controls.Add(Me.GroupChooseDates)
        Me.Controls.Add(Me.ButtonExport)
        Me.Controls.Add(Me.ButtonOpen)
        Me.Controls.Add(Me.ChkProperties)
        Me.Controls.Add(Me.GroupHeader)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TimeSerie"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.GroupHeader.ResumeLayout(False)
        Me.GroupChooseDates.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
