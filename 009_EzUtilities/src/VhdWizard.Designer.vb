<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VhdWizard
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
    Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim UltraDataBand1 As Infragistics.Win.UltraWinDataSource.UltraDataBand = New Infragistics.Win.UltraWinDataSource.UltraDataBand("User Name")
    Dim UltraDataBand2 As Infragistics.Win.UltraWinDataSource.UltraDataBand = New Infragistics.Win.UltraWinDataSource.UltraDataBand("Volumes")
    Dim UltraDataBand3 As Infragistics.Win.UltraWinDataSource.UltraDataBand = New Infragistics.Win.UltraWinDataSource.UltraDataBand("Image Backups")
    Dim UltraDataBand4 As Infragistics.Win.UltraWinDataSource.UltraDataBand = New Infragistics.Win.UltraWinDataSource.UltraDataBand("Snapshots")
    Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Snapshot Date")
    Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
    Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Image Date")
    Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("# Snapshots")
    Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
    Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Original Volume")
    Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("User Name")
    Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Backup Drive")
    Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Capacity")
    Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Free Space")
    Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Backup Drive", -1)
    Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Backup Drive")
    Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Capacity")
    Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Free Space")
    Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("User Name")
    Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("User Name", 0)
    Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("User Name")
    Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Volumes")
    Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Volumes", 1)
    Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Original Volume")
    Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Image Backups")
    Dim UltraGridBand4 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Image Backups", 2)
    Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Image Date")
    Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("# Snapshots")
    Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
    Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Snapshots")
    Dim UltraGridBand5 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Snapshots", 3)
    Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Snapshot Date")
    Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
    Me.PanelVhdGrid = New System.Windows.Forms.Panel
    Me.ugrdImageSnapHistory = New Infragistics.Win.UltraWinGrid.UltraGrid
    Me.cmuUgrdImageSnapHistory = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.udsImageSnapHistory = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
    Me.VhdMenuStrip = New System.Windows.Forms.MenuStrip
    Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.MountVhdFiles = New System.Windows.Forms.ToolStripMenuItem
    Me.EzMountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.VhdDiskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.UnMountVhdFiles = New System.Windows.Forms.ToolStripMenuItem
    Me.VhdDiskFunctionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.OpenDiskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ScanVolumesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
    Me.PanelScanningVHD = New System.Windows.Forms.Panel
    Me.PictureBox11 = New System.Windows.Forms.PictureBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.PanelVhdGrid.SuspendLayout()
    CType(Me.ugrdImageSnapHistory, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.udsImageSnapHistory, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.VhdMenuStrip.SuspendLayout()
    Me.PanelScanningVHD.SuspendLayout()
    CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'PanelVhdGrid
    '
    Me.PanelVhdGrid.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
    Me.PanelVhdGrid.Controls.Add(Me.ugrdImageSnapHistory)
    Me.PanelVhdGrid.Location = New System.Drawing.Point(2, 27)
    Me.PanelVhdGrid.Name = "PanelVhdGrid"
    Me.PanelVhdGrid.Size = New System.Drawing.Size(587, 335)
    Me.PanelVhdGrid.TabIndex = 133
    '
    'ugrdImageSnapHistory
    '
    Me.ugrdImageSnapHistory.ContextMenuStrip = Me.cmuUgrdImageSnapHistory
    Me.ugrdImageSnapHistory.DataMember = "Backup Drive"
    Me.ugrdImageSnapHistory.DataSource = Me.udsImageSnapHistory
    Appearance1.BackColor = System.Drawing.Color.White
    Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(199, Byte), Integer))
    Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
    Me.ugrdImageSnapHistory.DisplayLayout.Appearance = Appearance1
    Me.ugrdImageSnapHistory.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
    UltraGridColumn1.Header.Fixed = True
    UltraGridColumn1.Header.VisiblePosition = 0
    UltraGridColumn1.Width = 52
    UltraGridColumn19.Header.VisiblePosition = 1
    UltraGridColumn19.Width = 392
    UltraGridColumn20.Header.VisiblePosition = 2
    UltraGridColumn20.Width = 104
    UltraGridColumn2.Header.VisiblePosition = 3
    UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn19, UltraGridColumn20, UltraGridColumn2})
    UltraGridColumn3.Header.VisiblePosition = 0
    UltraGridColumn3.Width = 529
    UltraGridColumn4.Header.VisiblePosition = 1
    UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn3, UltraGridColumn4})
    UltraGridColumn5.Header.VisiblePosition = 0
    UltraGridColumn5.Width = 510
    UltraGridColumn6.Header.VisiblePosition = 1
    UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn5, UltraGridColumn6})
    UltraGridColumn7.Header.VisiblePosition = 0
    UltraGridColumn7.Width = 160
    UltraGridColumn8.Header.VisiblePosition = 1
    UltraGridColumn8.Width = 170
    UltraGridColumn9.Header.VisiblePosition = 2
    UltraGridColumn9.Width = 161
    UltraGridColumn10.Header.VisiblePosition = 3
    UltraGridBand4.Columns.AddRange(New Object() {UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10})
    UltraGridColumn11.Header.VisiblePosition = 0
    UltraGridColumn11.Width = 232
    UltraGridColumn12.Header.VisiblePosition = 1
    UltraGridColumn12.Width = 240
    UltraGridBand5.Columns.AddRange(New Object() {UltraGridColumn11, UltraGridColumn12})
    Me.ugrdImageSnapHistory.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
    Me.ugrdImageSnapHistory.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
    Me.ugrdImageSnapHistory.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
    Me.ugrdImageSnapHistory.DisplayLayout.BandsSerializer.Add(UltraGridBand4)
    Me.ugrdImageSnapHistory.DisplayLayout.BandsSerializer.Add(UltraGridBand5)
    Me.ugrdImageSnapHistory.DisplayLayout.InterBandSpacing = 10
    Me.ugrdImageSnapHistory.DisplayLayout.MaxColScrollRegions = 1
    Me.ugrdImageSnapHistory.DisplayLayout.MaxRowScrollRegions = 1
    Me.ugrdImageSnapHistory.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
    Me.ugrdImageSnapHistory.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
    Me.ugrdImageSnapHistory.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
    Me.ugrdImageSnapHistory.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
    Me.ugrdImageSnapHistory.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
    Appearance4.BackColor = System.Drawing.Color.Transparent
    Me.ugrdImageSnapHistory.DisplayLayout.Override.CardAreaAppearance = Appearance4
    Me.ugrdImageSnapHistory.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
    Me.ugrdImageSnapHistory.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None
    Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(199, Byte), Integer))
    Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(131, Byte), Integer))
    Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
    Appearance5.ForeColor = System.Drawing.Color.Black
    Appearance5.TextHAlignAsString = "Left"
    Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
    Me.ugrdImageSnapHistory.DisplayLayout.Override.HeaderAppearance = Appearance5
    Me.ugrdImageSnapHistory.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select
    Appearance6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(131, Byte), Integer))
    Me.ugrdImageSnapHistory.DisplayLayout.Override.RowAppearance = Appearance6
    Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(199, Byte), Integer))
    Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(131, Byte), Integer))
    Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
    Me.ugrdImageSnapHistory.DisplayLayout.Override.RowSelectorAppearance = Appearance7
    Me.ugrdImageSnapHistory.DisplayLayout.Override.RowSelectorWidth = 12
    Me.ugrdImageSnapHistory.DisplayLayout.Override.RowSpacingBefore = 2
    Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(131, Byte), Integer))
    Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(199, Byte), Integer))
    Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
    Appearance9.ForeColor = System.Drawing.Color.Black
    Me.ugrdImageSnapHistory.DisplayLayout.Override.SelectedRowAppearance = Appearance9
    Me.ugrdImageSnapHistory.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
    Me.ugrdImageSnapHistory.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(131, Byte), Integer))
    Me.ugrdImageSnapHistory.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
    Me.ugrdImageSnapHistory.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
    Me.ugrdImageSnapHistory.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
    Me.ugrdImageSnapHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ugrdImageSnapHistory.Location = New System.Drawing.Point(3, 3)
    Me.ugrdImageSnapHistory.Name = "ugrdImageSnapHistory"
    Me.ugrdImageSnapHistory.Size = New System.Drawing.Size(581, 332)
    Me.ugrdImageSnapHistory.TabIndex = 134
    '
    'cmuUgrdImageSnapHistory
    '
    Me.cmuUgrdImageSnapHistory.Name = "cmuUgrdImageSnapshotHistory"
    Me.cmuUgrdImageSnapHistory.Size = New System.Drawing.Size(61, 4)
    '
    'udsImageSnapHistory
    '
    Me.udsImageSnapHistory.AllowAdd = False
    Me.udsImageSnapHistory.AllowDelete = False
    UltraDataBand4.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2})
    UltraDataBand3.ChildBands.AddRange(New Object() {UltraDataBand4})
    UltraDataBand3.Columns.AddRange(New Object() {UltraDataColumn3, UltraDataColumn4, UltraDataColumn5})
    UltraDataBand2.ChildBands.AddRange(New Object() {UltraDataBand3})
    UltraDataBand2.Columns.AddRange(New Object() {UltraDataColumn6})
    UltraDataBand1.ChildBands.AddRange(New Object() {UltraDataBand2})
    UltraDataBand1.Columns.AddRange(New Object() {UltraDataColumn7})
    Me.udsImageSnapHistory.Band.ChildBands.AddRange(New Object() {UltraDataBand1})
    Me.udsImageSnapHistory.Band.Columns.AddRange(New Object() {UltraDataColumn8, UltraDataColumn9, UltraDataColumn10})
    Me.udsImageSnapHistory.Band.Key = "Backup Drive"
    '
    'VhdMenuStrip
    '
    Me.VhdMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.MountVhdFiles, Me.UnMountVhdFiles, Me.VhdDiskFunctionsToolStripMenuItem, Me.ScanVolumesToolStripMenuItem})
    Me.VhdMenuStrip.Location = New System.Drawing.Point(0, 0)
    Me.VhdMenuStrip.Name = "VhdMenuStrip"
    Me.VhdMenuStrip.Size = New System.Drawing.Size(590, 24)
    Me.VhdMenuStrip.TabIndex = 134
    Me.VhdMenuStrip.Text = "MenuStrip1"
    '
    'FileToolStripMenuItem
    '
    Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
    Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
    Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
    Me.FileToolStripMenuItem.Text = "File"
    '
    'ExitToolStripMenuItem
    '
    Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
    Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(91, 22)
    Me.ExitToolStripMenuItem.Text = "Exit"
    '
    'MountVhdFiles
    '
    Me.MountVhdFiles.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EzMountToolStripMenuItem, Me.VhdDiskToolStripMenuItem})
    Me.MountVhdFiles.Name = "MountVhdFiles"
    Me.MountVhdFiles.Size = New System.Drawing.Size(49, 20)
    Me.MountVhdFiles.Text = "Mount"
    '
    'EzMountToolStripMenuItem
    '
    Me.EzMountToolStripMenuItem.Name = "EzMountToolStripMenuItem"
    Me.EzMountToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
    Me.EzMountToolStripMenuItem.Text = "EzMount"
    '
    'VhdDiskToolStripMenuItem
    '
    Me.VhdDiskToolStripMenuItem.Name = "VhdDiskToolStripMenuItem"
    Me.VhdDiskToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
    Me.VhdDiskToolStripMenuItem.Text = "VhdDisk"
    '
    'UnMountVhdFiles
    '
    Me.UnMountVhdFiles.Name = "UnMountVhdFiles"
    Me.UnMountVhdFiles.Size = New System.Drawing.Size(63, 20)
    Me.UnMountVhdFiles.Text = "UnMount"
    '
    'VhdDiskFunctionsToolStripMenuItem
    '
    Me.VhdDiskFunctionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenDiskToolStripMenuItem})
    Me.VhdDiskFunctionsToolStripMenuItem.Name = "VhdDiskFunctionsToolStripMenuItem"
    Me.VhdDiskFunctionsToolStripMenuItem.Size = New System.Drawing.Size(108, 20)
    Me.VhdDiskFunctionsToolStripMenuItem.Text = "VhdDisk Functions"
    Me.VhdDiskFunctionsToolStripMenuItem.Visible = False
    '
    'OpenDiskToolStripMenuItem
    '
    Me.OpenDiskToolStripMenuItem.Name = "OpenDiskToolStripMenuItem"
    Me.OpenDiskToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
    Me.OpenDiskToolStripMenuItem.Text = "Open Disk"
    '
    'ScanVolumesToolStripMenuItem
    '
    Me.ScanVolumesToolStripMenuItem.Name = "ScanVolumesToolStripMenuItem"
    Me.ScanVolumesToolStripMenuItem.Size = New System.Drawing.Size(87, 20)
    Me.ScanVolumesToolStripMenuItem.Text = "Scan Volumes"
    Me.ScanVolumesToolStripMenuItem.Visible = False
    '
    'OpenFileDialog1
    '
    Me.OpenFileDialog1.FileName = "OpenFileDialog1"
    '
    'PanelScanningVHD
    '
    Me.PanelScanningVHD.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
    Me.PanelScanningVHD.Controls.Add(Me.PictureBox11)
    Me.PanelScanningVHD.Controls.Add(Me.Label1)
    Me.PanelScanningVHD.Location = New System.Drawing.Point(2, 27)
    Me.PanelScanningVHD.Name = "PanelScanningVHD"
    Me.PanelScanningVHD.Size = New System.Drawing.Size(587, 335)
    Me.PanelScanningVHD.TabIndex = 135
    '
    'PictureBox11
    '
    Me.PictureBox11.BackColor = System.Drawing.Color.Transparent
    Me.PictureBox11.Location = New System.Drawing.Point(313, 126)
    Me.PictureBox11.Name = "PictureBox11"
    Me.PictureBox11.Size = New System.Drawing.Size(69, 50)
    Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.PictureBox11.TabIndex = 3
    Me.PictureBox11.TabStop = False
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.Red
    Me.Label1.Location = New System.Drawing.Point(200, 139)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(104, 20)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Scanning...."
    '
    'VhdWizard
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
    Me.ClientSize = New System.Drawing.Size(590, 362)
    Me.Controls.Add(Me.PanelVhdGrid)
    Me.Controls.Add(Me.VhdMenuStrip)
    Me.Controls.Add(Me.PanelScanningVHD)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.MainMenuStrip = Me.VhdMenuStrip
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "VhdWizard"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "VhdWizard"
    Me.PanelVhdGrid.ResumeLayout(False)
    CType(Me.ugrdImageSnapHistory, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.udsImageSnapHistory, System.ComponentModel.ISupportInitialize).EndInit()
    Me.VhdMenuStrip.ResumeLayout(False)
    Me.VhdMenuStrip.PerformLayout()
    Me.PanelScanningVHD.ResumeLayout(False)
    Me.PanelScanningVHD.PerformLayout()
    CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents PanelVhdGrid As System.Windows.Forms.Panel
  Friend WithEvents VhdMenuStrip As System.Windows.Forms.MenuStrip
  Friend WithEvents cmuUgrdImageSnapHistory As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents UnMountVhdFiles As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents MountVhdFiles As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
  Friend WithEvents udsImageSnapHistory As Infragistics.Win.UltraWinDataSource.UltraDataSource
  Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents EzMountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents VhdDiskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents VhdDiskFunctionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents OpenDiskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ScanVolumesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ugrdImageSnapHistory As Infragistics.Win.UltraWinGrid.UltraGrid
  Friend WithEvents PanelScanningVHD As System.Windows.Forms.Panel
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox

End Class
