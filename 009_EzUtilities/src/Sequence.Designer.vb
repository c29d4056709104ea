<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sequence
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Sequence))
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem17 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem18 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem19 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem20 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem21 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem22 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Me.pnlDiskContainer = New System.Windows.Forms.Panel
        Me.tbPartitionExpander = New System.Windows.Forms.TrackBar
        Me.grpDisk0 = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.grpContainerDisk0 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBSelectSequnce = New System.Windows.Forms.ComboBox
        Me.pnlLayoutDisk0 = New System.Windows.Forms.Panel
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.FilesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.CompareToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DuplicateToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.FoldersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompareFolders = New System.Windows.Forms.ToolStripMenuItem
        Me.DuplicateFolders = New System.Windows.Forms.ToolStripMenuItem
        Me.VolumeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CompareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DuplicateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AnalyzeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DisksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompareToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.DuplicateToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ComapreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VolumesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FilesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RawDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BitMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DisksToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.DuplicateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FoldersToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.VolumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileByFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VHDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VolumeToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.DisksToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.FileByFileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.EreaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.FolderToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.VolumeToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.DiskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.RecentFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GBSerachValue = New System.Windows.Forms.GroupBox
        Me.CBSearchReportName = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CBGenerareReport = New System.Windows.Forms.CheckBox
        Me.UltraColorPicker = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GBParameters = New System.Windows.Forms.GroupBox
        Me.NudNumberOfOccurances = New System.Windows.Forms.NumericUpDown
        Me.UosOccurances = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UosHexVsDecimal = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.GBFindStringValue = New System.Windows.Forms.GroupBox
        Me.CBCaseSensetive = New System.Windows.Forms.CheckBox
        Me.UosStringType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.Label6 = New System.Windows.Forms.Label
        Me.TBStringValue = New System.Windows.Forms.TextBox
        Me.GBFindAsciiValue = New System.Windows.Forms.GroupBox
        Me.NudDecimalValue = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TBAsciiValue = New System.Windows.Forms.TextBox
        Me.NudHexValue = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.GBFindHexValue = New System.Windows.Forms.GroupBox
        Me.UosSignedNumberType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.NudValueToFind = New System.Windows.Forms.NumericUpDown
        Me.LblNupDown = New System.Windows.Forms.Label
        Me.UsoSigned = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UosUnSignedNumberType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.GBFindSequense = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TBSequenceValue = New System.Windows.Forms.TextBox
        Me.UoValueTypes = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.pnlDiskContainer.SuspendLayout()
        CType(Me.tbPartitionExpander, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpDisk0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDisk0.SuspendLayout()
        Me.grpContainerDisk0.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GBSerachValue.SuspendLayout()
        CType(Me.UltraColorPicker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GBParameters.SuspendLayout()
        CType(Me.NudNumberOfOccurances, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UosOccurances, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UosHexVsDecimal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBFindStringValue.SuspendLayout()
        CType(Me.UosStringType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBFindAsciiValue.SuspendLayout()
        CType(Me.NudDecimalValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudHexValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBFindHexValue.SuspendLayout()
        CType(Me.UosSignedNumberType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudValueToFind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UsoSigned, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UosUnSignedNumberType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBFindSequense.SuspendLayout()
        CType(Me.UoValueTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlDiskContainer
        '
        Me.pnlDiskContainer.AutoScroll = True
        Me.pnlDiskContainer.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlDiskContainer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlDiskContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlDiskContainer.Controls.Add(Me.tbPartitionExpander)
        Me.pnlDiskContainer.Controls.Add(Me.grpDisk0)
        Me.pnlDiskContainer.Location = New System.Drawing.Point(2, 38)
        Me.pnlDiskContainer.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.pnlDiskContainer.Name = "pnlDiskContainer"
        Me.pnlDiskContainer.Size = New System.Drawing.Size(512, 240)
        Me.pnlDiskContainer.TabIndex = 72
        '
        'tbPartitionExpander
        '
        Me.tbPartitionExpander.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.tbPartitionExpander.LargeChange = 1
        Me.tbPartitionExpander.Location = New System.Drawing.Point(76, 294)
        Me.tbPartitionExpander.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tbPartitionExpander.Maximum = 100
        Me.tbPartitionExpander.MaximumSize = New System.Drawing.Size(0, 24)
        Me.tbPartitionExpander.MinimumSize = New System.Drawing.Size(0, 20)
        Me.tbPartitionExpander.Name = "tbPartitionExpander"
        Me.tbPartitionExpander.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbPartitionExpander.Size = New System.Drawing.Size(0, 45)
        Me.tbPartitionExpander.TabIndex = 8
        Me.tbPartitionExpander.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbPartitionExpander.Visible = False
        '
        'grpDisk0
        '
        Me.grpDisk0.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Cutout
        Me.grpDisk0.Controls.Add(Me.grpContainerDisk0)
        Me.grpDisk0.ExpandedSize = New System.Drawing.Size(461, 68)
        Me.grpDisk0.ExpansionIndicator = Infragistics.Win.Misc.GroupBoxExpansionIndicator.CheckBox
        Me.grpDisk0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance4.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(216, Byte), Integer))
        Appearance4.BackColorDisabled = System.Drawing.Color.WhiteSmoke
        Appearance4.BackColorDisabled2 = System.Drawing.Color.WhiteSmoke
        Me.grpDisk0.HeaderAppearance = Appearance4
        Me.grpDisk0.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.grpDisk0.Location = New System.Drawing.Point(6, 2)
        Me.grpDisk0.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grpDisk0.Name = "grpDisk0"
        Me.grpDisk0.Size = New System.Drawing.Size(461, 68)
        Me.grpDisk0.TabIndex = 7
        Me.grpDisk0.Text = " Sequence # 1"
        Me.grpDisk0.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'grpContainerDisk0
        '
        Me.grpContainerDisk0.Controls.Add(Me.Label1)
        Me.grpContainerDisk0.Controls.Add(Me.CBSelectSequnce)
        Me.grpContainerDisk0.Controls.Add(Me.pnlLayoutDisk0)
        Me.grpContainerDisk0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpContainerDisk0.Location = New System.Drawing.Point(2, 19)
        Me.grpContainerDisk0.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grpContainerDisk0.Name = "grpContainerDisk0"
        Me.grpContainerDisk0.Size = New System.Drawing.Size(457, 47)
        Me.grpContainerDisk0.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(416, 15)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Then"
        '
        'CBSelectSequnce
        '
        Me.CBSelectSequnce.FormattingEnabled = True
        Me.CBSelectSequnce.Items.AddRange(New Object() {"Find", "Skip", "Start"})
        Me.CBSelectSequnce.Location = New System.Drawing.Point(3, 12)
        Me.CBSelectSequnce.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CBSelectSequnce.Name = "CBSelectSequnce"
        Me.CBSelectSequnce.Size = New System.Drawing.Size(92, 21)
        Me.CBSelectSequnce.TabIndex = 2
        '
        'pnlLayoutDisk0
        '
        Me.pnlLayoutDisk0.BackColor = System.Drawing.Color.White
        Me.pnlLayoutDisk0.Location = New System.Drawing.Point(98, 2)
        Me.pnlLayoutDisk0.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.pnlLayoutDisk0.Name = "pnlLayoutDisk0"
        Me.pnlLayoutDisk0.Size = New System.Drawing.Size(314, 42)
        Me.pnlLayoutDisk0.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.AddToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(515, 24)
        Me.MenuStrip1.TabIndex = 73
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.NewToolStripMenuItem, Me.CloseToolStripMenuItem, Me.ToolStripMenuItem1, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.SaveAllToolStripMenuItem, Me.SaveSelectionToolStripMenuItem, Me.ToolStripMenuItem2, Me.ExportToolStripMenuItem, Me.ToolStripMenuItem3, Me.FilesToolStripMenuItem2, Me.FoldersToolStripMenuItem, Me.VolumeToolStripMenuItem1, Me.DisksToolStripMenuItem, Me.ComapreToolStripMenuItem, Me.ToolStripSeparator1, Me.DuplicateToolStripMenuItem, Me.ToolStripSeparator6, Me.EreaseToolStripMenuItem, Me.ToolStripSeparator9, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintSetupToolStripMenuItem, Me.ToolStripMenuItem5, Me.RecentFileToolStripMenuItem, Me.ToolStripMenuItem6, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(146, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'SaveAllToolStripMenuItem
        '
        Me.SaveAllToolStripMenuItem.Name = "SaveAllToolStripMenuItem"
        Me.SaveAllToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.SaveAllToolStripMenuItem.Text = "Save All"
        '
        'SaveSelectionToolStripMenuItem
        '
        Me.SaveSelectionToolStripMenuItem.Name = "SaveSelectionToolStripMenuItem"
        Me.SaveSelectionToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.SaveSelectionToolStripMenuItem.Text = "Save Selection"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(146, 6)
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ExportToolStripMenuItem.Text = "Export...."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(146, 6)
        '
        'FilesToolStripMenuItem2
        '
        Me.FilesToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompareToolStripMenuItem1, Me.DuplicateToolStripMenuItem2})
        Me.FilesToolStripMenuItem2.Name = "FilesToolStripMenuItem2"
        Me.FilesToolStripMenuItem2.Size = New System.Drawing.Size(149, 22)
        Me.FilesToolStripMenuItem2.Text = "Files...."
        Me.FilesToolStripMenuItem2.Visible = False
        '
        'CompareToolStripMenuItem1
        '
        Me.CompareToolStripMenuItem1.Name = "CompareToolStripMenuItem1"
        Me.CompareToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.CompareToolStripMenuItem1.Text = "Compare"
        '
        'DuplicateToolStripMenuItem2
        '
        Me.DuplicateToolStripMenuItem2.Name = "DuplicateToolStripMenuItem2"
        Me.DuplicateToolStripMenuItem2.Size = New System.Drawing.Size(124, 22)
        Me.DuplicateToolStripMenuItem2.Text = "Duplicate"
        '
        'FoldersToolStripMenuItem
        '
        Me.FoldersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompareFolders, Me.DuplicateFolders})
        Me.FoldersToolStripMenuItem.Name = "FoldersToolStripMenuItem"
        Me.FoldersToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.FoldersToolStripMenuItem.Text = "Folders"
        Me.FoldersToolStripMenuItem.Visible = False
        '
        'CompareFolders
        '
        Me.CompareFolders.Name = "CompareFolders"
        Me.CompareFolders.Size = New System.Drawing.Size(124, 22)
        Me.CompareFolders.Text = "Compare"
        '
        'DuplicateFolders
        '
        Me.DuplicateFolders.Name = "DuplicateFolders"
        Me.DuplicateFolders.Size = New System.Drawing.Size(124, 22)
        Me.DuplicateFolders.Text = "Duplicate"
        '
        'VolumeToolStripMenuItem1
        '
        Me.VolumeToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompareToolStripMenuItem, Me.DuplicateToolStripMenuItem1, Me.AnalyzeToolStripMenuItem})
        Me.VolumeToolStripMenuItem1.Name = "VolumeToolStripMenuItem1"
        Me.VolumeToolStripMenuItem1.Size = New System.Drawing.Size(149, 22)
        Me.VolumeToolStripMenuItem1.Text = "Volumes...."
        Me.VolumeToolStripMenuItem1.Visible = False
        '
        'CompareToolStripMenuItem
        '
        Me.CompareToolStripMenuItem.Name = "CompareToolStripMenuItem"
        Me.CompareToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.CompareToolStripMenuItem.Text = "Compare"
        '
        'DuplicateToolStripMenuItem1
        '
        Me.DuplicateToolStripMenuItem1.Name = "DuplicateToolStripMenuItem1"
        Me.DuplicateToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.DuplicateToolStripMenuItem1.Text = "Duplicate"
        '
        'AnalyzeToolStripMenuItem
        '
        Me.AnalyzeToolStripMenuItem.Name = "AnalyzeToolStripMenuItem"
        Me.AnalyzeToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.AnalyzeToolStripMenuItem.Text = "Analyze"
        '
        'DisksToolStripMenuItem
        '
        Me.DisksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompareToolStripMenuItem2, Me.DuplicateToolStripMenuItem3})
        Me.DisksToolStripMenuItem.Name = "DisksToolStripMenuItem"
        Me.DisksToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.DisksToolStripMenuItem.Text = "Disks...."
        Me.DisksToolStripMenuItem.Visible = False
        '
        'CompareToolStripMenuItem2
        '
        Me.CompareToolStripMenuItem2.Name = "CompareToolStripMenuItem2"
        Me.CompareToolStripMenuItem2.Size = New System.Drawing.Size(124, 22)
        Me.CompareToolStripMenuItem2.Text = "Compare"
        '
        'DuplicateToolStripMenuItem3
        '
        Me.DuplicateToolStripMenuItem3.Name = "DuplicateToolStripMenuItem3"
        Me.DuplicateToolStripMenuItem3.Size = New System.Drawing.Size(124, 22)
        Me.DuplicateToolStripMenuItem3.Text = "Duplicate"
        '
        'ComapreToolStripMenuItem
        '
        Me.ComapreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilesToolStripMenuItem, Me.FolderToolStripMenuItem, Me.VolumesToolStripMenuItem, Me.DisksToolStripMenuItem1})
        Me.ComapreToolStripMenuItem.Name = "ComapreToolStripMenuItem"
        Me.ComapreToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ComapreToolStripMenuItem.Text = "Compare....."
        '
        'FilesToolStripMenuItem
        '
        Me.FilesToolStripMenuItem.Name = "FilesToolStripMenuItem"
        Me.FilesToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.FilesToolStripMenuItem.Text = "Files"
        '
        'FolderToolStripMenuItem
        '
        Me.FolderToolStripMenuItem.Name = "FolderToolStripMenuItem"
        Me.FolderToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.FolderToolStripMenuItem.Text = "Folders"
        '
        'VolumesToolStripMenuItem
        '
        Me.VolumesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilesToolStripMenuItem1, Me.RawDataToolStripMenuItem, Me.BitMapToolStripMenuItem})
        Me.VolumesToolStripMenuItem.Name = "VolumesToolStripMenuItem"
        Me.VolumesToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.VolumesToolStripMenuItem.Text = "Volumes"
        '
        'FilesToolStripMenuItem1
        '
        Me.FilesToolStripMenuItem1.Name = "FilesToolStripMenuItem1"
        Me.FilesToolStripMenuItem1.Size = New System.Drawing.Size(139, 22)
        Me.FilesToolStripMenuItem1.Text = "File by File"
        '
        'RawDataToolStripMenuItem
        '
        Me.RawDataToolStripMenuItem.Name = "RawDataToolStripMenuItem"
        Me.RawDataToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.RawDataToolStripMenuItem.Text = "Byte by Byte"
        '
        'BitMapToolStripMenuItem
        '
        Me.BitMapToolStripMenuItem.Name = "BitMapToolStripMenuItem"
        Me.BitMapToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.BitMapToolStripMenuItem.Text = "Bit Map"
        '
        'DisksToolStripMenuItem1
        '
        Me.DisksToolStripMenuItem1.Name = "DisksToolStripMenuItem1"
        Me.DisksToolStripMenuItem1.Size = New System.Drawing.Size(120, 22)
        Me.DisksToolStripMenuItem1.Text = "Disks"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(146, 6)
        '
        'DuplicateToolStripMenuItem
        '
        Me.DuplicateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1, Me.FoldersToolStripMenuItem1, Me.VolumeToolStripMenuItem, Me.DisksToolStripMenuItem2})
        Me.DuplicateToolStripMenuItem.Name = "DuplicateToolStripMenuItem"
        Me.DuplicateToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.DuplicateToolStripMenuItem.Text = "Duplicate....."
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(120, 22)
        Me.FileToolStripMenuItem1.Text = "Files"
        '
        'FoldersToolStripMenuItem1
        '
        Me.FoldersToolStripMenuItem1.Name = "FoldersToolStripMenuItem1"
        Me.FoldersToolStripMenuItem1.Size = New System.Drawing.Size(120, 22)
        Me.FoldersToolStripMenuItem1.Text = "Folders"
        '
        'VolumeToolStripMenuItem
        '
        Me.VolumeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileByFileToolStripMenuItem, Me.ImageToolStripMenuItem})
        Me.VolumeToolStripMenuItem.Name = "VolumeToolStripMenuItem"
        Me.VolumeToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.VolumeToolStripMenuItem.Text = "Volumes"
        '
        'FileByFileToolStripMenuItem
        '
        Me.FileByFileToolStripMenuItem.Name = "FileByFileToolStripMenuItem"
        Me.FileByFileToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.FileByFileToolStripMenuItem.Text = "File by File"
        '
        'ImageToolStripMenuItem
        '
        Me.ImageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VHDToolStripMenuItem, Me.VolumeToolStripMenuItem2})
        Me.ImageToolStripMenuItem.Name = "ImageToolStripMenuItem"
        Me.ImageToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ImageToolStripMenuItem.Text = "Image"
        '
        'VHDToolStripMenuItem
        '
        Me.VHDToolStripMenuItem.Name = "VHDToolStripMenuItem"
        Me.VHDToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.VHDToolStripMenuItem.Text = "VHD"
        '
        'VolumeToolStripMenuItem2
        '
        Me.VolumeToolStripMenuItem2.Name = "VolumeToolStripMenuItem2"
        Me.VolumeToolStripMenuItem2.Size = New System.Drawing.Size(115, 22)
        Me.VolumeToolStripMenuItem2.Text = "Volume"
        '
        'DisksToolStripMenuItem2
        '
        Me.DisksToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileByFileToolStripMenuItem1, Me.ImageToolStripMenuItem1})
        Me.DisksToolStripMenuItem2.Name = "DisksToolStripMenuItem2"
        Me.DisksToolStripMenuItem2.Size = New System.Drawing.Size(120, 22)
        Me.DisksToolStripMenuItem2.Text = "Disks"
        '
        'FileByFileToolStripMenuItem1
        '
        Me.FileByFileToolStripMenuItem1.Name = "FileByFileToolStripMenuItem1"
        Me.FileByFileToolStripMenuItem1.Size = New System.Drawing.Size(129, 22)
        Me.FileByFileToolStripMenuItem1.Text = "File by File"
        '
        'ImageToolStripMenuItem1
        '
        Me.ImageToolStripMenuItem1.Name = "ImageToolStripMenuItem1"
        Me.ImageToolStripMenuItem1.Size = New System.Drawing.Size(129, 22)
        Me.ImageToolStripMenuItem1.Text = "Image"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(146, 6)
        '
        'EreaseToolStripMenuItem
        '
        Me.EreaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem2, Me.FolderToolStripMenuItem1, Me.VolumeToolStripMenuItem3, Me.DiskToolStripMenuItem})
        Me.EreaseToolStripMenuItem.Name = "EreaseToolStripMenuItem"
        Me.EreaseToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.EreaseToolStripMenuItem.Text = "Erease...."
        '
        'FileToolStripMenuItem2
        '
        Me.FileToolStripMenuItem2.Name = "FileToolStripMenuItem2"
        Me.FileToolStripMenuItem2.Size = New System.Drawing.Size(115, 22)
        Me.FileToolStripMenuItem2.Text = "File"
        '
        'FolderToolStripMenuItem1
        '
        Me.FolderToolStripMenuItem1.Name = "FolderToolStripMenuItem1"
        Me.FolderToolStripMenuItem1.Size = New System.Drawing.Size(115, 22)
        Me.FolderToolStripMenuItem1.Text = "Folder"
        '
        'VolumeToolStripMenuItem3
        '
        Me.VolumeToolStripMenuItem3.Name = "VolumeToolStripMenuItem3"
        Me.VolumeToolStripMenuItem3.Size = New System.Drawing.Size(115, 22)
        Me.VolumeToolStripMenuItem3.Text = "Volume"
        '
        'DiskToolStripMenuItem
        '
        Me.DiskToolStripMenuItem.Name = "DiskToolStripMenuItem"
        Me.DiskToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.DiskToolStripMenuItem.Text = "Disk"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(146, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Preview"
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.PrintSetupToolStripMenuItem.Text = "Print Setup...."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(146, 6)
        '
        'RecentFileToolStripMenuItem
        '
        Me.RecentFileToolStripMenuItem.Name = "RecentFileToolStripMenuItem"
        Me.RecentFileToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.RecentFileToolStripMenuItem.Text = "Recent File"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(146, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.AddToolStripMenuItem.Text = "Add"
        '
        'GBSerachValue
        '
        Me.GBSerachValue.Controls.Add(Me.CBSearchReportName)
        Me.GBSerachValue.Controls.Add(Me.Label2)
        Me.GBSerachValue.Controls.Add(Me.CBGenerareReport)
        Me.GBSerachValue.Controls.Add(Me.UltraColorPicker)
        Me.GBSerachValue.Controls.Add(Me.GroupBox2)
        Me.GBSerachValue.Controls.Add(Me.UoValueTypes)
        Me.GBSerachValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBSerachValue.ForeColor = System.Drawing.Color.Green
        Me.GBSerachValue.Location = New System.Drawing.Point(2, 282)
        Me.GBSerachValue.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBSerachValue.Name = "GBSerachValue"
        Me.GBSerachValue.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBSerachValue.Size = New System.Drawing.Size(511, 375)
        Me.GBSerachValue.TabIndex = 74
        Me.GBSerachValue.TabStop = False
        Me.GBSerachValue.Text = "Find"
        '
        'CBSearchReportName
        '
        Me.CBSearchReportName.FormattingEnabled = True
        Me.CBSearchReportName.Location = New System.Drawing.Point(140, 324)
        Me.CBSearchReportName.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CBSearchReportName.Name = "CBSearchReportName"
        Me.CBSearchReportName.Size = New System.Drawing.Size(362, 21)
        Me.CBSearchReportName.TabIndex = 70
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(294, 28)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 72
        Me.Label2.Text = "Mark Result as:"
        '
        'CBGenerareReport
        '
        Me.CBGenerareReport.AutoSize = True
        Me.CBGenerareReport.Location = New System.Drawing.Point(21, 327)
        Me.CBGenerareReport.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CBGenerareReport.Name = "CBGenerareReport"
        Me.CBGenerareReport.Size = New System.Drawing.Size(120, 17)
        Me.CBGenerareReport.TabIndex = 69
        Me.CBGenerareReport.Text = "Generate Report"
        Me.CBGenerareReport.UseVisualStyleBackColor = True
        '
        'UltraColorPicker
        '
        Me.UltraColorPicker.Color = System.Drawing.Color.Lime
        Me.UltraColorPicker.Location = New System.Drawing.Point(389, 25)
        Me.UltraColorPicker.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UltraColorPicker.Name = "UltraColorPicker"
        Me.UltraColorPicker.Size = New System.Drawing.Size(114, 21)
        Me.UltraColorPicker.TabIndex = 71
        Me.UltraColorPicker.Text = "Lime"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GBParameters)
        Me.GroupBox2.Controls.Add(Me.UosHexVsDecimal)
        Me.GroupBox2.Controls.Add(Me.GBFindStringValue)
        Me.GroupBox2.Controls.Add(Me.GBFindAsciiValue)
        Me.GroupBox2.Controls.Add(Me.GBFindHexValue)
        Me.GroupBox2.Controls.Add(Me.GBFindSequense)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 54)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(489, 245)
        Me.GroupBox2.TabIndex = 70
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Find Value"
        '
        'GBParameters
        '
        Me.GBParameters.Controls.Add(Me.NudNumberOfOccurances)
        Me.GBParameters.Controls.Add(Me.UosOccurances)
        Me.GBParameters.Location = New System.Drawing.Point(78, 157)
        Me.GBParameters.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBParameters.Name = "GBParameters"
        Me.GBParameters.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBParameters.Size = New System.Drawing.Size(406, 80)
        Me.GBParameters.TabIndex = 78
        Me.GBParameters.TabStop = False
        Me.GBParameters.Text = "Occurances"
        '
        'NudNumberOfOccurances
        '
        Me.NudNumberOfOccurances.Location = New System.Drawing.Point(120, 85)
        Me.NudNumberOfOccurances.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.NudNumberOfOccurances.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NudNumberOfOccurances.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudNumberOfOccurances.Name = "NudNumberOfOccurances"
        Me.NudNumberOfOccurances.Size = New System.Drawing.Size(68, 19)
        Me.NudNumberOfOccurances.TabIndex = 71
        Me.NudNumberOfOccurances.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'UosOccurances
        '
        Appearance27.FontData.BoldAsString = "False"
        Appearance27.FontData.Name = "Arial"
        Appearance27.FontData.SizeInPoints = 8.25!
        Appearance27.ForeColor = System.Drawing.Color.Green
        Me.UosOccurances.Appearance = Appearance27
        Me.UosOccurances.BackColor = System.Drawing.Color.Transparent
        Me.UosOccurances.BackColorInternal = System.Drawing.Color.Transparent
        Me.UosOccurances.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UosOccurances.CheckedIndex = 0
        Me.UosOccurances.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem1.DataValue = "First Occurance"
        ValueListItem1.DisplayText = "First Occurance"
        ValueListItem2.DataValue = "Last Occurance"
        ValueListItem2.DisplayText = "Last Occurance"
        ValueListItem3.DataValue = "All Occurances"
        ValueListItem3.DisplayText = "All Occurances"
        ValueListItem4.DataValue = "Number of Occurances"
        ValueListItem4.DisplayText = "# of Occurances"
        Me.UosOccurances.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4})
        Me.UosOccurances.ItemSpacingVertical = 5
        Me.UosOccurances.Location = New System.Drawing.Point(17, 25)
        Me.UosOccurances.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UosOccurances.Name = "UosOccurances"
        Me.UosOccurances.Size = New System.Drawing.Size(376, 32)
        Me.UosOccurances.TabIndex = 68
        Me.UosOccurances.Text = "First Occurance"
        Me.UosOccurances.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UosHexVsDecimal
        '
        Appearance20.FontData.BoldAsString = "False"
        Appearance20.FontData.Name = "Arial"
        Appearance20.FontData.SizeInPoints = 8.25!
        Appearance20.ForeColor = System.Drawing.Color.Green
        Me.UosHexVsDecimal.Appearance = Appearance20
        Me.UosHexVsDecimal.BackColor = System.Drawing.Color.Transparent
        Me.UosHexVsDecimal.BackColorInternal = System.Drawing.Color.Transparent
        Me.UosHexVsDecimal.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UosHexVsDecimal.CheckedIndex = 0
        Me.UosHexVsDecimal.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem5.DataValue = "Hex"
        ValueListItem5.DisplayText = "Hex"
        ValueListItem6.DataValue = "Decimal"
        ValueListItem6.DisplayText = "Decimal"
        ValueListItem7.DataValue = "Ascii"
        ValueListItem7.DisplayText = "Ascii"
        Me.UosHexVsDecimal.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem5, ValueListItem6, ValueListItem7})
        Me.UosHexVsDecimal.ItemSpacingVertical = 5
        Me.UosHexVsDecimal.Location = New System.Drawing.Point(7, 17)
        Me.UosHexVsDecimal.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UosHexVsDecimal.Name = "UosHexVsDecimal"
        Me.UosHexVsDecimal.Size = New System.Drawing.Size(64, 58)
        Me.UosHexVsDecimal.TabIndex = 67
        Me.UosHexVsDecimal.Text = "Hex"
        Me.UosHexVsDecimal.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'GBFindStringValue
        '
        Me.GBFindStringValue.Controls.Add(Me.CBCaseSensetive)
        Me.GBFindStringValue.Controls.Add(Me.UosStringType)
        Me.GBFindStringValue.Controls.Add(Me.Label6)
        Me.GBFindStringValue.Controls.Add(Me.TBStringValue)
        Me.GBFindStringValue.Location = New System.Drawing.Point(76, 17)
        Me.GBFindStringValue.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFindStringValue.Name = "GBFindStringValue"
        Me.GBFindStringValue.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFindStringValue.Size = New System.Drawing.Size(406, 135)
        Me.GBFindStringValue.TabIndex = 79
        Me.GBFindStringValue.TabStop = False
        Me.GBFindStringValue.Text = "String"
        '
        'CBCaseSensetive
        '
        Me.CBCaseSensetive.AutoSize = True
        Me.CBCaseSensetive.Location = New System.Drawing.Point(286, 20)
        Me.CBCaseSensetive.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CBCaseSensetive.Name = "CBCaseSensetive"
        Me.CBCaseSensetive.Size = New System.Drawing.Size(86, 14)
        Me.CBCaseSensetive.TabIndex = 71
        Me.CBCaseSensetive.Text = "Case Sensetive"
        Me.CBCaseSensetive.UseVisualStyleBackColor = True
        '
        'UosStringType
        '
        Appearance25.FontData.BoldAsString = "False"
        Appearance25.FontData.Name = "Arial"
        Appearance25.FontData.SizeInPoints = 8.25!
        Appearance25.ForeColor = System.Drawing.Color.Green
        Me.UosStringType.Appearance = Appearance25
        Me.UosStringType.BackColor = System.Drawing.Color.Transparent
        Me.UosStringType.BackColorInternal = System.Drawing.Color.Transparent
        Me.UosStringType.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UosStringType.CheckedIndex = 0
        Me.UosStringType.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem8.DataValue = "Text"
        ValueListItem8.DisplayText = "Text"
        ValueListItem9.DataValue = "Unicode"
        ValueListItem9.DisplayText = "Unicode"
        Me.UosStringType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem8, ValueListItem9})
        Me.UosStringType.ItemSpacingVertical = 5
        Me.UosStringType.Location = New System.Drawing.Point(13, 17)
        Me.UosStringType.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UosStringType.Name = "UosStringType"
        Me.UosStringType.Size = New System.Drawing.Size(98, 24)
        Me.UosStringType.TabIndex = 70
        Me.UosStringType.Text = "Text"
        Me.UosStringType.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 48)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 68
        Me.Label6.Text = "String Value"
        '
        'TBStringValue
        '
        Me.TBStringValue.Location = New System.Drawing.Point(13, 64)
        Me.TBStringValue.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TBStringValue.Multiline = True
        Me.TBStringValue.Name = "TBStringValue"
        Me.TBStringValue.Size = New System.Drawing.Size(381, 62)
        Me.TBStringValue.TabIndex = 67
        '
        'GBFindAsciiValue
        '
        Me.GBFindAsciiValue.Controls.Add(Me.NudDecimalValue)
        Me.GBFindAsciiValue.Controls.Add(Me.Label8)
        Me.GBFindAsciiValue.Controls.Add(Me.Label9)
        Me.GBFindAsciiValue.Controls.Add(Me.TBAsciiValue)
        Me.GBFindAsciiValue.Controls.Add(Me.NudHexValue)
        Me.GBFindAsciiValue.Controls.Add(Me.Label10)
        Me.GBFindAsciiValue.Location = New System.Drawing.Point(76, 17)
        Me.GBFindAsciiValue.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFindAsciiValue.Name = "GBFindAsciiValue"
        Me.GBFindAsciiValue.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFindAsciiValue.Size = New System.Drawing.Size(406, 135)
        Me.GBFindAsciiValue.TabIndex = 73
        Me.GBFindAsciiValue.TabStop = False
        Me.GBFindAsciiValue.Text = "Ascii"
        '
        'NudDecimalValue
        '
        Me.NudDecimalValue.Location = New System.Drawing.Point(13, 117)
        Me.NudDecimalValue.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.NudDecimalValue.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.NudDecimalValue.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.NudDecimalValue.Name = "NudDecimalValue"
        Me.NudDecimalValue.Size = New System.Drawing.Size(56, 19)
        Me.NudDecimalValue.TabIndex = 70
        Me.NudDecimalValue.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 101)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = "Decimal Value"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 25)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 13)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "Ascii Value"
        '
        'TBAsciiValue
        '
        Me.TBAsciiValue.Location = New System.Drawing.Point(13, 41)
        Me.TBAsciiValue.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TBAsciiValue.Name = "TBAsciiValue"
        Me.TBAsciiValue.Size = New System.Drawing.Size(56, 19)
        Me.TBAsciiValue.TabIndex = 67
        '
        'NudHexValue
        '
        Me.NudHexValue.Hexadecimal = True
        Me.NudHexValue.Location = New System.Drawing.Point(13, 78)
        Me.NudHexValue.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.NudHexValue.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.NudHexValue.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.NudHexValue.Name = "NudHexValue"
        Me.NudHexValue.Size = New System.Drawing.Size(56, 19)
        Me.NudHexValue.TabIndex = 62
        Me.NudHexValue.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 62)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 13)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "Hex Value"
        '
        'GBFindHexValue
        '
        Me.GBFindHexValue.Controls.Add(Me.UosSignedNumberType)
        Me.GBFindHexValue.Controls.Add(Me.NudValueToFind)
        Me.GBFindHexValue.Controls.Add(Me.LblNupDown)
        Me.GBFindHexValue.Controls.Add(Me.UsoSigned)
        Me.GBFindHexValue.Controls.Add(Me.UosUnSignedNumberType)
        Me.GBFindHexValue.Location = New System.Drawing.Point(76, 17)
        Me.GBFindHexValue.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFindHexValue.Name = "GBFindHexValue"
        Me.GBFindHexValue.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFindHexValue.Size = New System.Drawing.Size(406, 135)
        Me.GBFindHexValue.TabIndex = 71
        Me.GBFindHexValue.TabStop = False
        Me.GBFindHexValue.Text = "Hex"
        '
        'UosSignedNumberType
        '
        Appearance19.FontData.BoldAsString = "False"
        Appearance19.FontData.Name = "Arial"
        Appearance19.FontData.SizeInPoints = 8.25!
        Appearance19.ForeColor = System.Drawing.Color.Green
        Me.UosSignedNumberType.Appearance = Appearance19
        Me.UosSignedNumberType.BackColor = System.Drawing.Color.Transparent
        Me.UosSignedNumberType.BackColorInternal = System.Drawing.Color.Transparent
        Me.UosSignedNumberType.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UosSignedNumberType.CheckedIndex = 0
        Me.UosSignedNumberType.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem10.DataValue = "Char"
        ValueListItem10.DisplayText = "Char (8 Bits)"
        ValueListItem11.DataValue = "Word"
        ValueListItem11.DisplayText = "Int16 (Word)"
        ValueListItem12.DataValue = "Int32"
        ValueListItem12.DisplayText = "Int32(Long)"
        ValueListItem13.DataValue = "Ulong"
        ValueListItem13.DisplayText = "Int64 (Ulomg)"
        Me.UosSignedNumberType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem10, ValueListItem11, ValueListItem12, ValueListItem13})
        Me.UosSignedNumberType.ItemSpacingVertical = 5
        Me.UosSignedNumberType.Location = New System.Drawing.Point(76, 25)
        Me.UosSignedNumberType.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UosSignedNumberType.Name = "UosSignedNumberType"
        Me.UosSignedNumberType.Size = New System.Drawing.Size(101, 85)
        Me.UosSignedNumberType.TabIndex = 69
        Me.UosSignedNumberType.Text = "Char (8 Bits)"
        Me.UosSignedNumberType.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'NudValueToFind
        '
        Me.NudValueToFind.Location = New System.Drawing.Point(76, 130)
        Me.NudValueToFind.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.NudValueToFind.Maximum = New Decimal(New Integer() {-1, 255, 0, 0})
        Me.NudValueToFind.Name = "NudValueToFind"
        Me.NudValueToFind.Size = New System.Drawing.Size(101, 19)
        Me.NudValueToFind.TabIndex = 62
        '
        'LblNupDown
        '
        Me.LblNupDown.AutoSize = True
        Me.LblNupDown.Location = New System.Drawing.Point(74, 113)
        Me.LblNupDown.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblNupDown.Name = "LblNupDown"
        Me.LblNupDown.Size = New System.Drawing.Size(39, 13)
        Me.LblNupDown.TabIndex = 66
        Me.LblNupDown.Text = "Value"
        '
        'UsoSigned
        '
        Appearance17.FontData.BoldAsString = "False"
        Appearance17.FontData.Name = "Arial"
        Appearance17.FontData.SizeInPoints = 8.25!
        Appearance17.ForeColor = System.Drawing.Color.Green
        Me.UsoSigned.Appearance = Appearance17
        Me.UsoSigned.BackColor = System.Drawing.Color.Transparent
        Me.UsoSigned.BackColorInternal = System.Drawing.Color.Transparent
        Me.UsoSigned.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UsoSigned.CheckedIndex = 0
        Me.UsoSigned.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem14.DataValue = "Singed"
        ValueListItem14.DisplayText = "Singed"
        ValueListItem15.DataValue = "UnSinged"
        ValueListItem15.DisplayText = "UnSinged"
        Me.UsoSigned.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem14, ValueListItem15})
        Me.UsoSigned.ItemSpacingVertical = 5
        Me.UsoSigned.Location = New System.Drawing.Point(8, 25)
        Me.UsoSigned.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UsoSigned.Name = "UsoSigned"
        Me.UsoSigned.Size = New System.Drawing.Size(64, 45)
        Me.UsoSigned.TabIndex = 68
        Me.UsoSigned.Text = "Singed"
        Me.UsoSigned.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UosUnSignedNumberType
        '
        Appearance8.FontData.BoldAsString = "False"
        Appearance8.FontData.Name = "Arial"
        Appearance8.FontData.SizeInPoints = 8.25!
        Appearance8.ForeColor = System.Drawing.Color.Green
        Me.UosUnSignedNumberType.Appearance = Appearance8
        Me.UosUnSignedNumberType.BackColor = System.Drawing.Color.Transparent
        Me.UosUnSignedNumberType.BackColorInternal = System.Drawing.Color.Transparent
        Me.UosUnSignedNumberType.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UosUnSignedNumberType.CheckedIndex = 0
        Me.UosUnSignedNumberType.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem16.DataValue = "Uchar"
        ValueListItem16.DisplayText = "Uchar (8 Bits)"
        ValueListItem17.DataValue = "Word"
        ValueListItem17.DisplayText = "UInt16 (Word)"
        ValueListItem18.DataValue = "Int32"
        ValueListItem18.DisplayText = "UInt32(Long)"
        ValueListItem19.DataValue = "Ulong"
        ValueListItem19.DisplayText = "UInt64 (Ulong)"
        Me.UosUnSignedNumberType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem16, ValueListItem17, ValueListItem18, ValueListItem19})
        Me.UosUnSignedNumberType.ItemSpacingVertical = 5
        Me.UosUnSignedNumberType.Location = New System.Drawing.Point(76, 25)
        Me.UosUnSignedNumberType.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UosUnSignedNumberType.Name = "UosUnSignedNumberType"
        Me.UosUnSignedNumberType.Size = New System.Drawing.Size(101, 85)
        Me.UosUnSignedNumberType.TabIndex = 70
        Me.UosUnSignedNumberType.Text = "Uchar (8 Bits)"
        Me.UosUnSignedNumberType.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'GBFindSequense
        '
        Me.GBFindSequense.Controls.Add(Me.Label5)
        Me.GBFindSequense.Controls.Add(Me.TBSequenceValue)
        Me.GBFindSequense.Location = New System.Drawing.Point(76, 17)
        Me.GBFindSequense.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFindSequense.Name = "GBFindSequense"
        Me.GBFindSequense.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFindSequense.Size = New System.Drawing.Size(406, 135)
        Me.GBFindSequense.TabIndex = 77
        Me.GBFindSequense.TabStop = False
        Me.GBFindSequense.Text = "Sequense"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 25)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 13)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "Sequense Value"
        '
        'TBSequenceValue
        '
        Me.TBSequenceValue.Location = New System.Drawing.Point(13, 41)
        Me.TBSequenceValue.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TBSequenceValue.Multiline = True
        Me.TBSequenceValue.Name = "TBSequenceValue"
        Me.TBSequenceValue.Size = New System.Drawing.Size(381, 100)
        Me.TBSequenceValue.TabIndex = 67
        '
        'UoValueTypes
        '
        Appearance3.FontData.BoldAsString = "False"
        Appearance3.FontData.Name = "Arial"
        Appearance3.FontData.SizeInPoints = 8.25!
        Appearance3.ForeColor = System.Drawing.Color.Green
        Me.UoValueTypes.Appearance = Appearance3
        Me.UoValueTypes.BackColor = System.Drawing.Color.Transparent
        Me.UoValueTypes.BackColorInternal = System.Drawing.Color.Transparent
        Me.UoValueTypes.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UoValueTypes.CheckedIndex = 0
        Me.UoValueTypes.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem20.DataValue = "Value"
        ValueListItem20.DisplayText = "Value"
        ValueListItem21.DataValue = "String"
        ValueListItem21.DisplayText = "String"
        ValueListItem22.DataValue = "Sequense"
        ValueListItem22.DisplayText = "Sequense"
        Me.UoValueTypes.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem20, ValueListItem21, ValueListItem22})
        Me.UoValueTypes.ItemSpacingVertical = 5
        Me.UoValueTypes.Location = New System.Drawing.Point(14, 25)
        Me.UoValueTypes.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UoValueTypes.Name = "UoValueTypes"
        Me.UoValueTypes.Size = New System.Drawing.Size(159, 24)
        Me.UoValueTypes.TabIndex = 69
        Me.UoValueTypes.Text = "Value"
        Me.UoValueTypes.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Sequence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(515, 625)
        Me.Controls.Add(Me.GBSerachValue)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.pnlDiskContainer)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "Sequence"
        Me.Text = "Sequence"
        Me.pnlDiskContainer.ResumeLayout(False)
        Me.pnlDiskContainer.PerformLayout()
        CType(Me.tbPartitionExpander, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDisk0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDisk0.ResumeLayout(False)
        Me.grpContainerDisk0.ResumeLayout(False)
        Me.grpContainerDisk0.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GBSerachValue.ResumeLayout(False)
        Me.GBSerachValue.PerformLayout()
        CType(Me.UltraColorPicker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GBParameters.ResumeLayout(False)
        CType(Me.NudNumberOfOccurances, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UosOccurances, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UosHexVsDecimal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBFindStringValue.ResumeLayout(False)
        Me.GBFindStringValue.PerformLayout()
        CType(Me.UosStringType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBFindAsciiValue.ResumeLayout(False)
        Me.GBFindAsciiValue.PerformLayout()
        CType(Me.NudDecimalValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudHexValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBFindHexValue.ResumeLayout(False)
        Me.GBFindHexValue.PerformLayout()
        CType(Me.UosSignedNumberType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudValueToFind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UsoSigned, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UosUnSignedNumberType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBFindSequense.ResumeLayout(False)
        Me.GBFindSequense.PerformLayout()
        CType(Me.UoValueTypes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlDiskContainer As System.Windows.Forms.Panel
    Friend WithEvents tbPartitionExpander As System.Windows.Forms.TrackBar
    Friend WithEvents grpDisk0 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents grpContainerDisk0 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBSelectSequnce As System.Windows.Forms.ComboBox
    Friend WithEvents pnlLayoutDisk0 As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FilesToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompareToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FoldersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompareFolders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateFolders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VolumeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnalyzeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompareToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComapreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VolumesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RawDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BitMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisksToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DuplicateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FoldersToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VolumeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileByFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VHDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VolumeToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisksToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileByFileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EreaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VolumeToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RecentFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GBSerachValue As System.Windows.Forms.GroupBox
    Friend WithEvents CBSearchReportName As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBGenerareReport As System.Windows.Forms.CheckBox
    Friend WithEvents UltraColorPicker As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GBParameters As System.Windows.Forms.GroupBox
    Friend WithEvents NudNumberOfOccurances As System.Windows.Forms.NumericUpDown
    Friend WithEvents UosOccurances As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UosHexVsDecimal As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents GBFindStringValue As System.Windows.Forms.GroupBox
    Friend WithEvents CBCaseSensetive As System.Windows.Forms.CheckBox
    Friend WithEvents UosStringType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TBStringValue As System.Windows.Forms.TextBox
    Friend WithEvents GBFindAsciiValue As System.Windows.Forms.GroupBox
    Friend WithEvents NudDecimalValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TBAsciiValue As System.Windows.Forms.TextBox
    Friend WithEvents NudHexValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GBFindHexValue As System.Windows.Forms.GroupBox
    Friend WithEvents UosSignedNumberType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents NudValueToFind As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblNupDown As System.Windows.Forms.Label
    Friend WithEvents UsoSigned As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UosUnSignedNumberType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents GBFindSequense As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TBSequenceValue As System.Windows.Forms.TextBox
    Friend WithEvents UoValueTypes As Infragistics.Win.UltraWinEditors.UltraOptionSet
End Class
