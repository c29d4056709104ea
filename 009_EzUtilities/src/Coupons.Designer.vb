<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Coupons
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
        Dim BtnVerifyAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim BtnVerifyHotTrackAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim BtnVerifyPressedAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim BtnModifyAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim BtnModifyHotTrackAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim BtnModifyPressedAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim BtnDeleteAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim BtnDeleteHotTrackAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim BtnDeletePressedAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim BtnCreateAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim BtnCreateHotTrackAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim BtnCreatePressedAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.CBLicenseType = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBBuild = New System.Windows.Forms.ComboBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CBBOem = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.NudRetailPrice = New System.Windows.Forms.NumericUpDown
        Me.BtnVerify = New Infragistics.Win.Misc.UltraButton
        Me.BtnModify = New Infragistics.Win.Misc.UltraButton
        Me.BtnDelete = New Infragistics.Win.Misc.UltraButton
        Me.BtnCreate = New Infragistics.Win.Misc.UltraButton
        Me.Label23 = New System.Windows.Forms.Label
        Me.TBCopunURL = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.TBProductID = New System.Windows.Forms.TextBox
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
        Me.Label10 = New System.Windows.Forms.Label
        Me.TBExperationDate = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CBCtagory = New System.Windows.Forms.ComboBox
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NudRetailPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCouponData.SuspendLayout()
        CType(Me.NudCouponValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudMaxDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CBLicenseType
        '
        Me.CBLicenseType.FormattingEnabled = True
        Me.CBLicenseType.Items.AddRange(New Object() {"Software Key", "Software Password", "Reserved", "Reserved", "Reserved"})
        Me.CBLicenseType.Location = New System.Drawing.Point(242, 43)
        Me.CBLicenseType.Name = "CBLicenseType"
        Me.CBLicenseType.Size = New System.Drawing.Size(151, 21)
        Me.CBLicenseType.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(239, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "License Type"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(418, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "EzBackup Build"
        '
        'CBBuild
        '
        Me.CBBuild.FormattingEnabled = True
        Me.CBBuild.Location = New System.Drawing.Point(421, 43)
        Me.CBBuild.Name = "CBBuild"
        Me.CBBuild.Size = New System.Drawing.Size(159, 21)
        Me.CBBuild.TabIndex = 9
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(769, 24)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.CBBOem)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.NudRetailPrice)
        Me.GroupBox1.Controls.Add(Me.BtnVerify)
        Me.GroupBox1.Controls.Add(Me.BtnModify)
        Me.GroupBox1.Controls.Add(Me.BtnDelete)
        Me.GroupBox1.Controls.Add(Me.BtnCreate)
        Me.GroupBox1.Controls.Add(Me.CBBuild)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.CBLicenseType)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TBCopunURL)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.TBProductID)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Green
        Me.GroupBox1.Location = New System.Drawing.Point(0, 39)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(768, 166)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Coupon "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(19, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 200
        Me.Label5.Text = "OEM"
        '
        'CBBOem
        '
        Me.CBBOem.FormattingEnabled = True
        Me.CBBOem.Location = New System.Drawing.Point(19, 43)
        Me.CBBOem.Name = "CBBOem"
        Me.CBBOem.Size = New System.Drawing.Size(199, 21)
        Me.CBBOem.TabIndex = 199
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(227, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 16)
        Me.Label4.TabIndex = 198
        Me.Label4.Text = "$"
        '
        'NudRetailPrice
        '
        Me.NudRetailPrice.Enabled = False
        Me.NudRetailPrice.Location = New System.Drawing.Point(242, 85)
        Me.NudRetailPrice.Name = "NudRetailPrice"
        Me.NudRetailPrice.Size = New System.Drawing.Size(151, 20)
        Me.NudRetailPrice.TabIndex = 42
        '
        'BtnVerify
        '
        Me.BtnVerify.AcceptsFocus = False
        BtnVerifyAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        BtnVerifyAppearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        BtnVerifyAppearance.BackColorDisabled = System.Drawing.Color.Silver
        BtnVerifyAppearance.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        BtnVerifyAppearance.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        BtnVerifyAppearance.BorderColor = System.Drawing.Color.Black
        BtnVerifyAppearance.ForeColor = System.Drawing.Color.White
        BtnVerifyAppearance.ForeColorDisabled = System.Drawing.Color.White
        Me.BtnVerify.Appearance = BtnVerifyAppearance
        Me.BtnVerify.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.BtnVerify.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BtnVerifyHotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.BtnVerify.HotTrackAppearance = BtnVerifyHotTrackAppearance
        Me.BtnVerify.Location = New System.Drawing.Point(689, 76)
        Me.BtnVerify.Name = "BtnVerify"
        BtnVerifyPressedAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.BtnVerify.PressedAppearance = BtnVerifyPressedAppearance
        Me.BtnVerify.Size = New System.Drawing.Size(68, 35)
        Me.BtnVerify.TabIndex = 197
        Me.BtnVerify.Text = "Test"
        Me.BtnVerify.UseAppStyling = False
        Me.BtnVerify.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.BtnVerify.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'BtnModify
        '
        Me.BtnModify.AcceptsFocus = False
        BtnModifyAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        BtnModifyAppearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        BtnModifyAppearance.BackColorDisabled = System.Drawing.Color.Silver
        BtnModifyAppearance.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        BtnModifyAppearance.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        BtnModifyAppearance.BorderColor = System.Drawing.Color.Black
        BtnModifyAppearance.ForeColor = System.Drawing.Color.White
        BtnModifyAppearance.ForeColorDisabled = System.Drawing.Color.White
        Me.BtnModify.Appearance = BtnModifyAppearance
        Me.BtnModify.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.BtnModify.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BtnModifyHotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.BtnModify.HotTrackAppearance = BtnModifyHotTrackAppearance
        Me.BtnModify.Location = New System.Drawing.Point(615, 35)
        Me.BtnModify.Name = "BtnModify"
        BtnModifyPressedAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.BtnModify.PressedAppearance = BtnModifyPressedAppearance
        Me.BtnModify.Size = New System.Drawing.Size(68, 35)
        Me.BtnModify.TabIndex = 195
        Me.BtnModify.Text = "Modify"
        Me.BtnModify.UseAppStyling = False
        Me.BtnModify.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.BtnModify.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'BtnDelete
        '
        Me.BtnDelete.AcceptsFocus = False
        BtnDeleteAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        BtnDeleteAppearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        BtnDeleteAppearance.BackColorDisabled = System.Drawing.Color.Silver
        BtnDeleteAppearance.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        BtnDeleteAppearance.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        BtnDeleteAppearance.BorderColor = System.Drawing.Color.Black
        BtnDeleteAppearance.ForeColor = System.Drawing.Color.White
        BtnDeleteAppearance.ForeColorDisabled = System.Drawing.Color.White
        Me.BtnDelete.Appearance = BtnDeleteAppearance
        Me.BtnDelete.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.BtnDelete.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BtnDeleteHotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.BtnDelete.HotTrackAppearance = BtnDeleteHotTrackAppearance
        Me.BtnDelete.Location = New System.Drawing.Point(689, 35)
        Me.BtnDelete.Name = "BtnDelete"
        BtnDeletePressedAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.BtnDelete.PressedAppearance = BtnDeletePressedAppearance
        Me.BtnDelete.Size = New System.Drawing.Size(68, 35)
        Me.BtnDelete.TabIndex = 196
        Me.BtnDelete.Text = "Delete"
        Me.BtnDelete.UseAppStyling = False
        Me.BtnDelete.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.BtnDelete.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'BtnCreate
        '
        Me.BtnCreate.AcceptsFocus = False
        BtnCreateAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        BtnCreateAppearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        BtnCreateAppearance.BackColorDisabled = System.Drawing.Color.Silver
        BtnCreateAppearance.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        BtnCreateAppearance.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        BtnCreateAppearance.BorderColor = System.Drawing.Color.Black
        BtnCreateAppearance.ForeColor = System.Drawing.Color.White
        BtnCreateAppearance.ForeColorDisabled = System.Drawing.Color.White
        Me.BtnCreate.Appearance = BtnCreateAppearance
        Me.BtnCreate.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.BtnCreate.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BtnCreateHotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.BtnCreate.HotTrackAppearance = BtnCreateHotTrackAppearance
        Me.BtnCreate.Location = New System.Drawing.Point(615, 76)
        Me.BtnCreate.Name = "BtnCreate"
        BtnCreatePressedAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.BtnCreate.PressedAppearance = BtnCreatePressedAppearance
        Me.BtnCreate.Size = New System.Drawing.Size(68, 35)
        Me.BtnCreate.TabIndex = 194
        Me.BtnCreate.Text = "Create"
        Me.BtnCreate.UseAppStyling = False
        Me.BtnCreate.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.BtnCreate.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(239, 68)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(73, 13)
        Me.Label23.TabIndex = 35
        Me.Label23.Text = "Retail Price"
        '
        'TBCopunURL
        '
        Me.TBCopunURL.BackColor = System.Drawing.Color.White
        Me.TBCopunURL.Location = New System.Drawing.Point(18, 124)
        Me.TBCopunURL.Name = "TBCopunURL"
        Me.TBCopunURL.Size = New System.Drawing.Size(729, 20)
        Me.TBCopunURL.TabIndex = 26
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(18, 68)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(68, 13)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "Product ID"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(17, 108)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(79, 13)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "Coupon URL"
        '
        'TBProductID
        '
        Me.TBProductID.BackColor = System.Drawing.Color.White
        Me.TBProductID.Enabled = False
        Me.TBProductID.Location = New System.Drawing.Point(20, 85)
        Me.TBProductID.Name = "TBProductID"
        Me.TBProductID.ReadOnly = True
        Me.TBProductID.Size = New System.Drawing.Size(200, 20)
        Me.TBProductID.TabIndex = 32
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
        Me.PanelCouponData.Controls.Add(Me.Label10)
        Me.PanelCouponData.Controls.Add(Me.TBExperationDate)
        Me.PanelCouponData.Controls.Add(Me.Label6)
        Me.PanelCouponData.Controls.Add(Me.Label3)
        Me.PanelCouponData.Enabled = False
        Me.PanelCouponData.Location = New System.Drawing.Point(1, 260)
        Me.PanelCouponData.Name = "PanelCouponData"
        Me.PanelCouponData.Size = New System.Drawing.Size(768, 248)
        Me.PanelCouponData.TabIndex = 30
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
        Me.NudCouponValue.Location = New System.Drawing.Point(596, 27)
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
        Me.TBCouponNotes.Size = New System.Drawing.Size(705, 66)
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
        Me.TBCouponBoddy.Size = New System.Drawing.Size(704, 66)
        Me.TBCouponBoddy.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(344, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(98, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Experation Date"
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(581, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "$"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(593, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Cuopon Value"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(19, 208)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Category"
        '
        'CBCtagory
        '
        Me.CBCtagory.FormattingEnabled = True
        Me.CBCtagory.Location = New System.Drawing.Point(18, 233)
        Me.CBCtagory.Name = "CBCtagory"
        Me.CBCtagory.Size = New System.Drawing.Size(199, 21)
        Me.CBCtagory.TabIndex = 11
        '
        'Coupons
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(769, 506)
        Me.Controls.Add(Me.PanelCouponData)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.CBCtagory)
        Me.Controls.Add(Me.Label2)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Coupons"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Coupons"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NudRetailPrice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCouponData.ResumeLayout(False)
        Me.PanelCouponData.PerformLayout()
        CType(Me.NudCouponValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudMaxDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBBuild As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CBLicenseType As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnCreate As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnModify As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnVerify As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnDelete As Infragistics.Win.Misc.UltraButton
    Friend WithEvents NudRetailPrice As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TBCopunURL As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TBProductID As System.Windows.Forms.TextBox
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
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TBExperationDate As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBCtagory As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CBBOem As System.Windows.Forms.ComboBox
End Class
