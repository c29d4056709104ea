Partial Class Scheduling_Manager
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn71 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Job #")
        Dim UltraGridColumn72 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Backup Type")
        Dim UltraGridColumn73 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Frequency")
        Dim UltraGridColumn74 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Days")
        Dim UltraGridColumn75 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Last Run")
        Dim UltraGridColumn76 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Next Run")
        Dim UltraGridColumn77 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Backup To..")
        Dim UltraGridColumn78 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Details")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Job #")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Backup Type")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Frequency")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Days")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Last Run")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Next Run")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Backup To..")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Details")
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Scheduling_Manager))
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Override16 As Infragistics.Win.UltraWinTree.Override = New Infragistics.Win.UltraWinTree.Override
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Override17 As Infragistics.Win.UltraWinTree.Override = New Infragistics.Win.UltraWinTree.Override
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataBand2 As Infragistics.Win.UltraWinDataSource.UltraDataBand = New Infragistics.Win.UltraWinDataSource.UltraDataBand("Band 1")
        Dim UltraDataColumn20 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("aaa")
        Dim UltraDataColumn18 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("bbbb")
        Dim UltraDataColumn19 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("cccc")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Job #")
        Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Backup Type")
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Frequency")
        Dim UltraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Last Run")
        Dim UltraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Next Run")
        Dim UltraDataColumn14 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Details")
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewScheduleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateNewScheduleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteAllSchedulesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintSchedules = New System.Windows.Forms.ToolStripMenuItem
        Me.FTPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ugrScheduls = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UDScheduls = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.PanelSchedule = New System.Windows.Forms.Panel
        Me.PanelSelectFilesGroup = New System.Windows.Forms.Panel
        Me.UBSelectedFiles = New Infragistics.Win.Misc.UltraGroupBox
        Me.Videos = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TBJobListName = New System.Windows.Forms.TextBox
        Me.Music = New System.Windows.Forms.PictureBox
        Me.TaskFilesList = New System.Windows.Forms.ComboBox
        Me.ContextMenuJobList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.tvJobListFiles = New Infragistics.Win.UltraWinTree.UltraTree
        Me.UGBNotes = New Infragistics.Win.Misc.UltraGroupBox
        Me.TbScheduleDescription = New System.Windows.Forms.TextBox
        Me.Documents = New System.Windows.Forms.PictureBox
        Me.Images = New System.Windows.Forms.PictureBox
        Me.GBCCLocation = New Infragistics.Win.Misc.UltraGroupBox
        Me.PanelCCFTP = New System.Windows.Forms.Panel
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.BtnEdit = New Infragistics.Win.Misc.UltraButton
        Me.UTreeSites = New Infragistics.Win.UltraWinTree.UltraTree
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.PanelAnonyoums = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.TBAccount = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TBPassword = New System.Windows.Forms.TextBox
        Me.PanelLocalDevices = New System.Windows.Forms.Panel
        Me.TBUniqeName = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbCCopyVolumes = New System.Windows.Forms.ComboBox
        Me.lblDestDrive = New System.Windows.Forms.Label
        Me.TBSharedVolumePath = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.CBConnect = New System.Windows.Forms.CheckBox
        Me.PanelSites = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.TBSiteName = New System.Windows.Forms.TextBox
        Me.CBServerType = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TBSiteIP = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TBPort = New System.Windows.Forms.TextBox
        Me.CBanonyoums = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.PanelCCFTP1 = New System.Windows.Forms.Panel
        Me.TBAcountFTP = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TBPassowrd = New System.Windows.Forms.TextBox
        Me.TBAccountUserName = New System.Windows.Forms.TextBox
        Me.TBNotes = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.CBEncryption = New System.Windows.Forms.CheckBox
        Me.CBPasswordProtection = New System.Windows.Forms.CheckBox
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.EventLog1 = New System.Diagnostics.EventLog
        Me.ToolTipManager = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.MenuStrip1.SuspendLayout()
        CType(Me.ugrScheduls, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDScheduls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSchedule.SuspendLayout()
        Me.PanelSelectFilesGroup.SuspendLayout()
        CType(Me.UBSelectedFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UBSelectedFiles.SuspendLayout()
        CType(Me.Videos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Music, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuJobList.SuspendLayout()
        CType(Me.tvJobListFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBNotes.SuspendLayout()
        CType(Me.Documents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Images, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GBCCLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBCCLocation.SuspendLayout()
        Me.PanelCCFTP.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.UTreeSites, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.PanelAnonyoums.SuspendLayout()
        Me.PanelLocalDevices.SuspendLayout()
        Me.PanelSites.SuspendLayout()
        Me.PanelCCFTP1.SuspendLayout()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.NewScheduleToolStripMenuItem, Me.HelpToolStripMenuItem, Me.PrintSchedules, Me.FTPToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(666, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(91, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'NewScheduleToolStripMenuItem
        '
        Me.NewScheduleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateNewScheduleToolStripMenuItem, Me.SaveAllToolStripMenuItem, Me.DeleteAllSchedulesToolStripMenuItem})
        Me.NewScheduleToolStripMenuItem.Name = "NewScheduleToolStripMenuItem"
        Me.NewScheduleToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.NewScheduleToolStripMenuItem.Text = "Schedule"
        '
        'CreateNewScheduleToolStripMenuItem
        '
        Me.CreateNewScheduleToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.CreateNewScheduleToolStripMenuItem.Name = "CreateNewScheduleToolStripMenuItem"
        Me.CreateNewScheduleToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.CreateNewScheduleToolStripMenuItem.Text = "Create New"
        '
        'SaveAllToolStripMenuItem
        '
        Me.SaveAllToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.SaveAllToolStripMenuItem.Name = "SaveAllToolStripMenuItem"
        Me.SaveAllToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.SaveAllToolStripMenuItem.Text = "Save All"
        '
        'DeleteAllSchedulesToolStripMenuItem
        '
        Me.DeleteAllSchedulesToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.DeleteAllSchedulesToolStripMenuItem.Name = "DeleteAllSchedulesToolStripMenuItem"
        Me.DeleteAllSchedulesToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.DeleteAllSchedulesToolStripMenuItem.Text = "Delete All "
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'PrintSchedules
        '
        Me.PrintSchedules.Name = "PrintSchedules"
        Me.PrintSchedules.Size = New System.Drawing.Size(40, 20)
        Me.PrintSchedules.Text = "Print"
        '
        'FTPToolStripMenuItem
        '
        Me.FTPToolStripMenuItem.Name = "FTPToolStripMenuItem"
        Me.FTPToolStripMenuItem.Size = New System.Drawing.Size(22, 20)
        Me.FTPToolStripMenuItem.Text = " "
        '
        'ugrScheduls
        '
        Me.ugrScheduls.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugrScheduls.DataSource = Me.UDScheduls
        Appearance21.BackColor = System.Drawing.Color.White
        Appearance21.BackColor2 = System.Drawing.Color.White
        Appearance21.BackHatchStyle = CType(27, Infragistics.Win.BackHatchStyle)
        Me.ugrScheduls.DisplayLayout.Appearance = Appearance21
        Me.ugrScheduls.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn71.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn71.Header.Fixed = True
        UltraGridColumn71.Header.VisiblePosition = 0
        UltraGridColumn71.MaxWidth = 30
        UltraGridColumn71.MinWidth = 30
        UltraGridColumn71.Width = 30
        UltraGridColumn72.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn72.Header.VisiblePosition = 1
        UltraGridColumn72.Width = 18
        UltraGridColumn73.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn73.Header.VisiblePosition = 2
        UltraGridColumn73.Width = 18
        UltraGridColumn74.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn74.Header.VisiblePosition = 3
        UltraGridColumn74.Width = 153
        UltraGridColumn75.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn75.Header.VisiblePosition = 4
        UltraGridColumn75.Width = 153
        UltraGridColumn76.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn76.Header.VisiblePosition = 5
        UltraGridColumn76.Width = 116
        UltraGridColumn77.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn77.Header.VisiblePosition = 7
        UltraGridColumn77.Width = 77
        UltraGridColumn78.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn78.Header.VisiblePosition = 6
        UltraGridColumn78.Width = 83
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn71, UltraGridColumn72, UltraGridColumn73, UltraGridColumn74, UltraGridColumn75, UltraGridColumn76, UltraGridColumn77, UltraGridColumn78})
        Me.ugrScheduls.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ugrScheduls.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugrScheduls.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrScheduls.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance3.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.BorderColor = System.Drawing.SystemColors.Window
        Me.ugrScheduls.DisplayLayout.GroupByBox.Appearance = Appearance3
        Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrScheduls.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance7
        Me.ugrScheduls.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrScheduls.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.ugrScheduls.DisplayLayout.InterBandSpacing = 10
        Me.ugrScheduls.DisplayLayout.MaxColScrollRegions = 1
        Me.ugrScheduls.DisplayLayout.MaxRowScrollRegions = 1
        Appearance33.ForeColor = System.Drawing.Color.Black
        Me.ugrScheduls.DisplayLayout.Override.ActiveRowAppearance = Appearance33
        Appearance30.BackColor = System.Drawing.Color.Transparent
        Appearance30.BackColor2 = System.Drawing.Color.Transparent
        Me.ugrScheduls.DisplayLayout.Override.ActiveRowCellAppearance = Appearance30
        Appearance31.BackColor = System.Drawing.Color.Silver
        Me.ugrScheduls.DisplayLayout.Override.AddRowAppearance = Appearance31
        Appearance25.BackColor = System.Drawing.Color.Transparent
        Me.ugrScheduls.DisplayLayout.Override.CardAreaAppearance = Appearance25
        Me.ugrScheduls.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.ugrScheduls.DisplayLayout.Override.CellPadding = 0
        Me.ugrScheduls.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.ugrScheduls.DisplayLayout.Override.GroupByRowAppearance = Appearance32
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ugrScheduls.DisplayLayout.Override.HeaderAppearance = Appearance17
        Me.ugrScheduls.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugrScheduls.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.ugrScheduls.DisplayLayout.Override.MaxSelectedCells = 1
        Me.ugrScheduls.DisplayLayout.Override.MaxSelectedRows = 1
        Appearance22.BackColor = System.Drawing.Color.White
        Appearance22.BorderColor = System.Drawing.Color.Silver
        Me.ugrScheduls.DisplayLayout.Override.RowAppearance = Appearance22
        Appearance23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ugrScheduls.DisplayLayout.Override.RowSelectorAppearance = Appearance23
        Me.ugrScheduls.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrScheduls.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance24.BackColor = System.Drawing.Color.Transparent
        Appearance24.BackColor2 = System.Drawing.Color.Transparent
        Appearance24.ForeColor = System.Drawing.Color.Black
        Me.ugrScheduls.DisplayLayout.Override.SelectedCellAppearance = Appearance24
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance1.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance1.ForeColor = System.Drawing.Color.White
        Me.ugrScheduls.DisplayLayout.Override.SelectedRowAppearance = Appearance1
        Appearance2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugrScheduls.DisplayLayout.Override.TemplateAddRowAppearance = Appearance2
        Me.ugrScheduls.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ugrScheduls.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugrScheduls.DisplayLayout.ScrollBounds = CType(0, Infragistics.Win.UltraWinGrid.ScrollBounds)
        Me.ugrScheduls.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugrScheduls.DisplayLayout.UseFixedHeaders = True
        Me.ugrScheduls.DisplayLayout.ViewStyleBand = CType(1, Infragistics.Win.UltraWinGrid.ViewStyleBand)
        Me.ugrScheduls.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugrScheduls.Location = New System.Drawing.Point(0, 27)
        Me.ugrScheduls.Name = "ugrScheduls"
        Me.ugrScheduls.Size = New System.Drawing.Size(663, 179)
        Me.ugrScheduls.TabIndex = 149
        Me.ugrScheduls.Text = "UltraGrid1"
        '
        'UDScheduls
        '
        UltraDataColumn1.DefaultValue = "False"
        UltraDataColumn2.DefaultValue = "False"
        UltraDataColumn3.DefaultValue = "False"
        UltraDataColumn4.DefaultValue = "False"
        UltraDataColumn5.DefaultValue = "False"
        UltraDataColumn6.DefaultValue = "False"
        UltraDataColumn7.DefaultValue = "False"
        UltraDataColumn8.DefaultValue = "False"
        Me.UDScheduls.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8})
        '
        'PanelSchedule
        '
        Me.PanelSchedule.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSchedule.BackColor = System.Drawing.Color.White
        Me.PanelSchedule.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelSchedule.Controls.Add(Me.PanelSelectFilesGroup)
        Me.PanelSchedule.Controls.Add(Me.GBCCLocation)
        Me.PanelSchedule.Location = New System.Drawing.Point(4, 212)
        Me.PanelSchedule.Name = "PanelSchedule"
        Me.PanelSchedule.Size = New System.Drawing.Size(661, 319)
        Me.PanelSchedule.TabIndex = 150
        '
        'PanelSelectFilesGroup
        '
        Me.PanelSelectFilesGroup.Controls.Add(Me.UBSelectedFiles)
        Me.PanelSelectFilesGroup.Controls.Add(Me.UGBNotes)
        Me.PanelSelectFilesGroup.Location = New System.Drawing.Point(3, 5)
        Me.PanelSelectFilesGroup.Name = "PanelSelectFilesGroup"
        Me.PanelSelectFilesGroup.Size = New System.Drawing.Size(289, 307)
        Me.PanelSelectFilesGroup.TabIndex = 60
        '
        'UBSelectedFiles
        '
        Me.UBSelectedFiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UBSelectedFiles.BorderStyle = CType(13, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Appearance38.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.UBSelectedFiles.ContentAreaAppearance = Appearance38
        Me.UBSelectedFiles.Controls.Add(Me.Videos)
        Me.UBSelectedFiles.Controls.Add(Me.PictureBox1)
        Me.UBSelectedFiles.Controls.Add(Me.Label1)
        Me.UBSelectedFiles.Controls.Add(Me.TBJobListName)
        Me.UBSelectedFiles.Controls.Add(Me.Music)
        Me.UBSelectedFiles.Controls.Add(Me.TaskFilesList)
        Me.UBSelectedFiles.Controls.Add(Me.tvJobListFiles)
        Me.UBSelectedFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBSelectedFiles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance8.ForeColor = System.Drawing.Color.Navy
        Me.UBSelectedFiles.HeaderAppearance = Appearance8
        Me.UBSelectedFiles.Location = New System.Drawing.Point(3, 56)
        Me.UBSelectedFiles.Name = "UBSelectedFiles"
        Me.UBSelectedFiles.Size = New System.Drawing.Size(283, 248)
        Me.UBSelectedFiles.TabIndex = 51
        Me.UBSelectedFiles.Text = "Task List"
        Me.UBSelectedFiles.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'Videos
        '
        Me.Videos.Image = CType(resources.GetObject("Videos.Image"), System.Drawing.Image)
        Me.Videos.Location = New System.Drawing.Point(273, 36)
        Me.Videos.Name = "Videos"
        Me.Videos.Size = New System.Drawing.Size(16, 16)
        Me.Videos.TabIndex = 65
        Me.Videos.TabStop = False
        Me.Videos.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(273, 14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 66
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(127, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Save Task As"
        '
        'TBJobListName
        '
        Me.TBJobListName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TBJobListName.Location = New System.Drawing.Point(127, 22)
        Me.TBJobListName.Name = "TBJobListName"
        Me.TBJobListName.Size = New System.Drawing.Size(150, 20)
        Me.TBJobListName.TabIndex = 53
        '
        'Music
        '
        Me.Music.Image = CType(resources.GetObject("Music.Image"), System.Drawing.Image)
        Me.Music.Location = New System.Drawing.Point(273, -8)
        Me.Music.Name = "Music"
        Me.Music.Size = New System.Drawing.Size(16, 16)
        Me.Music.TabIndex = 63
        Me.Music.TabStop = False
        Me.Music.Visible = False
        '
        'TaskFilesList
        '
        Me.TaskFilesList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TaskFilesList.ContextMenuStrip = Me.ContextMenuJobList
        Me.TaskFilesList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TaskFilesList.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaskFilesList.FormattingEnabled = True
        Me.TaskFilesList.Location = New System.Drawing.Point(8, 21)
        Me.TaskFilesList.Name = "TaskFilesList"
        Me.TaskFilesList.Size = New System.Drawing.Size(114, 21)
        Me.TaskFilesList.TabIndex = 52
        '
        'ContextMenuJobList
        '
        Me.ContextMenuJobList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Delete})
        Me.ContextMenuJobList.Name = "ContextMenuJobList"
        Me.ContextMenuJobList.Size = New System.Drawing.Size(170, 26)
        '
        'Delete
        '
        Me.Delete.Name = "Delete"
        Me.Delete.Size = New System.Drawing.Size(169, 22)
        Me.Delete.Text = "ToolStripMenuItem2"
        '
        'tvJobListFiles
        '
        Me.tvJobListFiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance16.BackColor = System.Drawing.Color.Lime
        Me.tvJobListFiles.ColumnSettings.ActiveCellAppearance = Appearance16
        Me.tvJobListFiles.ColumnSettings.AutoFitColumns = CType(1, Infragistics.Win.UltraWinTree.AutoFitColumns)
        Me.tvJobListFiles.ColumnSettings.TipStyleCell = CType(1, Infragistics.Win.UltraWinTree.TipStyleCell)
        Me.tvJobListFiles.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvJobListFiles.Location = New System.Drawing.Point(9, 46)
        Me.tvJobListFiles.Name = "tvJobListFiles"
        Me.tvJobListFiles.NodeConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Override16.NodeStyle = CType(1, Infragistics.Win.UltraWinTree.NodeStyle)
        Me.tvJobListFiles.Override = Override16
        Me.tvJobListFiles.Size = New System.Drawing.Size(268, 196)
        Me.tvJobListFiles.TabIndex = 51
        '
        'UGBNotes
        '
        Me.UGBNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UGBNotes.BorderStyle = CType(13, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Appearance35.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.UGBNotes.ContentAreaAppearance = Appearance35
        Me.UGBNotes.Controls.Add(Me.TbScheduleDescription)
        Me.UGBNotes.Controls.Add(Me.Documents)
        Me.UGBNotes.Controls.Add(Me.Images)
        Me.UGBNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBNotes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance10.ForeColor = System.Drawing.Color.Navy
        Me.UGBNotes.HeaderAppearance = Appearance10
        Me.UGBNotes.Location = New System.Drawing.Point(3, 4)
        Me.UGBNotes.Name = "UGBNotes"
        Me.UGBNotes.Size = New System.Drawing.Size(283, 49)
        Me.UGBNotes.TabIndex = 60
        Me.UGBNotes.Text = "Notes"
        Me.UGBNotes.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'TbScheduleDescription
        '
        Me.TbScheduleDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TbScheduleDescription.Location = New System.Drawing.Point(9, 18)
        Me.TbScheduleDescription.Multiline = True
        Me.TbScheduleDescription.Name = "TbScheduleDescription"
        Me.TbScheduleDescription.Size = New System.Drawing.Size(268, 20)
        Me.TbScheduleDescription.TabIndex = 49
        '
        'Documents
        '
        Me.Documents.Image = CType(resources.GetObject("Documents.Image"), System.Drawing.Image)
        Me.Documents.Location = New System.Drawing.Point(273, 0)
        Me.Documents.Name = "Documents"
        Me.Documents.Size = New System.Drawing.Size(16, 16)
        Me.Documents.TabIndex = 61
        Me.Documents.TabStop = False
        Me.Documents.Visible = False
        '
        'Images
        '
        Me.Images.Image = CType(resources.GetObject("Images.Image"), System.Drawing.Image)
        Me.Images.Location = New System.Drawing.Point(267, 27)
        Me.Images.Name = "Images"
        Me.Images.Size = New System.Drawing.Size(16, 16)
        Me.Images.TabIndex = 62
        Me.Images.TabStop = False
        Me.Images.Visible = False
        '
        'GBCCLocation
        '
        Me.GBCCLocation.BorderStyle = CType(13, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GBCCLocation.ContentAreaAppearance = Appearance11
        Me.GBCCLocation.Controls.Add(Me.PanelCCFTP)
        Me.GBCCLocation.Controls.Add(Me.PanelCCFTP1)
        Me.GBCCLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBCCLocation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance18.ForeColor = System.Drawing.Color.Navy
        Me.GBCCLocation.HeaderAppearance = Appearance18
        Me.GBCCLocation.Location = New System.Drawing.Point(298, 3)
        Me.GBCCLocation.Name = "GBCCLocation"
        Me.GBCCLocation.Size = New System.Drawing.Size(362, 309)
        Me.GBCCLocation.TabIndex = 59
        Me.GBCCLocation.Text = "Backup Locations"
        Me.GBCCLocation.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'PanelCCFTP
        '
        Me.PanelCCFTP.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelCCFTP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelCCFTP.Controls.Add(Me.UltraGroupBox2)
        Me.PanelCCFTP.Controls.Add(Me.UltraGroupBox1)
        Me.PanelCCFTP.Location = New System.Drawing.Point(15, 19)
        Me.PanelCCFTP.Name = "PanelCCFTP"
        Me.PanelCCFTP.Size = New System.Drawing.Size(337, 287)
        Me.PanelCCFTP.TabIndex = 60
        Me.PanelCCFTP.Tag = "Email Addresses"
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.BorderStyle = CType(13, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Appearance6.BackColor = System.Drawing.Color.White
        Me.UltraGroupBox2.ContentAreaAppearance = Appearance6
        Me.UltraGroupBox2.Controls.Add(Me.BtnEdit)
        Me.UltraGroupBox2.Controls.Add(Me.UTreeSites)
        Me.UltraGroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance9.ForeColor = System.Drawing.Color.Navy
        Me.UltraGroupBox2.HeaderAppearance = Appearance9
        Me.UltraGroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(115, 276)
        Me.UltraGroupBox2.TabIndex = 62
        Me.UltraGroupBox2.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'BtnEdit
        '
        Me.BtnEdit.AcceptsFocus = False
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance12.BackColorDisabled = System.Drawing.Color.Silver
        Appearance12.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance12.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        Appearance12.BorderColor = System.Drawing.Color.Black
        Appearance12.ForeColor = System.Drawing.Color.White
        Appearance12.ForeColorDisabled = System.Drawing.Color.White
        Me.BtnEdit.Appearance = Appearance12
        Me.BtnEdit.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.BtnEdit.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.BtnEdit.HotTrackAppearance = Appearance13
        Me.BtnEdit.Location = New System.Drawing.Point(6, 234)
        Me.BtnEdit.Name = "BtnEdit"
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.BtnEdit.PressedAppearance = Appearance14
        Me.BtnEdit.Size = New System.Drawing.Size(103, 33)
        Me.BtnEdit.TabIndex = 205
        Me.BtnEdit.Text = "Edit"
        Me.BtnEdit.UseAppStyling = False
        Me.BtnEdit.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.BtnEdit.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UTreeSites
        '
        Me.UTreeSites.BorderStyle = CType(11, Infragistics.Win.UIElementBorderStyle)
        Appearance15.BackColor = System.Drawing.Color.Lime
        Me.UTreeSites.ColumnSettings.ActiveCellAppearance = Appearance15
        Me.UTreeSites.ColumnSettings.AutoFitColumns = CType(1, Infragistics.Win.UltraWinTree.AutoFitColumns)
        Me.UTreeSites.ColumnSettings.TipStyleCell = CType(1, Infragistics.Win.UltraWinTree.TipStyleCell)
        Me.UTreeSites.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UTreeSites.Location = New System.Drawing.Point(6, 3)
        Me.UTreeSites.Name = "UTreeSites"
        Me.UTreeSites.NodeConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Override17.NodeStyle = CType(1, Infragistics.Win.UltraWinTree.NodeStyle)
        Me.UTreeSites.Override = Override17
        Me.UTreeSites.Size = New System.Drawing.Size(103, 225)
        Me.UTreeSites.TabIndex = 52
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.BorderStyle = CType(13, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Appearance5.BackColor = System.Drawing.Color.White
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance5
        Me.UltraGroupBox1.Controls.Add(Me.PanelAnonyoums)
        Me.UltraGroupBox1.Controls.Add(Me.PanelLocalDevices)
        Me.UltraGroupBox1.Controls.Add(Me.PanelSites)
        Me.UltraGroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance19.ForeColor = System.Drawing.Color.Navy
        Me.UltraGroupBox1.HeaderAppearance = Appearance19
        Me.UltraGroupBox1.Location = New System.Drawing.Point(124, 5)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(208, 277)
        Me.UltraGroupBox1.TabIndex = 61
        Me.UltraGroupBox1.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'PanelAnonyoums
        '
        Me.PanelAnonyoums.BackColor = System.Drawing.Color.Transparent
        Me.PanelAnonyoums.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAnonyoums.Controls.Add(Me.Label8)
        Me.PanelAnonyoums.Controls.Add(Me.TBAccount)
        Me.PanelAnonyoums.Controls.Add(Me.Label9)
        Me.PanelAnonyoums.Controls.Add(Me.TBPassword)
        Me.PanelAnonyoums.Enabled = False
        Me.PanelAnonyoums.Location = New System.Drawing.Point(5, 177)
        Me.PanelAnonyoums.Name = "PanelAnonyoums"
        Me.PanelAnonyoums.Size = New System.Drawing.Size(198, 94)
        Me.PanelAnonyoums.TabIndex = 205
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(5, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 13)
        Me.Label8.TabIndex = 64
        Me.Label8.Text = "Account (User Name)"
        '
        'TBAccount
        '
        Me.TBAccount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TBAccount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBAccount.Location = New System.Drawing.Point(3, 23)
        Me.TBAccount.Name = "TBAccount"
        Me.TBAccount.ReadOnly = True
        Me.TBAccount.Size = New System.Drawing.Size(192, 20)
        Me.TBAccount.TabIndex = 63
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(6, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 66
        Me.Label9.Text = "Password"
        '
        'TBPassword
        '
        Me.TBPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TBPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBPassword.Location = New System.Drawing.Point(3, 65)
        Me.TBPassword.Name = "TBPassword"
        Me.TBPassword.ReadOnly = True
        Me.TBPassword.Size = New System.Drawing.Size(192, 20)
        Me.TBPassword.TabIndex = 65
        '
        'PanelLocalDevices
        '
        Me.PanelLocalDevices.Controls.Add(Me.TBUniqeName)
        Me.PanelLocalDevices.Controls.Add(Me.Label10)
        Me.PanelLocalDevices.Controls.Add(Me.cmbCCopyVolumes)
        Me.PanelLocalDevices.Controls.Add(Me.lblDestDrive)
        Me.PanelLocalDevices.Controls.Add(Me.TBSharedVolumePath)
        Me.PanelLocalDevices.Controls.Add(Me.Label58)
        Me.PanelLocalDevices.Controls.Add(Me.CBConnect)
        Me.PanelLocalDevices.Enabled = False
        Me.PanelLocalDevices.Location = New System.Drawing.Point(5, 7)
        Me.PanelLocalDevices.Name = "PanelLocalDevices"
        Me.PanelLocalDevices.Size = New System.Drawing.Size(198, 164)
        Me.PanelLocalDevices.TabIndex = 207
        '
        'TBUniqeName
        '
        Me.TBUniqeName.BackColor = System.Drawing.Color.White
        Me.TBUniqeName.Enabled = False
        Me.TBUniqeName.Location = New System.Drawing.Point(8, 68)
        Me.TBUniqeName.Name = "TBUniqeName"
        Me.TBUniqeName.ReadOnly = True
        Me.TBUniqeName.Size = New System.Drawing.Size(188, 20)
        Me.TBUniqeName.TabIndex = 67
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label10.Location = New System.Drawing.Point(7, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 13)
        Me.Label10.TabIndex = 68
        Me.Label10.Text = "Uniqe Name"
        '
        'cmbCCopyVolumes
        '
        Me.cmbCCopyVolumes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCCopyVolumes.DropDownWidth = 400
        Me.cmbCCopyVolumes.Location = New System.Drawing.Point(8, 25)
        Me.cmbCCopyVolumes.Name = "cmbCCopyVolumes"
        Me.cmbCCopyVolumes.Size = New System.Drawing.Size(86, 21)
        Me.cmbCCopyVolumes.TabIndex = 64
        '
        'lblDestDrive
        '
        Me.lblDestDrive.BackColor = System.Drawing.Color.Transparent
        Me.lblDestDrive.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestDrive.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblDestDrive.Location = New System.Drawing.Point(7, 7)
        Me.lblDestDrive.Name = "lblDestDrive"
        Me.lblDestDrive.Size = New System.Drawing.Size(64, 15)
        Me.lblDestDrive.TabIndex = 63
        Me.lblDestDrive.Text = "Volume"
        '
        'TBSharedVolumePath
        '
        Me.TBSharedVolumePath.BackColor = System.Drawing.Color.White
        Me.TBSharedVolumePath.Enabled = False
        Me.TBSharedVolumePath.Location = New System.Drawing.Point(8, 110)
        Me.TBSharedVolumePath.Name = "TBSharedVolumePath"
        Me.TBSharedVolumePath.ReadOnly = True
        Me.TBSharedVolumePath.Size = New System.Drawing.Size(188, 20)
        Me.TBSharedVolumePath.TabIndex = 65
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label58.Location = New System.Drawing.Point(7, 92)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(96, 13)
        Me.Label58.TabIndex = 66
        Me.Label58.Text = "Selected Path"
        '
        'CBConnect
        '
        Me.CBConnect.AutoSize = True
        Me.CBConnect.BackColor = System.Drawing.Color.Transparent
        Me.CBConnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBConnect.ForeColor = System.Drawing.Color.Black
        Me.CBConnect.Location = New System.Drawing.Point(3, 137)
        Me.CBConnect.Name = "CBConnect"
        Me.CBConnect.Size = New System.Drawing.Size(123, 17)
        Me.CBConnect.TabIndex = 62
        Me.CBConnect.Text = "Connect anonyoums"
        Me.CBConnect.UseVisualStyleBackColor = False
        '
        'PanelSites
        '
        Me.PanelSites.Controls.Add(Me.Label2)
        Me.PanelSites.Controls.Add(Me.TBSiteName)
        Me.PanelSites.Controls.Add(Me.CBServerType)
        Me.PanelSites.Controls.Add(Me.Label7)
        Me.PanelSites.Controls.Add(Me.TBSiteIP)
        Me.PanelSites.Controls.Add(Me.Label3)
        Me.PanelSites.Controls.Add(Me.TBPort)
        Me.PanelSites.Controls.Add(Me.CBanonyoums)
        Me.PanelSites.Controls.Add(Me.Label4)
        Me.PanelSites.Enabled = False
        Me.PanelSites.Location = New System.Drawing.Point(5, 7)
        Me.PanelSites.Name = "PanelSites"
        Me.PanelSites.Size = New System.Drawing.Size(198, 164)
        Me.PanelSites.TabIndex = 63
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(6, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Site Name"
        '
        'TBSiteName
        '
        Me.TBSiteName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TBSiteName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBSiteName.Location = New System.Drawing.Point(3, 24)
        Me.TBSiteName.Name = "TBSiteName"
        Me.TBSiteName.Size = New System.Drawing.Size(187, 20)
        Me.TBSiteName.TabIndex = 0
        '
        'CBServerType
        '
        Me.CBServerType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CBServerType.FormattingEnabled = True
        Me.CBServerType.Items.AddRange(New Object() {"FTP"})
        Me.CBServerType.Location = New System.Drawing.Point(3, 110)
        Me.CBServerType.Name = "CBServerType"
        Me.CBServerType.Size = New System.Drawing.Size(84, 21)
        Me.CBServerType.TabIndex = 60
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(5, 91)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 61
        Me.Label7.Text = "Server Type"
        '
        'TBSiteIP
        '
        Me.TBSiteIP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TBSiteIP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBSiteIP.Location = New System.Drawing.Point(3, 65)
        Me.TBSiteIP.Name = "TBSiteIP"
        Me.TBSiteIP.Size = New System.Drawing.Size(187, 20)
        Me.TBSiteIP.TabIndex = 56
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(5, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "Site IP or URL"
        '
        'TBPort
        '
        Me.TBPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBPort.Location = New System.Drawing.Point(112, 110)
        Me.TBPort.Name = "TBPort"
        Me.TBPort.Size = New System.Drawing.Size(78, 20)
        Me.TBPort.TabIndex = 58
        '
        'CBanonyoums
        '
        Me.CBanonyoums.AutoSize = True
        Me.CBanonyoums.BackColor = System.Drawing.Color.Transparent
        Me.CBanonyoums.Enabled = False
        Me.CBanonyoums.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBanonyoums.ForeColor = System.Drawing.Color.Black
        Me.CBanonyoums.Location = New System.Drawing.Point(3, 138)
        Me.CBanonyoums.Name = "CBanonyoums"
        Me.CBanonyoums.Size = New System.Drawing.Size(123, 17)
        Me.CBanonyoums.TabIndex = 62
        Me.CBanonyoums.Text = "Connect anonyoums"
        Me.CBanonyoums.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(115, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Port"
        '
        'PanelCCFTP1
        '
        Me.PanelCCFTP1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelCCFTP1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelCCFTP1.Controls.Add(Me.TBAcountFTP)
        Me.PanelCCFTP1.Controls.Add(Me.Label5)
        Me.PanelCCFTP1.Controls.Add(Me.TBPassowrd)
        Me.PanelCCFTP1.Controls.Add(Me.TBAccountUserName)
        Me.PanelCCFTP1.Controls.Add(Me.TBNotes)
        Me.PanelCCFTP1.Controls.Add(Me.Label26)
        Me.PanelCCFTP1.Controls.Add(Me.Label29)
        Me.PanelCCFTP1.Controls.Add(Me.CBEncryption)
        Me.PanelCCFTP1.Controls.Add(Me.CBPasswordProtection)
        Me.PanelCCFTP1.Location = New System.Drawing.Point(15, 53)
        Me.PanelCCFTP1.Name = "PanelCCFTP1"
        Me.PanelCCFTP1.Size = New System.Drawing.Size(242, 202)
        Me.PanelCCFTP1.TabIndex = 59
        Me.PanelCCFTP1.Tag = "Email Addresses"
        '
        'TBAcountFTP
        '
        Me.TBAcountFTP.Location = New System.Drawing.Point(7, 28)
        Me.TBAcountFTP.Name = "TBAcountFTP"
        Me.TBAcountFTP.Size = New System.Drawing.Size(226, 20)
        Me.TBAcountFTP.TabIndex = 67
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(4, 156)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "Cc.. Notes:"
        '
        'TBPassowrd
        '
        Me.TBPassowrd.Location = New System.Drawing.Point(6, 117)
        Me.TBPassowrd.Name = "TBPassowrd"
        Me.TBPassowrd.Size = New System.Drawing.Size(229, 20)
        Me.TBPassowrd.TabIndex = 66
        Me.TBPassowrd.UseSystemPasswordChar = True
        '
        'TBAccountUserName
        '
        Me.TBAccountUserName.Location = New System.Drawing.Point(6, 68)
        Me.TBAccountUserName.Name = "TBAccountUserName"
        Me.TBAccountUserName.Size = New System.Drawing.Size(229, 20)
        Me.TBAccountUserName.TabIndex = 64
        Me.TBAccountUserName.UseSystemPasswordChar = True
        '
        'TBNotes
        '
        Me.TBNotes.Location = New System.Drawing.Point(6, 174)
        Me.TBNotes.Multiline = True
        Me.TBNotes.Name = "TBNotes"
        Me.TBNotes.Size = New System.Drawing.Size(229, 20)
        Me.TBNotes.TabIndex = 57
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label26.Location = New System.Drawing.Point(4, 3)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 22)
        Me.Label26.TabIndex = 59
        Me.Label26.Text = "FTP"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label29.Location = New System.Drawing.Point(3, 51)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(85, 13)
        Me.Label29.TabIndex = 61
        Me.Label29.Text = "User Name"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBEncryption
        '
        Me.CBEncryption.AutoSize = True
        Me.CBEncryption.BackColor = System.Drawing.Color.Transparent
        Me.CBEncryption.ForeColor = System.Drawing.Color.Navy
        Me.CBEncryption.Location = New System.Drawing.Point(149, 94)
        Me.CBEncryption.Name = "CBEncryption"
        Me.CBEncryption.Size = New System.Drawing.Size(86, 17)
        Me.CBEncryption.TabIndex = 58
        Me.CBEncryption.Text = "Encryption"
        Me.CBEncryption.UseVisualStyleBackColor = False
        '
        'CBPasswordProtection
        '
        Me.CBPasswordProtection.AutoSize = True
        Me.CBPasswordProtection.BackColor = System.Drawing.Color.Transparent
        Me.CBPasswordProtection.ForeColor = System.Drawing.Color.Navy
        Me.CBPasswordProtection.Location = New System.Drawing.Point(6, 94)
        Me.CBPasswordProtection.Name = "CBPasswordProtection"
        Me.CBPasswordProtection.Size = New System.Drawing.Size(80, 17)
        Me.CBPasswordProtection.TabIndex = 43
        Me.CBPasswordProtection.Text = "Password"
        Me.CBPasswordProtection.UseVisualStyleBackColor = False
        '
        'UltraDataSource1
        '
        UltraDataBand2.Columns.AddRange(New Object() {UltraDataColumn20, UltraDataColumn18, UltraDataColumn19})
        Me.UltraDataSource1.Band.ChildBands.AddRange(New Object() {UltraDataBand2})
        UltraDataColumn9.DataType = GetType(Decimal)
        UltraDataColumn9.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        UltraDataColumn10.DataType = GetType(Object)
        Me.UltraDataSource1.Band.Columns.AddRange(New Object() {UltraDataColumn9, UltraDataColumn10, UltraDataColumn11, UltraDataColumn12, UltraDataColumn13, UltraDataColumn14})
        '
        'EventLog1
        '
        Me.EventLog1.SynchronizingObject = Me
        '
        'ToolTipManager
        '
        Appearance37.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Appearance37.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Appearance37.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(120, Byte), Integer))
        Appearance37.BorderColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(120, Byte), Integer))
        Appearance37.FontData.Name = "Verdana"
        Appearance37.ForeColor = System.Drawing.Color.Black
        Me.ToolTipManager.Appearance = Appearance37
        Me.ToolTipManager.AutoPopDelay = 10000
        Me.ToolTipManager.ContainingControl = Me
        Appearance36.FontData.Name = "Verdana"
        Me.ToolTipManager.ToolTipTitleAppearance = Appearance36
        '
        'Scheduling_Manager
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(666, 532)
        Me.Controls.Add(Me.PanelSchedule)
        Me.Controls.Add(Me.ugrScheduls)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Scheduling_Manager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scheduling"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.ugrScheduls, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDScheduls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSchedule.ResumeLayout(False)
        Me.PanelSelectFilesGroup.ResumeLayout(False)
        CType(Me.UBSelectedFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UBSelectedFiles.ResumeLayout(False)
        Me.UBSelectedFiles.PerformLayout()
        CType(Me.Videos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Music, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuJobList.ResumeLayout(False)
        CType(Me.tvJobListFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBNotes.ResumeLayout(False)
        Me.UGBNotes.PerformLayout()
        CType(Me.Documents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Images, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GBCCLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBCCLocation.ResumeLayout(False)
        Me.PanelCCFTP.ResumeLayout(False)
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.UTreeSites, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.PanelAnonyoums.ResumeLayout(False)
        Me.PanelAnonyoums.PerformLayout()
        Me.PanelLocalDevices.ResumeLayout(False)
        Me.PanelLocalDevices.PerformLayout()
        Me.PanelSites.ResumeLayout(False)
        Me.PanelSites.PerformLayout()
        Me.PanelCCFTP1.ResumeLayout(False)
        Me.PanelCCFTP1.PerformLayout()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
