<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SnapFileAnalyzer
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
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Select")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Index")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BAT")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Entry Value")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Entry Data")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Modified Blocks", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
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
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Select")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Index")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BAT")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Entry Value")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Entry Data")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Modified Blocks")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Description")
        Me.CBSnapFile = New System.Windows.Forms.ComboBox
        Me.CBVhdFile = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ugrSnapData = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UDSSnapData = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.TBTotalBats = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MergeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TBSnapData = New System.Windows.Forms.TextBox
        Me.TBRow = New System.Windows.Forms.TextBox
        Me.LBBlocksOffsets = New System.Windows.Forms.ListBox
        CType(Me.ugrSnapData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSSnapData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CBSnapFile
        '
        Me.CBSnapFile.FormattingEnabled = True
        Me.CBSnapFile.Location = New System.Drawing.Point(30, 48)
        Me.CBSnapFile.Name = "CBSnapFile"
        Me.CBSnapFile.Size = New System.Drawing.Size(458, 21)
        Me.CBSnapFile.TabIndex = 0
        '
        'CBVhdFile
        '
        Me.CBVhdFile.FormattingEnabled = True
        Me.CBVhdFile.Location = New System.Drawing.Point(30, 95)
        Me.CBVhdFile.Name = "CBVhdFile"
        Me.CBVhdFile.Size = New System.Drawing.Size(458, 21)
        Me.CBVhdFile.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(30, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Snap File"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(30, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Vhd File"
        '
        'ugrSnapData
        '
        Me.ugrSnapData.DataSource = Me.UDSSnapData
        Appearance1.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance1.BackColor2 = System.Drawing.Color.White
        Appearance1.BackHatchStyle = Infragistics.Win.BackHatchStyle.LightHorizontal
        Me.ugrSnapData.DisplayLayout.Appearance = Appearance1
        Me.ugrSnapData.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Width = 35
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Width = 23
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.Width = 34
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Width = 32
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.Width = 45
        UltraGridColumn6.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn6.Header.VisiblePosition = 7
        UltraGridColumn6.Width = 139
        UltraGridColumn7.Header.VisiblePosition = 5
        UltraGridColumn7.Width = 67
        UltraGridColumn8.Header.VisiblePosition = 6
        UltraGridColumn8.Width = 81
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8})
        Me.ugrSnapData.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ugrSnapData.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugrSnapData.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrSnapData.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.ugrSnapData.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrSnapData.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.ugrSnapData.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrSnapData.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.ugrSnapData.DisplayLayout.InterBandSpacing = 10
        Me.ugrSnapData.DisplayLayout.MaxColScrollRegions = 1
        Me.ugrSnapData.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugrSnapData.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.ForeColor = System.Drawing.Color.Black
        Me.ugrSnapData.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Appearance7.BackColor2 = System.Drawing.Color.Transparent
        Me.ugrSnapData.DisplayLayout.Override.ActiveRowCellAppearance = Appearance7
        Appearance8.ForeColor = System.Drawing.Color.Black
        Me.ugrSnapData.DisplayLayout.Override.AddRowAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Me.ugrSnapData.DisplayLayout.Override.CardAreaAppearance = Appearance9
        Appearance10.BackColor = System.Drawing.Color.White
        Appearance10.BackColor2 = System.Drawing.Color.White
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugrSnapData.DisplayLayout.Override.CellAppearance = Appearance10
        Me.ugrSnapData.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugrSnapData.DisplayLayout.Override.CellPadding = 0
        Me.ugrSnapData.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.ugrSnapData.DisplayLayout.Override.GroupByRowAppearance = Appearance11
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ugrSnapData.DisplayLayout.Override.HeaderAppearance = Appearance12
        Me.ugrSnapData.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugrSnapData.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.ugrSnapData.DisplayLayout.Override.MaxSelectedCells = 1
        Me.ugrSnapData.DisplayLayout.Override.MaxSelectedRows = 1
        Appearance13.BackColor = System.Drawing.Color.White
        Appearance13.BorderColor = System.Drawing.Color.Silver
        Me.ugrSnapData.DisplayLayout.Override.RowAppearance = Appearance13
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ugrSnapData.DisplayLayout.Override.RowSelectorAppearance = Appearance14
        Me.ugrSnapData.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrSnapData.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance15.BackColor = System.Drawing.Color.Transparent
        Appearance15.BackColor2 = System.Drawing.Color.Transparent
        Appearance15.ForeColor = System.Drawing.Color.Black
        Me.ugrSnapData.DisplayLayout.Override.SelectedCellAppearance = Appearance15
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance16.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance16.ForeColor = System.Drawing.Color.White
        Me.ugrSnapData.DisplayLayout.Override.SelectedRowAppearance = Appearance16
        Me.ugrSnapData.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Appearance17.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugrSnapData.DisplayLayout.Override.TemplateAddRowAppearance = Appearance17
        Me.ugrSnapData.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ugrSnapData.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugrSnapData.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugrSnapData.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugrSnapData.DisplayLayout.UseFixedHeaders = True
        Me.ugrSnapData.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugrSnapData.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugrSnapData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugrSnapData.Location = New System.Drawing.Point(30, 181)
        Me.ugrSnapData.Name = "ugrSnapData"
        Me.ugrSnapData.Size = New System.Drawing.Size(458, 162)
        Me.ugrSnapData.TabIndex = 155
        Me.ugrSnapData.Text = "UltraGrid1"
        '
        'UDSSnapData
        '
        UltraDataColumn1.DataType = GetType(Decimal)
        UltraDataColumn1.DefaultValue = New Decimal(New Integer() {0, 0, 0, 0})
        UltraDataColumn2.DataType = GetType(Boolean)
        UltraDataColumn2.DefaultValue = False
        UltraDataColumn3.DataType = GetType(UInteger)
        UltraDataColumn4.DataType = GetType(UInteger)
        UltraDataColumn6.DataType = GetType(UInteger)
        Me.UDSSnapData.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8})
        '
        'TBTotalBats
        '
        Me.TBTotalBats.Location = New System.Drawing.Point(30, 138)
        Me.TBTotalBats.Name = "TBTotalBats"
        Me.TBTotalBats.Size = New System.Drawing.Size(100, 20)
        Me.TBTotalBats.TabIndex = 156
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(30, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 157
        Me.Label3.Text = "Total BAT'S"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(754, 24)
        Me.MenuStrip1.TabIndex = 158
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MergeToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'MergeToolStripMenuItem
        '
        Me.MergeToolStripMenuItem.Name = "MergeToolStripMenuItem"
        Me.MergeToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.MergeToolStripMenuItem.Text = "Merge"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'TBSnapData
        '
        Me.TBSnapData.Location = New System.Drawing.Point(33, 372)
        Me.TBSnapData.Multiline = True
        Me.TBSnapData.Name = "TBSnapData"
        Me.TBSnapData.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBSnapData.Size = New System.Drawing.Size(455, 139)
        Me.TBSnapData.TabIndex = 159
        '
        'TBRow
        '
        Me.TBRow.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TBRow.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TBRow.Location = New System.Drawing.Point(60, 353)
        Me.TBRow.Name = "TBRow"
        Me.TBRow.Size = New System.Drawing.Size(380, 13)
        Me.TBRow.TabIndex = 160
        Me.TBRow.Text = "00 01 02 03 04 05 06 07 08 09 0A 0B 0C 0D 0E 0F"
        '
        'LBBlocksOffsets
        '
        Me.LBBlocksOffsets.FormattingEnabled = True
        Me.LBBlocksOffsets.Location = New System.Drawing.Point(33, 528)
        Me.LBBlocksOffsets.Name = "LBBlocksOffsets"
        Me.LBBlocksOffsets.ScrollAlwaysVisible = True
        Me.LBBlocksOffsets.Size = New System.Drawing.Size(455, 95)
        Me.LBBlocksOffsets.TabIndex = 161
        '
        'SnapFileAnalyzer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 623)
        Me.Controls.Add(Me.LBBlocksOffsets)
        Me.Controls.Add(Me.TBRow)
        Me.Controls.Add(Me.TBSnapData)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TBTotalBats)
        Me.Controls.Add(Me.ugrSnapData)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CBVhdFile)
        Me.Controls.Add(Me.CBSnapFile)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "SnapFileAnalyzer"
        Me.Text = "SnapFileAnalyzer"
        CType(Me.ugrSnapData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSSnapData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CBSnapFile As System.Windows.Forms.ComboBox
    Friend WithEvents CBVhdFile As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ugrSnapData As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UDSSnapData As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents TBTotalBats As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MergeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TBSnapData As System.Windows.Forms.TextBox
    Friend WithEvents TBRow As System.Windows.Forms.TextBox
    Friend WithEvents LBBlocksOffsets As System.Windows.Forms.ListBox
End Class
