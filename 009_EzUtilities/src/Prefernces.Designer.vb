<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Prefernces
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
        Dim Description As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Description")
        Dim Options As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Options")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Band0 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim Description1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim Options1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Options")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UDSPrefernces = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.PanelPreferences = New System.Windows.Forms.Panel
        Me.ugrPrefernces = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.lblPreferences = New System.Windows.Forms.Label
        Me.PanelButtons = New System.Windows.Forms.Panel
        Me.btnForward = New Infragistics.Win.Misc.UltraButton
        Me.btnBack = New Infragistics.Win.Misc.UltraButton
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton
        CType(Me.UDSPrefernces, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPreferences.SuspendLayout()
        CType(Me.ugrPrefernces, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'UDSPrefernces
        '
        Me.UDSPrefernces.Band.Columns.AddRange(New Object() {Description, Options})
        '
        'PanelPreferences
        '
        Me.PanelPreferences.BackColor = System.Drawing.Color.White
        Me.PanelPreferences.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelPreferences.Controls.Add(Me.ugrPrefernces)
        Me.PanelPreferences.Controls.Add(Me.lblPreferences)
        Me.PanelPreferences.Location = New System.Drawing.Point(0, 0)
        Me.PanelPreferences.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelPreferences.Name = "PanelPreferences"
        Me.PanelPreferences.Size = New System.Drawing.Size(975, 498)
        Me.PanelPreferences.TabIndex = 168
        '
        'ugrPrefernces
        '
        Me.ugrPrefernces.DataSource = Me.UDSPrefernces
        Appearance8.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance8.BackColor2 = System.Drawing.Color.White
        Appearance8.BackHatchStyle = Infragistics.Win.BackHatchStyle.LightHorizontal
        Me.ugrPrefernces.DisplayLayout.Appearance = Appearance8
        Me.ugrPrefernces.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Description1.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Description1.Header.VisiblePosition = 0
        Description1.Width = 657
        Options1.Header.VisiblePosition = 1
        Options1.Width = 296
        Band0.Columns.AddRange(New Object() {Description1, Options1})
        Me.ugrPrefernces.DisplayLayout.BandsSerializer.Add(Band0)
        Me.ugrPrefernces.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugrPrefernces.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrPrefernces.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance16.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance16.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance16.BorderColor = System.Drawing.SystemColors.Window
        Me.ugrPrefernces.DisplayLayout.GroupByBox.Appearance = Appearance16
        Appearance17.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrPrefernces.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance17
        Me.ugrPrefernces.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance18.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance18.BackColor2 = System.Drawing.SystemColors.Control
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance18.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrPrefernces.DisplayLayout.GroupByBox.PromptAppearance = Appearance18
        Me.ugrPrefernces.DisplayLayout.InterBandSpacing = 10
        Me.ugrPrefernces.DisplayLayout.MaxColScrollRegions = 1
        Me.ugrPrefernces.DisplayLayout.MaxRowScrollRegions = 1
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Appearance4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugrPrefernces.DisplayLayout.Override.ActiveCellAppearance = Appearance4
        Appearance5.ForeColor = System.Drawing.Color.Black
        Me.ugrPrefernces.DisplayLayout.Override.ActiveRowAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Appearance6.BackColor2 = System.Drawing.Color.Transparent
        Me.ugrPrefernces.DisplayLayout.Override.ActiveRowCellAppearance = Appearance6
        Appearance7.ForeColor = System.Drawing.Color.Black
        Me.ugrPrefernces.DisplayLayout.Override.AddRowAppearance = Appearance7
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Me.ugrPrefernces.DisplayLayout.Override.CardAreaAppearance = Appearance9
        Appearance11.BackColor = System.Drawing.Color.White
        Appearance11.BackColor2 = System.Drawing.Color.White
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugrPrefernces.DisplayLayout.Override.CellAppearance = Appearance11
        Me.ugrPrefernces.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugrPrefernces.DisplayLayout.Override.CellPadding = 0
        Me.ugrPrefernces.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.ugrPrefernces.DisplayLayout.Override.GroupByRowAppearance = Appearance25
        Appearance26.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ugrPrefernces.DisplayLayout.Override.HeaderAppearance = Appearance26
        Me.ugrPrefernces.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugrPrefernces.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.ugrPrefernces.DisplayLayout.Override.MaxSelectedCells = 1
        Me.ugrPrefernces.DisplayLayout.Override.MaxSelectedRows = 1
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BorderColor = System.Drawing.Color.Silver
        Me.ugrPrefernces.DisplayLayout.Override.RowAppearance = Appearance1
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ugrPrefernces.DisplayLayout.Override.RowSelectorAppearance = Appearance12
        Me.ugrPrefernces.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrPrefernces.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance15.BackColor = System.Drawing.Color.Transparent
        Appearance15.BackColor2 = System.Drawing.Color.Transparent
        Appearance15.ForeColor = System.Drawing.Color.Black
        Me.ugrPrefernces.DisplayLayout.Override.SelectedCellAppearance = Appearance15
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance14.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance14.ForeColor = System.Drawing.Color.White
        Me.ugrPrefernces.DisplayLayout.Override.SelectedRowAppearance = Appearance14
        Appearance3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugrPrefernces.DisplayLayout.Override.TemplateAddRowAppearance = Appearance3
        Me.ugrPrefernces.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ugrPrefernces.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugrPrefernces.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugrPrefernces.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugrPrefernces.DisplayLayout.UseFixedHeaders = True
        Me.ugrPrefernces.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugrPrefernces.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugrPrefernces.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugrPrefernces.Location = New System.Drawing.Point(12, 70)
        Me.ugrPrefernces.Margin = New System.Windows.Forms.Padding(4)
        Me.ugrPrefernces.Name = "ugrPrefernces"
        Me.ugrPrefernces.Size = New System.Drawing.Size(955, 374)
        Me.ugrPrefernces.TabIndex = 153
        Me.ugrPrefernces.Text = "UltraGrid1"
        '
        'lblPreferences
        '
        Me.lblPreferences.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreferences.ForeColor = System.Drawing.Color.Green
        Me.lblPreferences.Location = New System.Drawing.Point(21, 30)
        Me.lblPreferences.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPreferences.Name = "lblPreferences"
        Me.lblPreferences.Size = New System.Drawing.Size(628, 30)
        Me.lblPreferences.TabIndex = 20
        Me.lblPreferences.Text = "Select your Preferences and Click Next to Save"
        '
        'PanelButtons
        '
        Me.PanelButtons.Controls.Add(Me.btnForward)
        Me.PanelButtons.Controls.Add(Me.btnBack)
        Me.PanelButtons.Controls.Add(Me.btnCancel)
        Me.PanelButtons.Location = New System.Drawing.Point(326, 510)
        Me.PanelButtons.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelButtons.Name = "PanelButtons"
        Me.PanelButtons.Size = New System.Drawing.Size(300, 59)
        Me.PanelButtons.TabIndex = 169
        '
        'btnForward
        '
        Me.btnForward.AcceptsFocus = False
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance2.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance2.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.Black
        Appearance2.ForeColor = System.Drawing.Color.White
        Appearance2.ForeColorDisabled = System.Drawing.Color.Gray
        Me.btnForward.Appearance = Appearance2
        Me.btnForward.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Me.btnForward.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance19.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnForward.HotTrackAppearance = Appearance19
        Me.btnForward.Location = New System.Drawing.Point(201, 7)
        Me.btnForward.Margin = New System.Windows.Forms.Padding(4)
        Me.btnForward.Name = "btnForward"
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnForward.PressedAppearance = Appearance13
        Me.btnForward.Size = New System.Drawing.Size(91, 43)
        Me.btnForward.TabIndex = 72
        Me.btnForward.Text = "Next"
        Me.btnForward.UseAppStyling = False
        Me.btnForward.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnForward.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnBack
        '
        Me.btnBack.AcceptsFocus = False
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance10.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance10.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance10.BorderColor = System.Drawing.Color.Black
        Appearance10.ForeColor = System.Drawing.Color.White
        Appearance10.ForeColorDisabled = System.Drawing.Color.Gray
        Me.btnBack.Appearance = Appearance10
        Me.btnBack.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Me.btnBack.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance20.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnBack.HotTrackAppearance = Appearance20
        Me.btnBack.Location = New System.Drawing.Point(4, 7)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBack.Name = "btnBack"
        Appearance21.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnBack.PressedAppearance = Appearance21
        Me.btnBack.Size = New System.Drawing.Size(91, 43)
        Me.btnBack.TabIndex = 73
        Me.btnBack.Text = "Back"
        Me.btnBack.UseAppStyling = False
        Me.btnBack.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnBack.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnCancel
        '
        Me.btnCancel.AcceptsFocus = False
        Appearance22.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance22.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance22.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance22.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance22.BorderColor = System.Drawing.Color.Black
        Appearance22.ForeColor = System.Drawing.Color.White
        Appearance22.ForeColorDisabled = System.Drawing.Color.Gray
        Me.btnCancel.Appearance = Appearance22
        Me.btnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Me.btnCancel.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance23.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnCancel.HotTrackAppearance = Appearance23
        Me.btnCancel.Location = New System.Drawing.Point(103, 7)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Appearance24.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnCancel.PressedAppearance = Appearance24
        Me.btnCancel.Size = New System.Drawing.Size(91, 43)
        Me.btnCancel.TabIndex = 71
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseAppStyling = False
        Me.btnCancel.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Prefernces
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(975, 582)
        Me.Controls.Add(Me.PanelButtons)
        Me.Controls.Add(Me.PanelPreferences)
        Me.Name = "Prefernces"
        Me.Text = "Prefernces"
        CType(Me.UDSPrefernces, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPreferences.ResumeLayout(False)
        CType(Me.ugrPrefernces, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UDSPrefernces As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents PanelPreferences As System.Windows.Forms.Panel
    Friend WithEvents ugrPrefernces As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents lblPreferences As System.Windows.Forms.Label
    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents btnForward As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnBack As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
End Class
