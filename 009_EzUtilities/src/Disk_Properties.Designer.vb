<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Disk_Properties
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
        Dim PaintElement1 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim PaintElement2 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim PaintElement3 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim PaintElement4 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim PaintElement5 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim PaintElement6 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim PieChartAppearance1 As Infragistics.UltraChart.Resources.Appearance.PieChartAppearance = New Infragistics.UltraChart.Resources.Appearance.PieChartAppearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Disk_Properties))
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("#")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Word #")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Offset")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Value")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Details", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Descending, False)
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
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("#")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Word #")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Offset")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Description")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Value")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Details")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Offset")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("0")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("1")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("2")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("3")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("4")
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("5")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("6")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("7")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("8")
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("9")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("10")
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("11")
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("12")
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("13")
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("14")
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("15")
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AsciiData")
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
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
        Dim Override1 As Infragistics.Win.UltraWinTree.Override = New Infragistics.Win.UltraWinTree.Override
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Used Space")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Free Space")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Offset")
        Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("0")
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("1")
        Dim UltraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("2")
        Dim UltraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("3")
        Dim UltraDataColumn14 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("4")
        Dim UltraDataColumn15 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("5")
        Dim UltraDataColumn16 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("6")
        Dim UltraDataColumn17 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("7")
        Dim UltraDataColumn18 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("8")
        Dim UltraDataColumn19 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("9")
        Dim UltraDataColumn20 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("10")
        Dim UltraDataColumn21 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("11")
        Dim UltraDataColumn22 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("12")
        Dim UltraDataColumn23 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("13")
        Dim UltraDataColumn24 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("14")
        Dim UltraDataColumn25 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("15")
        Dim UltraDataColumn26 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("AsciiData")
        Me.TCDiskProperies = New System.Windows.Forms.TabControl
        Me.General = New System.Windows.Forms.TabPage
        Me.ultraChart1 = New Infragistics.Win.UltraWinChart.UltraChart
        Me.grpDisk_Property = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.grpContainerDisk0 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.picDisk0 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.pnlLayoutDisk0 = New System.Windows.Forms.Panel
        Me.HPA = New System.Windows.Forms.TabPage
        Me.LBHostProtectedArea = New System.Windows.Forms.ListBox
        Me.Partitions = New System.Windows.Forms.TabPage
        Me.LBPartitions = New System.Windows.Forms.ListBox
        Me.Tools = New System.Windows.Forms.TabPage
        Me.Disk_Number = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TBDiskGuid = New System.Windows.Forms.TextBox
        Me.Disk_Signature = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.UltraCheckEditor2 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraCheckEditor1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.BufferID = New System.Windows.Forms.TabPage
        Me.PanelBufferID_Table = New System.Windows.Forms.Panel
        Me.ugrBufferIDData = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UDSBufferIDData = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.PanelBufferID_Hex = New System.Windows.Forms.Panel
        Me.ugrHexEditor = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.PanelBuffer_ID_Tree = New System.Windows.Forms.Panel
        Me.UTBuffer_ID = New Infragistics.Win.UltraWinTree.UltraTree
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.UGBOffset = New Infragistics.Win.Misc.UltraGroupBox
        Me.osOffsetView = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraGroupBox5 = New Infragistics.Win.Misc.UltraGroupBox
        Me.osViewStyle = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraGridBagLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.UDSHexData = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.BCD = New System.Windows.Forms.TabPage
        Me.LB_Bcd_Data = New System.Windows.Forms.ListBox
        Me.TCDiskProperies.SuspendLayout()
        Me.General.SuspendLayout()
        CType(Me.ultraChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpDisk_Property, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDisk_Property.SuspendLayout()
        Me.grpContainerDisk0.SuspendLayout()
        Me.HPA.SuspendLayout()
        Me.Partitions.SuspendLayout()
        Me.Tools.SuspendLayout()
        CType(Me.UltraCheckEditor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraCheckEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BufferID.SuspendLayout()
        Me.PanelBufferID_Table.SuspendLayout()
        CType(Me.ugrBufferIDData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSBufferIDData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBufferID_Hex.SuspendLayout()
        CType(Me.ugrHexEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBuffer_ID_Tree.SuspendLayout()
        CType(Me.UTBuffer_ID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.UGBOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBOffset.SuspendLayout()
        CType(Me.osOffsetView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox5.SuspendLayout()
        CType(Me.osViewStyle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGridBagLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSHexData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BCD.SuspendLayout()
        Me.SuspendLayout()
        '
        'TCDiskProperies
        '
        Me.TCDiskProperies.Controls.Add(Me.General)
        Me.TCDiskProperies.Controls.Add(Me.HPA)
        Me.TCDiskProperies.Controls.Add(Me.Partitions)
        Me.TCDiskProperies.Controls.Add(Me.Tools)
        Me.TCDiskProperies.Controls.Add(Me.BufferID)
        Me.TCDiskProperies.Controls.Add(Me.BCD)
        Me.TCDiskProperies.Location = New System.Drawing.Point(13, 13)
        Me.TCDiskProperies.Name = "TCDiskProperies"
        Me.TCDiskProperies.SelectedIndex = 0
        Me.TCDiskProperies.Size = New System.Drawing.Size(614, 424)
        Me.TCDiskProperies.TabIndex = 0
        '
        'General
        '
        Me.General.Controls.Add(Me.ultraChart1)
        Me.General.Controls.Add(Me.grpDisk_Property)
        Me.General.Location = New System.Drawing.Point(4, 22)
        Me.General.Name = "General"
        Me.General.Size = New System.Drawing.Size(606, 398)
        Me.General.TabIndex = 3
        Me.General.Text = "General"
        Me.General.UseVisualStyleBackColor = True
        '
        'ultraChart1
        '
        Me.ultraChart1.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.PieChart
        Me.ultraChart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ultraChart1.Axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        PaintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None
        PaintElement1.Fill = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.ultraChart1.Axis.PE = PaintElement1
        Me.ultraChart1.Axis.X.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ultraChart1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.ultraChart1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ultraChart1.Axis.X.Labels.SeriesLabels.FormatString = ""
        Me.ultraChart1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ultraChart1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ultraChart1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ultraChart1.Axis.X.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ultraChart1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ultraChart1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ultraChart1.Axis.X.MajorGridLines.Visible = True
        Me.ultraChart1.Axis.X.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ultraChart1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ultraChart1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ultraChart1.Axis.X.MinorGridLines.Visible = False
        Me.ultraChart1.Axis.X.Visible = True
        Me.ultraChart1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.X2.Labels.ItemFormatString = ""
        Me.ultraChart1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ultraChart1.Axis.X2.Labels.SeriesLabels.FormatString = ""
        Me.ultraChart1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ultraChart1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ultraChart1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ultraChart1.Axis.X2.Labels.Visible = False
        Me.ultraChart1.Axis.X2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ultraChart1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ultraChart1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ultraChart1.Axis.X2.MajorGridLines.Visible = True
        Me.ultraChart1.Axis.X2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ultraChart1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ultraChart1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ultraChart1.Axis.X2.MinorGridLines.Visible = False
        Me.ultraChart1.Axis.X2.Visible = False
        Me.ultraChart1.Axis.Y.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ultraChart1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.ultraChart1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
        Me.ultraChart1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ultraChart1.Axis.Y.Labels.SeriesLabels.FormatString = ""
        Me.ultraChart1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.ultraChart1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ultraChart1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ultraChart1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ultraChart1.Axis.Y.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ultraChart1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ultraChart1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ultraChart1.Axis.Y.MajorGridLines.Visible = True
        Me.ultraChart1.Axis.Y.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ultraChart1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ultraChart1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ultraChart1.Axis.Y.MinorGridLines.Visible = False
        Me.ultraChart1.Axis.Y.Visible = True
        Me.ultraChart1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.Y2.Labels.ItemFormatString = ""
        Me.ultraChart1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ultraChart1.Axis.Y2.Labels.SeriesLabels.FormatString = ""
        Me.ultraChart1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ultraChart1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ultraChart1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ultraChart1.Axis.Y2.Labels.Visible = False
        Me.ultraChart1.Axis.Y2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ultraChart1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ultraChart1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ultraChart1.Axis.Y2.MajorGridLines.Visible = True
        Me.ultraChart1.Axis.Y2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ultraChart1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ultraChart1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ultraChart1.Axis.Y2.MinorGridLines.Visible = False
        Me.ultraChart1.Axis.Y2.Visible = False
        Me.ultraChart1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.Z.Labels.ItemFormatString = ""
        Me.ultraChart1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ultraChart1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ultraChart1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ultraChart1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ultraChart1.Axis.Z.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ultraChart1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ultraChart1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ultraChart1.Axis.Z.MajorGridLines.Visible = True
        Me.ultraChart1.Axis.Z.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ultraChart1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ultraChart1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ultraChart1.Axis.Z.MinorGridLines.Visible = False
        Me.ultraChart1.Axis.Z.Visible = False
        Me.ultraChart1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.Z2.Labels.ItemFormatString = ""
        Me.ultraChart1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ultraChart1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ultraChart1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ultraChart1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ultraChart1.Axis.Z2.Labels.Visible = False
        Me.ultraChart1.Axis.Z2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ultraChart1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ultraChart1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ultraChart1.Axis.Z2.MajorGridLines.Visible = True
        Me.ultraChart1.Axis.Z2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ultraChart1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ultraChart1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ultraChart1.Axis.Z2.MinorGridLines.Visible = False
        Me.ultraChart1.Axis.Z2.Visible = False
        Me.ultraChart1.BackColor = System.Drawing.Color.Transparent
        Me.ultraChart1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ultraChart1.Border.Color = System.Drawing.Color.Transparent
        Me.ultraChart1.Border.CornerRadius = 5
        Me.ultraChart1.ColorModel.AlphaLevel = CType(150, Byte)
        Me.ultraChart1.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomSkin
        PaintElement2.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.Gradient
        PaintElement2.Fill = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(36, Byte), Integer))
        PaintElement2.FillGradientStyle = Infragistics.UltraChart.Shared.Styles.GradientStyle.BackwardDiagonal
        PaintElement2.FillStopColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(17, Byte), Integer))
        PaintElement2.Stroke = System.Drawing.Color.Transparent
        PaintElement3.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.Gradient
        PaintElement3.Fill = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(176, Byte), Integer))
        PaintElement3.FillGradientStyle = Infragistics.UltraChart.Shared.Styles.GradientStyle.BackwardDiagonal
        PaintElement3.FillStopColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer))
        PaintElement3.Stroke = System.Drawing.Color.Transparent
        PaintElement4.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.Gradient
        PaintElement4.Fill = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(5, Byte), Integer))
        PaintElement4.FillGradientStyle = Infragistics.UltraChart.Shared.Styles.GradientStyle.BackwardDiagonal
        PaintElement4.FillStopColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(16, Byte), Integer))
        PaintElement4.Stroke = System.Drawing.Color.Transparent
        PaintElement5.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.Gradient
        PaintElement5.Fill = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(2, Byte), Integer))
        PaintElement5.FillGradientStyle = Infragistics.UltraChart.Shared.Styles.GradientStyle.BackwardDiagonal
        PaintElement5.FillStopColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(81, Byte), Integer))
        PaintElement5.Stroke = System.Drawing.Color.Transparent
        PaintElement6.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.Gradient
        PaintElement6.Fill = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(10, Byte), Integer))
        PaintElement6.FillGradientStyle = Infragistics.UltraChart.Shared.Styles.GradientStyle.BackwardDiagonal
        PaintElement6.FillStopColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(66, Byte), Integer))
        PaintElement6.Stroke = System.Drawing.Color.Transparent
        Me.ultraChart1.ColorModel.Skin.PEs.AddRange(New Infragistics.UltraChart.Resources.Appearance.PaintElement() {PaintElement2, PaintElement3, PaintElement4, PaintElement5, PaintElement6})
        Me.ultraChart1.Data.EmptyStyle.LineStyle.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash
        Me.ultraChart1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ultraChart1.Location = New System.Drawing.Point(65, 140)
        Me.ultraChart1.Name = "ultraChart1"
        PieChartAppearance1.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        PieChartAppearance1.Labels.FontColor = System.Drawing.Color.DimGray
        PieChartAppearance1.RadiusFactor = 80
        Me.ultraChart1.PieChart = PieChartAppearance1
        Me.ultraChart1.Size = New System.Drawing.Size(534, 240)
        Me.ultraChart1.TabIndex = 34
        Me.ultraChart1.Tooltips.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.ultraChart1.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray
        Me.ultraChart1.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray
        '
        'grpDisk_Property
        '
        Me.grpDisk_Property.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.None
        Me.grpDisk_Property.Controls.Add(Me.grpContainerDisk0)
        Me.grpDisk_Property.ExpandedSize = New System.Drawing.Size(499, 68)
        Me.grpDisk_Property.ExpansionIndicator = Infragistics.Win.Misc.GroupBoxExpansionIndicator.Near
        Me.grpDisk_Property.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance1.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(216, Byte), Integer))
        Appearance1.BackColorDisabled = System.Drawing.Color.WhiteSmoke
        Appearance1.BackColorDisabled2 = System.Drawing.Color.WhiteSmoke
        Me.grpDisk_Property.HeaderAppearance = Appearance1
        Me.grpDisk_Property.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.grpDisk_Property.Location = New System.Drawing.Point(16, 66)
        Me.grpDisk_Property.Margin = New System.Windows.Forms.Padding(2)
        Me.grpDisk_Property.Name = "grpDisk_Property"
        Me.grpDisk_Property.Size = New System.Drawing.Size(499, 68)
        Me.grpDisk_Property.TabIndex = 17
        Me.grpDisk_Property.Text = " "
        Me.grpDisk_Property.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Alternate
        '
        'grpContainerDisk0
        '
        Me.grpContainerDisk0.Controls.Add(Me.picDisk0)
        Me.grpContainerDisk0.Controls.Add(Me.pnlLayoutDisk0)
        Me.grpContainerDisk0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpContainerDisk0.Location = New System.Drawing.Point(3, 19)
        Me.grpContainerDisk0.Margin = New System.Windows.Forms.Padding(2)
        Me.grpContainerDisk0.Name = "grpContainerDisk0"
        Me.grpContainerDisk0.Size = New System.Drawing.Size(493, 46)
        Me.grpContainerDisk0.TabIndex = 0
        '
        'picDisk0
        '
        Me.picDisk0.BorderShadowColor = System.Drawing.Color.Empty
        Me.picDisk0.Location = New System.Drawing.Point(2, 9)
        Me.picDisk0.Margin = New System.Windows.Forms.Padding(2)
        Me.picDisk0.Name = "picDisk0"
        Me.picDisk0.Size = New System.Drawing.Size(41, 32)
        Me.picDisk0.TabIndex = 2
        '
        'pnlLayoutDisk0
        '
        Me.pnlLayoutDisk0.BackColor = System.Drawing.Color.White
        Me.pnlLayoutDisk0.Location = New System.Drawing.Point(46, 2)
        Me.pnlLayoutDisk0.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlLayoutDisk0.Name = "pnlLayoutDisk0"
        Me.pnlLayoutDisk0.Size = New System.Drawing.Size(446, 42)
        Me.pnlLayoutDisk0.TabIndex = 1
        '
        'HPA
        '
        Me.HPA.Controls.Add(Me.LBHostProtectedArea)
        Me.HPA.Location = New System.Drawing.Point(4, 22)
        Me.HPA.Name = "HPA"
        Me.HPA.Size = New System.Drawing.Size(606, 398)
        Me.HPA.TabIndex = 4
        Me.HPA.Text = "Host Protected Area"
        Me.HPA.UseVisualStyleBackColor = True
        '
        'LBHostProtectedArea
        '
        Me.LBHostProtectedArea.FormattingEnabled = True
        Me.LBHostProtectedArea.Location = New System.Drawing.Point(15, 19)
        Me.LBHostProtectedArea.Name = "LBHostProtectedArea"
        Me.LBHostProtectedArea.Size = New System.Drawing.Size(362, 368)
        Me.LBHostProtectedArea.TabIndex = 1
        '
        'Partitions
        '
        Me.Partitions.Controls.Add(Me.LBPartitions)
        Me.Partitions.Location = New System.Drawing.Point(4, 22)
        Me.Partitions.Name = "Partitions"
        Me.Partitions.Padding = New System.Windows.Forms.Padding(3)
        Me.Partitions.Size = New System.Drawing.Size(606, 398)
        Me.Partitions.TabIndex = 1
        Me.Partitions.Text = "Partitions"
        Me.Partitions.UseVisualStyleBackColor = True
        '
        'LBPartitions
        '
        Me.LBPartitions.FormattingEnabled = True
        Me.LBPartitions.Location = New System.Drawing.Point(15, 17)
        Me.LBPartitions.Name = "LBPartitions"
        Me.LBPartitions.Size = New System.Drawing.Size(362, 368)
        Me.LBPartitions.TabIndex = 0
        '
        'Tools
        '
        Me.Tools.Controls.Add(Me.Disk_Number)
        Me.Tools.Controls.Add(Me.Label11)
        Me.Tools.Controls.Add(Me.Label10)
        Me.Tools.Controls.Add(Me.TBDiskGuid)
        Me.Tools.Controls.Add(Me.Disk_Signature)
        Me.Tools.Controls.Add(Me.Label9)
        Me.Tools.Controls.Add(Me.Label8)
        Me.Tools.Controls.Add(Me.Label7)
        Me.Tools.Controls.Add(Me.Label6)
        Me.Tools.Controls.Add(Me.Label5)
        Me.Tools.Controls.Add(Me.Label4)
        Me.Tools.Controls.Add(Me.Label3)
        Me.Tools.Controls.Add(Me.Label2)
        Me.Tools.Controls.Add(Me.Label1)
        Me.Tools.Controls.Add(Me.UltraCheckEditor2)
        Me.Tools.Controls.Add(Me.UltraCheckEditor1)
        Me.Tools.Location = New System.Drawing.Point(4, 22)
        Me.Tools.Name = "Tools"
        Me.Tools.Size = New System.Drawing.Size(606, 398)
        Me.Tools.TabIndex = 2
        Me.Tools.Text = "Tools"
        Me.Tools.UseVisualStyleBackColor = True
        '
        'Disk_Number
        '
        Me.Disk_Number.AutoSize = True
        Me.Disk_Number.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Disk_Number.Location = New System.Drawing.Point(128, 128)
        Me.Disk_Number.Name = "Disk_Number"
        Me.Disk_Number.Size = New System.Drawing.Size(39, 13)
        Me.Disk_Number.TabIndex = 32
        Me.Disk_Number.Text = "NTFS"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(32, 153)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Disk Signature"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(32, 236)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 13)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Disk Guid"
        '
        'TBDiskGuid
        '
        Me.TBDiskGuid.Location = New System.Drawing.Point(20, 254)
        Me.TBDiskGuid.Multiline = True
        Me.TBDiskGuid.Name = "TBDiskGuid"
        Me.TBDiskGuid.Size = New System.Drawing.Size(355, 67)
        Me.TBDiskGuid.TabIndex = 29
        '
        'Disk_Signature
        '
        Me.Disk_Signature.AutoSize = True
        Me.Disk_Signature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Disk_Signature.Location = New System.Drawing.Point(128, 153)
        Me.Disk_Signature.Name = "Disk_Signature"
        Me.Disk_Signature.Size = New System.Drawing.Size(39, 13)
        Me.Disk_Signature.TabIndex = 28
        Me.Disk_Signature.Text = "NTFS"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(32, 128)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Disk Number"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(332, 206)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "97 GB"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(148, 206)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "NTFS"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(332, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "96 GB"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(148, 180)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "NTFS"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(128, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "NTFS"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(128, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Local Disk"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(32, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "File System"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Type"
        '
        'UltraCheckEditor2
        '
        Appearance2.FontData.BoldAsString = "True"
        Me.UltraCheckEditor2.Appearance = Appearance2
        Me.UltraCheckEditor2.ButtonStyle = CType(10, Infragistics.Win.UIElementButtonStyle)
        Appearance3.BackColor = System.Drawing.Color.Blue
        Me.UltraCheckEditor2.CheckedAppearance = Appearance3
        Me.UltraCheckEditor2.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("UltraCheckEditor2.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.UltraCheckEditor2.Location = New System.Drawing.Point(32, 198)
        Me.UltraCheckEditor2.Name = "UltraCheckEditor2"
        Me.UltraCheckEditor2.Size = New System.Drawing.Size(120, 20)
        Me.UltraCheckEditor2.TabIndex = 18
        Me.UltraCheckEditor2.Text = "Free Space"
        '
        'UltraCheckEditor1
        '
        Appearance4.FontData.BoldAsString = "True"
        Me.UltraCheckEditor1.Appearance = Appearance4
        Me.UltraCheckEditor1.ButtonStyle = CType(10, Infragistics.Win.UIElementButtonStyle)
        Appearance5.BackColor = System.Drawing.Color.Blue
        Me.UltraCheckEditor1.CheckedAppearance = Appearance5
        Me.UltraCheckEditor1.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("UltraCheckEditor1.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.UltraCheckEditor1.Location = New System.Drawing.Point(32, 172)
        Me.UltraCheckEditor1.Name = "UltraCheckEditor1"
        Me.UltraCheckEditor1.Size = New System.Drawing.Size(120, 20)
        Me.UltraCheckEditor1.TabIndex = 17
        Me.UltraCheckEditor1.Text = "Used Space"
        '
        'BufferID
        '
        Me.BufferID.Controls.Add(Me.PanelBufferID_Table)
        Me.BufferID.Controls.Add(Me.PanelBufferID_Hex)
        Me.BufferID.Controls.Add(Me.PanelBuffer_ID_Tree)
        Me.BufferID.Controls.Add(Me.Panel1)
        Me.BufferID.Location = New System.Drawing.Point(4, 22)
        Me.BufferID.Margin = New System.Windows.Forms.Padding(2)
        Me.BufferID.Name = "BufferID"
        Me.BufferID.Size = New System.Drawing.Size(606, 398)
        Me.BufferID.TabIndex = 5
        Me.BufferID.Text = "Buffer-ID"
        Me.BufferID.UseVisualStyleBackColor = True
        '
        'PanelBufferID_Table
        '
        Me.PanelBufferID_Table.Controls.Add(Me.ugrBufferIDData)
        Me.PanelBufferID_Table.Location = New System.Drawing.Point(0, 70)
        Me.PanelBufferID_Table.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelBufferID_Table.Name = "PanelBufferID_Table"
        Me.PanelBufferID_Table.Size = New System.Drawing.Size(606, 320)
        Me.PanelBufferID_Table.TabIndex = 8
        '
        'ugrBufferIDData
        '
        Me.ugrBufferIDData.DataSource = Me.UDSBufferIDData
        Appearance6.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance6.BackColor2 = System.Drawing.Color.White
        Appearance6.BackHatchStyle = Infragistics.Win.BackHatchStyle.LightHorizontal
        Me.ugrBufferIDData.DisplayLayout.Appearance = Appearance6
        Me.ugrBufferIDData.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.Header.VisiblePosition = 3
        UltraGridColumn1.Width = 75
        UltraGridColumn2.Header.VisiblePosition = 4
        UltraGridColumn2.Width = 87
        UltraGridColumn3.Header.VisiblePosition = 0
        UltraGridColumn3.Width = 35
        UltraGridColumn4.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn4.Header.VisiblePosition = 1
        UltraGridColumn4.Width = 260
        UltraGridColumn5.Header.VisiblePosition = 2
        UltraGridColumn5.Width = 56
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn6.Width = 86
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6})
        Me.ugrBufferIDData.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ugrBufferIDData.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugrBufferIDData.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrBufferIDData.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance7.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance7.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance7.BorderColor = System.Drawing.SystemColors.Window
        Me.ugrBufferIDData.DisplayLayout.GroupByBox.Appearance = Appearance7
        Appearance8.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrBufferIDData.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance8
        Me.ugrBufferIDData.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance9.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance9.BackColor2 = System.Drawing.SystemColors.Control
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrBufferIDData.DisplayLayout.GroupByBox.PromptAppearance = Appearance9
        Me.ugrBufferIDData.DisplayLayout.InterBandSpacing = 10
        Me.ugrBufferIDData.DisplayLayout.MaxColScrollRegions = 1
        Me.ugrBufferIDData.DisplayLayout.MaxRowScrollRegions = 1
        Appearance10.BackColor = System.Drawing.Color.Transparent
        Appearance10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugrBufferIDData.DisplayLayout.Override.ActiveCellAppearance = Appearance10
        Appearance11.ForeColor = System.Drawing.Color.Black
        Me.ugrBufferIDData.DisplayLayout.Override.ActiveRowAppearance = Appearance11
        Appearance12.BackColor = System.Drawing.Color.Transparent
        Appearance12.BackColor2 = System.Drawing.Color.Transparent
        Me.ugrBufferIDData.DisplayLayout.Override.ActiveRowCellAppearance = Appearance12
        Appearance13.ForeColor = System.Drawing.Color.Black
        Me.ugrBufferIDData.DisplayLayout.Override.AddRowAppearance = Appearance13
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Me.ugrBufferIDData.DisplayLayout.Override.CardAreaAppearance = Appearance14
        Appearance15.BackColor = System.Drawing.Color.White
        Appearance15.BackColor2 = System.Drawing.Color.White
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugrBufferIDData.DisplayLayout.Override.CellAppearance = Appearance15
        Me.ugrBufferIDData.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugrBufferIDData.DisplayLayout.Override.CellPadding = 0
        Me.ugrBufferIDData.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.ugrBufferIDData.DisplayLayout.Override.GroupByRowAppearance = Appearance16
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ugrBufferIDData.DisplayLayout.Override.HeaderAppearance = Appearance17
        Me.ugrBufferIDData.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugrBufferIDData.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.ugrBufferIDData.DisplayLayout.Override.MaxSelectedCells = 1
        Me.ugrBufferIDData.DisplayLayout.Override.MaxSelectedRows = 1
        Appearance18.BackColor = System.Drawing.Color.White
        Appearance18.BorderColor = System.Drawing.Color.Silver
        Me.ugrBufferIDData.DisplayLayout.Override.RowAppearance = Appearance18
        Appearance19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ugrBufferIDData.DisplayLayout.Override.RowSelectorAppearance = Appearance19
        Me.ugrBufferIDData.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrBufferIDData.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance20.BackColor = System.Drawing.Color.Transparent
        Appearance20.BackColor2 = System.Drawing.Color.Transparent
        Appearance20.ForeColor = System.Drawing.Color.Black
        Me.ugrBufferIDData.DisplayLayout.Override.SelectedCellAppearance = Appearance20
        Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance21.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance21.ForeColor = System.Drawing.Color.White
        Me.ugrBufferIDData.DisplayLayout.Override.SelectedRowAppearance = Appearance21
        Appearance22.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugrBufferIDData.DisplayLayout.Override.TemplateAddRowAppearance = Appearance22
        Me.ugrBufferIDData.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ugrBufferIDData.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugrBufferIDData.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugrBufferIDData.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugrBufferIDData.DisplayLayout.UseFixedHeaders = True
        Me.ugrBufferIDData.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugrBufferIDData.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugrBufferIDData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugrBufferIDData.Location = New System.Drawing.Point(5, 5)
        Me.ugrBufferIDData.Name = "ugrBufferIDData"
        Me.ugrBufferIDData.Size = New System.Drawing.Size(601, 320)
        Me.ugrBufferIDData.TabIndex = 154
        Me.ugrBufferIDData.Text = "UltraGrid1"
        '
        'UDSBufferIDData
        '
        Me.UDSBufferIDData.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6})
        '
        'PanelBufferID_Hex
        '
        Me.PanelBufferID_Hex.Controls.Add(Me.ugrHexEditor)
        Me.PanelBufferID_Hex.Location = New System.Drawing.Point(0, 70)
        Me.PanelBufferID_Hex.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelBufferID_Hex.Name = "PanelBufferID_Hex"
        Me.PanelBufferID_Hex.Size = New System.Drawing.Size(568, 320)
        Me.PanelBufferID_Hex.TabIndex = 9
        '
        'ugrHexEditor
        '
        Appearance23.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance23.BackColor2 = System.Drawing.Color.White
        Appearance23.BackHatchStyle = Infragistics.Win.BackHatchStyle.LightHorizontal
        Me.ugrHexEditor.DisplayLayout.Appearance = Appearance23
        Me.ugrHexEditor.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn7.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn7.Header.VisiblePosition = 0
        UltraGridColumn7.Width = 24
        UltraGridColumn8.Header.VisiblePosition = 1
        UltraGridColumn8.Width = 14
        UltraGridColumn9.Header.VisiblePosition = 2
        UltraGridColumn9.Width = 103
        UltraGridColumn10.Header.VisiblePosition = 3
        UltraGridColumn10.Width = 35
        UltraGridColumn11.Header.VisiblePosition = 7
        UltraGridColumn11.Width = 19
        UltraGridColumn12.Header.VisiblePosition = 6
        UltraGridColumn12.Width = 22
        UltraGridColumn13.Header.VisiblePosition = 4
        UltraGridColumn13.Width = 35
        UltraGridColumn14.Header.VisiblePosition = 5
        UltraGridColumn14.Width = 32
        UltraGridColumn15.Header.VisiblePosition = 8
        UltraGridColumn15.Width = 29
        UltraGridColumn16.Header.VisiblePosition = 9
        UltraGridColumn16.Width = 35
        UltraGridColumn17.Header.VisiblePosition = 10
        UltraGridColumn17.Width = 28
        UltraGridColumn18.Header.VisiblePosition = 11
        UltraGridColumn18.Width = 21
        UltraGridColumn19.Header.VisiblePosition = 12
        UltraGridColumn19.Width = 25
        UltraGridColumn20.Header.VisiblePosition = 13
        UltraGridColumn20.Width = 35
        UltraGridColumn21.Header.VisiblePosition = 14
        UltraGridColumn21.Width = 28
        UltraGridColumn22.Header.VisiblePosition = 15
        UltraGridColumn22.Width = 26
        UltraGridColumn23.Header.VisiblePosition = 16
        UltraGridColumn23.Width = 21
        UltraGridColumn24.Header.VisiblePosition = 17
        UltraGridColumn24.Width = 30
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17, UltraGridColumn18, UltraGridColumn19, UltraGridColumn20, UltraGridColumn21, UltraGridColumn22, UltraGridColumn23, UltraGridColumn24})
        Me.ugrHexEditor.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.ugrHexEditor.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugrHexEditor.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrHexEditor.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance24.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance24.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance24.BorderColor = System.Drawing.SystemColors.Window
        Me.ugrHexEditor.DisplayLayout.GroupByBox.Appearance = Appearance24
        Appearance25.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrHexEditor.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance25
        Me.ugrHexEditor.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance26.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance26.BackColor2 = System.Drawing.SystemColors.Control
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance26.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrHexEditor.DisplayLayout.GroupByBox.PromptAppearance = Appearance26
        Me.ugrHexEditor.DisplayLayout.InterBandSpacing = 10
        Me.ugrHexEditor.DisplayLayout.MaxColScrollRegions = 1
        Me.ugrHexEditor.DisplayLayout.MaxRowScrollRegions = 1
        Appearance27.BackColor = System.Drawing.Color.Transparent
        Appearance27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugrHexEditor.DisplayLayout.Override.ActiveCellAppearance = Appearance27
        Appearance28.ForeColor = System.Drawing.Color.Black
        Me.ugrHexEditor.DisplayLayout.Override.ActiveRowAppearance = Appearance28
        Appearance29.BackColor = System.Drawing.Color.Transparent
        Appearance29.BackColor2 = System.Drawing.Color.Transparent
        Me.ugrHexEditor.DisplayLayout.Override.ActiveRowCellAppearance = Appearance29
        Appearance30.ForeColor = System.Drawing.Color.Black
        Me.ugrHexEditor.DisplayLayout.Override.AddRowAppearance = Appearance30
        Appearance31.BackColor = System.Drawing.Color.Transparent
        Me.ugrHexEditor.DisplayLayout.Override.CardAreaAppearance = Appearance31
        Appearance32.BackColor = System.Drawing.Color.White
        Appearance32.BackColor2 = System.Drawing.Color.White
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugrHexEditor.DisplayLayout.Override.CellAppearance = Appearance32
        Me.ugrHexEditor.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugrHexEditor.DisplayLayout.Override.CellPadding = 0
        Me.ugrHexEditor.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
        Appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.ugrHexEditor.DisplayLayout.Override.GroupByRowAppearance = Appearance33
        Appearance34.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ugrHexEditor.DisplayLayout.Override.HeaderAppearance = Appearance34
        Me.ugrHexEditor.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugrHexEditor.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.ugrHexEditor.DisplayLayout.Override.MaxSelectedCells = 1
        Me.ugrHexEditor.DisplayLayout.Override.MaxSelectedRows = 1
        Appearance35.BackColor = System.Drawing.Color.White
        Appearance35.BorderColor = System.Drawing.Color.Silver
        Me.ugrHexEditor.DisplayLayout.Override.RowAppearance = Appearance35
        Appearance36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ugrHexEditor.DisplayLayout.Override.RowSelectorAppearance = Appearance36
        Me.ugrHexEditor.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrHexEditor.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance37.BackColor = System.Drawing.Color.Transparent
        Appearance37.BackColor2 = System.Drawing.Color.Transparent
        Appearance37.ForeColor = System.Drawing.Color.Black
        Me.ugrHexEditor.DisplayLayout.Override.SelectedCellAppearance = Appearance37
        Appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance38.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance38.ForeColor = System.Drawing.Color.White
        Me.ugrHexEditor.DisplayLayout.Override.SelectedRowAppearance = Appearance38
        Appearance39.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugrHexEditor.DisplayLayout.Override.TemplateAddRowAppearance = Appearance39
        Me.ugrHexEditor.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ugrHexEditor.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugrHexEditor.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugrHexEditor.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugrHexEditor.DisplayLayout.UseFixedHeaders = True
        Me.ugrHexEditor.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugrHexEditor.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugrHexEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugrHexEditor.Location = New System.Drawing.Point(3, 3)
        Me.ugrHexEditor.Name = "ugrHexEditor"
        Me.ugrHexEditor.Size = New System.Drawing.Size(564, 306)
        Me.ugrHexEditor.TabIndex = 155
        Me.ugrHexEditor.Text = "UltraGrid1"
        '
        'PanelBuffer_ID_Tree
        '
        Me.PanelBuffer_ID_Tree.Controls.Add(Me.UTBuffer_ID)
        Me.PanelBuffer_ID_Tree.Location = New System.Drawing.Point(0, 70)
        Me.PanelBuffer_ID_Tree.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelBuffer_ID_Tree.Name = "PanelBuffer_ID_Tree"
        Me.PanelBuffer_ID_Tree.Size = New System.Drawing.Size(604, 320)
        Me.PanelBuffer_ID_Tree.TabIndex = 6
        '
        'UTBuffer_ID
        '
        Appearance40.BackColor = System.Drawing.Color.Lime
        Me.UTBuffer_ID.ColumnSettings.ActiveCellAppearance = Appearance40
        Me.UTBuffer_ID.ColumnSettings.AutoFitColumns = Infragistics.Win.UltraWinTree.AutoFitColumns.ResizeAllColumns
        Me.UTBuffer_ID.ColumnSettings.TipStyleCell = Infragistics.Win.UltraWinTree.TipStyleCell.Show
        Me.UTBuffer_ID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UTBuffer_ID.Location = New System.Drawing.Point(2, 3)
        Me.UTBuffer_ID.Margin = New System.Windows.Forms.Padding(2)
        Me.UTBuffer_ID.Name = "UTBuffer_ID"
        Me.UTBuffer_ID.NodeConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Override1.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.Standard
        Me.UTBuffer_ID.Override = Override1
        Me.UTBuffer_ID.Size = New System.Drawing.Size(604, 315)
        Me.UTBuffer_ID.TabIndex = 29
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.UGBOffset)
        Me.Panel1.Controls.Add(Me.UltraGroupBox5)
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(601, 65)
        Me.Panel1.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(468, 25)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 49
        Me.Button1.Text = "PassThru"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'UGBOffset
        '
        Me.UGBOffset.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.None
        Appearance41.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.UGBOffset.ContentAreaAppearance = Appearance41
        Me.UGBOffset.Controls.Add(Me.osOffsetView)
        Me.UGBOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBOffset.ForeColor = System.Drawing.Color.Green
        Appearance42.ForeColor = System.Drawing.Color.Green
        Me.UGBOffset.HeaderAppearance = Appearance42
        Me.UGBOffset.Location = New System.Drawing.Point(2, 2)
        Me.UGBOffset.Margin = New System.Windows.Forms.Padding(2)
        Me.UGBOffset.Name = "UGBOffset"
        Me.UGBOffset.Size = New System.Drawing.Size(198, 60)
        Me.UGBOffset.TabIndex = 48
        Me.UGBOffset.Text = "Offset Mode"
        Me.UGBOffset.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Banner
        '
        'osOffsetView
        '
        Appearance43.FontData.BoldAsString = "True"
        Appearance43.FontData.Name = "Verdana"
        Appearance43.FontData.SizeInPoints = 8.25!
        Appearance43.ForeColor = System.Drawing.Color.Green
        Me.osOffsetView.Appearance = Appearance43
        Me.osOffsetView.BackColor = System.Drawing.Color.Transparent
        Me.osOffsetView.BackColorInternal = System.Drawing.Color.Transparent
        Me.osOffsetView.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.osOffsetView.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem1.DataValue = "Decimal"
        ValueListItem1.DisplayText = "Decimal"
        ValueListItem2.DataValue = "HexaDecimal"
        ValueListItem2.DisplayText = "HexaDecimal"
        Me.osOffsetView.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.osOffsetView.ItemSpacingVertical = 3
        Me.osOffsetView.Location = New System.Drawing.Point(7, 27)
        Me.osOffsetView.Margin = New System.Windows.Forms.Padding(2)
        Me.osOffsetView.Name = "osOffsetView"
        Me.osOffsetView.Size = New System.Drawing.Size(186, 21)
        Me.osOffsetView.TabIndex = 47
        Me.osOffsetView.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraGroupBox5
        '
        Me.UltraGroupBox5.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.None
        Appearance44.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.UltraGroupBox5.ContentAreaAppearance = Appearance44
        Me.UltraGroupBox5.Controls.Add(Me.osViewStyle)
        Me.UltraGroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGroupBox5.ForeColor = System.Drawing.Color.Green
        Appearance45.ForeColor = System.Drawing.Color.Green
        Me.UltraGroupBox5.HeaderAppearance = Appearance45
        Me.UltraGroupBox5.Location = New System.Drawing.Point(204, 3)
        Me.UltraGroupBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.UltraGroupBox5.Name = "UltraGroupBox5"
        Me.UltraGroupBox5.Size = New System.Drawing.Size(178, 60)
        Me.UltraGroupBox5.TabIndex = 47
        Me.UltraGroupBox5.Text = "View Style"
        Me.UltraGroupBox5.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Banner
        '
        'osViewStyle
        '
        Appearance46.FontData.BoldAsString = "True"
        Appearance46.FontData.Name = "Verdana"
        Appearance46.FontData.SizeInPoints = 8.25!
        Appearance46.ForeColor = System.Drawing.Color.Green
        Me.osViewStyle.Appearance = Appearance46
        Me.osViewStyle.BackColor = System.Drawing.Color.Transparent
        Me.osViewStyle.BackColorInternal = System.Drawing.Color.Transparent
        Me.osViewStyle.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.osViewStyle.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem3.DataValue = "Hex"
        ValueListItem3.DisplayText = "Hex"
        ValueListItem4.DataValue = "Tree"
        ValueListItem4.DisplayText = "Tree"
        ValueListItem5.DataValue = "Table"
        ValueListItem5.DisplayText = "Table"
        Me.osViewStyle.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem3, ValueListItem4, ValueListItem5})
        Me.osViewStyle.ItemSpacingVertical = 3
        Me.osViewStyle.Location = New System.Drawing.Point(7, 27)
        Me.osViewStyle.Margin = New System.Windows.Forms.Padding(2)
        Me.osViewStyle.Name = "osViewStyle"
        Me.osViewStyle.Size = New System.Drawing.Size(166, 21)
        Me.osViewStyle.TabIndex = 47
        Me.osViewStyle.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.Columns.AddRange(New Object() {UltraDataColumn7, UltraDataColumn8})
        '
        'UDSHexData
        '
        UltraDataColumn9.DefaultValue = ""
        UltraDataColumn10.DefaultValue = "0"
        UltraDataColumn11.DefaultValue = "0"
        UltraDataColumn12.DefaultValue = "0"
        UltraDataColumn13.DefaultValue = "0"
        UltraDataColumn14.DefaultValue = "0"
        UltraDataColumn15.DefaultValue = "0"
        UltraDataColumn16.DefaultValue = "0"
        UltraDataColumn17.DefaultValue = "0"
        UltraDataColumn18.DefaultValue = "0"
        UltraDataColumn18.ReadOnly = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn19.DefaultValue = "0"
        UltraDataColumn20.DefaultValue = "0"
        UltraDataColumn21.DefaultValue = "0"
        UltraDataColumn22.DefaultValue = "0"
        UltraDataColumn23.DefaultValue = "0"
        UltraDataColumn24.DefaultValue = "0"
        UltraDataColumn25.DefaultValue = "0"
        UltraDataColumn26.DefaultValue = ""
        Me.UDSHexData.Band.Columns.AddRange(New Object() {UltraDataColumn9, UltraDataColumn10, UltraDataColumn11, UltraDataColumn12, UltraDataColumn13, UltraDataColumn14, UltraDataColumn15, UltraDataColumn16, UltraDataColumn17, UltraDataColumn18, UltraDataColumn19, UltraDataColumn20, UltraDataColumn21, UltraDataColumn22, UltraDataColumn23, UltraDataColumn24, UltraDataColumn25, UltraDataColumn26})
        '
        'BCD
        '
        Me.BCD.Controls.Add(Me.LB_Bcd_Data)
        Me.BCD.Location = New System.Drawing.Point(4, 22)
        Me.BCD.Name = "BCD"
        Me.BCD.Size = New System.Drawing.Size(606, 398)
        Me.BCD.TabIndex = 6
        Me.BCD.Text = "BCD"
        Me.BCD.UseVisualStyleBackColor = True
        '
        'LB_Bcd_Data
        '
        Me.LB_Bcd_Data.FormattingEnabled = True
        Me.LB_Bcd_Data.Location = New System.Drawing.Point(3, 3)
        Me.LB_Bcd_Data.Name = "LB_Bcd_Data"
        Me.LB_Bcd_Data.Size = New System.Drawing.Size(600, 381)
        Me.LB_Bcd_Data.TabIndex = 0
        '
        'Disk_Properties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(627, 436)
        Me.Controls.Add(Me.TCDiskProperies)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MinimizeBox = False
        Me.Name = "Disk_Properties"
        Me.Text = "Disk_Properties"
        Me.TCDiskProperies.ResumeLayout(False)
        Me.General.ResumeLayout(False)
        CType(Me.ultraChart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDisk_Property, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDisk_Property.ResumeLayout(False)
        Me.grpContainerDisk0.ResumeLayout(False)
        Me.HPA.ResumeLayout(False)
        Me.Partitions.ResumeLayout(False)
        Me.Tools.ResumeLayout(False)
        Me.Tools.PerformLayout()
        CType(Me.UltraCheckEditor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraCheckEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BufferID.ResumeLayout(False)
        Me.PanelBufferID_Table.ResumeLayout(False)
        CType(Me.ugrBufferIDData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSBufferIDData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBufferID_Hex.ResumeLayout(False)
        CType(Me.ugrHexEditor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBuffer_ID_Tree.ResumeLayout(False)
        CType(Me.UTBuffer_ID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.UGBOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBOffset.ResumeLayout(False)
        CType(Me.osOffsetView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox5.ResumeLayout(False)
        CType(Me.osViewStyle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGridBagLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSHexData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BCD.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TCDiskProperies As System.Windows.Forms.TabControl
    Friend WithEvents Partitions As System.Windows.Forms.TabPage
    Friend WithEvents LBPartitions As System.Windows.Forms.ListBox
    Friend WithEvents Tools As System.Windows.Forms.TabPage
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents General As System.Windows.Forms.TabPage
    Friend WithEvents HPA As System.Windows.Forms.TabPage
    Friend WithEvents LBHostProtectedArea As System.Windows.Forms.ListBox
    Friend WithEvents UltraGridBagLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents grpDisk_Property As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents grpContainerDisk0 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents picDisk0 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pnlLayoutDisk0 As System.Windows.Forms.Panel
    Friend WithEvents Disk_Number As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TBDiskGuid As System.Windows.Forms.TextBox
    Friend WithEvents Disk_Signature As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UltraCheckEditor2 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraCheckEditor1 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Private WithEvents ultraChart1 As Infragistics.Win.UltraWinChart.UltraChart
    Friend WithEvents BufferID As System.Windows.Forms.TabPage
    Friend WithEvents UDSHexData As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UltraGroupBox5 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents osViewStyle As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents PanelBufferID_Hex As System.Windows.Forms.Panel
    Friend WithEvents ugrHexEditor As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents PanelBufferID_Table As System.Windows.Forms.Panel
    Friend WithEvents PanelBuffer_ID_Tree As System.Windows.Forms.Panel
    Friend WithEvents UTBuffer_ID As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents ugrBufferIDData As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UGBOffset As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents osOffsetView As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UDSBufferIDData As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BCD As System.Windows.Forms.TabPage
    Friend WithEvents LB_Bcd_Data As System.Windows.Forms.ListBox
End Class
