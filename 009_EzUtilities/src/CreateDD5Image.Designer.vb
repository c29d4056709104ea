<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreateDD5Image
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
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("#")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Type")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("File Name")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Offset")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Size")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Hex", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Descending, False)
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Date")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Version")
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
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("#")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Type")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("File Name")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Offset")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Size")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Hex")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Date")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Version")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreateDD5Image))
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.GBCreateDD5Image = New System.Windows.Forms.GroupBox
        Me.CBDistrebuteIt = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.NVersion3 = New System.Windows.Forms.NumericUpDown
        Me.NVersion2 = New System.Windows.Forms.NumericUpDown
        Me.NVersion1 = New System.Windows.Forms.NumericUpDown
        Me.UgrFilesUpgrade = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UDSUpgrades = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.TBRootfsSize = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TBuImageSize = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TBUbootSize = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.CBDestinationFile = New System.Windows.Forms.ComboBox
        Me.ComboBox10 = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.CBuimageLocation = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.CBRootfsLocation = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.CBUbootLocation = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.CBRootFsFile = New System.Windows.Forms.ComboBox
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.LBCreateImage = New System.Windows.Forms.ListBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.UBCreateImage = New Infragistics.Win.Misc.UltraButton
        Me.CBUbootFile = New System.Windows.Forms.ComboBox
        Me.CBUimageFile = New System.Windows.Forms.ComboBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.SaveEnv = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSplitButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintDuplicationReport = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpBackupHistory = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripCreateImage = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripCraeteupgrade = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripCeateProduction = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.TstripCBFileType = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripCBProducType = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripImageFile = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.PanelButtons = New System.Windows.Forms.Panel
        Me.btnForward = New Infragistics.Win.Misc.UltraButton
        Me.btnBack = New Infragistics.Win.Misc.UltraButton
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton
        Me.GBCreateDD5Image.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NVersion3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NVersion2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NVersion1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UgrFilesUpgrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSUpgrades, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBCreateDD5Image
        '
        Me.GBCreateDD5Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GBCreateDD5Image.Controls.Add(Me.CBDistrebuteIt)
        Me.GBCreateDD5Image.Controls.Add(Me.Panel1)
        Me.GBCreateDD5Image.Controls.Add(Me.UgrFilesUpgrade)
        Me.GBCreateDD5Image.Controls.Add(Me.Label3)
        Me.GBCreateDD5Image.Controls.Add(Me.TBRootfsSize)
        Me.GBCreateDD5Image.Controls.Add(Me.Label2)
        Me.GBCreateDD5Image.Controls.Add(Me.TBuImageSize)
        Me.GBCreateDD5Image.Controls.Add(Me.Label1)
        Me.GBCreateDD5Image.Controls.Add(Me.TBUbootSize)
        Me.GBCreateDD5Image.Controls.Add(Me.Label27)
        Me.GBCreateDD5Image.Controls.Add(Me.CBDestinationFile)
        Me.GBCreateDD5Image.Controls.Add(Me.ComboBox10)
        Me.GBCreateDD5Image.Controls.Add(Me.Label25)
        Me.GBCreateDD5Image.Controls.Add(Me.CBuimageLocation)
        Me.GBCreateDD5Image.Controls.Add(Me.Label24)
        Me.GBCreateDD5Image.Controls.Add(Me.CBRootfsLocation)
        Me.GBCreateDD5Image.Controls.Add(Me.Label20)
        Me.GBCreateDD5Image.Controls.Add(Me.CBUbootLocation)
        Me.GBCreateDD5Image.Controls.Add(Me.Label19)
        Me.GBCreateDD5Image.Controls.Add(Me.CBRootFsFile)
        Me.GBCreateDD5Image.Controls.Add(Me.ComboBox5)
        Me.GBCreateDD5Image.Controls.Add(Me.LBCreateImage)
        Me.GBCreateDD5Image.Controls.Add(Me.Label37)
        Me.GBCreateDD5Image.Controls.Add(Me.Label38)
        Me.GBCreateDD5Image.Controls.Add(Me.UBCreateImage)
        Me.GBCreateDD5Image.Controls.Add(Me.CBUbootFile)
        Me.GBCreateDD5Image.Controls.Add(Me.CBUimageFile)
        Me.GBCreateDD5Image.Controls.Add(Me.ComboBox3)
        Me.GBCreateDD5Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBCreateDD5Image.ForeColor = System.Drawing.Color.Navy
        Me.GBCreateDD5Image.Location = New System.Drawing.Point(0, 27)
        Me.GBCreateDD5Image.Name = "GBCreateDD5Image"
        Me.GBCreateDD5Image.Size = New System.Drawing.Size(815, 265)
        Me.GBCreateDD5Image.TabIndex = 61
        Me.GBCreateDD5Image.TabStop = False
        Me.GBCreateDD5Image.Text = "Create DD5 Image"
        '
        'CBDistrebuteIt
        '
        Me.CBDistrebuteIt.AutoSize = True
        Me.CBDistrebuteIt.ForeColor = System.Drawing.Color.Green
        Me.CBDistrebuteIt.Location = New System.Drawing.Point(26, 38)
        Me.CBDistrebuteIt.Name = "CBDistrebuteIt"
        Me.CBDistrebuteIt.Size = New System.Drawing.Size(137, 17)
        Me.CBDistrebuteIt.TabIndex = 177
        Me.CBDistrebuteIt.Text = "Copy files to Server"
        Me.CBDistrebuteIt.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.NVersion3)
        Me.Panel1.Controls.Add(Me.NVersion2)
        Me.Panel1.Controls.Add(Me.NVersion1)
        Me.Panel1.Location = New System.Drawing.Point(669, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(124, 48)
        Me.Panel1.TabIndex = 176
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 177
        Me.Label4.Text = "Version"
        '
        'NVersion3
        '
        Me.NVersion3.Location = New System.Drawing.Point(78, 21)
        Me.NVersion3.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NVersion3.Name = "NVersion3"
        Me.NVersion3.Size = New System.Drawing.Size(34, 20)
        Me.NVersion3.TabIndex = 2
        Me.NVersion3.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'NVersion2
        '
        Me.NVersion2.Location = New System.Drawing.Point(36, 21)
        Me.NVersion2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NVersion2.Name = "NVersion2"
        Me.NVersion2.Size = New System.Drawing.Size(44, 20)
        Me.NVersion2.TabIndex = 1
        '
        'NVersion1
        '
        Me.NVersion1.Location = New System.Drawing.Point(3, 21)
        Me.NVersion1.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NVersion1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NVersion1.Name = "NVersion1"
        Me.NVersion1.Size = New System.Drawing.Size(34, 20)
        Me.NVersion1.TabIndex = 0
        Me.NVersion1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UgrFilesUpgrade
        '
        Me.UgrFilesUpgrade.DataSource = Me.UDSUpgrades
        Appearance1.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance1.BackColor2 = System.Drawing.Color.White
        Appearance1.BackHatchStyle = CType(27, Infragistics.Win.BackHatchStyle)
        Me.UgrFilesUpgrade.DisplayLayout.Appearance = Appearance1
        Me.UgrFilesUpgrade.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.Header.VisiblePosition = 1
        UltraGridColumn1.Width = 170
        UltraGridColumn2.Header.VisiblePosition = 0
        UltraGridColumn2.Width = 14
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.Width = 115
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Width = 105
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.Width = 99
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn6.Width = 66
        UltraGridColumn7.Header.VisiblePosition = 6
        UltraGridColumn7.Width = 92
        UltraGridColumn8.Header.VisiblePosition = 7
        UltraGridColumn8.Width = 106
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8})
        Me.UgrFilesUpgrade.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.UgrFilesUpgrade.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UgrFilesUpgrade.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UgrFilesUpgrade.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.UgrFilesUpgrade.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UgrFilesUpgrade.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.UgrFilesUpgrade.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UgrFilesUpgrade.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.UgrFilesUpgrade.DisplayLayout.InterBandSpacing = 10
        Me.UgrFilesUpgrade.DisplayLayout.MaxColScrollRegions = 1
        Me.UgrFilesUpgrade.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UgrFilesUpgrade.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.ForeColor = System.Drawing.Color.Black
        Me.UgrFilesUpgrade.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Appearance7.BackColor2 = System.Drawing.Color.Transparent
        Me.UgrFilesUpgrade.DisplayLayout.Override.ActiveRowCellAppearance = Appearance7
        Appearance8.ForeColor = System.Drawing.Color.Black
        Me.UgrFilesUpgrade.DisplayLayout.Override.AddRowAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Me.UgrFilesUpgrade.DisplayLayout.Override.CardAreaAppearance = Appearance9
        Appearance10.BackColor = System.Drawing.Color.White
        Appearance10.BackColor2 = System.Drawing.Color.White
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UgrFilesUpgrade.DisplayLayout.Override.CellAppearance = Appearance10
        Me.UgrFilesUpgrade.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UgrFilesUpgrade.DisplayLayout.Override.CellPadding = 0
        Me.UgrFilesUpgrade.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.UgrFilesUpgrade.DisplayLayout.Override.GroupByRowAppearance = Appearance11
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.UgrFilesUpgrade.DisplayLayout.Override.HeaderAppearance = Appearance12
        Me.UgrFilesUpgrade.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UgrFilesUpgrade.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.UgrFilesUpgrade.DisplayLayout.Override.MaxSelectedCells = 1
        Me.UgrFilesUpgrade.DisplayLayout.Override.MaxSelectedRows = 1
        Appearance13.BackColor = System.Drawing.Color.White
        Appearance13.BorderColor = System.Drawing.Color.Silver
        Me.UgrFilesUpgrade.DisplayLayout.Override.RowAppearance = Appearance13
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.UgrFilesUpgrade.DisplayLayout.Override.RowSelectorAppearance = Appearance14
        Me.UgrFilesUpgrade.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UgrFilesUpgrade.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance15.BackColor = System.Drawing.Color.Transparent
        Appearance15.BackColor2 = System.Drawing.Color.Transparent
        Appearance15.ForeColor = System.Drawing.Color.Black
        Me.UgrFilesUpgrade.DisplayLayout.Override.SelectedCellAppearance = Appearance15
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance16.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance16.ForeColor = System.Drawing.Color.White
        Me.UgrFilesUpgrade.DisplayLayout.Override.SelectedRowAppearance = Appearance16
        Appearance17.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UgrFilesUpgrade.DisplayLayout.Override.TemplateAddRowAppearance = Appearance17
        Me.UgrFilesUpgrade.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UgrFilesUpgrade.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.UgrFilesUpgrade.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UgrFilesUpgrade.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UgrFilesUpgrade.DisplayLayout.UseFixedHeaders = True
        Me.UgrFilesUpgrade.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.UgrFilesUpgrade.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Horizontal
        Me.UgrFilesUpgrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UgrFilesUpgrade.Location = New System.Drawing.Point(24, 67)
        Me.UgrFilesUpgrade.Name = "UgrFilesUpgrade"
        Me.UgrFilesUpgrade.Size = New System.Drawing.Size(769, 104)
        Me.UgrFilesUpgrade.TabIndex = 175
        Me.UgrFilesUpgrade.Text = "UltraGrid1"
        '
        'UDSUpgrades
        '
        UltraDataColumn6.DataType = GetType(Boolean)
        Me.UDSUpgrades.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(672, 400)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 66
        Me.Label3.Text = "Size"
        '
        'TBRootfsSize
        '
        Me.TBRootfsSize.Location = New System.Drawing.Point(675, 419)
        Me.TBRootfsSize.Name = "TBRootfsSize"
        Me.TBRootfsSize.ReadOnly = True
        Me.TBRootfsSize.Size = New System.Drawing.Size(110, 20)
        Me.TBRootfsSize.TabIndex = 65
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(672, 357)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 64
        Me.Label2.Text = "Size"
        '
        'TBuImageSize
        '
        Me.TBuImageSize.Location = New System.Drawing.Point(675, 376)
        Me.TBuImageSize.Name = "TBuImageSize"
        Me.TBuImageSize.ReadOnly = True
        Me.TBuImageSize.Size = New System.Drawing.Size(110, 20)
        Me.TBuImageSize.TabIndex = 63
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(672, 308)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Size"
        '
        'TBUbootSize
        '
        Me.TBUbootSize.Location = New System.Drawing.Point(675, 327)
        Me.TBUbootSize.Name = "TBUbootSize"
        Me.TBUbootSize.ReadOnly = True
        Me.TBUbootSize.Size = New System.Drawing.Size(110, 20)
        Me.TBUbootSize.TabIndex = 61
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(21, 265)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(95, 13)
        Me.Label27.TabIndex = 59
        Me.Label27.Text = "Destination File"
        '
        'CBDestinationFile
        '
        Me.CBDestinationFile.FormattingEnabled = True
        Me.CBDestinationFile.Location = New System.Drawing.Point(24, 284)
        Me.CBDestinationFile.Name = "CBDestinationFile"
        Me.CBDestinationFile.Size = New System.Drawing.Size(668, 21)
        Me.CBDestinationFile.TabIndex = 60
        '
        'ComboBox10
        '
        Me.ComboBox10.Enabled = False
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(24, 284)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(493, 21)
        Me.ComboBox10.TabIndex = 58
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(542, 360)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(56, 13)
        Me.Label25.TabIndex = 57
        Me.Label25.Text = "Location"
        '
        'CBuimageLocation
        '
        Me.CBuimageLocation.Enabled = False
        Me.CBuimageLocation.FormattingEnabled = True
        Me.CBuimageLocation.Location = New System.Drawing.Point(545, 376)
        Me.CBuimageLocation.Name = "CBuimageLocation"
        Me.CBuimageLocation.Size = New System.Drawing.Size(112, 21)
        Me.CBuimageLocation.TabIndex = 56
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(542, 401)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(56, 13)
        Me.Label24.TabIndex = 55
        Me.Label24.Text = "Location"
        '
        'CBRootfsLocation
        '
        Me.CBRootfsLocation.Enabled = False
        Me.CBRootfsLocation.FormattingEnabled = True
        Me.CBRootfsLocation.Location = New System.Drawing.Point(545, 418)
        Me.CBRootfsLocation.Name = "CBRootfsLocation"
        Me.CBRootfsLocation.Size = New System.Drawing.Size(112, 21)
        Me.CBRootfsLocation.TabIndex = 54
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(542, 308)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 13)
        Me.Label20.TabIndex = 53
        Me.Label20.Text = "Location"
        '
        'CBUbootLocation
        '
        Me.CBUbootLocation.Enabled = False
        Me.CBUbootLocation.FormattingEnabled = True
        Me.CBUbootLocation.Location = New System.Drawing.Point(545, 327)
        Me.CBUbootLocation.Name = "CBUbootLocation"
        Me.CBUbootLocation.Size = New System.Drawing.Size(112, 21)
        Me.CBUbootLocation.TabIndex = 52
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(23, 399)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 13)
        Me.Label19.TabIndex = 50
        Me.Label19.Text = "RootFS File"
        '
        'CBRootFsFile
        '
        Me.CBRootFsFile.FormattingEnabled = True
        Me.CBRootFsFile.Location = New System.Drawing.Point(24, 418)
        Me.CBRootFsFile.Name = "CBRootFsFile"
        Me.CBRootFsFile.Size = New System.Drawing.Size(493, 21)
        Me.CBRootFsFile.TabIndex = 51
        '
        'ComboBox5
        '
        Me.ComboBox5.Enabled = False
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(24, 418)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(493, 21)
        Me.ComboBox5.TabIndex = 49
        '
        'LBCreateImage
        '
        Me.LBCreateImage.FormattingEnabled = True
        Me.LBCreateImage.Location = New System.Drawing.Point(24, 189)
        Me.LBCreateImage.Name = "LBCreateImage"
        Me.LBCreateImage.ScrollAlwaysVisible = True
        Me.LBCreateImage.Size = New System.Drawing.Size(769, 69)
        Me.LBCreateImage.TabIndex = 48
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(21, 354)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(72, 13)
        Me.Label37.TabIndex = 12
        Me.Label37.Text = "uImage File"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(21, 311)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(69, 13)
        Me.Label38.TabIndex = 11
        Me.Label38.Text = "U-boot File"
        '
        'UBCreateImage
        '
        Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.UBCreateImage.Appearance = Appearance18
        Me.UBCreateImage.Location = New System.Drawing.Point(698, 282)
        Me.UBCreateImage.Name = "UBCreateImage"
        Me.UBCreateImage.Size = New System.Drawing.Size(95, 23)
        Me.UBCreateImage.TabIndex = 10
        Me.UBCreateImage.Text = "Create"
        '
        'CBUbootFile
        '
        Me.CBUbootFile.FormattingEnabled = True
        Me.CBUbootFile.Location = New System.Drawing.Point(24, 327)
        Me.CBUbootFile.Name = "CBUbootFile"
        Me.CBUbootFile.Size = New System.Drawing.Size(493, 21)
        Me.CBUbootFile.TabIndex = 4
        '
        'CBUimageFile
        '
        Me.CBUimageFile.FormattingEnabled = True
        Me.CBUimageFile.Location = New System.Drawing.Point(24, 373)
        Me.CBUimageFile.Name = "CBUimageFile"
        Me.CBUimageFile.Size = New System.Drawing.Size(493, 21)
        Me.CBUimageFile.TabIndex = 25
        '
        'ComboBox3
        '
        Me.ComboBox3.Enabled = False
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(24, 373)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(493, 21)
        Me.ComboBox3.TabIndex = 8
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveEnv, Me.ToolStripSeparator2, Me.ToolStripSplitButton5, Me.ToolStripSeparator3, Me.PrintDuplicationReport, Me.ToolStripSeparator12, Me.HelpBackupHistory, Me.ToolStripSeparator4, Me.ToolStripCreateImage, Me.ToolStripSeparator5, Me.ToolStripCraeteupgrade, Me.ToolStripSeparator8, Me.ToolStripCeateProduction, Me.ToolStripSeparator7, Me.ToolStripLabel1, Me.TstripCBFileType, Me.ToolStripSeparator6, Me.ToolStripLabel2, Me.ToolStripCBProducType, Me.ToolStripSeparator1, Me.ToolStripLabel3, Me.ToolStripImageFile, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(827, 27)
        Me.ToolStrip1.TabIndex = 154
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'SaveEnv
        '
        Me.SaveEnv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveEnv.Enabled = False
        Me.SaveEnv.Image = CType(resources.GetObject("SaveEnv.Image"), System.Drawing.Image)
        Me.SaveEnv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveEnv.Name = "SaveEnv"
        Me.SaveEnv.Size = New System.Drawing.Size(23, 24)
        Me.SaveEnv.Text = "&Save"
        Me.SaveEnv.ToolTipText = "Save as text "
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripSplitButton5
        '
        Me.ToolStripSplitButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton5.Image = CType(resources.GetObject("ToolStripSplitButton5.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton5.Name = "ToolStripSplitButton5"
        Me.ToolStripSplitButton5.Size = New System.Drawing.Size(23, 24)
        Me.ToolStripSplitButton5.Text = "Find "
        Me.ToolStripSplitButton5.ToolTipText = "Find "
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 27)
        '
        'PrintDuplicationReport
        '
        Me.PrintDuplicationReport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintDuplicationReport.Image = CType(resources.GetObject("PrintDuplicationReport.Image"), System.Drawing.Image)
        Me.PrintDuplicationReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintDuplicationReport.Name = "PrintDuplicationReport"
        Me.PrintDuplicationReport.Size = New System.Drawing.Size(23, 24)
        Me.PrintDuplicationReport.Text = "&Print"
        Me.PrintDuplicationReport.ToolTipText = "Print logs"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 27)
        '
        'HelpBackupHistory
        '
        Me.HelpBackupHistory.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpBackupHistory.Image = CType(resources.GetObject("HelpBackupHistory.Image"), System.Drawing.Image)
        Me.HelpBackupHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpBackupHistory.Name = "HelpBackupHistory"
        Me.HelpBackupHistory.Size = New System.Drawing.Size(23, 24)
        Me.HelpBackupHistory.Text = "He&lp"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripCreateImage
        '
        Me.ToolStripCreateImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripCreateImage.Image = CType(resources.GetObject("ToolStripCreateImage.Image"), System.Drawing.Image)
        Me.ToolStripCreateImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripCreateImage.Name = "ToolStripCreateImage"
        Me.ToolStripCreateImage.Size = New System.Drawing.Size(23, 24)
        Me.ToolStripCreateImage.Text = "ToolStripButton1"
        Me.ToolStripCreateImage.ToolTipText = "Creat Production File"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripCraeteupgrade
        '
        Me.ToolStripCraeteupgrade.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripCraeteupgrade.Image = CType(resources.GetObject("ToolStripCraeteupgrade.Image"), System.Drawing.Image)
        Me.ToolStripCraeteupgrade.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripCraeteupgrade.Name = "ToolStripCraeteupgrade"
        Me.ToolStripCraeteupgrade.Size = New System.Drawing.Size(23, 24)
        Me.ToolStripCraeteupgrade.Text = "ToolStripButton2"
        Me.ToolStripCraeteupgrade.ToolTipText = "Create upgrade Files"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripCeateProduction
        '
        Me.ToolStripCeateProduction.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripCeateProduction.Image = CType(resources.GetObject("ToolStripCeateProduction.Image"), System.Drawing.Image)
        Me.ToolStripCeateProduction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripCeateProduction.Name = "ToolStripCeateProduction"
        Me.ToolStripCeateProduction.Size = New System.Drawing.Size(23, 24)
        Me.ToolStripCeateProduction.Text = "ToolStripButton2"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(54, 24)
        Me.ToolStripLabel1.Text = "File Type"
        '
        'TstripCBFileType
        '
        Me.TstripCBFileType.Items.AddRange(New Object() {"Base", "upgrade", "Production", "All"})
        Me.TstripCBFileType.Name = "TstripCBFileType"
        Me.TstripCBFileType.Size = New System.Drawing.Size(121, 27)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(78, 24)
        Me.ToolStripLabel2.Text = "Product Type"
        '
        'ToolStripCBProducType
        '
        Me.ToolStripCBProducType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripCBProducType.Items.AddRange(New Object() {"BayMount", "FlexMount", "MicroRaid", "All"})
        Me.ToolStripCBProducType.Name = "ToolStripCBProducType"
        Me.ToolStripCBProducType.Size = New System.Drawing.Size(121, 27)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(61, 24)
        Me.ToolStripLabel3.Text = "Image File"
        '
        'ToolStripImageFile
        '
        Me.ToolStripImageFile.BackColor = System.Drawing.Color.White
        Me.ToolStripImageFile.DropDownWidth = 1
        Me.ToolStripImageFile.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.ToolStripImageFile.Name = "ToolStripImageFile"
        Me.ToolStripImageFile.Size = New System.Drawing.Size(300, 23)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton1.Text = "ToolStripButton2"
        Me.ToolStripButton1.ToolTipText = "Create upgrade Files"
        '
        'PanelButtons
        '
        Me.PanelButtons.Controls.Add(Me.btnForward)
        Me.PanelButtons.Controls.Add(Me.btnBack)
        Me.PanelButtons.Controls.Add(Me.btnCancel)
        Me.PanelButtons.Location = New System.Drawing.Point(302, 326)
        Me.PanelButtons.Name = "PanelButtons"
        Me.PanelButtons.Size = New System.Drawing.Size(225, 48)
        Me.PanelButtons.TabIndex = 166
        '
        'btnForward
        '
        Me.btnForward.AcceptsFocus = False
        Appearance19.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance19.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance19.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance19.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance19.BorderColor = System.Drawing.Color.Black
        Appearance19.ForeColor = System.Drawing.Color.White
        Appearance19.ForeColorDisabled = System.Drawing.Color.Gray
        Me.btnForward.Appearance = Appearance19
        Me.btnForward.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Me.btnForward.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance20.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnForward.HotTrackAppearance = Appearance20
        Me.btnForward.Location = New System.Drawing.Point(151, 6)
        Me.btnForward.Name = "btnForward"
        Appearance21.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnForward.PressedAppearance = Appearance21
        Me.btnForward.Size = New System.Drawing.Size(68, 35)
        Me.btnForward.TabIndex = 72
        Me.btnForward.Text = "Go"
        Me.btnForward.UseAppStyling = False
        Me.btnForward.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnForward.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnBack
        '
        Me.btnBack.AcceptsFocus = False
        Appearance22.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance22.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance22.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance22.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance22.BorderColor = System.Drawing.Color.Black
        Appearance22.ForeColor = System.Drawing.Color.White
        Appearance22.ForeColorDisabled = System.Drawing.Color.Gray
        Me.btnBack.Appearance = Appearance22
        Me.btnBack.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Me.btnBack.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance23.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnBack.HotTrackAppearance = Appearance23
        Me.btnBack.Location = New System.Drawing.Point(3, 6)
        Me.btnBack.Name = "btnBack"
        Appearance24.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnBack.PressedAppearance = Appearance24
        Me.btnBack.Size = New System.Drawing.Size(68, 35)
        Me.btnBack.TabIndex = 73
        Me.btnBack.Text = "Back"
        Me.btnBack.UseAppStyling = False
        Me.btnBack.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnBack.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnCancel
        '
        Me.btnCancel.AcceptsFocus = False
        Appearance25.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance25.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance25.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance25.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance25.BorderColor = System.Drawing.Color.Black
        Appearance25.ForeColor = System.Drawing.Color.White
        Appearance25.ForeColorDisabled = System.Drawing.Color.Gray
        Me.btnCancel.Appearance = Appearance25
        Me.btnCancel.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Me.btnCancel.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance26.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnCancel.HotTrackAppearance = Appearance26
        Me.btnCancel.Location = New System.Drawing.Point(77, 6)
        Me.btnCancel.Name = "btnCancel"
        Appearance27.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnCancel.PressedAppearance = Appearance27
        Me.btnCancel.Size = New System.Drawing.Size(68, 35)
        Me.btnCancel.TabIndex = 71
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseAppStyling = False
        Me.btnCancel.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'CreateDD5Image
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(827, 413)
        Me.Controls.Add(Me.PanelButtons)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GBCreateDD5Image)
        Me.Name = "CreateDD5Image"
        Me.Text = "Form1"
        Me.GBCreateDD5Image.ResumeLayout(False)
        Me.GBCreateDD5Image.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NVersion3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NVersion2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NVersion1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UgrFilesUpgrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSUpgrades, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GBCreateDD5Image As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CBDestinationFile As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents CBuimageLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CBRootfsLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CBUbootLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents CBRootFsFile As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents LBCreateImage As System.Windows.Forms.ListBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents UBCreateImage As Infragistics.Win.Misc.UltraButton
    Friend WithEvents CBUbootFile As System.Windows.Forms.ComboBox
    Friend WithEvents CBUimageFile As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TBRootfsSize As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBuImageSize As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBUbootSize As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents UgrFilesUpgrade As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UDSUpgrades As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SaveEnv As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSplitButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintDuplicationReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripCBProducType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents HelpBackupHistory As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripImageFile As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripCreateImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripCraeteupgrade As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TstripCBFileType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents btnForward As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnBack As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NVersion3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NVersion2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NVersion1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CBDistrebuteIt As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripCeateProduction As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
