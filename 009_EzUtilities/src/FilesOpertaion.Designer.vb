Partial Class FilesOpertaion
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Offset")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("0")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("1", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("2")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("3")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("4")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("5")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("6")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("7")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("8")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("9")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("10")
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("11")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("12")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("13")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("14")
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("15")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AsciiData")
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
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Offset")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("0")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("1")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("2")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("3")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("4")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("5")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("6")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("7")
        Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("8")
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("9")
        Dim UltraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("10")
        Dim UltraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("11")
        Dim UltraDataColumn14 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("12")
        Dim UltraDataColumn15 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("13")
        Dim UltraDataColumn16 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("14")
        Dim UltraDataColumn17 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("15")
        Dim UltraDataColumn18 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("AsciiData")
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Offset")
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("0")
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("1")
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("2", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("3")
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("4")
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("5")
        Dim UltraGridColumn26 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("6")
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("7")
        Dim UltraGridColumn28 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("8")
        Dim UltraGridColumn29 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("9")
        Dim UltraGridColumn30 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("10")
        Dim UltraGridColumn31 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("11")
        Dim UltraGridColumn32 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("12")
        Dim UltraGridColumn33 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("13")
        Dim UltraGridColumn34 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("14")
        Dim UltraGridColumn35 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("15")
        Dim UltraGridColumn36 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AsciiData")
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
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
        Dim UltraDataColumn19 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Offset")
        Dim UltraDataColumn20 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("0")
        Dim UltraDataColumn21 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("1")
        Dim UltraDataColumn22 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("2")
        Dim UltraDataColumn23 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("3")
        Dim UltraDataColumn24 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("4")
        Dim UltraDataColumn25 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("5")
        Dim UltraDataColumn26 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("6")
        Dim UltraDataColumn27 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("7")
        Dim UltraDataColumn28 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("8")
        Dim UltraDataColumn29 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("9")
        Dim UltraDataColumn30 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("10")
        Dim UltraDataColumn31 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("11")
        Dim UltraDataColumn32 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("12")
        Dim UltraDataColumn33 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("13")
        Dim UltraDataColumn34 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("14")
        Dim UltraDataColumn35 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("15")
        Dim UltraDataColumn36 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("AsciiData")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilesOpertaion))
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.LBFile2BookMarks = New System.Windows.Forms.ListBox
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.grpDisk1 = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.grpContainerDisk1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.picDisk1 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.pnlLayoutDisk1 = New System.Windows.Forms.Panel
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.LB2SearchValues = New System.Windows.Forms.ListBox
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.LBFile1BookMarks = New System.Windows.Forms.ListBox
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.grpDisk0 = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.grpContainerDisk0 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.picDisk0 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.pnlLayoutDisk0 = New System.Windows.Forms.Panel
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.LB1SearchValues = New System.Windows.Forms.ListBox
        Me.GBFileDuplicator = New System.Windows.Forms.GroupBox
        Me.UBCancel = New Infragistics.Win.Misc.UltraButton
        Me.GBReports = New System.Windows.Forms.GroupBox
        Me.PanelVolumeDuplicationProgress = New System.Windows.Forms.Panel
        Me.lblProgressStatus = New System.Windows.Forms.Label
        Me.FileCopyProgressBar = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.PicFileTransfer = New System.Windows.Forms.Panel
        Me.AnimationControl3 = New Infragistics.Win.Misc.CommonControls.AnimationControl
        Me.LblSourceVolume = New System.Windows.Forms.Label
        Me.LblTargetVol = New System.Windows.Forms.Label
        Me.PanelViewReports = New System.Windows.Forms.Panel
        Me.ListBoxLogs = New System.Windows.Forms.ListBox
        Me.LblViewFiles = New System.Windows.Forms.Label
        Me.TBCountOfFiles = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBFilesType = New System.Windows.Forms.ComboBox
        Me.LabelCurrentFunction = New System.Windows.Forms.Label
        Me.TBActiviy = New System.Windows.Forms.TextBox
        Me.UBStart = New Infragistics.Win.Misc.UltraButton
        Me.GBVolume2 = New System.Windows.Forms.GroupBox
        Me.CBBackupVolume = New System.Windows.Forms.ComboBox
        Me.LBVolume_2_Info = New System.Windows.Forms.ListBox
        Me.GBVolume1 = New System.Windows.Forms.GroupBox
        Me.CBSourceVolume = New System.Windows.Forms.ComboBox
        Me.LBVolume_1_Info = New System.Windows.Forms.ListBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFirst = New System.Windows.Forms.ToolStripMenuItem
        Me.FirstItemToLoad = New System.Windows.Forms.ToolStripMenuItem
        Me.SecondItemToLoad = New System.Windows.Forms.ToolStripMenuItem
        Me.RecentCompare = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.View_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DataSizeToViewStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Bytes512ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Bytes1024ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Bytes2048ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Bytes4096ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Bytes8192ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.InsertBlockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GBFilesCompare = New System.Windows.Forms.GroupBox
        Me.UBDuplicate = New Infragistics.Win.Misc.UltraButton
        Me.PanelTargetFile = New System.Windows.Forms.Panel
        Me.UTControlFile2 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.ugrFile2 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UDSHexData_2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.PanelSourceFile = New System.Windows.Forms.Panel
        Me.UTControlFile1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.ugrFile1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UDSHexData_1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.GBFile1Compare = New System.Windows.Forms.GroupBox
        Me.File_1_ToolStrip = New System.Windows.Forms.ToolStrip
        Me.File1_ButtonGoToStart = New System.Windows.Forms.ToolStripButton
        Me.File1_ButtonGoToPrevious = New System.Windows.Forms.ToolStripButton
        Me.File1_ButtonGoToNext = New System.Windows.Forms.ToolStripButton
        Me.File1_ButtonGoToLast = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.File1ShowIn_Hex_vs_Decimal = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.File1ShowInBytes = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.File1ShowInWords = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.File1ShowInLong = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.File1ShowInQuads = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSplitButton19 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSplitButton11 = New System.Windows.Forms.ToolStripButton
        Me.LBDriveInfo_1 = New System.Windows.Forms.ListBox
        Me.CBFile1 = New System.Windows.Forms.ComboBox
        Me.GBDuplicateFile = New System.Windows.Forms.GroupBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripSplitButton2 = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripSplitButton3 = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripSplitButton4 = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSplitButton5 = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.LBFileInfo_3 = New System.Windows.Forms.ListBox
        Me.CBFileToDuplicate = New System.Windows.Forms.ComboBox
        Me.GBDuplicatedFile = New System.Windows.Forms.GroupBox
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSplitButton6 = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripSplitButton7 = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripSplitButton8 = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripSplitButton9 = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSplitButton10 = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.LBFileInfo_4 = New System.Windows.Forms.ListBox
        Me.CBDuplicatedFile = New System.Windows.Forms.ComboBox
        Me.GBFile2Compare = New System.Windows.Forms.GroupBox
        Me.File_2_ToolStrip = New System.Windows.Forms.ToolStrip
        Me.File2_ButtonGoToStart = New System.Windows.Forms.ToolStripButton
        Me.File2_ButtonGoToPrevious = New System.Windows.Forms.ToolStripButton
        Me.File2_ButtonGoToNext = New System.Windows.Forms.ToolStripButton
        Me.File2_ButtonGoToLast = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.File2ShowIn_Hex_vs_Decimal = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.File2ShowInBytes = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.File2ShowInWords = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator
        Me.File2ShowInLong = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator
        Me.File2ShowInQuads = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSplitButton20 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSplitButton12 = New System.Windows.Forms.ToolStripButton
        Me.LBDriveInfo_2 = New System.Windows.Forms.ListBox
        Me.CBFile2 = New System.Windows.Forms.ComboBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GlobalToolStrip = New System.Windows.Forms.ToolStrip
        Me.SaveAsText = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintDuplicationReport = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.File_ButtonGoToStart = New System.Windows.Forms.ToolStripButton
        Me.File_ButtonGoToPrevious = New System.Windows.Forms.ToolStripButton
        Me.File_ButtonGoToNext = New System.Windows.Forms.ToolStripButton
        Me.File_ButtonGoToLast = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.File_ButtonGoToFirst_NotEqual = New System.Windows.Forms.ToolStripButton
        Me.File_ButtonGoToPrevious_NotEqual = New System.Windows.Forms.ToolStripButton
        Me.File_ButtonGoToNext_NotEqual = New System.Windows.Forms.ToolStripButton
        Me.File_ButtonGoToLast_NotEqual = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.TBGlobalInfo = New System.Windows.Forms.ToolStripTextBox
        Me.HelpBackupHistory = New System.Windows.Forms.ToolStripButton
        Me.File_ButtonGoToFirst_Equal = New System.Windows.Forms.ToolStripButton
        Me.File_ButtonGoToPrevious_Equal = New System.Windows.Forms.ToolStripButton
        Me.File_ButtonGoToNext_Equal = New System.Windows.Forms.ToolStripButton
        Me.File_ButtonGoToLast_Equal = New System.Windows.Forms.ToolStripButton
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.GBCompareFolders = New System.Windows.Forms.GroupBox
        Me.GBResult = New System.Windows.Forms.GroupBox
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.CBReports = New System.Windows.Forms.ComboBox
        Me.TBCurrentFile = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.UBCompareFolders = New Infragistics.Win.Misc.UltraButton
        Me.GBFolder2Info = New System.Windows.Forms.GroupBox
        Me.LBFolder2 = New System.Windows.Forms.ListBox
        Me.CBFolder2 = New System.Windows.Forms.ComboBox
        Me.GBFolder1Info = New System.Windows.Forms.GroupBox
        Me.LBFolder1 = New System.Windows.Forms.ListBox
        Me.CBFolder1 = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PicInfo = New System.Windows.Forms.PictureBox
        Me.PicLog = New System.Windows.Forms.PictureBox
        Me.PicWeb = New System.Windows.Forms.PictureBox
        Me.PicHelp = New System.Windows.Forms.PictureBox
        Me.PicHome = New System.Windows.Forms.PictureBox
        Me.GBDiskDuplication = New System.Windows.Forms.GroupBox
        Me.PanelImageInProgress = New System.Windows.Forms.Panel
        Me.LblStatus = New System.Windows.Forms.Label
        Me.ImageProgressBar = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.lblImageStatus = New System.Windows.Forms.Label
        Me.UBDiskImage = New Infragistics.Win.Misc.UltraButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.grpTarget = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.grpContainerTarget = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.PicTarget = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.pnlLayoutTarget = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.grpSource = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.grpContainerSource = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.PicSource = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.pnlLayoutSource = New System.Windows.Forms.Panel
        Me.GBDisk1Info = New System.Windows.Forms.GroupBox
        Me.LBDisk1 = New System.Windows.Forms.ListBox
        Me.CBDisk1 = New System.Windows.Forms.ComboBox
        Me.GBDisk2Info = New System.Windows.Forms.GroupBox
        Me.LBDisk2 = New System.Windows.Forms.ListBox
        Me.CBDisk2 = New System.Windows.Forms.ComboBox
        Me.UltraTabPageControl3.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.grpDisk1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDisk1.SuspendLayout()
        Me.grpContainerDisk1.SuspendLayout()
        Me.UltraTabPageControl6.SuspendLayout()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.grpDisk0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDisk0.SuspendLayout()
        Me.grpContainerDisk0.SuspendLayout()
        Me.UltraTabPageControl5.SuspendLayout()
        Me.GBFileDuplicator.SuspendLayout()
        Me.GBReports.SuspendLayout()
        Me.PanelVolumeDuplicationProgress.SuspendLayout()
        Me.PicFileTransfer.SuspendLayout()
        Me.PanelViewReports.SuspendLayout()
        Me.GBVolume2.SuspendLayout()
        Me.GBVolume1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GBFilesCompare.SuspendLayout()
        Me.PanelTargetFile.SuspendLayout()
        CType(Me.UTControlFile2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UTControlFile2.SuspendLayout()
        CType(Me.ugrFile2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSHexData_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSourceFile.SuspendLayout()
        CType(Me.UTControlFile1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UTControlFile1.SuspendLayout()
        CType(Me.ugrFile1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSHexData_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBFile1Compare.SuspendLayout()
        Me.File_1_ToolStrip.SuspendLayout()
        Me.GBDuplicateFile.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GBDuplicatedFile.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.GBFile2Compare.SuspendLayout()
        Me.File_2_ToolStrip.SuspendLayout()
        Me.GlobalToolStrip.SuspendLayout()
        Me.GBCompareFolders.SuspendLayout()
        Me.GBResult.SuspendLayout()
        Me.GBFolder2Info.SuspendLayout()
        Me.GBFolder1Info.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PicInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicWeb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicHome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBDiskDuplication.SuspendLayout()
        Me.PanelImageInProgress.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.grpTarget, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTarget.SuspendLayout()
        Me.grpContainerTarget.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.grpSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSource.SuspendLayout()
        Me.grpContainerSource.SuspendLayout()
        Me.GBDisk1Info.SuspendLayout()
        Me.GBDisk2Info.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.LBFile2BookMarks)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(449, 80)
        '
        'LBFile2BookMarks
        '
        Me.LBFile2BookMarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBFile2BookMarks.FormattingEnabled = True
        Me.LBFile2BookMarks.Location = New System.Drawing.Point(0, 0)
        Me.LBFile2BookMarks.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LBFile2BookMarks.Name = "LBFile2BookMarks"
        Me.LBFile2BookMarks.Size = New System.Drawing.Size(452, 82)
        Me.LBFile2BookMarks.TabIndex = 1
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.grpDisk1)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-7500, -8125)
        Me.UltraTabPageControl4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(449, 80)
        '
        'grpDisk1
        '
        Me.grpDisk1.BorderStyle = CType(13, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.grpDisk1.Controls.Add(Me.grpContainerDisk1)
        Me.grpDisk1.ExpandedSize = New System.Drawing.Size(448, 72)
        Me.grpDisk1.ExpansionIndicator = CType(2, Infragistics.Win.Misc.GroupBoxExpansionIndicator)
        Me.grpDisk1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance1.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(216, Byte), Integer))
        Appearance1.BackColorDisabled = System.Drawing.Color.WhiteSmoke
        Appearance1.BackColorDisabled2 = System.Drawing.Color.WhiteSmoke
        Me.grpDisk1.HeaderAppearance = Appearance1
        Me.grpDisk1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.grpDisk1.Location = New System.Drawing.Point(3, 3)
        Me.grpDisk1.Name = "grpDisk1"
        Me.grpDisk1.Size = New System.Drawing.Size(448, 72)
        Me.grpDisk1.TabIndex = 179
        Me.grpDisk1.Text = " "
        Me.grpDisk1.ViewStyle = CType(2, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'grpContainerDisk1
        '
        Me.grpContainerDisk1.Controls.Add(Me.picDisk1)
        Me.grpContainerDisk1.Controls.Add(Me.pnlLayoutDisk1)
        Me.grpContainerDisk1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpContainerDisk1.Location = New System.Drawing.Point(2, 19)
        Me.grpContainerDisk1.Name = "grpContainerDisk1"
        Me.grpContainerDisk1.Size = New System.Drawing.Size(444, 50)
        Me.grpContainerDisk1.TabIndex = 0
        '
        'picDisk1
        '
        Me.picDisk1.BorderShadowColor = System.Drawing.Color.Empty
        Me.picDisk1.Location = New System.Drawing.Point(3, 4)
        Me.picDisk1.Name = "picDisk1"
        Me.picDisk1.Size = New System.Drawing.Size(53, 39)
        Me.picDisk1.TabIndex = 2
        '
        'pnlLayoutDisk1
        '
        Me.pnlLayoutDisk1.BackColor = System.Drawing.Color.White
        Me.pnlLayoutDisk1.Location = New System.Drawing.Point(62, 4)
        Me.pnlLayoutDisk1.Name = "pnlLayoutDisk1"
        Me.pnlLayoutDisk1.Size = New System.Drawing.Size(379, 43)
        Me.pnlLayoutDisk1.TabIndex = 1
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.LB2SearchValues)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-7500, -8125)
        Me.UltraTabPageControl6.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(449, 80)
        '
        'LB2SearchValues
        '
        Me.LB2SearchValues.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB2SearchValues.FormattingEnabled = True
        Me.LB2SearchValues.Location = New System.Drawing.Point(0, 0)
        Me.LB2SearchValues.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LB2SearchValues.Name = "LB2SearchValues"
        Me.LB2SearchValues.Size = New System.Drawing.Size(453, 82)
        Me.LB2SearchValues.TabIndex = 172
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.LBFile1BookMarks)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(449, 80)
        '
        'LBFile1BookMarks
        '
        Me.LBFile1BookMarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBFile1BookMarks.FormattingEnabled = True
        Me.LBFile1BookMarks.Location = New System.Drawing.Point(0, 0)
        Me.LBFile1BookMarks.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LBFile1BookMarks.Name = "LBFile1BookMarks"
        Me.LBFile1BookMarks.Size = New System.Drawing.Size(453, 82)
        Me.LBFile1BookMarks.TabIndex = 170
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.grpDisk0)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-7500, -8125)
        Me.UltraTabPageControl2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(449, 80)
        '
        'grpDisk0
        '
        Me.grpDisk0.BorderStyle = CType(13, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.grpDisk0.Controls.Add(Me.grpContainerDisk0)
        Me.grpDisk0.ExpandedSize = New System.Drawing.Size(441, 66)
        Me.grpDisk0.ExpansionIndicator = CType(2, Infragistics.Win.Misc.GroupBoxExpansionIndicator)
        Me.grpDisk0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance2.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(216, Byte), Integer))
        Appearance2.BackColorDisabled = System.Drawing.Color.WhiteSmoke
        Appearance2.BackColorDisabled2 = System.Drawing.Color.WhiteSmoke
        Me.grpDisk0.HeaderAppearance = Appearance2
        Me.grpDisk0.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.grpDisk0.Location = New System.Drawing.Point(2, 6)
        Me.grpDisk0.Name = "grpDisk0"
        Me.grpDisk0.Size = New System.Drawing.Size(441, 66)
        Me.grpDisk0.TabIndex = 179
        Me.grpDisk0.Text = " "
        Me.grpDisk0.ViewStyle = CType(2, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'grpContainerDisk0
        '
        Me.grpContainerDisk0.Controls.Add(Me.picDisk0)
        Me.grpContainerDisk0.Controls.Add(Me.pnlLayoutDisk0)
        Me.grpContainerDisk0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpContainerDisk0.Location = New System.Drawing.Point(2, 19)
        Me.grpContainerDisk0.Name = "grpContainerDisk0"
        Me.grpContainerDisk0.Size = New System.Drawing.Size(436, 45)
        Me.grpContainerDisk0.TabIndex = 0
        '
        'picDisk0
        '
        Me.picDisk0.BorderShadowColor = System.Drawing.Color.Empty
        Me.picDisk0.Location = New System.Drawing.Point(2, 2)
        Me.picDisk0.Name = "picDisk0"
        Me.picDisk0.Size = New System.Drawing.Size(47, 39)
        Me.picDisk0.TabIndex = 2
        '
        'pnlLayoutDisk0
        '
        Me.pnlLayoutDisk0.BackColor = System.Drawing.Color.White
        Me.pnlLayoutDisk0.Location = New System.Drawing.Point(55, 1)
        Me.pnlLayoutDisk0.Name = "pnlLayoutDisk0"
        Me.pnlLayoutDisk0.Size = New System.Drawing.Size(379, 43)
        Me.pnlLayoutDisk0.TabIndex = 1
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.LB1SearchValues)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-7500, -8125)
        Me.UltraTabPageControl5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(449, 80)
        '
        'LB1SearchValues
        '
        Me.LB1SearchValues.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB1SearchValues.FormattingEnabled = True
        Me.LB1SearchValues.Location = New System.Drawing.Point(0, 0)
        Me.LB1SearchValues.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LB1SearchValues.Name = "LB1SearchValues"
        Me.LB1SearchValues.Size = New System.Drawing.Size(450, 82)
        Me.LB1SearchValues.TabIndex = 171
        '
        'GBFileDuplicator
        '
        Me.GBFileDuplicator.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GBFileDuplicator.Controls.Add(Me.UBCancel)
        Me.GBFileDuplicator.Controls.Add(Me.GBReports)
        Me.GBFileDuplicator.Controls.Add(Me.UBStart)
        Me.GBFileDuplicator.Controls.Add(Me.GBVolume2)
        Me.GBFileDuplicator.Controls.Add(Me.GBVolume1)
        Me.GBFileDuplicator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBFileDuplicator.ForeColor = System.Drawing.Color.Navy
        Me.GBFileDuplicator.Location = New System.Drawing.Point(0, 48)
        Me.GBFileDuplicator.Name = "GBFileDuplicator"
        Me.GBFileDuplicator.Size = New System.Drawing.Size(938, 498)
        Me.GBFileDuplicator.TabIndex = 55
        Me.GBFileDuplicator.TabStop = False
        '
        'UBCancel
        '
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.UBCancel.Appearance = Appearance3
        Me.UBCancel.Location = New System.Drawing.Point(844, 20)
        Me.UBCancel.Name = "UBCancel"
        Me.UBCancel.Size = New System.Drawing.Size(79, 23)
        Me.UBCancel.TabIndex = AsciiDatatSize
        Me.UBCancel.Text = "Cancel"
        '
        'GBReports
        '
        Me.GBReports.Controls.Add(Me.PanelVolumeDuplicationProgress)
        Me.GBReports.Controls.Add(Me.PanelViewReports)
        Me.GBReports.Controls.Add(Me.LabelCurrentFunction)
        Me.GBReports.Controls.Add(Me.TBActiviy)
        Me.GBReports.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBReports.ForeColor = System.Drawing.Color.Green
        Me.GBReports.Location = New System.Drawing.Point(10, 175)
        Me.GBReports.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBReports.Name = "GBReports"
        Me.GBReports.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBReports.Size = New System.Drawing.Size(913, 301)
        Me.GBReports.TabIndex = 69
        Me.GBReports.TabStop = False
        Me.GBReports.Text = "Reports"
        '
        'PanelVolumeDuplicationProgress
        '
        Me.PanelVolumeDuplicationProgress.Controls.Add(Me.lblProgressStatus)
        Me.PanelVolumeDuplicationProgress.Controls.Add(Me.FileCopyProgressBar)
        Me.PanelVolumeDuplicationProgress.Controls.Add(Me.PicFileTransfer)
        Me.PanelVolumeDuplicationProgress.Location = New System.Drawing.Point(12, 30)
        Me.PanelVolumeDuplicationProgress.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PanelVolumeDuplicationProgress.Name = "PanelVolumeDuplicationProgress"
        Me.PanelVolumeDuplicationProgress.Size = New System.Drawing.Size(890, 225)
        Me.PanelVolumeDuplicationProgress.TabIndex = 177
        '
        'lblProgressStatus
        '
        Me.lblProgressStatus.AutoSize = True
        Me.lblProgressStatus.Location = New System.Drawing.Point(290, 25)
        Me.lblProgressStatus.Name = "lblProgressStatus"
        Me.lblProgressStatus.Size = New System.Drawing.Size(92, 13)
        Me.lblProgressStatus.TabIndex = 178
        Me.lblProgressStatus.Text = "ProgressStatus"
        '
        'FileCopyProgressBar
        '
        Appearance4.BackColor = System.Drawing.Color.White
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Verdana"
        Me.FileCopyProgressBar.Appearance = Appearance4
        Me.FileCopyProgressBar.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance5.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Me.FileCopyProgressBar.FillAppearance = Appearance5
        Me.FileCopyProgressBar.Location = New System.Drawing.Point(292, 174)
        Me.FileCopyProgressBar.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.FileCopyProgressBar.Name = "FileCopyProgressBar"
        Me.FileCopyProgressBar.Size = New System.Drawing.Size(334, 19)
        Me.FileCopyProgressBar.Step = 1
        Me.FileCopyProgressBar.Style = CType(0, Infragistics.Win.UltraWinProgressBar.ProgressBarStyle)
        Me.FileCopyProgressBar.TabIndex = 158
        Me.FileCopyProgressBar.Text = "[Formatted]"
        Me.FileCopyProgressBar.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'PicFileTransfer
        '
        Me.PicFileTransfer.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PicFileTransfer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicFileTransfer.Controls.Add(Me.AnimationControl3)
        Me.PicFileTransfer.Controls.Add(Me.LblSourceVolume)
        Me.PicFileTransfer.Controls.Add(Me.LblTargetVol)
        Me.PicFileTransfer.Location = New System.Drawing.Point(292, 41)
        Me.PicFileTransfer.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PicFileTransfer.Name = "PicFileTransfer"
        Me.PicFileTransfer.Size = New System.Drawing.Size(335, 128)
        Me.PicFileTransfer.TabIndex = 157
        '
        'AnimationControl3
        '
        Me.AnimationControl3.AnimationSource = CType(161, Infragistics.Win.Misc.CommonControls.AnimationType)
        Me.AnimationControl3.AutoPlay = True
        Me.AnimationControl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.AnimationControl3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AnimationControl3.Location = New System.Drawing.Point(38, 14)
        Me.AnimationControl3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.AnimationControl3.Name = "AnimationControl3"
        Me.AnimationControl3.Size = New System.Drawing.Size(248, 64)
        Me.AnimationControl3.TabIndex = 156
        '
        'LblSourceVolume
        '
        Me.LblSourceVolume.AutoSize = True
        Me.LblSourceVolume.BackColor = System.Drawing.Color.Transparent
        Me.LblSourceVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSourceVolume.ForeColor = System.Drawing.Color.Green
        Me.LblSourceVolume.Location = New System.Drawing.Point(51, 89)
        Me.LblSourceVolume.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblSourceVolume.Name = "LblSourceVolume"
        Me.LblSourceVolume.Size = New System.Drawing.Size(27, 16)
        Me.LblSourceVolume.TabIndex = 153
        Me.LblSourceVolume.Text = "C:\"
        '
        'LblTargetVol
        '
        Me.LblTargetVol.AutoSize = True
        Me.LblTargetVol.BackColor = System.Drawing.Color.Transparent
        Me.LblTargetVol.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTargetVol.ForeColor = System.Drawing.Color.Green
        Me.LblTargetVol.Location = New System.Drawing.Point(260, 89)
        Me.LblTargetVol.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblTargetVol.Name = "LblTargetVol"
        Me.LblTargetVol.Size = New System.Drawing.Size(27, 16)
        Me.LblTargetVol.TabIndex = 154
        Me.LblTargetVol.Text = "C:\"
        '
        'PanelViewReports
        '
        Me.PanelViewReports.Controls.Add(Me.ListBoxLogs)
        Me.PanelViewReports.Controls.Add(Me.LblViewFiles)
        Me.PanelViewReports.Controls.Add(Me.TBCountOfFiles)
        Me.PanelViewReports.Controls.Add(Me.Label1)
        Me.PanelViewReports.Controls.Add(Me.CBFilesType)
        Me.PanelViewReports.Location = New System.Drawing.Point(12, 30)
        Me.PanelViewReports.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PanelViewReports.Name = "PanelViewReports"
        Me.PanelViewReports.Size = New System.Drawing.Size(890, 225)
        Me.PanelViewReports.TabIndex = 69
        '
        'ListBoxLogs
        '
        Me.ListBoxLogs.FormattingEnabled = True
        Me.ListBoxLogs.HorizontalScrollbar = True
        Me.ListBoxLogs.Location = New System.Drawing.Point(14, 72)
        Me.ListBoxLogs.Name = "ListBoxLogs"
        Me.ListBoxLogs.ScrollAlwaysVisible = True
        Me.ListBoxLogs.Size = New System.Drawing.Size(865, 147)
        Me.ListBoxLogs.TabIndex = 69
        '
        'LblViewFiles
        '
        Me.LblViewFiles.AutoSize = True
        Me.LblViewFiles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblViewFiles.Location = New System.Drawing.Point(12, 10)
        Me.LblViewFiles.Name = "LblViewFiles"
        Me.LblViewFiles.Size = New System.Drawing.Size(82, 13)
        Me.LblViewFiles.TabIndex = 32
        Me.LblViewFiles.Text = "View Reports"
        '
        'TBCountOfFiles
        '
        Me.TBCountOfFiles.Location = New System.Drawing.Point(269, 28)
        Me.TBCountOfFiles.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TBCountOfFiles.Name = "TBCountOfFiles"
        Me.TBCountOfFiles.ReadOnly = True
        Me.TBCountOfFiles.Size = New System.Drawing.Size(76, 19)
        Me.TBCountOfFiles.TabIndex = 67
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(267, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "Count"
        '
        'CBFilesType
        '
        Me.CBFilesType.FormattingEnabled = True
        Me.CBFilesType.Items.AddRange(New Object() {"Missing Files In the Source Volume", "Missing Files In the Target Volume", "Files Failed To Compare", "Locked Files", "Hidden Files"})
        Me.CBFilesType.Location = New System.Drawing.Point(14, 27)
        Me.CBFilesType.Name = "CBFilesType"
        Me.CBFilesType.Size = New System.Drawing.Size(230, 21)
        Me.CBFilesType.TabIndex = 31
        '
        'LabelCurrentFunction
        '
        Me.LabelCurrentFunction.AutoSize = True
        Me.LabelCurrentFunction.Location = New System.Drawing.Point(10, 258)
        Me.LabelCurrentFunction.Name = "LabelCurrentFunction"
        Me.LabelCurrentFunction.Size = New System.Drawing.Size(98, 13)
        Me.LabelCurrentFunction.TabIndex = 13
        Me.LabelCurrentFunction.Text = "Comapring File: "
        '
        'TBActiviy
        '
        Me.TBActiviy.Location = New System.Drawing.Point(8, 278)
        Me.TBActiviy.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TBActiviy.Multiline = True
        Me.TBActiviy.Name = "TBActiviy"
        Me.TBActiviy.Size = New System.Drawing.Size(895, 19)
        Me.TBActiviy.TabIndex = 66
        '
        'UBStart
        '
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.UBStart.Appearance = Appearance6
        Me.UBStart.Location = New System.Drawing.Point(844, 20)
        Me.UBStart.Name = "UBStart"
        Me.UBStart.Size = New System.Drawing.Size(79, 23)
        Me.UBStart.TabIndex = 25
        Me.UBStart.Text = "Compare"
        '
        'GBVolume2
        '
        Me.GBVolume2.Controls.Add(Me.CBBackupVolume)
        Me.GBVolume2.Controls.Add(Me.LBVolume_2_Info)
        Me.GBVolume2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBVolume2.ForeColor = System.Drawing.Color.Green
        Me.GBVolume2.Location = New System.Drawing.Point(465, 53)
        Me.GBVolume2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBVolume2.Name = "GBVolume2"
        Me.GBVolume2.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBVolume2.Size = New System.Drawing.Size(458, 105)
        Me.GBVolume2.TabIndex = 68
        Me.GBVolume2.TabStop = False
        Me.GBVolume2.Text = "Volume C:\ Information (Target)"
        '
        'CBBackupVolume
        '
        Me.CBBackupVolume.FormattingEnabled = True
        Me.CBBackupVolume.Location = New System.Drawing.Point(8, 19)
        Me.CBBackupVolume.Name = "CBBackupVolume"
        Me.CBBackupVolume.Size = New System.Drawing.Size(440, 21)
        Me.CBBackupVolume.TabIndex = 8
        '
        'LBVolume_2_Info
        '
        Me.LBVolume_2_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBVolume_2_Info.FormattingEnabled = True
        Me.LBVolume_2_Info.Location = New System.Drawing.Point(8, 44)
        Me.LBVolume_2_Info.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LBVolume_2_Info.Name = "LBVolume_2_Info"
        Me.LBVolume_2_Info.Size = New System.Drawing.Size(443, 56)
        Me.LBVolume_2_Info.TabIndex = 0
        '
        'GBVolume1
        '
        Me.GBVolume1.Controls.Add(Me.CBSourceVolume)
        Me.GBVolume1.Controls.Add(Me.LBVolume_1_Info)
        Me.GBVolume1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBVolume1.ForeColor = System.Drawing.Color.Green
        Me.GBVolume1.Location = New System.Drawing.Point(10, 53)
        Me.GBVolume1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBVolume1.Name = "GBVolume1"
        Me.GBVolume1.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBVolume1.Size = New System.Drawing.Size(451, 105)
        Me.GBVolume1.TabIndex = 67
        Me.GBVolume1.TabStop = False
        Me.GBVolume1.Text = "Volume C:\ Information (Source)"
        '
        'CBSourceVolume
        '
        Me.CBSourceVolume.FormattingEnabled = True
        Me.CBSourceVolume.Location = New System.Drawing.Point(3, 19)
        Me.CBSourceVolume.Name = "CBSourceVolume"
        Me.CBSourceVolume.Size = New System.Drawing.Size(444, 21)
        Me.CBSourceVolume.TabIndex = 4
        '
        'LBVolume_1_Info
        '
        Me.LBVolume_1_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBVolume_1_Info.FormattingEnabled = True
        Me.LBVolume_1_Info.Location = New System.Drawing.Point(4, 45)
        Me.LBVolume_1_Info.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LBVolume_1_Info.Name = "LBVolume_1_Info"
        Me.LBVolume_1_Info.Size = New System.Drawing.Size(443, 56)
        Me.LBVolume_1_Info.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.View_ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(938, 24)
        Me.MenuStrip1.TabIndex = 56
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFirst, Me.RecentCompare, Me.SaveToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenFirst
        '
        Me.OpenFirst.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FirstItemToLoad, Me.SecondItemToLoad})
        Me.OpenFirst.Image = My.Resources.Resources.Icon
        Me.OpenFirst.Name = "OpenFirst"
        Me.OpenFirst.Size = New System.Drawing.Size(168, 22)
        Me.OpenFirst.Text = "Open"
        '
        'FirstItemToLoad
        '
        Me.FirstItemToLoad.Name = "FirstItemToLoad"
        Me.FirstItemToLoad.Size = New System.Drawing.Size(134, 22)
        Me.FirstItemToLoad.Text = "First File"
        '
        'SecondItemToLoad
        '
        Me.SecondItemToLoad.Name = "SecondItemToLoad"
        Me.SecondItemToLoad.Size = New System.Drawing.Size(134, 22)
        Me.SecondItemToLoad.Text = "Second File"
        '
        'RecentCompare
        '
        Me.RecentCompare.Name = "RecentCompare"
        Me.RecentCompare.Size = New System.Drawing.Size(168, 22)
        Me.RecentCompare.Text = "Recent Compare.."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = My.Resources.Resources.save3
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.Exit_Door
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'View_ToolStripMenuItem
        '
        Me.View_ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataSizeToViewStripMenuItem, Me.ToolStripMenuItem9, Me.InsertBlockToolStripMenuItem})
        Me.View_ToolStripMenuItem.Enabled = False
        Me.View_ToolStripMenuItem.Name = "View_ToolStripMenuItem"
        Me.View_ToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.View_ToolStripMenuItem.Text = "View"
        '
        'DataSizeToViewStripMenuItem
        '
        Me.DataSizeToViewStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Bytes512ToolStripMenuItem, Me.Bytes1024ToolStripMenuItem, Me.Bytes2048ToolStripMenuItem, Me.Bytes4096ToolStripMenuItem, Me.Bytes8192ToolStripMenuItem})
        Me.DataSizeToViewStripMenuItem.Name = "DataSizeToViewStripMenuItem"
        Me.DataSizeToViewStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.DataSizeToViewStripMenuItem.Text = "Grid Size (Bytes)"
        '
        'Bytes512ToolStripMenuItem
        '
        Me.Bytes512ToolStripMenuItem.Checked = True
        Me.Bytes512ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Bytes512ToolStripMenuItem.Name = "Bytes512ToolStripMenuItem"
        Me.Bytes512ToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.Bytes512ToolStripMenuItem.Tag = "512"
        Me.Bytes512ToolStripMenuItem.Text = "512"
        '
        'Bytes1024ToolStripMenuItem
        '
        Me.Bytes1024ToolStripMenuItem.Name = "Bytes1024ToolStripMenuItem"
        Me.Bytes1024ToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.Bytes1024ToolStripMenuItem.Tag = "1024"
        Me.Bytes1024ToolStripMenuItem.Text = "1024"
        '
        'Bytes2048ToolStripMenuItem
        '
        Me.Bytes2048ToolStripMenuItem.Name = "Bytes2048ToolStripMenuItem"
        Me.Bytes2048ToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.Bytes2048ToolStripMenuItem.Tag = "2048"
        Me.Bytes2048ToolStripMenuItem.Text = "2048"
        '
        'Bytes4096ToolStripMenuItem
        '
        Me.Bytes4096ToolStripMenuItem.Name = "Bytes4096ToolStripMenuItem"
        Me.Bytes4096ToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.Bytes4096ToolStripMenuItem.Tag = "4096"
        Me.Bytes4096ToolStripMenuItem.Text = "4096"
        '
        'Bytes8192ToolStripMenuItem
        '
        Me.Bytes8192ToolStripMenuItem.Name = "Bytes8192ToolStripMenuItem"
        Me.Bytes8192ToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.Bytes8192ToolStripMenuItem.Tag = "8192"
        Me.Bytes8192ToolStripMenuItem.Text = "8192"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(155, 6)
        '
        'InsertBlockToolStripMenuItem
        '
        Me.InsertBlockToolStripMenuItem.Name = "InsertBlockToolStripMenuItem"
        Me.InsertBlockToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.InsertBlockToolStripMenuItem.Text = "Insert Block"
        Me.InsertBlockToolStripMenuItem.Visible = False
        '
        'GBFilesCompare
        '
        Me.GBFilesCompare.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GBFilesCompare.Controls.Add(Me.UBDuplicate)
        Me.GBFilesCompare.Controls.Add(Me.PanelTargetFile)
        Me.GBFilesCompare.Controls.Add(Me.PanelSourceFile)
        Me.GBFilesCompare.Controls.Add(Me.GBFile1Compare)
        Me.GBFilesCompare.Controls.Add(Me.GBDuplicateFile)
        Me.GBFilesCompare.Controls.Add(Me.GBDuplicatedFile)
        Me.GBFilesCompare.Controls.Add(Me.GBFile2Compare)
        Me.GBFilesCompare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBFilesCompare.ForeColor = System.Drawing.Color.Navy
        Me.GBFilesCompare.Location = New System.Drawing.Point(0, 48)
        Me.GBFilesCompare.Name = "GBFilesCompare"
        Me.GBFilesCompare.Size = New System.Drawing.Size(938, 498)
        Me.GBFilesCompare.TabIndex = 59
        Me.GBFilesCompare.TabStop = False
        Me.GBFilesCompare.Text = "Files Compare"
        '
        'UBDuplicate
        '
        Me.UBDuplicate.Enabled = False
        Me.UBDuplicate.Location = New System.Drawing.Point(868, 8)
        Me.UBDuplicate.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UBDuplicate.Name = "UBDuplicate"
        Me.UBDuplicate.Size = New System.Drawing.Size(66, 28)
        Me.UBDuplicate.TabIndex = 169
        Me.UBDuplicate.Text = "Duplicate"
        '
        'PanelTargetFile
        '
        Me.PanelTargetFile.Controls.Add(Me.UTControlFile2)
        Me.PanelTargetFile.Controls.Add(Me.ugrFile2)
        Me.PanelTargetFile.Location = New System.Drawing.Point(478, 162)
        Me.PanelTargetFile.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PanelTargetFile.Name = "PanelTargetFile"
        Me.PanelTargetFile.Size = New System.Drawing.Size(458, 330)
        Me.PanelTargetFile.TabIndex = 164
        Me.PanelTargetFile.Visible = False
        '
        'UTControlFile2
        '
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.ForeColor = System.Drawing.Color.Green
        Me.UTControlFile2.Appearance = Appearance7
        Me.UTControlFile2.Controls.Add(Me.UltraTabSharedControlsPage2)
        Me.UTControlFile2.Controls.Add(Me.UltraTabPageControl3)
        Me.UTControlFile2.Controls.Add(Me.UltraTabPageControl4)
        Me.UTControlFile2.Controls.Add(Me.UltraTabPageControl6)
        Me.UTControlFile2.Location = New System.Drawing.Point(2, 221)
        Me.UTControlFile2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UTControlFile2.Name = "UTControlFile2"
        Me.UTControlFile2.SharedControlsPage = Me.UltraTabSharedControlsPage2
        Me.UTControlFile2.Size = New System.Drawing.Size(453, 106)
        Me.UTControlFile2.TabIndex = 177
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.ForeColor = System.Drawing.Color.Green
        UltraTab1.Appearance = Appearance8
        UltraTab1.Key = "Bookmarks"
        UltraTab1.TabPage = Me.UltraTabPageControl3
        UltraTab1.Text = "Bookmarks"
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.ForeColor = System.Drawing.Color.Green
        UltraTab2.Appearance = Appearance9
        UltraTab2.Key = "Disk Manager"
        UltraTab2.TabPage = Me.UltraTabPageControl4
        UltraTab2.Text = "Disk Manager"
        UltraTab3.Key = "Search Results"
        UltraTab3.TabPage = Me.UltraTabPageControl6
        UltraTab3.Text = "Search Results"
        Me.UTControlFile2.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3})
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(-7500, -8125)
        Me.UltraTabSharedControlsPage2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(449, 80)
        '
        'ugrFile2
        '
        Me.ugrFile2.DataSource = Me.UDSHexData_2
        Appearance10.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance10.BackColor2 = System.Drawing.Color.White
        Appearance10.BackHatchStyle = CType(27, Infragistics.Win.BackHatchStyle)
        Me.ugrFile2.DisplayLayout.Appearance = Appearance10
        Me.ugrFile2.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Width = 8
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Width = 8
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.Width = 8
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Width = 8
        UltraGridColumn5.Header.VisiblePosition = 7
        UltraGridColumn5.Width = 19
        UltraGridColumn6.Header.VisiblePosition = 6
        UltraGridColumn6.Width = 21
        UltraGridColumn7.Header.VisiblePosition = 4
        UltraGridColumn7.Width = 10
        UltraGridColumn8.Header.VisiblePosition = 5
        UltraGridColumn8.Width = 162
        UltraGridColumn9.Header.VisiblePosition = 8
        UltraGridColumn9.Width = 22
        UltraGridColumn10.Header.VisiblePosition = 9
        UltraGridColumn10.Width = 22
        UltraGridColumn11.Header.VisiblePosition = 10
        UltraGridColumn11.Width = 16
        UltraGridColumn12.Header.VisiblePosition = 11
        UltraGridColumn12.Width = 17
        UltraGridColumn13.Header.VisiblePosition = 12
        UltraGridColumn13.Width = 37
        UltraGridColumn14.Header.VisiblePosition = 13
        UltraGridColumn14.Width = 24
        UltraGridColumn15.Header.VisiblePosition = 14
        UltraGridColumn15.Width = 19
        UltraGridColumn16.Header.VisiblePosition = 15
        UltraGridColumn16.Width = 16
        UltraGridColumn17.Header.VisiblePosition = 16
        UltraGridColumn17.Width = 17
        UltraGridColumn18.Header.VisiblePosition = 17
        UltraGridColumn18.Width = 16
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17, UltraGridColumn18})
        Me.ugrFile2.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ugrFile2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugrFile2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrFile2.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance11.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance11.BorderColor = System.Drawing.SystemColors.Window
        Me.ugrFile2.DisplayLayout.GroupByBox.Appearance = Appearance11
        Appearance12.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrFile2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance12
        Me.ugrFile2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance13.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance13.BackColor2 = System.Drawing.SystemColors.Control
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance13.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrFile2.DisplayLayout.GroupByBox.PromptAppearance = Appearance13
        Me.ugrFile2.DisplayLayout.InterBandSpacing = 10
        Me.ugrFile2.DisplayLayout.MaxColScrollRegions = 1
        Me.ugrFile2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Appearance14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugrFile2.DisplayLayout.Override.ActiveCellAppearance = Appearance14
        Appearance15.ForeColor = System.Drawing.Color.Black
        Me.ugrFile2.DisplayLayout.Override.ActiveRowAppearance = Appearance15
        Appearance16.BackColor = System.Drawing.Color.Transparent
        Appearance16.BackColor2 = System.Drawing.Color.Transparent
        Me.ugrFile2.DisplayLayout.Override.ActiveRowCellAppearance = Appearance16
        Appearance17.ForeColor = System.Drawing.Color.Black
        Me.ugrFile2.DisplayLayout.Override.AddRowAppearance = Appearance17
        Appearance18.BackColor = System.Drawing.Color.Transparent
        Me.ugrFile2.DisplayLayout.Override.CardAreaAppearance = Appearance18
        Appearance19.BackColor = System.Drawing.Color.White
        Appearance19.BackColor2 = System.Drawing.Color.White
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugrFile2.DisplayLayout.Override.CellAppearance = Appearance19
        Me.ugrFile2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.ugrFile2.DisplayLayout.Override.CellPadding = 0
        Me.ugrFile2.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.ugrFile2.DisplayLayout.Override.GroupByRowAppearance = Appearance20
        Appearance21.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ugrFile2.DisplayLayout.Override.HeaderAppearance = Appearance21
        Me.ugrFile2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugrFile2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.Standard
        Me.ugrFile2.DisplayLayout.Override.MaxSelectedCells = 1
        Me.ugrFile2.DisplayLayout.Override.MaxSelectedRows = 1
        Appearance22.BackColor = System.Drawing.Color.White
        Appearance22.BorderColor = System.Drawing.Color.Silver
        Me.ugrFile2.DisplayLayout.Override.RowAppearance = Appearance22
        Appearance23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ugrFile2.DisplayLayout.Override.RowSelectorAppearance = Appearance23
        Me.ugrFile2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrFile2.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance24.BackColor = System.Drawing.Color.Transparent
        Appearance24.BackColor2 = System.Drawing.Color.Transparent
        Appearance24.ForeColor = System.Drawing.Color.Black
        Me.ugrFile2.DisplayLayout.Override.SelectedCellAppearance = Appearance24
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance25.BackHatchStyle = CType(1, Infragistics.Win.BackHatchStyle)
        Appearance25.ForeColor = System.Drawing.Color.White
        Me.ugrFile2.DisplayLayout.Override.SelectedRowAppearance = Appearance25
        Appearance26.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugrFile2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance26
        Me.ugrFile2.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ugrFile2.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugrFile2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugrFile2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugrFile2.DisplayLayout.UseFixedHeaders = True
        Me.ugrFile2.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.MultiBand
        Me.ugrFile2.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugrFile2.Enabled = False
        Me.ugrFile2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugrFile2.Location = New System.Drawing.Point(3, 3)
        Me.ugrFile2.Name = "ugrFile2"
        Me.ugrFile2.Size = New System.Drawing.Size(452, 216)
        Me.ugrFile2.TabIndex = 165
        Me.ugrFile2.Text = "UltraGrid1"
        '
        'UDSHexData_2
        '
        UltraDataColumn1.DefaultValue = ""
        UltraDataColumn2.DefaultValue = "0"
        UltraDataColumn3.DefaultValue = "0"
        UltraDataColumn4.DefaultValue = "0"
        UltraDataColumn5.DefaultValue = "0"
        UltraDataColumn6.DefaultValue = "0"
        UltraDataColumn7.DefaultValue = "0"
        UltraDataColumn8.DefaultValue = "0"
        UltraDataColumn9.DefaultValue = "0"
        UltraDataColumn10.DefaultValue = "0"
        UltraDataColumn10.ReadOnly = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn11.DefaultValue = "0"
        UltraDataColumn12.DefaultValue = "0"
        UltraDataColumn13.DefaultValue = "0"
        UltraDataColumn14.DefaultValue = "0"
        UltraDataColumn15.DefaultValue = "0"
        UltraDataColumn16.DefaultValue = "0"
        UltraDataColumn17.DefaultValue = "0"
        UltraDataColumn18.DefaultValue = ""
        Me.UDSHexData_2.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8, UltraDataColumn9, UltraDataColumn10, UltraDataColumn11, UltraDataColumn12, UltraDataColumn13, UltraDataColumn14, UltraDataColumn15, UltraDataColumn16, UltraDataColumn17, UltraDataColumn18})
        '
        'PanelSourceFile
        '
        Me.PanelSourceFile.Controls.Add(Me.UTControlFile1)
        Me.PanelSourceFile.Controls.Add(Me.ugrFile1)
        Me.PanelSourceFile.Location = New System.Drawing.Point(10, 162)
        Me.PanelSourceFile.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PanelSourceFile.Name = "PanelSourceFile"
        Me.PanelSourceFile.Size = New System.Drawing.Size(458, 330)
        Me.PanelSourceFile.TabIndex = 166
        Me.PanelSourceFile.Visible = False
        '
        'UTControlFile1
        '
        Me.UTControlFile1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UTControlFile1.Controls.Add(Me.UltraTabPageControl1)
        Me.UTControlFile1.Controls.Add(Me.UltraTabPageControl2)
        Me.UTControlFile1.Controls.Add(Me.UltraTabPageControl5)
        Me.UTControlFile1.Location = New System.Drawing.Point(3, 221)
        Me.UTControlFile1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UTControlFile1.Name = "UTControlFile1"
        Me.UTControlFile1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UTControlFile1.Size = New System.Drawing.Size(453, 106)
        Me.UTControlFile1.TabIndex = 176
        Appearance27.FontData.BoldAsString = "True"
        Appearance27.ForeColor = System.Drawing.Color.Green
        UltraTab4.Appearance = Appearance27
        UltraTab4.Key = "Bookmarks"
        UltraTab4.TabPage = Me.UltraTabPageControl1
        UltraTab4.Text = "Bookmarks"
        Appearance28.FontData.BoldAsString = "True"
        Appearance28.ForeColor = System.Drawing.Color.Green
        UltraTab5.Appearance = Appearance28
        UltraTab5.Key = "Disk Manager"
        UltraTab5.TabPage = Me.UltraTabPageControl2
        UltraTab5.Text = "Disk Manager"
        Appearance29.FontData.BoldAsString = "True"
        Appearance29.ForeColor = System.Drawing.Color.Green
        UltraTab6.Appearance = Appearance29
        UltraTab6.Key = "Serach Results"
        UltraTab6.TabPage = Me.UltraTabPageControl5
        UltraTab6.Text = "Serach Results"
        Me.UTControlFile1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab4, UltraTab5, UltraTab6})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-7500, -8125)
        Me.UltraTabSharedControlsPage1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(449, 80)
        '
        'ugrFile1
        '
        Me.ugrFile1.DataSource = Me.UDSHexData_1
        Appearance30.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance30.BackColor2 = System.Drawing.Color.White
        Appearance30.BackHatchStyle = CType(27, Infragistics.Win.BackHatchStyle)
        Me.ugrFile1.DisplayLayout.Appearance = Appearance30
        Me.ugrFile1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn19.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn19.Header.VisiblePosition = 0
        UltraGridColumn19.Width = 8
        UltraGridColumn20.Header.VisiblePosition = 1
        UltraGridColumn20.Width = 8
        UltraGridColumn21.Header.VisiblePosition = 2
        UltraGridColumn21.Width = 8
        UltraGridColumn22.Header.VisiblePosition = 3
        UltraGridColumn22.Width = 8
        UltraGridColumn23.Header.VisiblePosition = 7
        UltraGridColumn23.Width = 26
        UltraGridColumn24.Header.VisiblePosition = 6
        UltraGridColumn24.Width = 61
        UltraGridColumn25.Header.VisiblePosition = 4
        UltraGridColumn25.Width = 8
        UltraGridColumn26.Header.VisiblePosition = 5
        UltraGridColumn26.Width = 84
        UltraGridColumn27.Header.VisiblePosition = 8
        UltraGridColumn27.Width = 19
        UltraGridColumn28.Header.VisiblePosition = 9
        UltraGridColumn28.Width = 19
        UltraGridColumn29.Header.VisiblePosition = 10
        UltraGridColumn29.Width = 29
        UltraGridColumn30.Header.VisiblePosition = 11
        UltraGridColumn30.Width = 11
        UltraGridColumn31.Header.VisiblePosition = 12
        UltraGridColumn31.Width = 15
        UltraGridColumn32.Header.VisiblePosition = 13
        UltraGridColumn32.Width = 32
        UltraGridColumn33.Header.VisiblePosition = 14
        UltraGridColumn33.Width = 33
        UltraGridColumn34.Header.VisiblePosition = 15
        UltraGridColumn34.Width = 23
        UltraGridColumn35.Header.VisiblePosition = 16
        UltraGridColumn35.Width = 28
        UltraGridColumn36.Header.VisiblePosition = 17
        UltraGridColumn36.Width = 30
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn19, UltraGridColumn20, UltraGridColumn21, UltraGridColumn22, UltraGridColumn23, UltraGridColumn24, UltraGridColumn25, UltraGridColumn26, UltraGridColumn27, UltraGridColumn28, UltraGridColumn29, UltraGridColumn30, UltraGridColumn31, UltraGridColumn32, UltraGridColumn33, UltraGridColumn34, UltraGridColumn35, UltraGridColumn36})
        Me.ugrFile1.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.ugrFile1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugrFile1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrFile1.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance31.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance31.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance31.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance31.BorderColor = System.Drawing.SystemColors.Window
        Me.ugrFile1.DisplayLayout.GroupByBox.Appearance = Appearance31
        Appearance32.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrFile1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance32
        Me.ugrFile1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance33.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance33.BackColor2 = System.Drawing.SystemColors.Control
        Appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance33.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrFile1.DisplayLayout.GroupByBox.PromptAppearance = Appearance33
        Me.ugrFile1.DisplayLayout.InterBandSpacing = 10
        Me.ugrFile1.DisplayLayout.MaxColScrollRegions = 1
        Me.ugrFile1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance34.BackColor = System.Drawing.Color.Transparent
        Appearance34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugrFile1.DisplayLayout.Override.ActiveCellAppearance = Appearance34
        Appearance35.ForeColor = System.Drawing.Color.Black
        Me.ugrFile1.DisplayLayout.Override.ActiveRowAppearance = Appearance35
        Appearance36.BackColor = System.Drawing.Color.Transparent
        Appearance36.BackColor2 = System.Drawing.Color.Transparent
        Me.ugrFile1.DisplayLayout.Override.ActiveRowCellAppearance = Appearance36
        Appearance37.ForeColor = System.Drawing.Color.Black
        Me.ugrFile1.DisplayLayout.Override.AddRowAppearance = Appearance37
        Appearance38.BackColor = System.Drawing.Color.Transparent
        Me.ugrFile1.DisplayLayout.Override.CardAreaAppearance = Appearance38
        Appearance39.BackColor = System.Drawing.Color.White
        Appearance39.BackColor2 = System.Drawing.Color.White
        Appearance39.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugrFile1.DisplayLayout.Override.CellAppearance = Appearance39
        Me.ugrFile1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.ugrFile1.DisplayLayout.Override.CellPadding = 0
        Me.ugrFile1.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
        Appearance40.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.ugrFile1.DisplayLayout.Override.GroupByRowAppearance = Appearance40
        Appearance41.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ugrFile1.DisplayLayout.Override.HeaderAppearance = Appearance41
        Me.ugrFile1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugrFile1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.Standard
        Me.ugrFile1.DisplayLayout.Override.MaxSelectedCells = 1
        Me.ugrFile1.DisplayLayout.Override.MaxSelectedRows = 1
        Appearance42.BackColor = System.Drawing.Color.White
        Appearance42.BorderColor = System.Drawing.Color.Silver
        Me.ugrFile1.DisplayLayout.Override.RowAppearance = Appearance42
        Appearance43.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ugrFile1.DisplayLayout.Override.RowSelectorAppearance = Appearance43
        Me.ugrFile1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrFile1.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance44.BackColor = System.Drawing.Color.Transparent
        Appearance44.BackColor2 = System.Drawing.Color.Transparent
        Appearance44.ForeColor = System.Drawing.Color.Black
        Me.ugrFile1.DisplayLayout.Override.SelectedCellAppearance = Appearance44
        Appearance45.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance45.BackHatchStyle = CType(1, Infragistics.Win.BackHatchStyle)
        Appearance45.ForeColor = System.Drawing.Color.White
        Me.ugrFile1.DisplayLayout.Override.SelectedRowAppearance = Appearance45
        Appearance46.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugrFile1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance46
        Me.ugrFile1.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ugrFile1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugrFile1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugrFile1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugrFile1.DisplayLayout.UseFixedHeaders = True
        Me.ugrFile1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.MultiBand
        Me.ugrFile1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugrFile1.Enabled = False
        Me.ugrFile1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugrFile1.Location = New System.Drawing.Point(3, 3)
        Me.ugrFile1.Name = "ugrFile1"
        Me.ugrFile1.Size = New System.Drawing.Size(452, 216)
        Me.ugrFile1.TabIndex = 155
        Me.ugrFile1.Text = "UltraGrid1"
        '
        'UDSHexData_1
        '
        UltraDataColumn19.DefaultValue = ""
        UltraDataColumn20.DefaultValue = "0"
        UltraDataColumn21.DefaultValue = "0"
        UltraDataColumn22.DefaultValue = "0"
        UltraDataColumn23.DefaultValue = "0"
        UltraDataColumn24.DefaultValue = "0"
        UltraDataColumn25.DefaultValue = "0"
        UltraDataColumn26.DefaultValue = "0"
        UltraDataColumn27.DefaultValue = "0"
        UltraDataColumn28.DefaultValue = "0"
        UltraDataColumn28.ReadOnly = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn29.DefaultValue = "0"
        UltraDataColumn30.DefaultValue = "0"
        UltraDataColumn31.DefaultValue = "0"
        UltraDataColumn32.DefaultValue = "0"
        UltraDataColumn33.DefaultValue = "0"
        UltraDataColumn34.DefaultValue = "0"
        UltraDataColumn35.DefaultValue = "0"
        UltraDataColumn36.DefaultValue = ""
        Me.UDSHexData_1.Band.Columns.AddRange(New Object() {UltraDataColumn19, UltraDataColumn20, UltraDataColumn21, UltraDataColumn22, UltraDataColumn23, UltraDataColumn24, UltraDataColumn25, UltraDataColumn26, UltraDataColumn27, UltraDataColumn28, UltraDataColumn29, UltraDataColumn30, UltraDataColumn31, UltraDataColumn32, UltraDataColumn33, UltraDataColumn34, UltraDataColumn35, UltraDataColumn36})
        '
        'GBFile1Compare
        '
        Me.GBFile1Compare.Controls.Add(Me.File_1_ToolStrip)
        Me.GBFile1Compare.Controls.Add(Me.LBDriveInfo_1)
        Me.GBFile1Compare.Controls.Add(Me.CBFile1)
        Me.GBFile1Compare.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBFile1Compare.ForeColor = System.Drawing.Color.Green
        Me.GBFile1Compare.Location = New System.Drawing.Point(13, 41)
        Me.GBFile1Compare.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFile1Compare.Name = "GBFile1Compare"
        Me.GBFile1Compare.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFile1Compare.Size = New System.Drawing.Size(452, 116)
        Me.GBFile1Compare.TabIndex = 157
        Me.GBFile1Compare.TabStop = False
        Me.GBFile1Compare.Text = "File-1 General Information"
        '
        'File_1_ToolStrip
        '
        Me.File_1_ToolStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.File_1_ToolStrip.Enabled = False
        Me.File_1_ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.File1_ButtonGoToStart, Me.File1_ButtonGoToPrevious, Me.File1_ButtonGoToNext, Me.File1_ButtonGoToLast, Me.ToolStripSeparator15, Me.File1ShowIn_Hex_vs_Decimal, Me.ToolStripSeparator18, Me.File1ShowInBytes, Me.ToolStripSeparator19, Me.File1ShowInWords, Me.ToolStripSeparator20, Me.File1ShowInLong, Me.ToolStripSeparator16, Me.File1ShowInQuads, Me.ToolStripSeparator21, Me.ToolStripSplitButton19, Me.ToolStripSplitButton11})
        Me.File_1_ToolStrip.Location = New System.Drawing.Point(2, 89)
        Me.File_1_ToolStrip.Name = "File_1_ToolStrip"
        Me.File_1_ToolStrip.Size = New System.Drawing.Size(448, 25)
        Me.File_1_ToolStrip.TabIndex = 168
        Me.File_1_ToolStrip.Text = "ToolStrip2"
        '
        'File1_ButtonGoToStart
        '
        Me.File1_ButtonGoToStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File1_ButtonGoToStart.Image = My.Resources.Resources.LeftStop
        Me.File1_ButtonGoToStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File1_ButtonGoToStart.Name = "File1_ButtonGoToStart"
        Me.File1_ButtonGoToStart.Size = New System.Drawing.Size(23, 22)
        Me.File1_ButtonGoToStart.Text = "ToolStripSplitButton2"
        Me.File1_ButtonGoToStart.ToolTipText = "First Block"
        '
        'File1_ButtonGoToPrevious
        '
        Me.File1_ButtonGoToPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File1_ButtonGoToPrevious.Image = My.Resources.Resources.Left
        Me.File1_ButtonGoToPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File1_ButtonGoToPrevious.Name = "File1_ButtonGoToPrevious"
        Me.File1_ButtonGoToPrevious.Size = New System.Drawing.Size(23, 22)
        Me.File1_ButtonGoToPrevious.Text = "ToolStripSplitButton3"
        Me.File1_ButtonGoToPrevious.ToolTipText = "Pervuios Block"
        '
        'File1_ButtonGoToNext
        '
        Me.File1_ButtonGoToNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File1_ButtonGoToNext.Image = My.Resources.Resources.Right
        Me.File1_ButtonGoToNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File1_ButtonGoToNext.Name = "File1_ButtonGoToNext"
        Me.File1_ButtonGoToNext.Size = New System.Drawing.Size(23, 22)
        Me.File1_ButtonGoToNext.Text = "ToolStripSplitButton4"
        Me.File1_ButtonGoToNext.ToolTipText = "Next Block"
        '
        'File1_ButtonGoToLast
        '
        Me.File1_ButtonGoToLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File1_ButtonGoToLast.Image = My.Resources.Resources.RightStop
        Me.File1_ButtonGoToLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File1_ButtonGoToLast.Name = "File1_ButtonGoToLast"
        Me.File1_ButtonGoToLast.Size = New System.Drawing.Size(23, 22)
        Me.File1_ButtonGoToLast.Text = "ToolStripSplitButton1"
        Me.File1_ButtonGoToLast.ToolTipText = "Last Block"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
        '
        'File1ShowIn_Hex_vs_Decimal
        '
        Me.File1ShowIn_Hex_vs_Decimal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.File1ShowIn_Hex_vs_Decimal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File1ShowIn_Hex_vs_Decimal.Name = "File1ShowIn_Hex_vs_Decimal"
        Me.File1ShowIn_Hex_vs_Decimal.Size = New System.Drawing.Size(23, 22)
        Me.File1ShowIn_Hex_vs_Decimal.Text = "10"
        Me.File1ShowIn_Hex_vs_Decimal.ToolTipText = "View Offset in Decimal"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 25)
        '
        'File1ShowInBytes
        '
        Me.File1ShowInBytes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.File1ShowInBytes.Image = CType(resources.GetObject("File1ShowInBytes.Image"), System.Drawing.Image)
        Me.File1ShowInBytes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File1ShowInBytes.Name = "File1ShowInBytes"
        Me.File1ShowInBytes.Size = New System.Drawing.Size(23, 22)
        Me.File1ShowInBytes.Text = "B"
        Me.File1ShowInBytes.ToolTipText = "View Data as Byes(8 bits)"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 25)
        '
        'File1ShowInWords
        '
        Me.File1ShowInWords.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.File1ShowInWords.Image = CType(resources.GetObject("File1ShowInWords.Image"), System.Drawing.Image)
        Me.File1ShowInWords.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File1ShowInWords.Name = "File1ShowInWords"
        Me.File1ShowInWords.Size = New System.Drawing.Size(23, 22)
        Me.File1ShowInWords.Text = "W"
        Me.File1ShowInWords.ToolTipText = "View Data as Words (16 bits)"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 25)
        '
        'File1ShowInLong
        '
        Me.File1ShowInLong.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.File1ShowInLong.Image = CType(resources.GetObject("File1ShowInLong.Image"), System.Drawing.Image)
        Me.File1ShowInLong.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File1ShowInLong.Name = "File1ShowInLong"
        Me.File1ShowInLong.Size = New System.Drawing.Size(23, 22)
        Me.File1ShowInLong.Text = "L"
        Me.File1ShowInLong.ToolTipText = "View Data as Long (32 bits)"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 25)
        '
        'File1ShowInQuads
        '
        Me.File1ShowInQuads.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.File1ShowInQuads.Image = CType(resources.GetObject("File1ShowInQuads.Image"), System.Drawing.Image)
        Me.File1ShowInQuads.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File1ShowInQuads.Name = "File1ShowInQuads"
        Me.File1ShowInQuads.Size = New System.Drawing.Size(23, 22)
        Me.File1ShowInQuads.Text = "Q"
        Me.File1ShowInQuads.ToolTipText = "View Data as Quad (64bits)"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSplitButton19
        '
        Me.ToolStripSplitButton19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton19.Image = CType(resources.GetObject("ToolStripSplitButton19.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton19.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton19.Name = "ToolStripSplitButton19"
        Me.ToolStripSplitButton19.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripSplitButton19.Text = "Find Value"
        Me.ToolStripSplitButton19.ToolTipText = "Find "
        '
        'ToolStripSplitButton11
        '
        Me.ToolStripSplitButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton11.Image = My.Resources.Resources.GoToArrow
        Me.ToolStripSplitButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton11.Name = "ToolStripSplitButton11"
        Me.ToolStripSplitButton11.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripSplitButton11.Text = "G"
        Me.ToolStripSplitButton11.ToolTipText = "Go To.."
        '
        'LBDriveInfo_1
        '
        Me.LBDriveInfo_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBDriveInfo_1.FormattingEnabled = True
        Me.LBDriveInfo_1.HorizontalScrollbar = True
        Me.LBDriveInfo_1.Location = New System.Drawing.Point(3, 46)
        Me.LBDriveInfo_1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LBDriveInfo_1.Name = "LBDriveInfo_1"
        Me.LBDriveInfo_1.Size = New System.Drawing.Size(448, 43)
        Me.LBDriveInfo_1.TabIndex = 0
        '
        'CBFile1
        '
        Me.CBFile1.ForeColor = System.Drawing.Color.Blue
        Me.CBFile1.FormattingEnabled = True
        Me.CBFile1.Location = New System.Drawing.Point(3, 21)
        Me.CBFile1.Name = "CBFile1"
        Me.CBFile1.Size = New System.Drawing.Size(448, 21)
        Me.CBFile1.TabIndex = 4
        Me.CBFile1.Text = "Click Here to Load File (1)"
        '
        'GBDuplicateFile
        '
        Me.GBDuplicateFile.Controls.Add(Me.ToolStrip1)
        Me.GBDuplicateFile.Controls.Add(Me.LBFileInfo_3)
        Me.GBDuplicateFile.Controls.Add(Me.CBFileToDuplicate)
        Me.GBDuplicateFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBDuplicateFile.ForeColor = System.Drawing.Color.Green
        Me.GBDuplicateFile.Location = New System.Drawing.Point(13, 41)
        Me.GBDuplicateFile.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBDuplicateFile.Name = "GBDuplicateFile"
        Me.GBDuplicateFile.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBDuplicateFile.Size = New System.Drawing.Size(452, 116)
        Me.GBDuplicateFile.TabIndex = 167
        Me.GBDuplicateFile.TabStop = False
        Me.GBDuplicateFile.Text = "File to Duplicate"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Enabled = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton1, Me.ToolStripSplitButton2, Me.ToolStripSplitButton3, Me.ToolStripSplitButton4, Me.ToolStripSeparator1, Me.ToolStripButton1, Me.ToolStripSeparator5, Me.ToolStripButton2, Me.ToolStripSeparator7, Me.ToolStripButton3, Me.ToolStripSeparator8, Me.ToolStripButton4, Me.ToolStripSeparator10, Me.ToolStripButton5, Me.ToolStripSeparator12, Me.ToolStripSplitButton5})
        Me.ToolStrip1.Location = New System.Drawing.Point(2, 89)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(448, 25)
        Me.ToolStrip1.TabIndex = 168
        Me.ToolStrip1.Text = "ToolStrip2"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton1.Image = My.Resources.Resources.LeftStop
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButton1.Text = "ToolStripSplitButton2"
        Me.ToolStripSplitButton1.ToolTipText = "First Block"
        '
        'ToolStripSplitButton2
        '
        Me.ToolStripSplitButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton2.Image = My.Resources.Resources.Left
        Me.ToolStripSplitButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton2.Name = "ToolStripSplitButton2"
        Me.ToolStripSplitButton2.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButton2.Text = "ToolStripSplitButton3"
        Me.ToolStripSplitButton2.ToolTipText = "Pervuios Block"
        '
        'ToolStripSplitButton3
        '
        Me.ToolStripSplitButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton3.Image = My.Resources.Resources.Right
        Me.ToolStripSplitButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton3.Name = "ToolStripSplitButton3"
        Me.ToolStripSplitButton3.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButton3.Text = "ToolStripSplitButton4"
        Me.ToolStripSplitButton3.ToolTipText = "Next Block"
        '
        'ToolStripSplitButton4
        '
        Me.ToolStripSplitButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton4.Image = My.Resources.Resources.RightStop
        Me.ToolStripSplitButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton4.Name = "ToolStripSplitButton4"
        Me.ToolStripSplitButton4.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButton4.Text = "ToolStripSplitButton1"
        Me.ToolStripSplitButton4.ToolTipText = "Last Block"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "10"
        Me.ToolStripButton1.ToolTipText = "View Offset in Decimal"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "B"
        Me.ToolStripButton2.ToolTipText = "View Data as Byes(8 bits)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "W"
        Me.ToolStripButton3.ToolTipText = "View Data as Words (16 bits)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "L"
        Me.ToolStripButton4.ToolTipText = "View Data as Long (32 bits)"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = "Q"
        Me.ToolStripButton5.ToolTipText = "View Data as Quad (64bits)"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSplitButton5
        '
        Me.ToolStripSplitButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ToolStripSplitButton5.Image = CType(resources.GetObject("ToolStripSplitButton5.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton5.Name = "ToolStripSplitButton5"
        Me.ToolStripSplitButton5.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButton5.Text = "Find "
        Me.ToolStripSplitButton5.ToolTipText = "Find "
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(105, 22)
        Me.ToolStripMenuItem1.Text = "Value"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(105, 22)
        Me.ToolStripMenuItem2.Text = "String"
        '
        'LBFileInfo_3
        '
        Me.LBFileInfo_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBFileInfo_3.FormattingEnabled = True
        Me.LBFileInfo_3.HorizontalScrollbar = True
        Me.LBFileInfo_3.Location = New System.Drawing.Point(3, 46)
        Me.LBFileInfo_3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LBFileInfo_3.Name = "LBFileInfo_3"
        Me.LBFileInfo_3.Size = New System.Drawing.Size(454, 43)
        Me.LBFileInfo_3.TabIndex = 0
        '
        'CBFileToDuplicate
        '
        Me.CBFileToDuplicate.ForeColor = System.Drawing.Color.Blue
        Me.CBFileToDuplicate.FormattingEnabled = True
        Me.CBFileToDuplicate.Location = New System.Drawing.Point(3, 21)
        Me.CBFileToDuplicate.Name = "CBFileToDuplicate"
        Me.CBFileToDuplicate.Size = New System.Drawing.Size(454, 21)
        Me.CBFileToDuplicate.TabIndex = 4
        Me.CBFileToDuplicate.Text = "Click Here to load the to duplicate"
        '
        'GBDuplicatedFile
        '
        Me.GBDuplicatedFile.Controls.Add(Me.ToolStrip2)
        Me.GBDuplicatedFile.Controls.Add(Me.LBFileInfo_4)
        Me.GBDuplicatedFile.Controls.Add(Me.CBDuplicatedFile)
        Me.GBDuplicatedFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBDuplicatedFile.ForeColor = System.Drawing.Color.Green
        Me.GBDuplicatedFile.Location = New System.Drawing.Point(480, 41)
        Me.GBDuplicatedFile.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBDuplicatedFile.Name = "GBDuplicatedFile"
        Me.GBDuplicatedFile.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBDuplicatedFile.Size = New System.Drawing.Size(452, 116)
        Me.GBDuplicatedFile.TabIndex = 168
        Me.GBDuplicatedFile.TabStop = False
        Me.GBDuplicatedFile.Text = "Save Duplicated File As:"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Enabled = False
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton6, Me.ToolStripSplitButton7, Me.ToolStripSplitButton8, Me.ToolStripSplitButton9, Me.ToolStripSeparator13, Me.ToolStripButton6, Me.ToolStripSeparator17, Me.ToolStripButton7, Me.ToolStripSeparator25, Me.ToolStripButton8, Me.ToolStripSeparator26, Me.ToolStripButton9, Me.ToolStripSeparator27, Me.ToolStripButton10, Me.ToolStripSeparator28, Me.ToolStripSplitButton10})
        Me.ToolStrip2.Location = New System.Drawing.Point(2, 89)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(448, 25)
        Me.ToolStrip2.TabIndex = 169
        Me.ToolStrip2.Text = "ToolStrip3"
        '
        'ToolStripSplitButton6
        '
        Me.ToolStripSplitButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton6.Image = My.Resources.Resources.LeftStop
        Me.ToolStripSplitButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton6.Name = "ToolStripSplitButton6"
        Me.ToolStripSplitButton6.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButton6.Text = "ToolStripSplitButton2"
        Me.ToolStripSplitButton6.ToolTipText = "First Block"
        '
        'ToolStripSplitButton7
        '
        Me.ToolStripSplitButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton7.Image = My.Resources.Resources.Left
        Me.ToolStripSplitButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton7.Name = "ToolStripSplitButton7"
        Me.ToolStripSplitButton7.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButton7.Text = "ToolStripSplitButton3"
        Me.ToolStripSplitButton7.ToolTipText = "Pervuios Block"
        '
        'ToolStripSplitButton8
        '
        Me.ToolStripSplitButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton8.Image = My.Resources.Resources.Right
        Me.ToolStripSplitButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton8.Name = "ToolStripSplitButton8"
        Me.ToolStripSplitButton8.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButton8.Text = "ToolStripSplitButton4"
        Me.ToolStripSplitButton8.ToolTipText = "Next Block"
        '
        'ToolStripSplitButton9
        '
        Me.ToolStripSplitButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton9.Image = My.Resources.Resources.RightStop
        Me.ToolStripSplitButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton9.Name = "ToolStripSplitButton9"
        Me.ToolStripSplitButton9.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButton9.Text = "ToolStripSplitButton1"
        Me.ToolStripSplitButton9.ToolTipText = "Last Block"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Text = "10"
        Me.ToolStripButton6.ToolTipText = "View Offset in Decimal"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton7.Text = "B"
        Me.ToolStripButton7.ToolTipText = "View Data as Byes(8 bits)"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton8.Text = "W"
        Me.ToolStripButton8.ToolTipText = "View Data as Words (16 bits)"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton9.Text = "L"
        Me.ToolStripButton9.ToolTipText = "View Data as Long (32 bits)"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton10.Text = "Q"
        Me.ToolStripButton10.ToolTipText = "View Data as Quad (64bits)"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSplitButton10
        '
        Me.ToolStripSplitButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.ToolStripSplitButton10.Image = CType(resources.GetObject("ToolStripSplitButton10.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton10.Name = "ToolStripSplitButton10"
        Me.ToolStripSplitButton10.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButton10.Text = "Find "
        Me.ToolStripSplitButton10.ToolTipText = "Find "
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(105, 22)
        Me.ToolStripMenuItem3.Text = "Value"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(105, 22)
        Me.ToolStripMenuItem4.Text = "String"
        '
        'LBFileInfo_4
        '
        Me.LBFileInfo_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBFileInfo_4.FormattingEnabled = True
        Me.LBFileInfo_4.HorizontalScrollbar = True
        Me.LBFileInfo_4.Location = New System.Drawing.Point(2, 46)
        Me.LBFileInfo_4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LBFileInfo_4.Name = "LBFileInfo_4"
        Me.LBFileInfo_4.Size = New System.Drawing.Size(455, 43)
        Me.LBFileInfo_4.TabIndex = 0
        '
        'CBDuplicatedFile
        '
        Me.CBDuplicatedFile.ForeColor = System.Drawing.Color.Blue
        Me.CBDuplicatedFile.FormattingEnabled = True
        Me.CBDuplicatedFile.Location = New System.Drawing.Point(2, 20)
        Me.CBDuplicatedFile.Name = "CBDuplicatedFile"
        Me.CBDuplicatedFile.Size = New System.Drawing.Size(454, 21)
        Me.CBDuplicatedFile.TabIndex = 8
        Me.CBDuplicatedFile.Text = "Click Here to choose a file name to save the new file"
        '
        'GBFile2Compare
        '
        Me.GBFile2Compare.Controls.Add(Me.File_2_ToolStrip)
        Me.GBFile2Compare.Controls.Add(Me.LBDriveInfo_2)
        Me.GBFile2Compare.Controls.Add(Me.CBFile2)
        Me.GBFile2Compare.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBFile2Compare.ForeColor = System.Drawing.Color.Green
        Me.GBFile2Compare.Location = New System.Drawing.Point(480, 41)
        Me.GBFile2Compare.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFile2Compare.Name = "GBFile2Compare"
        Me.GBFile2Compare.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFile2Compare.Size = New System.Drawing.Size(452, 116)
        Me.GBFile2Compare.TabIndex = 158
        Me.GBFile2Compare.TabStop = False
        Me.GBFile2Compare.Text = "File-2 General  Information"
        '
        'File_2_ToolStrip
        '
        Me.File_2_ToolStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.File_2_ToolStrip.Enabled = False
        Me.File_2_ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.File2_ButtonGoToStart, Me.File2_ButtonGoToPrevious, Me.File2_ButtonGoToNext, Me.File2_ButtonGoToLast, Me.ToolStripSeparator6, Me.File2ShowIn_Hex_vs_Decimal, Me.ToolStripSeparator14, Me.File2ShowInBytes, Me.ToolStripSeparator22, Me.File2ShowInWords, Me.ToolStripSeparator23, Me.File2ShowInLong, Me.ToolStripSeparator24, Me.File2ShowInQuads, Me.ToolStripSeparator9, Me.ToolStripSplitButton20, Me.ToolStripSplitButton12})
        Me.File_2_ToolStrip.Location = New System.Drawing.Point(2, 89)
        Me.File_2_ToolStrip.Name = "File_2_ToolStrip"
        Me.File_2_ToolStrip.Size = New System.Drawing.Size(448, 25)
        Me.File_2_ToolStrip.TabIndex = 169
        Me.File_2_ToolStrip.Text = "ToolStrip3"
        '
        'File2_ButtonGoToStart
        '
        Me.File2_ButtonGoToStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File2_ButtonGoToStart.Image = My.Resources.Resources.LeftStop
        Me.File2_ButtonGoToStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File2_ButtonGoToStart.Name = "File2_ButtonGoToStart"
        Me.File2_ButtonGoToStart.Size = New System.Drawing.Size(23, 22)
        Me.File2_ButtonGoToStart.Text = "ToolStripSplitButton2"
        Me.File2_ButtonGoToStart.ToolTipText = "First Block"
        '
        'File2_ButtonGoToPrevious
        '
        Me.File2_ButtonGoToPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File2_ButtonGoToPrevious.Image = My.Resources.Resources.Left
        Me.File2_ButtonGoToPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File2_ButtonGoToPrevious.Name = "File2_ButtonGoToPrevious"
        Me.File2_ButtonGoToPrevious.Size = New System.Drawing.Size(23, 22)
        Me.File2_ButtonGoToPrevious.Text = "ToolStripSplitButton3"
        Me.File2_ButtonGoToPrevious.ToolTipText = "Pervuios Block"
        '
        'File2_ButtonGoToNext
        '
        Me.File2_ButtonGoToNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File2_ButtonGoToNext.Image = My.Resources.Resources.Right
        Me.File2_ButtonGoToNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File2_ButtonGoToNext.Name = "File2_ButtonGoToNext"
        Me.File2_ButtonGoToNext.Size = New System.Drawing.Size(23, 22)
        Me.File2_ButtonGoToNext.Text = "ToolStripSplitButton4"
        Me.File2_ButtonGoToNext.ToolTipText = "Next Block"
        '
        'File2_ButtonGoToLast
        '
        Me.File2_ButtonGoToLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File2_ButtonGoToLast.Image = My.Resources.Resources.RightStop
        Me.File2_ButtonGoToLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File2_ButtonGoToLast.Name = "File2_ButtonGoToLast"
        Me.File2_ButtonGoToLast.Size = New System.Drawing.Size(23, 22)
        Me.File2_ButtonGoToLast.Text = "ToolStripSplitButton1"
        Me.File2_ButtonGoToLast.ToolTipText = "Last Block"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'File2ShowIn_Hex_vs_Decimal
        '
        Me.File2ShowIn_Hex_vs_Decimal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.File2ShowIn_Hex_vs_Decimal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File2ShowIn_Hex_vs_Decimal.Name = "File2ShowIn_Hex_vs_Decimal"
        Me.File2ShowIn_Hex_vs_Decimal.Size = New System.Drawing.Size(23, 22)
        Me.File2ShowIn_Hex_vs_Decimal.Text = "10"
        Me.File2ShowIn_Hex_vs_Decimal.ToolTipText = "View Offset in Decimal"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 25)
        '
        'File2ShowInBytes
        '
        Me.File2ShowInBytes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.File2ShowInBytes.Image = CType(resources.GetObject("File2ShowInBytes.Image"), System.Drawing.Image)
        Me.File2ShowInBytes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File2ShowInBytes.Name = "File2ShowInBytes"
        Me.File2ShowInBytes.Size = New System.Drawing.Size(23, 22)
        Me.File2ShowInBytes.Text = "B"
        Me.File2ShowInBytes.ToolTipText = "View Data as Byes(8 bits)"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 25)
        '
        'File2ShowInWords
        '
        Me.File2ShowInWords.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.File2ShowInWords.Image = CType(resources.GetObject("File2ShowInWords.Image"), System.Drawing.Image)
        Me.File2ShowInWords.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File2ShowInWords.Name = "File2ShowInWords"
        Me.File2ShowInWords.Size = New System.Drawing.Size(23, 22)
        Me.File2ShowInWords.Text = "W"
        Me.File2ShowInWords.ToolTipText = "View Data as Words (16 bits)"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 25)
        '
        'File2ShowInLong
        '
        Me.File2ShowInLong.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.File2ShowInLong.Image = CType(resources.GetObject("File2ShowInLong.Image"), System.Drawing.Image)
        Me.File2ShowInLong.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File2ShowInLong.Name = "File2ShowInLong"
        Me.File2ShowInLong.Size = New System.Drawing.Size(23, 22)
        Me.File2ShowInLong.Text = "L"
        Me.File2ShowInLong.ToolTipText = "View Data as Long (32 bits)"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(6, 25)
        '
        'File2ShowInQuads
        '
        Me.File2ShowInQuads.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.File2ShowInQuads.Image = CType(resources.GetObject("File2ShowInQuads.Image"), System.Drawing.Image)
        Me.File2ShowInQuads.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File2ShowInQuads.Name = "File2ShowInQuads"
        Me.File2ShowInQuads.Size = New System.Drawing.Size(23, 22)
        Me.File2ShowInQuads.Text = "Q"
        Me.File2ShowInQuads.ToolTipText = "View Data as Quad (64bits)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSplitButton20
        '
        Me.ToolStripSplitButton20.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton20.Image = CType(resources.GetObject("ToolStripSplitButton20.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton20.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton20.Name = "ToolStripSplitButton20"
        Me.ToolStripSplitButton20.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripSplitButton20.Text = "Find "
        Me.ToolStripSplitButton20.ToolTipText = "Find "
        '
        'ToolStripSplitButton12
        '
        Me.ToolStripSplitButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton12.Image = My.Resources.Resources.GoToArrow
        Me.ToolStripSplitButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton12.Name = "ToolStripSplitButton12"
        Me.ToolStripSplitButton12.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripSplitButton12.Text = "G"
        Me.ToolStripSplitButton12.ToolTipText = "Go To.."
        '
        'LBDriveInfo_2
        '
        Me.LBDriveInfo_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBDriveInfo_2.FormattingEnabled = True
        Me.LBDriveInfo_2.HorizontalScrollbar = True
        Me.LBDriveInfo_2.Location = New System.Drawing.Point(2, 46)
        Me.LBDriveInfo_2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LBDriveInfo_2.Name = "LBDriveInfo_2"
        Me.LBDriveInfo_2.Size = New System.Drawing.Size(448, 43)
        Me.LBDriveInfo_2.TabIndex = 0
        '
        'CBFile2
        '
        Me.CBFile2.ForeColor = System.Drawing.Color.Blue
        Me.CBFile2.FormattingEnabled = True
        Me.CBFile2.Location = New System.Drawing.Point(2, 20)
        Me.CBFile2.Name = "CBFile2"
        Me.CBFile2.Size = New System.Drawing.Size(448, 21)
        Me.CBFile2.TabIndex = 8
        Me.CBFile2.Text = "Click Here to Load File (2)"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GlobalToolStrip
        '
        Me.GlobalToolStrip.Enabled = False
        Me.GlobalToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveAsText, Me.ToolStripSeparator2, Me.PrintDuplicationReport, Me.ToolStripSeparator3, Me.File_ButtonGoToStart, Me.File_ButtonGoToPrevious, Me.File_ButtonGoToNext, Me.File_ButtonGoToLast, Me.ToolStripSeparator11, Me.File_ButtonGoToFirst_NotEqual, Me.File_ButtonGoToPrevious_NotEqual, Me.File_ButtonGoToNext_NotEqual, Me.File_ButtonGoToLast_NotEqual, Me.ToolStripLabel1, Me.TBGlobalInfo, Me.HelpBackupHistory, Me.File_ButtonGoToFirst_Equal, Me.File_ButtonGoToPrevious_Equal, Me.File_ButtonGoToNext_Equal, Me.File_ButtonGoToLast_Equal})
        Me.GlobalToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.GlobalToolStrip.Name = "GlobalToolStrip"
        Me.GlobalToolStrip.Size = New System.Drawing.Size(938, 25)
        Me.GlobalToolStrip.TabIndex = 153
        Me.GlobalToolStrip.Text = "ToolStrip1"
        '
        'SaveAsText
        '
        Me.SaveAsText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveAsText.Image = CType(resources.GetObject("SaveAsText.Image"), System.Drawing.Image)
        Me.SaveAsText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveAsText.Name = "SaveAsText"
        Me.SaveAsText.Size = New System.Drawing.Size(23, 22)
        Me.SaveAsText.Text = "&Save"
        Me.SaveAsText.ToolTipText = "Save as text "
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'PrintDuplicationReport
        '
        Me.PrintDuplicationReport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintDuplicationReport.Image = CType(resources.GetObject("PrintDuplicationReport.Image"), System.Drawing.Image)
        Me.PrintDuplicationReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintDuplicationReport.Name = "PrintDuplicationReport"
        Me.PrintDuplicationReport.Size = New System.Drawing.Size(23, 22)
        Me.PrintDuplicationReport.Text = "&Print"
        Me.PrintDuplicationReport.ToolTipText = "Print logs"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'File_ButtonGoToStart
        '
        Me.File_ButtonGoToStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File_ButtonGoToStart.Image = My.Resources.Resources.LeftStop
        Me.File_ButtonGoToStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File_ButtonGoToStart.Name = "File_ButtonGoToStart"
        Me.File_ButtonGoToStart.Size = New System.Drawing.Size(23, 22)
        Me.File_ButtonGoToStart.Text = "ToolStripSplitButton2"
        Me.File_ButtonGoToStart.ToolTipText = "First Block"
        '
        'File_ButtonGoToPrevious
        '
        Me.File_ButtonGoToPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File_ButtonGoToPrevious.Image = My.Resources.Resources.Left
        Me.File_ButtonGoToPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File_ButtonGoToPrevious.Name = "File_ButtonGoToPrevious"
        Me.File_ButtonGoToPrevious.Size = New System.Drawing.Size(23, 22)
        Me.File_ButtonGoToPrevious.Text = "ToolStripSplitButton3"
        Me.File_ButtonGoToPrevious.ToolTipText = "Pervuios Block"
        '
        'File_ButtonGoToNext
        '
        Me.File_ButtonGoToNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File_ButtonGoToNext.Image = My.Resources.Resources.Right
        Me.File_ButtonGoToNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File_ButtonGoToNext.Name = "File_ButtonGoToNext"
        Me.File_ButtonGoToNext.Size = New System.Drawing.Size(23, 22)
        Me.File_ButtonGoToNext.Text = "ToolStripSplitButton4"
        Me.File_ButtonGoToNext.ToolTipText = "Next Block"
        '
        'File_ButtonGoToLast
        '
        Me.File_ButtonGoToLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File_ButtonGoToLast.Image = My.Resources.Resources.RightStop
        Me.File_ButtonGoToLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File_ButtonGoToLast.Name = "File_ButtonGoToLast"
        Me.File_ButtonGoToLast.Size = New System.Drawing.Size(23, 22)
        Me.File_ButtonGoToLast.Text = "ToolStripSplitButton1"
        Me.File_ButtonGoToLast.ToolTipText = "Last Block"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'File_ButtonGoToFirst_NotEqual
        '
        Me.File_ButtonGoToFirst_NotEqual.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File_ButtonGoToFirst_NotEqual.Image = My.Resources.Resources.LeftStop_Compare
        Me.File_ButtonGoToFirst_NotEqual.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File_ButtonGoToFirst_NotEqual.Name = "File_ButtonGoToFirst_NotEqual"
        Me.File_ButtonGoToFirst_NotEqual.Size = New System.Drawing.Size(23, 22)
        Me.File_ButtonGoToFirst_NotEqual.Text = "ToolStripSplitButton2"
        Me.File_ButtonGoToFirst_NotEqual.ToolTipText = "Find First Different"
        '
        'File_ButtonGoToPrevious_NotEqual
        '
        Me.File_ButtonGoToPrevious_NotEqual.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File_ButtonGoToPrevious_NotEqual.Image = My.Resources.Resources.Left_Compare
        Me.File_ButtonGoToPrevious_NotEqual.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File_ButtonGoToPrevious_NotEqual.Name = "File_ButtonGoToPrevious_NotEqual"
        Me.File_ButtonGoToPrevious_NotEqual.Size = New System.Drawing.Size(23, 22)
        Me.File_ButtonGoToPrevious_NotEqual.Text = "ToolStripSplitButton3"
        Me.File_ButtonGoToPrevious_NotEqual.ToolTipText = "Find Pervuios Different"
        '
        'File_ButtonGoToNext_NotEqual
        '
        Me.File_ButtonGoToNext_NotEqual.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File_ButtonGoToNext_NotEqual.Image = My.Resources.Resources.Right_Compare
        Me.File_ButtonGoToNext_NotEqual.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File_ButtonGoToNext_NotEqual.Name = "File_ButtonGoToNext_NotEqual"
        Me.File_ButtonGoToNext_NotEqual.Size = New System.Drawing.Size(23, 22)
        Me.File_ButtonGoToNext_NotEqual.Text = "ToolStripSplitButton4"
        Me.File_ButtonGoToNext_NotEqual.ToolTipText = "Find Next Different"
        '
        'File_ButtonGoToLast_NotEqual
        '
        Me.File_ButtonGoToLast_NotEqual.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File_ButtonGoToLast_NotEqual.Image = My.Resources.Resources.RightStop_Compare
        Me.File_ButtonGoToLast_NotEqual.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File_ButtonGoToLast_NotEqual.Name = "File_ButtonGoToLast_NotEqual"
        Me.File_ButtonGoToLast_NotEqual.Size = New System.Drawing.Size(23, 22)
        Me.File_ButtonGoToLast_NotEqual.Text = "ToolStripSplitButton1"
        Me.File_ButtonGoToLast_NotEqual.ToolTipText = "Find Last Different"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(61, 22)
        Me.ToolStripLabel1.Text = "Summery:"
        '
        'TBGlobalInfo
        '
        Me.TBGlobalInfo.Name = "TBGlobalInfo"
        Me.TBGlobalInfo.Size = New System.Drawing.Size(301, 25)
        '
        'HelpBackupHistory
        '
        Me.HelpBackupHistory.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpBackupHistory.Image = CType(resources.GetObject("HelpBackupHistory.Image"), System.Drawing.Image)
        Me.HelpBackupHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpBackupHistory.Name = "HelpBackupHistory"
        Me.HelpBackupHistory.Size = New System.Drawing.Size(23, 22)
        Me.HelpBackupHistory.Text = "He&lp"
        '
        'File_ButtonGoToFirst_Equal
        '
        Me.File_ButtonGoToFirst_Equal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File_ButtonGoToFirst_Equal.Image = My.Resources.Resources.LeftStop_Equals
        Me.File_ButtonGoToFirst_Equal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File_ButtonGoToFirst_Equal.Name = "File_ButtonGoToFirst_Equal"
        Me.File_ButtonGoToFirst_Equal.Size = New System.Drawing.Size(23, 24)
        Me.File_ButtonGoToFirst_Equal.Text = "ToolStripSplitButton2"
        Me.File_ButtonGoToFirst_Equal.ToolTipText = "Find First Equal"
        Me.File_ButtonGoToFirst_Equal.Visible = False
        '
        'File_ButtonGoToPrevious_Equal
        '
        Me.File_ButtonGoToPrevious_Equal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File_ButtonGoToPrevious_Equal.Image = My.Resources.Resources.Left_Equals
        Me.File_ButtonGoToPrevious_Equal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File_ButtonGoToPrevious_Equal.Name = "File_ButtonGoToPrevious_Equal"
        Me.File_ButtonGoToPrevious_Equal.Size = New System.Drawing.Size(23, 22)
        Me.File_ButtonGoToPrevious_Equal.Text = "ToolStripSplitButton3"
        Me.File_ButtonGoToPrevious_Equal.ToolTipText = "Find Previous Equal"
        Me.File_ButtonGoToPrevious_Equal.Visible = False
        '
        'File_ButtonGoToNext_Equal
        '
        Me.File_ButtonGoToNext_Equal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File_ButtonGoToNext_Equal.Image = My.Resources.Resources.Right_Equals
        Me.File_ButtonGoToNext_Equal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File_ButtonGoToNext_Equal.Name = "File_ButtonGoToNext_Equal"
        Me.File_ButtonGoToNext_Equal.Size = New System.Drawing.Size(23, 22)
        Me.File_ButtonGoToNext_Equal.Text = "ToolStripSplitButton4"
        Me.File_ButtonGoToNext_Equal.ToolTipText = "Find Next Equal"
        Me.File_ButtonGoToNext_Equal.Visible = False
        '
        'File_ButtonGoToLast_Equal
        '
        Me.File_ButtonGoToLast_Equal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File_ButtonGoToLast_Equal.Image = My.Resources.Resources.RightStop_Equals
        Me.File_ButtonGoToLast_Equal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File_ButtonGoToLast_Equal.Name = "File_ButtonGoToLast_Equal"
        Me.File_ButtonGoToLast_Equal.Size = New System.Drawing.Size(23, 22)
        Me.File_ButtonGoToLast_Equal.Text = "ToolStripSplitButton1"
        Me.File_ButtonGoToLast_Equal.ToolTipText = "Find Last Equal"
        Me.File_ButtonGoToLast_Equal.Visible = False
        '
        'GBCompareFolders
        '
        Me.GBCompareFolders.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GBCompareFolders.Controls.Add(Me.GBResult)
        Me.GBCompareFolders.Controls.Add(Me.UBCompareFolders)
        Me.GBCompareFolders.Controls.Add(Me.GBFolder2Info)
        Me.GBCompareFolders.Controls.Add(Me.GBFolder1Info)
        Me.GBCompareFolders.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBCompareFolders.ForeColor = System.Drawing.Color.Navy
        Me.GBCompareFolders.Location = New System.Drawing.Point(0, 48)
        Me.GBCompareFolders.Name = "GBCompareFolders"
        Me.GBCompareFolders.Size = New System.Drawing.Size(938, 498)
        Me.GBCompareFolders.TabIndex = 172
        Me.GBCompareFolders.TabStop = False
        Me.GBCompareFolders.Text = "Folders Compare"
        '
        'GBResult
        '
        Me.GBResult.Controls.Add(Me.ListBox2)
        Me.GBResult.Controls.Add(Me.CBReports)
        Me.GBResult.Controls.Add(Me.TBCurrentFile)
        Me.GBResult.Controls.Add(Me.Label3)
        Me.GBResult.Enabled = False
        Me.GBResult.ForeColor = System.Drawing.Color.Green
        Me.GBResult.Location = New System.Drawing.Point(10, 151)
        Me.GBResult.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBResult.Name = "GBResult"
        Me.GBResult.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBResult.Size = New System.Drawing.Size(923, 303)
        Me.GBResult.TabIndex = 174
        Me.GBResult.TabStop = False
        Me.GBResult.Text = " Result"
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.HorizontalScrollbar = True
        Me.ListBox2.Location = New System.Drawing.Point(12, 54)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.ScrollAlwaysVisible = True
        Me.ListBox2.Size = New System.Drawing.Size(907, 160)
        Me.ListBox2.TabIndex = 174
        '
        'CBReports
        '
        Me.CBReports.FormattingEnabled = True
        Me.CBReports.Items.AddRange(New Object() {"Missing Files In the Source Volume", "Missing Files In the Target Volume", "Files Failed To Compare", "Locked Files", "Hidden Files"})
        Me.CBReports.Location = New System.Drawing.Point(12, 28)
        Me.CBReports.Name = "CBReports"
        Me.CBReports.Size = New System.Drawing.Size(230, 21)
        Me.CBReports.TabIndex = 171
        '
        'TBCurrentFile
        '
        Me.TBCurrentFile.Location = New System.Drawing.Point(12, 261)
        Me.TBCurrentFile.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TBCurrentFile.Multiline = True
        Me.TBCurrentFile.Name = "TBCurrentFile"
        Me.TBCurrentFile.Size = New System.Drawing.Size(907, 19)
        Me.TBCurrentFile.TabIndex = 173
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 236)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 13)
        Me.Label3.TabIndex = 173
        Me.Label3.Text = "Comapring File: "
        '
        'UBCompareFolders
        '
        Me.UBCompareFolders.Enabled = False
        Me.UBCompareFolders.Location = New System.Drawing.Point(868, 8)
        Me.UBCompareFolders.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UBCompareFolders.Name = "UBCompareFolders"
        Me.UBCompareFolders.Size = New System.Drawing.Size(66, 28)
        Me.UBCompareFolders.TabIndex = 169
        Me.UBCompareFolders.Text = "Compare"
        '
        'GBFolder2Info
        '
        Me.GBFolder2Info.Controls.Add(Me.LBFolder2)
        Me.GBFolder2Info.Controls.Add(Me.CBFolder2)
        Me.GBFolder2Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBFolder2Info.ForeColor = System.Drawing.Color.Green
        Me.GBFolder2Info.Location = New System.Drawing.Point(478, 41)
        Me.GBFolder2Info.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFolder2Info.Name = "GBFolder2Info"
        Me.GBFolder2Info.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFolder2Info.Size = New System.Drawing.Size(458, 93)
        Me.GBFolder2Info.TabIndex = 158
        Me.GBFolder2Info.TabStop = False
        Me.GBFolder2Info.Text = "Folder-2 General  Information"
        '
        'LBFolder2
        '
        Me.LBFolder2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBFolder2.FormattingEnabled = True
        Me.LBFolder2.HorizontalScrollbar = True
        Me.LBFolder2.Location = New System.Drawing.Point(2, 46)
        Me.LBFolder2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LBFolder2.Name = "LBFolder2"
        Me.LBFolder2.Size = New System.Drawing.Size(450, 43)
        Me.LBFolder2.TabIndex = 0
        '
        'CBFolder2
        '
        Me.CBFolder2.ForeColor = System.Drawing.Color.Blue
        Me.CBFolder2.FormattingEnabled = True
        Me.CBFolder2.Location = New System.Drawing.Point(2, 20)
        Me.CBFolder2.Name = "CBFolder2"
        Me.CBFolder2.Size = New System.Drawing.Size(450, 21)
        Me.CBFolder2.TabIndex = 8
        Me.CBFolder2.Text = "Click Here to select folder (2)"
        '
        'GBFolder1Info
        '
        Me.GBFolder1Info.Controls.Add(Me.LBFolder1)
        Me.GBFolder1Info.Controls.Add(Me.CBFolder1)
        Me.GBFolder1Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBFolder1Info.ForeColor = System.Drawing.Color.Green
        Me.GBFolder1Info.Location = New System.Drawing.Point(10, 41)
        Me.GBFolder1Info.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFolder1Info.Name = "GBFolder1Info"
        Me.GBFolder1Info.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBFolder1Info.Size = New System.Drawing.Size(458, 93)
        Me.GBFolder1Info.TabIndex = 157
        Me.GBFolder1Info.TabStop = False
        Me.GBFolder1Info.Text = "Folder-1 General Information"
        '
        'LBFolder1
        '
        Me.LBFolder1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBFolder1.FormattingEnabled = True
        Me.LBFolder1.HorizontalScrollbar = True
        Me.LBFolder1.Location = New System.Drawing.Point(3, 46)
        Me.LBFolder1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LBFolder1.Name = "LBFolder1"
        Me.LBFolder1.Size = New System.Drawing.Size(449, 43)
        Me.LBFolder1.TabIndex = 0
        '
        'CBFolder1
        '
        Me.CBFolder1.ForeColor = System.Drawing.Color.Blue
        Me.CBFolder1.FormattingEnabled = True
        Me.CBFolder1.Location = New System.Drawing.Point(3, 21)
        Me.CBFolder1.Name = "CBFolder1"
        Me.CBFolder1.Size = New System.Drawing.Size(449, 21)
        Me.CBFolder1.TabIndex = 4
        Me.CBFolder1.Text = "Click Here to select folder (1)"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PicInfo)
        Me.Panel1.Controls.Add(Me.PicLog)
        Me.Panel1.Controls.Add(Me.PicWeb)
        Me.Panel1.Controls.Add(Me.PicHelp)
        Me.Panel1.Controls.Add(Me.PicHome)
        Me.Panel1.Location = New System.Drawing.Point(716, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(226, 48)
        Me.Panel1.TabIndex = 174
        '
        'PicInfo
        '
        Me.PicInfo.Image = My.Resources.Resources.HelpIcon1
        Me.PicInfo.Location = New System.Drawing.Point(181, 4)
        Me.PicInfo.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PicInfo.Name = "PicInfo"
        Me.PicInfo.Size = New System.Drawing.Size(40, 38)
        Me.PicInfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicInfo.TabIndex = 179
        Me.PicInfo.TabStop = False
        '
        'PicLog
        '
        Me.PicLog.Image = My.Resources.Resources.Bird_64x521
        Me.PicLog.Location = New System.Drawing.Point(136, 4)
        Me.PicLog.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PicLog.Name = "PicLog"
        Me.PicLog.Size = New System.Drawing.Size(40, 38)
        Me.PicLog.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicLog.TabIndex = 178
        Me.PicLog.TabStop = False
        '
        'PicWeb
        '
        Me.PicWeb.Image = My.Resources.Resources.globe64x87
        Me.PicWeb.Location = New System.Drawing.Point(92, 4)
        Me.PicWeb.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PicWeb.Name = "PicWeb"
        Me.PicWeb.Size = New System.Drawing.Size(40, 38)
        Me.PicWeb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicWeb.TabIndex = 177
        Me.PicWeb.TabStop = False
        '
        'PicHelp
        '
        Me.PicHelp.Image = My.Resources.Resources.help_64x66
        Me.PicHelp.Location = New System.Drawing.Point(48, 4)
        Me.PicHelp.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PicHelp.Name = "PicHelp"
        Me.PicHelp.Size = New System.Drawing.Size(40, 38)
        Me.PicHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicHelp.TabIndex = 176
        Me.PicHelp.TabStop = False
        '
        'PicHome
        '
        Me.PicHome.Image = My.Resources.Resources.home
        Me.PicHome.Location = New System.Drawing.Point(4, 4)
        Me.PicHome.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PicHome.Name = "PicHome"
        Me.PicHome.Size = New System.Drawing.Size(40, 38)
        Me.PicHome.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicHome.TabIndex = 175
        Me.PicHome.TabStop = False
        '
        'GBDiskDuplication
        '
        Me.GBDiskDuplication.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GBDiskDuplication.Controls.Add(Me.PanelImageInProgress)
        Me.GBDiskDuplication.Controls.Add(Me.UBDiskImage)
        Me.GBDiskDuplication.Controls.Add(Me.Panel2)
        Me.GBDiskDuplication.Controls.Add(Me.Panel4)
        Me.GBDiskDuplication.Controls.Add(Me.GBDisk1Info)
        Me.GBDiskDuplication.Controls.Add(Me.GBDisk2Info)
        Me.GBDiskDuplication.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBDiskDuplication.ForeColor = System.Drawing.Color.Navy
        Me.GBDiskDuplication.Location = New System.Drawing.Point(0, 48)
        Me.GBDiskDuplication.Name = "GBDiskDuplication"
        Me.GBDiskDuplication.Size = New System.Drawing.Size(938, 498)
        Me.GBDiskDuplication.TabIndex = 175
        Me.GBDiskDuplication.TabStop = False
        Me.GBDiskDuplication.Text = "Disk Duplication"
        '
        'PanelImageInProgress
        '
        Me.PanelImageInProgress.Controls.Add(Me.LblStatus)
        Me.PanelImageInProgress.Controls.Add(Me.ImageProgressBar)
        Me.PanelImageInProgress.Controls.Add(Me.lblImageStatus)
        Me.PanelImageInProgress.Location = New System.Drawing.Point(291, 298)
        Me.PanelImageInProgress.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PanelImageInProgress.Name = "PanelImageInProgress"
        Me.PanelImageInProgress.Size = New System.Drawing.Size(379, 81)
        Me.PanelImageInProgress.TabIndex = 172
        Me.PanelImageInProgress.Visible = False
        '
        'LblStatus
        '
        Me.LblStatus.AutoSize = True
        Me.LblStatus.ForeColor = System.Drawing.Color.Green
        Me.LblStatus.Location = New System.Drawing.Point(8, 8)
        Me.LblStatus.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(45, 13)
        Me.LblStatus.TabIndex = 172
        Me.LblStatus.Text = "Label2"
        '
        'ImageProgressBar
        '
        Appearance47.BackColor = System.Drawing.Color.White
        Appearance47.FontData.BoldAsString = "True"
        Appearance47.FontData.Name = "Verdana"
        Me.ImageProgressBar.Appearance = Appearance47
        Me.ImageProgressBar.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Appearance48.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance48.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance48.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Me.ImageProgressBar.FillAppearance = Appearance48
        Me.ImageProgressBar.Location = New System.Drawing.Point(10, 29)
        Me.ImageProgressBar.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ImageProgressBar.Name = "ImageProgressBar"
        Me.ImageProgressBar.Size = New System.Drawing.Size(352, 19)
        Me.ImageProgressBar.Step = 1
        Me.ImageProgressBar.Style = CType(0, Infragistics.Win.UltraWinProgressBar.ProgressBarStyle)
        Me.ImageProgressBar.TabIndex = 170
        Me.ImageProgressBar.Text = "[Formatted]"
        Me.ImageProgressBar.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblImageStatus
        '
        Me.lblImageStatus.AutoSize = True
        Me.lblImageStatus.ForeColor = System.Drawing.Color.Green
        Me.lblImageStatus.Location = New System.Drawing.Point(8, 53)
        Me.lblImageStatus.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblImageStatus.Name = "lblImageStatus"
        Me.lblImageStatus.Size = New System.Drawing.Size(45, 13)
        Me.lblImageStatus.TabIndex = 171
        Me.lblImageStatus.Text = "Label2"
        '
        'UBDiskImage
        '
        Me.UBDiskImage.Enabled = False
        Me.UBDiskImage.Location = New System.Drawing.Point(867, 14)
        Me.UBDiskImage.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UBDiskImage.Name = "UBDiskImage"
        Me.UBDiskImage.Size = New System.Drawing.Size(66, 28)
        Me.UBDiskImage.TabIndex = 169
        Me.UBDiskImage.Text = "Duplicate"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.grpTarget)
        Me.Panel2.Location = New System.Drawing.Point(479, 135)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(458, 105)
        Me.Panel2.TabIndex = 164
        '
        'grpTarget
        '
        Me.grpTarget.BorderStyle = CType(13, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.grpTarget.Controls.Add(Me.grpContainerTarget)
        Me.grpTarget.ExpandedSize = New System.Drawing.Size(453, OffsetSize)
        Me.grpTarget.ExpansionIndicator = CType(2, Infragistics.Win.Misc.GroupBoxExpansionIndicator)
        Me.grpTarget.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance49.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance49.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(216, Byte), Integer))
        Appearance49.BackColorDisabled = System.Drawing.Color.WhiteSmoke
        Appearance49.BackColorDisabled2 = System.Drawing.Color.WhiteSmoke
        Me.grpTarget.HeaderAppearance = Appearance49
        Me.grpTarget.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.grpTarget.Location = New System.Drawing.Point(2, 3)
        Me.grpTarget.Name = "grpTarget"
        Me.grpTarget.Size = New System.Drawing.Size(453, OffsetSize)
        Me.grpTarget.TabIndex = 178
        Me.grpTarget.Text = " "
        Me.grpTarget.ViewStyle = CType(2, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'grpContainerTarget
        '
        Me.grpContainerTarget.Controls.Add(Me.PicTarget)
        Me.grpContainerTarget.Controls.Add(Me.pnlLayoutTarget)
        Me.grpContainerTarget.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpContainerTarget.Location = New System.Drawing.Point(2, 19)
        Me.grpContainerTarget.Name = "grpContainerTarget"
        Me.grpContainerTarget.Size = New System.Drawing.Size(448, 69)
        Me.grpContainerTarget.TabIndex = 0
        '
        'PicTarget
        '
        Me.PicTarget.BorderShadowColor = System.Drawing.Color.Empty
        Me.PicTarget.Location = New System.Drawing.Point(3, 11)
        Me.PicTarget.Name = "PicTarget"
        Me.PicTarget.Size = New System.Drawing.Size(53, 39)
        Me.PicTarget.TabIndex = 2
        '
        'pnlLayoutTarget
        '
        Me.pnlLayoutTarget.BackColor = System.Drawing.Color.White
        Me.pnlLayoutTarget.Location = New System.Drawing.Point(62, 11)
        Me.pnlLayoutTarget.Name = "pnlLayoutTarget"
        Me.pnlLayoutTarget.Size = New System.Drawing.Size(379, 43)
        Me.pnlLayoutTarget.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.grpSource)
        Me.Panel4.Location = New System.Drawing.Point(10, 136)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(458, 104)
        Me.Panel4.TabIndex = 166
        '
        'grpSource
        '
        Me.grpSource.BorderStyle = CType(13, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.grpSource.Controls.Add(Me.grpContainerSource)
        Me.grpSource.ExpandedSize = New System.Drawing.Size(453, OffsetSize)
        Me.grpSource.ExpansionIndicator = CType(2, Infragistics.Win.Misc.GroupBoxExpansionIndicator)
        Me.grpSource.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance50.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance50.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(216, Byte), Integer))
        Appearance50.BackColorDisabled = System.Drawing.Color.WhiteSmoke
        Appearance50.BackColorDisabled2 = System.Drawing.Color.WhiteSmoke
        Me.grpSource.HeaderAppearance = Appearance50
        Me.grpSource.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.grpSource.Location = New System.Drawing.Point(3, 1)
        Me.grpSource.Name = "grpSource"
        Me.grpSource.Size = New System.Drawing.Size(453, OffsetSize)
        Me.grpSource.TabIndex = 177
        Me.grpSource.Text = " "
        Me.grpSource.ViewStyle = CType(2, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'grpContainerSource
        '
        Me.grpContainerSource.Controls.Add(Me.PicSource)
        Me.grpContainerSource.Controls.Add(Me.pnlLayoutSource)
        Me.grpContainerSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpContainerSource.Location = New System.Drawing.Point(2, 19)
        Me.grpContainerSource.Name = "grpContainerSource"
        Me.grpContainerSource.Size = New System.Drawing.Size(448, 69)
        Me.grpContainerSource.TabIndex = 0
        '
        'PicSource
        '
        Me.PicSource.BorderShadowColor = System.Drawing.Color.Empty
        Me.PicSource.Location = New System.Drawing.Point(3, 11)
        Me.PicSource.Name = "PicSource"
        Me.PicSource.Size = New System.Drawing.Size(53, 39)
        Me.PicSource.TabIndex = 2
        '
        'pnlLayoutSource
        '
        Me.pnlLayoutSource.BackColor = System.Drawing.Color.White
        Me.pnlLayoutSource.Location = New System.Drawing.Point(62, 11)
        Me.pnlLayoutSource.Name = "pnlLayoutSource"
        Me.pnlLayoutSource.Size = New System.Drawing.Size(379, 43)
        Me.pnlLayoutSource.TabIndex = 1
        '
        'GBDisk1Info
        '
        Me.GBDisk1Info.Controls.Add(Me.LBDisk1)
        Me.GBDisk1Info.Controls.Add(Me.CBDisk1)
        Me.GBDisk1Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBDisk1Info.ForeColor = System.Drawing.Color.Green
        Me.GBDisk1Info.Location = New System.Drawing.Point(10, 41)
        Me.GBDisk1Info.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBDisk1Info.Name = "GBDisk1Info"
        Me.GBDisk1Info.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBDisk1Info.Size = New System.Drawing.Size(458, 89)
        Me.GBDisk1Info.TabIndex = 157
        Me.GBDisk1Info.TabStop = False
        Me.GBDisk1Info.Text = "Source Disk General Information"
        '
        'LBDisk1
        '
        Me.LBDisk1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBDisk1.FormattingEnabled = True
        Me.LBDisk1.HorizontalScrollbar = True
        Me.LBDisk1.Location = New System.Drawing.Point(3, 46)
        Me.LBDisk1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LBDisk1.Name = "LBDisk1"
        Me.LBDisk1.Size = New System.Drawing.Size(454, 43)
        Me.LBDisk1.TabIndex = 0
        '
        'CBDisk1
        '
        Me.CBDisk1.ForeColor = System.Drawing.Color.Blue
        Me.CBDisk1.FormattingEnabled = True
        Me.CBDisk1.Location = New System.Drawing.Point(3, 21)
        Me.CBDisk1.Name = "CBDisk1"
        Me.CBDisk1.Size = New System.Drawing.Size(454, 21)
        Me.CBDisk1.TabIndex = 4
        Me.CBDisk1.Text = "Click Here to Load File (1)"
        '
        'GBDisk2Info
        '
        Me.GBDisk2Info.Controls.Add(Me.LBDisk2)
        Me.GBDisk2Info.Controls.Add(Me.CBDisk2)
        Me.GBDisk2Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBDisk2Info.ForeColor = System.Drawing.Color.Green
        Me.GBDisk2Info.Location = New System.Drawing.Point(478, 41)
        Me.GBDisk2Info.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBDisk2Info.Name = "GBDisk2Info"
        Me.GBDisk2Info.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GBDisk2Info.Size = New System.Drawing.Size(458, 89)
        Me.GBDisk2Info.TabIndex = 158
        Me.GBDisk2Info.TabStop = False
        Me.GBDisk2Info.Text = "Target Disk General  Information"
        '
        'LBDisk2
        '
        Me.LBDisk2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBDisk2.FormattingEnabled = True
        Me.LBDisk2.HorizontalScrollbar = True
        Me.LBDisk2.Location = New System.Drawing.Point(2, 46)
        Me.LBDisk2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LBDisk2.Name = "LBDisk2"
        Me.LBDisk2.Size = New System.Drawing.Size(455, 43)
        Me.LBDisk2.TabIndex = 0
        '
        'CBDisk2
        '
        Me.CBDisk2.ForeColor = System.Drawing.Color.Blue
        Me.CBDisk2.FormattingEnabled = True
        Me.CBDisk2.Location = New System.Drawing.Point(2, 20)
        Me.CBDisk2.Name = "CBDisk2"
        Me.CBDisk2.Size = New System.Drawing.Size(454, 21)
        Me.CBDisk2.TabIndex = 8
        Me.CBDisk2.Text = "Click Here to Load File (2)"
        '
        'FilesOpertaion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(938, 543)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GlobalToolStrip)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GBFileDuplicator)
        Me.Controls.Add(Me.GBCompareFolders)
        Me.Controls.Add(Me.GBDiskDuplication)
        Me.Controls.Add(Me.GBFilesCompare)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.MaximizeBox = False
        Me.Name = "FilesOpertaion"
        Me.Text = "Form1"
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.UltraTabPageControl4.ResumeLayout(False)
        CType(Me.grpDisk1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDisk1.ResumeLayout(False)
        Me.grpContainerDisk1.ResumeLayout(False)
        Me.UltraTabPageControl6.ResumeLayout(False)
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.grpDisk0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDisk0.ResumeLayout(False)
        Me.grpContainerDisk0.ResumeLayout(False)
        Me.UltraTabPageControl5.ResumeLayout(False)
        Me.GBFileDuplicator.ResumeLayout(False)
        Me.GBReports.ResumeLayout(False)
        Me.GBReports.PerformLayout()
        Me.PanelVolumeDuplicationProgress.ResumeLayout(False)
        Me.PanelVolumeDuplicationProgress.PerformLayout()
        Me.PicFileTransfer.ResumeLayout(False)
        Me.PicFileTransfer.PerformLayout()
        Me.PanelViewReports.ResumeLayout(False)
        Me.PanelViewReports.PerformLayout()
        Me.GBVolume2.ResumeLayout(False)
        Me.GBVolume1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GBFilesCompare.ResumeLayout(False)
        Me.PanelTargetFile.ResumeLayout(False)
        CType(Me.UTControlFile2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UTControlFile2.ResumeLayout(False)
        CType(Me.ugrFile2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSHexData_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSourceFile.ResumeLayout(False)
        CType(Me.UTControlFile1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UTControlFile1.ResumeLayout(False)
        CType(Me.ugrFile1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSHexData_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBFile1Compare.ResumeLayout(False)
        Me.GBFile1Compare.PerformLayout()
        Me.File_1_ToolStrip.ResumeLayout(False)
        Me.File_1_ToolStrip.PerformLayout()
        Me.GBDuplicateFile.ResumeLayout(False)
        Me.GBDuplicateFile.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GBDuplicatedFile.ResumeLayout(False)
        Me.GBDuplicatedFile.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.GBFile2Compare.ResumeLayout(False)
        Me.GBFile2Compare.PerformLayout()
        Me.File_2_ToolStrip.ResumeLayout(False)
        Me.File_2_ToolStrip.PerformLayout()
        Me.GlobalToolStrip.ResumeLayout(False)
        Me.GlobalToolStrip.PerformLayout()
        Me.GBCompareFolders.ResumeLayout(False)
        Me.GBResult.ResumeLayout(False)
        Me.GBResult.PerformLayout()
        Me.GBFolder2Info.ResumeLayout(False)
        Me.GBFolder1Info.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PicInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicWeb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicHome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBDiskDuplication.ResumeLayout(False)
        Me.PanelImageInProgress.ResumeLayout(False)
        Me.PanelImageInProgress.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.grpTarget, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTarget.ResumeLayout(False)
        Me.grpContainerTarget.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.grpSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSource.ResumeLayout(False)
        Me.grpContainerSource.ResumeLayout(False)
        Me.GBDisk1Info.ResumeLayout(False)
        Me.GBDisk2Info.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
