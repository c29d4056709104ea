<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SysDebuger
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
    Me.components = New System.ComponentModel.Container
    Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
    Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Window #")
    Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Address")
    Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Control")
    Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Base")
    Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ReMap Low")
    Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ReMap High")
    Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
    Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Window #")
    Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Address")
    Dim UltraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Control")
    Dim UltraDataColumn14 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Base")
    Dim UltraDataColumn15 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ReMap Low")
    Dim UltraDataColumn16 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ReMap High")
    Dim UltraDataColumn17 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Description")
    Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
    Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Item")
    Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Value", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Descending, False)
    Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim UltraDataColumn18 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Item")
    Dim UltraDataColumn19 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Value")
    Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Override1 As Infragistics.Win.UltraWinTree.Override = New Infragistics.Win.UltraWinTree.Override
    Dim UltraDataColumn20 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("#")
    Dim UltraDataColumn21 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Offset")
    Dim UltraDataColumn22 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Value")
    Dim UltraDataColumn23 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Description")
    Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Offset")
    Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("0")
    Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("1")
    Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("2")
    Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("3")
    Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("4")
    Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("5")
    Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("6")
    Dim UltraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("7")
    Dim UltraDataColumn24 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("8")
    Dim UltraDataColumn25 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("9")
    Dim UltraDataColumn26 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("10")
    Dim UltraDataColumn27 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("11")
    Dim UltraDataColumn28 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("12")
    Dim UltraDataColumn29 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("13")
    Dim UltraDataColumn30 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("14")
    Dim UltraDataColumn31 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("15")
    Dim UltraDataColumn32 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("AsciiData")
    Me.PanelViewSystemInfo = New System.Windows.Forms.Panel
    Me.UgrRegisters = New Infragistics.Win.UltraWinGrid.UltraGrid
    Me.UDSMvWindows = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
    Me.UGBPheripiral = New Infragistics.Win.Misc.UltraGridBagLayoutPanel
    Me.Label2 = New System.Windows.Forms.Label
    Me.LBMemoryMap = New System.Windows.Forms.ListBox
    Me.lblSystemTime = New System.Windows.Forms.Label
    Me.LblViewType = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.ugrDupliPtr = New Infragistics.Win.UltraWinGrid.UltraGrid
    Me.UdsDupliPtr = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
    Me.UTSystem = New Infragistics.Win.UltraWinTree.UltraTree
    Me.UdsRegisters = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
    Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
    Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.SystemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.EresaerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.MemoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.BootRomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.HeaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.DupliPtrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ManulayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.AutomaticlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.RegistersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.SerialPortsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.SPIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.WindowsMapingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ReadChunkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ReadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.WriteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.Uart0ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.UDSHexData = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
    Me.TimerUpdate = New System.Windows.Forms.Timer(Me.components)
    Me.PanelViewSystemInfo.SuspendLayout()
    CType(Me.UgrRegisters, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UDSMvWindows, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UGBPheripiral, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ugrDupliPtr, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UdsDupliPtr, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UTSystem, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UdsRegisters, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.MenuStrip1.SuspendLayout()
    CType(Me.UDSHexData, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'PanelViewSystemInfo
    '
    Me.PanelViewSystemInfo.BackColor = System.Drawing.Color.White
    Me.PanelViewSystemInfo.Controls.Add(Me.UgrRegisters)
    Me.PanelViewSystemInfo.Controls.Add(Me.UGBPheripiral)
    Me.PanelViewSystemInfo.Controls.Add(Me.Label2)
    Me.PanelViewSystemInfo.Controls.Add(Me.LBMemoryMap)
    Me.PanelViewSystemInfo.Controls.Add(Me.lblSystemTime)
    Me.PanelViewSystemInfo.Controls.Add(Me.LblViewType)
    Me.PanelViewSystemInfo.Controls.Add(Me.Label1)
    Me.PanelViewSystemInfo.Controls.Add(Me.ugrDupliPtr)
    Me.PanelViewSystemInfo.Controls.Add(Me.UTSystem)
    Me.PanelViewSystemInfo.Location = New System.Drawing.Point(0, 28)
    Me.PanelViewSystemInfo.Name = "PanelViewSystemInfo"
    Me.PanelViewSystemInfo.Size = New System.Drawing.Size(1168, 666)
    Me.PanelViewSystemInfo.TabIndex = 0
    '
    'UgrRegisters
    '
    Me.UgrRegisters.DataSource = Me.UDSMvWindows
    Appearance1.BackColor = System.Drawing.Color.WhiteSmoke
    Appearance1.BackColor2 = System.Drawing.Color.White
    Appearance1.BackHatchStyle = Infragistics.Win.BackHatchStyle.LightHorizontal
    Me.UgrRegisters.DisplayLayout.Appearance = Appearance1
    Me.UgrRegisters.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
    UltraGridColumn4.Header.VisiblePosition = 0
    UltraGridColumn4.Width = 150
    UltraGridColumn5.Header.VisiblePosition = 1
    UltraGridColumn5.Width = 175
    UltraGridColumn6.Header.VisiblePosition = 2
    UltraGridColumn6.Width = 170
    UltraGridColumn7.Header.VisiblePosition = 3
    UltraGridColumn7.Width = 166
    UltraGridColumn8.Header.VisiblePosition = 4
    UltraGridColumn8.Width = 153
    UltraGridColumn9.Header.VisiblePosition = 5
    UltraGridColumn9.Width = 177
    UltraGridColumn10.Header.VisiblePosition = 6
    UltraGridColumn10.Width = 167
    UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10})
    Me.UgrRegisters.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
    Me.UgrRegisters.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
    Me.UgrRegisters.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
    Me.UgrRegisters.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
    Appearance6.BackColor = System.Drawing.SystemColors.ActiveBorder
    Appearance6.BackColor2 = System.Drawing.SystemColors.ControlDark
    Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
    Appearance6.BorderColor = System.Drawing.SystemColors.Window
    Me.UgrRegisters.DisplayLayout.GroupByBox.Appearance = Appearance6
    Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
    Me.UgrRegisters.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance7
    Me.UgrRegisters.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
    Appearance8.BackColor = System.Drawing.SystemColors.ControlLightLight
    Appearance8.BackColor2 = System.Drawing.SystemColors.Control
    Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
    Appearance8.ForeColor = System.Drawing.SystemColors.GrayText
    Me.UgrRegisters.DisplayLayout.GroupByBox.PromptAppearance = Appearance8
    Me.UgrRegisters.DisplayLayout.InterBandSpacing = 10
    Me.UgrRegisters.DisplayLayout.MaxColScrollRegions = 1
    Me.UgrRegisters.DisplayLayout.MaxRowScrollRegions = 1
    Appearance9.BackColor = System.Drawing.Color.Transparent
    Appearance9.ForeColor = System.Drawing.SystemColors.ControlText
    Me.UgrRegisters.DisplayLayout.Override.ActiveCellAppearance = Appearance9
    Appearance10.ForeColor = System.Drawing.Color.Black
    Me.UgrRegisters.DisplayLayout.Override.ActiveRowAppearance = Appearance10
    Appearance11.BackColor = System.Drawing.Color.Transparent
    Appearance11.BackColor2 = System.Drawing.Color.Transparent
    Me.UgrRegisters.DisplayLayout.Override.ActiveRowCellAppearance = Appearance11
    Appearance12.ForeColor = System.Drawing.Color.Black
    Me.UgrRegisters.DisplayLayout.Override.AddRowAppearance = Appearance12
    Appearance13.BackColor = System.Drawing.Color.Transparent
    Me.UgrRegisters.DisplayLayout.Override.CardAreaAppearance = Appearance13
    Appearance4.BackColor = System.Drawing.Color.White
    Appearance4.BackColor2 = System.Drawing.Color.White
    Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
    Me.UgrRegisters.DisplayLayout.Override.CellAppearance = Appearance4
    Me.UgrRegisters.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
    Me.UgrRegisters.DisplayLayout.Override.CellPadding = 0
    Me.UgrRegisters.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
    Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.None
    Me.UgrRegisters.DisplayLayout.Override.GroupByRowAppearance = Appearance16
    Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
    Me.UgrRegisters.DisplayLayout.Override.HeaderAppearance = Appearance18
    Me.UgrRegisters.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
    Me.UgrRegisters.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
    Me.UgrRegisters.DisplayLayout.Override.MaxSelectedCells = 1
    Me.UgrRegisters.DisplayLayout.Override.MaxSelectedRows = 1
    Appearance17.BackColor = System.Drawing.Color.White
    Appearance17.BorderColor = System.Drawing.Color.Silver
    Me.UgrRegisters.DisplayLayout.Override.RowAppearance = Appearance17
    Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.UgrRegisters.DisplayLayout.Override.RowSelectorAppearance = Appearance2
    Me.UgrRegisters.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
    Me.UgrRegisters.DisplayLayout.Override.RowSelectorWidth = 10
    Appearance5.BackColor = System.Drawing.Color.Transparent
    Appearance5.BackColor2 = System.Drawing.Color.Transparent
    Appearance5.ForeColor = System.Drawing.Color.Black
    Me.UgrRegisters.DisplayLayout.Override.SelectedCellAppearance = Appearance5
    Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.None
    Appearance14.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
    Appearance14.ForeColor = System.Drawing.Color.White
    Me.UgrRegisters.DisplayLayout.Override.SelectedRowAppearance = Appearance14
    Appearance19.BackColor = System.Drawing.SystemColors.ControlLight
    Me.UgrRegisters.DisplayLayout.Override.TemplateAddRowAppearance = Appearance19
    Me.UgrRegisters.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.UgrRegisters.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
    Me.UgrRegisters.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
    Me.UgrRegisters.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
    Me.UgrRegisters.DisplayLayout.UseFixedHeaders = True
    Me.UgrRegisters.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
    Me.UgrRegisters.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
    Me.UgrRegisters.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.UgrRegisters.Location = New System.Drawing.Point(4, 312)
    Me.UgrRegisters.Margin = New System.Windows.Forms.Padding(4)
    Me.UgrRegisters.Name = "UgrRegisters"
    Me.UgrRegisters.Size = New System.Drawing.Size(1160, 260)
    Me.UgrRegisters.TabIndex = 165
    Me.UgrRegisters.Text = "UltraGrid1"
    '
    'UDSMvWindows
    '
    UltraDataColumn2.DefaultValue = ""
    UltraDataColumn13.DefaultValue = " "
    UltraDataColumn14.DefaultValue = " "
    UltraDataColumn15.DefaultValue = "0"
    UltraDataColumn16.DefaultValue = "0"
    UltraDataColumn17.DefaultValue = "0"
    Me.UDSMvWindows.Band.Columns.AddRange(New Object() {UltraDataColumn2, UltraDataColumn3, UltraDataColumn13, UltraDataColumn14, UltraDataColumn15, UltraDataColumn16, UltraDataColumn17})
    '
    'UGBPheripiral
    '
    Me.UGBPheripiral.ExpandToFitWidth = True
    Me.UGBPheripiral.Location = New System.Drawing.Point(3, 578)
    Me.UGBPheripiral.Name = "UGBPheripiral"
    Me.UGBPheripiral.Size = New System.Drawing.Size(1161, 85)
    Me.UGBPheripiral.TabIndex = 164
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.Green
    Me.Label2.Location = New System.Drawing.Point(3, 291)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(82, 17)
    Me.Label2.TabIndex = 163
    Me.Label2.Text = "Registers "
    '
    'LBMemoryMap
    '
    Me.LBMemoryMap.FormattingEnabled = True
    Me.LBMemoryMap.HorizontalScrollbar = True
    Me.LBMemoryMap.ItemHeight = 16
    Me.LBMemoryMap.Location = New System.Drawing.Point(344, 4)
    Me.LBMemoryMap.Name = "LBMemoryMap"
    Me.LBMemoryMap.Size = New System.Drawing.Size(128, 244)
    Me.LBMemoryMap.TabIndex = 162
    '
    'lblSystemTime
    '
    Me.lblSystemTime.AutoSize = True
    Me.lblSystemTime.Location = New System.Drawing.Point(1033, 10)
    Me.lblSystemTime.Name = "lblSystemTime"
    Me.lblSystemTime.Size = New System.Drawing.Size(51, 17)
    Me.lblSystemTime.TabIndex = 161
    Me.lblSystemTime.Text = "Label3"
    '
    'LblViewType
    '
    Me.LblViewType.AutoSize = True
    Me.LblViewType.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LblViewType.ForeColor = System.Drawing.Color.Green
    Me.LblViewType.Location = New System.Drawing.Point(7, 10)
    Me.LblViewType.Name = "LblViewType"
    Me.LblViewType.Size = New System.Drawing.Size(82, 17)
    Me.LblViewType.TabIndex = 160
    Me.LblViewType.Text = "View Type"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.Green
    Me.Label1.Location = New System.Drawing.Point(478, 4)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(138, 17)
    Me.Label1.TabIndex = 158
    Me.Label1.Text = "DupliPtr Structure"
    '
    'ugrDupliPtr
    '
    Me.ugrDupliPtr.DataSource = Me.UdsDupliPtr
    Appearance3.BackColor = System.Drawing.Color.WhiteSmoke
    Appearance3.BackColor2 = System.Drawing.Color.White
    Appearance3.BackHatchStyle = Infragistics.Win.BackHatchStyle.LightHorizontal
    Me.ugrDupliPtr.DisplayLayout.Appearance = Appearance3
    Me.ugrDupliPtr.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
    UltraGridColumn1.Header.VisiblePosition = 0
    UltraGridColumn1.Width = 104
    UltraGridColumn2.Header.VisiblePosition = 1
    UltraGridColumn2.Width = 259
    UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2})
    Me.ugrDupliPtr.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
    Me.ugrDupliPtr.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
    Me.ugrDupliPtr.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
    Me.ugrDupliPtr.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
    Appearance15.BackColor = System.Drawing.SystemColors.ActiveBorder
    Appearance15.BackColor2 = System.Drawing.SystemColors.ControlDark
    Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
    Appearance15.BorderColor = System.Drawing.SystemColors.Window
    Me.ugrDupliPtr.DisplayLayout.GroupByBox.Appearance = Appearance15
    Appearance23.ForeColor = System.Drawing.SystemColors.GrayText
    Me.ugrDupliPtr.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance23
    Me.ugrDupliPtr.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
    Appearance24.BackColor = System.Drawing.SystemColors.ControlLightLight
    Appearance24.BackColor2 = System.Drawing.SystemColors.Control
    Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
    Appearance24.ForeColor = System.Drawing.SystemColors.GrayText
    Me.ugrDupliPtr.DisplayLayout.GroupByBox.PromptAppearance = Appearance24
    Me.ugrDupliPtr.DisplayLayout.InterBandSpacing = 10
    Me.ugrDupliPtr.DisplayLayout.MaxColScrollRegions = 1
    Me.ugrDupliPtr.DisplayLayout.MaxRowScrollRegions = 1
    Appearance25.BackColor = System.Drawing.Color.Transparent
    Appearance25.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ugrDupliPtr.DisplayLayout.Override.ActiveCellAppearance = Appearance25
    Appearance26.ForeColor = System.Drawing.Color.Black
    Me.ugrDupliPtr.DisplayLayout.Override.ActiveRowAppearance = Appearance26
    Appearance27.BackColor = System.Drawing.Color.Transparent
    Appearance27.BackColor2 = System.Drawing.Color.Transparent
    Me.ugrDupliPtr.DisplayLayout.Override.ActiveRowCellAppearance = Appearance27
    Appearance31.ForeColor = System.Drawing.Color.Black
    Me.ugrDupliPtr.DisplayLayout.Override.AddRowAppearance = Appearance31
    Appearance20.BackColor = System.Drawing.Color.Transparent
    Me.ugrDupliPtr.DisplayLayout.Override.CardAreaAppearance = Appearance20
    Appearance21.BackColor = System.Drawing.Color.White
    Appearance21.BackColor2 = System.Drawing.Color.White
    Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
    Me.ugrDupliPtr.DisplayLayout.Override.CellAppearance = Appearance21
    Me.ugrDupliPtr.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
    Me.ugrDupliPtr.DisplayLayout.Override.CellPadding = 0
    Me.ugrDupliPtr.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
    Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.None
    Me.ugrDupliPtr.DisplayLayout.Override.GroupByRowAppearance = Appearance22
    Appearance28.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
    Me.ugrDupliPtr.DisplayLayout.Override.HeaderAppearance = Appearance28
    Me.ugrDupliPtr.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
    Me.ugrDupliPtr.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
    Me.ugrDupliPtr.DisplayLayout.Override.MaxSelectedCells = 1
    Me.ugrDupliPtr.DisplayLayout.Override.MaxSelectedRows = 1
    Appearance29.BackColor = System.Drawing.Color.White
    Appearance29.BorderColor = System.Drawing.Color.Silver
    Me.ugrDupliPtr.DisplayLayout.Override.RowAppearance = Appearance29
    Appearance30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.ugrDupliPtr.DisplayLayout.Override.RowSelectorAppearance = Appearance30
    Me.ugrDupliPtr.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
    Me.ugrDupliPtr.DisplayLayout.Override.RowSelectorWidth = 10
    Appearance32.BackColor = System.Drawing.Color.Transparent
    Appearance32.BackColor2 = System.Drawing.Color.Transparent
    Appearance32.ForeColor = System.Drawing.Color.Black
    Me.ugrDupliPtr.DisplayLayout.Override.SelectedCellAppearance = Appearance32
    Appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.None
    Appearance33.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
    Appearance33.ForeColor = System.Drawing.Color.White
    Me.ugrDupliPtr.DisplayLayout.Override.SelectedRowAppearance = Appearance33
    Appearance34.BackColor = System.Drawing.SystemColors.ControlLight
    Me.ugrDupliPtr.DisplayLayout.Override.TemplateAddRowAppearance = Appearance34
    Me.ugrDupliPtr.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.ugrDupliPtr.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
    Me.ugrDupliPtr.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
    Me.ugrDupliPtr.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
    Me.ugrDupliPtr.DisplayLayout.UseFixedHeaders = True
    Me.ugrDupliPtr.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
    Me.ugrDupliPtr.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
    Me.ugrDupliPtr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ugrDupliPtr.Location = New System.Drawing.Point(479, 25)
    Me.ugrDupliPtr.Margin = New System.Windows.Forms.Padding(4)
    Me.ugrDupliPtr.Name = "ugrDupliPtr"
    Me.ugrDupliPtr.Size = New System.Drawing.Size(365, 244)
    Me.ugrDupliPtr.TabIndex = 157
    Me.ugrDupliPtr.Text = "UltraGrid1"
    '
    'UdsDupliPtr
    '
    Me.UdsDupliPtr.Band.Columns.AddRange(New Object() {UltraDataColumn18, UltraDataColumn19})
    '
    'UTSystem
    '
    Appearance35.BackColor = System.Drawing.Color.Lime
    Me.UTSystem.ColumnSettings.ActiveCellAppearance = Appearance35
    Me.UTSystem.ColumnSettings.AutoFitColumns = Infragistics.Win.UltraWinTree.AutoFitColumns.ResizeAllColumns
    Me.UTSystem.ColumnSettings.TipStyleCell = Infragistics.Win.UltraWinTree.TipStyleCell.Show
    Me.UTSystem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.UTSystem.Location = New System.Drawing.Point(4, 32)
    Me.UTSystem.Name = "UTSystem"
    Me.UTSystem.NodeConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
    Override1.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.Standard
    Me.UTSystem.Override = Override1
    Me.UTSystem.Size = New System.Drawing.Size(468, 232)
    Me.UTSystem.TabIndex = 29
    '
    'UdsRegisters
    '
    Me.UdsRegisters.Band.Columns.AddRange(New Object() {UltraDataColumn20, UltraDataColumn21, UltraDataColumn22, UltraDataColumn23})
    '
    'MenuStrip1
    '
    Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ViewToolStripMenuItem, Me.UpdateToolStripMenuItem, Me.ResetToolStripMenuItem})
    Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
    Me.MenuStrip1.Name = "MenuStrip1"
    Me.MenuStrip1.Size = New System.Drawing.Size(1168, 28)
    Me.MenuStrip1.TabIndex = 1
    Me.MenuStrip1.Text = "MenuStrip1"
    '
    'FileToolStripMenuItem
    '
    Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
    Me.FileToolStripMenuItem.Size = New System.Drawing.Size(44, 24)
    Me.FileToolStripMenuItem.Text = "File"
    '
    'ViewToolStripMenuItem
    '
    Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SystemToolStripMenuItem, Me.EresaerToolStripMenuItem, Me.MemoryToolStripMenuItem, Me.BootRomToolStripMenuItem})
    Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
    Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(53, 24)
    Me.ViewToolStripMenuItem.Text = "View"
    '
    'SystemToolStripMenuItem
    '
    Me.SystemToolStripMenuItem.Name = "SystemToolStripMenuItem"
    Me.SystemToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
    Me.SystemToolStripMenuItem.Text = "System"
    '
    'EresaerToolStripMenuItem
    '
    Me.EresaerToolStripMenuItem.Name = "EresaerToolStripMenuItem"
    Me.EresaerToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
    Me.EresaerToolStripMenuItem.Text = "Eresaer "
    '
    'MemoryToolStripMenuItem
    '
    Me.MemoryToolStripMenuItem.Name = "MemoryToolStripMenuItem"
    Me.MemoryToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
    Me.MemoryToolStripMenuItem.Text = "Memory"
    '
    'BootRomToolStripMenuItem
    '
    Me.BootRomToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeaderToolStripMenuItem})
    Me.BootRomToolStripMenuItem.Name = "BootRomToolStripMenuItem"
    Me.BootRomToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
    Me.BootRomToolStripMenuItem.Text = "Boot Rom"
    '
    'HeaderToolStripMenuItem
    '
    Me.HeaderToolStripMenuItem.Name = "HeaderToolStripMenuItem"
    Me.HeaderToolStripMenuItem.Size = New System.Drawing.Size(127, 24)
    Me.HeaderToolStripMenuItem.Text = "Header"
    '
    'UpdateToolStripMenuItem
    '
    Me.UpdateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DupliPtrToolStripMenuItem, Me.RegistersToolStripMenuItem, Me.ReadChunkToolStripMenuItem})
    Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
    Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(70, 24)
    Me.UpdateToolStripMenuItem.Text = "Update"
    '
    'DupliPtrToolStripMenuItem
    '
    Me.DupliPtrToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManulayToolStripMenuItem, Me.AutomaticlyToolStripMenuItem})
    Me.DupliPtrToolStripMenuItem.Name = "DupliPtrToolStripMenuItem"
    Me.DupliPtrToolStripMenuItem.Size = New System.Drawing.Size(162, 24)
    Me.DupliPtrToolStripMenuItem.Text = "DupliPtr"
    '
    'ManulayToolStripMenuItem
    '
    Me.ManulayToolStripMenuItem.Name = "ManulayToolStripMenuItem"
    Me.ManulayToolStripMenuItem.Size = New System.Drawing.Size(158, 24)
    Me.ManulayToolStripMenuItem.Text = "Manulay"
    '
    'AutomaticlyToolStripMenuItem
    '
    Me.AutomaticlyToolStripMenuItem.Name = "AutomaticlyToolStripMenuItem"
    Me.AutomaticlyToolStripMenuItem.Size = New System.Drawing.Size(158, 24)
    Me.AutomaticlyToolStripMenuItem.Text = "Automaticly"
    '
    'RegistersToolStripMenuItem
    '
    Me.RegistersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SerialPortsToolStripMenuItem, Me.SPIToolStripMenuItem, Me.WindowsMapingToolStripMenuItem})
    Me.RegistersToolStripMenuItem.Name = "RegistersToolStripMenuItem"
    Me.RegistersToolStripMenuItem.Size = New System.Drawing.Size(162, 24)
    Me.RegistersToolStripMenuItem.Text = "Registers"
    '
    'SerialPortsToolStripMenuItem
    '
    Me.SerialPortsToolStripMenuItem.Name = "SerialPortsToolStripMenuItem"
    Me.SerialPortsToolStripMenuItem.Size = New System.Drawing.Size(194, 24)
    Me.SerialPortsToolStripMenuItem.Text = "Serial Ports"
    '
    'SPIToolStripMenuItem
    '
    Me.SPIToolStripMenuItem.Name = "SPIToolStripMenuItem"
    Me.SPIToolStripMenuItem.Size = New System.Drawing.Size(194, 24)
    Me.SPIToolStripMenuItem.Text = "SPI"
    '
    'WindowsMapingToolStripMenuItem
    '
    Me.WindowsMapingToolStripMenuItem.Name = "WindowsMapingToolStripMenuItem"
    Me.WindowsMapingToolStripMenuItem.Size = New System.Drawing.Size(194, 24)
    Me.WindowsMapingToolStripMenuItem.Text = "Windows Maping"
    '
    'ReadChunkToolStripMenuItem
    '
    Me.ReadChunkToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadToolStripMenuItem, Me.WriteToolStripMenuItem})
    Me.ReadChunkToolStripMenuItem.Name = "ReadChunkToolStripMenuItem"
    Me.ReadChunkToolStripMenuItem.Size = New System.Drawing.Size(162, 24)
    Me.ReadChunkToolStripMenuItem.Text = "Read Chunks"
    '
    'ReadToolStripMenuItem
    '
    Me.ReadToolStripMenuItem.Name = "ReadToolStripMenuItem"
    Me.ReadToolStripMenuItem.Size = New System.Drawing.Size(114, 24)
    Me.ReadToolStripMenuItem.Text = "Read"
    '
    'WriteToolStripMenuItem
    '
    Me.WriteToolStripMenuItem.Name = "WriteToolStripMenuItem"
    Me.WriteToolStripMenuItem.Size = New System.Drawing.Size(114, 24)
    Me.WriteToolStripMenuItem.Text = "Write"
    '
    'ResetToolStripMenuItem
    '
    Me.ResetToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Uart0ToolStripMenuItem})
    Me.ResetToolStripMenuItem.Name = "ResetToolStripMenuItem"
    Me.ResetToolStripMenuItem.Size = New System.Drawing.Size(57, 24)
    Me.ResetToolStripMenuItem.Text = "Reset"
    '
    'Uart0ToolStripMenuItem
    '
    Me.Uart0ToolStripMenuItem.Name = "Uart0ToolStripMenuItem"
    Me.Uart0ToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
    Me.Uart0ToolStripMenuItem.Text = "Uart-0"
    '
    'UDSHexData
    '
    UltraDataColumn1.DefaultValue = ""
    UltraDataColumn4.DefaultValue = "0"
    UltraDataColumn5.DefaultValue = "0"
    UltraDataColumn6.DefaultValue = "0"
    UltraDataColumn7.DefaultValue = "0"
    UltraDataColumn8.DefaultValue = "0"
    UltraDataColumn10.DefaultValue = "0"
    UltraDataColumn11.DefaultValue = "0"
    UltraDataColumn12.DefaultValue = "0"
    UltraDataColumn24.DefaultValue = "0"
    UltraDataColumn24.ReadOnly = Infragistics.Win.DefaultableBoolean.[False]
    UltraDataColumn25.DefaultValue = "0"
    UltraDataColumn26.DefaultValue = "0"
    UltraDataColumn27.DefaultValue = "0"
    UltraDataColumn28.DefaultValue = "0"
    UltraDataColumn29.DefaultValue = "0"
    UltraDataColumn30.DefaultValue = "0"
    UltraDataColumn31.DefaultValue = "0"
    UltraDataColumn32.DefaultValue = ""
    Me.UDSHexData.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8, UltraDataColumn10, UltraDataColumn11, UltraDataColumn12, UltraDataColumn24, UltraDataColumn25, UltraDataColumn26, UltraDataColumn27, UltraDataColumn28, UltraDataColumn29, UltraDataColumn30, UltraDataColumn31, UltraDataColumn32})
    '
    'SysDebuger
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1168, 696)
    Me.Controls.Add(Me.MenuStrip1)
    Me.Controls.Add(Me.PanelViewSystemInfo)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.MainMenuStrip = Me.MenuStrip1
    Me.MaximizeBox = False
    Me.Name = "SysDebuger"
    Me.Text = "SysDebuger"
    Me.PanelViewSystemInfo.ResumeLayout(False)
    Me.PanelViewSystemInfo.PerformLayout()
    CType(Me.UgrRegisters, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UDSMvWindows, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UGBPheripiral, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ugrDupliPtr, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UdsDupliPtr, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UTSystem, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UdsRegisters, System.ComponentModel.ISupportInitialize).EndInit()
    Me.MenuStrip1.ResumeLayout(False)
    Me.MenuStrip1.PerformLayout()
    CType(Me.UDSHexData, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents PanelViewSystemInfo As System.Windows.Forms.Panel
  Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
  Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents SystemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents UTSystem As Infragistics.Win.UltraWinTree.UltraTree
  Friend WithEvents UDSHexData As Infragistics.Win.UltraWinDataSource.UltraDataSource
  Friend WithEvents ugrDupliPtr As Infragistics.Win.UltraWinGrid.UltraGrid
  Friend WithEvents UdsDupliPtr As Infragistics.Win.UltraWinDataSource.UltraDataSource
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents TimerUpdate As System.Windows.Forms.Timer
  Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents DupliPtrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ManulayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents AutomaticlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents LblViewType As System.Windows.Forms.Label
  Friend WithEvents UdsRegisters As Infragistics.Win.UltraWinDataSource.UltraDataSource
  Friend WithEvents RegistersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents SerialPortsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ResetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Uart0ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents lblSystemTime As System.Windows.Forms.Label
  Friend WithEvents ReadChunkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ReadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents WriteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents EresaerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents SPIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents LBMemoryMap As System.Windows.Forms.ListBox
  Friend WithEvents WindowsMapingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents MemoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents BootRomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents HeaderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents UGBPheripiral As Infragistics.Win.Misc.UltraGridBagLayoutPanel
  Friend WithEvents UDSMvWindows As Infragistics.Win.UltraWinDataSource.UltraDataSource
  Friend WithEvents UgrRegisters As Infragistics.Win.UltraWinGrid.UltraGrid
End Class
