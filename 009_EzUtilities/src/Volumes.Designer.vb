<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Volumes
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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("0")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("1")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("2")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("3")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("4")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("5")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("6")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("7")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("8")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("9")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("10")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("11")
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("12")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("13")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("14")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("15")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("0")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("1")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("2")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("3")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("4")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("5")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("6")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("7")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("8")
        Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("9")
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("10")
        Dim UltraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("11")
        Dim UltraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("12")
        Dim UltraDataColumn14 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("13")
        Dim UltraDataColumn15 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("14")
        Dim UltraDataColumn16 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("15")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Volumes))
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.ugrHexEditor = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UDSBitMap = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DuplicateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VolumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ComapreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VolumesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RawDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.VolumeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalyzeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.RecentFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DriveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.PhysicalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogicalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataSizeToViewStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bytes512ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bytes1024ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bytes2048ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bytes4096ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bytes8192ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertBlockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddBookMarkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoToAddressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoToAdrressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValueToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StringToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValueToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StringToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClusterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ByteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Long32BitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ULong64BitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotePadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChecksumGenertatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BookMarksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.SaveAsText = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintDuplicationReport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSplitButton5 = New System.Windows.Forms.ToolStripSplitButton()
        Me.Main_FindValue = New System.Windows.Forms.ToolStripMenuItem()
        Me.Main_FindString = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.Main_ButtonGoToStart = New System.Windows.Forms.ToolStripButton()
        Me.Main_ButtonGoToPrevious = New System.Windows.Forms.ToolStripButton()
        Me.Main_ButtonGoToNext = New System.Windows.Forms.ToolStripButton()
        Me.File_ButtonGoToLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpBackupHistory = New System.Windows.Forms.ToolStripButton()
        Me.PanelSelectDevice = New System.Windows.Forms.Panel()
        Me.GBDeviceInfo = New System.Windows.Forms.GroupBox()
        Me.LBDriveInfo = New System.Windows.Forms.ListBox()
        Me.GBDrive_FileName = New System.Windows.Forms.GroupBox()
        Me.CBDevices = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LBChecksums = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LBBookMarks = New System.Windows.Forms.ListBox()
        Me.PanelDriveLayout = New System.Windows.Forms.Panel()
        Me.grpDisk0 = New Infragistics.Win.Misc.UltraExpandableGroupBox()
        Me.grpContainerDisk0 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel()
        Me.picDisk0 = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.pnlLayoutDisk0 = New System.Windows.Forms.Panel()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.CBViewSize = New System.Windows.Forms.ToolStripComboBox()
        CType(Me.ugrHexEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSBitMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelSelectDevice.SuspendLayout()
        Me.GBDeviceInfo.SuspendLayout()
        Me.GBDrive_FileName.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelDriveLayout.SuspendLayout()
        CType(Me.grpDisk0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDisk0.SuspendLayout()
        Me.grpContainerDisk0.SuspendLayout()
        Me.SuspendLayout()
        '
        'ugrHexEditor
        '
        Me.ugrHexEditor.DataSource = Me.UDSBitMap
        Appearance3.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance3.BackColor2 = System.Drawing.Color.White
        Appearance3.BackHatchStyle = Infragistics.Win.BackHatchStyle.LightHorizontal
        Me.ugrHexEditor.DisplayLayout.Appearance = Appearance3
        Me.ugrHexEditor.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Width = 14
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Width = 80
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.Width = 255
        UltraGridColumn4.Header.VisiblePosition = 6
        UltraGridColumn4.Width = 35
        UltraGridColumn5.Header.VisiblePosition = 5
        UltraGridColumn5.Width = 39
        UltraGridColumn6.Header.VisiblePosition = 3
        UltraGridColumn6.Width = 43
        UltraGridColumn7.Header.VisiblePosition = 4
        UltraGridColumn7.Width = 32
        UltraGridColumn8.Header.VisiblePosition = 7
        UltraGridColumn8.Width = 72
        UltraGridColumn9.Header.VisiblePosition = 8
        UltraGridColumn9.Width = 71
        UltraGridColumn10.Header.VisiblePosition = 9
        UltraGridColumn10.Width = 76
        UltraGridColumn11.Header.VisiblePosition = 10
        UltraGridColumn11.Width = 41
        UltraGridColumn12.Header.VisiblePosition = 11
        UltraGridColumn12.Width = 56
        UltraGridColumn13.Header.VisiblePosition = 12
        UltraGridColumn13.Width = 64
        UltraGridColumn14.Header.VisiblePosition = 13
        UltraGridColumn14.Width = 49
        UltraGridColumn15.Header.VisiblePosition = 14
        UltraGridColumn15.Width = 41
        UltraGridColumn16.Header.VisiblePosition = 15
        UltraGridColumn16.Width = 41
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16})
        Me.ugrHexEditor.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ugrHexEditor.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugrHexEditor.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrHexEditor.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.BorderColor = System.Drawing.SystemColors.Window
        Me.ugrHexEditor.DisplayLayout.GroupByBox.Appearance = Appearance5
        Appearance6.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrHexEditor.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance6
        Me.ugrHexEditor.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance7.BackColor2 = System.Drawing.SystemColors.Control
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrHexEditor.DisplayLayout.GroupByBox.PromptAppearance = Appearance7
        Me.ugrHexEditor.DisplayLayout.InterBandSpacing = 10
        Me.ugrHexEditor.DisplayLayout.MaxColScrollRegions = 1
        Me.ugrHexEditor.DisplayLayout.MaxRowScrollRegions = 1
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Appearance8.BackColor2 = System.Drawing.Color.Transparent
        Me.ugrHexEditor.DisplayLayout.Override.ActiveRowCellAppearance = Appearance8
        Appearance9.ForeColor = System.Drawing.Color.Black
        Me.ugrHexEditor.DisplayLayout.Override.AddRowAppearance = Appearance9
        Appearance10.BackColor = System.Drawing.Color.Transparent
        Me.ugrHexEditor.DisplayLayout.Override.CardAreaAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.Color.White
        Appearance11.BackColor2 = System.Drawing.Color.White
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugrHexEditor.DisplayLayout.Override.CellAppearance = Appearance11
        Me.ugrHexEditor.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.ugrHexEditor.DisplayLayout.Override.CellPadding = 0
        Me.ugrHexEditor.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.ugrHexEditor.DisplayLayout.Override.GroupByRowAppearance = Appearance12
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ugrHexEditor.DisplayLayout.Override.HeaderAppearance = Appearance13
        Me.ugrHexEditor.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugrHexEditor.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance14.BackColor = System.Drawing.Color.White
        Appearance14.BorderColor = System.Drawing.Color.Silver
        Me.ugrHexEditor.DisplayLayout.Override.RowAppearance = Appearance14
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ugrHexEditor.DisplayLayout.Override.RowSelectorAppearance = Appearance15
        Me.ugrHexEditor.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrHexEditor.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance16.BackColor = System.Drawing.Color.Transparent
        Appearance16.BackColor2 = System.Drawing.Color.Transparent
        Appearance16.ForeColor = System.Drawing.Color.Black
        Me.ugrHexEditor.DisplayLayout.Override.SelectedCellAppearance = Appearance16
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance1.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance1.ForeColor = System.Drawing.Color.White
        Me.ugrHexEditor.DisplayLayout.Override.SelectedRowAppearance = Appearance1
        Appearance2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugrHexEditor.DisplayLayout.Override.TemplateAddRowAppearance = Appearance2
        Me.ugrHexEditor.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ugrHexEditor.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugrHexEditor.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugrHexEditor.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugrHexEditor.DisplayLayout.UseFixedHeaders = True
        Me.ugrHexEditor.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugrHexEditor.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugrHexEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugrHexEditor.Location = New System.Drawing.Point(1, 286)
        Me.ugrHexEditor.Margin = New System.Windows.Forms.Padding(4)
        Me.ugrHexEditor.Name = "ugrHexEditor"
        Me.ugrHexEditor.Size = New System.Drawing.Size(1011, 305)
        Me.ugrHexEditor.TabIndex = 155
        Me.ugrHexEditor.Text = "UltraGrid1"
        '
        'UDSBitMap
        '
        UltraDataColumn1.DefaultValue = "0"
        UltraDataColumn2.DefaultValue = "0"
        UltraDataColumn3.DefaultValue = "0"
        UltraDataColumn4.DefaultValue = "0"
        UltraDataColumn5.DefaultValue = "0"
        UltraDataColumn6.DefaultValue = "0"
        UltraDataColumn7.DefaultValue = "0"
        UltraDataColumn8.DefaultValue = "0"
        UltraDataColumn9.DefaultValue = "0"
        UltraDataColumn9.ReadOnly = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn10.DefaultValue = "0"
        UltraDataColumn11.DefaultValue = "0"
        UltraDataColumn12.DefaultValue = "0"
        UltraDataColumn13.DefaultValue = "0"
        UltraDataColumn14.DefaultValue = "0"
        UltraDataColumn15.DefaultValue = "0"
        UltraDataColumn16.DefaultValue = "0"
        Me.UDSBitMap.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8, UltraDataColumn9, UltraDataColumn10, UltraDataColumn11, UltraDataColumn12, UltraDataColumn13, UltraDataColumn14, UltraDataColumn15, UltraDataColumn16})
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.DriveToolStripMenuItem, Me.EditToolStripMenuItem, Me.GoToAddressToolStripMenuItem, Me.ViewTypeToolStripMenuItem, Me.ToolsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1013, 28)
        Me.MenuStrip1.TabIndex = 157
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.NewToolStripMenuItem, Me.CloseToolStripMenuItem, Me.ToolStripMenuItem1, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.SaveAllToolStripMenuItem, Me.SaveSelectionToolStripMenuItem, Me.ToolStripMenuItem2, Me.ExportToolStripMenuItem, Me.ToolStripMenuItem3, Me.DuplicateToolStripMenuItem, Me.ToolStripSeparator1, Me.ComapreToolStripMenuItem, Me.ToolStripMenuItem4, Me.VolumeToolStripMenuItem1, Me.ToolStripSeparator6, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintSetupToolStripMenuItem, Me.ToolStripMenuItem5, Me.RecentFileToolStripMenuItem, Me.ToolStripMenuItem6, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(44, 24)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(171, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'SaveAllToolStripMenuItem
        '
        Me.SaveAllToolStripMenuItem.Name = "SaveAllToolStripMenuItem"
        Me.SaveAllToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.SaveAllToolStripMenuItem.Text = "Save All"
        '
        'SaveSelectionToolStripMenuItem
        '
        Me.SaveSelectionToolStripMenuItem.Name = "SaveSelectionToolStripMenuItem"
        Me.SaveSelectionToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.SaveSelectionToolStripMenuItem.Text = "Save Selection"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(171, 6)
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.ExportToolStripMenuItem.Text = "Export...."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(171, 6)
        '
        'DuplicateToolStripMenuItem
        '
        Me.DuplicateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1, Me.VolumeToolStripMenuItem})
        Me.DuplicateToolStripMenuItem.Name = "DuplicateToolStripMenuItem"
        Me.DuplicateToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.DuplicateToolStripMenuItem.Text = "Duplicate....."
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(129, 24)
        Me.FileToolStripMenuItem1.Text = "File"
        '
        'VolumeToolStripMenuItem
        '
        Me.VolumeToolStripMenuItem.Name = "VolumeToolStripMenuItem"
        Me.VolumeToolStripMenuItem.Size = New System.Drawing.Size(129, 24)
        Me.VolumeToolStripMenuItem.Text = "Volume"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(171, 6)
        '
        'ComapreToolStripMenuItem
        '
        Me.ComapreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilesToolStripMenuItem, Me.VolumesToolStripMenuItem})
        Me.ComapreToolStripMenuItem.Name = "ComapreToolStripMenuItem"
        Me.ComapreToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.ComapreToolStripMenuItem.Text = "Compare....."
        '
        'FilesToolStripMenuItem
        '
        Me.FilesToolStripMenuItem.Name = "FilesToolStripMenuItem"
        Me.FilesToolStripMenuItem.Size = New System.Drawing.Size(135, 24)
        Me.FilesToolStripMenuItem.Text = "Files"
        '
        'VolumesToolStripMenuItem
        '
        Me.VolumesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilesToolStripMenuItem1, Me.RawDataToolStripMenuItem})
        Me.VolumesToolStripMenuItem.Name = "VolumesToolStripMenuItem"
        Me.VolumesToolStripMenuItem.Size = New System.Drawing.Size(135, 24)
        Me.VolumesToolStripMenuItem.Text = "Volumes"
        '
        'FilesToolStripMenuItem1
        '
        Me.FilesToolStripMenuItem1.Name = "FilesToolStripMenuItem1"
        Me.FilesToolStripMenuItem1.Size = New System.Drawing.Size(160, 24)
        Me.FilesToolStripMenuItem1.Text = "File by File"
        '
        'RawDataToolStripMenuItem
        '
        Me.RawDataToolStripMenuItem.Name = "RawDataToolStripMenuItem"
        Me.RawDataToolStripMenuItem.Size = New System.Drawing.Size(160, 24)
        Me.RawDataToolStripMenuItem.Text = "Byte by Byte"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(171, 6)
        '
        'VolumeToolStripMenuItem1
        '
        Me.VolumeToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompareToolStripMenuItem, Me.DuplicateToolStripMenuItem1, Me.AnalyzeToolStripMenuItem})
        Me.VolumeToolStripMenuItem1.Name = "VolumeToolStripMenuItem1"
        Me.VolumeToolStripMenuItem1.Size = New System.Drawing.Size(174, 24)
        Me.VolumeToolStripMenuItem1.Text = "Volume...."
        '
        'CompareToolStripMenuItem
        '
        Me.CompareToolStripMenuItem.Name = "CompareToolStripMenuItem"
        Me.CompareToolStripMenuItem.Size = New System.Drawing.Size(142, 24)
        Me.CompareToolStripMenuItem.Text = "Compare"
        '
        'DuplicateToolStripMenuItem1
        '
        Me.DuplicateToolStripMenuItem1.Name = "DuplicateToolStripMenuItem1"
        Me.DuplicateToolStripMenuItem1.Size = New System.Drawing.Size(142, 24)
        Me.DuplicateToolStripMenuItem1.Text = "Duplicate"
        '
        'AnalyzeToolStripMenuItem
        '
        Me.AnalyzeToolStripMenuItem.Name = "AnalyzeToolStripMenuItem"
        Me.AnalyzeToolStripMenuItem.Size = New System.Drawing.Size(142, 24)
        Me.AnalyzeToolStripMenuItem.Text = "Analyze"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(171, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Preview"
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.PrintSetupToolStripMenuItem.Text = "Print Setup...."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(171, 6)
        '
        'RecentFileToolStripMenuItem
        '
        Me.RecentFileToolStripMenuItem.Name = "RecentFileToolStripMenuItem"
        Me.RecentFileToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.RecentFileToolStripMenuItem.Text = "Recent File"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(171, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'DriveToolStripMenuItem
        '
        Me.DriveToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.PhysicalToolStripMenuItem, Me.ToolStripMenuItem8, Me.LogicalToolStripMenuItem})
        Me.DriveToolStripMenuItem.Name = "DriveToolStripMenuItem"
        Me.DriveToolStripMenuItem.Size = New System.Drawing.Size(56, 24)
        Me.DriveToolStripMenuItem.Text = "Drive"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(178, 6)
        '
        'PhysicalToolStripMenuItem
        '
        Me.PhysicalToolStripMenuItem.Checked = True
        Me.PhysicalToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PhysicalToolStripMenuItem.Name = "PhysicalToolStripMenuItem"
        Me.PhysicalToolStripMenuItem.Size = New System.Drawing.Size(181, 24)
        Me.PhysicalToolStripMenuItem.Text = "Physical Device"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(178, 6)
        '
        'LogicalToolStripMenuItem
        '
        Me.LogicalToolStripMenuItem.Name = "LogicalToolStripMenuItem"
        Me.LogicalToolStripMenuItem.Size = New System.Drawing.Size(181, 24)
        Me.LogicalToolStripMenuItem.Text = "Logical Volume"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataSizeToViewStripMenuItem, Me.ToolStripMenuItem9, Me.InsertBlockToolStripMenuItem, Me.AddBookMarkToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(47, 24)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'DataSizeToViewStripMenuItem
        '
        Me.DataSizeToViewStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Bytes512ToolStripMenuItem, Me.Bytes1024ToolStripMenuItem, Me.Bytes2048ToolStripMenuItem, Me.Bytes4096ToolStripMenuItem, Me.Bytes8192ToolStripMenuItem})
        Me.DataSizeToViewStripMenuItem.Name = "DataSizeToViewStripMenuItem"
        Me.DataSizeToViewStripMenuItem.Size = New System.Drawing.Size(190, 24)
        Me.DataSizeToViewStripMenuItem.Text = "Data Size (Bytes)"
        '
        'Bytes512ToolStripMenuItem
        '
        Me.Bytes512ToolStripMenuItem.Checked = True
        Me.Bytes512ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Bytes512ToolStripMenuItem.Name = "Bytes512ToolStripMenuItem"
        Me.Bytes512ToolStripMenuItem.Size = New System.Drawing.Size(110, 24)
        Me.Bytes512ToolStripMenuItem.Tag = "512"
        Me.Bytes512ToolStripMenuItem.Text = "512"
        '
        'Bytes1024ToolStripMenuItem
        '
        Me.Bytes1024ToolStripMenuItem.Name = "Bytes1024ToolStripMenuItem"
        Me.Bytes1024ToolStripMenuItem.Size = New System.Drawing.Size(110, 24)
        Me.Bytes1024ToolStripMenuItem.Tag = "1024"
        Me.Bytes1024ToolStripMenuItem.Text = "1024"
        '
        'Bytes2048ToolStripMenuItem
        '
        Me.Bytes2048ToolStripMenuItem.Name = "Bytes2048ToolStripMenuItem"
        Me.Bytes2048ToolStripMenuItem.Size = New System.Drawing.Size(110, 24)
        Me.Bytes2048ToolStripMenuItem.Tag = "2048"
        Me.Bytes2048ToolStripMenuItem.Text = "2048"
        '
        'Bytes4096ToolStripMenuItem
        '
        Me.Bytes4096ToolStripMenuItem.Name = "Bytes4096ToolStripMenuItem"
        Me.Bytes4096ToolStripMenuItem.Size = New System.Drawing.Size(110, 24)
        Me.Bytes4096ToolStripMenuItem.Tag = "4096"
        Me.Bytes4096ToolStripMenuItem.Text = "4096"
        '
        'Bytes8192ToolStripMenuItem
        '
        Me.Bytes8192ToolStripMenuItem.Name = "Bytes8192ToolStripMenuItem"
        Me.Bytes8192ToolStripMenuItem.Size = New System.Drawing.Size(110, 24)
        Me.Bytes8192ToolStripMenuItem.Tag = "8192"
        Me.Bytes8192ToolStripMenuItem.Text = "8192"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(187, 6)
        '
        'InsertBlockToolStripMenuItem
        '
        Me.InsertBlockToolStripMenuItem.Name = "InsertBlockToolStripMenuItem"
        Me.InsertBlockToolStripMenuItem.Size = New System.Drawing.Size(190, 24)
        Me.InsertBlockToolStripMenuItem.Text = "Insert Block"
        Me.InsertBlockToolStripMenuItem.Visible = False
        '
        'AddBookMarkToolStripMenuItem
        '
        Me.AddBookMarkToolStripMenuItem.Name = "AddBookMarkToolStripMenuItem"
        Me.AddBookMarkToolStripMenuItem.Size = New System.Drawing.Size(190, 24)
        Me.AddBookMarkToolStripMenuItem.Text = "Add Bookmark"
        '
        'GoToAddressToolStripMenuItem
        '
        Me.GoToAddressToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GoToAdrressToolStripMenuItem, Me.SearchToolStripMenuItem, Me.InsertToolStripMenuItem, Me.ReplaceToolStripMenuItem})
        Me.GoToAddressToolStripMenuItem.Name = "GoToAddressToolStripMenuItem"
        Me.GoToAddressToolStripMenuItem.Size = New System.Drawing.Size(83, 24)
        Me.GoToAddressToolStripMenuItem.Text = "Functions"
        '
        'GoToAdrressToolStripMenuItem
        '
        Me.GoToAdrressToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdressToolStripMenuItem, Me.BlockToolStripMenuItem})
        Me.GoToAdrressToolStripMenuItem.Name = "GoToAdrressToolStripMenuItem"
        Me.GoToAdrressToolStripMenuItem.Size = New System.Drawing.Size(131, 24)
        Me.GoToAdrressToolStripMenuItem.Text = "Go To...."
        '
        'AdressToolStripMenuItem
        '
        Me.AdressToolStripMenuItem.Name = "AdressToolStripMenuItem"
        Me.AdressToolStripMenuItem.Size = New System.Drawing.Size(118, 24)
        Me.AdressToolStripMenuItem.Text = "Offset"
        '
        'BlockToolStripMenuItem
        '
        Me.BlockToolStripMenuItem.Name = "BlockToolStripMenuItem"
        Me.BlockToolStripMenuItem.Size = New System.Drawing.Size(118, 24)
        Me.BlockToolStripMenuItem.Text = "Block"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ValueToolStripMenuItem, Me.StringToolStripMenuItem})
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(131, 24)
        Me.SearchToolStripMenuItem.Text = "Search "
        '
        'ValueToolStripMenuItem
        '
        Me.ValueToolStripMenuItem.Name = "ValueToolStripMenuItem"
        Me.ValueToolStripMenuItem.Size = New System.Drawing.Size(117, 24)
        Me.ValueToolStripMenuItem.Text = "Value"
        '
        'StringToolStripMenuItem
        '
        Me.StringToolStripMenuItem.Name = "StringToolStripMenuItem"
        Me.StringToolStripMenuItem.Size = New System.Drawing.Size(117, 24)
        Me.StringToolStripMenuItem.Text = "String"
        '
        'InsertToolStripMenuItem
        '
        Me.InsertToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ValueToolStripMenuItem1, Me.StringToolStripMenuItem1})
        Me.InsertToolStripMenuItem.Name = "InsertToolStripMenuItem"
        Me.InsertToolStripMenuItem.Size = New System.Drawing.Size(131, 24)
        Me.InsertToolStripMenuItem.Text = "Insert"
        Me.InsertToolStripMenuItem.Visible = False
        '
        'ValueToolStripMenuItem1
        '
        Me.ValueToolStripMenuItem1.Name = "ValueToolStripMenuItem1"
        Me.ValueToolStripMenuItem1.Size = New System.Drawing.Size(117, 24)
        Me.ValueToolStripMenuItem1.Text = "Value"
        '
        'StringToolStripMenuItem1
        '
        Me.StringToolStripMenuItem1.Name = "StringToolStripMenuItem1"
        Me.StringToolStripMenuItem1.Size = New System.Drawing.Size(117, 24)
        Me.StringToolStripMenuItem1.Text = "String"
        '
        'ReplaceToolStripMenuItem
        '
        Me.ReplaceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ValueToolStripMenuItem2, Me.StringToolStripMenuItem2})
        Me.ReplaceToolStripMenuItem.Name = "ReplaceToolStripMenuItem"
        Me.ReplaceToolStripMenuItem.Size = New System.Drawing.Size(131, 24)
        Me.ReplaceToolStripMenuItem.Text = "Replace"
        Me.ReplaceToolStripMenuItem.Visible = False
        '
        'ValueToolStripMenuItem2
        '
        Me.ValueToolStripMenuItem2.Name = "ValueToolStripMenuItem2"
        Me.ValueToolStripMenuItem2.Size = New System.Drawing.Size(117, 24)
        Me.ValueToolStripMenuItem2.Text = "Value"
        '
        'StringToolStripMenuItem2
        '
        Me.StringToolStripMenuItem2.Name = "StringToolStripMenuItem2"
        Me.StringToolStripMenuItem2.Size = New System.Drawing.Size(117, 24)
        Me.StringToolStripMenuItem2.Text = "String"
        '
        'ViewTypeToolStripMenuItem
        '
        Me.ViewTypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TypeToolStripMenuItem, Me.ModeToolStripMenuItem})
        Me.ViewTypeToolStripMenuItem.Name = "ViewTypeToolStripMenuItem"
        Me.ViewTypeToolStripMenuItem.Size = New System.Drawing.Size(53, 24)
        Me.ViewTypeToolStripMenuItem.Text = "View"
        '
        'TypeToolStripMenuItem
        '
        Me.TypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SectorToolStripMenuItem, Me.ClusterToolStripMenuItem})
        Me.TypeToolStripMenuItem.Name = "TypeToolStripMenuItem"
        Me.TypeToolStripMenuItem.Size = New System.Drawing.Size(117, 24)
        Me.TypeToolStripMenuItem.Text = "Type"
        '
        'SectorToolStripMenuItem
        '
        Me.SectorToolStripMenuItem.Checked = True
        Me.SectorToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SectorToolStripMenuItem.Name = "SectorToolStripMenuItem"
        Me.SectorToolStripMenuItem.Size = New System.Drawing.Size(123, 24)
        Me.SectorToolStripMenuItem.Text = "Sector"
        '
        'ClusterToolStripMenuItem
        '
        Me.ClusterToolStripMenuItem.Name = "ClusterToolStripMenuItem"
        Me.ClusterToolStripMenuItem.Size = New System.Drawing.Size(123, 24)
        Me.ClusterToolStripMenuItem.Text = "Cluster"
        '
        'ModeToolStripMenuItem
        '
        Me.ModeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ByteToolStripMenuItem, Me.WordToolStripMenuItem, Me.Long32BitToolStripMenuItem, Me.ULong64BitToolStripMenuItem})
        Me.ModeToolStripMenuItem.Name = "ModeToolStripMenuItem"
        Me.ModeToolStripMenuItem.Size = New System.Drawing.Size(117, 24)
        Me.ModeToolStripMenuItem.Text = "Mode"
        '
        'ByteToolStripMenuItem
        '
        Me.ByteToolStripMenuItem.Checked = True
        Me.ByteToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ByteToolStripMenuItem.Name = "ByteToolStripMenuItem"
        Me.ByteToolStripMenuItem.Size = New System.Drawing.Size(169, 24)
        Me.ByteToolStripMenuItem.Text = "Byte"
        '
        'WordToolStripMenuItem
        '
        Me.WordToolStripMenuItem.Name = "WordToolStripMenuItem"
        Me.WordToolStripMenuItem.Size = New System.Drawing.Size(169, 24)
        Me.WordToolStripMenuItem.Text = "Word"
        '
        'Long32BitToolStripMenuItem
        '
        Me.Long32BitToolStripMenuItem.Name = "Long32BitToolStripMenuItem"
        Me.Long32BitToolStripMenuItem.Size = New System.Drawing.Size(169, 24)
        Me.Long32BitToolStripMenuItem.Text = "Long(32 Bit)"
        '
        'ULong64BitToolStripMenuItem
        '
        Me.ULong64BitToolStripMenuItem.Name = "ULong64BitToolStripMenuItem"
        Me.ULong64BitToolStripMenuItem.Size = New System.Drawing.Size(169, 24)
        Me.ULong64BitToolStripMenuItem.Text = "ULong(64 Bit)"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CalculatorToolStripMenuItem, Me.NotePadToolStripMenuItem, Me.ChecksumGenertatorToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(57, 24)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'CalculatorToolStripMenuItem
        '
        Me.CalculatorToolStripMenuItem.Name = "CalculatorToolStripMenuItem"
        Me.CalculatorToolStripMenuItem.Size = New System.Drawing.Size(219, 24)
        Me.CalculatorToolStripMenuItem.Text = "Calculator"
        '
        'NotePadToolStripMenuItem
        '
        Me.NotePadToolStripMenuItem.Image = CType(resources.GetObject("NotePadToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NotePadToolStripMenuItem.Name = "NotePadToolStripMenuItem"
        Me.NotePadToolStripMenuItem.Size = New System.Drawing.Size(219, 24)
        Me.NotePadToolStripMenuItem.Text = "Notepad"
        '
        'ChecksumGenertatorToolStripMenuItem
        '
        Me.ChecksumGenertatorToolStripMenuItem.Name = "ChecksumGenertatorToolStripMenuItem"
        Me.ChecksumGenertatorToolStripMenuItem.Size = New System.Drawing.Size(219, 24)
        Me.ChecksumGenertatorToolStripMenuItem.Text = "Checksum Genertator"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BookMarksToolStripMenuItem})
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(219, 24)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'BookMarksToolStripMenuItem
        '
        Me.BookMarksToolStripMenuItem.Name = "BookMarksToolStripMenuItem"
        Me.BookMarksToolStripMenuItem.Size = New System.Drawing.Size(155, 24)
        Me.BookMarksToolStripMenuItem.Text = "Book Marks"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveAsText, Me.ToolStripSeparator2, Me.PrintDuplicationReport, Me.ToolStripSeparator3, Me.ToolStripSplitButton5, Me.ToolStripSeparator12, Me.Main_ButtonGoToStart, Me.Main_ButtonGoToPrevious, Me.Main_ButtonGoToNext, Me.File_ButtonGoToLast, Me.ToolStripSeparator4, Me.HelpBackupHistory, Me.ToolStripLabel1, Me.CBViewSize})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 28)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1013, 28)
        Me.ToolStrip1.TabIndex = 158
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'SaveAsText
        '
        Me.SaveAsText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveAsText.Image = CType(resources.GetObject("SaveAsText.Image"), System.Drawing.Image)
        Me.SaveAsText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveAsText.Name = "SaveAsText"
        Me.SaveAsText.Size = New System.Drawing.Size(23, 25)
        Me.SaveAsText.Text = "&Save"
        Me.SaveAsText.ToolTipText = "Save as text "
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 28)
        '
        'PrintDuplicationReport
        '
        Me.PrintDuplicationReport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintDuplicationReport.Image = CType(resources.GetObject("PrintDuplicationReport.Image"), System.Drawing.Image)
        Me.PrintDuplicationReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintDuplicationReport.Name = "PrintDuplicationReport"
        Me.PrintDuplicationReport.Size = New System.Drawing.Size(23, 25)
        Me.PrintDuplicationReport.Text = "&Print"
        Me.PrintDuplicationReport.ToolTipText = "Print logs"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripSplitButton5
        '
        Me.ToolStripSplitButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Main_FindValue, Me.Main_FindString})
        Me.ToolStripSplitButton5.Image = CType(resources.GetObject("ToolStripSplitButton5.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton5.Name = "ToolStripSplitButton5"
        Me.ToolStripSplitButton5.Size = New System.Drawing.Size(32, 25)
        Me.ToolStripSplitButton5.Text = "Find "
        Me.ToolStripSplitButton5.ToolTipText = "Find "
        '
        'Main_FindValue
        '
        Me.Main_FindValue.Name = "Main_FindValue"
        Me.Main_FindValue.Size = New System.Drawing.Size(117, 24)
        Me.Main_FindValue.Text = "Value"
        '
        'Main_FindString
        '
        Me.Main_FindString.Name = "Main_FindString"
        Me.Main_FindString.Size = New System.Drawing.Size(117, 24)
        Me.Main_FindString.Text = "String"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 28)
        '
        'Main_ButtonGoToStart
        '
        Me.Main_ButtonGoToStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Main_ButtonGoToStart.Image = CType(resources.GetObject("Main_ButtonGoToStart.Image"), System.Drawing.Image)
        Me.Main_ButtonGoToStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Main_ButtonGoToStart.Name = "Main_ButtonGoToStart"
        Me.Main_ButtonGoToStart.Size = New System.Drawing.Size(23, 25)
        Me.Main_ButtonGoToStart.Text = "ToolStripSplitButton2"
        Me.Main_ButtonGoToStart.ToolTipText = "First Sector"
        '
        'Main_ButtonGoToPrevious
        '
        Me.Main_ButtonGoToPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Main_ButtonGoToPrevious.Image = CType(resources.GetObject("Main_ButtonGoToPrevious.Image"), System.Drawing.Image)
        Me.Main_ButtonGoToPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Main_ButtonGoToPrevious.Name = "Main_ButtonGoToPrevious"
        Me.Main_ButtonGoToPrevious.Size = New System.Drawing.Size(23, 25)
        Me.Main_ButtonGoToPrevious.Text = "ToolStripSplitButton3"
        Me.Main_ButtonGoToPrevious.ToolTipText = "Pervuios Sector"
        '
        'Main_ButtonGoToNext
        '
        Me.Main_ButtonGoToNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Main_ButtonGoToNext.Image = CType(resources.GetObject("Main_ButtonGoToNext.Image"), System.Drawing.Image)
        Me.Main_ButtonGoToNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Main_ButtonGoToNext.Name = "Main_ButtonGoToNext"
        Me.Main_ButtonGoToNext.Size = New System.Drawing.Size(23, 25)
        Me.Main_ButtonGoToNext.Text = "ToolStripSplitButton4"
        Me.Main_ButtonGoToNext.ToolTipText = "Next Sector"
        '
        'File_ButtonGoToLast
        '
        Me.File_ButtonGoToLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File_ButtonGoToLast.Image = CType(resources.GetObject("File_ButtonGoToLast.Image"), System.Drawing.Image)
        Me.File_ButtonGoToLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File_ButtonGoToLast.Name = "File_ButtonGoToLast"
        Me.File_ButtonGoToLast.Size = New System.Drawing.Size(23, 25)
        Me.File_ButtonGoToLast.Text = "ToolStripSplitButton1"
        Me.File_ButtonGoToLast.ToolTipText = "Last Sector"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 28)
        '
        'HelpBackupHistory
        '
        Me.HelpBackupHistory.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpBackupHistory.Image = CType(resources.GetObject("HelpBackupHistory.Image"), System.Drawing.Image)
        Me.HelpBackupHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpBackupHistory.Name = "HelpBackupHistory"
        Me.HelpBackupHistory.Size = New System.Drawing.Size(23, 25)
        Me.HelpBackupHistory.Text = "He&lp"
        '
        'PanelSelectDevice
        '
        Me.PanelSelectDevice.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelSelectDevice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelSelectDevice.Controls.Add(Me.GBDeviceInfo)
        Me.PanelSelectDevice.Controls.Add(Me.GBDrive_FileName)
        Me.PanelSelectDevice.Location = New System.Drawing.Point(0, 58)
        Me.PanelSelectDevice.Name = "PanelSelectDevice"
        Me.PanelSelectDevice.Size = New System.Drawing.Size(1011, 109)
        Me.PanelSelectDevice.TabIndex = 159
        '
        'GBDeviceInfo
        '
        Me.GBDeviceInfo.Controls.Add(Me.LBDriveInfo)
        Me.GBDeviceInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBDeviceInfo.ForeColor = System.Drawing.Color.Green
        Me.GBDeviceInfo.Location = New System.Drawing.Point(564, 4)
        Me.GBDeviceInfo.Name = "GBDeviceInfo"
        Me.GBDeviceInfo.Size = New System.Drawing.Size(442, 96)
        Me.GBDeviceInfo.TabIndex = 62
        Me.GBDeviceInfo.TabStop = False
        Me.GBDeviceInfo.Text = "Device Information"
        '
        'LBDriveInfo
        '
        Me.LBDriveInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBDriveInfo.FormattingEnabled = True
        Me.LBDriveInfo.ItemHeight = 16
        Me.LBDriveInfo.Location = New System.Drawing.Point(6, 21)
        Me.LBDriveInfo.Name = "LBDriveInfo"
        Me.LBDriveInfo.Size = New System.Drawing.Size(434, 68)
        Me.LBDriveInfo.TabIndex = 0
        '
        'GBDrive_FileName
        '
        Me.GBDrive_FileName.Controls.Add(Me.CBDevices)
        Me.GBDrive_FileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBDrive_FileName.ForeColor = System.Drawing.Color.Green
        Me.GBDrive_FileName.Location = New System.Drawing.Point(3, 4)
        Me.GBDrive_FileName.Name = "GBDrive_FileName"
        Me.GBDrive_FileName.Size = New System.Drawing.Size(555, 96)
        Me.GBDrive_FileName.TabIndex = 63
        Me.GBDrive_FileName.TabStop = False
        Me.GBDrive_FileName.Text = "Physical Device"
        '
        'CBDevices
        '
        Me.CBDevices.FormattingEnabled = True
        Me.CBDevices.Location = New System.Drawing.Point(21, 36)
        Me.CBDevices.Margin = New System.Windows.Forms.Padding(4)
        Me.CBDevices.Name = "CBDevices"
        Me.CBDevices.Size = New System.Drawing.Size(502, 24)
        Me.CBDevices.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Location = New System.Drawing.Point(1, 598)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1012, 120)
        Me.Panel1.TabIndex = 161
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LBChecksums)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Green
        Me.GroupBox2.Location = New System.Drawing.Point(730, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(276, 111)
        Me.GroupBox2.TabIndex = 163
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "CheckSums"
        '
        'LBChecksums
        '
        Me.LBChecksums.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBChecksums.FormattingEnabled = True
        Me.LBChecksums.HorizontalScrollbar = True
        Me.LBChecksums.ItemHeight = 16
        Me.LBChecksums.Location = New System.Drawing.Point(6, 21)
        Me.LBChecksums.Name = "LBChecksums"
        Me.LBChecksums.Size = New System.Drawing.Size(264, 84)
        Me.LBChecksums.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LBBookMarks)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Green
        Me.GroupBox1.Location = New System.Drawing.Point(2, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(722, 111)
        Me.GroupBox1.TabIndex = 162
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Book Marks"
        '
        'LBBookMarks
        '
        Me.LBBookMarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBBookMarks.FormattingEnabled = True
        Me.LBBookMarks.ItemHeight = 16
        Me.LBBookMarks.Location = New System.Drawing.Point(6, 21)
        Me.LBBookMarks.Name = "LBBookMarks"
        Me.LBBookMarks.Size = New System.Drawing.Size(711, 84)
        Me.LBBookMarks.TabIndex = 0
        '
        'PanelDriveLayout
        '
        Me.PanelDriveLayout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDriveLayout.Controls.Add(Me.grpDisk0)
        Me.PanelDriveLayout.Location = New System.Drawing.Point(1, 174)
        Me.PanelDriveLayout.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelDriveLayout.Name = "PanelDriveLayout"
        Me.PanelDriveLayout.Size = New System.Drawing.Size(1006, 96)
        Me.PanelDriveLayout.TabIndex = 169
        '
        'grpDisk0
        '
        Me.grpDisk0.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.CustomSolid
        Me.grpDisk0.Controls.Add(Me.grpContainerDisk0)
        Me.grpDisk0.ExpandedSize = New System.Drawing.Size(993, 87)
        Me.grpDisk0.ExpansionIndicator = Infragistics.Win.Misc.GroupBoxExpansionIndicator.Near
        Me.grpDisk0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance4.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(216, Byte), Integer))
        Appearance4.BackColorDisabled = System.Drawing.Color.WhiteSmoke
        Appearance4.BackColorDisabled2 = System.Drawing.Color.WhiteSmoke
        Me.grpDisk0.HeaderAppearance = Appearance4
        Me.grpDisk0.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.grpDisk0.Location = New System.Drawing.Point(7, 5)
        Me.grpDisk0.Margin = New System.Windows.Forms.Padding(4)
        Me.grpDisk0.Name = "grpDisk0"
        Me.grpDisk0.Size = New System.Drawing.Size(993, 87)
        Me.grpDisk0.TabIndex = 164
        Me.grpDisk0.Text = " "
        Me.grpDisk0.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'grpContainerDisk0
        '
        Me.grpContainerDisk0.Controls.Add(Me.picDisk0)
        Me.grpContainerDisk0.Controls.Add(Me.pnlLayoutDisk0)
        Me.grpContainerDisk0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpContainerDisk0.Location = New System.Drawing.Point(3, 23)
        Me.grpContainerDisk0.Margin = New System.Windows.Forms.Padding(4)
        Me.grpContainerDisk0.Name = "grpContainerDisk0"
        Me.grpContainerDisk0.Size = New System.Drawing.Size(987, 61)
        Me.grpContainerDisk0.TabIndex = 0
        '
        'picDisk0
        '
        Me.picDisk0.BorderShadowColor = System.Drawing.Color.Empty
        Me.picDisk0.Location = New System.Drawing.Point(4, 4)
        Me.picDisk0.Margin = New System.Windows.Forms.Padding(4)
        Me.picDisk0.Name = "picDisk0"
        Me.picDisk0.Size = New System.Drawing.Size(71, 48)
        Me.picDisk0.TabIndex = 2
        '
        'pnlLayoutDisk0
        '
        Me.pnlLayoutDisk0.BackColor = System.Drawing.Color.White
        Me.pnlLayoutDisk0.Location = New System.Drawing.Point(83, 4)
        Me.pnlLayoutDisk0.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlLayoutDisk0.Name = "pnlLayoutDisk0"
        Me.pnlLayoutDisk0.Size = New System.Drawing.Size(900, 53)
        Me.pnlLayoutDisk0.TabIndex = 1
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(58, 25)
        Me.ToolStripLabel1.Text = "Colums"
        '
        'CBViewSize
        '
        Me.CBViewSize.Items.AddRange(New Object() {"8", "16", "32", "64"})
        Me.CBViewSize.Name = "CBViewSize"
        Me.CBViewSize.Size = New System.Drawing.Size(121, 28)
        '
        'Volumes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1013, 716)
        Me.Controls.Add(Me.PanelDriveLayout)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelSelectDevice)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ugrHexEditor)
        Me.Name = "Volumes"
        Me.Text = "Volumes"
        CType(Me.ugrHexEditor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSBitMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelSelectDevice.ResumeLayout(False)
        Me.GBDeviceInfo.ResumeLayout(False)
        Me.GBDrive_FileName.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.PanelDriveLayout.ResumeLayout(False)
        CType(Me.grpDisk0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDisk0.ResumeLayout(False)
        Me.grpContainerDisk0.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ugrHexEditor As Infragistics.Win.UltraWinGrid.UltraGrid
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
    Friend WithEvents DuplicateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VolumeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComapreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VolumesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RawDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VolumeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnalyzeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RecentFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DriveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PhysicalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogicalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataSizeToViewStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bytes512ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bytes1024ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bytes2048ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bytes4096ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bytes8192ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertBlockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddBookMarkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoToAddressToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoToAdrressToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdressToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValueToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StringToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValueToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StringToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SectorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClusterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ByteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Long32BitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ULong64BitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalculatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotePadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChecksumGenertatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BookMarksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SaveAsText As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintDuplicationReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSplitButton5 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents Main_FindValue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Main_FindString As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Main_ButtonGoToStart As System.Windows.Forms.ToolStripButton
    Friend WithEvents Main_ButtonGoToPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents Main_ButtonGoToNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents File_ButtonGoToLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpBackupHistory As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelSelectDevice As System.Windows.Forms.Panel
    Friend WithEvents GBDeviceInfo As System.Windows.Forms.GroupBox
    Friend WithEvents LBDriveInfo As System.Windows.Forms.ListBox
    Friend WithEvents GBDrive_FileName As System.Windows.Forms.GroupBox
    Friend WithEvents CBDevices As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LBChecksums As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LBBookMarks As System.Windows.Forms.ListBox
    Friend WithEvents UDSBitMap As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents PanelDriveLayout As System.Windows.Forms.Panel
    Friend WithEvents grpDisk0 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents grpContainerDisk0 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents picDisk0 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pnlLayoutDisk0 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CBViewSize As System.Windows.Forms.ToolStripComboBox
End Class
