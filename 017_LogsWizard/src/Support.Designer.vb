<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Support
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tmrProgress As System.Windows.Forms.Timer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents PanelLogSupport As System.Windows.Forms.Panel
    Friend WithEvents lblFormHeader As System.Windows.Forms.Label
    Friend WithEvents Logs_CollectData As System.Windows.Forms.Panel
    Friend WithEvents InvalidEmail As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtProblemDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents lblRequiredFieldIndicator As System.Windows.Forms.Label
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents lblPhoneNumber As System.Windows.Forms.Label
    Friend WithEvents txtEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblEmailAddress As System.Windows.Forms.Label
    Friend WithEvents LogsProgressPanel As System.Windows.Forms.Panel
    Friend WithEvents SendLogProgressBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents lblStatusUpdate As System.Windows.Forms.Label
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PanelCollectingData As System.Windows.Forms.Panel
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents SendLogProgressBar1 As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Support))
        Me.tmrProgress = New System.Windows.Forms.Timer(Me.components)
        Me.frmLogSupport_ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.PanelLogSupport = New System.Windows.Forms.Panel
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton
        Me.btnOK = New Infragistics.Win.Misc.UltraButton
        Me.lblFormHeader = New System.Windows.Forms.Label
        Me.Logs_CollectData = New System.Windows.Forms.Panel
        Me.InvalidPhoneNumber = New System.Windows.Forms.Label
        Me.InvalidFirstName = New System.Windows.Forms.Label
        Me.InvalidLastName = New System.Windows.Forms.Label
        Me.InvalidEmail = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtProblemDescription = New System.Windows.Forms.TextBox
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.lblRequiredFieldIndicator = New System.Windows.Forms.Label
        Me.lblFirstName = New System.Windows.Forms.Label
        Me.lblLastName = New System.Windows.Forms.Label
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.lblPhoneNumber = New System.Windows.Forms.Label
        Me.txtEmailAddress = New System.Windows.Forms.TextBox
        Me.txtPhoneNumber = New System.Windows.Forms.TextBox
        Me.lblEmailAddress = New System.Windows.Forms.Label
        Me.LogsProgressPanel = New System.Windows.Forms.Panel
        Me.SendLogProgressBar = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.lblStatusUpdate = New System.Windows.Forms.Label
        Me.PanelCollectingData = New System.Windows.Forms.Panel
        Me.LabelStatus = New System.Windows.Forms.Label
        Me.SendLogProgressBar1 = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        CType(Me.frmLogSupport_ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLogSupport.SuspendLayout()
        Me.Logs_CollectData.SuspendLayout()
        Me.LogsProgressPanel.SuspendLayout()
        Me.PanelCollectingData.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrProgress
        '
        Me.tmrProgress.Interval = 1000
        '
        'frmLogSupport_ErrorProvider
        '
        Me.frmLogSupport_ErrorProvider.ContainerControl = Me
        '
        'PanelLogSupport
        '
        Me.PanelLogSupport.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelLogSupport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelLogSupport.Controls.Add(Me.btnCancel)
        Me.PanelLogSupport.Controls.Add(Me.btnOK)
        Me.PanelLogSupport.Controls.Add(Me.lblFormHeader)
        Me.PanelLogSupport.Controls.Add(Me.Logs_CollectData)
        Me.PanelLogSupport.Controls.Add(Me.LogsProgressPanel)
        Me.PanelLogSupport.Location = New System.Drawing.Point(0, 0)
        Me.PanelLogSupport.Name = "PanelLogSupport"
        Me.PanelLogSupport.Size = New System.Drawing.Size(599, 426)
        Me.PanelLogSupport.TabIndex = 157
        '
        'btnCancel
        '
        Appearance1.BackColor = System.Drawing.Color.Cyan
        Me.btnCancel.Appearance = Appearance1
        Me.btnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        Me.btnCancel.Location = New System.Drawing.Point(389, 390)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 27)
        Me.btnCancel.TabIndex = 166
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Appearance2.BackColor = System.Drawing.Color.Cyan
        Me.btnOK.Appearance = Appearance2
        Me.btnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        Me.btnOK.Location = New System.Drawing.Point(144, 390)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 27)
        Me.btnOK.TabIndex = 165
        Me.btnOK.Text = "Submit"
        '
        'lblFormHeader
        '
        Me.lblFormHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblFormHeader.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormHeader.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblFormHeader.Location = New System.Drawing.Point(24, 33)
        Me.lblFormHeader.Name = "lblFormHeader"
        Me.lblFormHeader.Size = New System.Drawing.Size(537, 27)
        Me.lblFormHeader.TabIndex = 159
        Me.lblFormHeader.Text = "Complete the form and click Submit to Continue"
        Me.lblFormHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Logs_CollectData
        '
        Me.Logs_CollectData.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Logs_CollectData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Logs_CollectData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Logs_CollectData.Controls.Add(Me.InvalidPhoneNumber)
        Me.Logs_CollectData.Controls.Add(Me.InvalidFirstName)
        Me.Logs_CollectData.Controls.Add(Me.InvalidLastName)
        Me.Logs_CollectData.Controls.Add(Me.InvalidEmail)
        Me.Logs_CollectData.Controls.Add(Me.Label31)
        Me.Logs_CollectData.Controls.Add(Me.txtProblemDescription)
        Me.Logs_CollectData.Controls.Add(Me.txtFirstName)
        Me.Logs_CollectData.Controls.Add(Me.lblRequiredFieldIndicator)
        Me.Logs_CollectData.Controls.Add(Me.lblFirstName)
        Me.Logs_CollectData.Controls.Add(Me.lblLastName)
        Me.Logs_CollectData.Controls.Add(Me.txtLastName)
        Me.Logs_CollectData.Controls.Add(Me.lblPhoneNumber)
        Me.Logs_CollectData.Controls.Add(Me.txtEmailAddress)
        Me.Logs_CollectData.Controls.Add(Me.txtPhoneNumber)
        Me.Logs_CollectData.Controls.Add(Me.lblEmailAddress)
        Me.Logs_CollectData.Location = New System.Drawing.Point(21, 64)
        Me.Logs_CollectData.Name = "Logs_CollectData"
        Me.Logs_CollectData.Size = New System.Drawing.Size(564, 296)
        Me.Logs_CollectData.TabIndex = 162
        '
        'InvalidPhoneNumber
        '
        Me.InvalidPhoneNumber.AutoSize = True
        Me.InvalidPhoneNumber.BackColor = System.Drawing.Color.Transparent
        Me.InvalidPhoneNumber.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvalidPhoneNumber.ForeColor = System.Drawing.Color.Red
        Me.InvalidPhoneNumber.Location = New System.Drawing.Point(265, 90)
        Me.InvalidPhoneNumber.Name = "InvalidPhoneNumber"
        Me.InvalidPhoneNumber.Size = New System.Drawing.Size(18, 17)
        Me.InvalidPhoneNumber.TabIndex = 165
        Me.InvalidPhoneNumber.Text = "*"
        Me.InvalidPhoneNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InvalidFirstName
        '
        Me.InvalidFirstName.AutoSize = True
        Me.InvalidFirstName.BackColor = System.Drawing.Color.Transparent
        Me.InvalidFirstName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvalidFirstName.ForeColor = System.Drawing.Color.Red
        Me.InvalidFirstName.Location = New System.Drawing.Point(265, 43)
        Me.InvalidFirstName.Name = "InvalidFirstName"
        Me.InvalidFirstName.Size = New System.Drawing.Size(18, 17)
        Me.InvalidFirstName.TabIndex = 164
        Me.InvalidFirstName.Text = "*"
        Me.InvalidFirstName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InvalidLastName
        '
        Me.InvalidLastName.AutoSize = True
        Me.InvalidLastName.BackColor = System.Drawing.Color.Transparent
        Me.InvalidLastName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvalidLastName.ForeColor = System.Drawing.Color.Red
        Me.InvalidLastName.Location = New System.Drawing.Point(536, 43)
        Me.InvalidLastName.Name = "InvalidLastName"
        Me.InvalidLastName.Size = New System.Drawing.Size(18, 17)
        Me.InvalidLastName.TabIndex = 163
        Me.InvalidLastName.Text = "*"
        Me.InvalidLastName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InvalidEmail
        '
        Me.InvalidEmail.AutoSize = True
        Me.InvalidEmail.BackColor = System.Drawing.Color.Transparent
        Me.InvalidEmail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvalidEmail.ForeColor = System.Drawing.Color.Red
        Me.InvalidEmail.Location = New System.Drawing.Point(536, 90)
        Me.InvalidEmail.Name = "InvalidEmail"
        Me.InvalidEmail.Size = New System.Drawing.Size(18, 17)
        Me.InvalidEmail.TabIndex = 162
        Me.InvalidEmail.Text = "*"
        Me.InvalidEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label31.Location = New System.Drawing.Point(18, 117)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(497, 26)
        Me.Label31.TabIndex = 161
        Me.Label31.Text = "Type here a brief description of the problem"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtProblemDescription
        '
        Me.txtProblemDescription.Location = New System.Drawing.Point(20, 147)
        Me.txtProblemDescription.Multiline = True
        Me.txtProblemDescription.Name = "txtProblemDescription"
        Me.txtProblemDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtProblemDescription.Size = New System.Drawing.Size(502, 121)
        Me.txtProblemDescription.TabIndex = 159
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(22, 36)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(240, 22)
        Me.txtFirstName.TabIndex = 151
        '
        'lblRequiredFieldIndicator
        '
        Me.lblRequiredFieldIndicator.BackColor = System.Drawing.Color.Transparent
        Me.lblRequiredFieldIndicator.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRequiredFieldIndicator.ForeColor = System.Drawing.Color.Red
        Me.lblRequiredFieldIndicator.Location = New System.Drawing.Point(19, 271)
        Me.lblRequiredFieldIndicator.Name = "lblRequiredFieldIndicator"
        Me.lblRequiredFieldIndicator.Size = New System.Drawing.Size(187, 17)
        Me.lblRequiredFieldIndicator.TabIndex = 160
        Me.lblRequiredFieldIndicator.Text = "* = Required Field"
        Me.lblRequiredFieldIndicator.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFirstName
        '
        Me.lblFirstName.BackColor = System.Drawing.Color.Transparent
        Me.lblFirstName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstName.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblFirstName.Location = New System.Drawing.Point(18, 18)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(112, 14)
        Me.lblFirstName.TabIndex = 150
        Me.lblFirstName.Text = "First Name:"
        Me.lblFirstName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLastName
        '
        Me.lblLastName.BackColor = System.Drawing.Color.Transparent
        Me.lblLastName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastName.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblLastName.Location = New System.Drawing.Point(289, 17)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(112, 14)
        Me.lblLastName.TabIndex = 152
        Me.lblLastName.Text = "Last Name:"
        Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(290, 39)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(240, 22)
        Me.txtLastName.TabIndex = 153
        '
        'lblPhoneNumber
        '
        Me.lblPhoneNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblPhoneNumber.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhoneNumber.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblPhoneNumber.Location = New System.Drawing.Point(19, 68)
        Me.lblPhoneNumber.Name = "lblPhoneNumber"
        Me.lblPhoneNumber.Size = New System.Drawing.Size(137, 15)
        Me.lblPhoneNumber.TabIndex = 154
        Me.lblPhoneNumber.Text = "Phone Number:"
        Me.lblPhoneNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.Location = New System.Drawing.Point(290, 87)
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.Size = New System.Drawing.Size(240, 22)
        Me.txtEmailAddress.TabIndex = 157
        '
        'txtPhoneNumber
        '
        Me.txtPhoneNumber.Location = New System.Drawing.Point(22, 88)
        Me.txtPhoneNumber.Name = "txtPhoneNumber"
        Me.txtPhoneNumber.Size = New System.Drawing.Size(240, 22)
        Me.txtPhoneNumber.TabIndex = 155
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblEmailAddress.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailAddress.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblEmailAddress.Location = New System.Drawing.Point(288, 68)
        Me.lblEmailAddress.Name = "lblEmailAddress"
        Me.lblEmailAddress.Size = New System.Drawing.Size(134, 14)
        Me.lblEmailAddress.TabIndex = 156
        Me.lblEmailAddress.Text = "Email Address:"
        Me.lblEmailAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LogsProgressPanel
        '
        Me.LogsProgressPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LogsProgressPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LogsProgressPanel.Controls.Add(Me.SendLogProgressBar)
        Me.LogsProgressPanel.Controls.Add(Me.lblStatusUpdate)
        Me.LogsProgressPanel.Location = New System.Drawing.Point(21, 64)
        Me.LogsProgressPanel.Name = "LogsProgressPanel"
        Me.LogsProgressPanel.Size = New System.Drawing.Size(565, 296)
        Me.LogsProgressPanel.TabIndex = 164
        '
        'SendLogProgressBar
        '
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Verdana"
        Me.SendLogProgressBar.Appearance = Appearance3
        Me.SendLogProgressBar.BorderStyle = Infragistics.Win.UIElementBorderStyle.SolidZero
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop50
        Me.SendLogProgressBar.FillAppearance = Appearance4
        Me.SendLogProgressBar.Location = New System.Drawing.Point(53, 182)
        Me.SendLogProgressBar.Name = "SendLogProgressBar"
        Me.SendLogProgressBar.Size = New System.Drawing.Size(483, 27)
        Me.SendLogProgressBar.Step = 1
        Me.SendLogProgressBar.Style = Infragistics.Win.UltraWinProgressBar.ProgressBarStyle.AutoSize
        Me.SendLogProgressBar.TabIndex = 150
        Me.SendLogProgressBar.Text = "[Formatted]"
        Me.SendLogProgressBar.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblStatusUpdate
        '
        Me.lblStatusUpdate.BackColor = System.Drawing.Color.Transparent
        Me.lblStatusUpdate.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusUpdate.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblStatusUpdate.Location = New System.Drawing.Point(77, 57)
        Me.lblStatusUpdate.Name = "lblStatusUpdate"
        Me.lblStatusUpdate.Size = New System.Drawing.Size(384, 21)
        Me.lblStatusUpdate.TabIndex = 39
        Me.lblStatusUpdate.Text = "Starting..."
        Me.lblStatusUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelCollectingData
        '
        Me.PanelCollectingData.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelCollectingData.Controls.Add(Me.LabelStatus)
        Me.PanelCollectingData.Controls.Add(Me.SendLogProgressBar1)
        Me.PanelCollectingData.Location = New System.Drawing.Point(0, 0)
        Me.PanelCollectingData.Name = "PanelCollectingData"
        Me.PanelCollectingData.Size = New System.Drawing.Size(599, 440)
        Me.PanelCollectingData.TabIndex = 160
        '
        'LabelStatus
        '
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatus.ForeColor = System.Drawing.Color.Navy
        Me.LabelStatus.Location = New System.Drawing.Point(43, 133)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(261, 20)
        Me.LabelStatus.TabIndex = 148
        Me.LabelStatus.Text = "Collecting Data.....Please wait"
        '
        'SendLogProgressBar1
        '
        Appearance5.BackColor = System.Drawing.Color.White
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Verdana"
        Me.SendLogProgressBar1.Appearance = Appearance5
        Me.SendLogProgressBar1.BorderStyle = Infragistics.Win.UIElementBorderStyle.SolidZero
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop50
        Me.SendLogProgressBar1.FillAppearance = Appearance6
        Me.SendLogProgressBar1.Location = New System.Drawing.Point(42, 178)
        Me.SendLogProgressBar1.Name = "SendLogProgressBar1"
        Me.SendLogProgressBar1.Size = New System.Drawing.Size(548, 26)
        Me.SendLogProgressBar1.Step = 1
        Me.SendLogProgressBar1.Style = Infragistics.Win.UltraWinProgressBar.ProgressBarStyle.AutoSize
        Me.SendLogProgressBar1.TabIndex = 12
        Me.SendLogProgressBar1.Text = "[Formatted]"
        Me.SendLogProgressBar1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Support
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(597, 425)
        Me.Controls.Add(Me.PanelLogSupport)
        Me.Controls.Add(Me.PanelCollectingData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Support"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Send Logs to SOLROTIA Support"
        CType(Me.frmLogSupport_ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLogSupport.ResumeLayout(False)
        Me.Logs_CollectData.ResumeLayout(False)
        Me.Logs_CollectData.PerformLayout()
        Me.LogsProgressPanel.ResumeLayout(False)
        Me.PanelCollectingData.ResumeLayout(False)
        Me.PanelCollectingData.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents InvalidFirstName As System.Windows.Forms.Label
    Friend WithEvents InvalidLastName As System.Windows.Forms.Label
    Friend WithEvents InvalidPhoneNumber As System.Windows.Forms.Label
    Friend WithEvents frmLogSupport_ErrorProvider As System.Windows.Forms.ErrorProvider

End Class
