Partial Class frmPurchaseLicense
        Inherits System.Windows.Forms.Form

        'Form overrides dispose to clean up the component list.
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

    Friend WithEvents msgBoxTimer As System.Windows.Forms.Timer
    Friend WithEvents osLicenseWizard As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents LicenseWizardContinue As Infragistics.Win.Misc.UltraButton
    Friend WithEvents LicenseWizardCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents frmPurchase_ToolTip As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPurchaseLicense))
        Me.frmPurchase_ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.osLicenseWizard = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.LicenseWizardContinue = New Infragistics.Win.Misc.UltraButton
        Me.LicenseWizardCancel = New Infragistics.Win.Misc.UltraButton
        CType(Me.osLicenseWizard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'osLicenseWizard
        '
        Appearance1.FontData.BoldAsString = "False"
        Appearance1.FontData.Name = "Verdana"
        Appearance1.FontData.SizeInPoints = 8.25!
        Appearance1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.osLicenseWizard.Appearance = Appearance1
        Me.osLicenseWizard.BackColor = System.Drawing.Color.Transparent
        Me.osLicenseWizard.BackColorInternal = System.Drawing.Color.Transparent
        Me.osLicenseWizard.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.osLicenseWizard.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        Appearance2.FontData.BoldAsString = "True"
        ValueListItem1.Appearance = Appearance2
        ValueListItem1.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem1.DataValue = "PurchaseLicense"
        ValueListItem1.DisplayText = "Purchase License Online"
        Appearance5.FontData.BoldAsString = "True"
        ValueListItem2.Appearance = Appearance5
        ValueListItem2.DataValue = "EnterLicense"
        ValueListItem2.DisplayText = "Enter License"
        Appearance8.FontData.BoldAsString = "True"
        ValueListItem5.Appearance = Appearance8
        ValueListItem5.DataValue = "Manual Activation"
        ValueListItem5.DisplayText = "Manual Activation (No Internet Connection)"
        Appearance13.FontData.BoldAsString = "True"
        ValueListItem4.Appearance = Appearance13
        ValueListItem4.DataValue = "UpgradeLicense"
        ValueListItem4.DisplayText = "Upgrade EzBackup 4.0 To 5.0"
        Me.osLicenseWizard.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem5, ValueListItem4})
        Me.osLicenseWizard.ItemSpacingVertical = 5
        Me.osLicenseWizard.Location = New System.Drawing.Point(25, 27)
        Me.osLicenseWizard.Name = "osLicenseWizard"
        Me.osLicenseWizard.Size = New System.Drawing.Size(300, 85)
        Me.osLicenseWizard.TabIndex = 63
        Me.osLicenseWizard.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'LicenseWizardContinue
        '
        Me.LicenseWizardContinue.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010CommandButton
        Me.LicenseWizardContinue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseWizardContinue.Location = New System.Drawing.Point(25, 133)
        Me.LicenseWizardContinue.Name = "LicenseWizardContinue"
        Me.LicenseWizardContinue.Size = New System.Drawing.Size(108, 30)
        Me.LicenseWizardContinue.TabIndex = 64
        Me.LicenseWizardContinue.Text = "Continue"
        '
        'LicenseWizardCancel
        '
        Me.LicenseWizardCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010CommandButton
        Me.LicenseWizardCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseWizardCancel.Location = New System.Drawing.Point(205, 133)
        Me.LicenseWizardCancel.Name = "LicenseWizardCancel"
        Me.LicenseWizardCancel.Size = New System.Drawing.Size(108, 30)
        Me.LicenseWizardCancel.TabIndex = 65
        Me.LicenseWizardCancel.Text = "Cancel"
        '
        'frmPurchaseLicense
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(342, 184)
        Me.Controls.Add(Me.LicenseWizardCancel)
        Me.Controls.Add(Me.LicenseWizardContinue)
        Me.Controls.Add(Me.osLicenseWizard)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPurchaseLicense"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EzBackup Activation License Wizard"
        CType(Me.osLicenseWizard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
