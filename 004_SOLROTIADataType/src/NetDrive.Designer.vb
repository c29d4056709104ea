<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NetDrive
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
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBAvalibleVolumes = New System.Windows.Forms.ComboBox
        Me.PanelNetDriveControls = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.UBConfigurationType = New Infragistics.Win.Misc.UltraGroupBox
        Me.LblSelectPath = New System.Windows.Forms.LinkLabel
        Me.osMappingType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.TBSharedDriveInfo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PanelButtons = New System.Windows.Forms.Panel
        Me.UBNext = New Infragistics.Win.Misc.UltraButton
        Me.UBBack = New Infragistics.Win.Misc.UltraButton
        Me.UBCancle = New Infragistics.Win.Misc.UltraButton
        Me.TBSharedLocation = New System.Windows.Forms.TextBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Panel1.SuspendLayout()
        Me.PanelNetDriveControls.SuspendLayout()
        CType(Me.UBConfigurationType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UBConfigurationType.SuspendLayout()
        CType(Me.osMappingType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.CBAvalibleVolumes)
        Me.Panel1.Controls.Add(Me.PanelNetDriveControls)
        Me.Panel1.Location = New System.Drawing.Point(-1, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(385, 403)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(23, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(259, 13)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "1. Specify the drive letter for the connection"
        '
        'CBAvalibleVolumes
        '
        Me.CBAvalibleVolumes.FormattingEnabled = True
        Me.CBAvalibleVolumes.Location = New System.Drawing.Point(23, 48)
        Me.CBAvalibleVolumes.Name = "CBAvalibleVolumes"
        Me.CBAvalibleVolumes.Size = New System.Drawing.Size(259, 21)
        Me.CBAvalibleVolumes.TabIndex = 48
        '
        'PanelNetDriveControls
        '
        Me.PanelNetDriveControls.Controls.Add(Me.Label3)
        Me.PanelNetDriveControls.Controls.Add(Me.UBConfigurationType)
        Me.PanelNetDriveControls.Controls.Add(Me.TBSharedDriveInfo)
        Me.PanelNetDriveControls.Controls.Add(Me.Label2)
        Me.PanelNetDriveControls.Controls.Add(Me.PanelButtons)
        Me.PanelNetDriveControls.Controls.Add(Me.TBSharedLocation)
        Me.PanelNetDriveControls.Location = New System.Drawing.Point(23, 75)
        Me.PanelNetDriveControls.Name = "PanelNetDriveControls"
        Me.PanelNetDriveControls.Size = New System.Drawing.Size(359, 322)
        Me.PanelNetDriveControls.TabIndex = 202
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(7, 156)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 201
        Me.Label3.Text = "Description"
        '
        'UBConfigurationType
        '
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.UBConfigurationType.Appearance = Appearance2
        Me.UBConfigurationType.BorderStyle = CType(4, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.UBConfigurationType.ContentAreaAppearance = Appearance1
        Me.UBConfigurationType.Controls.Add(Me.LblSelectPath)
        Me.UBConfigurationType.Controls.Add(Me.osMappingType)
        Me.UBConfigurationType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBConfigurationType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance4.ForeColor = System.Drawing.Color.Navy
        Me.UBConfigurationType.HeaderAppearance = Appearance4
        Me.UBConfigurationType.Location = New System.Drawing.Point(3, 3)
        Me.UBConfigurationType.Name = "UBConfigurationType"
        Me.UBConfigurationType.Size = New System.Drawing.Size(353, 102)
        Me.UBConfigurationType.TabIndex = 47
        Me.UBConfigurationType.Text = "2. Select the type of connection"
        Me.UBConfigurationType.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'LblSelectPath
        '
        Me.LblSelectPath.AutoSize = True
        Me.LblSelectPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSelectPath.Location = New System.Drawing.Point(190, 75)
        Me.LblSelectPath.Name = "LblSelectPath"
        Me.LblSelectPath.Size = New System.Drawing.Size(120, 15)
        Me.LblSelectPath.TabIndex = 198
        Me.LblSelectPath.TabStop = True
        Me.LblSelectPath.Text = "Setup Connection"
        Me.LblSelectPath.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'osMappingType
        '
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Verdana"
        Appearance3.FontData.SizeInPoints = 8.25!
        Appearance3.ForeColor = System.Drawing.Color.Green
        Me.osMappingType.Appearance = Appearance3
        Me.osMappingType.BackColor = System.Drawing.Color.Transparent
        Me.osMappingType.BackColorInternal = System.Drawing.Color.Transparent
        Me.osMappingType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.osMappingType.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem1.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem1.DataValue = "Shared Folder"
        ValueListItem1.DisplayText = "Local Drive (Shared Folder)"
        ValueListItem2.DataValue = "Shared Network"
        ValueListItem2.DisplayText = "Network Drive"
        ValueListItem3.DataValue = "Shared FTP Site"
        ValueListItem3.DisplayText = "FTP Site"
        Me.osMappingType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3})
        Me.osMappingType.ItemSpacingVertical = 3
        Me.osMappingType.Location = New System.Drawing.Point(16, 34)
        Me.osMappingType.Name = "osMappingType"
        Me.osMappingType.Size = New System.Drawing.Size(199, 62)
        Me.osMappingType.TabIndex = 47
        Me.osMappingType.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'TBSharedDriveInfo
        '
        Me.TBSharedDriveInfo.BackColor = System.Drawing.Color.White
        Me.TBSharedDriveInfo.Location = New System.Drawing.Point(3, 174)
        Me.TBSharedDriveInfo.Multiline = True
        Me.TBSharedDriveInfo.Name = "TBSharedDriveInfo"
        Me.TBSharedDriveInfo.ReadOnly = True
        Me.TBSharedDriveInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBSharedDriveInfo.Size = New System.Drawing.Size(351, 86)
        Me.TBSharedDriveInfo.TabIndex = 200
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(4, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 199
        Me.Label2.Text = "Shared Location"
        '
        'PanelButtons
        '
        Me.PanelButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelButtons.Controls.Add(Me.UBNext)
        Me.PanelButtons.Controls.Add(Me.UBBack)
        Me.PanelButtons.Controls.Add(Me.UBCancle)
        Me.PanelButtons.Location = New System.Drawing.Point(3, 265)
        Me.PanelButtons.Name = "PanelButtons"
        Me.PanelButtons.Size = New System.Drawing.Size(349, 50)
        Me.PanelButtons.TabIndex = 196
        '
        'UBNext
        '
        Me.UBNext.AcceptsFocus = False
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance8.BackColorDisabled = System.Drawing.Color.Silver
        Appearance8.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance8.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        Appearance8.BorderColor = System.Drawing.Color.Black
        Appearance8.ForeColor = System.Drawing.Color.White
        Appearance8.ForeColorDisabled = System.Drawing.Color.White
        Me.UBNext.Appearance = Appearance8
        Me.UBNext.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.UBNext.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.UBNext.HotTrackAppearance = Appearance9
        Me.UBNext.Location = New System.Drawing.Point(234, 7)
        Me.UBNext.Name = "UBNext"
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.UBNext.PressedAppearance = Appearance13
        Me.UBNext.Size = New System.Drawing.Size(68, 35)
        Me.UBNext.TabIndex = 193
        Me.UBNext.Text = "Finish"
        Me.UBNext.UseAppStyling = False
        Me.UBNext.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.UBNext.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UBBack
        '
        Me.UBBack.AcceptsFocus = False
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance5.BackColorDisabled = System.Drawing.Color.Silver
        Appearance5.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance5.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        Appearance5.BorderColor = System.Drawing.Color.Black
        Appearance5.ForeColor = System.Drawing.Color.White
        Appearance5.ForeColorDisabled = System.Drawing.Color.White
        Me.UBBack.Appearance = Appearance5
        Me.UBBack.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.UBBack.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.UBBack.HotTrackAppearance = Appearance6
        Me.UBBack.Location = New System.Drawing.Point(30, 7)
        Me.UBBack.Name = "UBBack"
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.UBBack.PressedAppearance = Appearance10
        Me.UBBack.Size = New System.Drawing.Size(68, 35)
        Me.UBBack.TabIndex = 191
        Me.UBBack.Text = "Back"
        Me.UBBack.UseAppStyling = False
        Me.UBBack.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.UBBack.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UBCancle
        '
        Me.UBCancle.AcceptsFocus = False
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance11.BackColorDisabled = System.Drawing.Color.Silver
        Appearance11.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance11.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        Appearance11.BorderColor = System.Drawing.Color.Black
        Appearance11.ForeColor = System.Drawing.Color.White
        Appearance11.ForeColorDisabled = System.Drawing.Color.White
        Me.UBCancle.Appearance = Appearance11
        Me.UBCancle.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.UBCancle.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.UBCancle.HotTrackAppearance = Appearance7
        Me.UBCancle.Location = New System.Drawing.Point(131, 7)
        Me.UBCancle.Name = "UBCancle"
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.UBCancle.PressedAppearance = Appearance12
        Me.UBCancle.Size = New System.Drawing.Size(68, 35)
        Me.UBCancle.TabIndex = 192
        Me.UBCancle.Text = "Cancel"
        Me.UBCancle.UseAppStyling = False
        Me.UBCancle.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.UBCancle.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'TBSharedLocation
        '
        Me.TBSharedLocation.Location = New System.Drawing.Point(3, 129)
        Me.TBSharedLocation.Name = "TBSharedLocation"
        Me.TBSharedLocation.Size = New System.Drawing.Size(353, 20)
        Me.TBSharedLocation.TabIndex = 198
        '
        'NetDrive
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(388, 404)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "NetDrive"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NetDrive"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelNetDriveControls.ResumeLayout(False)
        Me.PanelNetDriveControls.PerformLayout()
        CType(Me.UBConfigurationType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UBConfigurationType.ResumeLayout(False)
        Me.UBConfigurationType.PerformLayout()
        CType(Me.osMappingType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UBConfigurationType As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents osMappingType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBAvalibleVolumes As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBSharedLocation As System.Windows.Forms.TextBox
    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents UBNext As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBBack As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBCancle As Infragistics.Win.Misc.UltraButton
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents LblSelectPath As System.Windows.Forms.LinkLabel
    Friend WithEvents TBSharedDriveInfo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PanelNetDriveControls As System.Windows.Forms.Panel
End Class
