<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OemManger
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
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("#")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Description")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("#")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Description")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("#")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Description")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("#")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UDSFeatures = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        Me.UDSMenus = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddNewAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OemAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BuildToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OemAccountToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BuildToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FeatureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GranteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UDSPopups = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.UBAddAccount = New Infragistics.Win.Misc.UltraButton
        Me.UBRemoveAccount = New Infragistics.Win.Misc.UltraButton
        Me.UBSaveAccounts = New Infragistics.Win.Misc.UltraButton
        Me.UBDuplicateAccount = New Infragistics.Win.Misc.UltraButton
        Me.UBUpdate = New Infragistics.Win.Misc.UltraButton
        Me.Label8 = New System.Windows.Forms.Label
        Me.UBModify = New Infragistics.Win.Misc.UltraButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.BtnCancel = New Infragistics.Win.Misc.UltraButton
        Me.CBOemName = New System.Windows.Forms.ComboBox
        Me.CBOemBuild = New System.Windows.Forms.ComboBox
        Me.UltraButton2 = New Infragistics.Win.Misc.UltraButton
        Me.btnModify = New Infragistics.Win.Misc.UltraButton
        Me.GBOemAccount = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.TBHelpTopics = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.BtnHelpFile = New System.Windows.Forms.Button
        Me.TBHelpFile = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.CBAllowSelect = New System.Windows.Forms.CheckBox
        Me.TBProductID = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.TBDiscountURL = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TBMaintancePurchasingUrl = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.NudRetailPrice = New System.Windows.Forms.NumericUpDown
        Me.TBPassword = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TBBuildDescription = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TBLicenseFile = New System.Windows.Forms.TextBox
        Me.TBLicensePurchasingUrl = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.GBFeaturesList = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ugrFeatures = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.TBProductDescription = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CBSelectedTable = New System.Windows.Forms.ComboBox
        Me.PanelOemAccountsManager = New System.Windows.Forms.Panel
        Me.CBLicenseType = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PanelCouponData = New System.Windows.Forms.Panel
        Me.CouponIssueDate = New System.Windows.Forms.DateTimePicker
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.NudCouponValue = New System.Windows.Forms.NumericUpDown
        Me.NudMaxDays = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.TBCouponNotes = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TBDiscountCode = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TBCouponBoddy = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TBExperationDate = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        CType(Me.UDSFeatures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSMenus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.UDSPopups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBOemAccount.SuspendLayout()
        CType(Me.NudRetailPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBFeaturesList.SuspendLayout()
        CType(Me.ugrFeatures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelOemAccountsManager.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelCouponData.SuspendLayout()
        CType(Me.NudCouponValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudMaxDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UDSFeatures
        '
        UltraDataColumn1.DataType = GetType(Decimal)
        UltraDataColumn1.DefaultValue = New Decimal(New Integer() {0, 0, 0, 0})
        UltraDataColumn2.DataType = GetType(Boolean)
        UltraDataColumn2.DefaultValue = False
        Me.UDSFeatures.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3})
        '
        'UDSMenus
        '
        UltraDataColumn4.DataType = GetType(Decimal)
        UltraDataColumn4.DefaultValue = New Decimal(New Integer() {0, 0, 0, 0})
        UltraDataColumn5.DataType = GetType(Boolean)
        UltraDataColumn5.DefaultValue = False
        Me.UDSMenus.Band.Columns.AddRange(New Object() {UltraDataColumn4, UltraDataColumn5, UltraDataColumn6})
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.NewAccountToolStripMenuItem, Me.FeatureToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(802, 24)
        Me.MenuStrip1.TabIndex = 159
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'NewAccountToolStripMenuItem
        '
        Me.NewAccountToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewAccountToolStripMenuItem, Me.DeleteAccountToolStripMenuItem})
        Me.NewAccountToolStripMenuItem.Name = "NewAccountToolStripMenuItem"
        Me.NewAccountToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.NewAccountToolStripMenuItem.Text = "Accounts"
        '
        'AddNewAccountToolStripMenuItem
        '
        Me.AddNewAccountToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OemAccountToolStripMenuItem, Me.BuildToolStripMenuItem})
        Me.AddNewAccountToolStripMenuItem.Name = "AddNewAccountToolStripMenuItem"
        Me.AddNewAccountToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AddNewAccountToolStripMenuItem.Text = "Add "
        '
        'OemAccountToolStripMenuItem
        '
        Me.OemAccountToolStripMenuItem.Name = "OemAccountToolStripMenuItem"
        Me.OemAccountToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.OemAccountToolStripMenuItem.Text = "Oem Account"
        '
        'BuildToolStripMenuItem
        '
        Me.BuildToolStripMenuItem.Name = "BuildToolStripMenuItem"
        Me.BuildToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.BuildToolStripMenuItem.Text = "Build"
        '
        'DeleteAccountToolStripMenuItem
        '
        Me.DeleteAccountToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OemAccountToolStripMenuItem1, Me.BuildToolStripMenuItem1})
        Me.DeleteAccountToolStripMenuItem.Name = "DeleteAccountToolStripMenuItem"
        Me.DeleteAccountToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.DeleteAccountToolStripMenuItem.Text = "Delete"
        '
        'OemAccountToolStripMenuItem1
        '
        Me.OemAccountToolStripMenuItem1.Name = "OemAccountToolStripMenuItem1"
        Me.OemAccountToolStripMenuItem1.Size = New System.Drawing.Size(148, 22)
        Me.OemAccountToolStripMenuItem1.Text = "Oem Account"
        '
        'BuildToolStripMenuItem1
        '
        Me.BuildToolStripMenuItem1.Name = "BuildToolStripMenuItem1"
        Me.BuildToolStripMenuItem1.Size = New System.Drawing.Size(148, 22)
        Me.BuildToolStripMenuItem1.Text = "Build"
        '
        'FeatureToolStripMenuItem
        '
        Me.FeatureToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GranteToolStripMenuItem})
        Me.FeatureToolStripMenuItem.Name = "FeatureToolStripMenuItem"
        Me.FeatureToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.FeatureToolStripMenuItem.Text = "Feature"
        '
        'GranteToolStripMenuItem
        '
        Me.GranteToolStripMenuItem.Name = "GranteToolStripMenuItem"
        Me.GranteToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.GranteToolStripMenuItem.Text = "Grante"
        '
        'UDSPopups
        '
        UltraDataColumn7.DataType = GetType(Decimal)
        UltraDataColumn7.DefaultValue = New Decimal(New Integer() {0, 0, 0, 0})
        UltraDataColumn8.DataType = GetType(Boolean)
        UltraDataColumn8.DefaultValue = False
        Me.UDSPopups.Band.Columns.AddRange(New Object() {UltraDataColumn7, UltraDataColumn8, UltraDataColumn9})
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'UBAddAccount
        '
        Appearance21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UBAddAccount.Appearance = Appearance21
        Me.UBAddAccount.Location = New System.Drawing.Point(721, 360)
        Me.UBAddAccount.Name = "UBAddAccount"
        Me.UBAddAccount.Size = New System.Drawing.Size(75, 23)
        Me.UBAddAccount.TabIndex = 158
        Me.UBAddAccount.Text = "Add"
        '
        'UBRemoveAccount
        '
        Appearance22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UBRemoveAccount.Appearance = Appearance22
        Me.UBRemoveAccount.Location = New System.Drawing.Point(724, 502)
        Me.UBRemoveAccount.Name = "UBRemoveAccount"
        Me.UBRemoveAccount.Size = New System.Drawing.Size(75, 23)
        Me.UBRemoveAccount.TabIndex = 159
        Me.UBRemoveAccount.Text = "Remove"
        '
        'UBSaveAccounts
        '
        Appearance20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UBSaveAccounts.Appearance = Appearance20
        Me.UBSaveAccounts.Location = New System.Drawing.Point(730, 415)
        Me.UBSaveAccounts.Name = "UBSaveAccounts"
        Me.UBSaveAccounts.Size = New System.Drawing.Size(75, 23)
        Me.UBSaveAccounts.TabIndex = 160
        Me.UBSaveAccounts.Text = "Save"
        '
        'UBDuplicateAccount
        '
        Appearance23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UBDuplicateAccount.Appearance = Appearance23
        Me.UBDuplicateAccount.Location = New System.Drawing.Point(729, 386)
        Me.UBDuplicateAccount.Name = "UBDuplicateAccount"
        Me.UBDuplicateAccount.Size = New System.Drawing.Size(75, 23)
        Me.UBDuplicateAccount.TabIndex = 161
        Me.UBDuplicateAccount.Text = "Duplicate"
        '
        'UBUpdate
        '
        Appearance24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UBUpdate.Appearance = Appearance24
        Me.UBUpdate.Location = New System.Drawing.Point(724, 473)
        Me.UBUpdate.Name = "UBUpdate"
        Me.UBUpdate.Size = New System.Drawing.Size(75, 23)
        Me.UBUpdate.TabIndex = 162
        Me.UBUpdate.Text = "Update"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(13, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 17)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Oem Name"
        '
        'UBModify
        '
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UBModify.Appearance = Appearance14
        Me.UBModify.Location = New System.Drawing.Point(721, 444)
        Me.UBModify.Name = "UBModify"
        Me.UBModify.Size = New System.Drawing.Size(75, 23)
        Me.UBModify.TabIndex = 163
        Me.UBModify.Text = "Modify"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Green
        Me.Label10.Location = New System.Drawing.Point(433, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 16)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Build"
        '
        'BtnCancel
        '
        Me.BtnCancel.AcceptsFocus = False
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance15.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance15.BackColorDisabled = System.Drawing.Color.Silver
        Appearance15.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.GlassLeft50
        Appearance15.BorderColor = System.Drawing.Color.Black
        Appearance15.ForeColor = System.Drawing.Color.White
        Appearance15.ForeColorDisabled = System.Drawing.Color.White
        Me.BtnCancel.Appearance = Appearance15
        Me.BtnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.BtnCancel.Enabled = False
        Me.BtnCancel.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.BtnCancel.HotTrackAppearance = Appearance16
        Me.BtnCancel.Location = New System.Drawing.Point(715, 66)
        Me.BtnCancel.Name = "BtnCancel"
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.BtnCancel.PressedAppearance = Appearance17
        Me.BtnCancel.Size = New System.Drawing.Size(80, 35)
        Me.BtnCancel.TabIndex = 195
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseAppStyling = False
        Me.BtnCancel.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.BtnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'CBOemName
        '
        Me.CBOemName.FormattingEnabled = True
        Me.CBOemName.Location = New System.Drawing.Point(16, 30)
        Me.CBOemName.Name = "CBOemName"
        Me.CBOemName.Size = New System.Drawing.Size(221, 21)
        Me.CBOemName.TabIndex = 25
        '
        'CBOemBuild
        '
        Me.CBOemBuild.FormattingEnabled = True
        Me.CBOemBuild.Location = New System.Drawing.Point(436, 30)
        Me.CBOemBuild.Name = "CBOemBuild"
        Me.CBOemBuild.Size = New System.Drawing.Size(136, 21)
        Me.CBOemBuild.TabIndex = 26
        '
        'UltraButton2
        '
        Me.UltraButton2.AcceptsFocus = False
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance9.BackColorDisabled = System.Drawing.Color.Silver
        Appearance9.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.GlassLeft50
        Appearance9.BorderColor = System.Drawing.Color.Black
        Appearance9.ForeColor = System.Drawing.Color.White
        Appearance9.ForeColorDisabled = System.Drawing.Color.White
        Me.UltraButton2.Appearance = Appearance9
        Me.UltraButton2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.UltraButton2.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.UltraButton2.HotTrackAppearance = Appearance8
        Me.UltraButton2.Location = New System.Drawing.Point(715, 112)
        Me.UltraButton2.Name = "UltraButton2"
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.UltraButton2.PressedAppearance = Appearance12
        Me.UltraButton2.Size = New System.Drawing.Size(80, 35)
        Me.UltraButton2.TabIndex = 197
        Me.UltraButton2.Text = "Save"
        Me.UltraButton2.UseAppStyling = False
        Me.UltraButton2.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraButton2.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnModify
        '
        Me.btnModify.AcceptsFocus = False
        Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance18.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance18.BackColorDisabled = System.Drawing.Color.Silver
        Appearance18.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.GlassLeft50
        Appearance18.BorderColor = System.Drawing.Color.Black
        Appearance18.ForeColor = System.Drawing.Color.White
        Appearance18.ForeColorDisabled = System.Drawing.Color.White
        Me.btnModify.Appearance = Appearance18
        Me.btnModify.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.btnModify.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnModify.HotTrackAppearance = Appearance13
        Me.btnModify.Location = New System.Drawing.Point(715, 22)
        Me.btnModify.Name = "btnModify"
        Appearance19.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnModify.PressedAppearance = Appearance19
        Me.btnModify.Size = New System.Drawing.Size(80, 35)
        Me.btnModify.TabIndex = 200
        Me.btnModify.Text = "Modify"
        Me.btnModify.UseAppStyling = False
        Me.btnModify.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnModify.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'GBOemAccount
        '
        Me.GBOemAccount.Controls.Add(Me.Button2)
        Me.GBOemAccount.Controls.Add(Me.TBHelpTopics)
        Me.GBOemAccount.Controls.Add(Me.Label20)
        Me.GBOemAccount.Controls.Add(Me.BtnHelpFile)
        Me.GBOemAccount.Controls.Add(Me.TBHelpFile)
        Me.GBOemAccount.Controls.Add(Me.Label18)
        Me.GBOemAccount.Controls.Add(Me.CBAllowSelect)
        Me.GBOemAccount.Controls.Add(Me.TBProductID)
        Me.GBOemAccount.Controls.Add(Me.Button1)
        Me.GBOemAccount.Controls.Add(Me.Label7)
        Me.GBOemAccount.Controls.Add(Me.TBDiscountURL)
        Me.GBOemAccount.Controls.Add(Me.Label3)
        Me.GBOemAccount.Controls.Add(Me.TBMaintancePurchasingUrl)
        Me.GBOemAccount.Controls.Add(Me.Label6)
        Me.GBOemAccount.Controls.Add(Me.NudRetailPrice)
        Me.GBOemAccount.Controls.Add(Me.TBPassword)
        Me.GBOemAccount.Controls.Add(Me.Label23)
        Me.GBOemAccount.Controls.Add(Me.Label11)
        Me.GBOemAccount.Controls.Add(Me.Label5)
        Me.GBOemAccount.Controls.Add(Me.TBBuildDescription)
        Me.GBOemAccount.Controls.Add(Me.Label2)
        Me.GBOemAccount.Controls.Add(Me.Label1)
        Me.GBOemAccount.Controls.Add(Me.TBLicenseFile)
        Me.GBOemAccount.Controls.Add(Me.TBLicensePurchasingUrl)
        Me.GBOemAccount.Controls.Add(Me.Label16)
        Me.GBOemAccount.Enabled = False
        Me.GBOemAccount.Location = New System.Drawing.Point(12, 59)
        Me.GBOemAccount.Name = "GBOemAccount"
        Me.GBOemAccount.Size = New System.Drawing.Size(700, 264)
        Me.GBOemAccount.TabIndex = 208
        Me.GBOemAccount.TabStop = False
        Me.GBOemAccount.Text = "GroupBox1"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(615, 74)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(77, 23)
        Me.Button2.TabIndex = 220
        Me.Button2.Text = "Browse"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'TBHelpTopics
        '
        Me.TBHelpTopics.Location = New System.Drawing.Point(346, 77)
        Me.TBHelpTopics.Name = "TBHelpTopics"
        Me.TBHelpTopics.Size = New System.Drawing.Size(264, 20)
        Me.TBHelpTopics.TabIndex = 218
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Green
        Me.Label20.Location = New System.Drawing.Point(346, 59)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(85, 15)
        Me.Label20.TabIndex = 219
        Me.Label20.Text = "Help Topics"
        '
        'BtnHelpFile
        '
        Me.BtnHelpFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnHelpFile.Location = New System.Drawing.Point(267, 74)
        Me.BtnHelpFile.Name = "BtnHelpFile"
        Me.BtnHelpFile.Size = New System.Drawing.Size(69, 23)
        Me.BtnHelpFile.TabIndex = 217
        Me.BtnHelpFile.Text = "Browse"
        Me.BtnHelpFile.UseVisualStyleBackColor = False
        '
        'TBHelpFile
        '
        Me.TBHelpFile.Location = New System.Drawing.Point(7, 77)
        Me.TBHelpFile.Name = "TBHelpFile"
        Me.TBHelpFile.Size = New System.Drawing.Size(254, 20)
        Me.TBHelpFile.TabIndex = 215
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Green
        Me.Label18.Location = New System.Drawing.Point(6, 59)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(85, 15)
        Me.Label18.TabIndex = 216
        Me.Label18.Text = "Help File"
        '
        'CBAllowSelect
        '
        Me.CBAllowSelect.AutoSize = True
        Me.CBAllowSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBAllowSelect.ForeColor = System.Drawing.Color.Green
        Me.CBAllowSelect.Location = New System.Drawing.Point(575, 121)
        Me.CBAllowSelect.Name = "CBAllowSelect"
        Me.CBAllowSelect.Size = New System.Drawing.Size(118, 17)
        Me.CBAllowSelect.TabIndex = 214
        Me.CBAllowSelect.Text = "Add To Selector"
        Me.CBAllowSelect.UseVisualStyleBackColor = True
        '
        'TBProductID
        '
        Me.TBProductID.Location = New System.Drawing.Point(424, 36)
        Me.TBProductID.Name = "TBProductID"
        Me.TBProductID.Size = New System.Drawing.Size(136, 20)
        Me.TBProductID.TabIndex = 213
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(469, 115)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 212
        Me.Button1.Text = "Browse"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(4, 222)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 15)
        Me.Label7.TabIndex = 211
        Me.Label7.Text = "Discount URL"
        '
        'TBDiscountURL
        '
        Me.TBDiscountURL.Location = New System.Drawing.Point(5, 240)
        Me.TBDiscountURL.Name = "TBDiscountURL"
        Me.TBDiscountURL.Size = New System.Drawing.Size(689, 20)
        Me.TBDiscountURL.TabIndex = 210
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(4, 181)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(182, 15)
        Me.Label3.TabIndex = 209
        Me.Label3.Text = "Maintence Purchasing URL"
        '
        'TBMaintancePurchasingUrl
        '
        Me.TBMaintancePurchasingUrl.Location = New System.Drawing.Point(5, 199)
        Me.TBMaintancePurchasingUrl.Name = "TBMaintancePurchasingUrl"
        Me.TBMaintancePurchasingUrl.Size = New System.Drawing.Size(689, 20)
        Me.TBMaintancePurchasingUrl.TabIndex = 208
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(560, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 16)
        Me.Label6.TabIndex = 205
        Me.Label6.Text = "$"
        '
        'NudRetailPrice
        '
        Me.NudRetailPrice.Location = New System.Drawing.Point(575, 36)
        Me.NudRetailPrice.Name = "NudRetailPrice"
        Me.NudRetailPrice.Size = New System.Drawing.Size(71, 20)
        Me.NudRetailPrice.TabIndex = 204
        '
        'TBPassword
        '
        Me.TBPassword.Location = New System.Drawing.Point(243, 37)
        Me.TBPassword.Name = "TBPassword"
        Me.TBPassword.Size = New System.Drawing.Size(161, 20)
        Me.TBPassword.TabIndex = 29
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Green
        Me.Label23.Location = New System.Drawing.Point(572, 17)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(73, 13)
        Me.Label23.TabIndex = 203
        Me.Label23.Text = "Retail Price"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Green
        Me.Label11.Location = New System.Drawing.Point(240, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 15)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Password"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(421, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 15)
        Me.Label5.TabIndex = 202
        Me.Label5.Text = "Product ID"
        '
        'TBBuildDescription
        '
        Me.TBBuildDescription.Location = New System.Drawing.Point(9, 38)
        Me.TBBuildDescription.Name = "TBBuildDescription"
        Me.TBBuildDescription.Size = New System.Drawing.Size(218, 20)
        Me.TBBuildDescription.TabIndex = 167
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(6, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 15)
        Me.Label2.TabIndex = 168
        Me.Label2.Text = "Build Description"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(6, 140)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 15)
        Me.Label1.TabIndex = 165
        Me.Label1.Text = "Licence Purchasing URL"
        '
        'TBLicenseFile
        '
        Me.TBLicenseFile.Location = New System.Drawing.Point(7, 117)
        Me.TBLicenseFile.Name = "TBLicenseFile"
        Me.TBLicenseFile.Size = New System.Drawing.Size(456, 20)
        Me.TBLicenseFile.TabIndex = 31
        '
        'TBLicensePurchasingUrl
        '
        Me.TBLicensePurchasingUrl.Location = New System.Drawing.Point(5, 158)
        Me.TBLicensePurchasingUrl.Name = "TBLicensePurchasingUrl"
        Me.TBLicensePurchasingUrl.Size = New System.Drawing.Size(689, 20)
        Me.TBLicensePurchasingUrl.TabIndex = 164
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Green
        Me.Label16.Location = New System.Drawing.Point(6, 99)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(85, 15)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "License File"
        '
        'GBFeaturesList
        '
        Me.GBFeaturesList.Controls.Add(Me.GroupBox2)
        Me.GBFeaturesList.Controls.Add(Me.ugrFeatures)
        Me.GBFeaturesList.Controls.Add(Me.TBProductDescription)
        Me.GBFeaturesList.Controls.Add(Me.Label4)
        Me.GBFeaturesList.Enabled = False
        Me.GBFeaturesList.Location = New System.Drawing.Point(12, 357)
        Me.GBFeaturesList.Name = "GBFeaturesList"
        Me.GBFeaturesList.Size = New System.Drawing.Size(700, 337)
        Me.GBFeaturesList.TabIndex = 209
        Me.GBFeaturesList.TabStop = False
        Me.GBFeaturesList.Text = "Allow Features"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(411, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(283, 311)
        Me.GroupBox2.TabIndex = 173
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Oem Contact Information"
        '
        'ugrFeatures
        '
        Me.ugrFeatures.DataSource = Me.UDSFeatures
        Appearance36.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance36.BackColor2 = System.Drawing.Color.White
        Appearance36.BackHatchStyle = Infragistics.Win.BackHatchStyle.LightHorizontal
        Me.ugrFeatures.DisplayLayout.Appearance = Appearance36
        Me.ugrFeatures.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn2.Header.VisiblePosition = 0
        UltraGridColumn2.Width = 15
        UltraGridColumn3.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn3.Header.VisiblePosition = 1
        UltraGridColumn3.Width = 49
        UltraGridColumn4.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn4.Header.VisiblePosition = 2
        UltraGridColumn4.Width = 332
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn2, UltraGridColumn3, UltraGridColumn4})
        Me.ugrFeatures.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ugrFeatures.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugrFeatures.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrFeatures.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.BorderColor = System.Drawing.SystemColors.Window
        Me.ugrFeatures.DisplayLayout.GroupByBox.Appearance = Appearance5
        Appearance6.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrFeatures.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance6
        Me.ugrFeatures.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance7.BackColor2 = System.Drawing.SystemColors.Control
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrFeatures.DisplayLayout.GroupByBox.PromptAppearance = Appearance7
        Me.ugrFeatures.DisplayLayout.InterBandSpacing = 10
        Me.ugrFeatures.DisplayLayout.MaxColScrollRegions = 1
        Me.ugrFeatures.DisplayLayout.MaxRowScrollRegions = 1
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Appearance1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugrFeatures.DisplayLayout.Override.ActiveCellAppearance = Appearance1
        Appearance2.ForeColor = System.Drawing.Color.Black
        Me.ugrFeatures.DisplayLayout.Override.ActiveRowAppearance = Appearance2
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Appearance3.BackColor2 = System.Drawing.Color.Transparent
        Me.ugrFeatures.DisplayLayout.Override.ActiveRowCellAppearance = Appearance3
        Appearance4.ForeColor = System.Drawing.Color.Black
        Me.ugrFeatures.DisplayLayout.Override.AddRowAppearance = Appearance4
        Appearance10.BackColor = System.Drawing.Color.Transparent
        Me.ugrFeatures.DisplayLayout.Override.CardAreaAppearance = Appearance10
        Appearance25.BackColor = System.Drawing.Color.White
        Appearance25.BackColor2 = System.Drawing.Color.White
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugrFeatures.DisplayLayout.Override.CellAppearance = Appearance25
        Me.ugrFeatures.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugrFeatures.DisplayLayout.Override.CellPadding = 0
        Me.ugrFeatures.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.ugrFeatures.DisplayLayout.Override.GroupByRowAppearance = Appearance26
        Appearance27.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ugrFeatures.DisplayLayout.Override.HeaderAppearance = Appearance27
        Me.ugrFeatures.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugrFeatures.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.ugrFeatures.DisplayLayout.Override.MaxSelectedCells = 1
        Me.ugrFeatures.DisplayLayout.Override.MaxSelectedRows = 1
        Appearance28.BackColor = System.Drawing.Color.White
        Appearance28.BorderColor = System.Drawing.Color.Silver
        Me.ugrFeatures.DisplayLayout.Override.RowAppearance = Appearance28
        Appearance29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ugrFeatures.DisplayLayout.Override.RowSelectorAppearance = Appearance29
        Me.ugrFeatures.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrFeatures.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance30.BackColor = System.Drawing.Color.Transparent
        Appearance30.BackColor2 = System.Drawing.Color.Transparent
        Appearance30.ForeColor = System.Drawing.Color.Black
        Me.ugrFeatures.DisplayLayout.Override.SelectedCellAppearance = Appearance30
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance11.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance11.ForeColor = System.Drawing.Color.White
        Me.ugrFeatures.DisplayLayout.Override.SelectedRowAppearance = Appearance11
        Me.ugrFeatures.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Appearance31.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugrFeatures.DisplayLayout.Override.TemplateAddRowAppearance = Appearance31
        Me.ugrFeatures.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ugrFeatures.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugrFeatures.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugrFeatures.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugrFeatures.DisplayLayout.UseFixedHeaders = True
        Me.ugrFeatures.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugrFeatures.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugrFeatures.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugrFeatures.Location = New System.Drawing.Point(6, 20)
        Me.ugrFeatures.Name = "ugrFeatures"
        Me.ugrFeatures.Size = New System.Drawing.Size(398, 200)
        Me.ugrFeatures.TabIndex = 154
        Me.ugrFeatures.Text = "UltraGrid1"
        '
        'TBProductDescription
        '
        Me.TBProductDescription.BackColor = System.Drawing.Color.White
        Me.TBProductDescription.Location = New System.Drawing.Point(6, 238)
        Me.TBProductDescription.Multiline = True
        Me.TBProductDescription.Name = "TBProductDescription"
        Me.TBProductDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBProductDescription.Size = New System.Drawing.Size(399, 92)
        Me.TBProductDescription.TabIndex = 171
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(8, 219)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 15)
        Me.Label4.TabIndex = 172
        Me.Label4.Text = "Product Description"
        '
        'CBSelectedTable
        '
        Me.CBSelectedTable.FormattingEnabled = True
        Me.CBSelectedTable.Items.AddRange(New Object() {"Features", "Menus", "Popups", "Coupons"})
        Me.CBSelectedTable.Location = New System.Drawing.Point(12, 329)
        Me.CBSelectedTable.Name = "CBSelectedTable"
        Me.CBSelectedTable.Size = New System.Drawing.Size(221, 21)
        Me.CBSelectedTable.TabIndex = 166
        '
        'PanelOemAccountsManager
        '
        Me.PanelOemAccountsManager.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelOemAccountsManager.Controls.Add(Me.CBLicenseType)
        Me.PanelOemAccountsManager.Controls.Add(Me.Label17)
        Me.PanelOemAccountsManager.Controls.Add(Me.CBSelectedTable)
        Me.PanelOemAccountsManager.Controls.Add(Me.GBOemAccount)
        Me.PanelOemAccountsManager.Controls.Add(Me.btnModify)
        Me.PanelOemAccountsManager.Controls.Add(Me.UltraButton2)
        Me.PanelOemAccountsManager.Controls.Add(Me.CBOemBuild)
        Me.PanelOemAccountsManager.Controls.Add(Me.CBOemName)
        Me.PanelOemAccountsManager.Controls.Add(Me.BtnCancel)
        Me.PanelOemAccountsManager.Controls.Add(Me.Label10)
        Me.PanelOemAccountsManager.Controls.Add(Me.UBModify)
        Me.PanelOemAccountsManager.Controls.Add(Me.Label8)
        Me.PanelOemAccountsManager.Controls.Add(Me.UBUpdate)
        Me.PanelOemAccountsManager.Controls.Add(Me.UBDuplicateAccount)
        Me.PanelOemAccountsManager.Controls.Add(Me.UBSaveAccounts)
        Me.PanelOemAccountsManager.Controls.Add(Me.UBRemoveAccount)
        Me.PanelOemAccountsManager.Controls.Add(Me.UBAddAccount)
        Me.PanelOemAccountsManager.Controls.Add(Me.GBFeaturesList)
        Me.PanelOemAccountsManager.Controls.Add(Me.GroupBox1)
        Me.PanelOemAccountsManager.Location = New System.Drawing.Point(0, 25)
        Me.PanelOemAccountsManager.Name = "PanelOemAccountsManager"
        Me.PanelOemAccountsManager.Size = New System.Drawing.Size(802, 700)
        Me.PanelOemAccountsManager.TabIndex = 43
        '
        'CBLicenseType
        '
        Me.CBLicenseType.FormattingEnabled = True
        Me.CBLicenseType.Location = New System.Drawing.Point(252, 30)
        Me.CBLicenseType.Name = "CBLicenseType"
        Me.CBLicenseType.Size = New System.Drawing.Size(164, 21)
        Me.CBLicenseType.TabIndex = 212
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Green
        Me.Label17.Location = New System.Drawing.Point(249, 11)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(123, 18)
        Me.Label17.TabIndex = 213
        Me.Label17.Text = "License Type"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PanelCouponData)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(12, 357)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(702, 337)
        Me.GroupBox1.TabIndex = 211
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Allow Features"
        '
        'PanelCouponData
        '
        Me.PanelCouponData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelCouponData.Controls.Add(Me.CouponIssueDate)
        Me.PanelCouponData.Controls.Add(Me.Label26)
        Me.PanelCouponData.Controls.Add(Me.Label25)
        Me.PanelCouponData.Controls.Add(Me.NudCouponValue)
        Me.PanelCouponData.Controls.Add(Me.NudMaxDays)
        Me.PanelCouponData.Controls.Add(Me.Label19)
        Me.PanelCouponData.Controls.Add(Me.TBCouponNotes)
        Me.PanelCouponData.Controls.Add(Me.Label15)
        Me.PanelCouponData.Controls.Add(Me.TBDiscountCode)
        Me.PanelCouponData.Controls.Add(Me.Label13)
        Me.PanelCouponData.Controls.Add(Me.TBCouponBoddy)
        Me.PanelCouponData.Controls.Add(Me.Label9)
        Me.PanelCouponData.Controls.Add(Me.TBExperationDate)
        Me.PanelCouponData.Controls.Add(Me.Label12)
        Me.PanelCouponData.Controls.Add(Me.Label14)
        Me.PanelCouponData.Enabled = False
        Me.PanelCouponData.Location = New System.Drawing.Point(23, 33)
        Me.PanelCouponData.Name = "PanelCouponData"
        Me.PanelCouponData.Size = New System.Drawing.Size(662, 248)
        Me.PanelCouponData.TabIndex = 31
        '
        'CouponIssueDate
        '
        Me.CouponIssueDate.Enabled = False
        Me.CouponIssueDate.Location = New System.Drawing.Point(12, 29)
        Me.CouponIssueDate.Name = "CouponIssueDate"
        Me.CouponIssueDate.Size = New System.Drawing.Size(200, 20)
        Me.CouponIssueDate.TabIndex = 41
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(13, 13)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(68, 13)
        Me.Label26.TabIndex = 40
        Me.Label26.Text = "Issue Date"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Navy
        Me.Label25.Location = New System.Drawing.Point(221, 13)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(62, 13)
        Me.Label25.TabIndex = 38
        Me.Label25.Text = "Max Days"
        '
        'NudCouponValue
        '
        Me.NudCouponValue.Location = New System.Drawing.Point(463, 63)
        Me.NudCouponValue.Name = "NudCouponValue"
        Me.NudCouponValue.Size = New System.Drawing.Size(115, 20)
        Me.NudCouponValue.TabIndex = 37
        '
        'NudMaxDays
        '
        Me.NudMaxDays.Location = New System.Drawing.Point(222, 29)
        Me.NudMaxDays.Name = "NudMaxDays"
        Me.NudMaxDays.Size = New System.Drawing.Size(114, 20)
        Me.NudMaxDays.TabIndex = 36
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(6, 155)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 13)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "Notes"
        '
        'TBCouponNotes
        '
        Me.TBCouponNotes.BackColor = System.Drawing.Color.White
        Me.TBCouponNotes.Location = New System.Drawing.Point(6, 174)
        Me.TBCouponNotes.Multiline = True
        Me.TBCouponNotes.Name = "TBCouponNotes"
        Me.TBCouponNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBCouponNotes.Size = New System.Drawing.Size(638, 66)
        Me.TBCouponNotes.TabIndex = 30
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(462, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(90, 13)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "Discount Code"
        '
        'TBDiscountCode
        '
        Me.TBDiscountCode.BackColor = System.Drawing.Color.White
        Me.TBDiscountCode.Location = New System.Drawing.Point(463, 27)
        Me.TBDiscountCode.Name = "TBDiscountCode"
        Me.TBDiscountCode.Size = New System.Drawing.Size(115, 20)
        Me.TBDiscountCode.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(7, 65)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(118, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Coupon Description"
        '
        'TBCouponBoddy
        '
        Me.TBCouponBoddy.Location = New System.Drawing.Point(7, 84)
        Me.TBCouponBoddy.Multiline = True
        Me.TBCouponBoddy.Name = "TBCouponBoddy"
        Me.TBCouponBoddy.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBCouponBoddy.Size = New System.Drawing.Size(637, 66)
        Me.TBCouponBoddy.TabIndex = 21
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(344, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Experation Date"
        '
        'TBExperationDate
        '
        Me.TBExperationDate.BackColor = System.Drawing.Color.White
        Me.TBExperationDate.Location = New System.Drawing.Point(342, 28)
        Me.TBExperationDate.Name = "TBExperationDate"
        Me.TBExperationDate.ReadOnly = True
        Me.TBExperationDate.Size = New System.Drawing.Size(115, 20)
        Me.TBExperationDate.TabIndex = 19
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(441, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 16)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "$"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(464, 47)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Cuopon Value"
        '
        'OemManger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(802, 728)
        Me.Controls.Add(Me.PanelOemAccountsManager)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "OemManger"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "OemManger"
        CType(Me.UDSFeatures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSMenus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.UDSPopups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBOemAccount.ResumeLayout(False)
        Me.GBOemAccount.PerformLayout()
        CType(Me.NudRetailPrice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBFeaturesList.ResumeLayout(False)
        Me.GBFeaturesList.PerformLayout()
        CType(Me.ugrFeatures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelOemAccountsManager.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.PanelCouponData.ResumeLayout(False)
        Me.PanelCouponData.PerformLayout()
        CType(Me.NudCouponValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudMaxDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddNewAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UDSFeatures As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UDSMenus As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UDSPopups As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents OemAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuildToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OemAccountToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuildToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents UBAddAccount As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBRemoveAccount As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBSaveAccounts As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBDuplicateAccount As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBUpdate As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents UBModify As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents CBOemName As System.Windows.Forms.ComboBox
    Friend WithEvents CBOemBuild As System.Windows.Forms.ComboBox
    Friend WithEvents UltraButton2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnModify As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GBOemAccount As System.Windows.Forms.GroupBox
    Friend WithEvents TBProductID As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TBDiscountURL As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TBMaintancePurchasingUrl As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NudRetailPrice As System.Windows.Forms.NumericUpDown
    Friend WithEvents TBPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TBBuildDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBLicenseFile As System.Windows.Forms.TextBox
    Friend WithEvents TBLicensePurchasingUrl As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GBFeaturesList As System.Windows.Forms.GroupBox
    Friend WithEvents ugrFeatures As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents TBProductDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBSelectedTable As System.Windows.Forms.ComboBox
    Friend WithEvents PanelOemAccountsManager As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PanelCouponData As System.Windows.Forms.Panel
    Friend WithEvents CouponIssueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents NudCouponValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudMaxDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TBCouponNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TBDiscountCode As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TBCouponBoddy As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TBExperationDate As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CBLicenseType As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CBAllowSelect As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents FeatureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GranteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnHelpFile As System.Windows.Forms.Button
    Friend WithEvents TBHelpFile As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TBHelpTopics As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
End Class
