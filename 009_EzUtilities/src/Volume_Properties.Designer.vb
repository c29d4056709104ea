<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Volume_Properties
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
        Dim PaintElement1 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim PaintElement2 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim PaintElement3 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim PaintElement4 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim PaintElement5 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim PaintElement6 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim PieChartAppearance1 As Infragistics.UltraChart.Resources.Appearance.PieChartAppearance = New Infragistics.UltraChart.Resources.Appearance.PieChartAppearance
        Me.VolumeProperies = New System.Windows.Forms.TabControl
        Me.Advanced = New System.Windows.Forms.TabPage
        Me.Volume_TB_SymbolicName = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Volume_EndingLBA = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Volume_StatrtingLBA = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Volume_EndingOffset = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Volume_SerialNumber = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Volume_LableName = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Volume_StatrtingOffset = New System.Windows.Forms.Label
        Me.Volume_Capacity = New System.Windows.Forms.Label
        Me.Volume_FormatType = New System.Windows.Forms.Label
        Me.Volume_DeviceName = New System.Windows.Forms.Label
        Me.Volume_DriveLetter = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.General = New System.Windows.Forms.TabPage
        Me.ultraChart1 = New Infragistics.Win.UltraWinChart.UltraChart
        Me.Volume_BytesPerSector = New System.Windows.Forms.Label
        Me.BytesPerSectors = New System.Windows.Forms.Label
        Me.Volume_FreeClusters = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Volume_UsedClusters = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Volume_SectorsPerCluster = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Volume_TotalClusters = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Tools = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Volume_CapacityInBytes = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Volume_FormatType_1 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Volume_DriveLetter_1 = New System.Windows.Forms.Label
        Me.VolumeProperies.SuspendLayout()
        Me.Advanced.SuspendLayout()
        Me.General.SuspendLayout()
        CType(Me.ultraChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'VolumeProperies
        '
        Me.VolumeProperies.Controls.Add(Me.General)
        Me.VolumeProperies.Controls.Add(Me.Advanced)
        Me.VolumeProperies.Controls.Add(Me.Tools)
        Me.VolumeProperies.Location = New System.Drawing.Point(6, 10)
        Me.VolumeProperies.Name = "VolumeProperies"
        Me.VolumeProperies.SelectedIndex = 0
        Me.VolumeProperies.Size = New System.Drawing.Size(465, 418)
        Me.VolumeProperies.TabIndex = 0
        '
        'Advanced
        '
        Me.Advanced.Controls.Add(Me.Volume_TB_SymbolicName)
        Me.Advanced.Controls.Add(Me.Label22)
        Me.Advanced.Controls.Add(Me.Volume_EndingLBA)
        Me.Advanced.Controls.Add(Me.Label18)
        Me.Advanced.Controls.Add(Me.Volume_StatrtingLBA)
        Me.Advanced.Controls.Add(Me.Label20)
        Me.Advanced.Controls.Add(Me.Volume_EndingOffset)
        Me.Advanced.Controls.Add(Me.Label16)
        Me.Advanced.Controls.Add(Me.Volume_SerialNumber)
        Me.Advanced.Controls.Add(Me.Label15)
        Me.Advanced.Controls.Add(Me.Volume_LableName)
        Me.Advanced.Controls.Add(Me.Label7)
        Me.Advanced.Controls.Add(Me.Volume_StatrtingOffset)
        Me.Advanced.Controls.Add(Me.Volume_Capacity)
        Me.Advanced.Controls.Add(Me.Volume_FormatType)
        Me.Advanced.Controls.Add(Me.Volume_DeviceName)
        Me.Advanced.Controls.Add(Me.Volume_DriveLetter)
        Me.Advanced.Controls.Add(Me.Label6)
        Me.Advanced.Controls.Add(Me.Label5)
        Me.Advanced.Controls.Add(Me.Label4)
        Me.Advanced.Controls.Add(Me.Label2)
        Me.Advanced.Controls.Add(Me.Label1)
        Me.Advanced.Location = New System.Drawing.Point(4, 22)
        Me.Advanced.Name = "Advanced"
        Me.Advanced.Padding = New System.Windows.Forms.Padding(3)
        Me.Advanced.Size = New System.Drawing.Size(457, 392)
        Me.Advanced.TabIndex = 0
        Me.Advanced.Text = "Advanced"
        Me.Advanced.UseVisualStyleBackColor = True
        '
        'Volume_TB_SymbolicName
        '
        Me.Volume_TB_SymbolicName.Location = New System.Drawing.Point(20, 248)
        Me.Volume_TB_SymbolicName.Multiline = True
        Me.Volume_TB_SymbolicName.Name = "Volume_TB_SymbolicName"
        Me.Volume_TB_SymbolicName.ReadOnly = True
        Me.Volume_TB_SymbolicName.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.Volume_TB_SymbolicName.Size = New System.Drawing.Size(418, 33)
        Me.Volume_TB_SymbolicName.TabIndex = 33
        Me.Volume_TB_SymbolicName.WordWrap = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(18, 232)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 13)
        Me.Label22.TabIndex = 32
        Me.Label22.Text = "Symbolic Name"
        '
        'Volume_EndingLBA
        '
        Me.Volume_EndingLBA.AutoSize = True
        Me.Volume_EndingLBA.Location = New System.Drawing.Point(356, 206)
        Me.Volume_EndingLBA.Name = "Volume_EndingLBA"
        Me.Volume_EndingLBA.Size = New System.Drawing.Size(60, 13)
        Me.Volume_EndingLBA.TabIndex = 31
        Me.Volume_EndingLBA.Text = "0x0000000"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(263, 206)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 13)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "Ending LBA:"
        '
        'Volume_StatrtingLBA
        '
        Me.Volume_StatrtingLBA.AutoSize = True
        Me.Volume_StatrtingLBA.Location = New System.Drawing.Point(356, 179)
        Me.Volume_StatrtingLBA.Name = "Volume_StatrtingLBA"
        Me.Volume_StatrtingLBA.Size = New System.Drawing.Size(60, 13)
        Me.Volume_StatrtingLBA.TabIndex = 29
        Me.Volume_StatrtingLBA.Text = "0x0000000"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(263, 179)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 13)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "Statring LBA:"
        '
        'Volume_EndingOffset
        '
        Me.Volume_EndingOffset.AutoSize = True
        Me.Volume_EndingOffset.Location = New System.Drawing.Point(100, 206)
        Me.Volume_EndingOffset.Name = "Volume_EndingOffset"
        Me.Volume_EndingOffset.Size = New System.Drawing.Size(60, 13)
        Me.Volume_EndingOffset.TabIndex = 27
        Me.Volume_EndingOffset.Text = "0x0000000"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(18, 206)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 13)
        Me.Label16.TabIndex = 26
        Me.Label16.Text = "Ending offset:"
        '
        'Volume_SerialNumber
        '
        Me.Volume_SerialNumber.AutoSize = True
        Me.Volume_SerialNumber.Location = New System.Drawing.Point(96, 155)
        Me.Volume_SerialNumber.Name = "Volume_SerialNumber"
        Me.Volume_SerialNumber.Size = New System.Drawing.Size(60, 13)
        Me.Volume_SerialNumber.TabIndex = 16
        Me.Volume_SerialNumber.Text = "0x0000000"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(17, 155)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 13)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Serial Number:"
        '
        'Volume_LableName
        '
        Me.Volume_LableName.AutoSize = True
        Me.Volume_LableName.Location = New System.Drawing.Point(100, 88)
        Me.Volume_LableName.Name = "Volume_LableName"
        Me.Volume_LableName.Size = New System.Drawing.Size(73, 13)
        Me.Volume_LableName.TabIndex = 14
        Me.Volume_LableName.Text = "Volume Name"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Volume Name:"
        '
        'Volume_StatrtingOffset
        '
        Me.Volume_StatrtingOffset.AutoSize = True
        Me.Volume_StatrtingOffset.Location = New System.Drawing.Point(98, 179)
        Me.Volume_StatrtingOffset.Name = "Volume_StatrtingOffset"
        Me.Volume_StatrtingOffset.Size = New System.Drawing.Size(60, 13)
        Me.Volume_StatrtingOffset.TabIndex = 11
        Me.Volume_StatrtingOffset.Text = "0x0000000"
        '
        'Volume_Capacity
        '
        Me.Volume_Capacity.AutoSize = True
        Me.Volume_Capacity.Location = New System.Drawing.Point(96, 132)
        Me.Volume_Capacity.Name = "Volume_Capacity"
        Me.Volume_Capacity.Size = New System.Drawing.Size(37, 13)
        Me.Volume_Capacity.TabIndex = 10
        Me.Volume_Capacity.Text = "10 GB"
        '
        'Volume_FormatType
        '
        Me.Volume_FormatType.AutoSize = True
        Me.Volume_FormatType.Location = New System.Drawing.Point(98, 110)
        Me.Volume_FormatType.Name = "Volume_FormatType"
        Me.Volume_FormatType.Size = New System.Drawing.Size(35, 13)
        Me.Volume_FormatType.TabIndex = 9
        Me.Volume_FormatType.Text = "NTFS"
        '
        'Volume_DeviceName
        '
        Me.Volume_DeviceName.AutoSize = True
        Me.Volume_DeviceName.Location = New System.Drawing.Point(100, 64)
        Me.Volume_DeviceName.Name = "Volume_DeviceName"
        Me.Volume_DeviceName.Size = New System.Drawing.Size(139, 13)
        Me.Volume_DeviceName.TabIndex = 7
        Me.Volume_DeviceName.Text = "\\Device\HarddiskVolume1"
        '
        'Volume_DriveLetter
        '
        Me.Volume_DriveLetter.AutoSize = True
        Me.Volume_DriveLetter.Location = New System.Drawing.Point(100, 41)
        Me.Volume_DriveLetter.Name = "Volume_DriveLetter"
        Me.Volume_DriveLetter.Size = New System.Drawing.Size(22, 13)
        Me.Volume_DriveLetter.TabIndex = 6
        Me.Volume_DriveLetter.Text = "C:\"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 179)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Statring offset:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Capacity:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Format Type:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Device Name:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Drive Letter:"
        '
        'General
        '
        Me.General.Controls.Add(Me.Volume_DriveLetter_1)
        Me.General.Controls.Add(Me.Label28)
        Me.General.Controls.Add(Me.Volume_FormatType_1)
        Me.General.Controls.Add(Me.Label26)
        Me.General.Controls.Add(Me.Volume_CapacityInBytes)
        Me.General.Controls.Add(Me.Label25)
        Me.General.Controls.Add(Me.Label24)
        Me.General.Controls.Add(Me.TextBox2)
        Me.General.Controls.Add(Me.Label3)
        Me.General.Controls.Add(Me.TextBox1)
        Me.General.Controls.Add(Me.ultraChart1)
        Me.General.Controls.Add(Me.Volume_BytesPerSector)
        Me.General.Controls.Add(Me.BytesPerSectors)
        Me.General.Controls.Add(Me.Volume_FreeClusters)
        Me.General.Controls.Add(Me.Label21)
        Me.General.Controls.Add(Me.Volume_UsedClusters)
        Me.General.Controls.Add(Me.Label23)
        Me.General.Controls.Add(Me.Volume_SectorsPerCluster)
        Me.General.Controls.Add(Me.Label19)
        Me.General.Controls.Add(Me.Volume_TotalClusters)
        Me.General.Controls.Add(Me.Label17)
        Me.General.Location = New System.Drawing.Point(4, 22)
        Me.General.Name = "General"
        Me.General.Size = New System.Drawing.Size(457, 392)
        Me.General.TabIndex = 2
        Me.General.Text = "General"
        Me.General.UseVisualStyleBackColor = True
        '
        'ultraChart1
        '
        Me.ultraChart1.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.PieChart
        Me.ultraChart1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ultraChart1.Axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        PaintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None
        PaintElement1.Fill = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.ultraChart1.Axis.PE = PaintElement1
        Me.ultraChart1.Axis.X.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ultraChart1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.ultraChart1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing
        Me.ultraChart1.Axis.X.Labels.SeriesLabels.FormatString = ""
        Me.ultraChart1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing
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
        Me.ultraChart1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing
        Me.ultraChart1.Axis.X2.Labels.SeriesLabels.FormatString = ""
        Me.ultraChart1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing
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
        Me.ultraChart1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing
        Me.ultraChart1.Axis.Y.Labels.SeriesLabels.FormatString = ""
        Me.ultraChart1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.ultraChart1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing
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
        Me.ultraChart1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing
        Me.ultraChart1.Axis.Y2.Labels.SeriesLabels.FormatString = ""
        Me.ultraChart1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing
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
        Me.ultraChart1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing
        Me.ultraChart1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing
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
        Me.ultraChart1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing
        Me.ultraChart1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ultraChart1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.HorizontalLeftFacing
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
        PaintElement2.FillGradientStyle = Infragistics.UltraChart.Shared.Styles.GradientStyle.ForwardDiagonal
        PaintElement2.FillStopColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(17, Byte), Integer))
        PaintElement2.Stroke = System.Drawing.Color.Transparent
        PaintElement3.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.Gradient
        PaintElement3.Fill = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(176, Byte), Integer))
        PaintElement3.FillGradientStyle = Infragistics.UltraChart.Shared.Styles.GradientStyle.ForwardDiagonal
        PaintElement3.FillStopColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer))
        PaintElement3.Stroke = System.Drawing.Color.Transparent
        PaintElement4.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.Gradient
        PaintElement4.Fill = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(5, Byte), Integer))
        PaintElement4.FillGradientStyle = Infragistics.UltraChart.Shared.Styles.GradientStyle.ForwardDiagonal
        PaintElement4.FillStopColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(16, Byte), Integer))
        PaintElement4.Stroke = System.Drawing.Color.Transparent
        PaintElement5.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.Gradient
        PaintElement5.Fill = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(2, Byte), Integer))
        PaintElement5.FillGradientStyle = Infragistics.UltraChart.Shared.Styles.GradientStyle.ForwardDiagonal
        PaintElement5.FillStopColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(81, Byte), Integer))
        PaintElement5.Stroke = System.Drawing.Color.Transparent
        PaintElement6.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.Gradient
        PaintElement6.Fill = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(10, Byte), Integer))
        PaintElement6.FillGradientStyle = Infragistics.UltraChart.Shared.Styles.GradientStyle.ForwardDiagonal
        PaintElement6.FillStopColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(66, Byte), Integer))
        PaintElement6.Stroke = System.Drawing.Color.Transparent
        Me.ultraChart1.ColorModel.Skin.PEs.AddRange(New Infragistics.UltraChart.Resources.Appearance.PaintElement() {PaintElement2, PaintElement3, PaintElement4, PaintElement5, PaintElement6})
        Me.ultraChart1.Data.EmptyStyle.LineStyle.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash
        Me.ultraChart1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ultraChart1.Location = New System.Drawing.Point(128, 209)
        Me.ultraChart1.Name = "ultraChart1"
        PieChartAppearance1.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        PieChartAppearance1.Labels.FontColor = System.Drawing.Color.DimGray
        PieChartAppearance1.RadiusFactor = 80
        Me.ultraChart1.PieChart = PieChartAppearance1
        Me.ultraChart1.Size = New System.Drawing.Size(213, 157)
        Me.ultraChart1.TabIndex = 33
        Me.ultraChart1.Tooltips.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.ultraChart1.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray
        Me.ultraChart1.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray
        '
        'Volume_BytesPerSector
        '
        Me.Volume_BytesPerSector.AutoSize = True
        Me.Volume_BytesPerSector.Location = New System.Drawing.Point(212, 75)
        Me.Volume_BytesPerSector.Name = "Volume_BytesPerSector"
        Me.Volume_BytesPerSector.Size = New System.Drawing.Size(60, 13)
        Me.Volume_BytesPerSector.TabIndex = 32
        Me.Volume_BytesPerSector.Text = "0x0000000"
        '
        'BytesPerSectors
        '
        Me.BytesPerSectors.AutoSize = True
        Me.BytesPerSectors.Location = New System.Drawing.Point(25, 75)
        Me.BytesPerSectors.Name = "BytesPerSectors"
        Me.BytesPerSectors.Size = New System.Drawing.Size(86, 13)
        Me.BytesPerSectors.TabIndex = 31
        Me.BytesPerSectors.Text = "Bytes Per Sector"
        '
        'Volume_FreeClusters
        '
        Me.Volume_FreeClusters.AutoSize = True
        Me.Volume_FreeClusters.Location = New System.Drawing.Point(212, 142)
        Me.Volume_FreeClusters.Name = "Volume_FreeClusters"
        Me.Volume_FreeClusters.Size = New System.Drawing.Size(60, 13)
        Me.Volume_FreeClusters.TabIndex = 30
        Me.Volume_FreeClusters.Text = "0x0000000"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(26, 143)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 13)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "Free Clusters:"
        '
        'Volume_UsedClusters
        '
        Me.Volume_UsedClusters.AutoSize = True
        Me.Volume_UsedClusters.Location = New System.Drawing.Point(212, 126)
        Me.Volume_UsedClusters.Name = "Volume_UsedClusters"
        Me.Volume_UsedClusters.Size = New System.Drawing.Size(60, 13)
        Me.Volume_UsedClusters.TabIndex = 28
        Me.Volume_UsedClusters.Text = "0x0000000"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(25, 126)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(75, 13)
        Me.Label23.TabIndex = 27
        Me.Label23.Text = "Used Clusters:"
        '
        'Volume_SectorsPerCluster
        '
        Me.Volume_SectorsPerCluster.AutoSize = True
        Me.Volume_SectorsPerCluster.Location = New System.Drawing.Point(212, 92)
        Me.Volume_SectorsPerCluster.Name = "Volume_SectorsPerCluster"
        Me.Volume_SectorsPerCluster.Size = New System.Drawing.Size(60, 13)
        Me.Volume_SectorsPerCluster.TabIndex = 26
        Me.Volume_SectorsPerCluster.Text = "0x0000000"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(25, 91)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 13)
        Me.Label19.TabIndex = 25
        Me.Label19.Text = "Sectors Per Cluster:"
        '
        'Volume_TotalClusters
        '
        Me.Volume_TotalClusters.AutoSize = True
        Me.Volume_TotalClusters.Location = New System.Drawing.Point(212, 109)
        Me.Volume_TotalClusters.Name = "Volume_TotalClusters"
        Me.Volume_TotalClusters.Size = New System.Drawing.Size(60, 13)
        Me.Volume_TotalClusters.TabIndex = 24
        Me.Volume_TotalClusters.Text = "0x0000000"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(25, 109)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(74, 13)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "Total Clusters:"
        '
        'Tools
        '
        Me.Tools.Location = New System.Drawing.Point(4, 22)
        Me.Tools.Name = "Tools"
        Me.Tools.Padding = New System.Windows.Forms.Padding(3)
        Me.Tools.Size = New System.Drawing.Size(457, 392)
        Me.Tools.TabIndex = 1
        Me.Tools.Text = "Tools"
        Me.Tools.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(151, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Drive Letter"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(17, 155)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Statring offset"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Capacity"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 110)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Format Type"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(17, 86)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Symbolic Name"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Device Name"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(17, 41)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Drive Letter"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Blue
        Me.TextBox1.Location = New System.Drawing.Point(30, 269)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(24, 20)
        Me.TextBox1.TabIndex = 36
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(60, 274)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Used Space"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.Fuchsia
        Me.TextBox2.Location = New System.Drawing.Point(30, 295)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(24, 20)
        Me.TextBox2.TabIndex = 38
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(60, 302)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(62, 13)
        Me.Label24.TabIndex = 39
        Me.Label24.Text = "Free Space"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(28, 176)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(51, 13)
        Me.Label25.TabIndex = 40
        Me.Label25.Text = "Capacity:"
        '
        'Volume_CapacityInBytes
        '
        Me.Volume_CapacityInBytes.AutoSize = True
        Me.Volume_CapacityInBytes.Location = New System.Drawing.Point(212, 176)
        Me.Volume_CapacityInBytes.Name = "Volume_CapacityInBytes"
        Me.Volume_CapacityInBytes.Size = New System.Drawing.Size(60, 13)
        Me.Volume_CapacityInBytes.TabIndex = 41
        Me.Volume_CapacityInBytes.Text = "0x0000000"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(25, 52)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 13)
        Me.Label26.TabIndex = 42
        Me.Label26.Text = "Format Type:"
        '
        'Volume_FormatType_1
        '
        Me.Volume_FormatType_1.AutoSize = True
        Me.Volume_FormatType_1.Location = New System.Drawing.Point(212, 52)
        Me.Volume_FormatType_1.Name = "Volume_FormatType_1"
        Me.Volume_FormatType_1.Size = New System.Drawing.Size(35, 13)
        Me.Volume_FormatType_1.TabIndex = 43
        Me.Volume_FormatType_1.Text = "NTFS"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(25, 32)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(65, 13)
        Me.Label28.TabIndex = 44
        Me.Label28.Text = "Drive Letter:"
        '
        'Volume_DriveLetter_1
        '
        Me.Volume_DriveLetter_1.AutoSize = True
        Me.Volume_DriveLetter_1.Location = New System.Drawing.Point(212, 32)
        Me.Volume_DriveLetter_1.Name = "Volume_DriveLetter_1"
        Me.Volume_DriveLetter_1.Size = New System.Drawing.Size(22, 13)
        Me.Volume_DriveLetter_1.TabIndex = 45
        Me.Volume_DriveLetter_1.Text = "C:\"
        '
        'Volume_Properties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(477, 430)
        Me.Controls.Add(Me.VolumeProperies)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Volume_Properties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Volume Properties"
        Me.VolumeProperies.ResumeLayout(False)
        Me.Advanced.ResumeLayout(False)
        Me.Advanced.PerformLayout()
        Me.General.ResumeLayout(False)
        Me.General.PerformLayout()
        CType(Me.ultraChart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VolumeProperies As System.Windows.Forms.TabControl
    Friend WithEvents Advanced As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Tools As System.Windows.Forms.TabPage
    Friend WithEvents Volume_StatrtingOffset As System.Windows.Forms.Label
    Friend WithEvents Volume_Capacity As System.Windows.Forms.Label
    Friend WithEvents Volume_FormatType As System.Windows.Forms.Label
    Friend WithEvents Volume_DeviceName As System.Windows.Forms.Label
    Friend WithEvents Volume_DriveLetter As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Volume_LableName As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Volume_SerialNumber As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Volume_EndingLBA As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Volume_StatrtingLBA As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Volume_EndingOffset As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents General As System.Windows.Forms.TabPage
    Friend WithEvents Volume_BytesPerSector As System.Windows.Forms.Label
    Friend WithEvents BytesPerSectors As System.Windows.Forms.Label
    Friend WithEvents Volume_FreeClusters As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Volume_UsedClusters As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Volume_SectorsPerCluster As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Volume_TotalClusters As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Volume_TB_SymbolicName As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label

    Private WithEvents ultraChart1 As Infragistics.Win.UltraWinChart.UltraChart
    Friend WithEvents Volume_CapacityInBytes As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Volume_FormatType_1 As System.Windows.Forms.Label
    Friend WithEvents Volume_DriveLetter_1 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label

End Class
