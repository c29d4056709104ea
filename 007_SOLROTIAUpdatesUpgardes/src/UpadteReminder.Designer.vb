<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpadteReminder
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UpadteReminder))
        Me.PanelUpdateReminder = New System.Windows.Forms.Panel
        Me.UBUpadte_OK = New Infragistics.Win.Misc.UltraButton
        Me.ListBoxUpadteFiles = New System.Windows.Forms.ListBox
        Me.lblTotalUpdateFiles = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.NumericUpDownDaysToRemindeMe = New System.Windows.Forms.NumericUpDown
        Me.RBUpdateNow = New System.Windows.Forms.RadioButton
        Me.RBRemindeMe = New System.Windows.Forms.RadioButton
        Me.PanelUpdateProgress = New System.Windows.Forms.Panel
        Me.LabelFileNumber = New System.Windows.Forms.Label
        Me.LabelProgressType = New System.Windows.Forms.Label
        Me.UltraProgressBar1 = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.LblUpdateFile = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.PanelUpdateMessage = New System.Windows.Forms.Panel
        Me.UBUdateOpenFiles = New Infragistics.Win.Misc.UltraButton
        Me.LabelMessage = New System.Windows.Forms.Label
        Me.PanelUpdatesInquiry = New System.Windows.Forms.Panel
        Me.LabelFileName = New System.Windows.Forms.Label
        Me.GBInquryingUpdates = New System.Windows.Forms.GroupBox
        Me.LabelUpdateType = New System.Windows.Forms.Label
        Me.LabelCounter = New System.Windows.Forms.Label
        Me.ActivityIndicator = New System.Windows.Forms.PictureBox
        Me.PanelStartUpgarde = New System.Windows.Forms.Panel
        Me.TBUpgrade = New System.Windows.Forms.TextBox
        Me.UBContniueUpgrade = New Infragistics.Win.Misc.UltraButton
        Me.UBCancelUpgarde = New Infragistics.Win.Misc.UltraButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.PBUpgardeWizard = New System.Windows.Forms.PictureBox
        Me.PanelUpdateReminder.SuspendLayout()
        CType(Me.NumericUpDownDaysToRemindeMe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelUpdateProgress.SuspendLayout()
        Me.PanelUpdateMessage.SuspendLayout()
        Me.PanelUpdatesInquiry.SuspendLayout()
        Me.GBInquryingUpdates.SuspendLayout()
        CType(Me.ActivityIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelStartUpgarde.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBUpgardeWizard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelUpdateReminder
        '
        Me.PanelUpdateReminder.BackColor = System.Drawing.Color.Transparent
        Me.PanelUpdateReminder.Controls.Add(Me.UBUpadte_OK)
        Me.PanelUpdateReminder.Controls.Add(Me.ListBoxUpadteFiles)
        Me.PanelUpdateReminder.Controls.Add(Me.lblTotalUpdateFiles)
        Me.PanelUpdateReminder.Controls.Add(Me.Label2)
        Me.PanelUpdateReminder.Controls.Add(Me.NumericUpDownDaysToRemindeMe)
        Me.PanelUpdateReminder.Controls.Add(Me.RBUpdateNow)
        Me.PanelUpdateReminder.Controls.Add(Me.RBRemindeMe)
        Me.PanelUpdateReminder.Location = New System.Drawing.Point(0, 0)
        Me.PanelUpdateReminder.Name = "PanelUpdateReminder"
        Me.PanelUpdateReminder.Size = New System.Drawing.Size(355, 231)
        Me.PanelUpdateReminder.TabIndex = 72
        '
        'UBUpadte_OK
        '
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UBUpadte_OK.Appearance = Appearance1
        Me.UBUpadte_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.UBUpadte_OK.Location = New System.Drawing.Point(243, 196)
        Me.UBUpadte_OK.Name = "UBUpadte_OK"
        Me.UBUpadte_OK.Size = New System.Drawing.Size(75, 20)
        Me.UBUpadte_OK.TabIndex = 6
        Me.UBUpadte_OK.Text = "OK"
        '
        'ListBoxUpadteFiles
        '
        Me.ListBoxUpadteFiles.FormattingEnabled = True
        Me.ListBoxUpadteFiles.Location = New System.Drawing.Point(37, 42)
        Me.ListBoxUpadteFiles.Name = "ListBoxUpadteFiles"
        Me.ListBoxUpadteFiles.Size = New System.Drawing.Size(261, 82)
        Me.ListBoxUpadteFiles.TabIndex = 5
        '
        'lblTotalUpdateFiles
        '
        Me.lblTotalUpdateFiles.AutoSize = True
        Me.lblTotalUpdateFiles.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalUpdateFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalUpdateFiles.ForeColor = System.Drawing.Color.Navy
        Me.lblTotalUpdateFiles.Location = New System.Drawing.Point(34, 26)
        Me.lblTotalUpdateFiles.Name = "lblTotalUpdateFiles"
        Me.lblTotalUpdateFiles.Size = New System.Drawing.Size(161, 13)
        Me.lblTotalUpdateFiles.TabIndex = 2
        Me.lblTotalUpdateFiles.Text = "There are 5 new update(s) "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(240, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = " Day(s)"
        '
        'NumericUpDownDaysToRemindeMe
        '
        Me.NumericUpDownDaysToRemindeMe.Enabled = False
        Me.NumericUpDownDaysToRemindeMe.Location = New System.Drawing.Point(186, 163)
        Me.NumericUpDownDaysToRemindeMe.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumericUpDownDaysToRemindeMe.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownDaysToRemindeMe.Name = "NumericUpDownDaysToRemindeMe"
        Me.NumericUpDownDaysToRemindeMe.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDownDaysToRemindeMe.TabIndex = 3
        Me.NumericUpDownDaysToRemindeMe.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RBUpdateNow
        '
        Me.RBUpdateNow.AutoSize = True
        Me.RBUpdateNow.BackColor = System.Drawing.Color.Transparent
        Me.RBUpdateNow.Checked = True
        Me.RBUpdateNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBUpdateNow.ForeColor = System.Drawing.Color.Green
        Me.RBUpdateNow.Location = New System.Drawing.Point(37, 137)
        Me.RBUpdateNow.Name = "RBUpdateNow"
        Me.RBUpdateNow.Size = New System.Drawing.Size(111, 20)
        Me.RBUpdateNow.TabIndex = 0
        Me.RBUpdateNow.TabStop = True
        Me.RBUpdateNow.Text = "Update Now"
        Me.RBUpdateNow.UseVisualStyleBackColor = False
        '
        'RBRemindeMe
        '
        Me.RBRemindeMe.AutoSize = True
        Me.RBRemindeMe.BackColor = System.Drawing.Color.Transparent
        Me.RBRemindeMe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBRemindeMe.ForeColor = System.Drawing.Color.Green
        Me.RBRemindeMe.Location = New System.Drawing.Point(37, 163)
        Me.RBRemindeMe.Name = "RBRemindeMe"
        Me.RBRemindeMe.Size = New System.Drawing.Size(143, 20)
        Me.RBRemindeMe.TabIndex = 1
        Me.RBRemindeMe.Text = "Remind Me Later"
        Me.RBRemindeMe.UseVisualStyleBackColor = False
        '
        'PanelUpdateProgress
        '
        Me.PanelUpdateProgress.BackColor = System.Drawing.Color.Transparent
        Me.PanelUpdateProgress.Controls.Add(Me.LabelFileNumber)
        Me.PanelUpdateProgress.Controls.Add(Me.LabelProgressType)
        Me.PanelUpdateProgress.Controls.Add(Me.UltraProgressBar1)
        Me.PanelUpdateProgress.Controls.Add(Me.LblUpdateFile)
        Me.PanelUpdateProgress.Controls.Add(Me.Label10)
        Me.PanelUpdateProgress.Location = New System.Drawing.Point(0, 0)
        Me.PanelUpdateProgress.Name = "PanelUpdateProgress"
        Me.PanelUpdateProgress.Size = New System.Drawing.Size(354, 230)
        Me.PanelUpdateProgress.TabIndex = 74
        '
        'LabelFileNumber
        '
        Me.LabelFileNumber.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFileNumber.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelFileNumber.Location = New System.Drawing.Point(198, 55)
        Me.LabelFileNumber.Name = "LabelFileNumber"
        Me.LabelFileNumber.Size = New System.Drawing.Size(104, 19)
        Me.LabelFileNumber.TabIndex = 73
        '
        'LabelProgressType
        '
        Me.LabelProgressType.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProgressType.ForeColor = System.Drawing.Color.Green
        Me.LabelProgressType.Location = New System.Drawing.Point(34, 55)
        Me.LabelProgressType.Name = "LabelProgressType"
        Me.LabelProgressType.Size = New System.Drawing.Size(172, 19)
        Me.LabelProgressType.TabIndex = 72
        Me.LabelProgressType.Text = "Download In Progress"
        '
        'UltraProgressBar1
        '
        Appearance9.BackColor = System.Drawing.Color.White
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.FontData.Name = "Verdana"
        Me.UltraProgressBar1.Appearance = Appearance9
        Me.UltraProgressBar1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20Bright
        Me.UltraProgressBar1.FillAppearance = Appearance10
        Me.UltraProgressBar1.Location = New System.Drawing.Point(37, 78)
        Me.UltraProgressBar1.Name = "UltraProgressBar1"
        Me.UltraProgressBar1.Size = New System.Drawing.Size(271, 23)
        Me.UltraProgressBar1.Step = 1
        Me.UltraProgressBar1.Style = Infragistics.Win.UltraWinProgressBar.ProgressBarStyle.Continuous
        Me.UltraProgressBar1.TabIndex = 71
        Me.UltraProgressBar1.Text = "[Formatted]"
        Me.UltraProgressBar1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'LblUpdateFile
        '
        Me.LblUpdateFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUpdateFile.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblUpdateFile.Location = New System.Drawing.Point(34, 106)
        Me.LblUpdateFile.Name = "LblUpdateFile"
        Me.LblUpdateFile.Size = New System.Drawing.Size(274, 22)
        Me.LblUpdateFile.TabIndex = 70
        Me.LblUpdateFile.Text = "File - "
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label10.Location = New System.Drawing.Point(75, 162)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(214, 32)
        Me.Label10.TabIndex = 30
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PanelUpdateMessage
        '
        Me.PanelUpdateMessage.BackColor = System.Drawing.Color.Transparent
        Me.PanelUpdateMessage.Controls.Add(Me.UBUdateOpenFiles)
        Me.PanelUpdateMessage.Controls.Add(Me.LabelMessage)
        Me.PanelUpdateMessage.Location = New System.Drawing.Point(0, 0)
        Me.PanelUpdateMessage.Name = "PanelUpdateMessage"
        Me.PanelUpdateMessage.Size = New System.Drawing.Size(355, 231)
        Me.PanelUpdateMessage.TabIndex = 75
        '
        'UBUdateOpenFiles
        '
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UBUdateOpenFiles.Appearance = Appearance11
        Me.UBUdateOpenFiles.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.UBUdateOpenFiles.Location = New System.Drawing.Point(131, 159)
        Me.UBUdateOpenFiles.Name = "UBUdateOpenFiles"
        Me.UBUdateOpenFiles.Size = New System.Drawing.Size(75, 20)
        Me.UBUdateOpenFiles.TabIndex = 6
        Me.UBUdateOpenFiles.Text = "OK"
        '
        'LabelMessage
        '
        Me.LabelMessage.BackColor = System.Drawing.Color.Transparent
        Me.LabelMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMessage.ForeColor = System.Drawing.Color.Navy
        Me.LabelMessage.Location = New System.Drawing.Point(34, 53)
        Me.LabelMessage.Name = "LabelMessage"
        Me.LabelMessage.Size = New System.Drawing.Size(306, 57)
        Me.LabelMessage.TabIndex = 2
        Me.LabelMessage.Text = "EzBackup must be close to complete the updated process. Upon completion EzBackup " & _
            "will start automatically."
        '
        'PanelUpdatesInquiry
        '
        Me.PanelUpdatesInquiry.BackColor = System.Drawing.Color.Transparent
        Me.PanelUpdatesInquiry.Controls.Add(Me.LabelFileName)
        Me.PanelUpdatesInquiry.Controls.Add(Me.GBInquryingUpdates)
        Me.PanelUpdatesInquiry.Location = New System.Drawing.Point(0, 0)
        Me.PanelUpdatesInquiry.Name = "PanelUpdatesInquiry"
        Me.PanelUpdatesInquiry.Size = New System.Drawing.Size(354, 230)
        Me.PanelUpdatesInquiry.TabIndex = 76
        '
        'LabelFileName
        '
        Me.LabelFileName.AutoSize = True
        Me.LabelFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFileName.Location = New System.Drawing.Point(12, 128)
        Me.LabelFileName.Name = "LabelFileName"
        Me.LabelFileName.Size = New System.Drawing.Size(96, 16)
        Me.LabelFileName.TabIndex = 48
        Me.LabelFileName.Text = "File Name  - "
        '
        'GBInquryingUpdates
        '
        Me.GBInquryingUpdates.Controls.Add(Me.LabelUpdateType)
        Me.GBInquryingUpdates.Controls.Add(Me.LabelCounter)
        Me.GBInquryingUpdates.Controls.Add(Me.ActivityIndicator)
        Me.GBInquryingUpdates.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBInquryingUpdates.Location = New System.Drawing.Point(15, 55)
        Me.GBInquryingUpdates.Name = "GBInquryingUpdates"
        Me.GBInquryingUpdates.Size = New System.Drawing.Size(283, 73)
        Me.GBInquryingUpdates.TabIndex = 49
        Me.GBInquryingUpdates.TabStop = False
        Me.GBInquryingUpdates.Text = "Update Information...."
        '
        'LabelUpdateType
        '
        Me.LabelUpdateType.AutoSize = True
        Me.LabelUpdateType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUpdateType.Location = New System.Drawing.Point(6, 23)
        Me.LabelUpdateType.Name = "LabelUpdateType"
        Me.LabelUpdateType.Size = New System.Drawing.Size(78, 13)
        Me.LabelUpdateType.TabIndex = 49
        Me.LabelUpdateType.Text = "Update Type - "
        '
        'LabelCounter
        '
        Me.LabelCounter.AutoSize = True
        Me.LabelCounter.Location = New System.Drawing.Point(6, 44)
        Me.LabelCounter.Name = "LabelCounter"
        Me.LabelCounter.Size = New System.Drawing.Size(44, 16)
        Me.LabelCounter.TabIndex = 46
        Me.LabelCounter.Text = "aaaa"
        '
        'ActivityIndicator
        '
        Me.ActivityIndicator.BackColor = System.Drawing.Color.Transparent
        Me.ActivityIndicator.Location = New System.Drawing.Point(233, 23)
        Me.ActivityIndicator.Name = "ActivityIndicator"
        Me.ActivityIndicator.Size = New System.Drawing.Size(44, 34)
        Me.ActivityIndicator.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ActivityIndicator.TabIndex = 45
        Me.ActivityIndicator.TabStop = False
        '
        'PanelStartUpgarde
        '
        Me.PanelStartUpgarde.BackColor = System.Drawing.Color.Transparent
        Me.PanelStartUpgarde.Controls.Add(Me.TBUpgrade)
        Me.PanelStartUpgarde.Controls.Add(Me.UBContniueUpgrade)
        Me.PanelStartUpgarde.Controls.Add(Me.UBCancelUpgarde)
        Me.PanelStartUpgarde.Controls.Add(Me.Label3)
        Me.PanelStartUpgarde.Controls.Add(Me.NumericUpDown1)
        Me.PanelStartUpgarde.Controls.Add(Me.RadioButton1)
        Me.PanelStartUpgarde.Controls.Add(Me.RadioButton2)
        Me.PanelStartUpgarde.Controls.Add(Me.PBUpgardeWizard)
        Me.PanelStartUpgarde.Location = New System.Drawing.Point(0, 0)
        Me.PanelStartUpgarde.Name = "PanelStartUpgarde"
        Me.PanelStartUpgarde.Size = New System.Drawing.Size(355, 231)
        Me.PanelStartUpgarde.TabIndex = 77
        '
        'TBUpgrade
        '
        Me.TBUpgrade.BackColor = System.Drawing.Color.White
        Me.TBUpgrade.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TBUpgrade.Location = New System.Drawing.Point(37, 48)
        Me.TBUpgrade.Multiline = True
        Me.TBUpgrade.Name = "TBUpgrade"
        Me.TBUpgrade.ReadOnly = True
        Me.TBUpgrade.Size = New System.Drawing.Size(241, 77)
        Me.TBUpgrade.TabIndex = 8
        '
        'UBContniueUpgrade
        '
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UBContniueUpgrade.Appearance = Appearance2
        Me.UBContniueUpgrade.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.UBContniueUpgrade.Location = New System.Drawing.Point(64, 196)
        Me.UBContniueUpgrade.Name = "UBContniueUpgrade"
        Me.UBContniueUpgrade.Size = New System.Drawing.Size(75, 20)
        Me.UBContniueUpgrade.TabIndex = 7
        Me.UBContniueUpgrade.Text = "Continue"
        '
        'UBCancelUpgarde
        '
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UBCancelUpgarde.Appearance = Appearance3
        Me.UBCancelUpgarde.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.UBCancelUpgarde.Location = New System.Drawing.Point(209, 196)
        Me.UBCancelUpgarde.Name = "UBCancelUpgarde"
        Me.UBCancelUpgarde.Size = New System.Drawing.Size(75, 20)
        Me.UBCancelUpgarde.TabIndex = 6
        Me.UBCancelUpgarde.Text = "Cancel"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(240, 163)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = " Day(s)"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Enabled = False
        Me.NumericUpDown1.Location = New System.Drawing.Point(186, 163)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown1.TabIndex = 3
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.Green
        Me.RadioButton1.Location = New System.Drawing.Point(37, 137)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(121, 20)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Upgrade Now"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.Green
        Me.RadioButton2.Location = New System.Drawing.Point(37, 163)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(143, 20)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "Remind Me Later"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'PBUpgardeWizard
        '
        Me.PBUpgardeWizard.Image = Global.SOLROTIA.Updates_Upgardes.My.Resources.Resources.EZBackup_Upgrade_Logo
        Me.PBUpgardeWizard.Location = New System.Drawing.Point(24, 56)
        Me.PBUpgardeWizard.Name = "PBUpgardeWizard"
        Me.PBUpgardeWizard.Size = New System.Drawing.Size(289, 59)
        Me.PBUpgardeWizard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBUpgardeWizard.TabIndex = 9
        Me.PBUpgardeWizard.TabStop = False
        '
        'UpadteReminder
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(355, 231)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelStartUpgarde)
        Me.Controls.Add(Me.PanelUpdateReminder)
        Me.Controls.Add(Me.PanelUpdateProgress)
        Me.Controls.Add(Me.PanelUpdatesInquiry)
        Me.Controls.Add(Me.PanelUpdateMessage)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UpadteReminder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "EzBackup Updates Wizard"
        Me.PanelUpdateReminder.ResumeLayout(False)
        Me.PanelUpdateReminder.PerformLayout()
        CType(Me.NumericUpDownDaysToRemindeMe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelUpdateProgress.ResumeLayout(False)
        Me.PanelUpdateMessage.ResumeLayout(False)
        Me.PanelUpdatesInquiry.ResumeLayout(False)
        Me.PanelUpdatesInquiry.PerformLayout()
        Me.GBInquryingUpdates.ResumeLayout(False)
        Me.GBInquryingUpdates.PerformLayout()
        CType(Me.ActivityIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelStartUpgarde.ResumeLayout(False)
        Me.PanelStartUpgarde.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBUpgardeWizard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelUpdateReminder As System.Windows.Forms.Panel
    Friend WithEvents ListBoxUpadteFiles As System.Windows.Forms.ListBox
    Friend WithEvents lblTotalUpdateFiles As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownDaysToRemindeMe As System.Windows.Forms.NumericUpDown
    Friend WithEvents RBUpdateNow As System.Windows.Forms.RadioButton
    Friend WithEvents RBRemindeMe As System.Windows.Forms.RadioButton
    Friend WithEvents UBUpadte_OK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PanelUpdateProgress As System.Windows.Forms.Panel
    Friend WithEvents LabelProgressType As System.Windows.Forms.Label
    Friend WithEvents UltraProgressBar1 As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents LblUpdateFile As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PanelUpdateMessage As System.Windows.Forms.Panel
    Friend WithEvents UBUdateOpenFiles As Infragistics.Win.Misc.UltraButton
    Friend WithEvents LabelMessage As System.Windows.Forms.Label
    Friend WithEvents PanelUpdatesInquiry As System.Windows.Forms.Panel
    Friend WithEvents ActivityIndicator As System.Windows.Forms.PictureBox
    Friend WithEvents LabelFileName As System.Windows.Forms.Label
    Friend WithEvents GBInquryingUpdates As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCounter As System.Windows.Forms.Label
    Friend WithEvents LabelUpdateType As System.Windows.Forms.Label
    Friend WithEvents LabelFileNumber As System.Windows.Forms.Label
    Friend WithEvents PanelStartUpgarde As System.Windows.Forms.Panel
    Friend WithEvents UBCancelUpgarde As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents UBContniueUpgrade As Infragistics.Win.Misc.UltraButton
    Friend WithEvents TBUpgrade As System.Windows.Forms.TextBox
    Friend WithEvents PBUpgardeWizard As System.Windows.Forms.PictureBox
End Class
