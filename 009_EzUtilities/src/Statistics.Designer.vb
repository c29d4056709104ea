<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Statistics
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
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("#", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Count")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Time")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Backup Type")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Source Drive ID")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Target Drive ID")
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
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("#")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Count")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Time")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Backup Type")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Source Drive ID")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Target Drive ID")
        Me.ugrMainScheduls = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UDSStatistics = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.CBUserID = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBStatisticDate = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonLoadStatistic = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TBUserName = New System.Windows.Forms.TextBox
        Me.TBEmail = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TBIntilizationTime = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        CType(Me.ugrMainScheduls, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSStatistics, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ugrMainScheduls
        '
        Me.ugrMainScheduls.DataSource = Me.UDSStatistics
        Appearance20.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance20.BackColor2 = System.Drawing.Color.White
        Appearance20.BackHatchStyle = CType(27, Infragistics.Win.BackHatchStyle)
        Me.ugrMainScheduls.DisplayLayout.Appearance = Appearance20
        Me.ugrMainScheduls.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Width = 39
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Width = 61
        UltraGridColumn3.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.Width = 96
        UltraGridColumn4.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Width = 128
        UltraGridColumn5.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.Width = 237
        UltraGridColumn6.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn6.Width = 226
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6})
        Me.ugrMainScheduls.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ugrMainScheduls.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugrMainScheduls.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrMainScheduls.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance1.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.BorderColor = System.Drawing.SystemColors.Window
        Me.ugrMainScheduls.DisplayLayout.GroupByBox.Appearance = Appearance1
        Appearance2.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrMainScheduls.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance2
        Me.ugrMainScheduls.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance3.BackColor2 = System.Drawing.SystemColors.Control
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrMainScheduls.DisplayLayout.GroupByBox.PromptAppearance = Appearance3
        Me.ugrMainScheduls.DisplayLayout.InterBandSpacing = 10
        Me.ugrMainScheduls.DisplayLayout.MaxColScrollRegions = 1
        Me.ugrMainScheduls.DisplayLayout.MaxRowScrollRegions = 1
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Appearance4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugrMainScheduls.DisplayLayout.Override.ActiveCellAppearance = Appearance4
        Appearance5.ForeColor = System.Drawing.Color.Black
        Me.ugrMainScheduls.DisplayLayout.Override.ActiveRowAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Appearance6.BackColor2 = System.Drawing.Color.Transparent
        Me.ugrMainScheduls.DisplayLayout.Override.ActiveRowCellAppearance = Appearance6
        Appearance7.ForeColor = System.Drawing.Color.Black
        Me.ugrMainScheduls.DisplayLayout.Override.AddRowAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.ugrMainScheduls.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.Color.White
        Appearance9.BackColor2 = System.Drawing.Color.White
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugrMainScheduls.DisplayLayout.Override.CellAppearance = Appearance9
        Me.ugrMainScheduls.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugrMainScheduls.DisplayLayout.Override.CellPadding = 0
        Me.ugrMainScheduls.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.ugrMainScheduls.DisplayLayout.Override.GroupByRowAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ugrMainScheduls.DisplayLayout.Override.HeaderAppearance = Appearance11
        Me.ugrMainScheduls.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugrMainScheduls.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.ugrMainScheduls.DisplayLayout.Override.MaxSelectedCells = 1
        Me.ugrMainScheduls.DisplayLayout.Override.MaxSelectedRows = 1
        Appearance12.BackColor = System.Drawing.Color.White
        Appearance12.BorderColor = System.Drawing.Color.Silver
        Me.ugrMainScheduls.DisplayLayout.Override.RowAppearance = Appearance12
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ugrMainScheduls.DisplayLayout.Override.RowSelectorAppearance = Appearance13
        Me.ugrMainScheduls.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrMainScheduls.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Appearance14.BackColor2 = System.Drawing.Color.Transparent
        Appearance14.ForeColor = System.Drawing.Color.Black
        Me.ugrMainScheduls.DisplayLayout.Override.SelectedCellAppearance = Appearance14
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance15.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance15.ForeColor = System.Drawing.Color.White
        Me.ugrMainScheduls.DisplayLayout.Override.SelectedRowAppearance = Appearance15
        Appearance16.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugrMainScheduls.DisplayLayout.Override.TemplateAddRowAppearance = Appearance16
        Me.ugrMainScheduls.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ugrMainScheduls.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugrMainScheduls.DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.Both
        Me.ugrMainScheduls.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugrMainScheduls.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugrMainScheduls.DisplayLayout.UseFixedHeaders = True
        Me.ugrMainScheduls.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugrMainScheduls.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugrMainScheduls.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugrMainScheduls.Location = New System.Drawing.Point(-3, 151)
        Me.ugrMainScheduls.Name = "ugrMainScheduls"
        Me.ugrMainScheduls.Size = New System.Drawing.Size(802, 294)
        Me.ugrMainScheduls.TabIndex = 150
        Me.ugrMainScheduls.Text = "UltraGrid1"
        UltraDataColumn4.DataType = GetType(Decimal)
        UltraDataColumn4.DefaultValue = CType(0, Decimal)
        UltraDataColumn5.DataType = GetType(Decimal)
        UltraDataColumn5.DefaultValue = CType(0, Decimal)
        UltraDataColumn6.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        UltraDataColumn7.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        UltraDataColumn8.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        UltraDataColumn9.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        Me.UDSStatistics.Band.Columns.AddRange(New Object() {UltraDataColumn4, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8, UltraDataColumn9})
        '
        'CBUserID
        '
        Me.CBUserID.FormattingEnabled = True
        Me.CBUserID.Location = New System.Drawing.Point(12, 33)
        Me.CBUserID.Name = "CBUserID"
        Me.CBUserID.Size = New System.Drawing.Size(232, 21)
        Me.CBUserID.TabIndex = 151
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 152
        Me.Label1.Text = "User ID"
        '
        'CBStatisticDate
        '
        Me.CBStatisticDate.FormattingEnabled = True
        Me.CBStatisticDate.Location = New System.Drawing.Point(12, 75)
        Me.CBStatisticDate.Name = "CBStatisticDate"
        Me.CBStatisticDate.Size = New System.Drawing.Size(232, 21)
        Me.CBStatisticDate.TabIndex = 153
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 154
        Me.Label2.Text = "Statistic Date"
        '
        'ButtonLoadStatistic
        '
        Me.ButtonLoadStatistic.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonLoadStatistic.Location = New System.Drawing.Point(724, 31)
        Me.ButtonLoadStatistic.Name = "ButtonLoadStatistic"
        Me.ButtonLoadStatistic.Size = New System.Drawing.Size(75, 23)
        Me.ButtonLoadStatistic.TabIndex = 155
        Me.ButtonLoadStatistic.Text = "Browse"
        Me.ButtonLoadStatistic.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TBUserName
        '
        Me.TBUserName.Location = New System.Drawing.Point(329, 33)
        Me.TBUserName.Name = "TBUserName"
        Me.TBUserName.Size = New System.Drawing.Size(211, 20)
        Me.TBUserName.TabIndex = 156
        '
        'TBEmail
        '
        Me.TBEmail.Location = New System.Drawing.Point(329, 69)
        Me.TBEmail.Name = "TBEmail"
        Me.TBEmail.Size = New System.Drawing.Size(211, 20)
        Me.TBEmail.TabIndex = 157
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(326, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 158
        Me.Label3.Text = "User Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(326, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 159
        Me.Label4.Text = "Email"
        '
        'TBIntilizationTime
        '
        Me.TBIntilizationTime.Location = New System.Drawing.Point(329, 104)
        Me.TBIntilizationTime.Name = "TBIntilizationTime"
        Me.TBIntilizationTime.Size = New System.Drawing.Size(211, 20)
        Me.TBIntilizationTime.TabIndex = 160
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(326, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 13)
        Me.Label5.TabIndex = 161
        Me.Label5.Text = "Last Intialization Time"
        '
        'Statistics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(799, 446)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TBIntilizationTime)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TBEmail)
        Me.Controls.Add(Me.TBUserName)
        Me.Controls.Add(Me.ButtonLoadStatistic)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CBStatisticDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CBUserID)
        Me.Controls.Add(Me.ugrMainScheduls)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "Statistics"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Statistics"
        CType(Me.ugrMainScheduls, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSStatistics, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ugrMainScheduls As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UDSStatistics As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents CBUserID As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBStatisticDate As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonLoadStatistic As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TBUserName As System.Windows.Forms.TextBox
    Friend WithEvents TBEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TBIntilizationTime As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
