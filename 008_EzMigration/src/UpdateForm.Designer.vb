<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateForm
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
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UpdateForm))
        Me.pbProgress = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.grpUpdates = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlUpdates = New System.Windows.Forms.Panel
        Me.lblUpdate0 = New Infragistics.Win.Misc.UltraLabel
        Me.btnInstallUpdates = New Infragistics.Win.Misc.UltraButton
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton
        Me.lblTransferRate = New Infragistics.Win.Misc.UltraLabel
        Me.lblTimeLeft = New Infragistics.Win.Misc.UltraLabel
        Me.lblTransferRateText = New Infragistics.Win.Misc.UltraLabel
        Me.lblTimeLeftText = New Infragistics.Win.Misc.UltraLabel
        Me.UpdateWorker = New System.ComponentModel.BackgroundWorker
        Me.pnlUpgrade = New System.Windows.Forms.Panel
        Me.btnNo = New Infragistics.Win.Misc.UltraButton
        Me.btnYes = New Infragistics.Win.Misc.UltraButton
        Me.pnlUpgrade2 = New System.Windows.Forms.Panel
        Me.lblUpgradeHeader = New Infragistics.Win.Misc.UltraLabel
        Me.lblUpgradeBody = New Infragistics.Win.Misc.UltraLabel
        CType(Me.grpUpdates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpUpdates.SuspendLayout()
        Me.pnlUpdates.SuspendLayout()
        Me.pnlUpgrade.SuspendLayout()
        Me.pnlUpgrade2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbProgress
        '
        Appearance2.BackColor = System.Drawing.Color.White
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Verdana"
        Me.pbProgress.Appearance = Appearance2
        Me.pbProgress.BorderStyle = Infragistics.Win.UIElementBorderStyle.Inset
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.pbProgress.FillAppearance = Appearance4
        Me.pbProgress.Location = New System.Drawing.Point(12, 187)
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New System.Drawing.Size(310, 23)
        Me.pbProgress.Style = Infragistics.Win.UltraWinProgressBar.ProgressBarStyle.Continuous
        Me.pbProgress.TabIndex = 1
        Me.pbProgress.Text = "[Formatted]"
        Me.pbProgress.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'grpUpdates
        '
        Appearance13.BackColor = System.Drawing.Color.Transparent
        Me.grpUpdates.Appearance = Appearance13
        Me.grpUpdates.Controls.Add(Me.pnlUpdates)
        Appearance14.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.grpUpdates.HeaderAppearance = Appearance14
        Me.grpUpdates.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.Right
        Me.grpUpdates.Location = New System.Drawing.Point(12, 21)
        Me.grpUpdates.Name = "grpUpdates"
        Me.grpUpdates.Size = New System.Drawing.Size(310, 160)
        Me.grpUpdates.TabIndex = 2
        Me.grpUpdates.Text = "Available Updates"
        Me.grpUpdates.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003Outlook
        '
        'pnlUpdates
        '
        Me.pnlUpdates.AutoScroll = True
        Me.pnlUpdates.Controls.Add(Me.lblUpdate0)
        Me.pnlUpdates.Location = New System.Drawing.Point(2, 20)
        Me.pnlUpdates.Name = "pnlUpdates"
        Me.pnlUpdates.Size = New System.Drawing.Size(306, 137)
        Me.pnlUpdates.TabIndex = 0
        '
        'lblUpdate0
        '
        Me.lblUpdate0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdate0.Location = New System.Drawing.Point(9, 8)
        Me.lblUpdate0.Name = "lblUpdate0"
        Me.lblUpdate0.Size = New System.Drawing.Size(277, 17)
        Me.lblUpdate0.TabIndex = 0
        '
        'btnInstallUpdates
        '
        Me.btnInstallUpdates.AcceptsFocus = False
        Appearance27.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance27.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalReflex
        Appearance27.BorderColor = System.Drawing.Color.Black
        Appearance27.ForeColor = System.Drawing.Color.White
        Me.btnInstallUpdates.Appearance = Appearance27
        Me.btnInstallUpdates.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007Button
        Me.btnInstallUpdates.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance28.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnInstallUpdates.HotTrackAppearance = Appearance28
        Me.btnInstallUpdates.Location = New System.Drawing.Point(12, 273)
        Me.btnInstallUpdates.Name = "btnInstallUpdates"
        Appearance31.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnInstallUpdates.PressedAppearance = Appearance31
        Me.btnInstallUpdates.Size = New System.Drawing.Size(135, 35)
        Me.btnInstallUpdates.TabIndex = 34
        Me.btnInstallUpdates.Text = "Install Updates"
        Me.btnInstallUpdates.UseAppStyling = False
        Me.btnInstallUpdates.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnInstallUpdates.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnCancel
        '
        Me.btnCancel.AcceptsFocus = False
        Appearance29.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance29.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalReflex
        Appearance29.BorderColor = System.Drawing.Color.Black
        Appearance29.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Appearance = Appearance29
        Me.btnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007Button
        Me.btnCancel.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance30.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnCancel.HotTrackAppearance = Appearance30
        Me.btnCancel.Location = New System.Drawing.Point(187, 273)
        Me.btnCancel.Name = "btnCancel"
        Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnCancel.PressedAppearance = Appearance18
        Me.btnCancel.Size = New System.Drawing.Size(135, 35)
        Me.btnCancel.TabIndex = 35
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseAppStyling = False
        Me.btnCancel.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblTransferRate
        '
        Appearance21.BackColor = System.Drawing.Color.Transparent
        Appearance21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblTransferRate.Appearance = Appearance21
        Me.lblTransferRate.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransferRate.Location = New System.Drawing.Point(12, 216)
        Me.lblTransferRate.Name = "lblTransferRate"
        Me.lblTransferRate.Size = New System.Drawing.Size(110, 20)
        Me.lblTransferRate.TabIndex = 36
        Me.lblTransferRate.Text = "Transfer Rate:"
        Me.lblTransferRate.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblTimeLeft
        '
        Appearance24.BackColor = System.Drawing.Color.Transparent
        Appearance24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblTimeLeft.Appearance = Appearance24
        Me.lblTimeLeft.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeLeft.Location = New System.Drawing.Point(202, 216)
        Me.lblTimeLeft.Name = "lblTimeLeft"
        Me.lblTimeLeft.Size = New System.Drawing.Size(110, 20)
        Me.lblTimeLeft.TabIndex = 37
        Me.lblTimeLeft.Text = "Time Left:"
        Me.lblTimeLeft.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblTransferRateText
        '
        Appearance23.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance23.BorderColor = System.Drawing.Color.Black
        Appearance23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Appearance23.TextHAlignAsString = "Right"
        Me.lblTransferRateText.Appearance = Appearance23
        Me.lblTransferRateText.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.[Single]
        Me.lblTransferRateText.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransferRateText.Location = New System.Drawing.Point(12, 232)
        Me.lblTransferRateText.Name = "lblTransferRateText"
        Me.lblTransferRateText.Size = New System.Drawing.Size(122, 20)
        Me.lblTransferRateText.TabIndex = 38
        Me.lblTransferRateText.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblTimeLeftText
        '
        Appearance22.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance22.BorderColor = System.Drawing.Color.Black
        Appearance22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Appearance22.TextHAlignAsString = "Right"
        Me.lblTimeLeftText.Appearance = Appearance22
        Me.lblTimeLeftText.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.[Single]
        Me.lblTimeLeftText.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeLeftText.Location = New System.Drawing.Point(201, 232)
        Me.lblTimeLeftText.Name = "lblTimeLeftText"
        Me.lblTimeLeftText.Size = New System.Drawing.Size(122, 20)
        Me.lblTimeLeftText.TabIndex = 39
        Me.lblTimeLeftText.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UpdateWorker
        '
        Me.UpdateWorker.WorkerSupportsCancellation = True
        '
        'pnlUpgrade
        '
        Me.pnlUpgrade.BackgroundImage = My.Resources.Resources.PanelBox2
        Me.pnlUpgrade.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlUpgrade.Controls.Add(Me.btnNo)
        Me.pnlUpgrade.Controls.Add(Me.btnYes)
        Me.pnlUpgrade.Controls.Add(Me.pnlUpgrade2)
        Me.pnlUpgrade.Location = New System.Drawing.Point(11, 9)
        Me.pnlUpgrade.Name = "pnlUpgrade"
        Me.pnlUpgrade.Size = New System.Drawing.Size(315, 304)
        Me.pnlUpgrade.TabIndex = 40
        Me.pnlUpgrade.Visible = False
        '
        'btnNo
        '
        Me.btnNo.AcceptsFocus = False
        Appearance19.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance19.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalReflex
        Appearance19.BorderColor = System.Drawing.Color.Black
        Appearance19.ForeColor = System.Drawing.Color.White
        Me.btnNo.Appearance = Appearance19
        Me.btnNo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007Button
        Me.btnNo.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance20.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnNo.HotTrackAppearance = Appearance20
        Me.btnNo.Location = New System.Drawing.Point(10, 246)
        Me.btnNo.Name = "btnNo"
        Appearance25.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnNo.PressedAppearance = Appearance25
        Me.btnNo.Size = New System.Drawing.Size(294, 35)
        Me.btnNo.TabIndex = 45
        Me.btnNo.Text = "No thanks, just check for updates."
        Me.btnNo.UseAppStyling = False
        Me.btnNo.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnNo.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnYes
        '
        Me.btnYes.AcceptsFocus = False
        Appearance26.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance26.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalReflex
        Appearance26.BorderColor = System.Drawing.Color.Black
        Appearance26.ForeColor = System.Drawing.Color.White
        Me.btnYes.Appearance = Appearance26
        Me.btnYes.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007Button
        Me.btnYes.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnYes.HotTrackAppearance = Appearance15
        Me.btnYes.Location = New System.Drawing.Point(10, 194)
        Me.btnYes.Name = "btnYes"
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnYes.PressedAppearance = Appearance16
        Me.btnYes.Size = New System.Drawing.Size(294, 35)
        Me.btnYes.TabIndex = 44
        Me.btnYes.Text = "Yes, I'd like to know more."
        Me.btnYes.UseAppStyling = False
        Me.btnYes.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnYes.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'pnlUpgrade2
        '
        Me.pnlUpgrade2.BackgroundImage = My.Resources.Resources.PanelBox
        Me.pnlUpgrade2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlUpgrade2.Controls.Add(Me.lblUpgradeHeader)
        Me.pnlUpgrade2.Controls.Add(Me.lblUpgradeBody)
        Me.pnlUpgrade2.Location = New System.Drawing.Point(10, 14)
        Me.pnlUpgrade2.Name = "pnlUpgrade2"
        Me.pnlUpgrade2.Size = New System.Drawing.Size(294, 159)
        Me.pnlUpgrade2.TabIndex = 43
        '
        'lblUpgradeHeader
        '
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblUpgradeHeader.Appearance = Appearance1
        Me.lblUpgradeHeader.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpgradeHeader.Location = New System.Drawing.Point(12, 17)
        Me.lblUpgradeHeader.Name = "lblUpgradeHeader"
        Me.lblUpgradeHeader.Size = New System.Drawing.Size(294, 18)
        Me.lblUpgradeHeader.TabIndex = 42
        Me.lblUpgradeHeader.Text = "EzMigration {0} is now available!"
        Me.lblUpgradeHeader.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblUpgradeBody
        '
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Appearance3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblUpgradeBody.Appearance = Appearance3
        Me.lblUpgradeBody.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpgradeBody.Location = New System.Drawing.Point(15, 55)
        Me.lblUpgradeBody.Name = "lblUpgradeBody"
        Me.lblUpgradeBody.Size = New System.Drawing.Size(283, 85)
        Me.lblUpgradeBody.TabIndex = 40
        Me.lblUpgradeBody.Text = "A new version of EzMigration is available. This version adds exciting new feature" & _
            "s to make the migration of your data easier than ever. Would you like to know mo" & _
            "re?"
        Me.lblUpgradeBody.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UpdateForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.PanelBox
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(334, 321)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlUpgrade)
        Me.Controls.Add(Me.lblTimeLeftText)
        Me.Controls.Add(Me.lblTransferRateText)
        Me.Controls.Add(Me.lblTimeLeft)
        Me.Controls.Add(Me.lblTransferRate)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnInstallUpdates)
        Me.Controls.Add(Me.grpUpdates)
        Me.Controls.Add(Me.pbProgress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.EzMigrationIcon
        Me.Name = "UpdateForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EzMigration Updates"
        CType(Me.grpUpdates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpUpdates.ResumeLayout(False)
        Me.pnlUpdates.ResumeLayout(False)
        Me.pnlUpgrade.ResumeLayout(False)
        Me.pnlUpgrade2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbProgress As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents grpUpdates As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnInstallUpdates As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblTransferRate As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblTimeLeft As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblTransferRateText As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblTimeLeftText As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents pnlUpdates As System.Windows.Forms.Panel
    Friend WithEvents lblUpdate0 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UpdateWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents pnlUpgrade As System.Windows.Forms.Panel
    Friend WithEvents lblUpgradeBody As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblUpgradeHeader As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents pnlUpgrade2 As System.Windows.Forms.Panel
    Friend WithEvents btnNo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnYes As Infragistics.Win.Misc.UltraButton
End Class
