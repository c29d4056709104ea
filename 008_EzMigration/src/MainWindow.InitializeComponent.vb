Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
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
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainWindow))
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Back to overview", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo2 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Manage partitions", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo3 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Back to overview", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo4 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Manage partitions", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo5 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Cancel", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo6 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Next", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo7 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Back", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo8 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Back to drive selection", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo9 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Start copying data", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo10 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Back", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance113 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance114 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance115 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance116 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance117 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance118 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance119 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance120 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance121 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance122 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance123 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance124 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.uebcOverview = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.lblOverviewGroup = New Infragistics.Win.Misc.UltraLabel
        Me.uebcCopyDrive = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.lblCopyDriveGroupStep3 = New Infragistics.Win.Misc.UltraLabel
        Me.lblCopyDriveGroupStep2 = New Infragistics.Win.Misc.UltraLabel
        Me.lblCopyDriveGroupStep1 = New Infragistics.Win.Misc.UltraLabel
        Me.lblCopyDriveGroup3 = New Infragistics.Win.Misc.UltraLabel
        Me.lblCopyDriveGroup2 = New Infragistics.Win.Misc.UltraLabel
        Me.lblCopyDriveGroup1 = New Infragistics.Win.Misc.UltraLabel
        Me.uebcManagePartitions = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.lblManagePartitionsGroup = New Infragistics.Win.Misc.UltraLabel
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.uebcHelp = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.lblHelpGroup = New Infragistics.Win.Misc.UltraLabel
        Me.pnlProgressBox = New System.Windows.Forms.Panel
        Me.lblProgressStatus = New Infragistics.Win.Misc.UltraLabel
        Me.pnlConfirmCancel = New System.Windows.Forms.Panel
        Me.btnCancelNo = New Infragistics.Win.Misc.UltraButton
        Me.btnCancelYes = New Infragistics.Win.Misc.UltraButton
        Me.lblConfirmCancel = New Infragistics.Win.Misc.UltraLabel
        Me.pbProgress = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.lblProgressHeader = New Infragistics.Win.Misc.UltraLabel
        Me.picProgressWatermark = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.ebExplorer = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.PanelHomeScreen = New System.Windows.Forms.Panel
        Me.pnlMainMenuItems = New System.Windows.Forms.Panel
        Me.picManagePartitions = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.picCopyDrive = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.lblManagePartitionsFooter = New Infragistics.Win.Misc.UltraLabel
        Me.lblManagePartitionsHeader = New Infragistics.Win.Misc.UltraLabel
        Me.lblCopyDriveFooter = New Infragistics.Win.Misc.UltraLabel
        Me.lblCopyDriveHeader = New Infragistics.Win.Misc.UltraLabel
        Me.lblEzMigrationHeader = New Infragistics.Win.Misc.UltraLabel
        Me.picEzMigrationLogo = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.pnlPromptToProceed = New System.Windows.Forms.Panel
        Me.btnPromptToProceedNo = New Infragistics.Win.Misc.UltraButton
        Me.btnPromptToProceedYes = New Infragistics.Win.Misc.UltraButton
        Me.lblPromptToProceed = New Infragistics.Win.Misc.UltraLabel
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton
        Me.btnForward = New Infragistics.Win.Misc.UltraButton
        Me.btnBack = New Infragistics.Win.Misc.UltraButton
        Me.lblBackBar = New Infragistics.Win.Misc.UltraLabel
        Me.PanelCopyDrive = New System.Windows.Forms.Panel
        Me.lblClickDragNotice = New Infragistics.Win.Misc.UltraLabel
        Me.lblMyComputer = New Infragistics.Win.Misc.UltraLabel
        Me.lblTargetDrive = New Infragistics.Win.Misc.UltraLabel
        Me.lblSourceDrive = New Infragistics.Win.Misc.UltraLabel
        Me.pnlDiskSlotBox = New System.Windows.Forms.Panel
        Me.UltraPictureBox1 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.lblArrow = New Infragistics.Win.Misc.UltraLabel
        Me.btnDestinationDisk = New Infragistics.Win.Misc.UltraButton
        Me.btnSourceDisk = New Infragistics.Win.Misc.UltraButton
        Me.pnlDiskDriveBox = New System.Windows.Forms.Panel
        Me.pnlDiskDrives = New Infragistics.Win.Misc.UltraGridBagLayoutPanel
        Me.pnlCopyDriveConfirmation = New System.Windows.Forms.Panel
        Me.btnCopyDriveNo = New Infragistics.Win.Misc.UltraButton
        Me.btnCopyDriveYes = New Infragistics.Win.Misc.UltraButton
        Me.lblCopyDriveConfirmation = New Infragistics.Win.Misc.UltraLabel
        Me.lblCopyDriveConfirmationBack = New Infragistics.Win.Misc.UltraLabel
        Me.PanelProgress = New System.Windows.Forms.Panel
        Me.TBFileInProgress = New System.Windows.Forms.TextBox
        Me.lblProgressBack = New Infragistics.Win.Misc.UltraLabel
        Me.DraggingTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PanelManagePartitions = New System.Windows.Forms.Panel
        Me.pnlDiskContainer = New System.Windows.Forms.Panel
        Me.pnlPartitionManagerContextMenu = New System.Windows.Forms.Panel
        Me.BtnMoveVolumeToTheLeft = New Infragistics.Win.Misc.UltraButton
        Me.BtnMoveVolumeToTheRight = New Infragistics.Win.Misc.UltraButton
        Me.btnCreateNewPartition = New Infragistics.Win.Misc.UltraButton
        Me.btnConvertToNTFS = New Infragistics.Win.Misc.UltraButton
        Me.btnExpandPartition = New Infragistics.Win.Misc.UltraButton
        Me.pbPartitionManager = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.tbPartitionExpander = New System.Windows.Forms.TrackBar
        Me.grpDisk0 = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.grpContainerDisk0 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.picDisk0 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.pnlLayoutDisk0 = New System.Windows.Forms.Panel
        Me.pnlManagePartitionsConfirmation = New System.Windows.Forms.Panel
        Me.btnManagePartitionsNo = New Infragistics.Win.Misc.UltraButton
        Me.btnManagePartitionsYes = New Infragistics.Win.Misc.UltraButton
        Me.lblManagePartitionsConfirmation = New Infragistics.Win.Misc.UltraLabel
        Me.PopupManager = New Infragistics.Win.Misc.UltraPopupControlContainer(Me.components)
        Me.DataMigrationWorker = New System.ComponentModel.BackgroundWorker()
        Me.ToolTipManager = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.BtnBootEditor = New Infragistics.Win.Misc.UltraButton()
        Me.PartitionManagerWorker = New System.ComponentModel.BackgroundWorker()
        Me.PanelHelp = New System.Windows.Forms.Panel
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraPictureBox2 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.CBEnableEzImageDllLogs = New System.Windows.Forms.CheckBox
        Me.picSendLogs = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.lblSendLogs = New Infragistics.Win.Misc.UltraLabel
        Me.picVisitWebsite = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.picViewManual = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.lblVisitWebsite = New Infragistics.Win.Misc.UltraLabel
        Me.lblViewManual = New Infragistics.Win.Misc.UltraLabel
        Me.pnlAppInformation = New System.Windows.Forms.Panel
        Me.btnCheckForUpdates = New Infragistics.Win.Misc.UltraButton
        Me.cmbVersionComponents = New System.Windows.Forms.ComboBox
        Me.lblSupportEmail2 = New Infragistics.Win.Misc.UltraLabel
        Me.lblSupportEmail = New Infragistics.Win.Misc.UltraLabel
        Me.lblSalesPhone2 = New Infragistics.Win.Misc.UltraLabel
        Me.lblSalesPhone = New Infragistics.Win.Misc.UltraLabel
        Me.lblSupportPhone2 = New Infragistics.Win.Misc.UltraLabel
        Me.lblSupportPhone = New Infragistics.Win.Misc.UltraLabel
        Me.lblSOLROTIAAddress = New Infragistics.Win.Misc.UltraLabel
        Me.lblSOLROTIA = New Infragistics.Win.Misc.UltraLabel
        Me.lblCopyright = New Infragistics.Win.Misc.UltraLabel
        Me.lblVersion = New Infragistics.Win.Misc.UltraLabel
        Me.lblEzMigration = New Infragistics.Win.Misc.UltraLabel
        Me.picEzMigrationLogo2 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.MessageQueueTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.uebcOverview.SuspendLayout()
        Me.uebcCopyDrive.SuspendLayout()
        Me.uebcManagePartitions.SuspendLayout()
        Me.uebcHelp.SuspendLayout()
        Me.pnlProgressBox.SuspendLayout()
        Me.pnlConfirmCancel.SuspendLayout()
        CType(Me.ebExplorer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ebExplorer.SuspendLayout()
        Me.PanelHomeScreen.SuspendLayout()
        Me.pnlMainMenuItems.SuspendLayout()
        Me.pnlPromptToProceed.SuspendLayout()
        Me.PanelCopyDrive.SuspendLayout()
        Me.pnlDiskSlotBox.SuspendLayout()
        Me.pnlDiskDriveBox.SuspendLayout()
        CType(Me.pnlDiskDrives, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCopyDriveConfirmation.SuspendLayout()
        Me.PanelProgress.SuspendLayout()
        Me.PanelManagePartitions.SuspendLayout()
        Me.pnlDiskContainer.SuspendLayout()
        Me.pnlPartitionManagerContextMenu.SuspendLayout()
        CType(Me.tbPartitionExpander, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpDisk0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDisk0.SuspendLayout()
        Me.grpContainerDisk0.SuspendLayout()
        Me.pnlManagePartitionsConfirmation.SuspendLayout()
        Me.PanelHelp.SuspendLayout()
        Me.pnlAppInformation.SuspendLayout()
        Me.SuspendLayout()
        '
        'uebcOverview
        '
        Me.uebcOverview.Controls.Add(Me.lblOverviewGroup)
        Me.uebcOverview.Location = New System.Drawing.Point(-10000, -10000)
        Me.uebcOverview.Name = "uebcOverview"
        Me.uebcOverview.Size = New System.Drawing.Size(163, 255)
        Me.uebcOverview.TabIndex = 3
        Me.uebcOverview.Visible = False
        '
        'lblOverviewGroup
        '
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Me.lblOverviewGroup.Appearance = Appearance1
        Me.lblOverviewGroup.Location = New System.Drawing.Point(0, 3)
        Me.lblOverviewGroup.Name = "lblOverviewGroup"
        Me.lblOverviewGroup.Size = New System.Drawing.Size(163, 250)
        Me.lblOverviewGroup.TabIndex = 1
        Me.lblOverviewGroup.Text = "Select an item from below or on the panel on the right to continue."
        '
        'uebcCopyDrive
        '
        Me.uebcCopyDrive.Controls.Add(Me.lblCopyDriveGroupStep3)
        Me.uebcCopyDrive.Controls.Add(Me.lblCopyDriveGroupStep2)
        Me.uebcCopyDrive.Controls.Add(Me.lblCopyDriveGroupStep1)
        Me.uebcCopyDrive.Controls.Add(Me.lblCopyDriveGroup3)
        Me.uebcCopyDrive.Controls.Add(Me.lblCopyDriveGroup2)
        Me.uebcCopyDrive.Controls.Add(Me.lblCopyDriveGroup1)
        Me.uebcCopyDrive.Location = New System.Drawing.Point(-10000, -10000)
        Me.uebcCopyDrive.Name = "uebcCopyDrive"
        Me.uebcCopyDrive.Size = New System.Drawing.Size(163, 255)
        Me.uebcCopyDrive.TabIndex = 0
        Me.uebcCopyDrive.Visible = False
        '
        'lblCopyDriveGroupStep3
        '
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyDriveGroupStep3.Appearance = Appearance2
        Me.lblCopyDriveGroupStep3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyDriveGroupStep3.Location = New System.Drawing.Point(0, 131)
        Me.lblCopyDriveGroupStep3.Name = "lblCopyDriveGroupStep3"
        Me.lblCopyDriveGroupStep3.Size = New System.Drawing.Size(17, 15)
        Me.lblCopyDriveGroupStep3.TabIndex = 5
        Me.lblCopyDriveGroupStep3.Text = "3."
        '
        'lblCopyDriveGroupStep2
        '
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyDriveGroupStep2.Appearance = Appearance3
        Me.lblCopyDriveGroupStep2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyDriveGroupStep2.Location = New System.Drawing.Point(0, 67)
        Me.lblCopyDriveGroupStep2.Name = "lblCopyDriveGroupStep2"
        Me.lblCopyDriveGroupStep2.Size = New System.Drawing.Size(17, 15)
        Me.lblCopyDriveGroupStep2.TabIndex = 4
        Me.lblCopyDriveGroupStep2.Text = "2."
        '
        'lblCopyDriveGroupStep1
        '
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyDriveGroupStep1.Appearance = Appearance4
        Me.lblCopyDriveGroupStep1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyDriveGroupStep1.Location = New System.Drawing.Point(0, 2)
        Me.lblCopyDriveGroupStep1.Name = "lblCopyDriveGroupStep1"
        Me.lblCopyDriveGroupStep1.Size = New System.Drawing.Size(17, 15)
        Me.lblCopyDriveGroupStep1.TabIndex = 3
        Me.lblCopyDriveGroupStep1.Text = "1."
        '
        'lblCopyDriveGroup3
        '
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyDriveGroup3.Appearance = Appearance5
        Me.lblCopyDriveGroup3.Location = New System.Drawing.Point(17, 131)
        Me.lblCopyDriveGroup3.Name = "lblCopyDriveGroup3"
        Me.lblCopyDriveGroup3.Size = New System.Drawing.Size(139, 15)
        Me.lblCopyDriveGroup3.TabIndex = 2
        Me.lblCopyDriveGroup3.Text = "Click Next to continue."
        '
        'lblCopyDriveGroup2
        '
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyDriveGroup2.Appearance = Appearance6
        Me.lblCopyDriveGroup2.Location = New System.Drawing.Point(17, 66)
        Me.lblCopyDriveGroup2.Name = "lblCopyDriveGroup2"
        Me.lblCopyDriveGroup2.Size = New System.Drawing.Size(122, 69)
        Me.lblCopyDriveGroup2.TabIndex = 1
        Me.lblCopyDriveGroup2.Text = "Drag and drop your target drive selection to the Target Drive box."
        '
        'lblCopyDriveGroup1
        '
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyDriveGroup1.Appearance = Appearance7
        Me.lblCopyDriveGroup1.Location = New System.Drawing.Point(17, 2)
        Me.lblCopyDriveGroup1.Name = "lblCopyDriveGroup1"
        Me.lblCopyDriveGroup1.Size = New System.Drawing.Size(122, 80)
        Me.lblCopyDriveGroup1.TabIndex = 0
        Me.lblCopyDriveGroup1.Text = "Drag and drop your source drive selection to the Source Drive box."
        '
        'uebcManagePartitions
        '
        Me.uebcManagePartitions.Controls.Add(Me.UltraLabel13)
        Me.uebcManagePartitions.Controls.Add(Me.UltraLabel12)
        Me.uebcManagePartitions.Controls.Add(Me.UltraLabel11)
        Me.uebcManagePartitions.Controls.Add(Me.UltraLabel10)
        Me.uebcManagePartitions.Controls.Add(Me.UltraLabel9)
        Me.uebcManagePartitions.Controls.Add(Me.UltraLabel8)
        Me.uebcManagePartitions.Controls.Add(Me.UltraLabel4)
        Me.uebcManagePartitions.Controls.Add(Me.UltraLabel5)
        Me.uebcManagePartitions.Controls.Add(Me.UltraLabel6)
        Me.uebcManagePartitions.Controls.Add(Me.UltraLabel7)
        Me.uebcManagePartitions.Controls.Add(Me.UltraLabel3)
        Me.uebcManagePartitions.Controls.Add(Me.UltraLabel2)
        Me.uebcManagePartitions.Controls.Add(Me.UltraLabel1)
        Me.uebcManagePartitions.Controls.Add(Me.lblManagePartitionsGroup)
        Me.uebcManagePartitions.Location = New System.Drawing.Point(-10000, -10000)
        Me.uebcManagePartitions.Name = "uebcManagePartitions"
        Me.uebcManagePartitions.Size = New System.Drawing.Size(163, 255)
        Me.uebcManagePartitions.TabIndex = 1
        Me.uebcManagePartitions.Visible = False
        '
        'UltraLabel13
        '
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel13.Appearance = Appearance8
        Me.UltraLabel13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel13.Location = New System.Drawing.Point(6, 222)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(17, 15)
        Me.UltraLabel13.TabIndex = VOLUME_HEADER_HEIGHT
        Me.UltraLabel13.Text = "3."
        '
        'UltraLabel12
        '
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel12.Appearance = Appearance9
        Me.UltraLabel12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(6, 165)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(17, 15)
        Me.UltraLabel12.TabIndex = 13
        Me.UltraLabel12.Text = "2."
        '
        'UltraLabel11
        '
        Appearance10.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel11.Appearance = Appearance10
        Me.UltraLabel11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel11.Location = New System.Drawing.Point(6, 133)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(17, 15)
        Me.UltraLabel11.TabIndex = 12
        Me.UltraLabel11.Text = "1."
        '
        'UltraLabel10
        '
        Appearance11.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel10.Appearance = Appearance11
        Me.UltraLabel10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel10.Location = New System.Drawing.Point(6, 70)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(17, 15)
        Me.UltraLabel10.TabIndex = 11
        Me.UltraLabel10.Text = "3."
        '
        'UltraLabel9
        '
        Appearance12.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel9.Appearance = Appearance12
        Me.UltraLabel9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(6, 38)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(17, 15)
        Me.UltraLabel9.TabIndex = 10
        Me.UltraLabel9.Text = "2."
        '
        'UltraLabel8
        '
        Appearance13.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel8.Appearance = Appearance13
        Me.UltraLabel8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(6, 17)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(17, 15)
        Me.UltraLabel8.TabIndex = 9
        Me.UltraLabel8.Text = "1."
        '
        'UltraLabel4
        '
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Appearance = Appearance14
        Me.UltraLabel4.Location = New System.Drawing.Point(22, 223)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(141, 58)
        Me.UltraLabel4.TabIndex = 8
        Me.UltraLabel4.Text = "Drag and drop the volume to another place on the drive, then click Next to Contin" & _
            "ue."
        '
        'UltraLabel5
        '
        Appearance15.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel5.Appearance = Appearance15
        Me.UltraLabel5.Location = New System.Drawing.Point(22, 165)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(141, 53)
        Me.UltraLabel5.TabIndex = 7
        Me.UltraLabel5.Text = "If the mouse becomes a cross shape, you can click and drag this volume."
        '
        'UltraLabel6
        '
        Appearance16.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Appearance = Appearance16
        Me.UltraLabel6.Location = New System.Drawing.Point(22, 133)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(138, 32)
        Me.UltraLabel6.TabIndex = 6
        Me.UltraLabel6.Text = "Hover your mouse over the volume."
        '
        'UltraLabel7
        '
        Appearance17.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Appearance = Appearance17
        Me.UltraLabel7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(0, 116)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(163, 15)
        Me.UltraLabel7.TabIndex = 5
        Me.UltraLabel7.Text = "To move a volume:"
        '
        'UltraLabel3
        '
        Appearance18.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Appearance = Appearance18
        Me.UltraLabel3.Location = New System.Drawing.Point(22, 70)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(141, 41)
        Me.UltraLabel3.TabIndex = 4
        Me.UltraLabel3.Text = "Drag the slider to the desired width, then click Next to continue."
        '
        'UltraLabel2
        '
        Appearance19.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Appearance = Appearance19
        Me.UltraLabel2.Location = New System.Drawing.Point(22, 38)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(147, 26)
        Me.UltraLabel2.TabIndex = 3
        Me.UltraLabel2.Text = "Select the Expand option."
        '
        'UltraLabel1
        '
        Appearance20.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Appearance = Appearance20
        Me.UltraLabel1.Location = New System.Drawing.Point(22, 17)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(144, 15)
        Me.UltraLabel1.TabIndex = 2
        Me.UltraLabel1.Text = "Right-click on a volume."
        '
        'lblManagePartitionsGroup
        '
        Appearance21.BackColor = System.Drawing.Color.Transparent
        Me.lblManagePartitionsGroup.Appearance = Appearance21
        Me.lblManagePartitionsGroup.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManagePartitionsGroup.Location = New System.Drawing.Point(0, 0)
        Me.lblManagePartitionsGroup.Name = "lblManagePartitionsGroup"
        Me.lblManagePartitionsGroup.Size = New System.Drawing.Size(163, 15)
        Me.lblManagePartitionsGroup.TabIndex = 1
        Me.lblManagePartitionsGroup.Text = "To expand a volume:"
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        Me.UltraExplorerBarContainerControl1.Size = New System.Drawing.Size(163, 255)
        Me.UltraExplorerBarContainerControl1.TabIndex = 5
        Me.UltraExplorerBarContainerControl1.Visible = False
        '
        'uebcHelp
        '
        Me.uebcHelp.Controls.Add(Me.lblHelpGroup)
        Me.uebcHelp.Location = New System.Drawing.Point(6, 136)
        Me.uebcHelp.Name = "uebcHelp"
        Me.uebcHelp.Size = New System.Drawing.Size(163, 255)
        Me.uebcHelp.TabIndex = 4
        '
        'lblHelpGroup
        '
        Appearance22.BackColor = System.Drawing.Color.Transparent
        Me.lblHelpGroup.Appearance = Appearance22
        Me.lblHelpGroup.Location = New System.Drawing.Point(0, 1)
        Me.lblHelpGroup.Name = "lblHelpGroup"
        Me.lblHelpGroup.Size = New System.Drawing.Size(163, 279)
        Me.lblHelpGroup.TabIndex = 2
        Me.lblHelpGroup.Text = "Read the manual, visit the SOLROTIA website, or view application information."
        '
        'pnlProgressBox
        '
        Me.pnlProgressBox.BackgroundImage = CType(resources.GetObject("pnlProgressBox.BackgroundImage"), System.Drawing.Image)
        Me.pnlProgressBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlProgressBox.Controls.Add(Me.lblProgressStatus)
        Me.pnlProgressBox.Controls.Add(Me.pnlConfirmCancel)
        Me.pnlProgressBox.Controls.Add(Me.pbProgress)
        Me.pnlProgressBox.Controls.Add(Me.lblProgressHeader)
        Me.pnlProgressBox.Controls.Add(Me.picProgressWatermark)
        Me.pnlProgressBox.Location = New System.Drawing.Point(79, 32)
        Me.pnlProgressBox.Name = "pnlProgressBox"
        Me.pnlProgressBox.Size = New System.Drawing.Size(360, 332)
        Me.pnlProgressBox.TabIndex = 26
        '
        'lblProgressStatus
        '
        Appearance23.BackColor = System.Drawing.Color.Transparent
        Appearance23.FontData.Name = "Verdana"
        Appearance23.FontData.SizeInPoints = 9.0!
        Appearance23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Appearance23.TextHAlignAsString = "Center"
        Me.lblProgressStatus.Appearance = Appearance23
        Me.lblProgressStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgressStatus.Location = New System.Drawing.Point(3, 302)
        Me.lblProgressStatus.Name = "lblProgressStatus"
        Me.lblProgressStatus.Size = New System.Drawing.Size(354, 24)
        Me.lblProgressStatus.TabIndex = 2
        '
        'pnlConfirmCancel
        '
        Me.pnlConfirmCancel.BackgroundImage = CType(resources.GetObject("pnlConfirmCancel.BackgroundImage"), System.Drawing.Image)
        Me.pnlConfirmCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlConfirmCancel.Controls.Add(Me.btnCancelNo)
        Me.pnlConfirmCancel.Controls.Add(Me.btnCancelYes)
        Me.pnlConfirmCancel.Controls.Add(Me.lblConfirmCancel)
        Me.pnlConfirmCancel.Location = New System.Drawing.Point(DISK_GROUPBOX_SPACING, 119)
        Me.pnlConfirmCancel.Name = "pnlConfirmCancel"
        Me.pnlConfirmCancel.Size = New System.Drawing.Size(313, 162)
        Me.pnlConfirmCancel.TabIndex = 27
        Me.pnlConfirmCancel.Visible = False
        '
        'btnCancelNo
        '
        Me.btnCancelNo.AcceptsFocus = False
        Appearance24.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance24.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom20Bright
        Appearance24.BorderColor = System.Drawing.Color.Black
        Appearance24.ForeColor = System.Drawing.Color.White
        Appearance24.ForeColorDisabled = System.Drawing.Color.White
        Me.btnCancelNo.Appearance = Appearance24
        Me.btnCancelNo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.btnCancelNo.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance25.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnCancelNo.HotTrackAppearance = Appearance25
        Me.btnCancelNo.Location = New System.Drawing.Point(167, 106)
        Me.btnCancelNo.Name = "btnCancelNo"
        Appearance26.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnCancelNo.PressedAppearance = Appearance26
        Me.btnCancelNo.Size = New System.Drawing.Size(68, 35)
        Me.btnCancelNo.TabIndex = 8
        Me.btnCancelNo.Text = "No"
        UltraToolTipInfo1.ToolTipText = "Back to overview"
        Me.ToolTipManager.SetUltraToolTip(Me.btnCancelNo, UltraToolTipInfo1)
        Me.btnCancelNo.UseAppStyling = False
        Me.btnCancelNo.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnCancelNo.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnCancelYes
        '
        Me.btnCancelYes.AcceptsFocus = False
        Appearance27.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance27.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom50
        Appearance27.BorderColor = System.Drawing.Color.Black
        Appearance27.ForeColor = System.Drawing.Color.White
        Appearance27.ForeColorDisabled = System.Drawing.Color.White
        Me.btnCancelYes.Appearance = Appearance27
        Me.btnCancelYes.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.btnCancelYes.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance28.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnCancelYes.HotTrackAppearance = Appearance28
        Me.btnCancelYes.Location = New System.Drawing.Point(77, 106)
        Me.btnCancelYes.Name = "btnCancelYes"
        Appearance29.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnCancelYes.PressedAppearance = Appearance29
        Me.btnCancelYes.Size = New System.Drawing.Size(68, 35)
        Me.btnCancelYes.TabIndex = 7
        Me.btnCancelYes.Text = "Yes"
        UltraToolTipInfo2.ToolTipText = "Manage partitions"
        Me.ToolTipManager.SetUltraToolTip(Me.btnCancelYes, UltraToolTipInfo2)
        Me.btnCancelYes.UseAppStyling = False
        Me.btnCancelYes.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnCancelYes.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblConfirmCancel
        '
        Appearance30.BackColor = System.Drawing.Color.Transparent
        Appearance30.FontData.Name = "Verdana"
        Appearance30.FontData.SizeInPoints = 9.0!
        Appearance30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblConfirmCancel.Appearance = Appearance30
        Me.lblConfirmCancel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmCancel.Location = New System.Drawing.Point(46, 42)
        Me.lblConfirmCancel.Name = "lblConfirmCancel"
        Me.lblConfirmCancel.Size = New System.Drawing.Size(245, 33)
        Me.lblConfirmCancel.TabIndex = 0
        Me.lblConfirmCancel.Text = "Are you sure you want to cancel?"
        '
        'pbProgress
        '
        Appearance31.BackColor = System.Drawing.Color.White
        Appearance31.FontData.BoldAsString = "True"
        Appearance31.FontData.Name = "Verdana"
        Me.pbProgress.Appearance = Appearance31
        Me.pbProgress.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Appearance32.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance32.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalWithGlassLeft50
        Me.pbProgress.FillAppearance = Appearance32
        Me.pbProgress.Location = New System.Drawing.Point(80, 276)
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New System.Drawing.Size(209, 23)
        Me.pbProgress.Style = Infragistics.Win.UltraWinProgressBar.ProgressBarStyle.Continuous
        Me.pbProgress.TabIndex = 0
        Me.pbProgress.Text = "[Formatted]"
        Me.pbProgress.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblProgressHeader
        '
        Appearance33.BackColor = System.Drawing.Color.Transparent
        Appearance33.FontData.Name = "Verdana"
        Appearance33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Appearance33.TextHAlignAsString = "Center"
        Me.lblProgressHeader.Appearance = Appearance33
        Me.lblProgressHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgressHeader.Location = New System.Drawing.Point(3, 12)
        Me.lblProgressHeader.Name = "lblProgressHeader"
        Me.lblProgressHeader.Size = New System.Drawing.Size(354, 24)
        Me.lblProgressHeader.TabIndex = 1
        Me.lblProgressHeader.Text = "Migrating Your Data..."
        '
        'picProgressWatermark
        '
        Appearance34.AlphaLevel = CType(DISK_GROUPBOX_SPACING, Short)
        Appearance34.BorderColor = System.Drawing.Color.Black
        Me.picProgressWatermark.Appearance = Appearance34
        Me.picProgressWatermark.BackColor = System.Drawing.Color.Transparent
        Me.picProgressWatermark.BorderShadowColor = System.Drawing.Color.Empty
        Me.picProgressWatermark.Image = CType(resources.GetObject("picProgressWatermark.Image"), Object)
        Me.picProgressWatermark.Location = New System.Drawing.Point(92, 55)
        Me.picProgressWatermark.Name = "picProgressWatermark"
        Me.picProgressWatermark.ScaleImage = Infragistics.Win.ScaleImage.Always
        Me.picProgressWatermark.Size = New System.Drawing.Size(204, 188)
        Me.picProgressWatermark.TabIndex = 27
        '
        'ebExplorer
        '
        Me.ebExplorer.AnimationSpeed = Infragistics.Win.UltraWinExplorerBar.AnimationSpeed.Slow
        Appearance35.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance35.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance35.BorderColor = System.Drawing.Color.Black
        Appearance35.BorderColor2 = System.Drawing.Color.Black
        Appearance35.ForeColor = System.Drawing.Color.White
        Appearance35.ForeColorDisabled = System.Drawing.Color.White
        Appearance35.StyleLibraryName = "LucidDream"
        Appearance35.TextHAlignAsString = "Left"
        Me.ebExplorer.Appearance = Appearance35
        Me.ebExplorer.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Me.ebExplorer.Controls.Add(Me.uebcCopyDrive)
        Me.ebExplorer.Controls.Add(Me.uebcManagePartitions)
        Me.ebExplorer.Controls.Add(Me.uebcOverview)
        Me.ebExplorer.Controls.Add(Me.uebcHelp)
        Me.ebExplorer.Controls.Add(Me.UltraExplorerBarContainerControl1)
        Me.ebExplorer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UltraExplorerBarGroup1.Container = Me.uebcOverview
        UltraExplorerBarGroup1.Key = "PanelHomeScreen"
        UltraExplorerBarGroup1.Text = "Overview"
        UltraExplorerBarGroup2.Container = Me.uebcCopyDrive
        UltraExplorerBarGroup2.Key = "PanelCopyDrive"
        UltraExplorerBarGroup2.Text = "Copy Drive"
        UltraExplorerBarGroup3.Container = Me.uebcManagePartitions
        UltraExplorerBarGroup3.Key = "PanelManagePartitions"
        UltraExplorerBarGroup3.Text = "Manage Partitions"
        UltraExplorerBarGroup4.Container = Me.UltraExplorerBarContainerControl1
        UltraExplorerBarGroup4.Key = "PanelTutorial"
        UltraExplorerBarGroup4.Text = "View Tutorial"
        UltraExplorerBarGroup5.Container = Me.uebcHelp
        UltraExplorerBarGroup5.Key = "PanelHelp"
        UltraExplorerBarGroup5.Text = "Help"
        Me.ebExplorer.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2, UltraExplorerBarGroup3, UltraExplorerBarGroup4, UltraExplorerBarGroup5})
        Me.ebExplorer.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.ebExplorer.Location = New System.Drawing.Point(0, 0)
        Me.ebExplorer.Name = "ebExplorer"
        Me.ebExplorer.NavigationAllowGroupReorder = False
        Me.ebExplorer.ShowDefaultContextMenu = False
        Me.ebExplorer.Size = New System.Drawing.Size(175, 397)
        Me.ebExplorer.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.ExplorerBar
        Me.ebExplorer.TabIndex = 0
        Me.ebExplorer.UseAppStyling = False
        Me.ebExplorer.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.ebExplorer.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2007
        '
        'PanelHomeScreen
        '
        Me.PanelHomeScreen.BackColor = System.Drawing.Color.White
        Me.PanelHomeScreen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelHomeScreen.Controls.Add(Me.pnlMainMenuItems)
        Me.PanelHomeScreen.Controls.Add(Me.lblEzMigrationHeader)
        Me.PanelHomeScreen.Controls.Add(Me.picEzMigrationLogo)
        Me.PanelHomeScreen.Controls.Add(Me.pnlPromptToProceed)
        Me.PanelHomeScreen.Location = New System.Drawing.Point(175, 0)
        Me.PanelHomeScreen.Name = "PanelHomeScreen"
        Me.PanelHomeScreen.Size = New System.Drawing.Size(493, 398)
        Me.PanelHomeScreen.TabIndex = 1
        '
        'pnlMainMenuItems
        '
        Me.pnlMainMenuItems.BackgroundImage = CType(resources.GetObject("pnlMainMenuItems.BackgroundImage"), System.Drawing.Image)
        Me.pnlMainMenuItems.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMainMenuItems.Controls.Add(Me.picManagePartitions)
        Me.pnlMainMenuItems.Controls.Add(Me.picCopyDrive)
        Me.pnlMainMenuItems.Controls.Add(Me.lblManagePartitionsFooter)
        Me.pnlMainMenuItems.Controls.Add(Me.lblManagePartitionsHeader)
        Me.pnlMainMenuItems.Controls.Add(Me.lblCopyDriveFooter)
        Me.pnlMainMenuItems.Controls.Add(Me.lblCopyDriveHeader)
        Me.pnlMainMenuItems.Location = New System.Drawing.Point(19, 139)
        Me.pnlMainMenuItems.Name = "pnlMainMenuItems"
        Me.pnlMainMenuItems.Size = New System.Drawing.Size(461, 210)
        Me.pnlMainMenuItems.TabIndex = VOLUME_HEADER_HEIGHT
        '
        'picManagePartitions
        '
        Appearance36.BorderColor = System.Drawing.Color.Black
        Me.picManagePartitions.Appearance = Appearance36
        Me.picManagePartitions.BackColor = System.Drawing.Color.Transparent
        Me.picManagePartitions.BorderShadowColor = System.Drawing.Color.Empty
        Me.picManagePartitions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picManagePartitions.Image = CType(resources.GetObject("picManagePartitions.Image"), Object)
        Me.picManagePartitions.Location = New System.Drawing.Point(22, 116)
        Me.picManagePartitions.Name = "picManagePartitions"
        Me.picManagePartitions.ScaleImage = Infragistics.Win.ScaleImage.Always
        Me.picManagePartitions.Size = New System.Drawing.Size(64, 64)
        Me.picManagePartitions.TabIndex = 21
        '
        'picCopyDrive
        '
        Appearance37.BorderColor = System.Drawing.Color.Black
        Me.picCopyDrive.Appearance = Appearance37
        Me.picCopyDrive.BackColor = System.Drawing.Color.Transparent
        Me.picCopyDrive.BorderShadowColor = System.Drawing.Color.Empty
        Me.picCopyDrive.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopyDrive.Image = CType(resources.GetObject("picCopyDrive.Image"), Object)
        Me.picCopyDrive.Location = New System.Drawing.Point(22, 22)
        Me.picCopyDrive.Name = "picCopyDrive"
        Me.picCopyDrive.ScaleImage = Infragistics.Win.ScaleImage.Always
        Me.picCopyDrive.Size = New System.Drawing.Size(64, 64)
        Me.picCopyDrive.TabIndex = DISK_GROUPBOX_SPACING
        '
        'lblManagePartitionsFooter
        '
        Appearance38.BackColor = System.Drawing.Color.Transparent
        Appearance38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblManagePartitionsFooter.Appearance = Appearance38
        Me.lblManagePartitionsFooter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblManagePartitionsFooter.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManagePartitionsFooter.Location = New System.Drawing.Point(102, 152)
        Me.lblManagePartitionsFooter.Name = "lblManagePartitionsFooter"
        Me.lblManagePartitionsFooter.Size = New System.Drawing.Size(342, 28)
        Me.lblManagePartitionsFooter.TabIndex = 19
        Me.lblManagePartitionsFooter.Text = "Expand and rearrange partitions on your drive."
        '
        'lblManagePartitionsHeader
        '
        Appearance39.BackColor = System.Drawing.Color.Transparent
        Appearance39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblManagePartitionsHeader.Appearance = Appearance39
        Me.lblManagePartitionsHeader.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblManagePartitionsHeader.Font = New System.Drawing.Font("Verdana", 13.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManagePartitionsHeader.Location = New System.Drawing.Point(100, 126)
        Me.lblManagePartitionsHeader.Name = "lblManagePartitionsHeader"
        Me.lblManagePartitionsHeader.Size = New System.Drawing.Size(196, 28)
        Me.lblManagePartitionsHeader.TabIndex = 18
        Me.lblManagePartitionsHeader.Text = "Manage Partitions"
        '
        'lblCopyDriveFooter
        '
        Appearance40.BackColor = System.Drawing.Color.Transparent
        Appearance40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblCopyDriveFooter.Appearance = Appearance40
        Me.lblCopyDriveFooter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCopyDriveFooter.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyDriveFooter.Location = New System.Drawing.Point(102, 58)
        Me.lblCopyDriveFooter.Name = "lblCopyDriveFooter"
        Me.lblCopyDriveFooter.Size = New System.Drawing.Size(342, 28)
        Me.lblCopyDriveFooter.TabIndex = 15
        Me.lblCopyDriveFooter.Text = "Move data from an old drive to a new, larger drive."
        '
        'lblCopyDriveHeader
        '
        Appearance41.BackColor = System.Drawing.Color.Transparent
        Appearance41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblCopyDriveHeader.Appearance = Appearance41
        Me.lblCopyDriveHeader.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCopyDriveHeader.Font = New System.Drawing.Font("Verdana", 13.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyDriveHeader.Location = New System.Drawing.Point(101, 32)
        Me.lblCopyDriveHeader.Name = "lblCopyDriveHeader"
        Me.lblCopyDriveHeader.Size = New System.Drawing.Size(154, 28)
        Me.lblCopyDriveHeader.TabIndex = VOLUME_HEADER_HEIGHT
        Me.lblCopyDriveHeader.Text = "Copy Drive"
        '
        'lblEzMigrationHeader
        '
        Appearance42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblEzMigrationHeader.Appearance = Appearance42
        Me.lblEzMigrationHeader.Font = New System.Drawing.Font("Verdana", 13.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEzMigrationHeader.Location = New System.Drawing.Point(136, 42)
        Me.lblEzMigrationHeader.Name = "lblEzMigrationHeader"
        Me.lblEzMigrationHeader.Size = New System.Drawing.Size(336, 56)
        Me.lblEzMigrationHeader.TabIndex = 10
        Me.lblEzMigrationHeader.Text = "Use these Ez tools to migrate your data!"
        '
        'picEzMigrationLogo
        '
        Appearance43.BorderColor = System.Drawing.Color.Black
        Me.picEzMigrationLogo.Appearance = Appearance43
        Me.picEzMigrationLogo.BackColor = System.Drawing.Color.Transparent
        Me.picEzMigrationLogo.BorderShadowColor = System.Drawing.Color.Empty
        Me.picEzMigrationLogo.Image = CType(resources.GetObject("picEzMigrationLogo.Image"), Object)
        Me.picEzMigrationLogo.Location = New System.Drawing.Point(21, VOLUME_HEADER_HEIGHT)
        Me.picEzMigrationLogo.Name = "picEzMigrationLogo"
        Me.picEzMigrationLogo.ScaleImage = Infragistics.Win.ScaleImage.Always
        Me.picEzMigrationLogo.Size = New System.Drawing.Size(111, 103)
        Me.picEzMigrationLogo.TabIndex = 9
        '
        'pnlPromptToProceed
        '
        Me.pnlPromptToProceed.BackgroundImage = CType(resources.GetObject("pnlPromptToProceed.BackgroundImage"), System.Drawing.Image)
        Me.pnlPromptToProceed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlPromptToProceed.Controls.Add(Me.btnPromptToProceedNo)
        Me.pnlPromptToProceed.Controls.Add(Me.btnPromptToProceedYes)
        Me.pnlPromptToProceed.Controls.Add(Me.lblPromptToProceed)
        Me.pnlPromptToProceed.Location = New System.Drawing.Point(89, 159)
        Me.pnlPromptToProceed.Name = "pnlPromptToProceed"
        Me.pnlPromptToProceed.Size = New System.Drawing.Size(313, 120)
        Me.pnlPromptToProceed.TabIndex = 25
        '
        'btnPromptToProceedNo
        '
        Me.btnPromptToProceedNo.AcceptsFocus = False
        Appearance44.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance44.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance44.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom20Bright
        Appearance44.BorderColor = System.Drawing.Color.Black
        Appearance44.ForeColor = System.Drawing.Color.White
        Appearance44.ForeColorDisabled = System.Drawing.Color.White
        Me.btnPromptToProceedNo.Appearance = Appearance44
        Me.btnPromptToProceedNo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.btnPromptToProceedNo.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance45.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnPromptToProceedNo.HotTrackAppearance = Appearance45
        Me.btnPromptToProceedNo.Location = New System.Drawing.Point(167, 78)
        Me.btnPromptToProceedNo.Name = "btnPromptToProceedNo"
        Appearance46.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnPromptToProceedNo.PressedAppearance = Appearance46
        Me.btnPromptToProceedNo.Size = New System.Drawing.Size(68, 35)
        Me.btnPromptToProceedNo.TabIndex = 8
        Me.btnPromptToProceedNo.Text = "No"
        UltraToolTipInfo3.ToolTipText = "Back to overview"
        Me.ToolTipManager.SetUltraToolTip(Me.btnPromptToProceedNo, UltraToolTipInfo3)
        Me.btnPromptToProceedNo.UseAppStyling = False
        Me.btnPromptToProceedNo.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnPromptToProceedNo.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnPromptToProceedYes
        '
        Me.btnPromptToProceedYes.AcceptsFocus = False
        Appearance47.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance47.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom50
        Appearance47.BorderColor = System.Drawing.Color.Black
        Appearance47.ForeColor = System.Drawing.Color.White
        Appearance47.ForeColorDisabled = System.Drawing.Color.White
        Me.btnPromptToProceedYes.Appearance = Appearance47
        Me.btnPromptToProceedYes.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.btnPromptToProceedYes.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance48.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnPromptToProceedYes.HotTrackAppearance = Appearance48
        Me.btnPromptToProceedYes.Location = New System.Drawing.Point(77, 78)
        Me.btnPromptToProceedYes.Name = "btnPromptToProceedYes"
        Appearance49.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnPromptToProceedYes.PressedAppearance = Appearance49
        Me.btnPromptToProceedYes.Size = New System.Drawing.Size(68, 35)
        Me.btnPromptToProceedYes.TabIndex = 7
        Me.btnPromptToProceedYes.Text = "Yes"
        UltraToolTipInfo4.ToolTipText = "Manage partitions"
        Me.ToolTipManager.SetUltraToolTip(Me.btnPromptToProceedYes, UltraToolTipInfo4)
        Me.btnPromptToProceedYes.UseAppStyling = False
        Me.btnPromptToProceedYes.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnPromptToProceedYes.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblPromptToProceed
        '
        Appearance50.BackColor = System.Drawing.Color.Transparent
        Appearance50.FontData.Name = "Verdana"
        Appearance50.FontData.SizeInPoints = 9.0!
        Appearance50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblPromptToProceed.Appearance = Appearance50
        Me.lblPromptToProceed.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPromptToProceed.Location = New System.Drawing.Point(32, 16)
        Me.lblPromptToProceed.Name = "lblPromptToProceed"
        Me.lblPromptToProceed.Size = New System.Drawing.Size(267, 65)
        Me.lblPromptToProceed.TabIndex = 0
        Me.lblPromptToProceed.Text = "Would you like to manage the partitions on your target drive now?"
        '
        'btnCancel
        '
        Me.btnCancel.AcceptsFocus = False
        Appearance51.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance51.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance51.BorderColor = System.Drawing.Color.Black
        Appearance51.ForeColor = System.Drawing.Color.White
        Appearance51.ForeColorDisabled = System.Drawing.Color.White
        Me.btnCancel.Appearance = Appearance51
        Me.btnCancel.ButtonStyle = CType(DISK_GROUPBOX_SPACING, Infragistics.Win.UIElementButtonStyle)
        Me.btnCancel.Font = New System.Drawing.Font("Verdana", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance52.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnCancel.HotTrackAppearance = Appearance52
        Me.btnCancel.Location = New System.Drawing.Point(512, 405)
        Me.btnCancel.Name = "btnCancel"
        Appearance53.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnCancel.PressedAppearance = Appearance53
        Me.btnCancel.Size = New System.Drawing.Size(68, 35)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "▪"
        UltraToolTipInfo5.ToolTipText = "Cancel"
        Me.ToolTipManager.SetUltraToolTip(Me.btnCancel, UltraToolTipInfo5)
        Me.btnCancel.UseAppStyling = False
        Me.btnCancel.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnForward
        '
        Me.btnForward.AcceptsFocus = False
        Appearance54.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance54.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance54.BorderColor = System.Drawing.Color.Black
        Appearance54.ForeColor = System.Drawing.Color.White
        Appearance54.ForeColorDisabled = System.Drawing.Color.White
        Me.btnForward.Appearance = Appearance54
        Me.btnForward.ButtonStyle = CType(DISK_GROUPBOX_SPACING, Infragistics.Win.UIElementButtonStyle)
        Me.btnForward.Font = New System.Drawing.Font("Verdana", 17.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance55.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnForward.HotTrackAppearance = Appearance55
        Me.btnForward.Location = New System.Drawing.Point(586, 405)
        Me.btnForward.Name = "btnForward"
        Appearance56.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnForward.PressedAppearance = Appearance56
        Me.btnForward.Size = New System.Drawing.Size(68, 35)
        Me.btnForward.TabIndex = 5
        Me.btnForward.Text = ">"
        UltraToolTipInfo6.ToolTipText = "Next"
        Me.ToolTipManager.SetUltraToolTip(Me.btnForward, UltraToolTipInfo6)
        Me.btnForward.UseAppStyling = False
        Me.btnForward.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnForward.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnBack
        '
        Me.btnBack.AcceptsFocus = False
        Appearance57.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance57.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance57.BorderColor = System.Drawing.Color.Black
        Appearance57.ForeColor = System.Drawing.Color.White
        Appearance57.ForeColorDisabled = System.Drawing.Color.White
        Me.btnBack.Appearance = Appearance57
        Me.btnBack.ButtonStyle = CType(DISK_GROUPBOX_SPACING, Infragistics.Win.UIElementButtonStyle)
        Me.btnBack.Font = New System.Drawing.Font("Verdana", 17.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance58.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnBack.HotTrackAppearance = Appearance58
        Me.btnBack.Location = New System.Drawing.Point(438, 405)
        Me.btnBack.Name = "btnBack"
        Appearance59.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnBack.PressedAppearance = Appearance59
        Me.btnBack.Size = New System.Drawing.Size(68, 35)
        Me.btnBack.TabIndex = 6
        Me.btnBack.Text = "<"
        UltraToolTipInfo7.ToolTipText = "Back"
        Me.ToolTipManager.SetUltraToolTip(Me.btnBack, UltraToolTipInfo7)
        Me.btnBack.UseAppStyling = False
        Me.btnBack.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnBack.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblBackBar
        '
        Me.lblBackBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance60.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance60.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance60.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance60.BorderColor = System.Drawing.Color.Black
        Appearance60.BorderColor2 = System.Drawing.Color.Black
        Me.lblBackBar.Appearance = Appearance60
        Me.lblBackBar.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Me.lblBackBar.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.None
        Me.lblBackBar.Location = New System.Drawing.Point(0, 397)
        Me.lblBackBar.Name = "lblBackBar"
        Me.lblBackBar.Size = New System.Drawing.Size(668, 49)
        Me.lblBackBar.TabIndex = 7
        Me.lblBackBar.UseAppStyling = False
        '
        'PanelCopyDrive
        '
        Me.PanelCopyDrive.AutoSize = True
        Me.PanelCopyDrive.BackColor = System.Drawing.Color.White
        Me.PanelCopyDrive.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PanelCopyDrive.Controls.Add(Me.lblClickDragNotice)
        Me.PanelCopyDrive.Controls.Add(Me.lblMyComputer)
        Me.PanelCopyDrive.Controls.Add(Me.lblTargetDrive)
        Me.PanelCopyDrive.Controls.Add(Me.lblSourceDrive)
        Me.PanelCopyDrive.Controls.Add(Me.pnlDiskSlotBox)
        Me.PanelCopyDrive.Controls.Add(Me.pnlDiskDriveBox)
        Me.PanelCopyDrive.Controls.Add(Me.pnlCopyDriveConfirmation)
        Me.PanelCopyDrive.Location = New System.Drawing.Point(175, 0)
        Me.PanelCopyDrive.Name = "PanelCopyDrive"
        Me.PanelCopyDrive.Size = New System.Drawing.Size(493, 397)
        Me.PanelCopyDrive.TabIndex = 8
        '
        'lblClickDragNotice
        '
        Appearance61.BackColor = System.Drawing.Color.Transparent
        Appearance61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Appearance61.TextHAlignAsString = "Center"
        Me.lblClickDragNotice.Appearance = Appearance61
        Me.lblClickDragNotice.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClickDragNotice.Location = New System.Drawing.Point(65, 179)
        Me.lblClickDragNotice.Name = "lblClickDragNotice"
        Me.lblClickDragNotice.Size = New System.Drawing.Size(379, VOLUME_HEADER_HEIGHT)
        Me.lblClickDragNotice.TabIndex = 21
        Me.lblClickDragNotice.Text = "Click and drag your selections to the boxes below."
        '
        'lblMyComputer
        '
        Appearance62.BackColor = System.Drawing.Color.Transparent
        Appearance62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblMyComputer.Appearance = Appearance62
        Me.lblMyComputer.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMyComputer.Location = New System.Drawing.Point(33, 15)
        Me.lblMyComputer.Name = "lblMyComputer"
        Me.lblMyComputer.Size = New System.Drawing.Size(191, VOLUME_HEADER_HEIGHT)
        Me.lblMyComputer.TabIndex = DISK_GROUPBOX_SPACING
        Me.lblMyComputer.Text = "My Computer"
        '
        'lblTargetDrive
        '
        Appearance63.BackColor = System.Drawing.Color.Transparent
        Appearance63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblTargetDrive.Appearance = Appearance63
        Me.lblTargetDrive.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTargetDrive.Location = New System.Drawing.Point(340, 219)
        Me.lblTargetDrive.Name = "lblTargetDrive"
        Me.lblTargetDrive.Size = New System.Drawing.Size(135, VOLUME_HEADER_HEIGHT)
        Me.lblTargetDrive.TabIndex = 19
        Me.lblTargetDrive.Text = "Target Drive"
        '
        'lblSourceDrive
        '
        Appearance64.BackColor = System.Drawing.Color.Transparent
        Appearance64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSourceDrive.Appearance = Appearance64
        Me.lblSourceDrive.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSourceDrive.Location = New System.Drawing.Point(52, 219)
        Me.lblSourceDrive.Name = "lblSourceDrive"
        Me.lblSourceDrive.Size = New System.Drawing.Size(100, VOLUME_HEADER_HEIGHT)
        Me.lblSourceDrive.TabIndex = 18
        Me.lblSourceDrive.Text = "Source Drive"
        '
        'pnlDiskSlotBox
        '
        Me.pnlDiskSlotBox.BackgroundImage = CType(resources.GetObject("pnlDiskSlotBox.BackgroundImage"), System.Drawing.Image)
        Me.pnlDiskSlotBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlDiskSlotBox.Controls.Add(Me.UltraPictureBox1)
        Me.pnlDiskSlotBox.Controls.Add(Me.lblArrow)
        Me.pnlDiskSlotBox.Controls.Add(Me.btnDestinationDisk)
        Me.pnlDiskSlotBox.Controls.Add(Me.btnSourceDisk)
        Me.pnlDiskSlotBox.Location = New System.Drawing.Point(8, 239)
        Me.pnlDiskSlotBox.Name = "pnlDiskSlotBox"
        Me.pnlDiskSlotBox.Size = New System.Drawing.Size(475, 136)
        Me.pnlDiskSlotBox.TabIndex = 16
        '
        'UltraPictureBox1
        '
        Me.UltraPictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.UltraPictureBox1.BorderShadowColor = System.Drawing.Color.Empty
        Me.UltraPictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UltraPictureBox1.Image = CType(resources.GetObject("UltraPictureBox1.Image"), Object)
        Me.UltraPictureBox1.Location = New System.Drawing.Point(186, 30)
        Me.UltraPictureBox1.Name = "UltraPictureBox1"
        Me.UltraPictureBox1.Size = New System.Drawing.Size(102, 86)
        Me.UltraPictureBox1.TabIndex = 28
        '
        'lblArrow
        '
        Appearance65.BackColor = System.Drawing.Color.Transparent
        Appearance65.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Appearance65.TextHAlignAsString = "Center"
        Appearance65.TextVAlignAsString = "Middle"
        Me.lblArrow.Appearance = Appearance65
        Me.lblArrow.Font = New System.Drawing.Font("Wingdings", 50.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArrow.Location = New System.Drawing.Point(186, 35)
        Me.lblArrow.Name = "lblArrow"
        Me.lblArrow.Size = New System.Drawing.Size(100, 81)
        Me.lblArrow.TabIndex = 1
        Me.lblArrow.Text = "à"
        '
        'btnDestinationDisk
        '
        Me.btnDestinationDisk.AcceptsFocus = False
        Me.btnDestinationDisk.AllowDrop = True
        Appearance66.BackColor = System.Drawing.Color.White
        Appearance66.FontData.Name = "Verdana"
        Appearance66.FontData.SizeInPoints = 8.5!
        Appearance66.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance66.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance66.TextVAlignAsString = "Middle"
        Me.btnDestinationDisk.Appearance = Appearance66
        Me.btnDestinationDisk.ButtonStyle = CType(DISK_GROUPBOX_SPACING, Infragistics.Win.UIElementButtonStyle)
        Me.btnDestinationDisk.ImageSize = New System.Drawing.Size(55, 40)
        Me.btnDestinationDisk.Location = New System.Drawing.Point(314, 9)
        Me.btnDestinationDisk.Name = "btnDestinationDisk"
        Me.btnDestinationDisk.Size = New System.Drawing.Size(134, 120)
        Me.btnDestinationDisk.TabIndex = 0
        Me.btnDestinationDisk.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnSourceDisk
        '
        Me.btnSourceDisk.AcceptsFocus = False
        Me.btnSourceDisk.AllowDrop = True
        Appearance67.BackColor = System.Drawing.Color.White
        Appearance67.FontData.Name = "Verdana"
        Appearance67.FontData.SizeInPoints = 8.5!
        Appearance67.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance67.ImageVAlign = Infragistics.Win.VAlign.Top
        Appearance67.TextVAlignAsString = "Middle"
        Me.btnSourceDisk.Appearance = Appearance67
        Me.btnSourceDisk.ButtonStyle = CType(DISK_GROUPBOX_SPACING, Infragistics.Win.UIElementButtonStyle)
        Me.btnSourceDisk.ImageSize = New System.Drawing.Size(55, 40)
        Me.btnSourceDisk.Location = New System.Drawing.Point(24, 9)
        Me.btnSourceDisk.Name = "btnSourceDisk"
        Me.btnSourceDisk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSourceDisk.Size = New System.Drawing.Size(134, 120)
        Me.btnSourceDisk.TabIndex = 0
        Me.btnSourceDisk.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'pnlDiskDriveBox
        '
        Me.pnlDiskDriveBox.BackgroundImage = CType(resources.GetObject("pnlDiskDriveBox.BackgroundImage"), System.Drawing.Image)
        Me.pnlDiskDriveBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlDiskDriveBox.Controls.Add(Me.pnlDiskDrives)
        Me.pnlDiskDriveBox.Location = New System.Drawing.Point(8, 35)
        Me.pnlDiskDriveBox.Name = "pnlDiskDriveBox"
        Me.pnlDiskDriveBox.Size = New System.Drawing.Size(475, 136)
        Me.pnlDiskDriveBox.TabIndex = 15
        '
        'pnlDiskDrives
        '
        Me.pnlDiskDrives.AutoScroll = True
        Me.pnlDiskDrives.BackColor = System.Drawing.Color.Transparent
        Me.pnlDiskDrives.Location = New System.Drawing.Point(12, 12)
        Me.pnlDiskDrives.Name = "pnlDiskDrives"
        Me.pnlDiskDrives.Size = New System.Drawing.Size(450, 110)
        Me.pnlDiskDrives.TabIndex = 5
        '
        'pnlCopyDriveConfirmation
        '
        Me.pnlCopyDriveConfirmation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlCopyDriveConfirmation.Controls.Add(Me.btnCopyDriveNo)
        Me.pnlCopyDriveConfirmation.Controls.Add(Me.btnCopyDriveYes)
        Me.pnlCopyDriveConfirmation.Controls.Add(Me.lblCopyDriveConfirmation)
        Me.pnlCopyDriveConfirmation.Controls.Add(Me.lblCopyDriveConfirmationBack)
        Me.pnlCopyDriveConfirmation.Location = New System.Drawing.Point(101, 248)
        Me.pnlCopyDriveConfirmation.Name = "pnlCopyDriveConfirmation"
        Me.pnlCopyDriveConfirmation.Size = New System.Drawing.Size(313, 120)
        Me.pnlCopyDriveConfirmation.TabIndex = 24
        Me.pnlCopyDriveConfirmation.Visible = False
        '
        'btnCopyDriveNo
        '
        Me.btnCopyDriveNo.AcceptsFocus = False
        Appearance68.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance68.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance68.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom20Bright
        Appearance68.BorderColor = System.Drawing.Color.Black
        Appearance68.ForeColor = System.Drawing.Color.White
        Appearance68.ForeColorDisabled = System.Drawing.Color.White
        Me.btnCopyDriveNo.Appearance = Appearance68
        Me.btnCopyDriveNo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.btnCopyDriveNo.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance69.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnCopyDriveNo.HotTrackAppearance = Appearance69
        Me.btnCopyDriveNo.Location = New System.Drawing.Point(167, 78)
        Me.btnCopyDriveNo.Name = "btnCopyDriveNo"
        Appearance70.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnCopyDriveNo.PressedAppearance = Appearance70
        Me.btnCopyDriveNo.Size = New System.Drawing.Size(68, 35)
        Me.btnCopyDriveNo.TabIndex = 8
        Me.btnCopyDriveNo.Text = "No"
        UltraToolTipInfo8.ToolTipText = "Back to drive selection"
        Me.ToolTipManager.SetUltraToolTip(Me.btnCopyDriveNo, UltraToolTipInfo8)
        Me.btnCopyDriveNo.UseAppStyling = False
        Me.btnCopyDriveNo.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnCopyDriveNo.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnCopyDriveYes
        '
        Me.btnCopyDriveYes.AcceptsFocus = False
        Appearance71.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance71.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance71.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom50
        Appearance71.BorderColor = System.Drawing.Color.Black
        Appearance71.ForeColor = System.Drawing.Color.White
        Appearance71.ForeColorDisabled = System.Drawing.Color.White
        Me.btnCopyDriveYes.Appearance = Appearance71
        Me.btnCopyDriveYes.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.btnCopyDriveYes.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance72.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnCopyDriveYes.HotTrackAppearance = Appearance72
        Me.btnCopyDriveYes.Location = New System.Drawing.Point(77, 78)
        Me.btnCopyDriveYes.Name = "btnCopyDriveYes"
        Appearance73.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnCopyDriveYes.PressedAppearance = Appearance73
        Me.btnCopyDriveYes.Size = New System.Drawing.Size(68, 35)
        Me.btnCopyDriveYes.TabIndex = 7
        Me.btnCopyDriveYes.Text = "Yes"
        UltraToolTipInfo9.ToolTipText = "Start copying data"
        Me.ToolTipManager.SetUltraToolTip(Me.btnCopyDriveYes, UltraToolTipInfo9)
        Me.btnCopyDriveYes.UseAppStyling = False
        Me.btnCopyDriveYes.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnCopyDriveYes.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblCopyDriveConfirmation
        '
        Appearance74.BackColor = System.Drawing.Color.Transparent
        Appearance74.FontData.Name = "Verdana"
        Appearance74.FontData.SizeInPoints = 10.0!
        Appearance74.ForeColor = System.Drawing.Color.Red
        Me.lblCopyDriveConfirmation.Appearance = Appearance74
        Me.lblCopyDriveConfirmation.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyDriveConfirmation.Location = New System.Drawing.Point(19, DISK_GROUPBOX_SPACING)
        Me.lblCopyDriveConfirmation.Name = "lblCopyDriveConfirmation"
        Me.lblCopyDriveConfirmation.Size = New System.Drawing.Size(291, 34)
        Me.lblCopyDriveConfirmation.TabIndex = 0
        Me.lblCopyDriveConfirmation.Text = "All data on the target drive will be REPLACED. Do you wish to continue?"
        '
        'lblCopyDriveConfirmationBack
        '
        Appearance75.BorderColor = System.Drawing.Color.Black
        Me.lblCopyDriveConfirmationBack.Appearance = Appearance75
        Me.lblCopyDriveConfirmationBack.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Me.lblCopyDriveConfirmationBack.Location = New System.Drawing.Point(0, 0)
        Me.lblCopyDriveConfirmationBack.Name = "lblCopyDriveConfirmationBack"
        Me.lblCopyDriveConfirmationBack.Size = New System.Drawing.Size(313, 120)
        Me.lblCopyDriveConfirmationBack.TabIndex = 9
        '
        'PanelProgress
        '
        Me.PanelProgress.BackColor = System.Drawing.Color.White
        Me.PanelProgress.Controls.Add(Me.TBFileInProgress)
        Me.PanelProgress.Controls.Add(Me.pnlProgressBox)
        Me.PanelProgress.Controls.Add(Me.lblProgressBack)
        Me.PanelProgress.Location = New System.Drawing.Point(175, 0)
        Me.PanelProgress.Name = "PanelProgress"
        Me.PanelProgress.Size = New System.Drawing.Size(493, 397)
        Me.PanelProgress.TabIndex = 21
        '
        'TBFileInProgress
        '
        Me.TBFileInProgress.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBFileInProgress.ForeColor = System.Drawing.Color.Green
        Me.TBFileInProgress.Location = New System.Drawing.Point(79, 366)
        Me.TBFileInProgress.Margin = New System.Windows.Forms.Padding(2)
        Me.TBFileInProgress.Name = "TBFileInProgress"
        Me.TBFileInProgress.Size = New System.Drawing.Size(361, 19)
        Me.TBFileInProgress.TabIndex = 27
        '
        'lblProgressBack
        '
        Appearance76.AlphaLevel = CType(112, Short)
        Appearance76.BackColor = System.Drawing.Color.Silver
        Appearance76.BackColor2 = System.Drawing.Color.Gray
        Appearance76.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Appearance76.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalWithGlassRight50
        Appearance76.ImageBackground = CType(resources.GetObject("Appearance51.ImageBackground"), System.Drawing.Image)
        Me.lblProgressBack.Appearance = Appearance76
        Me.lblProgressBack.Location = New System.Drawing.Point(0, VOLUME_HEADER_HEIGHT)
        Me.lblProgressBack.Name = "lblProgressBack"
        Me.lblProgressBack.Size = New System.Drawing.Size(489, 384)
        Me.lblProgressBack.TabIndex = 25
        '
        'DraggingTimer
        '
        Me.DraggingTimer.Interval = 1
        '
        'PanelManagePartitions
        '
        Me.PanelManagePartitions.BackColor = System.Drawing.Color.White
        Me.PanelManagePartitions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelManagePartitions.Controls.Add(Me.pnlDiskContainer)
        Me.PanelManagePartitions.Location = New System.Drawing.Point(175, 0)
        Me.PanelManagePartitions.Name = "PanelManagePartitions"
        Me.PanelManagePartitions.Size = New System.Drawing.Size(493, 397)
        Me.PanelManagePartitions.TabIndex = 22
        '
        'pnlDiskContainer
        '
        Me.pnlDiskContainer.AutoScroll = True
        Me.pnlDiskContainer.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlDiskContainer.BackgroundImage = CType(resources.GetObject("pnlDiskContainer.BackgroundImage"), System.Drawing.Image)
        Me.pnlDiskContainer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlDiskContainer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDiskContainer.Controls.Add(Me.pnlPartitionManagerContextMenu)
        Me.pnlDiskContainer.Controls.Add(Me.pbPartitionManager)
        Me.pnlDiskContainer.Controls.Add(Me.tbPartitionExpander)
        Me.pnlDiskContainer.Controls.Add(Me.grpDisk0)
        Me.pnlDiskContainer.Controls.Add(Me.pnlManagePartitionsConfirmation)
        Me.pnlDiskContainer.Location = New System.Drawing.Point(1, 0)
        Me.pnlDiskContainer.Name = "pnlDiskContainer"
        Me.pnlDiskContainer.Size = New System.Drawing.Size(493, 398)
        Me.pnlDiskContainer.TabIndex = 6
        '
        'pnlPartitionManagerContextMenu
        '
        Me.pnlPartitionManagerContextMenu.Controls.Add(Me.BtnMoveVolumeToTheLeft)
        Me.pnlPartitionManagerContextMenu.Controls.Add(Me.BtnMoveVolumeToTheRight)
        Me.pnlPartitionManagerContextMenu.Controls.Add(Me.btnCreateNewPartition)
        Me.pnlPartitionManagerContextMenu.Controls.Add(Me.btnConvertToNTFS)
        Me.pnlPartitionManagerContextMenu.Controls.Add(Me.btnExpandPartition)
        Me.pnlPartitionManagerContextMenu.Location = New System.Drawing.Point(289, 119)
        Me.pnlPartitionManagerContextMenu.Name = "pnlPartitionManagerContextMenu"
        Me.pnlPartitionManagerContextMenu.Size = New System.Drawing.Size(180, 134)
        Me.pnlPartitionManagerContextMenu.TabIndex = 3
        Me.pnlPartitionManagerContextMenu.Visible = False
        '
        'BtnMoveVolumeToTheLeft
        '
        Appearance77.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance77.BorderColor = System.Drawing.Color.Black
        Appearance77.ForeColor = System.Drawing.Color.White
        Me.BtnMoveVolumeToTheLeft.Appearance = Appearance77
        Me.BtnMoveVolumeToTheLeft.ButtonStyle = CType(DISK_GROUPBOX_SPACING, Infragistics.Win.UIElementButtonStyle)
        Me.BtnMoveVolumeToTheLeft.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance78.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.BtnMoveVolumeToTheLeft.HotTrackAppearance = Appearance78
        Me.BtnMoveVolumeToTheLeft.Location = New System.Drawing.Point(0, 106)
        Me.BtnMoveVolumeToTheLeft.Name = "BtnMoveVolumeToTheLeft"
        Appearance79.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.BtnMoveVolumeToTheLeft.PressedAppearance = Appearance79
        Me.BtnMoveVolumeToTheLeft.Size = New System.Drawing.Size(180, 26)
        Me.BtnMoveVolumeToTheLeft.TabIndex = 11
        Me.BtnMoveVolumeToTheLeft.Text = "Move Volume(Left )"
        Me.BtnMoveVolumeToTheLeft.UseAppStyling = False
        Me.BtnMoveVolumeToTheLeft.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'BtnMoveVolumeToTheRight
        '
        Appearance80.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance80.BorderColor = System.Drawing.Color.Black
        Appearance80.ForeColor = System.Drawing.Color.White
        Me.BtnMoveVolumeToTheRight.Appearance = Appearance80
        Me.BtnMoveVolumeToTheRight.ButtonStyle = CType(DISK_GROUPBOX_SPACING, Infragistics.Win.UIElementButtonStyle)
        Me.BtnMoveVolumeToTheRight.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance81.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.BtnMoveVolumeToTheRight.HotTrackAppearance = Appearance81
        Me.BtnMoveVolumeToTheRight.Location = New System.Drawing.Point(0, 81)
        Me.BtnMoveVolumeToTheRight.Name = "BtnMoveVolumeToTheRight"
        Appearance82.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.BtnMoveVolumeToTheRight.PressedAppearance = Appearance82
        Me.BtnMoveVolumeToTheRight.Size = New System.Drawing.Size(180, 26)
        Me.BtnMoveVolumeToTheRight.TabIndex = 10
        Me.BtnMoveVolumeToTheRight.Text = "Move Volume(Right)"
        Me.BtnMoveVolumeToTheRight.UseAppStyling = False
        Me.BtnMoveVolumeToTheRight.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnCreateNewPartition
        '
        Appearance83.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance83.BorderColor = System.Drawing.Color.Black
        Appearance83.ForeColor = System.Drawing.Color.White
        Me.btnCreateNewPartition.Appearance = Appearance83
        Me.btnCreateNewPartition.ButtonStyle = CType(DISK_GROUPBOX_SPACING, Infragistics.Win.UIElementButtonStyle)
        Me.btnCreateNewPartition.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance84.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnCreateNewPartition.HotTrackAppearance = Appearance84
        Me.btnCreateNewPartition.Location = New System.Drawing.Point(0, 53)
        Me.btnCreateNewPartition.Name = "btnCreateNewPartition"
        Appearance85.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnCreateNewPartition.PressedAppearance = Appearance85
        Me.btnCreateNewPartition.Size = New System.Drawing.Size(180, 27)
        Me.btnCreateNewPartition.TabIndex = 9
        Me.btnCreateNewPartition.Text = "Create New Partition"
        Me.btnCreateNewPartition.UseAppStyling = False
        Me.btnCreateNewPartition.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnConvertToNTFS
        '
        Appearance86.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance86.BorderColor = System.Drawing.Color.Black
        Appearance86.ForeColor = System.Drawing.Color.White
        Me.btnConvertToNTFS.Appearance = Appearance86
        Me.btnConvertToNTFS.ButtonStyle = CType(DISK_GROUPBOX_SPACING, Infragistics.Win.UIElementButtonStyle)
        Me.btnConvertToNTFS.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance87.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnConvertToNTFS.HotTrackAppearance = Appearance87
        Me.btnConvertToNTFS.Location = New System.Drawing.Point(0, 27)
        Me.btnConvertToNTFS.Name = "btnConvertToNTFS"
        Appearance88.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnConvertToNTFS.PressedAppearance = Appearance88
        Me.btnConvertToNTFS.Size = New System.Drawing.Size(180, 30)
        Me.btnConvertToNTFS.TabIndex = 8
        Me.btnConvertToNTFS.Text = "Convert to NTFS"
        Me.btnConvertToNTFS.UseAppStyling = False
        Me.btnConvertToNTFS.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnExpandPartition
        '
        Appearance89.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance89.BorderColor = System.Drawing.Color.Black
        Appearance89.ForeColor = System.Drawing.Color.White
        Me.btnExpandPartition.Appearance = Appearance89
        Me.btnExpandPartition.ButtonStyle = CType(DISK_GROUPBOX_SPACING, Infragistics.Win.UIElementButtonStyle)
        Me.btnExpandPartition.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance90.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnExpandPartition.HotTrackAppearance = Appearance90
        Me.btnExpandPartition.Location = New System.Drawing.Point(0, 0)
        Me.btnExpandPartition.Name = "btnExpandPartition"
        Appearance91.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnExpandPartition.PressedAppearance = Appearance91
        Me.btnExpandPartition.Size = New System.Drawing.Size(180, 27)
        Me.btnExpandPartition.TabIndex = 7
        Me.btnExpandPartition.Text = "Expand Partition"
        Me.btnExpandPartition.UseAppStyling = False
        Me.btnExpandPartition.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'pbPartitionManager
        '
        Appearance92.BackColor = System.Drawing.Color.White
        Appearance92.FontData.BoldAsString = "True"
        Appearance92.FontData.Name = "Verdana"
        Me.pbPartitionManager.Appearance = Appearance92
        Me.pbPartitionManager.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Appearance93.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance93.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance93.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalWithGlassLeft50
        Me.pbPartitionManager.FillAppearance = Appearance93
        Me.pbPartitionManager.Location = New System.Drawing.Point(DISK_GROUPBOX_X, 95)
        Me.pbPartitionManager.Name = "pbPartitionManager"
        Me.pbPartitionManager.Size = New System.Drawing.Size(405, 23)
        Me.pbPartitionManager.Style = Infragistics.Win.UltraWinProgressBar.ProgressBarStyle.Continuous
        Me.pbPartitionManager.TabIndex = 9
        Me.pbPartitionManager.Text = "[Formatted]"
        Me.pbPartitionManager.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.pbPartitionManager.Visible = False
        '
        'tbPartitionExpander
        '
        Me.tbPartitionExpander.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.tbPartitionExpander.LargeChange = 1
        Me.tbPartitionExpander.Location = New System.Drawing.Point(101, 362)
        Me.tbPartitionExpander.Maximum = 100
        Me.tbPartitionExpander.MaximumSize = New System.Drawing.Size(0, 30)
        Me.tbPartitionExpander.MinimumSize = New System.Drawing.Size(0, 25)
        Me.tbPartitionExpander.Name = "tbPartitionExpander"
        Me.tbPartitionExpander.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbPartitionExpander.RightToLeftLayout = True
        Me.tbPartitionExpander.Size = New System.Drawing.Size(0, 45)
        Me.tbPartitionExpander.TabIndex = 8
        Me.tbPartitionExpander.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbPartitionExpander.Visible = False
        '
        'grpDisk0
        '
        Me.grpDisk0.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.HeaderDoubleSolid
        Me.grpDisk0.Controls.Add(Me.grpContainerDisk0)
        Me.grpDisk0.ExpandedSize = New System.Drawing.Size(405, 84)
        Me.grpDisk0.ExpansionIndicator = Infragistics.Win.Misc.GroupBoxExpansionIndicator.Near
        Me.grpDisk0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance94.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance94.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(216, Byte), Integer))
        Appearance94.BackColorDisabled = System.Drawing.Color.WhiteSmoke
        Appearance94.BackColorDisabled2 = System.Drawing.Color.WhiteSmoke
        Me.grpDisk0.HeaderAppearance = Appearance94
        Me.grpDisk0.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.grpDisk0.Location = New System.Drawing.Point(DISK_GROUPBOX_X, 13)
        Me.grpDisk0.Name = "grpDisk0"
        Me.grpDisk0.Size = New System.Drawing.Size(405, 84)
        Me.grpDisk0.TabIndex = 7
        Me.grpDisk0.Text = " "
        Me.grpDisk0.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'grpContainerDisk0
        '
        Me.grpContainerDisk0.Controls.Add(Me.picDisk0)
        Me.grpContainerDisk0.Controls.Add(Me.pnlLayoutDisk0)
        Me.grpContainerDisk0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpContainerDisk0.Location = New System.Drawing.Point(3, 19)
        Me.grpContainerDisk0.Name = "grpContainerDisk0"
        Me.grpContainerDisk0.Size = New System.Drawing.Size(399, 62)
        Me.grpContainerDisk0.TabIndex = 0
        '
        'picDisk0
        '
        Me.picDisk0.BorderShadowColor = System.Drawing.Color.Empty
        Me.picDisk0.DefaultImage = CType(resources.GetObject("picDisk0.DefaultImage"), System.Drawing.Image)
        Me.picDisk0.Location = New System.Drawing.Point(3, 11)
        Me.picDisk0.Name = "picDisk0"
        Me.picDisk0.Size = New System.Drawing.Size(55, 40)
        Me.picDisk0.TabIndex = 2
        '
        'pnlLayoutDisk0
        '
        Me.pnlLayoutDisk0.BackColor = System.Drawing.Color.White
        Me.pnlLayoutDisk0.Location = New System.Drawing.Point(62, 3)
        Me.pnlLayoutDisk0.Name = "pnlLayoutDisk0"
        Me.pnlLayoutDisk0.Size = New System.Drawing.Size(335, 57)
        Me.pnlLayoutDisk0.TabIndex = 1
        '
        'pnlManagePartitionsConfirmation
        '
        Me.pnlManagePartitionsConfirmation.BackgroundImage = CType(resources.GetObject("pnlManagePartitionsConfirmation.BackgroundImage"), System.Drawing.Image)
        Me.pnlManagePartitionsConfirmation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlManagePartitionsConfirmation.Controls.Add(Me.btnManagePartitionsNo)
        Me.pnlManagePartitionsConfirmation.Controls.Add(Me.btnManagePartitionsYes)
        Me.pnlManagePartitionsConfirmation.Controls.Add(Me.lblManagePartitionsConfirmation)
        Me.pnlManagePartitionsConfirmation.Location = New System.Drawing.Point(51, 142)
        Me.pnlManagePartitionsConfirmation.Name = "pnlManagePartitionsConfirmation"
        Me.pnlManagePartitionsConfirmation.Size = New System.Drawing.Size(342, 185)
        Me.pnlManagePartitionsConfirmation.TabIndex = 25
        Me.pnlManagePartitionsConfirmation.Visible = False
        '
        'btnManagePartitionsNo
        '
        Me.btnManagePartitionsNo.AcceptsFocus = False
        Appearance95.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance95.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance95.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom20Bright
        Appearance95.BorderColor = System.Drawing.Color.Black
        Appearance95.ForeColor = System.Drawing.Color.White
        Appearance95.ForeColorDisabled = System.Drawing.Color.White
        Me.btnManagePartitionsNo.Appearance = Appearance95
        Me.btnManagePartitionsNo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.btnManagePartitionsNo.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance96.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnManagePartitionsNo.HotTrackAppearance = Appearance96
        Me.btnManagePartitionsNo.Location = New System.Drawing.Point(182, 135)
        Me.btnManagePartitionsNo.Name = "btnManagePartitionsNo"
        Appearance97.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnManagePartitionsNo.PressedAppearance = Appearance97
        Me.btnManagePartitionsNo.Size = New System.Drawing.Size(68, 35)
        Me.btnManagePartitionsNo.TabIndex = 8
        Me.btnManagePartitionsNo.Text = "No"
        Me.btnManagePartitionsNo.UseAppStyling = False
        Me.btnManagePartitionsNo.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnManagePartitionsNo.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnManagePartitionsYes
        '
        Me.btnManagePartitionsYes.AcceptsFocus = False
        Appearance98.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance98.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance98.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom50
        Appearance98.BorderColor = System.Drawing.Color.Black
        Appearance98.ForeColor = System.Drawing.Color.White
        Appearance98.ForeColorDisabled = System.Drawing.Color.White
        Me.btnManagePartitionsYes.Appearance = Appearance98
        Me.btnManagePartitionsYes.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.btnManagePartitionsYes.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance99.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnManagePartitionsYes.HotTrackAppearance = Appearance99
        Me.btnManagePartitionsYes.Location = New System.Drawing.Point(92, 135)
        Me.btnManagePartitionsYes.Name = "btnManagePartitionsYes"
        Appearance100.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnManagePartitionsYes.PressedAppearance = Appearance100
        Me.btnManagePartitionsYes.Size = New System.Drawing.Size(68, 35)
        Me.btnManagePartitionsYes.TabIndex = 7
        Me.btnManagePartitionsYes.Text = "Yes"
        Me.btnManagePartitionsYes.UseAppStyling = False
        Me.btnManagePartitionsYes.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnManagePartitionsYes.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblManagePartitionsConfirmation
        '
        Appearance101.BackColor = System.Drawing.Color.Transparent
        Appearance101.FontData.Name = "Verdana"
        Appearance101.FontData.SizeInPoints = 9.0!
        Appearance101.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblManagePartitionsConfirmation.Appearance = Appearance101
        Me.lblManagePartitionsConfirmation.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManagePartitionsConfirmation.Location = New System.Drawing.Point(27, DISK_GROUPBOX_SPACING)
        Me.lblManagePartitionsConfirmation.Name = "lblManagePartitionsConfirmation"
        Me.lblManagePartitionsConfirmation.Size = New System.Drawing.Size(289, 99)
        Me.lblManagePartitionsConfirmation.TabIndex = 0
        '
        'ToolTipManager
        '
        Appearance102.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance102.BackColor2 = System.Drawing.Color.Gainsboro
        Appearance102.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20Bright
        Appearance102.BorderColor = System.Drawing.Color.Black
        Appearance102.FontData.Name = "Verdana"
        Appearance102.ForeColor = System.Drawing.Color.White
        Me.ToolTipManager.Appearance = Appearance102
        Me.ToolTipManager.ContainingControl = Me
        Me.ToolTipManager.InitialDelay = 200
        '
        'BtnBootEditor
        '
        Me.BtnBootEditor.AcceptsFocus = False
        Appearance103.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance103.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance103.BorderColor = System.Drawing.Color.Black
        Appearance103.ForeColor = System.Drawing.Color.White
        Appearance103.ForeColorDisabled = System.Drawing.Color.White
        Me.BtnBootEditor.Appearance = Appearance103
        Me.BtnBootEditor.ButtonStyle = CType(DISK_GROUPBOX_SPACING, Infragistics.Win.UIElementButtonStyle)
        Me.BtnBootEditor.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance104.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.BtnBootEditor.HotTrackAppearance = Appearance104
        Me.BtnBootEditor.Location = New System.Drawing.Point(3, 370)
        Me.BtnBootEditor.Name = "BtnBootEditor"
        Appearance105.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.BtnBootEditor.PressedAppearance = Appearance105
        Me.BtnBootEditor.Size = New System.Drawing.Size(126, 22)
        Me.BtnBootEditor.TabIndex = 31
        Me.BtnBootEditor.Text = "Boot Editor"
        UltraToolTipInfo10.ToolTipText = "Back"
        Me.ToolTipManager.SetUltraToolTip(Me.BtnBootEditor, UltraToolTipInfo10)
        Me.BtnBootEditor.UseAppStyling = False
        Me.BtnBootEditor.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.BtnBootEditor.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.BtnBootEditor.Visible = False
        '
        'PanelHelp
        '
        Me.PanelHelp.BackColor = System.Drawing.Color.White
        Me.PanelHelp.Controls.Add(Me.BtnBootEditor)
        Me.PanelHelp.Controls.Add(Me.UltraLabel14)
        Me.PanelHelp.Controls.Add(Me.UltraPictureBox2)
        Me.PanelHelp.Controls.Add(Me.CBEnableEzImageDllLogs)
        Me.PanelHelp.Controls.Add(Me.picSendLogs)
        Me.PanelHelp.Controls.Add(Me.lblSendLogs)
        Me.PanelHelp.Controls.Add(Me.picVisitWebsite)
        Me.PanelHelp.Controls.Add(Me.picViewManual)
        Me.PanelHelp.Controls.Add(Me.lblVisitWebsite)
        Me.PanelHelp.Controls.Add(Me.lblViewManual)
        Me.PanelHelp.Controls.Add(Me.pnlAppInformation)
        Me.PanelHelp.Location = New System.Drawing.Point(175, 0)
        Me.PanelHelp.Name = "PanelHelp"
        Me.PanelHelp.Size = New System.Drawing.Size(493, 397)
        Me.PanelHelp.TabIndex = 23
        '
        'UltraLabel14
        '
        Appearance106.BackColor = System.Drawing.Color.Transparent
        Appearance106.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Appearance106.TextHAlignAsString = "Center"
        Me.UltraLabel14.Appearance = Appearance106
        Me.UltraLabel14.AutoSize = True
        Me.UltraLabel14.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel14.Location = New System.Drawing.Point(346, 240)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(113, 17)
        Me.UltraLabel14.TabIndex = 30
        Me.UltraLabel14.Text = "Update License"
        '
        'UltraPictureBox2
        '
        Me.UltraPictureBox2.BackColor = System.Drawing.Color.White
        Me.UltraPictureBox2.BorderShadowColor = System.Drawing.Color.Empty
        Me.UltraPictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UltraPictureBox2.Image = CType(resources.GetObject("UltraPictureBox2.Image"), Object)
        Me.UltraPictureBox2.Location = New System.Drawing.Point(363, 263)
        Me.UltraPictureBox2.Name = "UltraPictureBox2"
        Me.UltraPictureBox2.Size = New System.Drawing.Size(74, 82)
        Me.UltraPictureBox2.TabIndex = 29
        '
        'CBEnableEzImageDllLogs
        '
        Me.CBEnableEzImageDllLogs.AutoSize = True
        Me.CBEnableEzImageDllLogs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBEnableEzImageDllLogs.ForeColor = System.Drawing.Color.Black
        Me.CBEnableEzImageDllLogs.Location = New System.Drawing.Point(263, 363)
        Me.CBEnableEzImageDllLogs.Name = "CBEnableEzImageDllLogs"
        Me.CBEnableEzImageDllLogs.Size = New System.Drawing.Size(105, 17)
        Me.CBEnableEzImageDllLogs.TabIndex = 28
        Me.CBEnableEzImageDllLogs.Text = "EzImage Logs"
        Me.CBEnableEzImageDllLogs.UseVisualStyleBackColor = True
        '
        'picSendLogs
        '
        Me.picSendLogs.BackColor = System.Drawing.Color.White
        Me.picSendLogs.BorderShadowColor = System.Drawing.Color.Empty
        Me.picSendLogs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSendLogs.Image = CType(resources.GetObject("picSendLogs.Image"), Object)
        Me.picSendLogs.Location = New System.Drawing.Point(266, 263)
        Me.picSendLogs.Name = "picSendLogs"
        Me.picSendLogs.Size = New System.Drawing.Size(74, 82)
        Me.picSendLogs.TabIndex = 27
        '
        'lblSendLogs
        '
        Appearance107.BackColor = System.Drawing.Color.Transparent
        Appearance107.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Appearance107.TextHAlignAsString = "Center"
        Me.lblSendLogs.Appearance = Appearance107
        Me.lblSendLogs.AutoSize = True
        Me.lblSendLogs.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSendLogs.Location = New System.Drawing.Point(261, 239)
        Me.lblSendLogs.Name = "lblSendLogs"
        Me.lblSendLogs.Size = New System.Drawing.Size(78, 17)
        Me.lblSendLogs.TabIndex = 26
        Me.lblSendLogs.Text = "Send Logs "
        '
        'picVisitWebsite
        '
        Me.picVisitWebsite.BackColor = System.Drawing.Color.White
        Me.picVisitWebsite.BorderShadowColor = System.Drawing.Color.Empty
        Me.picVisitWebsite.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picVisitWebsite.Image = CType(resources.GetObject("picVisitWebsite.Image"), Object)
        Me.picVisitWebsite.Location = New System.Drawing.Point(152, 264)
        Me.picVisitWebsite.Name = "picVisitWebsite"
        Me.picVisitWebsite.Size = New System.Drawing.Size(74, 82)
        Me.picVisitWebsite.TabIndex = 25
        '
        'picViewManual
        '
        Me.picViewManual.BackColor = System.Drawing.Color.White
        Me.picViewManual.BorderShadowColor = System.Drawing.Color.Empty
        Me.picViewManual.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picViewManual.Image = CType(resources.GetObject("picViewManual.Image"), Object)
        Me.picViewManual.Location = New System.Drawing.Point(21, 264)
        Me.picViewManual.Name = "picViewManual"
        Me.picViewManual.Size = New System.Drawing.Size(74, 82)
        Me.picViewManual.TabIndex = 24
        '
        'lblVisitWebsite
        '
        Appearance108.BackColor = System.Drawing.Color.Transparent
        Appearance108.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Appearance108.TextHAlignAsString = "Center"
        Me.lblVisitWebsite.Appearance = Appearance108
        Me.lblVisitWebsite.AutoSize = True
        Me.lblVisitWebsite.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVisitWebsite.Location = New System.Drawing.Point(126, 240)
        Me.lblVisitWebsite.Name = "lblVisitWebsite"
        Me.lblVisitWebsite.Size = New System.Drawing.Size(129, 17)
        Me.lblVisitWebsite.TabIndex = 23
        Me.lblVisitWebsite.Text = "Visit Our Website"
        '
        'lblViewManual
        '
        Appearance109.BackColor = System.Drawing.Color.Transparent
        Appearance109.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Appearance109.TextHAlignAsString = "Center"
        Me.lblViewManual.Appearance = Appearance109
        Me.lblViewManual.AutoSize = True
        Me.lblViewManual.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblViewManual.Location = New System.Drawing.Point(4, 240)
        Me.lblViewManual.Name = "lblViewManual"
        Me.lblViewManual.Size = New System.Drawing.Size(123, 17)
        Me.lblViewManual.TabIndex = 22
        Me.lblViewManual.Text = "View the Manual"
        '
        'pnlAppInformation
        '
        Me.pnlAppInformation.BackgroundImage = CType(resources.GetObject("pnlAppInformation.BackgroundImage"), System.Drawing.Image)
        Me.pnlAppInformation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlAppInformation.Controls.Add(Me.btnCheckForUpdates)
        Me.pnlAppInformation.Controls.Add(Me.cmbVersionComponents)
        Me.pnlAppInformation.Controls.Add(Me.lblSupportEmail2)
        Me.pnlAppInformation.Controls.Add(Me.lblSupportEmail)
        Me.pnlAppInformation.Controls.Add(Me.lblSalesPhone2)
        Me.pnlAppInformation.Controls.Add(Me.lblSalesPhone)
        Me.pnlAppInformation.Controls.Add(Me.lblSupportPhone2)
        Me.pnlAppInformation.Controls.Add(Me.lblSupportPhone)
        Me.pnlAppInformation.Controls.Add(Me.lblSOLROTIAAddress)
        Me.pnlAppInformation.Controls.Add(Me.lblSOLROTIA)
        Me.pnlAppInformation.Controls.Add(Me.lblCopyright)
        Me.pnlAppInformation.Controls.Add(Me.lblVersion)
        Me.pnlAppInformation.Controls.Add(Me.lblEzMigration)
        Me.pnlAppInformation.Controls.Add(Me.picEzMigrationLogo2)
        Me.pnlAppInformation.Location = New System.Drawing.Point(8, 6)
        Me.pnlAppInformation.Name = "pnlAppInformation"
        Me.pnlAppInformation.Size = New System.Drawing.Size(475, 207)
        Me.pnlAppInformation.TabIndex = 16
        '
        'btnCheckForUpdates
        '
        Me.btnCheckForUpdates.AcceptsFocus = False
        Appearance110.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance110.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance110.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom50
        Appearance110.BorderColor = System.Drawing.Color.Black
        Appearance110.ForeColor = System.Drawing.Color.White
        Me.btnCheckForUpdates.Appearance = Appearance110
        Me.btnCheckForUpdates.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.btnCheckForUpdates.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance111.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnCheckForUpdates.HotTrackAppearance = Appearance111
        Me.btnCheckForUpdates.Location = New System.Drawing.Point(355, 6)
        Me.btnCheckForUpdates.Name = "btnCheckForUpdates"
        Appearance112.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnCheckForUpdates.PressedAppearance = Appearance112
        Me.btnCheckForUpdates.Size = New System.Drawing.Size(115, 21)
        Me.btnCheckForUpdates.TabIndex = 35
        Me.btnCheckForUpdates.Text = "Check For Updates"
        Me.btnCheckForUpdates.UseAppStyling = False
        Me.btnCheckForUpdates.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnCheckForUpdates.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'cmbVersionComponents
        '
        Me.cmbVersionComponents.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVersionComponents.FormattingEnabled = True
        Me.cmbVersionComponents.Location = New System.Drawing.Point(118, 33)
        Me.cmbVersionComponents.Name = "cmbVersionComponents"
        Me.cmbVersionComponents.Size = New System.Drawing.Size(108, 21)
        Me.cmbVersionComponents.TabIndex = 34
        '
        'lblSupportEmail2
        '
        Appearance113.BackColor = System.Drawing.Color.Transparent
        Appearance113.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSupportEmail2.Appearance = Appearance113
        Me.lblSupportEmail2.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupportEmail2.Location = New System.Drawing.Point(181, 185)
        Me.lblSupportEmail2.Name = "lblSupportEmail2"
        Me.lblSupportEmail2.Size = New System.Drawing.Size(141, VOLUME_HEADER_HEIGHT)
        Me.lblSupportEmail2.TabIndex = 33
        Me.lblSupportEmail2.Text = "support@vendor.example"
        '
        'lblSupportEmail
        '
        Appearance114.BackColor = System.Drawing.Color.Transparent
        Appearance114.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSupportEmail.Appearance = Appearance114
        Me.lblSupportEmail.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupportEmail.Location = New System.Drawing.Point(118, 185)
        Me.lblSupportEmail.Name = "lblSupportEmail"
        Me.lblSupportEmail.Size = New System.Drawing.Size(75, VOLUME_HEADER_HEIGHT)
        Me.lblSupportEmail.TabIndex = 32
        Me.lblSupportEmail.Text = "Email:"
        '
        'lblSalesPhone2
        '
        Appearance115.BackColor = System.Drawing.Color.Transparent
        Appearance115.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSalesPhone2.Appearance = Appearance115
        Me.lblSalesPhone2.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalesPhone2.Location = New System.Drawing.Point(181, 165)
        Me.lblSalesPhone2.Name = "lblSalesPhone2"
        Me.lblSalesPhone2.Size = New System.Drawing.Size(116, VOLUME_HEADER_HEIGHT)
        Me.lblSalesPhone2.TabIndex = 31
        Me.lblSalesPhone2.Text = "(555) 010-0001"
        '
        'lblSalesPhone
        '
        Appearance116.BackColor = System.Drawing.Color.Transparent
        Appearance116.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSalesPhone.Appearance = Appearance116
        Me.lblSalesPhone.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalesPhone.Location = New System.Drawing.Point(118, 165)
        Me.lblSalesPhone.Name = "lblSalesPhone"
        Me.lblSalesPhone.Size = New System.Drawing.Size(75, VOLUME_HEADER_HEIGHT)
        Me.lblSalesPhone.TabIndex = 30
        Me.lblSalesPhone.Text = "Sales:"
        '
        'lblSupportPhone2
        '
        Appearance117.BackColor = System.Drawing.Color.Transparent
        Appearance117.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSupportPhone2.Appearance = Appearance117
        Me.lblSupportPhone2.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupportPhone2.Location = New System.Drawing.Point(181, 143)
        Me.lblSupportPhone2.Name = "lblSupportPhone2"
        Me.lblSupportPhone2.Size = New System.Drawing.Size(116, VOLUME_HEADER_HEIGHT)
        Me.lblSupportPhone2.TabIndex = 29
        Me.lblSupportPhone2.Text = "(555) 010-0002"
        '
        'lblSupportPhone
        '
        Appearance118.BackColor = System.Drawing.Color.Transparent
        Appearance118.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSupportPhone.Appearance = Appearance118
        Me.lblSupportPhone.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupportPhone.Location = New System.Drawing.Point(118, 143)
        Me.lblSupportPhone.Name = "lblSupportPhone"
        Me.lblSupportPhone.Size = New System.Drawing.Size(75, VOLUME_HEADER_HEIGHT)
        Me.lblSupportPhone.TabIndex = 28
        Me.lblSupportPhone.Text = "Support:"
        '
        'lblSOLROTIAAddress
        '
        Appearance119.BackColor = System.Drawing.Color.Transparent
        Appearance119.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSOLROTIAAddress.Appearance = Appearance119
        Me.lblSOLROTIAAddress.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSOLROTIAAddress.Location = New System.Drawing.Point(118, 108)
        Me.lblSOLROTIAAddress.Name = "lblSOLROTIAAddress"
        Me.lblSOLROTIAAddress.Size = New System.Drawing.Size(191, 32)
        Me.lblSOLROTIAAddress.TabIndex = 27
        Me.lblSOLROTIAAddress.Text = "100 Sample Road             Sampletown, ST 00000 USA"
        '
        'lblSOLROTIA
        '
        Appearance120.BackColor = System.Drawing.Color.Transparent
        Appearance120.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSOLROTIA.Appearance = Appearance120
        Me.lblSOLROTIA.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSOLROTIA.Location = New System.Drawing.Point(118, 88)
        Me.lblSOLROTIA.Name = "lblSOLROTIA"
        Me.lblSOLROTIA.Size = New System.Drawing.Size(268, DISK_GROUPBOX_SPACING)
        Me.lblSOLROTIA.TabIndex = 26
        Me.lblSOLROTIA.Text = "Sample Software Labs"
        '
        'lblCopyright
        '
        Appearance121.BackColor = System.Drawing.Color.Transparent
        Appearance121.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblCopyright.Appearance = Appearance121
        Me.lblCopyright.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.Location = New System.Drawing.Point(118, 64)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(206, 18)
        Me.lblCopyright.TabIndex = 25
        Me.lblCopyright.Text = "Copyright: 2003-"
        '
        'lblVersion
        '
        Appearance122.BackColor = System.Drawing.Color.Transparent
        Appearance122.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblVersion.Appearance = Appearance122
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(237, 38)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(62, 17)
        Me.lblVersion.TabIndex = 24
        Me.lblVersion.Text = "3.0.0.00"
        '
        'lblEzMigration
        '
        Appearance123.BackColor = System.Drawing.Color.Transparent
        Appearance123.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblEzMigration.Appearance = Appearance123
        Me.lblEzMigration.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEzMigration.Location = New System.Drawing.Point(118, 10)
        Me.lblEzMigration.Name = "lblEzMigration"
        Me.lblEzMigration.Size = New System.Drawing.Size(191, VOLUME_HEADER_HEIGHT)
        Me.lblEzMigration.TabIndex = 23
        Me.lblEzMigration.Text = "EzMigration Application"
        '
        'picEzMigrationLogo2
        '
        Appearance124.BorderColor = System.Drawing.Color.Black
        Me.picEzMigrationLogo2.Appearance = Appearance124
        Me.picEzMigrationLogo2.BackColor = System.Drawing.Color.Transparent
        Me.picEzMigrationLogo2.BorderShadowColor = System.Drawing.Color.Empty
        Me.picEzMigrationLogo2.DefaultImage = CType(resources.GetObject("picEzMigrationLogo2.DefaultImage"), System.Drawing.Image)
        Me.picEzMigrationLogo2.Location = New System.Drawing.Point(7, 3)
        Me.picEzMigrationLogo2.Name = "picEzMigrationLogo2"
        Me.picEzMigrationLogo2.ScaleImage = Infragistics.Win.ScaleImage.Always
        Me.picEzMigrationLogo2.Size = New System.Drawing.Size(111, 103)
        Me.picEzMigrationLogo2.TabIndex = 22
        '
        'MessageQueueTimer
        '
        Me.MessageQueueTimer.Interval = 5000
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(352, 409)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(56, 19)
        Me.Button1.TabIndex = 25
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(251, 409)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(56, 19)
        Me.Button2.TabIndex = 26
        Me.Button2.Text = "Update"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'MainWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(668, 447)
        Me.Controls.Add(Me.PanelHelp)
        Me.Controls.Add(Me.PanelManagePartitions)
        Me.Controls.Add(Me.PanelCopyDrive)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnForward)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.ebExplorer)
        Me.Controls.Add(Me.lblBackBar)
        Me.Controls.Add(Me.PanelHomeScreen)
        Me.Controls.Add(Me.PanelProgress)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MainWindow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EzMigration - Sample Software Labs"
        Me.uebcOverview.ResumeLayout(False)
        Me.uebcCopyDrive.ResumeLayout(False)
        Me.uebcManagePartitions.ResumeLayout(False)
        Me.uebcHelp.ResumeLayout(False)
        Me.pnlProgressBox.ResumeLayout(False)
        Me.pnlConfirmCancel.ResumeLayout(False)
        CType(Me.ebExplorer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ebExplorer.ResumeLayout(False)
        Me.PanelHomeScreen.ResumeLayout(False)
        Me.pnlMainMenuItems.ResumeLayout(False)
        Me.pnlPromptToProceed.ResumeLayout(False)
        Me.PanelCopyDrive.ResumeLayout(False)
        Me.pnlDiskSlotBox.ResumeLayout(False)
        Me.pnlDiskDriveBox.ResumeLayout(False)
        CType(Me.pnlDiskDrives, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCopyDriveConfirmation.ResumeLayout(False)
        Me.PanelProgress.ResumeLayout(False)
        Me.PanelProgress.PerformLayout()
        Me.PanelManagePartitions.ResumeLayout(False)
        Me.pnlDiskContainer.ResumeLayout(False)
        Me.pnlDiskContainer.PerformLayout()
        Me.pnlPartitionManagerContextMenu.ResumeLayout(False)
        CType(Me.tbPartitionExpander, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDisk0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDisk0.ResumeLayout(False)
        Me.grpContainerDisk0.ResumeLayout(False)
        Me.pnlManagePartitionsConfirmation.ResumeLayout(False)
        Me.PanelHelp.ResumeLayout(False)
        Me.PanelHelp.PerformLayout()
        Me.pnlAppInformation.ResumeLayout(False)
        Me.pnlAppInformation.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
