Partial Class EzBackupSwap
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EzBackupSwap))
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn
        Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Appearance36 = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Appearance37 = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Appearance38 = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Appearance39 = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Appearance40 = New Infragistics.Win.Appearance
        Appearance56 = New Infragistics.Win.Appearance
        Dim Band As Infragistics.Win.UltraWinGrid.UltraGridBand
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab
        Dim ValueListItem4 As Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        ValueListItem4 = New Infragistics.Win.ValueListItem
        Appearance24 = New Infragistics.Win.Appearance
        Appearance9 = New Infragistics.Win.Appearance
        Appearance18 = New Infragistics.Win.Appearance
        Appearance25 = New Infragistics.Win.Appearance
        UltraTab3 = New Infragistics.Win.UltraWinTabControl.UltraTab
        Appearance19 = New Infragistics.Win.Appearance
        UltraTab2 = New Infragistics.Win.UltraWinTabControl.UltraTab
        Appearance20 = New Infragistics.Win.Appearance
        UltraTab1 = New Infragistics.Win.UltraWinTabControl.UltraTab
        Appearance41 = New Infragistics.Win.Appearance
        Appearance26 = New Infragistics.Win.Appearance
        Appearance27 = New Infragistics.Win.Appearance
        Appearance28 = New Infragistics.Win.Appearance
        Appearance29 = New Infragistics.Win.Appearance
        Appearance30 = New Infragistics.Win.Appearance
        Appearance31 = New Infragistics.Win.Appearance
        Appearance17 = New Infragistics.Win.Appearance
        Appearance21 = New Infragistics.Win.Appearance
        Appearance44 = New Infragistics.Win.Appearance
        Appearance14 = New Infragistics.Win.Appearance
        Band = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        UltraGridColumn1 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("#")
        UltraGridColumn4 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Frequency")
        UltraGridColumn5 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Week Day")
        UltraGridColumn6 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Time")
        UltraGridColumn7 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Drive Model Number")
        UltraGridColumn8 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Serial #")
        UltraGridColumn9 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("IsValid")
        UltraGridColumn10 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Last Time Connected")
        UltraGridColumn11 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Last Configured")
        UltraGridColumn3 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ID")
        UltraGridColumn2 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Notes")
        Appearance13 = New Infragistics.Win.Appearance
        Appearance3 = New Infragistics.Win.Appearance
        Appearance4 = New Infragistics.Win.Appearance
        Appearance5 = New Infragistics.Win.Appearance
        Appearance6 = New Infragistics.Win.Appearance
        Appearance7 = New Infragistics.Win.Appearance
        Appearance8 = New Infragistics.Win.Appearance
        Appearance11 = New Infragistics.Win.Appearance
        Appearance1 = New Infragistics.Win.Appearance
        Appearance12 = New Infragistics.Win.Appearance
        Appearance15 = New Infragistics.Win.Appearance
        Appearance2 = New Infragistics.Win.Appearance
        Appearance16 = New Infragistics.Win.Appearance
        Appearance10 = New Infragistics.Win.Appearance
        Appearance22 = New Infragistics.Win.Appearance
        Appearance23 = New Infragistics.Win.Appearance
        UltraDataColumn1 = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("#")
        UltraDataColumn2 = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Frequency")
        UltraDataColumn3 = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Week Day")
        UltraDataColumn4 = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Time")
        UltraDataColumn5 = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Drive Model Number")
        UltraDataColumn6 = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Serial #")
        UltraDataColumn7 = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("IsValid")
        UltraDataColumn8 = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Last Time Connected")
        UltraDataColumn9 = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Last Configured")
        UltraDataColumn10 = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ID")
        UltraDataColumn11 = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Notes")
        Appearance32 = New Infragistics.Win.Appearance
        Appearance33 = New Infragistics.Win.Appearance
        Appearance34 = New Infragistics.Win.Appearance
        Appearance35 = New Infragistics.Win.Appearance
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.UltraExplorerBarContainerControl5 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.PBRotationeditor = New System.Windows.Forms.PictureBox
        Me.UltraExplorerBarContainerControl3 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.UltraExplorerBarContainerControl4 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.PBFiremwareUpgarde = New System.Windows.Forms.PictureBox
        Me.UltraTabGeneralControl = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.PanelATAInfo = New System.Windows.Forms.Panel
        Me.Label28 = New System.Windows.Forms.Label
        Me.lblBackupDriveModel_MIVEZO = New System.Windows.Forms.Label
        Me.lblBackupDriveSerial_MIVEZO = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblIsSecuirtySupported = New System.Windows.Forms.Label
        Me.lblIsSecurityEnabled = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.lblBackupDriveCapacity_MIVEZO = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.LblLedColor = New System.Windows.Forms.Label
        Me.LblKeyLockPosition = New System.Windows.Forms.Label
        Me.LblDispSwitchStates = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Lable_DIPSWITCH = New System.Windows.Forms.Label
        Me.lblInterrface_MIVEZO = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblTransferMode_MIVEZO = New System.Windows.Forms.Label
        Me.lblFirmwareRevision_MIVEZO = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.lable36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.lblFPGARevision_MIVEZO = New System.Windows.Forms.Label
        Me.lblType_MIVEZO = New System.Windows.Forms.Label
        Me.lblSerialNumber_MIVEZO = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.UltraTabStartupControl = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Label24 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.UltraTabBuzzerControl = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Downgrade = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SwapExplorerBar = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PanelFrimWareUpgrade = New System.Windows.Forms.Panel
        Me.PBGetFileLocation = New System.Windows.Forms.PictureBox
        Me.RbUpgradeFromLocalVolume = New System.Windows.Forms.RadioButton
        Me.RbUpgrateFromSolrotiaWebSite = New System.Windows.Forms.RadioButton
        Me.Label27 = New System.Windows.Forms.Label
        Me.PanelSecuritySetting = New System.Windows.Forms.Panel
        Me.labelSecurityHader = New System.Windows.Forms.Label
        Me.TBSecurityDescription = New System.Windows.Forms.TextBox
        Me.PanelSecurityPassword = New System.Windows.Forms.Panel
        Me.InvalidRetypeUserPassword = New System.Windows.Forms.Label
        Me.InvalidUserPassword = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.TBRetypeUserPassword = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TBUserPassword = New System.Windows.Forms.TextBox
        Me.PanelSecurityOptions = New System.Windows.Forms.Panel
        Me.Label39 = New System.Windows.Forms.Label
        Me.osSecurityOptions = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.PanelRotateDrives = New System.Windows.Forms.Panel
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.TBRotationSteps = New System.Windows.Forms.TextBox
        Me.UGBDisconnecting = New Infragistics.Win.Misc.UltraGroupBox
        Me.LbRotation_Disconnect = New System.Windows.Forms.Label
        Me.PBPhaseNumber = New System.Windows.Forms.PictureBox
        Me.DisconnectingDriveActivity = New System.Windows.Forms.PictureBox
        Me.PanelSwapHardwareProperty = New System.Windows.Forms.Panel
        Me.UltraTabControl = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.PanelButtons = New System.Windows.Forms.Panel
        Me.btnDiskManagerNext = New Infragistics.Win.Misc.UltraButton
        Me.btnDiskManagerBack = New Infragistics.Win.Misc.UltraButton
        Me.btnDiskManagerCancle = New Infragistics.Win.Misc.UltraButton
        Me.PanelRotationSetup = New System.Windows.Forms.Panel
        Me.Label52 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.TBRottionNotes = New System.Windows.Forms.TextBox
        Me.ugrRotationDrives = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UDSRotaionDrives = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.TBDriveRotationInfo = New System.Windows.Forms.TextBox
        Me.PanelRaidDevices = New System.Windows.Forms.Panel
        Me.PanelDupli = New System.Windows.Forms.Panel
        Me.Picture_Dupli = New System.Windows.Forms.PictureBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.LabelLed = New System.Windows.Forms.Label
        Me.LabelKeLock = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.LabelDriveStatus = New System.Windows.Forms.Label
        Me.PanelDiskLayOut = New System.Windows.Forms.Panel
        Me.grpDisk0 = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.grpContainerDisk0 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.picDisk0 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.pnlLayoutDisk0 = New System.Windows.Forms.Panel
        Me.PanelProgressBar = New System.Windows.Forms.Panel
        Me.LabelTimeLeft = New System.Windows.Forms.Label
        Me.LabelProgressBarHeader = New System.Windows.Forms.Label
        Me.LabelProgressScreeenFooter = New System.Windows.Forms.Label
        Me.UltraProgressBar1 = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.PicDownLoadingFrimware = New System.Windows.Forms.Panel
        Me.PBMovingArrow = New System.Windows.Forms.PictureBox
        Me.PictureDownLoadTo = New System.Windows.Forms.PictureBox
        Me.PictureDwonLoadFrom = New System.Windows.Forms.PictureBox
        Me.ToolTipManager = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.LabelReadWriteMode_2 = New System.Windows.Forms.Label
        Me.LabelReadWriteMode_1 = New System.Windows.Forms.Label
        Me.LabelMirrorStatus = New System.Windows.Forms.Label
        Me.LabelChannel2Info = New System.Windows.Forms.Label
        Me.LabelChannel1Info = New System.Windows.Forms.Label
        Me.LabelArrayStatus = New System.Windows.Forms.Label
        Me.LabelArrayType = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.UltraCalendarRotation = New Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripEjectDrive = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLoadDrive = New System.Windows.Forms.ToolStripButton
        Me.NewRotationButton = New System.Windows.Forms.ToolStripButton
        Me.SaveRotationListButton = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl5.SuspendLayout()
        CType(Me.PBRotationeditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl3.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl4.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl2.SuspendLayout()
        CType(Me.PBFiremwareUpgarde, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabGeneralControl.SuspendLayout()
        Me.PanelATAInfo.SuspendLayout()
        Me.UltraTabStartupControl.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabBuzzerControl.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SwapExplorerBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SwapExplorerBar.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelFrimWareUpgrade.SuspendLayout()
        CType(Me.PBGetFileLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSecuritySetting.SuspendLayout()
        Me.PanelSecurityPassword.SuspendLayout()
        Me.PanelSecurityOptions.SuspendLayout()
        CType(Me.osSecurityOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRotateDrives.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.UGBDisconnecting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBDisconnecting.SuspendLayout()
        CType(Me.PBPhaseNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DisconnectingDriveActivity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSwapHardwareProperty.SuspendLayout()
        CType(Me.UltraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl.SuspendLayout()
        Me.PanelButtons.SuspendLayout()
        Me.PanelRotationSetup.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ugrRotationDrives, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSRotaionDrives, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRaidDevices.SuspendLayout()
        Me.PanelDupli.SuspendLayout()
        CType(Me.Picture_Dupli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDiskLayOut.SuspendLayout()
        CType(Me.grpDisk0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDisk0.SuspendLayout()
        Me.grpContainerDisk0.SuspendLayout()
        Me.PanelProgressBar.SuspendLayout()
        Me.PicDownLoadingFrimware.SuspendLayout()
        CType(Me.PBMovingArrow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureDownLoadTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureDwonLoadFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.PictureBox1)
        Me.UltraExplorerBarContainerControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        Me.UltraExplorerBarContainerControl1.Size = New System.Drawing.Size(179, 165)
        Me.UltraExplorerBarContainerControl1.TabIndex = 0
        Me.UltraExplorerBarContainerControl1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = My.Resources.Resources.EzBackupSwap
        Me.PictureBox1.Location = New System.Drawing.Point(0, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(177, 165)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        '
        'UltraExplorerBarContainerControl5
        '
        Me.UltraExplorerBarContainerControl5.Controls.Add(Me.PBRotationeditor)
        Me.UltraExplorerBarContainerControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExplorerBarContainerControl5.Name = "UltraExplorerBarContainerControl5"
        Me.UltraExplorerBarContainerControl5.Size = New System.Drawing.Size(179, 165)
        Me.UltraExplorerBarContainerControl5.TabIndex = 4
        Me.UltraExplorerBarContainerControl5.Visible = False
        '
        'PBRotationeditor
        '
        Me.PBRotationeditor.BackColor = System.Drawing.Color.White
        Me.PBRotationeditor.Image = CType(resources.GetObject("PBRotationeditor.Image"), System.Drawing.Image)
        Me.PBRotationeditor.Location = New System.Drawing.Point(0, 13)
        Me.PBRotationeditor.Name = "PBRotationeditor"
        Me.PBRotationeditor.Size = New System.Drawing.Size(177, 165)
        Me.PBRotationeditor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBRotationeditor.TabIndex = 21
        Me.PBRotationeditor.TabStop = False
        '
        'UltraExplorerBarContainerControl3
        '
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.PictureBox4)
        Me.UltraExplorerBarContainerControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExplorerBarContainerControl3.Name = "UltraExplorerBarContainerControl3"
        Me.UltraExplorerBarContainerControl3.Size = New System.Drawing.Size(179, 165)
        Me.UltraExplorerBarContainerControl3.TabIndex = 2
        Me.UltraExplorerBarContainerControl3.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.White
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(0, 13)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(177, 165)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 21
        Me.PictureBox4.TabStop = False
        '
        'UltraExplorerBarContainerControl4
        '
        Me.UltraExplorerBarContainerControl4.Controls.Add(Me.PictureBox2)
        Me.UltraExplorerBarContainerControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExplorerBarContainerControl4.Name = "UltraExplorerBarContainerControl4"
        Me.UltraExplorerBarContainerControl4.Size = New System.Drawing.Size(179, 125)
        Me.UltraExplorerBarContainerControl4.TabIndex = 5
        Me.UltraExplorerBarContainerControl4.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 13)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(177, 165)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 22
        Me.PictureBox2.TabStop = False
        '
        'UltraExplorerBarContainerControl2
        '
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.PBFiremwareUpgarde)
        Me.UltraExplorerBarContainerControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExplorerBarContainerControl2.Name = "UltraExplorerBarContainerControl2"
        Me.UltraExplorerBarContainerControl2.Size = New System.Drawing.Size(179, 165)
        Me.UltraExplorerBarContainerControl2.TabIndex = 1
        Me.UltraExplorerBarContainerControl2.Visible = False
        '
        'PBFiremwareUpgarde
        '
        Me.PBFiremwareUpgarde.BackColor = System.Drawing.Color.White
        Me.PBFiremwareUpgarde.Image = CType(resources.GetObject("PBFiremwareUpgarde.Image"), System.Drawing.Image)
        Me.PBFiremwareUpgarde.Location = New System.Drawing.Point(0, 13)
        Me.PBFiremwareUpgarde.Name = "PBFiremwareUpgarde"
        Me.PBFiremwareUpgarde.Size = New System.Drawing.Size(177, 165)
        Me.PBFiremwareUpgarde.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBFiremwareUpgarde.TabIndex = 21
        Me.PBFiremwareUpgarde.TabStop = False
        '
        'UltraTabGeneralControl
        '
        Me.UltraTabGeneralControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UltraTabGeneralControl.Controls.Add(Me.PanelATAInfo)
        Me.UltraTabGeneralControl.Controls.Add(Me.LblLedColor)
        Me.UltraTabGeneralControl.Controls.Add(Me.LblKeyLockPosition)
        Me.UltraTabGeneralControl.Controls.Add(Me.LblDispSwitchStates)
        Me.UltraTabGeneralControl.Controls.Add(Me.Label17)
        Me.UltraTabGeneralControl.Controls.Add(Me.Label18)
        Me.UltraTabGeneralControl.Controls.Add(Me.Lable_DIPSWITCH)
        Me.UltraTabGeneralControl.Controls.Add(Me.lblInterrface_MIVEZO)
        Me.UltraTabGeneralControl.Controls.Add(Me.Label21)
        Me.UltraTabGeneralControl.Controls.Add(Me.Label22)
        Me.UltraTabGeneralControl.Controls.Add(Me.lblTransferMode_MIVEZO)
        Me.UltraTabGeneralControl.Controls.Add(Me.lblFirmwareRevision_MIVEZO)
        Me.UltraTabGeneralControl.Controls.Add(Me.Label25)
        Me.UltraTabGeneralControl.Controls.Add(Me.Label35)
        Me.UltraTabGeneralControl.Controls.Add(Me.lable36)
        Me.UltraTabGeneralControl.Controls.Add(Me.Label37)
        Me.UltraTabGeneralControl.Controls.Add(Me.lblFPGARevision_MIVEZO)
        Me.UltraTabGeneralControl.Controls.Add(Me.lblType_MIVEZO)
        Me.UltraTabGeneralControl.Controls.Add(Me.lblSerialNumber_MIVEZO)
        Me.UltraTabGeneralControl.Controls.Add(Me.Label71)
        Me.UltraTabGeneralControl.Location = New System.Drawing.Point(1, 22)
        Me.UltraTabGeneralControl.Name = "UltraTabGeneralControl"
        Me.UltraTabGeneralControl.Size = New System.Drawing.Size(528, 337)
        '
        'PanelATAInfo
        '
        Me.PanelATAInfo.Controls.Add(Me.Label28)
        Me.PanelATAInfo.Controls.Add(Me.lblBackupDriveModel_MIVEZO)
        Me.PanelATAInfo.Controls.Add(Me.lblBackupDriveSerial_MIVEZO)
        Me.PanelATAInfo.Controls.Add(Me.Label29)
        Me.PanelATAInfo.Controls.Add(Me.Label34)
        Me.PanelATAInfo.Controls.Add(Me.lblIsSecuirtySupported)
        Me.PanelATAInfo.Controls.Add(Me.lblIsSecurityEnabled)
        Me.PanelATAInfo.Controls.Add(Me.Label33)
        Me.PanelATAInfo.Controls.Add(Me.lblBackupDriveCapacity_MIVEZO)
        Me.PanelATAInfo.Controls.Add(Me.Label26)
        Me.PanelATAInfo.Location = New System.Drawing.Point(37, 153)
        Me.PanelATAInfo.Name = "PanelATAInfo"
        Me.PanelATAInfo.Size = New System.Drawing.Size(483, 95)
        Me.PanelATAInfo.TabIndex = 219
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label28.Location = New System.Drawing.Point(2, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(195, 23)
        Me.Label28.TabIndex = 207
        Me.Label28.Text = "Backup Drive Serial Number:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBackupDriveModel_MIVEZO
        '
        Me.lblBackupDriveModel_MIVEZO.BackColor = System.Drawing.Color.Transparent
        Me.lblBackupDriveModel_MIVEZO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackupDriveModel_MIVEZO.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblBackupDriveModel_MIVEZO.Location = New System.Drawing.Point(213, 5)
        Me.lblBackupDriveModel_MIVEZO.Name = "lblBackupDriveModel_MIVEZO"
        Me.lblBackupDriveModel_MIVEZO.Size = New System.Drawing.Size(192, 16)
        Me.lblBackupDriveModel_MIVEZO.TabIndex = 203
        Me.lblBackupDriveModel_MIVEZO.Text = "Backup Drive Model:"
        Me.lblBackupDriveModel_MIVEZO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBackupDriveSerial_MIVEZO
        '
        Me.lblBackupDriveSerial_MIVEZO.BackColor = System.Drawing.Color.Transparent
        Me.lblBackupDriveSerial_MIVEZO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackupDriveSerial_MIVEZO.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblBackupDriveSerial_MIVEZO.Location = New System.Drawing.Point(213, 21)
        Me.lblBackupDriveSerial_MIVEZO.Name = "lblBackupDriveSerial_MIVEZO"
        Me.lblBackupDriveSerial_MIVEZO.Size = New System.Drawing.Size(232, 16)
        Me.lblBackupDriveSerial_MIVEZO.TabIndex = 205
        Me.lblBackupDriveSerial_MIVEZO.Text = "Backup Drive Serial Number:"
        Me.lblBackupDriveSerial_MIVEZO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label29.Location = New System.Drawing.Point(21, 4)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(176, 16)
        Me.Label29.TabIndex = 206
        Me.Label29.Text = "Backup Drive Model:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label34.Location = New System.Drawing.Point(11, 54)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(184, 16)
        Me.Label34.TabIndex = 200
        Me.Label34.Text = "Is Security Supported?"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIsSecuirtySupported
        '
        Me.lblIsSecuirtySupported.BackColor = System.Drawing.Color.Transparent
        Me.lblIsSecuirtySupported.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIsSecuirtySupported.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblIsSecuirtySupported.Location = New System.Drawing.Point(214, 54)
        Me.lblIsSecuirtySupported.Name = "lblIsSecuirtySupported"
        Me.lblIsSecuirtySupported.Size = New System.Drawing.Size(248, 16)
        Me.lblIsSecuirtySupported.TabIndex = 193
        Me.lblIsSecuirtySupported.Text = "No"
        Me.lblIsSecuirtySupported.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIsSecurityEnabled
        '
        Me.lblIsSecurityEnabled.BackColor = System.Drawing.Color.Transparent
        Me.lblIsSecurityEnabled.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIsSecurityEnabled.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblIsSecurityEnabled.Location = New System.Drawing.Point(214, 69)
        Me.lblIsSecurityEnabled.Name = "lblIsSecurityEnabled"
        Me.lblIsSecurityEnabled.Size = New System.Drawing.Size(192, 16)
        Me.lblIsSecurityEnabled.TabIndex = 194
        Me.lblIsSecurityEnabled.Text = "No"
        Me.lblIsSecurityEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label33.Location = New System.Drawing.Point(19, 70)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(176, 16)
        Me.Label33.TabIndex = 201
        Me.Label33.Text = "Is Security Enabled?"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBackupDriveCapacity_MIVEZO
        '
        Me.lblBackupDriveCapacity_MIVEZO.BackColor = System.Drawing.Color.Transparent
        Me.lblBackupDriveCapacity_MIVEZO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackupDriveCapacity_MIVEZO.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblBackupDriveCapacity_MIVEZO.Location = New System.Drawing.Point(214, 37)
        Me.lblBackupDriveCapacity_MIVEZO.Name = "lblBackupDriveCapacity_MIVEZO"
        Me.lblBackupDriveCapacity_MIVEZO.Size = New System.Drawing.Size(168, 16)
        Me.lblBackupDriveCapacity_MIVEZO.TabIndex = 204
        Me.lblBackupDriveCapacity_MIVEZO.Text = "Backup Drive Capacity:"
        Me.lblBackupDriveCapacity_MIVEZO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label26.Location = New System.Drawing.Point(30, 37)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(168, 16)
        Me.Label26.TabIndex = 208
        Me.Label26.Text = "Backup Drive Capacity:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLedColor
        '
        Me.LblLedColor.BackColor = System.Drawing.Color.Transparent
        Me.LblLedColor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLedColor.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblLedColor.Location = New System.Drawing.Point(213, 293)
        Me.LblLedColor.Name = "LblLedColor"
        Me.LblLedColor.Size = New System.Drawing.Size(168, 16)
        Me.LblLedColor.TabIndex = 218
        Me.LblLedColor.Text = "Led Color"
        Me.LblLedColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblLedColor.Visible = False
        '
        'LblKeyLockPosition
        '
        Me.LblKeyLockPosition.BackColor = System.Drawing.Color.Transparent
        Me.LblKeyLockPosition.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblKeyLockPosition.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblKeyLockPosition.Location = New System.Drawing.Point(217, 279)
        Me.LblKeyLockPosition.Name = "LblKeyLockPosition"
        Me.LblKeyLockPosition.Size = New System.Drawing.Size(168, 16)
        Me.LblKeyLockPosition.TabIndex = 217
        Me.LblKeyLockPosition.Text = "KeyLock Position"
        Me.LblKeyLockPosition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblKeyLockPosition.Visible = False
        '
        'LblDispSwitchStates
        '
        Me.LblDispSwitchStates.BackColor = System.Drawing.Color.Transparent
        Me.LblDispSwitchStates.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDispSwitchStates.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblDispSwitchStates.Location = New System.Drawing.Point(217, 263)
        Me.LblDispSwitchStates.Name = "LblDispSwitchStates"
        Me.LblDispSwitchStates.Size = New System.Drawing.Size(168, 16)
        Me.LblDispSwitchStates.TabIndex = 216
        Me.LblDispSwitchStates.Text = "DIP Switch Position"
        Me.LblDispSwitchStates.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblDispSwitchStates.Visible = False
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label17.Location = New System.Drawing.Point(39, 279)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(168, 16)
        Me.Label17.TabIndex = 215
        Me.Label17.Text = "KeyLock Position:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label17.Visible = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label18.Location = New System.Drawing.Point(-7, 295)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(168, 16)
        Me.Label18.TabIndex = 214
        Me.Label18.Text = "Led Color:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.Visible = False
        '
        'Lable_DIPSWITCH
        '
        Me.Lable_DIPSWITCH.BackColor = System.Drawing.Color.Transparent
        Me.Lable_DIPSWITCH.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lable_DIPSWITCH.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Lable_DIPSWITCH.Location = New System.Drawing.Point(38, 263)
        Me.Lable_DIPSWITCH.Name = "Lable_DIPSWITCH"
        Me.Lable_DIPSWITCH.Size = New System.Drawing.Size(168, 16)
        Me.Lable_DIPSWITCH.TabIndex = 213
        Me.Lable_DIPSWITCH.Text = "Dip Switch Positions:"
        Me.Lable_DIPSWITCH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lable_DIPSWITCH.Visible = False
        '
        'lblInterrface_MIVEZO
        '
        Me.lblInterrface_MIVEZO.BackColor = System.Drawing.Color.Transparent
        Me.lblInterrface_MIVEZO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterrface_MIVEZO.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblInterrface_MIVEZO.Location = New System.Drawing.Point(250, 72)
        Me.lblInterrface_MIVEZO.Name = "lblInterrface_MIVEZO"
        Me.lblInterrface_MIVEZO.Size = New System.Drawing.Size(240, 16)
        Me.lblInterrface_MIVEZO.TabIndex = 212
        Me.lblInterrface_MIVEZO.Text = "Type:"
        Me.lblInterrface_MIVEZO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label21.Location = New System.Drawing.Point(91, 72)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(144, 16)
        Me.Label21.TabIndex = 211
        Me.Label21.Text = "Host Interface:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label22.Location = New System.Drawing.Point(51, 88)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(184, 16)
        Me.Label22.TabIndex = 210
        Me.Label22.Text = "Comunication Protocol:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTransferMode_MIVEZO
        '
        Me.lblTransferMode_MIVEZO.BackColor = System.Drawing.Color.Transparent
        Me.lblTransferMode_MIVEZO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransferMode_MIVEZO.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblTransferMode_MIVEZO.Location = New System.Drawing.Point(251, 88)
        Me.lblTransferMode_MIVEZO.Name = "lblTransferMode_MIVEZO"
        Me.lblTransferMode_MIVEZO.Size = New System.Drawing.Size(248, 16)
        Me.lblTransferMode_MIVEZO.TabIndex = 209
        Me.lblTransferMode_MIVEZO.Text = "Transfer Mode:"
        Me.lblTransferMode_MIVEZO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFirmwareRevision_MIVEZO
        '
        Me.lblFirmwareRevision_MIVEZO.BackColor = System.Drawing.Color.Transparent
        Me.lblFirmwareRevision_MIVEZO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirmwareRevision_MIVEZO.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblFirmwareRevision_MIVEZO.Location = New System.Drawing.Point(250, 122)
        Me.lblFirmwareRevision_MIVEZO.Name = "lblFirmwareRevision_MIVEZO"
        Me.lblFirmwareRevision_MIVEZO.Size = New System.Drawing.Size(232, 16)
        Me.lblFirmwareRevision_MIVEZO.TabIndex = 191
        Me.lblFirmwareRevision_MIVEZO.Text = "Firmware Revision:"
        Me.lblFirmwareRevision_MIVEZO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label25.Location = New System.Drawing.Point(52, 120)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(183, 16)
        Me.Label25.TabIndex = 197
        Me.Label25.Text = "Firmware Revision(Base):"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label35.Location = New System.Drawing.Point(35, 136)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(200, 16)
        Me.Label35.TabIndex = 199
        Me.Label35.Text = "Firmware Revision(Upgrade):"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lable36
        '
        Me.lable36.BackColor = System.Drawing.Color.Transparent
        Me.lable36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lable36.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lable36.Location = New System.Drawing.Point(91, 55)
        Me.lable36.Name = "lable36"
        Me.lable36.Size = New System.Drawing.Size(144, 16)
        Me.lable36.TabIndex = 198
        Me.lable36.Text = "Interface Type:"
        Me.lable36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lable36.Visible = False
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label37.Location = New System.Drawing.Point(60, 104)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(176, 16)
        Me.Label37.TabIndex = 196
        Me.Label37.Text = "Controller Serial Number:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFPGARevision_MIVEZO
        '
        Me.lblFPGARevision_MIVEZO.BackColor = System.Drawing.Color.Transparent
        Me.lblFPGARevision_MIVEZO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFPGARevision_MIVEZO.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblFPGARevision_MIVEZO.Location = New System.Drawing.Point(251, 138)
        Me.lblFPGARevision_MIVEZO.Name = "lblFPGARevision_MIVEZO"
        Me.lblFPGARevision_MIVEZO.Size = New System.Drawing.Size(244, 16)
        Me.lblFPGARevision_MIVEZO.TabIndex = 195
        Me.lblFPGARevision_MIVEZO.Text = "FPGA Revision:"
        Me.lblFPGARevision_MIVEZO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblType_MIVEZO
        '
        Me.lblType_MIVEZO.BackColor = System.Drawing.Color.Transparent
        Me.lblType_MIVEZO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType_MIVEZO.ForeColor = System.Drawing.Color.Navy
        Me.lblType_MIVEZO.Location = New System.Drawing.Point(250, 55)
        Me.lblType_MIVEZO.Name = "lblType_MIVEZO"
        Me.lblType_MIVEZO.Size = New System.Drawing.Size(240, 16)
        Me.lblType_MIVEZO.TabIndex = 192
        Me.lblType_MIVEZO.Text = "Type:"
        Me.lblType_MIVEZO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblType_MIVEZO.Visible = False
        '
        'lblSerialNumber_MIVEZO
        '
        Me.lblSerialNumber_MIVEZO.BackColor = System.Drawing.Color.Transparent
        Me.lblSerialNumber_MIVEZO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerialNumber_MIVEZO.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblSerialNumber_MIVEZO.Location = New System.Drawing.Point(250, 106)
        Me.lblSerialNumber_MIVEZO.Name = "lblSerialNumber_MIVEZO"
        Me.lblSerialNumber_MIVEZO.Size = New System.Drawing.Size(232, 16)
        Me.lblSerialNumber_MIVEZO.TabIndex = 190
        Me.lblSerialNumber_MIVEZO.Text = "Controller Serial Number:"
        Me.lblSerialNumber_MIVEZO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label71
        '
        Me.Label71.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Navy
        Me.Label71.Location = New System.Drawing.Point(86, 17)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(349, 24)
        Me.Label71.TabIndex = 202
        Me.Label71.Text = "EzBackup-Swap Hardware Information"
        '
        'UltraTabStartupControl
        '
        Me.UltraTabStartupControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UltraTabStartupControl.Controls.Add(Me.Label24)
        Me.UltraTabStartupControl.Controls.Add(Me.Panel2)
        Me.UltraTabStartupControl.Controls.Add(Me.Label23)
        Me.UltraTabStartupControl.Controls.Add(Me.PictureBox10)
        Me.UltraTabStartupControl.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabStartupControl.Name = "UltraTabStartupControl"
        Me.UltraTabStartupControl.Size = New System.Drawing.Size(528, 337)
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Green
        Me.Label24.Location = New System.Drawing.Point(220, 180)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Activity Led"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.Label43)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Location = New System.Drawing.Point(223, 196)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(237, 132)
        Me.Panel2.TabIndex = 5
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(115, 46)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(75, 13)
        Me.Label45.TabIndex = 9
        Me.Label45.Text = "Failed Drive"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Red
        Me.Label44.Location = New System.Drawing.Point(6, 45)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(62, 13)
        Me.Label44.TabIndex = 8
        Me.Label44.Text = "Solid Red"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(115, 79)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(83, 13)
        Me.Label43.TabIndex = 7
        Me.Label43.Text = "Drive Activity"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Green
        Me.Label42.Location = New System.Drawing.Point(6, 62)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(73, 13)
        Me.Label42.TabIndex = 6
        Me.Label42.Text = "Solid Green"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(115, 62)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(72, 13)
        Me.Label41.TabIndex = 5
        Me.Label41.Text = "Drive Is OK"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(115, 29)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(104, 13)
        Me.Label38.TabIndex = 4
        Me.Label38.Text = "KeyLock Is Open"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(115, 12)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(60, 13)
        Me.Label36.TabIndex = 3
        Me.Label36.Text = "Scanning"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(7, 79)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(99, 13)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Flashing Orange"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(6, 29)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(79, 13)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Blinking Red"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(6, 12)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(97, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Blinking Orange"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Green
        Me.Label23.Location = New System.Drawing.Point(103, 195)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(67, 13)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Power Led"
        '
        'PictureBox10
        '
        Me.PictureBox10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(49, 11)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(214, 217)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 1
        Me.PictureBox10.TabStop = False
        '
        'UltraTabBuzzerControl
        '
        Me.UltraTabBuzzerControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UltraTabBuzzerControl.Controls.Add(Me.PictureBox3)
        Me.UltraTabBuzzerControl.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabBuzzerControl.Name = "UltraTabBuzzerControl"
        Me.UltraTabBuzzerControl.Size = New System.Drawing.Size(528, 337)
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.Image = My.Resources.Resources.SwapKeySwitch
        Me.PictureBox3.Location = New System.Drawing.Point(153, 21)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(204, 282)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'Downgrade
        '
        Me.Downgrade.Name = "Downgrade"
        Me.Downgrade.Size = New System.Drawing.Size(61, 4)
        '
        'SwapExplorerBar
        '
        Me.SwapExplorerBar.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.SwapExplorerBar.Controls.Add(Me.UltraExplorerBarContainerControl1)
        Me.SwapExplorerBar.Controls.Add(Me.UltraExplorerBarContainerControl2)
        Me.SwapExplorerBar.Controls.Add(Me.UltraExplorerBarContainerControl3)
        Me.SwapExplorerBar.Controls.Add(Me.UltraExplorerBarContainerControl5)
        Me.SwapExplorerBar.Controls.Add(Me.UltraExplorerBarContainerControl4)
        Me.SwapExplorerBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UltraExplorerBarGroup1.Container = Me.UltraExplorerBarContainerControl1
        UltraExplorerBarGroup1.Key = "Properties"
        Appearance36.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        UltraExplorerBarGroup1.Settings.AppearancesSmall.HeaderAppearance = Appearance36
        UltraExplorerBarGroup1.Text = "Hardware Properties"
        UltraExplorerBarGroup2.Container = Me.UltraExplorerBarContainerControl5
        UltraExplorerBarGroup2.Enabled = False
        UltraExplorerBarGroup2.Key = "Rotation Editor"
        Appearance37.Image = My.Resources.Resources.Rotation
        UltraExplorerBarGroup2.Settings.AppearancesSmall.HeaderAppearance = Appearance37
        UltraExplorerBarGroup2.Text = "Rotation Editor"
        UltraExplorerBarGroup2.Visible = False
        UltraExplorerBarGroup3.Container = Me.UltraExplorerBarContainerControl3
        UltraExplorerBarGroup3.Key = "Security Guard"
        Appearance38.Image = My.Resources.Resources.Keys
        UltraExplorerBarGroup3.Settings.AppearancesSmall.HeaderAppearance = Appearance38
        UltraExplorerBarGroup3.Text = "Security Guard"
        UltraExplorerBarGroup4.Container = Me.UltraExplorerBarContainerControl4
        UltraExplorerBarGroup4.Key = "Rotation Wizard"
        Appearance39.Image = My.Resources.Resources.RotationGreen
        UltraExplorerBarGroup4.Settings.AppearancesSmall.HeaderAppearance = Appearance39
        UltraExplorerBarGroup4.Text = "Rotation Wizard"
        UltraExplorerBarGroup5.Container = Me.UltraExplorerBarContainerControl2
        UltraExplorerBarGroup5.Key = "Frimware Upgrade"
        Appearance40.Image = My.Resources.Resources.Binary
        UltraExplorerBarGroup5.Settings.AppearancesSmall.HeaderAppearance = Appearance40
        UltraExplorerBarGroup5.Text = "Frimware Upgrade"
        Me.SwapExplorerBar.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2, UltraExplorerBarGroup3, UltraExplorerBarGroup4, UltraExplorerBarGroup5})
        Me.SwapExplorerBar.GroupSettings.ShowExpansionIndicator = Infragistics.Win.DefaultableBoolean.[False]
        Me.SwapExplorerBar.GroupSettings.Style = CType(6, Infragistics.Win.UltraWinExplorerBar.GroupStyle)
        Me.SwapExplorerBar.ItemSettings.UseDefaultImage = Infragistics.Win.DefaultableBoolean.[True]
        Me.SwapExplorerBar.Location = New System.Drawing.Point(0, 28)
        Me.SwapExplorerBar.Name = "SwapExplorerBar"
        Me.SwapExplorerBar.Scrollbars = CType(1, Infragistics.Win.UltraWinExplorerBar.ScrollbarStyle)
        Me.SwapExplorerBar.Size = New System.Drawing.Size(181, 430)
        Me.SwapExplorerBar.Style = CType(3, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle)
        Me.SwapExplorerBar.TabIndex = 69
        Me.SwapExplorerBar.UseLargeGroupHeaderImages = Infragistics.Win.DefaultableBoolean.[True]
        Me.SwapExplorerBar.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.SwapExplorerBar.ViewStyle = CType(6, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle)
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PanelFrimWareUpgrade)
        Me.Panel1.Controls.Add(Me.PanelSecuritySetting)
        Me.Panel1.Controls.Add(Me.PanelRotateDrives)
        Me.Panel1.Controls.Add(Me.PanelSwapHardwareProperty)
        Me.Panel1.Controls.Add(Me.PanelButtons)
        Me.Panel1.Controls.Add(Me.PanelRotationSetup)
        Me.Panel1.Controls.Add(Me.PanelRaidDevices)
        Me.Panel1.Controls.Add(Me.PanelDiskLayOut)
        Me.Panel1.Controls.Add(Me.PanelProgressBar)
        Me.Panel1.Location = New System.Drawing.Point(189, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(560, 459)
        Me.Panel1.TabIndex = 182
        '
        'PanelFrimWareUpgrade
        '
        Me.PanelFrimWareUpgrade.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelFrimWareUpgrade.BackColor = System.Drawing.Color.White
        Me.PanelFrimWareUpgrade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFrimWareUpgrade.Controls.Add(Me.PBGetFileLocation)
        Me.PanelFrimWareUpgrade.Controls.Add(Me.RbUpgradeFromLocalVolume)
        Me.PanelFrimWareUpgrade.Controls.Add(Me.RbUpgrateFromSolrotiaWebSite)
        Me.PanelFrimWareUpgrade.Controls.Add(Me.Label27)
        Me.PanelFrimWareUpgrade.Location = New System.Drawing.Point(8, 26)
        Me.PanelFrimWareUpgrade.Name = "PanelFrimWareUpgrade"
        Me.PanelFrimWareUpgrade.Size = New System.Drawing.Size(528, 337)
        Me.PanelFrimWareUpgrade.TabIndex = 185
        '
        'PBGetFileLocation
        '
        Me.PBGetFileLocation.BackColor = System.Drawing.Color.White
        Me.PBGetFileLocation.Image = My.Resources.Resources.globe
        Me.PBGetFileLocation.Location = New System.Drawing.Point(250, 67)
        Me.PBGetFileLocation.Name = "PBGetFileLocation"
        Me.PBGetFileLocation.Size = New System.Drawing.Size(177, 165)
        Me.PBGetFileLocation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBGetFileLocation.TabIndex = 143
        Me.PBGetFileLocation.TabStop = False
        '
        'RbUpgradeFromLocalVolume
        '
        Me.RbUpgradeFromLocalVolume.AutoSize = True
        Me.RbUpgradeFromLocalVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbUpgradeFromLocalVolume.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RbUpgradeFromLocalVolume.Location = New System.Drawing.Point(72, 134)
        Me.RbUpgradeFromLocalVolume.Name = "RbUpgradeFromLocalVolume"
        Me.RbUpgradeFromLocalVolume.Size = New System.Drawing.Size(99, 20)
        Me.RbUpgradeFromLocalVolume.TabIndex = 142
        Me.RbUpgradeFromLocalVolume.Text = "Local Disk"
        Me.RbUpgradeFromLocalVolume.UseVisualStyleBackColor = True
        '
        'RbUpgrateFromSolrotiaWebSite
        '
        Me.RbUpgrateFromSolrotiaWebSite.AutoSize = True
        Me.RbUpgrateFromSolrotiaWebSite.Checked = True
        Me.RbUpgrateFromSolrotiaWebSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbUpgrateFromSolrotiaWebSite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RbUpgrateFromSolrotiaWebSite.Location = New System.Drawing.Point(72, 107)
        Me.RbUpgrateFromSolrotiaWebSite.Name = "RbUpgrateFromSolrotiaWebSite"
        Me.RbUpgrateFromSolrotiaWebSite.Size = New System.Drawing.Size(118, 20)
        Me.RbUpgrateFromSolrotiaWebSite.TabIndex = 141
        Me.RbUpgrateFromSolrotiaWebSite.TabStop = True
        Me.RbUpgrateFromSolrotiaWebSite.Text = "Contoso web site"
        Me.RbUpgrateFromSolrotiaWebSite.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Green
        Me.Label27.Location = New System.Drawing.Point(62, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(393, 32)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "Select the file location and Click Next to continue"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelSecuritySetting
        '
        Me.PanelSecuritySetting.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSecuritySetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.PanelSecuritySetting.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSecuritySetting.Controls.Add(Me.labelSecurityHader)
        Me.PanelSecuritySetting.Controls.Add(Me.TBSecurityDescription)
        Me.PanelSecuritySetting.Controls.Add(Me.PanelSecurityPassword)
        Me.PanelSecuritySetting.Controls.Add(Me.PanelSecurityOptions)
        Me.PanelSecuritySetting.Location = New System.Drawing.Point(8, 26)
        Me.PanelSecuritySetting.Name = "PanelSecuritySetting"
        Me.PanelSecuritySetting.Size = New System.Drawing.Size(528, 337)
        Me.PanelSecuritySetting.TabIndex = 199
        '
        'labelSecurityHader
        '
        Me.labelSecurityHader.AutoSize = True
        Me.labelSecurityHader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelSecurityHader.ForeColor = System.Drawing.Color.Navy
        Me.labelSecurityHader.Location = New System.Drawing.Point(21, 18)
        Me.labelSecurityHader.Name = "labelSecurityHader"
        Me.labelSecurityHader.Size = New System.Drawing.Size(101, 15)
        Me.labelSecurityHader.TabIndex = 5
        Me.labelSecurityHader.Text = "Security Guard"
        '
        'TBSecurityDescription
        '
        Me.TBSecurityDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TBSecurityDescription.BackColor = System.Drawing.Color.White
        Me.TBSecurityDescription.Location = New System.Drawing.Point(24, 244)
        Me.TBSecurityDescription.Multiline = True
        Me.TBSecurityDescription.Name = "TBSecurityDescription"
        Me.TBSecurityDescription.ReadOnly = True
        Me.TBSecurityDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBSecurityDescription.Size = New System.Drawing.Size(453, 83)
        Me.TBSecurityDescription.TabIndex = 4
        '
        'PanelSecurityPassword
        '
        Me.PanelSecurityPassword.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSecurityPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSecurityPassword.Controls.Add(Me.InvalidRetypeUserPassword)
        Me.PanelSecurityPassword.Controls.Add(Me.InvalidUserPassword)
        Me.PanelSecurityPassword.Controls.Add(Me.Label47)
        Me.PanelSecurityPassword.Controls.Add(Me.TBRetypeUserPassword)
        Me.PanelSecurityPassword.Controls.Add(Me.Label19)
        Me.PanelSecurityPassword.Controls.Add(Me.TBUserPassword)
        Me.PanelSecurityPassword.Location = New System.Drawing.Point(24, 66)
        Me.PanelSecurityPassword.Name = "PanelSecurityPassword"
        Me.PanelSecurityPassword.Size = New System.Drawing.Size(453, 166)
        Me.PanelSecurityPassword.TabIndex = 6
        '
        'InvalidRetypeUserPassword
        '
        Me.InvalidRetypeUserPassword.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InvalidRetypeUserPassword.AutoSize = True
        Me.InvalidRetypeUserPassword.BackColor = System.Drawing.Color.Transparent
        Me.InvalidRetypeUserPassword.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvalidRetypeUserPassword.ForeColor = System.Drawing.Color.Red
        Me.InvalidRetypeUserPassword.Location = New System.Drawing.Point(414, 105)
        Me.InvalidRetypeUserPassword.Name = "InvalidRetypeUserPassword"
        Me.InvalidRetypeUserPassword.Size = New System.Drawing.Size(15, 13)
        Me.InvalidRetypeUserPassword.TabIndex = 165
        Me.InvalidRetypeUserPassword.Text = "*"
        Me.InvalidRetypeUserPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InvalidUserPassword
        '
        Me.InvalidUserPassword.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InvalidUserPassword.AutoSize = True
        Me.InvalidUserPassword.BackColor = System.Drawing.Color.Transparent
        Me.InvalidUserPassword.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvalidUserPassword.ForeColor = System.Drawing.Color.Red
        Me.InvalidUserPassword.Location = New System.Drawing.Point(413, 55)
        Me.InvalidUserPassword.Name = "InvalidUserPassword"
        Me.InvalidUserPassword.Size = New System.Drawing.Size(15, 13)
        Me.InvalidUserPassword.TabIndex = 164
        Me.InvalidUserPassword.Text = "*"
        Me.InvalidUserPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(8, 82)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(105, 13)
        Me.Label47.TabIndex = 5
        Me.Label47.Text = "Retype Password"
        '
        'TBRetypeUserPassword
        '
        Me.TBRetypeUserPassword.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TBRetypeUserPassword.Location = New System.Drawing.Point(11, 102)
        Me.TBRetypeUserPassword.MaxLength = 32
        Me.TBRetypeUserPassword.UseSystemPasswordChar = True
        Me.TBRetypeUserPassword.Name = "TBRetypeUserPassword"
        Me.TBRetypeUserPassword.Size = New System.Drawing.Size(398, 20)
        Me.TBRetypeUserPassword.TabIndex = 4
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(8, 34)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(91, 13)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "User Password"
        '
        'TBUserPassword
        '
        Me.TBUserPassword.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TBUserPassword.Location = New System.Drawing.Point(11, 50)
        Me.TBUserPassword.MaxLength = 32
        Me.TBUserPassword.UseSystemPasswordChar = True
        Me.TBUserPassword.Name = "TBUserPassword"
        Me.TBUserPassword.Size = New System.Drawing.Size(398, 20)
        Me.TBUserPassword.TabIndex = 2
        '
        'PanelSecurityOptions
        '
        Me.PanelSecurityOptions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSecurityOptions.BackColor = System.Drawing.Color.Transparent
        Me.PanelSecurityOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSecurityOptions.Controls.Add(Me.Label39)
        Me.PanelSecurityOptions.Controls.Add(Me.osSecurityOptions)
        Me.PanelSecurityOptions.Location = New System.Drawing.Point(24, 66)
        Me.PanelSecurityOptions.Name = "PanelSecurityOptions"
        Me.PanelSecurityOptions.Size = New System.Drawing.Size(453, 166)
        Me.PanelSecurityOptions.TabIndex = 7
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Navy
        Me.Label39.Location = New System.Drawing.Point(28, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(208, 13)
        Me.Label39.TabIndex = 50
        Me.Label39.Text = "Select one of the following options:"
        '
        'osSecurityOptions
        '
        Appearance56.FontData.BoldAsString = "True"
        Appearance56.FontData.Name = "Verdana"
        Appearance56.FontData.SizeInPoints = 8.25!
        Appearance56.ForeColor = System.Drawing.Color.Green
        Me.osSecurityOptions.Appearance = Appearance56
        Me.osSecurityOptions.BackColor = System.Drawing.Color.Transparent
        Me.osSecurityOptions.BackColorInternal = System.Drawing.Color.Transparent
        Me.osSecurityOptions.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.osSecurityOptions.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem3.DataValue = "Set Password"
        ValueListItem3.DisplayText = "Enable Data Security"
        ValueListItem4.DataValue = "Disable Password"
        ValueListItem4.DisplayText = "Disable Data Security"
        Me.osSecurityOptions.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem3, ValueListItem4})
        Me.osSecurityOptions.ItemSpacingVertical = 3
        Me.osSecurityOptions.Location = New System.Drawing.Point(30, 55)
        Me.osSecurityOptions.Name = "osSecurityOptions"
        Me.osSecurityOptions.Size = New System.Drawing.Size(229, 41)
        Me.osSecurityOptions.TabIndex = 49
        Me.osSecurityOptions.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'PanelRotateDrives
        '
        Me.PanelRotateDrives.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelRotateDrives.BackColor = System.Drawing.Color.White
        Me.PanelRotateDrives.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRotateDrives.Controls.Add(Me.UltraGroupBox1)
        Me.PanelRotateDrives.Controls.Add(Me.UGBDisconnecting)
        Me.PanelRotateDrives.Location = New System.Drawing.Point(8, 26)
        Me.PanelRotateDrives.Name = "PanelRotateDrives"
        Me.PanelRotateDrives.Size = New System.Drawing.Size(528, 337)
        Me.PanelRotateDrives.TabIndex = 196
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox1.Controls.Add(Me.TBRotationSteps)
        Me.UltraGroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGroupBox1.ForeColor = System.Drawing.Color.Black
        Appearance24.ForeColor = System.Drawing.Color.Green
        Me.UltraGroupBox1.HeaderAppearance = Appearance24
        Me.UltraGroupBox1.Location = New System.Drawing.Point(33, 128)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(462, 199)
        Me.UltraGroupBox1.TabIndex = 21
        Me.UltraGroupBox1.Text = "Information"
        '
        'TBRotationSteps
        '
        Me.TBRotationSteps.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TBRotationSteps.BackColor = System.Drawing.Color.White
        Me.TBRotationSteps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBRotationSteps.ForeColor = System.Drawing.Color.Green
        Me.TBRotationSteps.Location = New System.Drawing.Point(19, 32)
        Me.TBRotationSteps.Multiline = True
        Me.TBRotationSteps.Name = "TBRotationSteps"
        Me.TBRotationSteps.ReadOnly = True
        Me.TBRotationSteps.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TBRotationSteps.Size = New System.Drawing.Size(430, 149)
        Me.TBRotationSteps.TabIndex = 19
        Me.TBRotationSteps.Text = "I need text here"
        '
        'UGBDisconnecting
        '
        Me.UGBDisconnecting.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UGBDisconnecting.Controls.Add(Me.LbRotation_Disconnect)
        Me.UGBDisconnecting.Controls.Add(Me.PBPhaseNumber)
        Me.UGBDisconnecting.Controls.Add(Me.DisconnectingDriveActivity)
        Me.UGBDisconnecting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBDisconnecting.ForeColor = System.Drawing.Color.Black
        Appearance9.ForeColor = System.Drawing.Color.Green
        Me.UGBDisconnecting.HeaderAppearance = Appearance9
        Me.UGBDisconnecting.Location = New System.Drawing.Point(37, 21)
        Me.UGBDisconnecting.Name = "UGBDisconnecting"
        Me.UGBDisconnecting.Size = New System.Drawing.Size(458, 95)
        Me.UGBDisconnecting.TabIndex = 13
        Me.UGBDisconnecting.Text = "Follow the directions below  to rotate your backup drive"
        '
        'LbRotation_Disconnect
        '
        Me.LbRotation_Disconnect.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbRotation_Disconnect.AutoSize = True
        Me.LbRotation_Disconnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbRotation_Disconnect.ForeColor = System.Drawing.Color.Navy
        Me.LbRotation_Disconnect.Location = New System.Drawing.Point(83, 46)
        Me.LbRotation_Disconnect.Name = "LbRotation_Disconnect"
        Me.LbRotation_Disconnect.Size = New System.Drawing.Size(278, 16)
        Me.LbRotation_Disconnect.TabIndex = 110
        Me.LbRotation_Disconnect.Text = "Click Next  to start the rortaion process "
        '
        'PBPhaseNumber
        '
        Me.PBPhaseNumber.Image = CType(resources.GetObject("PBPhaseNumber.Image"), System.Drawing.Image)
        Me.PBPhaseNumber.Location = New System.Drawing.Point(15, 33)
        Me.PBPhaseNumber.Name = "PBPhaseNumber"
        Me.PBPhaseNumber.Size = New System.Drawing.Size(41, 43)
        Me.PBPhaseNumber.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBPhaseNumber.TabIndex = 0
        Me.PBPhaseNumber.TabStop = False
        '
        'DisconnectingDriveActivity
        '
        Me.DisconnectingDriveActivity.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DisconnectingDriveActivity.BackColor = System.Drawing.Color.Transparent
        Me.DisconnectingDriveActivity.Image = My.Resources.Resources.Rotation
        Me.DisconnectingDriveActivity.Location = New System.Drawing.Point(396, 33)
        Me.DisconnectingDriveActivity.Name = "DisconnectingDriveActivity"
        Me.DisconnectingDriveActivity.Size = New System.Drawing.Size(49, 45)
        Me.DisconnectingDriveActivity.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.DisconnectingDriveActivity.TabIndex = 45
        Me.DisconnectingDriveActivity.TabStop = False
        '
        'PanelSwapHardwareProperty
        '
        Me.PanelSwapHardwareProperty.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSwapHardwareProperty.BackColor = System.Drawing.Color.White
        Me.PanelSwapHardwareProperty.Controls.Add(Me.UltraTabControl)
        Me.PanelSwapHardwareProperty.Location = New System.Drawing.Point(8, 26)
        Me.PanelSwapHardwareProperty.Name = "PanelSwapHardwareProperty"
        Me.PanelSwapHardwareProperty.Size = New System.Drawing.Size(528, 337)
        Me.PanelSwapHardwareProperty.TabIndex = 198
        '
        'UltraTabControl
        '
        Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.UltraTabControl.ActiveTabAppearance = Appearance18
        Appearance25.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.UltraTabControl.Appearance = Appearance25
        Me.UltraTabControl.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl.Controls.Add(Me.UltraTabBuzzerControl)
        Me.UltraTabControl.Controls.Add(Me.UltraTabStartupControl)
        Me.UltraTabControl.Controls.Add(Me.UltraTabGeneralControl)
        Me.UltraTabControl.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabControl.MultiRowSelectionStyle = CType(2, Infragistics.Win.UltraWinTabs.MultiRowSelectionStyle)
        Me.UltraTabControl.Name = "UltraTabControl"
        Me.UltraTabControl.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl.Size = New System.Drawing.Size(530, 360)
        Me.UltraTabControl.Style = CType(13, Infragistics.Win.UltraWinTabControl.UltraTabControlStyle)
        Me.UltraTabControl.TabButtonStyle = CType(1, Infragistics.Win.UIElementButtonStyle)
        Me.UltraTabControl.TabIndex = 2
        Appearance19.BackColor = System.Drawing.Color.White
        UltraTab3.Appearance = Appearance19
        UltraTab3.Key = "General"
        UltraTab3.TabPage = Me.UltraTabGeneralControl
        UltraTab3.Text = "General"
        Appearance20.BackColor = System.Drawing.Color.White
        UltraTab2.Appearance = Appearance20
        UltraTab2.Key = "Startup"
        UltraTab2.TabPage = Me.UltraTabStartupControl
        UltraTab2.Text = "LEDS"
        Appearance41.BackColor = System.Drawing.Color.White
        UltraTab1.Appearance = Appearance41
        UltraTab1.Key = "Buzzer"
        UltraTab1.TabPage = Me.UltraTabBuzzerControl
        UltraTab1.Text = "KeyLock"
        Me.UltraTabControl.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab3, UltraTab2, UltraTab1})
        Me.UltraTabControl.UseOsThemes = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraTabControl.ViewStyle = CType(3, Infragistics.Win.UltraWinTabControl.ViewStyle)
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(528, 337)
        '
        'PanelButtons
        '
        Me.PanelButtons.Controls.Add(Me.btnDiskManagerNext)
        Me.PanelButtons.Controls.Add(Me.btnDiskManagerBack)
        Me.PanelButtons.Controls.Add(Me.btnDiskManagerCancle)
        Me.PanelButtons.Location = New System.Drawing.Point(44, 387)
        Me.PanelButtons.Name = "PanelButtons"
        Me.PanelButtons.Size = New System.Drawing.Size(453, 50)
        Me.PanelButtons.TabIndex = 195
        '
        'btnDiskManagerNext
        '
        Me.btnDiskManagerNext.AcceptsFocus = False
        Appearance26.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance26.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance26.BackColorDisabled = System.Drawing.Color.Silver
        Appearance26.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance26.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        Appearance26.BorderColor = System.Drawing.Color.Black
        Appearance26.ForeColor = System.Drawing.Color.White
        Appearance26.ForeColorDisabled = System.Drawing.Color.White
        Me.btnDiskManagerNext.Appearance = Appearance26
        Me.btnDiskManagerNext.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.btnDiskManagerNext.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance27.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnDiskManagerNext.HotTrackAppearance = Appearance27
        Me.btnDiskManagerNext.Location = New System.Drawing.Point(278, 7)
        Me.btnDiskManagerNext.Name = "btnDiskManagerNext"
        Appearance28.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnDiskManagerNext.PressedAppearance = Appearance28
        Me.btnDiskManagerNext.Size = New System.Drawing.Size(68, 35)
        Me.btnDiskManagerNext.TabIndex = 193
        Me.btnDiskManagerNext.Text = "Next"
        Me.btnDiskManagerNext.UseAppStyling = False
        Me.btnDiskManagerNext.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnDiskManagerNext.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnDiskManagerBack
        '
        Me.btnDiskManagerBack.AcceptsFocus = False
        Appearance29.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance29.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance29.BackColorDisabled = System.Drawing.Color.Silver
        Appearance29.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance29.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        Appearance29.BorderColor = System.Drawing.Color.Black
        Appearance29.ForeColor = System.Drawing.Color.White
        Appearance29.ForeColorDisabled = System.Drawing.Color.White
        Me.btnDiskManagerBack.Appearance = Appearance29
        Me.btnDiskManagerBack.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.btnDiskManagerBack.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance30.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnDiskManagerBack.HotTrackAppearance = Appearance30
        Me.btnDiskManagerBack.Location = New System.Drawing.Point(108, 7)
        Me.btnDiskManagerBack.Name = "btnDiskManagerBack"
        Appearance31.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnDiskManagerBack.PressedAppearance = Appearance31
        Me.btnDiskManagerBack.Size = New System.Drawing.Size(68, 35)
        Me.btnDiskManagerBack.TabIndex = 191
        Me.btnDiskManagerBack.Text = "Back"
        Me.btnDiskManagerBack.UseAppStyling = False
        Me.btnDiskManagerBack.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnDiskManagerBack.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnDiskManagerCancle
        '
        Me.btnDiskManagerCancle.AcceptsFocus = False
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance17.BackColorDisabled = System.Drawing.Color.Silver
        Appearance17.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance17.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        Appearance17.BorderColor = System.Drawing.Color.Black
        Appearance17.ForeColor = System.Drawing.Color.White
        Appearance17.ForeColorDisabled = System.Drawing.Color.White
        Me.btnDiskManagerCancle.Appearance = Appearance17
        Me.btnDiskManagerCancle.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.btnDiskManagerCancle.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance21.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnDiskManagerCancle.HotTrackAppearance = Appearance21
        Me.btnDiskManagerCancle.Location = New System.Drawing.Point(192, 7)
        Me.btnDiskManagerCancle.Name = "btnDiskManagerCancle"
        Appearance44.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnDiskManagerCancle.PressedAppearance = Appearance44
        Me.btnDiskManagerCancle.Size = New System.Drawing.Size(68, 35)
        Me.btnDiskManagerCancle.TabIndex = 192
        Me.btnDiskManagerCancle.Text = "Cancel"
        Me.btnDiskManagerCancle.UseAppStyling = False
        Me.btnDiskManagerCancle.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnDiskManagerCancle.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'PanelRotationSetup
        '
        Me.PanelRotationSetup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelRotationSetup.BackColor = System.Drawing.Color.Transparent
        Me.PanelRotationSetup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRotationSetup.Controls.Add(Me.Label52)
        Me.PanelRotationSetup.Controls.Add(Me.GroupBox2)
        Me.PanelRotationSetup.Controls.Add(Me.TBDriveRotationInfo)
        Me.PanelRotationSetup.Location = New System.Drawing.Point(8, 26)
        Me.PanelRotationSetup.Name = "PanelRotationSetup"
        Me.PanelRotationSetup.Size = New System.Drawing.Size(528, 337)
        Me.PanelRotationSetup.TabIndex = 197
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(17, 4)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(73, 13)
        Me.Label52.TabIndex = 202
        Me.Label52.Text = "Instructions"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label51)
        Me.GroupBox2.Controls.Add(Me.TBRottionNotes)
        Me.GroupBox2.Controls.Add(Me.ugrRotationDrives)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 109)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(519, 249)
        Me.GroupBox2.TabIndex = 201
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Right click a row for more options"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(9, 163)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(40, 13)
        Me.Label51.TabIndex = 157
        Me.Label51.Text = "Notes"
        '
        'TBRottionNotes
        '
        Me.TBRottionNotes.Location = New System.Drawing.Point(8, 178)
        Me.TBRottionNotes.Multiline = True
        Me.TBRottionNotes.Name = "TBRottionNotes"
        Me.TBRottionNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBRottionNotes.Size = New System.Drawing.Size(505, 44)
        Me.TBRottionNotes.TabIndex = 156
        '
        'ugrRotationDrives
        '
        Me.ugrRotationDrives.DataSource = Me.UDSRotaionDrives
        Appearance14.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance14.BackColor2 = System.Drawing.Color.White
        Appearance14.BackHatchStyle = CType(27, Infragistics.Win.BackHatchStyle)
        Me.ugrRotationDrives.DisplayLayout.Appearance = Appearance14
        Me.ugrRotationDrives.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Width = 20
        UltraGridColumn4.Header.VisiblePosition = 1
        UltraGridColumn4.Width = 14
        UltraGridColumn5.Header.VisiblePosition = 2
        UltraGridColumn5.Width = 32
        UltraGridColumn6.Header.VisiblePosition = 3
        UltraGridColumn6.Width = 114
        UltraGridColumn7.Header.VisiblePosition = 4
        UltraGridColumn7.Width = 14
        UltraGridColumn8.Header.VisiblePosition = 5
        UltraGridColumn8.Width = 16
        UltraGridColumn9.Header.VisiblePosition = 6
        UltraGridColumn9.Width = 23
        UltraGridColumn10.Header.VisiblePosition = 7
        UltraGridColumn10.Width = 15
        UltraGridColumn11.Header.VisiblePosition = 8
        UltraGridColumn11.Width = 96
        UltraGridColumn3.Header.VisiblePosition = 9
        UltraGridColumn3.Width = 66
        UltraGridColumn2.Header.VisiblePosition = 10
        UltraGridColumn2.Width = 81
        Band.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn3, UltraGridColumn2})
        Me.ugrRotationDrives.DisplayLayout.BandsSerializer.Add(Band)
        Me.ugrRotationDrives.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugrRotationDrives.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrRotationDrives.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance13.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance13.BorderColor = System.Drawing.SystemColors.Window
        Me.ugrRotationDrives.DisplayLayout.GroupByBox.Appearance = Appearance13
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrRotationDrives.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.ugrRotationDrives.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrRotationDrives.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.ugrRotationDrives.DisplayLayout.InterBandSpacing = 10
        Me.ugrRotationDrives.DisplayLayout.MaxColScrollRegions = 1
        Me.ugrRotationDrives.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugrRotationDrives.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.ForeColor = System.Drawing.Color.Black
        Me.ugrRotationDrives.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Appearance7.BackColor2 = System.Drawing.Color.Transparent
        Me.ugrRotationDrives.DisplayLayout.Override.ActiveRowCellAppearance = Appearance7
        Appearance8.ForeColor = System.Drawing.Color.Black
        Me.ugrRotationDrives.DisplayLayout.Override.AddRowAppearance = Appearance8
        Appearance11.BackColor = System.Drawing.Color.Transparent
        Me.ugrRotationDrives.DisplayLayout.Override.CardAreaAppearance = Appearance11
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.White
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugrRotationDrives.DisplayLayout.Override.CellAppearance = Appearance1
        Me.ugrRotationDrives.DisplayLayout.Override.CellClickAction = CType(4, Infragistics.Win.UltraWinGrid.CellClickAction)
        Me.ugrRotationDrives.DisplayLayout.Override.CellPadding = 0
        Me.ugrRotationDrives.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.ugrRotationDrives.DisplayLayout.Override.GroupByRowAppearance = Appearance12
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ugrRotationDrives.DisplayLayout.Override.HeaderAppearance = Appearance15
        Me.ugrRotationDrives.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugrRotationDrives.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.ugrRotationDrives.DisplayLayout.Override.InvalidValueBehavior = CType(2, Infragistics.Win.UltraWinGrid.InvalidValueBehavior)
        Me.ugrRotationDrives.DisplayLayout.Override.MaxSelectedCells = 1
        Me.ugrRotationDrives.DisplayLayout.Override.MaxSelectedRows = 1
        Appearance2.BackColor = System.Drawing.Color.White
        Appearance2.BorderColor = System.Drawing.Color.Silver
        Me.ugrRotationDrives.DisplayLayout.Override.RowAppearance = Appearance2
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ugrRotationDrives.DisplayLayout.Override.RowSelectorAppearance = Appearance16
        Me.ugrRotationDrives.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrRotationDrives.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance10.BackColor = System.Drawing.Color.Transparent
        Appearance10.BackColor2 = System.Drawing.Color.Transparent
        Appearance10.ForeColor = System.Drawing.Color.Black
        Me.ugrRotationDrives.DisplayLayout.Override.SelectedCellAppearance = Appearance10
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance22.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance22.ForeColor = System.Drawing.Color.White
        Me.ugrRotationDrives.DisplayLayout.Override.SelectedRowAppearance = Appearance22
        Me.ugrRotationDrives.DisplayLayout.Override.SupportDataErrorInfo = Infragistics.Win.UltraWinGrid.SupportDataErrorInfo.RowsAndCells
        Appearance23.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugrRotationDrives.DisplayLayout.Override.TemplateAddRowAppearance = Appearance23
        Me.ugrRotationDrives.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ugrRotationDrives.DisplayLayout.RowConnectorStyle = CType(4, Infragistics.Win.UltraWinGrid.RowConnectorStyle)
        Me.ugrRotationDrives.DisplayLayout.ScrollBounds = CType(0, Infragistics.Win.UltraWinGrid.ScrollBounds)
        Me.ugrRotationDrives.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugrRotationDrives.DisplayLayout.UseFixedHeaders = True
        Me.ugrRotationDrives.DisplayLayout.ViewStyleBand = CType(1, Infragistics.Win.UltraWinGrid.ViewStyleBand)
        Me.ugrRotationDrives.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugrRotationDrives.Location = New System.Drawing.Point(7, 16)
        Me.ugrRotationDrives.Name = "ugrRotationDrives"
        Me.ugrRotationDrives.Size = New System.Drawing.Size(506, 144)
        Me.ugrRotationDrives.TabIndex = 155
        Me.ugrRotationDrives.Text = "UltraGrid1"
        '
        'UDSRotaionDrives
        '
        UltraDataColumn1.DataType = GetType(Decimal)
        UltraDataColumn2.DefaultValue = My.Resources.Resources.String1
        UltraDataColumn3.DefaultValue = My.Resources.Resources.String1
        UltraDataColumn4.DataType = GetType(Date)
        UltraDataColumn4.DefaultValue = New Date(CType(0, Long))
        UltraDataColumn5.DefaultValue = My.Resources.Resources.String1
        UltraDataColumn6.DefaultValue = My.Resources.Resources.String1
        UltraDataColumn7.DataType = GetType(Boolean)
        UltraDataColumn7.DefaultValue = False
        UltraDataColumn8.DefaultValue = My.Resources.Resources.String1
        UltraDataColumn9.DefaultValue = My.Resources.Resources.String1
        UltraDataColumn10.DefaultValue = My.Resources.Resources.String1
        UltraDataColumn11.DefaultValue = My.Resources.Resources.String1
        Me.UDSRotaionDrives.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8, UltraDataColumn9, UltraDataColumn10, UltraDataColumn11})
        '
        'TBDriveRotationInfo
        '
        Me.TBDriveRotationInfo.BackColor = System.Drawing.Color.White
        Me.TBDriveRotationInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBDriveRotationInfo.ForeColor = System.Drawing.Color.Black
        Me.TBDriveRotationInfo.Location = New System.Drawing.Point(15, 20)
        Me.TBDriveRotationInfo.Multiline = True
        Me.TBDriveRotationInfo.Name = "TBDriveRotationInfo"
        Me.TBDriveRotationInfo.ReadOnly = True
        Me.TBDriveRotationInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBDriveRotationInfo.Size = New System.Drawing.Size(512, 83)
        Me.TBDriveRotationInfo.TabIndex = 155
        '
        'PanelRaidDevices
        '
        Me.PanelRaidDevices.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelRaidDevices.BackColor = System.Drawing.Color.White
        Me.PanelRaidDevices.Controls.Add(Me.PanelDupli)
        Me.PanelRaidDevices.Controls.Add(Me.Label46)
        Me.PanelRaidDevices.Controls.Add(Me.LabelLed)
        Me.PanelRaidDevices.Controls.Add(Me.LabelKeLock)
        Me.PanelRaidDevices.Controls.Add(Me.Label53)
        Me.PanelRaidDevices.Controls.Add(Me.Label50)
        Me.PanelRaidDevices.Controls.Add(Me.LabelDriveStatus)
        Me.PanelRaidDevices.Location = New System.Drawing.Point(8, 26)
        Me.PanelRaidDevices.Name = "PanelRaidDevices"
        Me.PanelRaidDevices.Size = New System.Drawing.Size(528, 337)
        Me.PanelRaidDevices.TabIndex = 194
        '
        'PanelDupli
        '
        Me.PanelDupli.BackColor = System.Drawing.Color.Transparent
        Me.PanelDupli.Controls.Add(Me.Picture_Dupli)
        Me.PanelDupli.Location = New System.Drawing.Point(170, 52)
        Me.PanelDupli.Name = "PanelDupli"
        Me.PanelDupli.Size = New System.Drawing.Size(232, 254)
        Me.PanelDupli.TabIndex = 19
        Me.PanelDupli.Visible = False
        '
        'Picture_Dupli
        '
        Me.Picture_Dupli.Location = New System.Drawing.Point(13, 41)
        Me.Picture_Dupli.Name = "Picture_Dupli"
        Me.Picture_Dupli.Size = New System.Drawing.Size(204, 151)
        Me.Picture_Dupli.TabIndex = 0
        Me.Picture_Dupli.TabStop = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(13, 53)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(58, 13)
        Me.Label46.TabIndex = 201
        Me.Label46.Text = "KeyLock - "
        '
        'LabelLed
        '
        Me.LabelLed.AutoSize = True
        Me.LabelLed.Location = New System.Drawing.Point(76, 107)
        Me.LabelLed.Name = "LabelLed"
        Me.LabelLed.Size = New System.Drawing.Size(45, 13)
        Me.LabelLed.TabIndex = 206
        Me.LabelLed.Text = "Label54"
        '
        'LabelKeLock
        '
        Me.LabelKeLock.AutoSize = True
        Me.LabelKeLock.Location = New System.Drawing.Point(77, 54)
        Me.LabelKeLock.Name = "LabelKeLock"
        Me.LabelKeLock.Size = New System.Drawing.Size(45, 13)
        Me.LabelKeLock.TabIndex = 202
        Me.LabelKeLock.Text = "Label50"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(15, 102)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(34, 13)
        Me.Label53.TabIndex = 205
        Me.Label53.Text = "Led - "
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(14, 78)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(41, 13)
        Me.Label50.TabIndex = 203
        Me.Label50.Text = "Drive - "
        '
        'LabelDriveStatus
        '
        Me.LabelDriveStatus.AutoSize = True
        Me.LabelDriveStatus.Location = New System.Drawing.Point(76, 80)
        Me.LabelDriveStatus.Name = "LabelDriveStatus"
        Me.LabelDriveStatus.Size = New System.Drawing.Size(88, 13)
        Me.LabelDriveStatus.TabIndex = 204
        Me.LabelDriveStatus.Text = "LabelDriveStatus"
        '
        'PanelDiskLayOut
        '
        Me.PanelDiskLayOut.Controls.Add(Me.grpDisk0)
        Me.PanelDiskLayOut.Location = New System.Drawing.Point(44, 372)
        Me.PanelDiskLayOut.Name = "PanelDiskLayOut"
        Me.PanelDiskLayOut.Size = New System.Drawing.Size(453, 77)
        Me.PanelDiskLayOut.TabIndex = 200
        '
        'grpDisk0
        '
        Me.grpDisk0.BorderStyle = CType(13, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.grpDisk0.Controls.Add(Me.grpContainerDisk0)
        Me.grpDisk0.ExpandedSize = New System.Drawing.Size(449, 71)
        Me.grpDisk0.ExpansionIndicator = CType(2, Infragistics.Win.Misc.GroupBoxExpansionIndicator)
        Me.grpDisk0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance32.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance32.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(216, Byte), Integer))
        Appearance32.BackColorDisabled = System.Drawing.Color.WhiteSmoke
        Appearance32.BackColorDisabled2 = System.Drawing.Color.WhiteSmoke
        Me.grpDisk0.HeaderAppearance = Appearance32
        Me.grpDisk0.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.grpDisk0.Location = New System.Drawing.Point(1, 3)
        Me.grpDisk0.Name = "grpDisk0"
        Me.grpDisk0.Size = New System.Drawing.Size(449, 71)
        Me.grpDisk0.TabIndex = 8
        Me.grpDisk0.Text = " "
        Me.grpDisk0.ViewStyle = CType(2, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'grpContainerDisk0
        '
        Me.grpContainerDisk0.Controls.Add(Me.picDisk0)
        Me.grpContainerDisk0.Controls.Add(Me.pnlLayoutDisk0)
        Me.grpContainerDisk0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpContainerDisk0.Location = New System.Drawing.Point(3, 19)
        Me.grpContainerDisk0.Name = "grpContainerDisk0"
        Me.grpContainerDisk0.Size = New System.Drawing.Size(443, 49)
        Me.grpContainerDisk0.TabIndex = 0
        '
        'picDisk0
        '
        Me.picDisk0.BorderShadowColor = System.Drawing.Color.Empty
        Me.picDisk0.Location = New System.Drawing.Point(3, 6)
        Me.picDisk0.Name = "picDisk0"
        Me.picDisk0.Size = New System.Drawing.Size(55, 40)
        Me.picDisk0.TabIndex = 2
        '
        'pnlLayoutDisk0
        '
        Me.pnlLayoutDisk0.BackColor = System.Drawing.Color.White
        Me.pnlLayoutDisk0.Location = New System.Drawing.Point(62, 3)
        Me.pnlLayoutDisk0.Name = "pnlLayoutDisk0"
        Me.pnlLayoutDisk0.Size = New System.Drawing.Size(378, 46)
        Me.pnlLayoutDisk0.TabIndex = 1
        '
        'PanelProgressBar
        '
        Me.PanelProgressBar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelProgressBar.BackColor = System.Drawing.Color.White
        Me.PanelProgressBar.Controls.Add(Me.LabelTimeLeft)
        Me.PanelProgressBar.Controls.Add(Me.LabelProgressBarHeader)
        Me.PanelProgressBar.Controls.Add(Me.LabelProgressScreeenFooter)
        Me.PanelProgressBar.Controls.Add(Me.UltraProgressBar1)
        Me.PanelProgressBar.Controls.Add(Me.PicDownLoadingFrimware)
        Me.PanelProgressBar.Location = New System.Drawing.Point(8, 26)
        Me.PanelProgressBar.Name = "PanelProgressBar"
        Me.PanelProgressBar.Size = New System.Drawing.Size(528, 337)
        Me.PanelProgressBar.TabIndex = 190
        '
        'LabelTimeLeft
        '
        Me.LabelTimeLeft.AutoSize = True
        Me.LabelTimeLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTimeLeft.Location = New System.Drawing.Point(337, 258)
        Me.LabelTimeLeft.Name = "LabelTimeLeft"
        Me.LabelTimeLeft.Size = New System.Drawing.Size(159, 13)
        Me.LabelTimeLeft.TabIndex = 149
        Me.LabelTimeLeft.Text = "Time Remaining - 00:00:00"
        Me.LabelTimeLeft.Visible = False
        '
        'LabelProgressBarHeader
        '
        Me.LabelProgressBarHeader.AutoSize = True
        Me.LabelProgressBarHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProgressBarHeader.ForeColor = System.Drawing.Color.Green
        Me.LabelProgressBarHeader.Location = New System.Drawing.Point(40, 20)
        Me.LabelProgressBarHeader.Name = "LabelProgressBarHeader"
        Me.LabelProgressBarHeader.Size = New System.Drawing.Size(113, 16)
        Me.LabelProgressBarHeader.TabIndex = 148
        Me.LabelProgressBarHeader.Text = "DownLoad ......."
        '
        'LabelProgressScreeenFooter
        '
        Me.LabelProgressScreeenFooter.AutoSize = True
        Me.LabelProgressScreeenFooter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProgressScreeenFooter.Location = New System.Drawing.Point(38, 258)
        Me.LabelProgressScreeenFooter.Name = "LabelProgressScreeenFooter"
        Me.LabelProgressScreeenFooter.Size = New System.Drawing.Size(129, 13)
        Me.LabelProgressScreeenFooter.TabIndex = 140
        Me.LabelProgressScreeenFooter.Text = "Calculating Data Size"
        '
        'UltraProgressBar1
        '
        Appearance33.BackColor = System.Drawing.Color.White
        Appearance33.FontData.BoldAsString = "True"
        Appearance33.FontData.Name = "Verdana"
        Me.UltraProgressBar1.Appearance = Appearance33
        Me.UltraProgressBar1.BorderStyle = CType(11, Infragistics.Win.UIElementBorderStyle)
        Appearance34.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance34.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance34.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Me.UltraProgressBar1.FillAppearance = Appearance34
        Me.UltraProgressBar1.Location = New System.Drawing.Point(39, 234)
        Me.UltraProgressBar1.Name = "UltraProgressBar1"
        Me.UltraProgressBar1.Size = New System.Drawing.Size(457, 23)
        Me.UltraProgressBar1.Step = 1
        Me.UltraProgressBar1.Style = CType(0, Infragistics.Win.UltraWinProgressBar.ProgressBarStyle)
        Me.UltraProgressBar1.TabIndex = 12
        Me.UltraProgressBar1.Text = "[Formatted]"
        Me.UltraProgressBar1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'PicDownLoadingFrimware
        '
        Me.PicDownLoadingFrimware.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PicDownLoadingFrimware.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicDownLoadingFrimware.Controls.Add(Me.PBMovingArrow)
        Me.PicDownLoadingFrimware.Controls.Add(Me.PictureDownLoadTo)
        Me.PicDownLoadingFrimware.Controls.Add(Me.PictureDwonLoadFrom)
        Me.PicDownLoadingFrimware.Location = New System.Drawing.Point(40, 53)
        Me.PicDownLoadingFrimware.Name = "PicDownLoadingFrimware"
        Me.PicDownLoadingFrimware.Size = New System.Drawing.Size(456, 180)
        Me.PicDownLoadingFrimware.TabIndex = 142
        '
        'PBMovingArrow
        '
        Me.PBMovingArrow.BackColor = System.Drawing.Color.Transparent
        Me.PBMovingArrow.Image = CType(resources.GetObject("PBMovingArrow.Image"), System.Drawing.Image)
        Me.PBMovingArrow.InitialImage = Nothing
        Me.PBMovingArrow.Location = New System.Drawing.Point(114, 73)
        Me.PBMovingArrow.Name = "PBMovingArrow"
        Me.PBMovingArrow.Size = New System.Drawing.Size(207, 33)
        Me.PBMovingArrow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBMovingArrow.TabIndex = 30
        Me.PBMovingArrow.TabStop = False
        '
        'PictureDownLoadTo
        '
        Me.PictureDownLoadTo.BackColor = System.Drawing.Color.Transparent
        Me.PictureDownLoadTo.Image = CType(resources.GetObject("PictureDownLoadTo.Image"), System.Drawing.Image)
        Me.PictureDownLoadTo.Location = New System.Drawing.Point(320, 39)
        Me.PictureDownLoadTo.Name = "PictureDownLoadTo"
        Me.PictureDownLoadTo.Size = New System.Drawing.Size(103, 92)
        Me.PictureDownLoadTo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureDownLoadTo.TabIndex = 4
        Me.PictureDownLoadTo.TabStop = False
        '
        'PictureDwonLoadFrom
        '
        Me.PictureDwonLoadFrom.BackColor = System.Drawing.Color.Transparent
        Me.PictureDwonLoadFrom.Image = CType(resources.GetObject("PictureDwonLoadFrom.Image"), System.Drawing.Image)
        Me.PictureDwonLoadFrom.Location = New System.Drawing.Point(30, 46)
        Me.PictureDwonLoadFrom.Name = "PictureDwonLoadFrom"
        Me.PictureDwonLoadFrom.Size = New System.Drawing.Size(84, 84)
        Me.PictureDwonLoadFrom.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureDwonLoadFrom.TabIndex = 3
        Me.PictureDwonLoadFrom.TabStop = False
        '
        'ToolTipManager
        '
        Appearance35.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance35.BackColor2 = System.Drawing.Color.Gainsboro
        Appearance35.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Appearance35.BorderColor = System.Drawing.Color.Black
        Appearance35.FontData.Name = "Verdana"
        Appearance35.ForeColor = System.Drawing.Color.White
        Me.ToolTipManager.Appearance = Appearance35
        Me.ToolTipManager.ContainingControl = Me
        Me.ToolTipManager.InitialDelay = 200
        '
        'LabelReadWriteMode_2
        '
        Me.LabelReadWriteMode_2.AutoSize = True
        Me.LabelReadWriteMode_2.BackColor = System.Drawing.Color.Transparent
        Me.LabelReadWriteMode_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelReadWriteMode_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelReadWriteMode_2.Location = New System.Drawing.Point(135, 161)
        Me.LabelReadWriteMode_2.Name = "LabelReadWriteMode_2"
        Me.LabelReadWriteMode_2.Size = New System.Drawing.Size(49, 16)
        Me.LabelReadWriteMode_2.TabIndex = 11
        Me.LabelReadWriteMode_2.Text = "(R\O):"
        '
        'LabelReadWriteMode_1
        '
        Me.LabelReadWriteMode_1.AutoSize = True
        Me.LabelReadWriteMode_1.BackColor = System.Drawing.Color.Transparent
        Me.LabelReadWriteMode_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelReadWriteMode_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelReadWriteMode_1.Location = New System.Drawing.Point(133, 129)
        Me.LabelReadWriteMode_1.Name = "LabelReadWriteMode_1"
        Me.LabelReadWriteMode_1.Size = New System.Drawing.Size(52, 16)
        Me.LabelReadWriteMode_1.TabIndex = 10
        Me.LabelReadWriteMode_1.Text = "(R\W):"
        '
        'LabelMirrorStatus
        '
        Me.LabelMirrorStatus.AutoSize = True
        Me.LabelMirrorStatus.BackColor = System.Drawing.Color.Transparent
        Me.LabelMirrorStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMirrorStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMirrorStatus.Location = New System.Drawing.Point(194, 191)
        Me.LabelMirrorStatus.Name = "LabelMirrorStatus"
        Me.LabelMirrorStatus.Size = New System.Drawing.Size(85, 16)
        Me.LabelMirrorStatus.TabIndex = 9
        Me.LabelMirrorStatus.Text = "Array Type"
        '
        'LabelChannel2Info
        '
        Me.LabelChannel2Info.AutoSize = True
        Me.LabelChannel2Info.BackColor = System.Drawing.Color.Transparent
        Me.LabelChannel2Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelChannel2Info.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelChannel2Info.Location = New System.Drawing.Point(194, 161)
        Me.LabelChannel2Info.Name = "LabelChannel2Info"
        Me.LabelChannel2Info.Size = New System.Drawing.Size(85, 16)
        Me.LabelChannel2Info.TabIndex = 8
        Me.LabelChannel2Info.Text = "Array Type"
        '
        'LabelChannel1Info
        '
        Me.LabelChannel1Info.AutoSize = True
        Me.LabelChannel1Info.BackColor = System.Drawing.Color.Transparent
        Me.LabelChannel1Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelChannel1Info.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelChannel1Info.Location = New System.Drawing.Point(195, 130)
        Me.LabelChannel1Info.Name = "LabelChannel1Info"
        Me.LabelChannel1Info.Size = New System.Drawing.Size(85, 16)
        Me.LabelChannel1Info.TabIndex = 7
        Me.LabelChannel1Info.Text = "Array Type"
        '
        'LabelArrayStatus
        '
        Me.LabelArrayStatus.AutoSize = True
        Me.LabelArrayStatus.BackColor = System.Drawing.Color.Transparent
        Me.LabelArrayStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelArrayStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelArrayStatus.Location = New System.Drawing.Point(195, 98)
        Me.LabelArrayStatus.Name = "LabelArrayStatus"
        Me.LabelArrayStatus.Size = New System.Drawing.Size(85, 16)
        Me.LabelArrayStatus.TabIndex = 6
        Me.LabelArrayStatus.Text = "Array Type"
        '
        'LabelArrayType
        '
        Me.LabelArrayType.AutoSize = True
        Me.LabelArrayType.BackColor = System.Drawing.Color.Transparent
        Me.LabelArrayType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelArrayType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelArrayType.Location = New System.Drawing.Point(194, 66)
        Me.LabelArrayType.Name = "LabelArrayType"
        Me.LabelArrayType.Size = New System.Drawing.Size(85, 16)
        Me.LabelArrayType.TabIndex = 5
        Me.LabelArrayType.Text = "Array Type"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(83, 191)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Mirror Status:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(58, 161)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Channel 2  "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(59, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Channel 1 "
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(90, 98)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(96, 16)
        Me.Label40.TabIndex = 1
        Me.Label40.Text = "Array Status:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(98, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Array Type:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(135, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "(R\O):"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(133, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "(R\W):"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(194, 191)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 16)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Array Type"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(194, 161)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Array Type"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(195, 130)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 16)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Array Type"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(195, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 16)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Array Type"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(194, 66)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 16)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Array Type"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(83, 191)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(99, 16)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Mirror Status:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(58, 161)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 16)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Channel 2  "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(59, 128)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Channel 1 "
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(90, 98)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 16)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Array Status:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(98, 67)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 16)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Array Type:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripEjectDrive, Me.ToolStripLoadDrive, Me.NewRotationButton, Me.SaveRotationListButton, Me.PrintToolStripButton, Me.toolStripSeparator, Me.HelpToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(748, 25)
        Me.ToolStrip1.TabIndex = 183
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.Exit_Door
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Exit Editor"
        '
        'ToolStripEjectDrive
        '
        Me.ToolStripEjectDrive.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripEjectDrive.Image = My.Resources.Resources.Eject
        Me.ToolStripEjectDrive.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripEjectDrive.Name = "ToolStripEjectDrive"
        Me.ToolStripEjectDrive.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripEjectDrive.Text = "ToolStripButton2"
        Me.ToolStripEjectDrive.ToolTipText = "Eject Drive"
        '
        'ToolStripLoadDrive
        '
        Me.ToolStripLoadDrive.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLoadDrive.Image = My.Resources.Resources.LoadDrive
        Me.ToolStripLoadDrive.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripLoadDrive.Name = "ToolStripLoadDrive"
        Me.ToolStripLoadDrive.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripLoadDrive.Text = "Drive Loader"
        '
        'NewRotationButton
        '
        Me.NewRotationButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewRotationButton.Image = CType(resources.GetObject("NewRotationButton.Image"), System.Drawing.Image)
        Me.NewRotationButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewRotationButton.Name = "NewRotationButton"
        Me.NewRotationButton.Size = New System.Drawing.Size(23, 22)
        Me.NewRotationButton.Text = "&New"
        Me.NewRotationButton.ToolTipText = "New Rotation "
        Me.NewRotationButton.Visible = False
        '
        'SaveRotationListButton
        '
        Me.SaveRotationListButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveRotationListButton.Image = CType(resources.GetObject("SaveRotationListButton.Image"), System.Drawing.Image)
        Me.SaveRotationListButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveRotationListButton.Name = "SaveRotationListButton"
        Me.SaveRotationListButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveRotationListButton.Text = "&Save"
        Me.SaveRotationListButton.ToolTipText = "Save All"
        Me.SaveRotationListButton.Visible = False
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "&Print"
        Me.PrintToolStripButton.Visible = False
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "He&lp"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "ToolStripButton3"
        '
        'EzBackupSwap
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(748, 486)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.SwapExplorerBar)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EzBackupSwap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EzBackupSwap"
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl5.ResumeLayout(False)
        CType(Me.PBRotationeditor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl3.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl4.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl2.ResumeLayout(False)
        CType(Me.PBFiremwareUpgarde, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabGeneralControl.ResumeLayout(False)
        Me.PanelATAInfo.ResumeLayout(False)
        Me.UltraTabStartupControl.ResumeLayout(False)
        Me.UltraTabStartupControl.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabBuzzerControl.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SwapExplorerBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SwapExplorerBar.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelFrimWareUpgrade.ResumeLayout(False)
        Me.PanelFrimWareUpgrade.PerformLayout()
        CType(Me.PBGetFileLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSecuritySetting.ResumeLayout(False)
        Me.PanelSecuritySetting.PerformLayout()
        Me.PanelSecurityPassword.ResumeLayout(False)
        Me.PanelSecurityPassword.PerformLayout()
        Me.PanelSecurityOptions.ResumeLayout(False)
        Me.PanelSecurityOptions.PerformLayout()
        CType(Me.osSecurityOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRotateDrives.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.UGBDisconnecting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBDisconnecting.ResumeLayout(False)
        Me.UGBDisconnecting.PerformLayout()
        CType(Me.PBPhaseNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DisconnectingDriveActivity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSwapHardwareProperty.ResumeLayout(False)
        CType(Me.UltraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl.ResumeLayout(False)
        Me.PanelButtons.ResumeLayout(False)
        Me.PanelRotationSetup.ResumeLayout(False)
        Me.PanelRotationSetup.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ugrRotationDrives, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSRotaionDrives, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRaidDevices.ResumeLayout(False)
        Me.PanelRaidDevices.PerformLayout()
        Me.PanelDupli.ResumeLayout(False)
        CType(Me.Picture_Dupli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDiskLayOut.ResumeLayout(False)
        CType(Me.grpDisk0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDisk0.ResumeLayout(False)
        Me.grpContainerDisk0.ResumeLayout(False)
        Me.PanelProgressBar.ResumeLayout(False)
        Me.PanelProgressBar.PerformLayout()
        Me.PicDownLoadingFrimware.ResumeLayout(False)
        CType(Me.PBMovingArrow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureDownLoadTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureDwonLoadFrom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
