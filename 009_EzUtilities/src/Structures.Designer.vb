<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Structures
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
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("#")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Name")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Offset")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Size")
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
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("#")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Name")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Offset")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Size")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Override1 As Infragistics.Win.UltraWinTree.Override = New Infragistics.Win.UltraWinTree.Override
        Me.UgrFilesUpgrade = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UDStructuresInfo = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UTBuffer_ID = New Infragistics.Win.UltraWinTree.UltraTree
        CType(Me.UgrFilesUpgrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDStructuresInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTBuffer_ID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UgrFilesUpgrade
        '
        Me.UgrFilesUpgrade.DataSource = Me.UDStructuresInfo
        Appearance32.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance32.BackColor2 = System.Drawing.Color.White
        Appearance32.BackHatchStyle = Infragistics.Win.BackHatchStyle.LightHorizontal
        Me.UgrFilesUpgrade.DisplayLayout.Appearance = Appearance32
        Me.UgrFilesUpgrade.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn2.Header.VisiblePosition = 0
        UltraGridColumn2.Width = 55
        UltraGridColumn3.Header.VisiblePosition = 1
        UltraGridColumn3.Width = 345
        UltraGridColumn4.Header.VisiblePosition = 2
        UltraGridColumn4.Width = 227
        UltraGridColumn5.Header.VisiblePosition = 3
        UltraGridColumn5.Width = 334
        UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5})
        Me.UgrFilesUpgrade.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Me.UgrFilesUpgrade.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UgrFilesUpgrade.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UgrFilesUpgrade.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance1.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.BorderColor = System.Drawing.SystemColors.Window
        Me.UgrFilesUpgrade.DisplayLayout.GroupByBox.Appearance = Appearance1
        Appearance2.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UgrFilesUpgrade.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance2
        Me.UgrFilesUpgrade.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance3.BackColor2 = System.Drawing.SystemColors.Control
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UgrFilesUpgrade.DisplayLayout.GroupByBox.PromptAppearance = Appearance3
        Me.UgrFilesUpgrade.DisplayLayout.InterBandSpacing = 10
        Me.UgrFilesUpgrade.DisplayLayout.MaxColScrollRegions = 1
        Me.UgrFilesUpgrade.DisplayLayout.MaxRowScrollRegions = 1
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Appearance4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UgrFilesUpgrade.DisplayLayout.Override.ActiveCellAppearance = Appearance4
        Appearance5.ForeColor = System.Drawing.Color.Black
        Me.UgrFilesUpgrade.DisplayLayout.Override.ActiveRowAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Appearance6.BackColor2 = System.Drawing.Color.Transparent
        Me.UgrFilesUpgrade.DisplayLayout.Override.ActiveRowCellAppearance = Appearance6
        Appearance7.ForeColor = System.Drawing.Color.Black
        Me.UgrFilesUpgrade.DisplayLayout.Override.AddRowAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.UgrFilesUpgrade.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.Color.White
        Appearance9.BackColor2 = System.Drawing.Color.White
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UgrFilesUpgrade.DisplayLayout.Override.CellAppearance = Appearance9
        Me.UgrFilesUpgrade.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.UgrFilesUpgrade.DisplayLayout.Override.CellPadding = 0
        Me.UgrFilesUpgrade.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.UgrFilesUpgrade.DisplayLayout.Override.GroupByRowAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.UgrFilesUpgrade.DisplayLayout.Override.HeaderAppearance = Appearance11
        Me.UgrFilesUpgrade.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UgrFilesUpgrade.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.UgrFilesUpgrade.DisplayLayout.Override.MaxSelectedCells = 1
        Me.UgrFilesUpgrade.DisplayLayout.Override.MaxSelectedRows = 1
        Appearance12.BackColor = System.Drawing.Color.White
        Appearance12.BorderColor = System.Drawing.Color.Silver
        Me.UgrFilesUpgrade.DisplayLayout.Override.RowAppearance = Appearance12
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.UgrFilesUpgrade.DisplayLayout.Override.RowSelectorAppearance = Appearance13
        Me.UgrFilesUpgrade.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UgrFilesUpgrade.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Appearance14.BackColor2 = System.Drawing.Color.Transparent
        Appearance14.ForeColor = System.Drawing.Color.Black
        Me.UgrFilesUpgrade.DisplayLayout.Override.SelectedCellAppearance = Appearance14
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance15.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance15.ForeColor = System.Drawing.Color.White
        Me.UgrFilesUpgrade.DisplayLayout.Override.SelectedRowAppearance = Appearance15
        Appearance16.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UgrFilesUpgrade.DisplayLayout.Override.TemplateAddRowAppearance = Appearance16
        Me.UgrFilesUpgrade.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UgrFilesUpgrade.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.UgrFilesUpgrade.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UgrFilesUpgrade.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UgrFilesUpgrade.DisplayLayout.UseFixedHeaders = True
        Me.UgrFilesUpgrade.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.UgrFilesUpgrade.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Horizontal
        Me.UgrFilesUpgrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UgrFilesUpgrade.Location = New System.Drawing.Point(2, 12)
        Me.UgrFilesUpgrade.Name = "UgrFilesUpgrade"
        Me.UgrFilesUpgrade.Size = New System.Drawing.Size(963, 282)
        Me.UgrFilesUpgrade.TabIndex = 176
        Me.UgrFilesUpgrade.Text = "UltraGrid1"
        '
        'UDStructuresInfo
        '
        Me.UDStructuresInfo.Band.Columns.AddRange(New Object() {UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5})
        '
        'UTBuffer_ID
        '
        Appearance17.BackColor = System.Drawing.Color.Lime
        Me.UTBuffer_ID.ColumnSettings.ActiveCellAppearance = Appearance17
        Me.UTBuffer_ID.ColumnSettings.AutoFitColumns = Infragistics.Win.UltraWinTree.AutoFitColumns.ResizeAllColumns
        Me.UTBuffer_ID.ColumnSettings.TipStyleCell = Infragistics.Win.UltraWinTree.TipStyleCell.Show
        Me.UTBuffer_ID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UTBuffer_ID.Location = New System.Drawing.Point(118, 326)
        Me.UTBuffer_ID.Margin = New System.Windows.Forms.Padding(2)
        Me.UTBuffer_ID.Name = "UTBuffer_ID"
        Me.UTBuffer_ID.NodeConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Override1.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.Standard
        Me.UTBuffer_ID.Override = Override1
        Me.UTBuffer_ID.Size = New System.Drawing.Size(602, 314)
        Me.UTBuffer_ID.TabIndex = 177
        '
        'Structures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(977, 651)
        Me.Controls.Add(Me.UTBuffer_ID)
        Me.Controls.Add(Me.UgrFilesUpgrade)
        Me.Name = "Structures"
        Me.Text = "Structures"
        CType(Me.UgrFilesUpgrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDStructuresInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTBuffer_ID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UgrFilesUpgrade As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UDStructuresInfo As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UTBuffer_ID As Infragistics.Win.UltraWinTree.UltraTree
End Class
