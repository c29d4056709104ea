Partial Class Updates_Manager
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand8 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn40 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("#")
        Dim UltraGridColumn41 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim UltraGridColumn42 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("#")
        Dim DataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim DataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Description")
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GlobalFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.EditorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExcludeFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ModifiedFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowFTPUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IntermidiedateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateupgradeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompareVersionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadupgradeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpgradesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ModifyUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReleasedVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IntermediateVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpgradesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PanelVersionCompare = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.ListBox4 = New System.Windows.Forms.ListBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ListBox3 = New System.Windows.Forms.ListBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.PanelNewVersion = New System.Windows.Forms.Panel
        Me.GBButons = New System.Windows.Forms.GroupBox
        Me.btnBuild = New Infragistics.Win.Misc.UltraButton
        Me.BtnCreate = New Infragistics.Win.Misc.UltraButton
        Me.BtnUpdate = New Infragistics.Win.Misc.UltraButton
        Me.GBNextVersionFolders = New System.Windows.Forms.GroupBox
        Me.LblNextPropetiySize = New System.Windows.Forms.Label
        Me.LblNextPropetiyModified = New System.Windows.Forms.Label
        Me.LblNextPropetiyCreation = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.LblNextPropetiyVersion = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.ActivityIndicator = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CBUpdatesPath = New System.Windows.Forms.ComboBox
        Me.GBCreator = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TBModifiedFile = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.ugrModifiedItems = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UDSModifiedItems = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.GBPriviousVersion = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.TBPrviousBuild = New System.Windows.Forms.TextBox
        Me.CBPriviousSetupFile = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.UTreePriviousFiles = New Infragistics.Win.UltraWinTree.UltraTree
        Me.CBPriviousVersions = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TBPriviousVersionDate = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.GBCreateNewVersion = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TBBuildNumber = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.CBNextSetupFile = New System.Windows.Forms.ComboBox
        Me.UTreeNextFiles = New Infragistics.Win.UltraWinTree.UltraTree
        Me.CBNextVersion = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TBNextDateRelease = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.GBUpdateVersion = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.CBUpdateSetupFiles = New System.Windows.Forms.ComboBox
        Me.GBUpdateVersionFolders = New System.Windows.Forms.GroupBox
        Me.LblUpdateFolderFilePropetiySize = New System.Windows.Forms.Label
        Me.LblUpdateFolderFilePropetiyModified = New System.Windows.Forms.Label
        Me.LblUpdateFolderFilePropetiyCtreation = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.LblUpdateFolderFilePropetiyVersion = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.UTreeUpdateFiles = New Infragistics.Win.UltraWinTree.UltraTree
        Me.CBUpdateVersion = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.TBUpdateReleaseDate = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.GBCompare = New System.Windows.Forms.GroupBox
        Me.CB_Compare_TargetLocation = New System.Windows.Forms.ComboBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.TBScanning = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.BtnCompare = New Infragistics.Win.Misc.UltraButton
        Me.TBUnComparedFiles = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.CB_Compare_UpdateType = New System.Windows.Forms.ComboBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.CB_Comapre_Versions = New System.Windows.Forms.ComboBox
        Me.CB_Compare_SourceLocation = New System.Windows.Forms.ComboBox
        Me.LabelSource = New System.Windows.Forms.Label
        Me.UTree_Compare_FTP = New Infragistics.Win.UltraWinTree.UltraTree
        Me.LabelTarget = New System.Windows.Forms.Label
        Me.UTree_Compare_Local = New Infragistics.Win.UltraWinTree.UltraTree
        Me.Label40 = New System.Windows.Forms.Label
        Me.GBLoader = New System.Windows.Forms.GroupBox
        Me.CBupgradeFile = New System.Windows.Forms.ComboBox
        Me.LabelSelectUpgaedeFile = New System.Windows.Forms.Label
        Me.GBUpdates = New System.Windows.Forms.GroupBox
        Me.UTreeFTPUpdates = New Infragistics.Win.UltraWinTree.UltraTree
        Me.UTreeFilesToUploads = New Infragistics.Win.UltraWinTree.UltraTree
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.CBLoderFrom = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.CBLoaderType = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.CBLoaderVersions = New System.Windows.Forms.ComboBox
        Me.CBFTPUpdates = New System.Windows.Forms.ComboBox
        Me.BtnStart = New Infragistics.Win.Misc.UltraButton
        Me.LabelFtpLocation = New System.Windows.Forms.Label
        Me.PanelUpdateProgress = New System.Windows.Forms.Panel
        Me.LabelFileNumber = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.UltraProgressBar1 = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.LblUpdateFile = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.GBModifiedFilesList = New System.Windows.Forms.GroupBox
        Me.UTreeModifiedList = New Infragistics.Win.UltraWinTree.UltraTree
        Me.GBVersionConflict = New System.Windows.Forms.GroupBox
        Me.LBVersionConfilcte = New System.Windows.Forms.ListBox
        Me.TBProcess = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolTipManager = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.PanelVersionCompare.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelNewVersion.SuspendLayout()
        Me.GBButons.SuspendLayout()
        Me.GBNextVersionFolders.SuspendLayout()
        CType(Me.ActivityIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBCreator.SuspendLayout()
        CType(Me.ugrModifiedItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSModifiedItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBPriviousVersion.SuspendLayout()
        CType(Me.UTreePriviousFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBCreateNewVersion.SuspendLayout()
        CType(Me.UTreeNextFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBUpdateVersion.SuspendLayout()
        Me.GBUpdateVersionFolders.SuspendLayout()
        CType(Me.UTreeUpdateFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBCompare.SuspendLayout()
        CType(Me.UTree_Compare_FTP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTree_Compare_Local, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBLoader.SuspendLayout()
        Me.GBUpdates.SuspendLayout()
        CType(Me.UTreeFTPUpdates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTreeFilesToUploads, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelUpdateProgress.SuspendLayout()
        Me.GBModifiedFilesList.SuspendLayout()
        CType(Me.UTreeModifiedList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBVersionConflict.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditorsToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.ViewToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(795, 24)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GlobalFileToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'GlobalFileToolStripMenuItem
        '
        Me.GlobalFileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdateToolStripMenuItem1, Me.CreateToolStripMenuItem, Me.ViewToolStripMenuItem1})
        Me.GlobalFileToolStripMenuItem.Name = "GlobalFileToolStripMenuItem"
        Me.GlobalFileToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.GlobalFileToolStripMenuItem.Text = "Global File"
        '
        'UpdateToolStripMenuItem1
        '
        Me.UpdateToolStripMenuItem1.Name = "UpdateToolStripMenuItem1"
        Me.UpdateToolStripMenuItem1.Size = New System.Drawing.Size(109, 22)
        Me.UpdateToolStripMenuItem1.Text = "Update"
        '
        'CreateToolStripMenuItem
        '
        Me.CreateToolStripMenuItem.Name = "CreateToolStripMenuItem"
        Me.CreateToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.CreateToolStripMenuItem.Text = "Create"
        '
        'ViewToolStripMenuItem1
        '
        Me.ViewToolStripMenuItem1.Name = "ViewToolStripMenuItem1"
        Me.ViewToolStripMenuItem1.Size = New System.Drawing.Size(109, 22)
        Me.ViewToolStripMenuItem1.Text = "View"
        '
        'EditorsToolStripMenuItem
        '
        Me.EditorsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExcludeFilesToolStripMenuItem, Me.ModifiedFilesToolStripMenuItem})
        Me.EditorsToolStripMenuItem.Name = "EditorsToolStripMenuItem"
        Me.EditorsToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.EditorsToolStripMenuItem.Text = "Editors"
        '
        'ExcludeFilesToolStripMenuItem
        '
        Me.ExcludeFilesToolStripMenuItem.Name = "ExcludeFilesToolStripMenuItem"
        Me.ExcludeFilesToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ExcludeFilesToolStripMenuItem.Text = "Exclude Files"
        '
        'ModifiedFilesToolStripMenuItem
        '
        Me.ModifiedFilesToolStripMenuItem.Name = "ModifiedFilesToolStripMenuItem"
        Me.ModifiedFilesToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ModifiedFilesToolStripMenuItem.Text = "Modified Files"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowFTPUpdatesToolStripMenuItem, Me.CreateToolStripMenuItem1, Me.CreateupgradeToolStripMenuItem, Me.UpdateToolStripMenuItem, Me.CompareVersionsToolStripMenuItem, Me.LoadupgradeToolStripMenuItem, Me.ModifyUpdateToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ShowFTPUpdatesToolStripMenuItem
        '
        Me.ShowFTPUpdatesToolStripMenuItem.Name = "ShowFTPUpdatesToolStripMenuItem"
        Me.ShowFTPUpdatesToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.ShowFTPUpdatesToolStripMenuItem.Text = "Show FTP Updates"
        '
        'CreateToolStripMenuItem1
        '
        Me.CreateToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.IntermidiedateToolStripMenuItem})
        Me.CreateToolStripMenuItem1.Name = "CreateToolStripMenuItem1"
        Me.CreateToolStripMenuItem1.Size = New System.Drawing.Size(167, 22)
        Me.CreateToolStripMenuItem1.Text = "Create Update"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.NewToolStripMenuItem.Text = "New Version"
        '
        'IntermidiedateToolStripMenuItem
        '
        Me.IntermidiedateToolStripMenuItem.Name = "IntermidiedateToolStripMenuItem"
        Me.IntermidiedateToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.IntermidiedateToolStripMenuItem.Text = "Intermediate Version"
        '
        'CreateupgradeToolStripMenuItem
        '
        Me.CreateupgradeToolStripMenuItem.Name = "CreateupgradeToolStripMenuItem"
        Me.CreateupgradeToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.CreateupgradeToolStripMenuItem.Text = "Create upgrade"
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.UpdateToolStripMenuItem.Text = "Update"
        '
        'CompareVersionsToolStripMenuItem
        '
        Me.CompareVersionsToolStripMenuItem.Name = "CompareVersionsToolStripMenuItem"
        Me.CompareVersionsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.CompareVersionsToolStripMenuItem.Text = "Compare Versions"
        '
        'LoadupgradeToolStripMenuItem
        '
        Me.LoadupgradeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdatesToolStripMenuItem, Me.UpgradesToolStripMenuItem})
        Me.LoadupgradeToolStripMenuItem.Name = "LoadupgradeToolStripMenuItem"
        Me.LoadupgradeToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.LoadupgradeToolStripMenuItem.Text = "UpLoad"
        '
        'UpdatesToolStripMenuItem
        '
        Me.UpdatesToolStripMenuItem.Name = "UpdatesToolStripMenuItem"
        Me.UpdatesToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.UpdatesToolStripMenuItem.Text = "Updates"
        '
        'UpgradesToolStripMenuItem
        '
        Me.UpgradesToolStripMenuItem.Name = "UpgradesToolStripMenuItem"
        Me.UpgradesToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.UpgradesToolStripMenuItem.Text = "Upgrades"
        '
        'ModifyUpdateToolStripMenuItem
        '
        Me.ModifyUpdateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReleasedVersionToolStripMenuItem, Me.IntermediateVersionToolStripMenuItem})
        Me.ModifyUpdateToolStripMenuItem.Name = "ModifyUpdateToolStripMenuItem"
        Me.ModifyUpdateToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.ModifyUpdateToolStripMenuItem.Text = "Modify Update"
        '
        'ReleasedVersionToolStripMenuItem
        '
        Me.ReleasedVersionToolStripMenuItem.Name = "ReleasedVersionToolStripMenuItem"
        Me.ReleasedVersionToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ReleasedVersionToolStripMenuItem.Text = "Released Version"
        '
        'IntermediateVersionToolStripMenuItem
        '
        Me.IntermediateVersionToolStripMenuItem.Name = "IntermediateVersionToolStripMenuItem"
        Me.IntermediateVersionToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.IntermediateVersionToolStripMenuItem.Text = "Intermediate Version"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpgradesToolStripMenuItem1})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(42, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'UpgradesToolStripMenuItem1
        '
        Me.UpgradesToolStripMenuItem1.Name = "UpgradesToolStripMenuItem1"
        Me.UpgradesToolStripMenuItem1.Size = New System.Drawing.Size(120, 22)
        Me.UpgradesToolStripMenuItem1.Text = "Upgrades"
        '
        'PanelVersionCompare
        '
        Me.PanelVersionCompare.Controls.Add(Me.GroupBox1)
        Me.PanelVersionCompare.Location = New System.Drawing.Point(0, 26)
        Me.PanelVersionCompare.Name = "PanelVersionCompare"
        Me.PanelVersionCompare.Size = New System.Drawing.Size(679, 552)
        Me.PanelVersionCompare.TabIndex = 9
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TextBox3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.ListBox4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ListBox3)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ListBox1)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(664, 372)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Previous Releases"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(422, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Modified Files"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(228, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Release Date"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(225, 88)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(185, 20)
        Me.TextBox3.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(6, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Release Date"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(6, 88)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(184, 20)
        Me.TextBox2.TabIndex = 12
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.Location = New System.Drawing.Point(425, 45)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(233, 316)
        Me.ListBox4.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(225, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Version"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(225, 114)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Released Files"
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.Location = New System.Drawing.Point(225, 132)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(185, 225)
        Me.ListBox3.TabIndex = 10
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(225, 45)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(185, 21)
        Me.ComboBox2.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(6, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Version"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(6, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Released Files"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(6, 132)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(184, 225)
        Me.ListBox1.TabIndex = 5
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(6, 45)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(184, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'PanelNewVersion
        '
        Me.PanelNewVersion.Controls.Add(Me.GBButons)
        Me.PanelNewVersion.Controls.Add(Me.GBNextVersionFolders)
        Me.PanelNewVersion.Controls.Add(Me.ActivityIndicator)
        Me.PanelNewVersion.Controls.Add(Me.Label3)
        Me.PanelNewVersion.Controls.Add(Me.CBUpdatesPath)
        Me.PanelNewVersion.Controls.Add(Me.GBCreator)
        Me.PanelNewVersion.Controls.Add(Me.GBCompare)
        Me.PanelNewVersion.Controls.Add(Me.GBLoader)
        Me.PanelNewVersion.Controls.Add(Me.GBModifiedFilesList)
        Me.PanelNewVersion.Controls.Add(Me.GBVersionConflict)
        Me.PanelNewVersion.Location = New System.Drawing.Point(0, 26)
        Me.PanelNewVersion.Name = "PanelNewVersion"
        Me.PanelNewVersion.Size = New System.Drawing.Size(795, 591)
        Me.PanelNewVersion.TabIndex = 12
        '
        'GBButons
        '
        Me.GBButons.Controls.Add(Me.btnBuild)
        Me.GBButons.Controls.Add(Me.BtnCreate)
        Me.GBButons.Controls.Add(Me.BtnUpdate)
        Me.GBButons.Location = New System.Drawing.Point(546, 46)
        Me.GBButons.Name = "GBButons"
        Me.GBButons.Size = New System.Drawing.Size(246, 152)
        Me.GBButons.TabIndex = 207
        Me.GBButons.TabStop = False
        Me.GBButons.Text = " "
        '
        'btnBuild
        '
        Me.btnBuild.AcceptsFocus = False
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance8.BackColorDisabled = System.Drawing.Color.Silver
        Appearance8.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom37
        Appearance8.BorderColor = System.Drawing.Color.Black
        Appearance8.ForeColor = System.Drawing.Color.White
        Appearance8.ForeColorDisabled = System.Drawing.Color.White
        Me.btnBuild.Appearance = Appearance8
        Me.btnBuild.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.btnBuild.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance23.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnBuild.HotTrackAppearance = Appearance23
        Me.btnBuild.Location = New System.Drawing.Point(75, 21)
        Me.btnBuild.Name = "btnBuild"
        Appearance24.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnBuild.PressedAppearance = Appearance24
        Me.btnBuild.Size = New System.Drawing.Size(82, 35)
        Me.btnBuild.TabIndex = 194
        Me.btnBuild.Text = "Build"
        Me.btnBuild.UseAppStyling = False
        Me.btnBuild.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnBuild.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'BtnCreate
        '
        Me.BtnCreate.AcceptsFocus = False
        Appearance25.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance25.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance25.BackColorDisabled = System.Drawing.Color.Silver
        Appearance25.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom37
        Appearance25.BorderColor = System.Drawing.Color.Black
        Appearance25.ForeColor = System.Drawing.Color.White
        Appearance25.ForeColorDisabled = System.Drawing.Color.White
        Me.BtnCreate.Appearance = Appearance25
        Me.BtnCreate.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.BtnCreate.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.BtnCreate.HotTrackAppearance = Appearance10
        Me.BtnCreate.Location = New System.Drawing.Point(75, 60)
        Me.BtnCreate.Name = "BtnCreate"
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.BtnCreate.PressedAppearance = Appearance7
        Me.BtnCreate.Size = New System.Drawing.Size(82, 35)
        Me.BtnCreate.TabIndex = 195
        Me.BtnCreate.Text = "Create"
        Me.BtnCreate.UseAppStyling = False
        Me.BtnCreate.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.BtnCreate.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'BtnUpdate
        '
        Me.BtnUpdate.AcceptsFocus = False
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance9.BackColorDisabled = System.Drawing.Color.Silver
        Appearance9.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom37
        Appearance9.BorderColor = System.Drawing.Color.Black
        Appearance9.ForeColor = System.Drawing.Color.White
        Appearance9.ForeColorDisabled = System.Drawing.Color.White
        Me.BtnUpdate.Appearance = Appearance9
        Me.BtnUpdate.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.BtnUpdate.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.BtnUpdate.HotTrackAppearance = Appearance5
        Me.BtnUpdate.Location = New System.Drawing.Point(75, 100)
        Me.BtnUpdate.Name = "BtnUpdate"
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.BtnUpdate.PressedAppearance = Appearance11
        Me.BtnUpdate.Size = New System.Drawing.Size(82, 35)
        Me.BtnUpdate.TabIndex = 199
        Me.BtnUpdate.Text = "Update"
        Me.BtnUpdate.UseAppStyling = False
        Me.BtnUpdate.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.BtnUpdate.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'GBNextVersionFolders
        '
        Me.GBNextVersionFolders.Controls.Add(Me.LblNextPropetiySize)
        Me.GBNextVersionFolders.Controls.Add(Me.LblNextPropetiyModified)
        Me.GBNextVersionFolders.Controls.Add(Me.LblNextPropetiyCreation)
        Me.GBNextVersionFolders.Controls.Add(Me.Label11)
        Me.GBNextVersionFolders.Controls.Add(Me.LblNextPropetiyVersion)
        Me.GBNextVersionFolders.Controls.Add(Me.Label16)
        Me.GBNextVersionFolders.Controls.Add(Me.Label17)
        Me.GBNextVersionFolders.Controls.Add(Me.Label18)
        Me.GBNextVersionFolders.Location = New System.Drawing.Point(552, 422)
        Me.GBNextVersionFolders.Name = "GBNextVersionFolders"
        Me.GBNextVersionFolders.Size = New System.Drawing.Size(231, 166)
        Me.GBNextVersionFolders.TabIndex = 27
        Me.GBNextVersionFolders.TabStop = False
        Me.GBNextVersionFolders.Text = "Select File Properties"
        '
        'LblNextPropetiySize
        '
        Me.LblNextPropetiySize.AutoSize = True
        Me.LblNextPropetiySize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNextPropetiySize.ForeColor = System.Drawing.Color.Black
        Me.LblNextPropetiySize.Location = New System.Drawing.Point(95, 85)
        Me.LblNextPropetiySize.Name = "LblNextPropetiySize"
        Me.LblNextPropetiySize.Size = New System.Drawing.Size(10, 13)
        Me.LblNextPropetiySize.TabIndex = 28
        Me.LblNextPropetiySize.Text = " "
        '
        'LblNextPropetiyModified
        '
        Me.LblNextPropetiyModified.AutoSize = True
        Me.LblNextPropetiyModified.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNextPropetiyModified.ForeColor = System.Drawing.Color.Black
        Me.LblNextPropetiyModified.Location = New System.Drawing.Point(95, 66)
        Me.LblNextPropetiyModified.Name = "LblNextPropetiyModified"
        Me.LblNextPropetiyModified.Size = New System.Drawing.Size(10, 13)
        Me.LblNextPropetiyModified.TabIndex = 27
        Me.LblNextPropetiyModified.Text = " "
        '
        'LblNextPropetiyCreation
        '
        Me.LblNextPropetiyCreation.AutoSize = True
        Me.LblNextPropetiyCreation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNextPropetiyCreation.ForeColor = System.Drawing.Color.Black
        Me.LblNextPropetiyCreation.Location = New System.Drawing.Point(96, 45)
        Me.LblNextPropetiyCreation.Name = "LblNextPropetiyCreation"
        Me.LblNextPropetiyCreation.Size = New System.Drawing.Size(10, 13)
        Me.LblNextPropetiyCreation.TabIndex = 26
        Me.LblNextPropetiyCreation.Text = " "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 85)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Size"
        '
        'LblNextPropetiyVersion
        '
        Me.LblNextPropetiyVersion.AutoSize = True
        Me.LblNextPropetiyVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNextPropetiyVersion.ForeColor = System.Drawing.Color.Black
        Me.LblNextPropetiyVersion.Location = New System.Drawing.Point(95, 24)
        Me.LblNextPropetiyVersion.Name = "LblNextPropetiyVersion"
        Me.LblNextPropetiyVersion.Size = New System.Drawing.Size(10, 13)
        Me.LblNextPropetiyVersion.TabIndex = 25
        Me.LblNextPropetiyVersion.Text = " "
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Creation Time"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(42, 13)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Version"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 66)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Last Modified"
        '
        'ActivityIndicator
        '
        Me.ActivityIndicator.BackColor = System.Drawing.Color.Transparent
        Me.ActivityIndicator.Location = New System.Drawing.Point(744, 10)
        Me.ActivityIndicator.Name = "ActivityIndicator"
        Me.ActivityIndicator.Size = New System.Drawing.Size(44, 34)
        Me.ActivityIndicator.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ActivityIndicator.TabIndex = 200
        Me.ActivityIndicator.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(9, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 197
        Me.Label3.Text = "Updates Path"
        '
        'CBUpdatesPath
        '
        Me.CBUpdatesPath.FormattingEnabled = True
        Me.CBUpdatesPath.Location = New System.Drawing.Point(5, 23)
        Me.CBUpdatesPath.Name = "CBUpdatesPath"
        Me.CBUpdatesPath.Size = New System.Drawing.Size(260, 21)
        Me.CBUpdatesPath.TabIndex = 196
        '
        'GBCreator
        '
        Me.GBCreator.Controls.Add(Me.Label21)
        Me.GBCreator.Controls.Add(Me.TBModifiedFile)
        Me.GBCreator.Controls.Add(Me.Label26)
        Me.GBCreator.Controls.Add(Me.ugrModifiedItems)
        Me.GBCreator.Controls.Add(Me.GBPriviousVersion)
        Me.GBCreator.Controls.Add(Me.GBCreateNewVersion)
        Me.GBCreator.Controls.Add(Me.GBUpdateVersion)
        Me.GBCreator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBCreator.Location = New System.Drawing.Point(5, 46)
        Me.GBCreator.Name = "GBCreator"
        Me.GBCreator.Size = New System.Drawing.Size(540, 542)
        Me.GBCreator.TabIndex = 204
        Me.GBCreator.TabStop = False
        Me.GBCreator.Text = "Version Builder"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(11, 493)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(79, 13)
        Me.Label21.TabIndex = 204
        Me.Label21.Text = "Modified File"
        '
        'TBModifiedFile
        '
        Me.TBModifiedFile.Location = New System.Drawing.Point(8, 509)
        Me.TBModifiedFile.Name = "TBModifiedFile"
        Me.TBModifiedFile.ReadOnly = True
        Me.TBModifiedFile.Size = New System.Drawing.Size(524, 20)
        Me.TBModifiedFile.TabIndex = 203
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(7, 373)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(89, 13)
        Me.Label26.TabIndex = 202
        Me.Label26.Text = "Modified Items"
        '
        'ugrModifiedItems
        '
        Me.ugrModifiedItems.DataSource = Me.UDSModifiedItems
        Appearance22.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance22.BackColor2 = System.Drawing.Color.White
        Appearance22.BackHatchStyle = Infragistics.Win.BackHatchStyle.LightHorizontal
        Me.ugrModifiedItems.DisplayLayout.Appearance = Appearance22
        Me.ugrModifiedItems.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn40.Header.VisiblePosition = 0
        UltraGridColumn40.Width = 14
        UltraGridColumn41.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn41.Header.VisiblePosition = 1
        UltraGridColumn41.Width = 48
        UltraGridColumn42.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn42.Header.VisiblePosition = 2
        UltraGridColumn42.Width = 464
        UltraGridBand8.Columns.AddRange(New Object() {UltraGridColumn40, UltraGridColumn41, UltraGridColumn42})
        Me.ugrModifiedItems.DisplayLayout.BandsSerializer.Add(UltraGridBand8)
        Me.ugrModifiedItems.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Raised
        Me.ugrModifiedItems.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrModifiedItems.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance1.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.BorderColor = System.Drawing.SystemColors.Window
        Me.ugrModifiedItems.DisplayLayout.GroupByBox.Appearance = Appearance1
        Appearance2.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrModifiedItems.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance2
        Me.ugrModifiedItems.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Raised
        Appearance3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance3.BackColor2 = System.Drawing.SystemColors.Control
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrModifiedItems.DisplayLayout.GroupByBox.PromptAppearance = Appearance3
        Me.ugrModifiedItems.DisplayLayout.InterBandSpacing = 10
        Me.ugrModifiedItems.DisplayLayout.MaxColScrollRegions = 1
        Me.ugrModifiedItems.DisplayLayout.MaxRowScrollRegions = 1
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Appearance4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugrModifiedItems.DisplayLayout.Override.ActiveCellAppearance = Appearance4
        Appearance6.ForeColor = System.Drawing.Color.Black
        Me.ugrModifiedItems.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Appearance12.BackColor = System.Drawing.Color.Transparent
        Appearance12.BackColor2 = System.Drawing.Color.Transparent
        Me.ugrModifiedItems.DisplayLayout.Override.ActiveRowCellAppearance = Appearance12
        Appearance13.ForeColor = System.Drawing.Color.Black
        Me.ugrModifiedItems.DisplayLayout.Override.AddRowAppearance = Appearance13
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Me.ugrModifiedItems.DisplayLayout.Override.CardAreaAppearance = Appearance14
        Appearance15.BackColor = System.Drawing.Color.White
        Appearance15.BackColor2 = System.Drawing.Color.White
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugrModifiedItems.DisplayLayout.Override.CellAppearance = Appearance15
        Me.ugrModifiedItems.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugrModifiedItems.DisplayLayout.Override.CellPadding = 0
        Me.ugrModifiedItems.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.ugrModifiedItems.DisplayLayout.Override.GroupByRowAppearance = Appearance16
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ugrModifiedItems.DisplayLayout.Override.HeaderAppearance = Appearance17
        Me.ugrModifiedItems.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugrModifiedItems.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.ugrModifiedItems.DisplayLayout.Override.MaxSelectedCells = 1
        Me.ugrModifiedItems.DisplayLayout.Override.MaxSelectedRows = 1
        Appearance18.BackColor = System.Drawing.Color.White
        Appearance18.BorderColor = System.Drawing.Color.Silver
        Me.ugrModifiedItems.DisplayLayout.Override.RowAppearance = Appearance18
        Appearance19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ugrModifiedItems.DisplayLayout.Override.RowSelectorAppearance = Appearance19
        Me.ugrModifiedItems.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrModifiedItems.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance20.BackColor = System.Drawing.Color.Transparent
        Appearance20.BackColor2 = System.Drawing.Color.Transparent
        Appearance20.ForeColor = System.Drawing.Color.Black
        Me.ugrModifiedItems.DisplayLayout.Override.SelectedCellAppearance = Appearance20
        Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance21.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance21.ForeColor = System.Drawing.Color.White
        Me.ugrModifiedItems.DisplayLayout.Override.SelectedRowAppearance = Appearance21
        Me.ugrModifiedItems.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Appearance34.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugrModifiedItems.DisplayLayout.Override.TemplateAddRowAppearance = Appearance34
        Me.ugrModifiedItems.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ugrModifiedItems.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugrModifiedItems.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ugrModifiedItems.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugrModifiedItems.DisplayLayout.UseFixedHeaders = True
        Me.ugrModifiedItems.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugrModifiedItems.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugrModifiedItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugrModifiedItems.Location = New System.Drawing.Point(7, 389)
        Me.ugrModifiedItems.Name = "ugrModifiedItems"
        Me.ugrModifiedItems.Size = New System.Drawing.Size(528, 101)
        Me.ugrModifiedItems.TabIndex = 201
        Me.ugrModifiedItems.Text = "UltraGrid1"
        '
        'UDSModifiedItems
        '
        DataColumn8.DataType = GetType(Decimal)
        DataColumn8.DefaultValue = New Decimal(New Integer() {0, 0, 0, 0})
        DataColumn9.DataType = GetType(Boolean)
        DataColumn9.DefaultValue = False
        Me.UDSModifiedItems.Band.Columns.AddRange(New Object() {DataColumn8, DataColumn9, DataColumn10})
        '
        'GBPriviousVersion
        '
        Me.GBPriviousVersion.Controls.Add(Me.Label23)
        Me.GBPriviousVersion.Controls.Add(Me.TBPrviousBuild)
        Me.GBPriviousVersion.Controls.Add(Me.CBPriviousSetupFile)
        Me.GBPriviousVersion.Controls.Add(Me.Label4)
        Me.GBPriviousVersion.Controls.Add(Me.UTreePriviousFiles)
        Me.GBPriviousVersion.Controls.Add(Me.CBPriviousVersions)
        Me.GBPriviousVersion.Controls.Add(Me.Label15)
        Me.GBPriviousVersion.Controls.Add(Me.TBPriviousVersionDate)
        Me.GBPriviousVersion.Controls.Add(Me.Label13)
        Me.GBPriviousVersion.Controls.Add(Me.Label14)
        Me.GBPriviousVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBPriviousVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GBPriviousVersion.Location = New System.Drawing.Point(6, 19)
        Me.GBPriviousVersion.Name = "GBPriviousVersion"
        Me.GBPriviousVersion.Size = New System.Drawing.Size(262, 348)
        Me.GBPriviousVersion.TabIndex = 21
        Me.GBPriviousVersion.TabStop = False
        Me.GBPriviousVersion.Text = "Privious Releases"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(154, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(47, 13)
        Me.Label23.TabIndex = 200
        Me.Label23.Text = "Build #"
        '
        'TBPrviousBuild
        '
        Me.TBPrviousBuild.Location = New System.Drawing.Point(155, 34)
        Me.TBPrviousBuild.Name = "TBPrviousBuild"
        Me.TBPrviousBuild.Size = New System.Drawing.Size(90, 20)
        Me.TBPrviousBuild.TabIndex = 199
        '
        'CBPriviousSetupFile
        '
        Me.CBPriviousSetupFile.FormattingEnabled = True
        Me.CBPriviousSetupFile.Location = New System.Drawing.Point(6, 75)
        Me.CBPriviousSetupFile.Name = "CBPriviousSetupFile"
        Me.CBPriviousSetupFile.Size = New System.Drawing.Size(239, 21)
        Me.CBPriviousSetupFile.TabIndex = 197
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(6, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Setup File"
        '
        'UTreePriviousFiles
        '
        Me.UTreePriviousFiles.Location = New System.Drawing.Point(6, 162)
        Me.UTreePriviousFiles.Name = "UTreePriviousFiles"
        Me.UTreePriviousFiles.Size = New System.Drawing.Size(239, 179)
        Me.UTreePriviousFiles.TabIndex = 22
        '
        'CBPriviousVersions
        '
        Me.CBPriviousVersions.FormattingEnabled = True
        Me.CBPriviousVersions.Location = New System.Drawing.Point(6, 33)
        Me.CBPriviousVersions.Name = "CBPriviousVersions"
        Me.CBPriviousVersions.Size = New System.Drawing.Size(123, 21)
        Me.CBPriviousVersions.TabIndex = 21
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(6, 99)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(84, 13)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Release Date"
        '
        'TBPriviousVersionDate
        '
        Me.TBPriviousVersionDate.Location = New System.Drawing.Point(6, 117)
        Me.TBPriviousVersionDate.Name = "TBPriviousVersionDate"
        Me.TBPriviousVersionDate.Size = New System.Drawing.Size(239, 20)
        Me.TBPriviousVersionDate.TabIndex = 19
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(6, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Version"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(6, 144)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Released Folders"
        '
        'GBCreateNewVersion
        '
        Me.GBCreateNewVersion.Controls.Add(Me.Label22)
        Me.GBCreateNewVersion.Controls.Add(Me.TBBuildNumber)
        Me.GBCreateNewVersion.Controls.Add(Me.Label10)
        Me.GBCreateNewVersion.Controls.Add(Me.CBNextSetupFile)
        Me.GBCreateNewVersion.Controls.Add(Me.UTreeNextFiles)
        Me.GBCreateNewVersion.Controls.Add(Me.CBNextVersion)
        Me.GBCreateNewVersion.Controls.Add(Me.Label19)
        Me.GBCreateNewVersion.Controls.Add(Me.TBNextDateRelease)
        Me.GBCreateNewVersion.Controls.Add(Me.Label20)
        Me.GBCreateNewVersion.Controls.Add(Me.Label25)
        Me.GBCreateNewVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBCreateNewVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GBCreateNewVersion.Location = New System.Drawing.Point(273, 20)
        Me.GBCreateNewVersion.Name = "GBCreateNewVersion"
        Me.GBCreateNewVersion.Size = New System.Drawing.Size(262, 347)
        Me.GBCreateNewVersion.TabIndex = 199
        Me.GBCreateNewVersion.TabStop = False
        Me.GBCreateNewVersion.Text = "Next Release"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(155, 14)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 13)
        Me.Label22.TabIndex = 198
        Me.Label22.Text = "Build #"
        '
        'TBBuildNumber
        '
        Me.TBBuildNumber.Location = New System.Drawing.Point(156, 32)
        Me.TBBuildNumber.Name = "TBBuildNumber"
        Me.TBBuildNumber.Size = New System.Drawing.Size(90, 20)
        Me.TBBuildNumber.TabIndex = 197
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(6, 57)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Setup File"
        '
        'CBNextSetupFile
        '
        Me.CBNextSetupFile.FormattingEnabled = True
        Me.CBNextSetupFile.Location = New System.Drawing.Point(6, 76)
        Me.CBNextSetupFile.Name = "CBNextSetupFile"
        Me.CBNextSetupFile.Size = New System.Drawing.Size(239, 21)
        Me.CBNextSetupFile.TabIndex = 196
        '
        'UTreeNextFiles
        '
        Me.UTreeNextFiles.Location = New System.Drawing.Point(6, 160)
        Me.UTreeNextFiles.Name = "UTreeNextFiles"
        Me.UTreeNextFiles.Size = New System.Drawing.Size(239, 180)
        Me.UTreeNextFiles.TabIndex = 22
        '
        'CBNextVersion
        '
        Me.CBNextVersion.FormattingEnabled = True
        Me.CBNextVersion.Location = New System.Drawing.Point(6, 33)
        Me.CBNextVersion.Name = "CBNextVersion"
        Me.CBNextVersion.Size = New System.Drawing.Size(138, 21)
        Me.CBNextVersion.TabIndex = 21
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(6, 99)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 13)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "Release Date"
        '
        'TBNextDateRelease
        '
        Me.TBNextDateRelease.Location = New System.Drawing.Point(6, 117)
        Me.TBNextDateRelease.Name = "TBNextDateRelease"
        Me.TBNextDateRelease.Size = New System.Drawing.Size(239, 20)
        Me.TBNextDateRelease.TabIndex = 19
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(6, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(49, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Version"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(7, 141)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(105, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Released Folders"
        '
        'GBUpdateVersion
        '
        Me.GBUpdateVersion.Controls.Add(Me.Label12)
        Me.GBUpdateVersion.Controls.Add(Me.CBUpdateSetupFiles)
        Me.GBUpdateVersion.Controls.Add(Me.GBUpdateVersionFolders)
        Me.GBUpdateVersion.Controls.Add(Me.UTreeUpdateFiles)
        Me.GBUpdateVersion.Controls.Add(Me.CBUpdateVersion)
        Me.GBUpdateVersion.Controls.Add(Me.Label34)
        Me.GBUpdateVersion.Controls.Add(Me.TBUpdateReleaseDate)
        Me.GBUpdateVersion.Controls.Add(Me.Label35)
        Me.GBUpdateVersion.Controls.Add(Me.Label36)
        Me.GBUpdateVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBUpdateVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GBUpdateVersion.Location = New System.Drawing.Point(273, 20)
        Me.GBUpdateVersion.Name = "GBUpdateVersion"
        Me.GBUpdateVersion.Size = New System.Drawing.Size(262, 347)
        Me.GBUpdateVersion.TabIndex = 198
        Me.GBUpdateVersion.TabStop = False
        Me.GBUpdateVersion.Text = "Update Release"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(6, 57)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Setup File"
        '
        'CBUpdateSetupFiles
        '
        Me.CBUpdateSetupFiles.FormattingEnabled = True
        Me.CBUpdateSetupFiles.Location = New System.Drawing.Point(6, 76)
        Me.CBUpdateSetupFiles.Name = "CBUpdateSetupFiles"
        Me.CBUpdateSetupFiles.Size = New System.Drawing.Size(239, 21)
        Me.CBUpdateSetupFiles.TabIndex = 196
        '
        'GBUpdateVersionFolders
        '
        Me.GBUpdateVersionFolders.Controls.Add(Me.LblUpdateFolderFilePropetiySize)
        Me.GBUpdateVersionFolders.Controls.Add(Me.LblUpdateFolderFilePropetiyModified)
        Me.GBUpdateVersionFolders.Controls.Add(Me.LblUpdateFolderFilePropetiyCtreation)
        Me.GBUpdateVersionFolders.Controls.Add(Me.Label29)
        Me.GBUpdateVersionFolders.Controls.Add(Me.LblUpdateFolderFilePropetiyVersion)
        Me.GBUpdateVersionFolders.Controls.Add(Me.Label31)
        Me.GBUpdateVersionFolders.Controls.Add(Me.Label32)
        Me.GBUpdateVersionFolders.Controls.Add(Me.Label33)
        Me.GBUpdateVersionFolders.Location = New System.Drawing.Point(6, 282)
        Me.GBUpdateVersionFolders.Name = "GBUpdateVersionFolders"
        Me.GBUpdateVersionFolders.Size = New System.Drawing.Size(239, 100)
        Me.GBUpdateVersionFolders.TabIndex = 27
        Me.GBUpdateVersionFolders.TabStop = False
        Me.GBUpdateVersionFolders.Text = "Select File Properties"
        '
        'LblUpdateFolderFilePropetiySize
        '
        Me.LblUpdateFolderFilePropetiySize.AutoSize = True
        Me.LblUpdateFolderFilePropetiySize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUpdateFolderFilePropetiySize.ForeColor = System.Drawing.Color.Black
        Me.LblUpdateFolderFilePropetiySize.Location = New System.Drawing.Point(95, 85)
        Me.LblUpdateFolderFilePropetiySize.Name = "LblUpdateFolderFilePropetiySize"
        Me.LblUpdateFolderFilePropetiySize.Size = New System.Drawing.Size(10, 13)
        Me.LblUpdateFolderFilePropetiySize.TabIndex = 28
        Me.LblUpdateFolderFilePropetiySize.Text = " "
        '
        'LblUpdateFolderFilePropetiyModified
        '
        Me.LblUpdateFolderFilePropetiyModified.AutoSize = True
        Me.LblUpdateFolderFilePropetiyModified.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUpdateFolderFilePropetiyModified.ForeColor = System.Drawing.Color.Black
        Me.LblUpdateFolderFilePropetiyModified.Location = New System.Drawing.Point(95, 66)
        Me.LblUpdateFolderFilePropetiyModified.Name = "LblUpdateFolderFilePropetiyModified"
        Me.LblUpdateFolderFilePropetiyModified.Size = New System.Drawing.Size(10, 13)
        Me.LblUpdateFolderFilePropetiyModified.TabIndex = 27
        Me.LblUpdateFolderFilePropetiyModified.Text = " "
        '
        'LblUpdateFolderFilePropetiyCtreation
        '
        Me.LblUpdateFolderFilePropetiyCtreation.AutoSize = True
        Me.LblUpdateFolderFilePropetiyCtreation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUpdateFolderFilePropetiyCtreation.ForeColor = System.Drawing.Color.Black
        Me.LblUpdateFolderFilePropetiyCtreation.Location = New System.Drawing.Point(96, 45)
        Me.LblUpdateFolderFilePropetiyCtreation.Name = "LblUpdateFolderFilePropetiyCtreation"
        Me.LblUpdateFolderFilePropetiyCtreation.Size = New System.Drawing.Size(10, 13)
        Me.LblUpdateFolderFilePropetiyCtreation.TabIndex = 26
        Me.LblUpdateFolderFilePropetiyCtreation.Text = " "
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 85)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 13)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Size"
        '
        'LblUpdateFolderFilePropetiyVersion
        '
        Me.LblUpdateFolderFilePropetiyVersion.AutoSize = True
        Me.LblUpdateFolderFilePropetiyVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUpdateFolderFilePropetiyVersion.ForeColor = System.Drawing.Color.Black
        Me.LblUpdateFolderFilePropetiyVersion.Location = New System.Drawing.Point(95, 24)
        Me.LblUpdateFolderFilePropetiyVersion.Name = "LblUpdateFolderFilePropetiyVersion"
        Me.LblUpdateFolderFilePropetiyVersion.Size = New System.Drawing.Size(10, 13)
        Me.LblUpdateFolderFilePropetiyVersion.TabIndex = 25
        Me.LblUpdateFolderFilePropetiyVersion.Text = " "
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(8, 45)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(85, 13)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Creation Time"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(10, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(49, 13)
        Me.Label32.TabIndex = 3
        Me.Label32.Text = "Version"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(8, 66)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(83, 13)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "Last Modified"
        '
        'UTreeUpdateFiles
        '
        Me.UTreeUpdateFiles.Location = New System.Drawing.Point(6, 160)
        Me.UTreeUpdateFiles.Name = "UTreeUpdateFiles"
        Me.UTreeUpdateFiles.Size = New System.Drawing.Size(239, 116)
        Me.UTreeUpdateFiles.TabIndex = 22
        '
        'CBUpdateVersion
        '
        Me.CBUpdateVersion.FormattingEnabled = True
        Me.CBUpdateVersion.Location = New System.Drawing.Point(6, 33)
        Me.CBUpdateVersion.Name = "CBUpdateVersion"
        Me.CBUpdateVersion.Size = New System.Drawing.Size(239, 21)
        Me.CBUpdateVersion.TabIndex = 21
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(6, 99)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(84, 13)
        Me.Label34.TabIndex = 20
        Me.Label34.Text = "Release Date"
        '
        'TBUpdateReleaseDate
        '
        Me.TBUpdateReleaseDate.Location = New System.Drawing.Point(6, 117)
        Me.TBUpdateReleaseDate.Name = "TBUpdateReleaseDate"
        Me.TBUpdateReleaseDate.Size = New System.Drawing.Size(239, 20)
        Me.TBUpdateReleaseDate.TabIndex = 19
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(6, 16)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(49, 13)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "Version"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(7, 141)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(105, 13)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Released Folders"
        '
        'GBCompare
        '
        Me.GBCompare.Controls.Add(Me.CB_Compare_TargetLocation)
        Me.GBCompare.Controls.Add(Me.Label44)
        Me.GBCompare.Controls.Add(Me.TBScanning)
        Me.GBCompare.Controls.Add(Me.Label43)
        Me.GBCompare.Controls.Add(Me.BtnCompare)
        Me.GBCompare.Controls.Add(Me.TBUnComparedFiles)
        Me.GBCompare.Controls.Add(Me.Label48)
        Me.GBCompare.Controls.Add(Me.CB_Compare_UpdateType)
        Me.GBCompare.Controls.Add(Me.Label47)
        Me.GBCompare.Controls.Add(Me.CB_Comapre_Versions)
        Me.GBCompare.Controls.Add(Me.CB_Compare_SourceLocation)
        Me.GBCompare.Controls.Add(Me.LabelSource)
        Me.GBCompare.Controls.Add(Me.UTree_Compare_FTP)
        Me.GBCompare.Controls.Add(Me.LabelTarget)
        Me.GBCompare.Controls.Add(Me.UTree_Compare_Local)
        Me.GBCompare.Controls.Add(Me.Label40)
        Me.GBCompare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBCompare.Location = New System.Drawing.Point(5, 46)
        Me.GBCompare.Name = "GBCompare"
        Me.GBCompare.Size = New System.Drawing.Size(540, 542)
        Me.GBCompare.TabIndex = 206
        Me.GBCompare.TabStop = False
        Me.GBCompare.Text = "Versions Compare"
        '
        'CB_Compare_TargetLocation
        '
        Me.CB_Compare_TargetLocation.FormattingEnabled = True
        Me.CB_Compare_TargetLocation.Items.AddRange(New Object() {"Server", "FTP", "Local"})
        Me.CB_Compare_TargetLocation.Location = New System.Drawing.Point(273, 82)
        Me.CB_Compare_TargetLocation.Name = "CB_Compare_TargetLocation"
        Me.CB_Compare_TargetLocation.Size = New System.Drawing.Size(112, 21)
        Me.CB_Compare_TargetLocation.TabIndex = 221
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(273, 63)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(44, 13)
        Me.Label44.TabIndex = 220
        Me.Label44.Text = "Target"
        '
        'TBScanning
        '
        Me.TBScanning.Location = New System.Drawing.Point(50, 373)
        Me.TBScanning.Name = "TBScanning"
        Me.TBScanning.ReadOnly = True
        Me.TBScanning.Size = New System.Drawing.Size(473, 20)
        Me.TBScanning.TabIndex = 219
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(5, 376)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(39, 13)
        Me.Label43.TabIndex = 217
        Me.Label43.Text = "File - "
        '
        'BtnCompare
        '
        Me.BtnCompare.AcceptsFocus = False
        Appearance26.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance26.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance26.BackColorDisabled = System.Drawing.Color.Silver
        Appearance26.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom37
        Appearance26.BorderColor = System.Drawing.Color.Black
        Appearance26.ForeColor = System.Drawing.Color.White
        Appearance26.ForeColorDisabled = System.Drawing.Color.White
        Me.BtnCompare.Appearance = Appearance26
        Me.BtnCompare.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.BtnCompare.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance27.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.BtnCompare.HotTrackAppearance = Appearance27
        Me.BtnCompare.Location = New System.Drawing.Point(453, 9)
        Me.BtnCompare.Name = "BtnCompare"
        Appearance28.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.BtnCompare.PressedAppearance = Appearance28
        Me.BtnCompare.Size = New System.Drawing.Size(82, 35)
        Me.BtnCompare.TabIndex = 216
        Me.BtnCompare.Text = "Compare"
        Me.BtnCompare.UseAppStyling = False
        Me.BtnCompare.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.BtnCompare.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'TBUnComparedFiles
        '
        Me.TBUnComparedFiles.Location = New System.Drawing.Point(6, 417)
        Me.TBUnComparedFiles.Multiline = True
        Me.TBUnComparedFiles.Name = "TBUnComparedFiles"
        Me.TBUnComparedFiles.Size = New System.Drawing.Size(519, 118)
        Me.TBUnComparedFiles.TabIndex = 215
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(407, 63)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(80, 13)
        Me.Label48.TabIndex = 212
        Me.Label48.Text = "Update Type"
        '
        'CB_Compare_UpdateType
        '
        Me.CB_Compare_UpdateType.FormattingEnabled = True
        Me.CB_Compare_UpdateType.Items.AddRange(New Object() {"Released", "Modified", "Intermediate"})
        Me.CB_Compare_UpdateType.Location = New System.Drawing.Point(407, 82)
        Me.CB_Compare_UpdateType.Name = "CB_Compare_UpdateType"
        Me.CB_Compare_UpdateType.Size = New System.Drawing.Size(112, 21)
        Me.CB_Compare_UpdateType.TabIndex = 211
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(141, 63)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(55, 13)
        Me.Label47.TabIndex = 210
        Me.Label47.Text = "Versions"
        '
        'CB_Comapre_Versions
        '
        Me.CB_Comapre_Versions.FormattingEnabled = True
        Me.CB_Comapre_Versions.Location = New System.Drawing.Point(139, 82)
        Me.CB_Comapre_Versions.Name = "CB_Comapre_Versions"
        Me.CB_Comapre_Versions.Size = New System.Drawing.Size(112, 21)
        Me.CB_Comapre_Versions.TabIndex = 209
        '
        'CB_Compare_SourceLocation
        '
        Me.CB_Compare_SourceLocation.FormattingEnabled = True
        Me.CB_Compare_SourceLocation.Items.AddRange(New Object() {"Server", "FTP", "Local"})
        Me.CB_Compare_SourceLocation.Location = New System.Drawing.Point(8, 82)
        Me.CB_Compare_SourceLocation.Name = "CB_Compare_SourceLocation"
        Me.CB_Compare_SourceLocation.Size = New System.Drawing.Size(112, 21)
        Me.CB_Compare_SourceLocation.TabIndex = 208
        '
        'LabelSource
        '
        Me.LabelSource.AutoSize = True
        Me.LabelSource.Location = New System.Drawing.Point(7, 114)
        Me.LabelSource.Name = "LabelSource"
        Me.LabelSource.Size = New System.Drawing.Size(60, 13)
        Me.LabelSource.TabIndex = 207
        Me.LabelSource.Text = "FTP Files"
        '
        'UTree_Compare_FTP
        '
        Me.UTree_Compare_FTP.Location = New System.Drawing.Point(5, 136)
        Me.UTree_Compare_FTP.Name = "UTree_Compare_FTP"
        Me.UTree_Compare_FTP.Size = New System.Drawing.Size(243, 227)
        Me.UTree_Compare_FTP.TabIndex = 206
        '
        'LabelTarget
        '
        Me.LabelTarget.AutoSize = True
        Me.LabelTarget.Location = New System.Drawing.Point(271, 116)
        Me.LabelTarget.Name = "LabelTarget"
        Me.LabelTarget.Size = New System.Drawing.Size(68, 13)
        Me.LabelTarget.TabIndex = 204
        Me.LabelTarget.Text = "Local Files"
        '
        'UTree_Compare_Local
        '
        Me.UTree_Compare_Local.Location = New System.Drawing.Point(273, 136)
        Me.UTree_Compare_Local.Name = "UTree_Compare_Local"
        Me.UTree_Compare_Local.Size = New System.Drawing.Size(250, 227)
        Me.UTree_Compare_Local.TabIndex = 203
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(8, 63)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(47, 13)
        Me.Label40.TabIndex = 78
        Me.Label40.Text = "Source"
        '
        'GBLoader
        '
        Me.GBLoader.Controls.Add(Me.CBupgradeFile)
        Me.GBLoader.Controls.Add(Me.LabelSelectUpgaedeFile)
        Me.GBLoader.Controls.Add(Me.GBUpdates)
        Me.GBLoader.Controls.Add(Me.CBLoderFrom)
        Me.GBLoader.Controls.Add(Me.Label37)
        Me.GBLoader.Controls.Add(Me.Label41)
        Me.GBLoader.Controls.Add(Me.CBLoaderType)
        Me.GBLoader.Controls.Add(Me.Label42)
        Me.GBLoader.Controls.Add(Me.CBLoaderVersions)
        Me.GBLoader.Controls.Add(Me.CBFTPUpdates)
        Me.GBLoader.Controls.Add(Me.BtnStart)
        Me.GBLoader.Controls.Add(Me.LabelFtpLocation)
        Me.GBLoader.Controls.Add(Me.PanelUpdateProgress)
        Me.GBLoader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBLoader.Location = New System.Drawing.Point(5, 46)
        Me.GBLoader.Name = "GBLoader"
        Me.GBLoader.Size = New System.Drawing.Size(540, 542)
        Me.GBLoader.TabIndex = 205
        Me.GBLoader.TabStop = False
        Me.GBLoader.Text = "Version Loader"
        '
        'CBupgradeFile
        '
        Me.CBupgradeFile.FormattingEnabled = True
        Me.CBupgradeFile.Location = New System.Drawing.Point(17, 87)
        Me.CBupgradeFile.Name = "CBupgradeFile"
        Me.CBupgradeFile.Size = New System.Drawing.Size(367, 21)
        Me.CBupgradeFile.TabIndex = 230
        '
        'LabelSelectUpgaedeFile
        '
        Me.LabelSelectUpgaedeFile.AutoSize = True
        Me.LabelSelectUpgaedeFile.Location = New System.Drawing.Point(17, 71)
        Me.LabelSelectUpgaedeFile.Name = "LabelSelectUpgaedeFile"
        Me.LabelSelectUpgaedeFile.Size = New System.Drawing.Size(119, 13)
        Me.LabelSelectUpgaedeFile.TabIndex = 229
        Me.LabelSelectUpgaedeFile.Text = "Select Upgrade File"
        '
        'GBUpdates
        '
        Me.GBUpdates.Controls.Add(Me.UTreeFTPUpdates)
        Me.GBUpdates.Controls.Add(Me.UTreeFilesToUploads)
        Me.GBUpdates.Controls.Add(Me.Label30)
        Me.GBUpdates.Controls.Add(Me.Label38)
        Me.GBUpdates.Location = New System.Drawing.Point(17, 157)
        Me.GBUpdates.Name = "GBUpdates"
        Me.GBUpdates.Size = New System.Drawing.Size(512, 282)
        Me.GBUpdates.TabIndex = 228
        Me.GBUpdates.TabStop = False
        '
        'UTreeFTPUpdates
        '
        Me.UTreeFTPUpdates.Location = New System.Drawing.Point(269, 32)
        Me.UTreeFTPUpdates.Name = "UTreeFTPUpdates"
        Me.UTreeFTPUpdates.Size = New System.Drawing.Size(232, 235)
        Me.UTreeFTPUpdates.TabIndex = 207
        '
        'UTreeFilesToUploads
        '
        Me.UTreeFilesToUploads.Location = New System.Drawing.Point(14, 32)
        Me.UTreeFilesToUploads.Name = "UTreeFilesToUploads"
        Me.UTreeFilesToUploads.Size = New System.Drawing.Size(231, 235)
        Me.UTreeFilesToUploads.TabIndex = 204
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(24, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(98, 13)
        Me.Label30.TabIndex = 204
        Me.Label30.Text = "Files to Uploads"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(272, 13)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(219, 13)
        Me.Label38.TabIndex = 207
        Me.Label38.Text = "Files on:ftp.updates.example\webservices"
        '
        'CBLoderFrom
        '
        Me.CBLoderFrom.FormattingEnabled = True
        Me.CBLoderFrom.Items.AddRange(New Object() {"Server", "Local"})
        Me.CBLoderFrom.Location = New System.Drawing.Point(17, 43)
        Me.CBLoderFrom.Name = "CBLoderFrom"
        Me.CBLoderFrom.Size = New System.Drawing.Size(112, 21)
        Me.CBLoderFrom.TabIndex = 227
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(17, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(34, 13)
        Me.Label37.TabIndex = 226
        Me.Label37.Text = "From"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(273, 21)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(80, 13)
        Me.Label41.TabIndex = 225
        Me.Label41.Text = "Update Type"
        '
        'CBLoaderType
        '
        Me.CBLoaderType.FormattingEnabled = True
        Me.CBLoaderType.Items.AddRange(New Object() {"Released", "Modified", "Intermediate"})
        Me.CBLoaderType.Location = New System.Drawing.Point(272, 42)
        Me.CBLoaderType.Name = "CBLoaderType"
        Me.CBLoaderType.Size = New System.Drawing.Size(112, 21)
        Me.CBLoaderType.TabIndex = 224
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(145, 21)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(55, 13)
        Me.Label42.TabIndex = 223
        Me.Label42.Text = "Versions"
        '
        'CBLoaderVersions
        '
        Me.CBLoaderVersions.FormattingEnabled = True
        Me.CBLoaderVersions.Location = New System.Drawing.Point(144, 42)
        Me.CBLoaderVersions.Name = "CBLoaderVersions"
        Me.CBLoaderVersions.Size = New System.Drawing.Size(112, 21)
        Me.CBLoaderVersions.TabIndex = 222
        '
        'CBFTPUpdates
        '
        Me.CBFTPUpdates.FormattingEnabled = True
        Me.CBFTPUpdates.Location = New System.Drawing.Point(17, 131)
        Me.CBFTPUpdates.Name = "CBFTPUpdates"
        Me.CBFTPUpdates.Size = New System.Drawing.Size(367, 21)
        Me.CBFTPUpdates.TabIndex = 205
        '
        'BtnStart
        '
        Me.BtnStart.AcceptsFocus = False
        Appearance32.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance32.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance32.BackColorDisabled = System.Drawing.Color.Silver
        Appearance32.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom37
        Appearance32.BorderColor = System.Drawing.Color.Black
        Appearance32.ForeColor = System.Drawing.Color.White
        Appearance32.ForeColorDisabled = System.Drawing.Color.White
        Me.BtnStart.Appearance = Appearance32
        Me.BtnStart.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.BtnStart.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance29.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.BtnStart.HotTrackAppearance = Appearance29
        Me.BtnStart.Location = New System.Drawing.Point(410, 80)
        Me.BtnStart.Name = "BtnStart"
        Appearance30.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.BtnStart.PressedAppearance = Appearance30
        Me.BtnStart.Size = New System.Drawing.Size(112, 35)
        Me.BtnStart.TabIndex = 200
        Me.BtnStart.Text = "Start UpLoad"
        Me.BtnStart.UseAppStyling = False
        Me.BtnStart.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.BtnStart.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'LabelFtpLocation
        '
        Me.LabelFtpLocation.AutoSize = True
        Me.LabelFtpLocation.Location = New System.Drawing.Point(17, 115)
        Me.LabelFtpLocation.Name = "LabelFtpLocation"
        Me.LabelFtpLocation.Size = New System.Drawing.Size(83, 13)
        Me.LabelFtpLocation.TabIndex = 77
        Me.LabelFtpLocation.Text = "FTP Location"
        '
        'PanelUpdateProgress
        '
        Me.PanelUpdateProgress.BackColor = System.Drawing.Color.Transparent
        Me.PanelUpdateProgress.Controls.Add(Me.LabelFileNumber)
        Me.PanelUpdateProgress.Controls.Add(Me.Label27)
        Me.PanelUpdateProgress.Controls.Add(Me.UltraProgressBar1)
        Me.PanelUpdateProgress.Controls.Add(Me.LblUpdateFile)
        Me.PanelUpdateProgress.Controls.Add(Me.Label28)
        Me.PanelUpdateProgress.Location = New System.Drawing.Point(17, 448)
        Me.PanelUpdateProgress.Name = "PanelUpdateProgress"
        Me.PanelUpdateProgress.Size = New System.Drawing.Size(511, 75)
        Me.PanelUpdateProgress.TabIndex = 75
        '
        'LabelFileNumber
        '
        Me.LabelFileNumber.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFileNumber.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelFileNumber.Location = New System.Drawing.Point(175, 9)
        Me.LabelFileNumber.Name = "LabelFileNumber"
        Me.LabelFileNumber.Size = New System.Drawing.Size(104, 11)
        Me.LabelFileNumber.TabIndex = 73
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Green
        Me.Label27.Location = New System.Drawing.Point(11, 7)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(172, 16)
        Me.Label27.TabIndex = 72
        Me.Label27.Text = "Upload In Progress"
        '
        'UltraProgressBar1
        '
        Appearance31.BackColor = System.Drawing.Color.White
        Appearance31.FontData.BoldAsString = "True"
        Appearance31.FontData.Name = "Verdana"
        Me.UltraProgressBar1.Appearance = Appearance31
        Me.UltraProgressBar1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Appearance33.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance33.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop50
        Me.UltraProgressBar1.FillAppearance = Appearance33
        Me.UltraProgressBar1.Location = New System.Drawing.Point(14, 24)
        Me.UltraProgressBar1.Name = "UltraProgressBar1"
        Me.UltraProgressBar1.Size = New System.Drawing.Size(494, 23)
        Me.UltraProgressBar1.Step = 1
        Me.UltraProgressBar1.Style = Infragistics.Win.UltraWinProgressBar.ProgressBarStyle.Continuous
        Me.UltraProgressBar1.TabIndex = 71
        Me.UltraProgressBar1.Text = "[Formatted]"
        Me.UltraProgressBar1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'LblUpdateFile
        '
        Me.LblUpdateFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUpdateFile.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblUpdateFile.Location = New System.Drawing.Point(11, 50)
        Me.LblUpdateFile.Name = "LblUpdateFile"
        Me.LblUpdateFile.Size = New System.Drawing.Size(274, 15)
        Me.LblUpdateFile.TabIndex = 70
        Me.LblUpdateFile.Text = "File - "
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label28.Location = New System.Drawing.Point(75, 162)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(214, 32)
        Me.Label28.TabIndex = 30
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GBModifiedFilesList
        '
        Me.GBModifiedFilesList.Controls.Add(Me.UTreeModifiedList)
        Me.GBModifiedFilesList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBModifiedFilesList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GBModifiedFilesList.Location = New System.Drawing.Point(546, 207)
        Me.GBModifiedFilesList.Name = "GBModifiedFilesList"
        Me.GBModifiedFilesList.Size = New System.Drawing.Size(246, 206)
        Me.GBModifiedFilesList.TabIndex = 211
        Me.GBModifiedFilesList.TabStop = False
        Me.GBModifiedFilesList.Text = "Modified Files List"
        '
        'UTreeModifiedList
        '
        Me.UTreeModifiedList.Location = New System.Drawing.Point(6, 19)
        Me.UTreeModifiedList.Name = "UTreeModifiedList"
        Me.UTreeModifiedList.Size = New System.Drawing.Size(231, 180)
        Me.UTreeModifiedList.TabIndex = 23
        '
        'GBVersionConflict
        '
        Me.GBVersionConflict.Controls.Add(Me.LBVersionConfilcte)
        Me.GBVersionConflict.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBVersionConflict.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GBVersionConflict.Location = New System.Drawing.Point(546, 207)
        Me.GBVersionConflict.Name = "GBVersionConflict"
        Me.GBVersionConflict.Size = New System.Drawing.Size(246, 206)
        Me.GBVersionConflict.TabIndex = 210
        Me.GBVersionConflict.TabStop = False
        Me.GBVersionConflict.Text = "Version Conflict"
        '
        'LBVersionConfilcte
        '
        Me.LBVersionConfilcte.FormattingEnabled = True
        Me.LBVersionConfilcte.Location = New System.Drawing.Point(6, 19)
        Me.LBVersionConfilcte.Name = "LBVersionConfilcte"
        Me.LBVersionConfilcte.Size = New System.Drawing.Size(234, 186)
        Me.LBVersionConfilcte.TabIndex = 208
        '
        'TBProcess
        '
        Me.TBProcess.Location = New System.Drawing.Point(1, 623)
        Me.TBProcess.Multiline = True
        Me.TBProcess.Name = "TBProcess"
        Me.TBProcess.ReadOnly = True
        Me.TBProcess.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBProcess.Size = New System.Drawing.Size(791, 68)
        Me.TBProcess.TabIndex = 13
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ToolTipManager
        '
        Me.ToolTipManager.ContainingControl = Me
        '
        'Updates_Manager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(795, 694)
        Me.Controls.Add(Me.TBProcess)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PanelNewVersion)
        Me.Controls.Add(Me.PanelVersionCompare)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Updates_Manager"
        Me.Text = "Updates_Manager"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.PanelVersionCompare.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PanelNewVersion.ResumeLayout(False)
        Me.PanelNewVersion.PerformLayout()
        Me.GBButons.ResumeLayout(False)
        Me.GBNextVersionFolders.ResumeLayout(False)
        Me.GBNextVersionFolders.PerformLayout()
        CType(Me.ActivityIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBCreator.ResumeLayout(False)
        Me.GBCreator.PerformLayout()
        CType(Me.ugrModifiedItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSModifiedItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBPriviousVersion.ResumeLayout(False)
        Me.GBPriviousVersion.PerformLayout()
        CType(Me.UTreePriviousFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBCreateNewVersion.ResumeLayout(False)
        Me.GBCreateNewVersion.PerformLayout()
        CType(Me.UTreeNextFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBUpdateVersion.ResumeLayout(False)
        Me.GBUpdateVersion.PerformLayout()
        Me.GBUpdateVersionFolders.ResumeLayout(False)
        Me.GBUpdateVersionFolders.PerformLayout()
        CType(Me.UTreeUpdateFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBCompare.ResumeLayout(False)
        Me.GBCompare.PerformLayout()
        CType(Me.UTree_Compare_FTP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTree_Compare_Local, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBLoader.ResumeLayout(False)
        Me.GBLoader.PerformLayout()
        Me.GBUpdates.ResumeLayout(False)
        Me.GBUpdates.PerformLayout()
        CType(Me.UTreeFTPUpdates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTreeFilesToUploads, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelUpdateProgress.ResumeLayout(False)
        Me.GBModifiedFilesList.ResumeLayout(False)
        CType(Me.UTreeModifiedList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBVersionConflict.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
