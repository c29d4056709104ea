<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReminderWizard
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

    Friend WithEvents PanelUninstallCoupon As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PBApplication As System.Windows.Forms.PictureBox
    Friend WithEvents UnInstallNoThanks As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnRedeem As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PanelDiscountCoupon As System.Windows.Forms.Panel
    Friend WithEvents lblDiscount As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents PanelRecoveryCd As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents UltraButtonRecoveryCD_OK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents NumericUpDownDaysToRemindeMe As System.Windows.Forms.NumericUpDown
    Friend WithEvents LinkLWhyDoINeedRecoveryCD As System.Windows.Forms.LinkLabel
    Friend WithEvents RBCreateRecoverCDNow As System.Windows.Forms.RadioButton
    Friend WithEvents RBRemindeMe As System.Windows.Forms.RadioButton
    Friend WithEvents PanelMaintenance As System.Windows.Forms.Panel
    Friend WithEvents LabelBuymaintenance As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents UBMaintenance As Infragistics.Win.Misc.UltraButton
    Friend WithEvents MaintennaceDaysToRemindeMe As System.Windows.Forms.NumericUpDown
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents RBRenewNow As System.Windows.Forms.RadioButton
    Friend WithEvents RBMaintenanceRemindeMeLater As System.Windows.Forms.RadioButton
    Friend WithEvents TBRedeemCoupon As System.Windows.Forms.RichTextBox
    Friend WithEvents PanelSurveyParticipation As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Survey_Yes As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Survey_No As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PanelRotationReminder As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents UBRotationReminder As Infragistics.Win.Misc.UltraButton
    Friend WithEvents NdReminderInMintutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents RBRotateNow As System.Windows.Forms.RadioButton
    Friend WithEvents RBRotationReminder As System.Windows.Forms.RadioButton
    Friend WithEvents RBDoNotReminedRecoveryCD As System.Windows.Forms.RadioButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReminderWizard))
        Me.PanelDiscountCoupon = New System.Windows.Forms.Panel
        Me.lblDiscount = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.PanelUninstallCoupon = New System.Windows.Forms.Panel
        Me.TBRedeemCoupon = New System.Windows.Forms.RichTextBox
        Me.UnInstallNoThanks = New Infragistics.Win.Misc.UltraButton
        Me.BtnRedeem = New Infragistics.Win.Misc.UltraButton
        Me.PBApplication = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PanelRecoveryCd = New System.Windows.Forms.Panel
        Me.RBDoNotReminedRecoveryCD = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.UltraButtonRecoveryCD_OK = New Infragistics.Win.Misc.UltraButton
        Me.NumericUpDownDaysToRemindeMe = New System.Windows.Forms.NumericUpDown
        Me.LinkLWhyDoINeedRecoveryCD = New System.Windows.Forms.LinkLabel
        Me.RBCreateRecoverCDNow = New System.Windows.Forms.RadioButton
        Me.RBRemindeMe = New System.Windows.Forms.RadioButton
        Me.PanelMaintenance = New System.Windows.Forms.Panel
        Me.LabelBuymaintenance = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.UBMaintenance = New Infragistics.Win.Misc.UltraButton
        Me.MaintennaceDaysToRemindeMe = New System.Windows.Forms.NumericUpDown
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.RBRenewNow = New System.Windows.Forms.RadioButton
        Me.RBMaintenanceRemindeMeLater = New System.Windows.Forms.RadioButton
        Me.PanelSurveyParticipation = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Survey_Yes = New Infragistics.Win.Misc.UltraButton
        Me.Survey_No = New Infragistics.Win.Misc.UltraButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.PanelRotationReminder = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.UBRotationReminder = New Infragistics.Win.Misc.UltraButton
        Me.NdReminderInMintutes = New System.Windows.Forms.NumericUpDown
        Me.RBRotateNow = New System.Windows.Forms.RadioButton
        Me.RBRotationReminder = New System.Windows.Forms.RadioButton
        Me.PanelDiscountCoupon.SuspendLayout()
        Me.PanelUninstallCoupon.SuspendLayout()
        CType(Me.PBApplication, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRecoveryCd.SuspendLayout()
        CType(Me.NumericUpDownDaysToRemindeMe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMaintenance.SuspendLayout()
        CType(Me.MaintennaceDaysToRemindeMe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSurveyParticipation.SuspendLayout()
        Me.PanelRotationReminder.SuspendLayout()
        CType(Me.NdReminderInMintutes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelDiscountCoupon
        '
        Me.PanelDiscountCoupon.BackColor = System.Drawing.Color.Transparent
        Me.PanelDiscountCoupon.Controls.Add(Me.lblDiscount)
        Me.PanelDiscountCoupon.Controls.Add(Me.LinkLabel1)
        Me.PanelDiscountCoupon.Location = New System.Drawing.Point(0, 0)
        Me.PanelDiscountCoupon.Name = "PanelDiscountCoupon"
        Me.PanelDiscountCoupon.Size = New System.Drawing.Size(346, 194)
        Me.PanelDiscountCoupon.TabIndex = 9
        '
        'lblDiscount
        '
        Me.lblDiscount.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscount.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblDiscount.Location = New System.Drawing.Point(25, 33)
        Me.lblDiscount.Name = "lblDiscount"
        Me.lblDiscount.Size = New System.Drawing.Size(299, 32)
        Me.lblDiscount.TabIndex = 30
        Me.lblDiscount.Text = "Click Edit to update your license registration information."
        Me.lblDiscount.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(57, 136)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(229, 16)
        Me.LinkLabel1.TabIndex = 6
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "click here to claim your discount"
        '
        'PanelUninstallCoupon
        '
        Me.PanelUninstallCoupon.BackColor = System.Drawing.Color.Transparent
        Me.PanelUninstallCoupon.Controls.Add(Me.TBRedeemCoupon)
        Me.PanelUninstallCoupon.Controls.Add(Me.UnInstallNoThanks)
        Me.PanelUninstallCoupon.Controls.Add(Me.BtnRedeem)
        Me.PanelUninstallCoupon.Controls.Add(Me.PBApplication)
        Me.PanelUninstallCoupon.Controls.Add(Me.Label3)
        Me.PanelUninstallCoupon.Location = New System.Drawing.Point(0, 0)
        Me.PanelUninstallCoupon.Name = "PanelUninstallCoupon"
        Me.PanelUninstallCoupon.Size = New System.Drawing.Size(346, 194)
        Me.PanelUninstallCoupon.TabIndex = 31
        '
        'TBRedeemCoupon
        '
        Me.TBRedeemCoupon.BackColor = System.Drawing.Color.White
        Me.TBRedeemCoupon.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TBRedeemCoupon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBRedeemCoupon.Location = New System.Drawing.Point(104, 16)
        Me.TBRedeemCoupon.Name = "TBRedeemCoupon"
        Me.TBRedeemCoupon.ReadOnly = True
        Me.TBRedeemCoupon.Size = New System.Drawing.Size(238, 101)
        Me.TBRedeemCoupon.TabIndex = 69
        Me.TBRedeemCoupon.Text = "The drive will be shared for saving any selected files , folders"
        '
        'UnInstallNoThanks
        '
        Me.UnInstallNoThanks.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.UnInstallNoThanks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnInstallNoThanks.Location = New System.Drawing.Point(5, 140)
        Me.UnInstallNoThanks.Name = "UnInstallNoThanks"
        Me.UnInstallNoThanks.Size = New System.Drawing.Size(93, 30)
        Me.UnInstallNoThanks.TabIndex = 68
        Me.UnInstallNoThanks.Text = "No Thanks"
        '
        'BtnRedeem
        '
        Appearance32.BackColor = System.Drawing.Color.Lime
        Me.BtnRedeem.Appearance = Appearance32
        Me.BtnRedeem.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.BtnRedeem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRedeem.Location = New System.Drawing.Point(243, 140)
        Me.BtnRedeem.Name = "BtnRedeem"
        Me.BtnRedeem.Size = New System.Drawing.Size(90, 30)
        Me.BtnRedeem.TabIndex = 67
        Me.BtnRedeem.Text = "Redeem"
        '
        'PBApplication
        '
        Me.PBApplication.Location = New System.Drawing.Point(5, 16)
        Me.PBApplication.Name = "PBApplication"
        Me.PBApplication.Size = New System.Drawing.Size(93, 101)
        Me.PBApplication.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBApplication.TabIndex = 66
        Me.PBApplication.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label3.Location = New System.Drawing.Point(75, 162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(214, 32)
        Me.Label3.TabIndex = 30
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PanelRecoveryCd
        '
        Me.PanelRecoveryCd.BackColor = System.Drawing.Color.Transparent
        Me.PanelRecoveryCd.Controls.Add(Me.RBDoNotReminedRecoveryCD)
        Me.PanelRecoveryCd.Controls.Add(Me.Label1)
        Me.PanelRecoveryCd.Controls.Add(Me.Label2)
        Me.PanelRecoveryCd.Controls.Add(Me.UltraButtonRecoveryCD_OK)
        Me.PanelRecoveryCd.Controls.Add(Me.NumericUpDownDaysToRemindeMe)
        Me.PanelRecoveryCd.Controls.Add(Me.LinkLWhyDoINeedRecoveryCD)
        Me.PanelRecoveryCd.Controls.Add(Me.RBCreateRecoverCDNow)
        Me.PanelRecoveryCd.Controls.Add(Me.RBRemindeMe)
        Me.PanelRecoveryCd.Location = New System.Drawing.Point(0, 0)
        Me.PanelRecoveryCd.Name = "PanelRecoveryCd"
        Me.PanelRecoveryCd.Size = New System.Drawing.Size(343, 194)
        Me.PanelRecoveryCd.TabIndex = 70
        '
        'RBDoNotReminedRecoveryCD
        '
        Me.RBDoNotReminedRecoveryCD.AutoSize = True
        Me.RBDoNotReminedRecoveryCD.BackColor = System.Drawing.Color.Transparent
        Me.RBDoNotReminedRecoveryCD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBDoNotReminedRecoveryCD.ForeColor = System.Drawing.Color.Green
        Me.RBDoNotReminedRecoveryCD.Location = New System.Drawing.Point(37, 104)
        Me.RBDoNotReminedRecoveryCD.Name = "RBDoNotReminedRecoveryCD"
        Me.RBDoNotReminedRecoveryCD.Size = New System.Drawing.Size(156, 20)
        Me.RBDoNotReminedRecoveryCD.TabIndex = 7
        Me.RBDoNotReminedRecoveryCD.Text = "Do Not Remind Me"
        Me.RBDoNotReminedRecoveryCD.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(34, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(252, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "It is now time to create your Recovery Disc"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(240, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = " Day(s)"
        '
        'UltraButtonRecoveryCD_OK
        '
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UltraButtonRecoveryCD_OK.Appearance = Appearance2
        Me.UltraButtonRecoveryCD_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.UltraButtonRecoveryCD_OK.Location = New System.Drawing.Point(249, 160)
        Me.UltraButtonRecoveryCD_OK.Name = "UltraButtonRecoveryCD_OK"
        Me.UltraButtonRecoveryCD_OK.Size = New System.Drawing.Size(75, 20)
        Me.UltraButtonRecoveryCD_OK.TabIndex = 5
        Me.UltraButtonRecoveryCD_OK.Text = "OK"
        '
        'NumericUpDownDaysToRemindeMe
        '
        Me.NumericUpDownDaysToRemindeMe.Enabled = False
        Me.NumericUpDownDaysToRemindeMe.Location = New System.Drawing.Point(186, 81)
        Me.NumericUpDownDaysToRemindeMe.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumericUpDownDaysToRemindeMe.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownDaysToRemindeMe.Name = "NumericUpDownDaysToRemindeMe"
        Me.NumericUpDownDaysToRemindeMe.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDownDaysToRemindeMe.TabIndex = 3
        Me.NumericUpDownDaysToRemindeMe.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LinkLWhyDoINeedRecoveryCD
        '
        Me.LinkLWhyDoINeedRecoveryCD.AutoSize = True
        Me.LinkLWhyDoINeedRecoveryCD.BackColor = System.Drawing.Color.Transparent
        Me.LinkLWhyDoINeedRecoveryCD.Location = New System.Drawing.Point(34, 134)
        Me.LinkLWhyDoINeedRecoveryCD.Name = "LinkLWhyDoINeedRecoveryCD"
        Me.LinkLWhyDoINeedRecoveryCD.Size = New System.Drawing.Size(207, 13)
        Me.LinkLWhyDoINeedRecoveryCD.TabIndex = 6
        Me.LinkLWhyDoINeedRecoveryCD.TabStop = True
        Me.LinkLWhyDoINeedRecoveryCD.Text = "Why do I need  to create a Recovery CD?"
        '
        'RBCreateRecoverCDNow
        '
        Me.RBCreateRecoverCDNow.AutoSize = True
        Me.RBCreateRecoverCDNow.BackColor = System.Drawing.Color.Transparent
        Me.RBCreateRecoverCDNow.Checked = True
        Me.RBCreateRecoverCDNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBCreateRecoverCDNow.ForeColor = System.Drawing.Color.Green
        Me.RBCreateRecoverCDNow.Location = New System.Drawing.Point(37, 55)
        Me.RBCreateRecoverCDNow.Name = "RBCreateRecoverCDNow"
        Me.RBCreateRecoverCDNow.Size = New System.Drawing.Size(106, 20)
        Me.RBCreateRecoverCDNow.TabIndex = 0
        Me.RBCreateRecoverCDNow.TabStop = True
        Me.RBCreateRecoverCDNow.Text = "Create Now"
        Me.RBCreateRecoverCDNow.UseVisualStyleBackColor = False
        '
        'RBRemindeMe
        '
        Me.RBRemindeMe.AutoSize = True
        Me.RBRemindeMe.BackColor = System.Drawing.Color.Transparent
        Me.RBRemindeMe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBRemindeMe.ForeColor = System.Drawing.Color.Green
        Me.RBRemindeMe.Location = New System.Drawing.Point(37, 79)
        Me.RBRemindeMe.Name = "RBRemindeMe"
        Me.RBRemindeMe.Size = New System.Drawing.Size(143, 20)
        Me.RBRemindeMe.TabIndex = 1
        Me.RBRemindeMe.Text = "Remind Me Later"
        Me.RBRemindeMe.UseVisualStyleBackColor = False
        '
        'PanelMaintenance
        '
        Me.PanelMaintenance.BackColor = System.Drawing.Color.Transparent
        Me.PanelMaintenance.Controls.Add(Me.LabelBuymaintenance)
        Me.PanelMaintenance.Controls.Add(Me.Label7)
        Me.PanelMaintenance.Controls.Add(Me.UBMaintenance)
        Me.PanelMaintenance.Controls.Add(Me.MaintennaceDaysToRemindeMe)
        Me.PanelMaintenance.Controls.Add(Me.LinkLabel2)
        Me.PanelMaintenance.Controls.Add(Me.RBRenewNow)
        Me.PanelMaintenance.Controls.Add(Me.RBMaintenanceRemindeMeLater)
        Me.PanelMaintenance.Location = New System.Drawing.Point(0, 0)
        Me.PanelMaintenance.Name = "PanelMaintenance"
        Me.PanelMaintenance.Size = New System.Drawing.Size(346, 194)
        Me.PanelMaintenance.TabIndex = 72
        '
        'LabelBuymaintenance
        '
        Me.LabelBuymaintenance.AutoSize = True
        Me.LabelBuymaintenance.BackColor = System.Drawing.Color.Transparent
        Me.LabelBuymaintenance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBuymaintenance.ForeColor = System.Drawing.Color.Navy
        Me.LabelBuymaintenance.Location = New System.Drawing.Point(34, 20)
        Me.LabelBuymaintenance.Name = "LabelBuymaintenance"
        Me.LabelBuymaintenance.Size = New System.Drawing.Size(274, 13)
        Me.LabelBuymaintenance.TabIndex = 2
        Me.LabelBuymaintenance.Text = "Your maintenance agreement is about to expire"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(238, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = " Day(s)"
        '
        'UBMaintenance
        '
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UBMaintenance.Appearance = Appearance3
        Me.UBMaintenance.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.UBMaintenance.Location = New System.Drawing.Point(214, 153)
        Me.UBMaintenance.Name = "UBMaintenance"
        Me.UBMaintenance.Size = New System.Drawing.Size(75, 20)
        Me.UBMaintenance.TabIndex = 5
        Me.UBMaintenance.Text = "OK"
        '
        'MaintennaceDaysToRemindeMe
        '
        Me.MaintennaceDaysToRemindeMe.Enabled = False
        Me.MaintennaceDaysToRemindeMe.Location = New System.Drawing.Point(186, 83)
        Me.MaintennaceDaysToRemindeMe.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.MaintennaceDaysToRemindeMe.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.MaintennaceDaysToRemindeMe.Name = "MaintennaceDaysToRemindeMe"
        Me.MaintennaceDaysToRemindeMe.Size = New System.Drawing.Size(48, 20)
        Me.MaintennaceDaysToRemindeMe.TabIndex = 3
        Me.MaintennaceDaysToRemindeMe.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Location = New System.Drawing.Point(34, 123)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(243, 13)
        Me.LinkLabel2.TabIndex = 6
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "How can I benefit from the maintenance program?"
        '
        'RBRenewNow
        '
        Me.RBRenewNow.AutoSize = True
        Me.RBRenewNow.BackColor = System.Drawing.Color.Transparent
        Me.RBRenewNow.Checked = True
        Me.RBRenewNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBRenewNow.ForeColor = System.Drawing.Color.Green
        Me.RBRenewNow.Location = New System.Drawing.Point(37, 55)
        Me.RBRenewNow.Name = "RBRenewNow"
        Me.RBRenewNow.Size = New System.Drawing.Size(119, 20)
        Me.RBRenewNow.TabIndex = 0
        Me.RBRenewNow.TabStop = True
        Me.RBRenewNow.Text = "ReNew it now"
        Me.RBRenewNow.UseVisualStyleBackColor = False
        '
        'RBMaintenanceRemindeMeLater
        '
        Me.RBMaintenanceRemindeMeLater.AutoSize = True
        Me.RBMaintenanceRemindeMeLater.BackColor = System.Drawing.Color.Transparent
        Me.RBMaintenanceRemindeMeLater.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBMaintenanceRemindeMeLater.ForeColor = System.Drawing.Color.Green
        Me.RBMaintenanceRemindeMeLater.Location = New System.Drawing.Point(37, 81)
        Me.RBMaintenanceRemindeMeLater.Name = "RBMaintenanceRemindeMeLater"
        Me.RBMaintenanceRemindeMeLater.Size = New System.Drawing.Size(143, 20)
        Me.RBMaintenanceRemindeMeLater.TabIndex = 1
        Me.RBMaintenanceRemindeMeLater.Text = "Remind Me Later"
        Me.RBMaintenanceRemindeMeLater.UseVisualStyleBackColor = False
        '
        'PanelSurveyParticipation
        '
        Me.PanelSurveyParticipation.BackColor = System.Drawing.Color.Transparent
        Me.PanelSurveyParticipation.Controls.Add(Me.Label5)
        Me.PanelSurveyParticipation.Controls.Add(Me.Survey_Yes)
        Me.PanelSurveyParticipation.Controls.Add(Me.Survey_No)
        Me.PanelSurveyParticipation.Controls.Add(Me.Label4)
        Me.PanelSurveyParticipation.Location = New System.Drawing.Point(0, 0)
        Me.PanelSurveyParticipation.Name = "PanelSurveyParticipation"
        Me.PanelSurveyParticipation.Size = New System.Drawing.Size(346, 194)
        Me.PanelSurveyParticipation.TabIndex = 78
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label5.Location = New System.Drawing.Point(25, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(299, 32)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "Would you like to participate in a quick survey?"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Survey_Yes
        '
        Appearance14.BackColor = System.Drawing.Color.Lime
        Me.Survey_Yes.Appearance = Appearance14
        Me.Survey_Yes.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.Survey_Yes.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Survey_Yes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Survey_Yes.Location = New System.Drawing.Point(34, 129)
        Me.Survey_Yes.Name = "Survey_Yes"
        Me.Survey_Yes.Size = New System.Drawing.Size(108, 30)
        Me.Survey_Yes.TabIndex = 69
        Me.Survey_Yes.Text = "Yes"
        '
        'Survey_No
        '
        Me.Survey_No.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.Survey_No.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Survey_No.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Survey_No.Location = New System.Drawing.Point(199, 129)
        Me.Survey_No.Name = "Survey_No"
        Me.Survey_No.Size = New System.Drawing.Size(108, 30)
        Me.Survey_No.TabIndex = 68
        Me.Survey_No.Text = "No"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label4.Location = New System.Drawing.Point(75, 162)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(214, 32)
        Me.Label4.TabIndex = 30
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PanelRotationReminder
        '
        Me.PanelRotationReminder.BackColor = System.Drawing.Color.Transparent
        Me.PanelRotationReminder.Controls.Add(Me.Label6)
        Me.PanelRotationReminder.Controls.Add(Me.Label8)
        Me.PanelRotationReminder.Controls.Add(Me.UBRotationReminder)
        Me.PanelRotationReminder.Controls.Add(Me.NdReminderInMintutes)
        Me.PanelRotationReminder.Controls.Add(Me.RBRotateNow)
        Me.PanelRotationReminder.Controls.Add(Me.RBRotationReminder)
        Me.PanelRotationReminder.Location = New System.Drawing.Point(0, 0)
        Me.PanelRotationReminder.Name = "PanelRotationReminder"
        Me.PanelRotationReminder.Size = New System.Drawing.Size(346, 194)
        Me.PanelRotationReminder.TabIndex = 79
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(34, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(206, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Its time to rotate your backup drive"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(238, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 16)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = " Minuet(s)"
        '
        'UBRotationReminder
        '
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UBRotationReminder.Appearance = Appearance13
        Me.UBRotationReminder.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.UBRotationReminder.Location = New System.Drawing.Point(214, 153)
        Me.UBRotationReminder.Name = "UBRotationReminder"
        Me.UBRotationReminder.Size = New System.Drawing.Size(75, 20)
        Me.UBRotationReminder.TabIndex = 5
        Me.UBRotationReminder.Text = "OK"
        '
        'NdReminderInMintutes
        '
        Me.NdReminderInMintutes.Enabled = False
        Me.NdReminderInMintutes.Location = New System.Drawing.Point(186, 83)
        Me.NdReminderInMintutes.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NdReminderInMintutes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NdReminderInMintutes.Name = "NdReminderInMintutes"
        Me.NdReminderInMintutes.Size = New System.Drawing.Size(48, 20)
        Me.NdReminderInMintutes.TabIndex = 3
        Me.NdReminderInMintutes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RBRotateNow
        '
        Me.RBRotateNow.AutoSize = True
        Me.RBRotateNow.BackColor = System.Drawing.Color.Transparent
        Me.RBRotateNow.Checked = True
        Me.RBRotateNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBRotateNow.ForeColor = System.Drawing.Color.Green
        Me.RBRotateNow.Location = New System.Drawing.Point(37, 55)
        Me.RBRotateNow.Name = "RBRotateNow"
        Me.RBRotateNow.Size = New System.Drawing.Size(106, 20)
        Me.RBRotateNow.TabIndex = 0
        Me.RBRotateNow.TabStop = True
        Me.RBRotateNow.Text = "Rotate Now"
        Me.RBRotateNow.UseVisualStyleBackColor = False
        '
        'RBRotationReminder
        '
        Me.RBRotationReminder.AutoSize = True
        Me.RBRotationReminder.BackColor = System.Drawing.Color.Transparent
        Me.RBRotationReminder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBRotationReminder.ForeColor = System.Drawing.Color.Green
        Me.RBRotationReminder.Location = New System.Drawing.Point(37, 81)
        Me.RBRotationReminder.Name = "RBRotationReminder"
        Me.RBRotationReminder.Size = New System.Drawing.Size(143, 20)
        Me.RBRotationReminder.TabIndex = 1
        Me.RBRotationReminder.Text = "Remind Me Later"
        Me.RBRotationReminder.UseVisualStyleBackColor = False
        '
        'ReminderWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(343, 194)
        Me.Controls.Add(Me.PanelUninstallCoupon)
        Me.Controls.Add(Me.PanelDiscountCoupon)
        Me.Controls.Add(Me.PanelSurveyParticipation)
        Me.Controls.Add(Me.PanelRecoveryCd)
        Me.Controls.Add(Me.PanelRotationReminder)
        Me.Controls.Add(Me.PanelMaintenance)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReminderWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Reminder Wizard"
        Me.PanelDiscountCoupon.ResumeLayout(False)
        Me.PanelDiscountCoupon.PerformLayout()
        Me.PanelUninstallCoupon.ResumeLayout(False)
        CType(Me.PBApplication, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRecoveryCd.ResumeLayout(False)
        Me.PanelRecoveryCd.PerformLayout()
        CType(Me.NumericUpDownDaysToRemindeMe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMaintenance.ResumeLayout(False)
        Me.PanelMaintenance.PerformLayout()
        CType(Me.MaintennaceDaysToRemindeMe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSurveyParticipation.ResumeLayout(False)
        Me.PanelRotationReminder.ResumeLayout(False)
        Me.PanelRotationReminder.PerformLayout()
        CType(Me.NdReminderInMintutes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
