Partial Class TimeSerieEditor
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents OpenTimeSerie As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ComboBoxX As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupTimeSeries As System.Windows.Forms.GroupBox
    Friend WithEvents GroupChart As System.Windows.Forms.GroupBox
    Friend WithEvents TreeMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents TreeMenuRemove As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents TreeMenuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents TimeSeriesTree As System.Windows.Forms.TreeView
    Friend WithEvents ListProperties As System.Windows.Forms.ListBox
    Friend WithEvents MenuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEditTimeSerie As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTools As System.Windows.Forms.MenuItem
    Friend WithEvents MenuChart As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRemove As System.Windows.Forms.MenuItem
    Friend WithEvents lblProperties As System.Windows.Forms.Label
    Friend WithEvents ListAllProperties As System.Windows.Forms.ListBox
    Friend WithEvents lblAllCheckedProperties As System.Windows.Forms.Label
    Friend WithEvents chkAddFileNameToLegend As System.Windows.Forms.CheckBox
    Friend WithEvents ToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarRemove As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarSeparator1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarEdit As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarSeparator2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarChart As System.Windows.Forms.ToolBarButton
    Friend WithEvents ButtonChart As System.Windows.Forms.Button
    Friend WithEvents MenuOpenXML As System.Windows.Forms.MenuItem
    Friend WithEvents OpenXMLTimeSerie As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label33 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TimeSerieEditor))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.MenuOpenXML = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.MenuEdit = New System.Windows.Forms.MenuItem
        Me.MenuEditTimeSerie = New System.Windows.Forms.MenuItem
        Me.MenuRemove = New System.Windows.Forms.MenuItem
        Me.MenuTools = New System.Windows.Forms.MenuItem
        Me.MenuChart = New System.Windows.Forms.MenuItem
        Me.OpenTimeSerie = New System.Windows.Forms.OpenFileDialog
        Me.GroupChart = New System.Windows.Forms.GroupBox
        Me.ButtonChart = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBoxX = New System.Windows.Forms.ComboBox
        Me.chkAddFileNameToLegend = New System.Windows.Forms.CheckBox
        Me.GroupTimeSeries = New System.Windows.Forms.GroupBox
        Me.lblAllCheckedProperties = New System.Windows.Forms.Label
        Me.ListAllProperties = New System.Windows.Forms.ListBox
        Me.lblProperties = New System.Windows.Forms.Label
        Me.ListProperties = New System.Windows.Forms.ListBox
        Me.TimeSeriesTree = New System.Windows.Forms.TreeView
        Me.TreeMenu = New System.Windows.Forms.ContextMenu
        Me.TreeMenuEdit = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.TreeMenuRemove = New System.Windows.Forms.MenuItem
        Me.ToolBar = New System.Windows.Forms.ToolBar
        Me.ToolBarOpen = New System.Windows.Forms.ToolBarButton
        Me.ToolBarRemove = New System.Windows.Forms.ToolBarButton
        Me.ToolBarSeparator1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarEdit = New System.Windows.Forms.ToolBarButton
        Me.ToolBarSeparator2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarChart = New System.Windows.Forms.ToolBarButton
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenXMLTimeSerie = New System.Windows.Forms.OpenFileDialog
        Me.Label33 = New System.Windows.Forms.Label
        Me.GroupChart.SuspendLayout()
        Me.GroupTimeSeries.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.MenuEdit, Me.MenuTools})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOpen, Me.MenuOpenXML, Me.MenuItem1, Me.mnuExit})
        Me.mnuFile.ShowShortcut = False
        Me.mnuFile.Text = "&File"
        '
        'mnuOpen
        '
        Me.mnuOpen.Index = 0
        Me.mnuOpen.Text = "Open..."
        '
        'MenuOpenXML
        '
        Me.MenuOpenXML.Index = 1
        Me.MenuOpenXML.Text = "Open XML Time Serie..."
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 3
        Me.mnuExit.Text = "Exit..."
        '
        'MenuEdit
        '
        Me.MenuEdit.Index = 1
        Me.MenuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEditTimeSerie, Me.MenuRemove})
        Me.MenuEdit.Text = "Edit"
        '
        'MenuEditTimeSerie
        '
        Me.MenuEditTimeSerie.Index = 0
        Me.MenuEditTimeSerie.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.MenuEditTimeSerie.Text = "Edit..."
        '
        'MenuRemove
        '
        Me.MenuRemove.Index = 1
        Me.MenuRemove.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.MenuRemove.Text = "Remove..."
        '
        'MenuTools
        '
        Me.MenuTools.Index = 2
        Me.MenuTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuChart})
        Me.MenuTools.Text = "Tools"
        '
        'MenuChart
        '
        Me.MenuChart.Enabled = False
        Me.MenuChart.Index = 0
        Me.MenuChart.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.MenuChart.Text = "Chart..."
        '
        'OpenTimeSerie
        '
        Me.OpenTimeSerie.Multiselect = True
        Me.OpenTimeSerie.RestoreDirectory = True
        Me.OpenTimeSerie.ShowReadOnly = True
        Me.OpenTimeSerie.Title = "Open Time Serie"
        '
        'GroupChart
        '
        Me.GroupChart.Controls.Add(Me.ButtonChart)
        Me.GroupChart.Controls.Add(Me.Label4)
        Me.GroupChart.Controls.Add(Me.ComboBoxX)
        Me.GroupChart.Controls.Add(Me.chkAddFileNameToLegend)
        Me.GroupChart.Enabled = False
        Me.GroupChart.Location = New System.Drawing.Point(8, 272)
        Me.GroupChart.Name = "GroupChart"
        Me.GroupChart.Size = New System.Drawing.Size(520, 48)
        Me.GroupChart.TabIndex = 5
        Me.GroupChart.TabStop = False
        Me.GroupChart.Text = "Chart"
        '
        'ButtonChart
        '
        Me.ButtonChart.Location = New System.Drawing.Point(392, 16)
        Me.ButtonChart.Name = "ButtonChart"
        Me.ButtonChart.Size = New System.Drawing.Size(112, 23)
        Me.ButtonChart.TabIndex = 9
        Me.ButtonChart.Text = "Draw chart!"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 23)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Time Axis"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxX
        '
        Me.ComboBoxX.Items.AddRange(New Object() {"Days", "Hours", "Minutes", "Seconds", "Date"})
        Me.ComboBoxX.Location = New System.Drawing.Point(64, 16)
        Me.ComboBoxX.Name = "ComboBoxX"
        Me.ComboBoxX.Size = New System.Drawing.Size(72, 21)
        Me.ComboBoxX.TabIndex = 2
        Me.ComboBoxX.Text = "Date"
        '
        'chkAddFileNameToLegend
        '
        Me.chkAddFileNameToLegend.Location = New System.Drawing.Point(152, 16)
        Me.chkAddFileNameToLegend.Name = "chkAddFileNameToLegend"
        Me.chkAddFileNameToLegend.Size = New System.Drawing.Size(144, 24)
        Me.chkAddFileNameToLegend.TabIndex = 8
        Me.chkAddFileNameToLegend.Text = "Add file name to legend"
        '
        'GroupTimeSeries
        '
        Me.GroupTimeSeries.Controls.Add(Me.lblAllCheckedProperties)
        Me.GroupTimeSeries.Controls.Add(Me.ListAllProperties)
        Me.GroupTimeSeries.Controls.Add(Me.lblProperties)
        Me.GroupTimeSeries.Controls.Add(Me.ListProperties)
        Me.GroupTimeSeries.Controls.Add(Me.TimeSeriesTree)
        Me.GroupTimeSeries.Location = New System.Drawing.Point(8, 40)
        Me.GroupTimeSeries.Name = "GroupTimeSeries"
        Me.GroupTimeSeries.Size = New System.Drawing.Size(520, 224)
        Me.GroupTimeSeries.TabIndex = 6
        Me.GroupTimeSeries.TabStop = False
        Me.GroupTimeSeries.Text = "Time series"
        '
        'lblAllCheckedProperties
        '
        Me.lblAllCheckedProperties.Location = New System.Drawing.Point(256, 112)
        Me.lblAllCheckedProperties.Name = "lblAllCheckedProperties"
        Me.lblAllCheckedProperties.Size = New System.Drawing.Size(120, 16)
        Me.lblAllCheckedProperties.TabIndex = 4
        Me.lblAllCheckedProperties.Text = "All checked properties"
        '
        'ListAllProperties
        '
        Me.ListAllProperties.Location = New System.Drawing.Point(256, 128)
        Me.ListAllProperties.Name = "ListAllProperties"
        Me.ListAllProperties.Size = New System.Drawing.Size(256, 82)
        Me.ListAllProperties.TabIndex = 3
        '
        'lblProperties
        '
        Me.lblProperties.Location = New System.Drawing.Point(256, 8)
        Me.lblProperties.Name = "lblProperties"
        Me.lblProperties.Size = New System.Drawing.Size(120, 32)
        Me.lblProperties.TabIndex = 2
        Me.lblProperties.Text = "Checked properties in selected time serie file"
        '
        'ListProperties
        '
        Me.ListProperties.Location = New System.Drawing.Point(256, 48)
        Me.ListProperties.Name = "ListProperties"
        Me.ListProperties.Size = New System.Drawing.Size(256, 56)
        Me.ListProperties.TabIndex = 1
        '
        'TimeSeriesTree
        '
        Me.TimeSeriesTree.AllowDrop = True
        Me.TimeSeriesTree.ContextMenu = Me.TreeMenu
        Me.TimeSeriesTree.ImageIndex = -1
        Me.TimeSeriesTree.Location = New System.Drawing.Point(8, 16)
        Me.TimeSeriesTree.Name = "TimeSeriesTree"
        Me.TimeSeriesTree.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("No time series currently opened")})
        Me.TimeSeriesTree.SelectedImageIndex = -1
        Me.TimeSeriesTree.Size = New System.Drawing.Size(240, 200)
        Me.TimeSeriesTree.TabIndex = 0
        '
        'TreeMenu
        '
        Me.TreeMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.TreeMenuEdit, Me.MenuItem2, Me.TreeMenuRemove})
        '
        'TreeMenuEdit
        '
        Me.TreeMenuEdit.Index = 0
        Me.TreeMenuEdit.Text = "Edit..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'TreeMenuRemove
        '
        Me.TreeMenuRemove.Index = 2
        Me.TreeMenuRemove.Text = "Remove..."
        '
        'ToolBar
        '
        Me.ToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarOpen, Me.ToolBarRemove, Me.ToolBarSeparator1, Me.ToolBarEdit, Me.ToolBarSeparator2, Me.ToolBarChart})
        Me.ToolBar.DropDownArrows = True
        Me.ToolBar.ImageList = Me.ImageList
        Me.ToolBar.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.ShowToolTips = True
        Me.ToolBar.Size = New System.Drawing.Size(538, 28)
        Me.ToolBar.TabIndex = 7
        '
        'ToolBarOpen
        '
        Me.ToolBarOpen.ImageIndex = 0
        Me.ToolBarOpen.ToolTipText = "Open time series file"
        '
        'ToolBarRemove
        '
        Me.ToolBarRemove.Enabled = False
        Me.ToolBarRemove.ImageIndex = 1
        Me.ToolBarRemove.ToolTipText = "Remove time serie file"
        '
        'ToolBarSeparator1
        '
        Me.ToolBarSeparator1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarEdit
        '
        Me.ToolBarEdit.Enabled = False
        Me.ToolBarEdit.ImageIndex = 2
        Me.ToolBarEdit.ToolTipText = "Edit time serie"
        '
        'ToolBarSeparator2
        '
        Me.ToolBarSeparator2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarChart
        '
        Me.ToolBarChart.Enabled = False
        Me.ToolBarChart.ImageIndex = 3
        Me.ToolBarChart.ToolTipText = "Draw chart"
        '
        'ImageList
        '
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'OpenXMLTimeSerie
        '
        Me.OpenXMLTimeSerie.DefaultExt = "xml"
        Me.OpenXMLTimeSerie.Filter = "XML Data Files (*.xml)|*.xml"
        Me.OpenXMLTimeSerie.Title = "Load XML Time Serie..."
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(8, 328)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(424, 32)
        Me.Label33.TabIndex = 47
        Me.Label33.Text = "Copyright (C) 1985, 1998, 2002, 2006. Sample Modelling Lab"
        '
        'TimeSerieEditor
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(538, 363)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.GroupTimeSeries)
        Me.Controls.Add(Me.GroupChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "TimeSerieEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Time Serie Editor"
        Me.GroupChart.ResumeLayout(False)
        Me.GroupTimeSeries.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
