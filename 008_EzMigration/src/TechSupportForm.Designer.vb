<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TechSupportForm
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
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TechSupportForm))
        Me.pnlTitle = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.picBar = New System.Windows.Forms.PictureBox
        Me.lblFormHeader = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblLastName = New System.Windows.Forms.Label
        Me.lblFirstName = New System.Windows.Forms.Label
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.txtEmailAddress = New System.Windows.Forms.TextBox
        Me.lblEmailAddress = New System.Windows.Forms.Label
        Me.lnkWhyRegister = New System.Windows.Forms.LinkLabel
        Me.ttTechSupport = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnOK = New Infragistics.Win.Misc.UltraButton
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton
        Me.InvalidFirstName = New System.Windows.Forms.Label
        Me.InvalidLastName = New System.Windows.Forms.Label
        Me.InvalidEmail = New System.Windows.Forms.Label
        Me.PanelCustomerID = New System.Windows.Forms.Panel
        Me.RegNowOrderID = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TBOrderID = New System.Windows.Forms.TextBox
        Me.pnlTitle.SuspendLayout()
        CType(Me.picBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCustomerID.SuspendLayout()
        CType(Me.RegNowOrderID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.BackColor = System.Drawing.Color.Transparent
        Me.pnlTitle.BackgroundImage = CType(resources.GetObject("pnlTitle.BackgroundImage"), System.Drawing.Image)
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.Controls.Add(Me.picBar)
        Me.pnlTitle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(429, 31)
        Me.pnlTitle.TabIndex = 38
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(11, 0)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(416, 30)
        Me.lblTitle.TabIndex = 7
        Me.lblTitle.Text = "Thank you for choosing EzMigration."
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picBar
        '
        Me.picBar.Image = CType(resources.GetObject("picBar.Image"), System.Drawing.Image)
        Me.picBar.Location = New System.Drawing.Point(0, 0)
        Me.picBar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picBar.Name = "picBar"
        Me.picBar.Size = New System.Drawing.Size(444, 31)
        Me.picBar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBar.TabIndex = 6
        Me.picBar.TabStop = False
        '
        'lblFormHeader
        '
        Me.lblFormHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblFormHeader.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormHeader.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblFormHeader.Location = New System.Drawing.Point(17, 34)
        Me.lblFormHeader.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFormHeader.Name = "lblFormHeader"
        Me.lblFormHeader.Size = New System.Drawing.Size(383, 52)
        Me.lblFormHeader.TabIndex = 39
        Me.lblFormHeader.Text = "Please register to use EzMigration. Complete the fields below and click OK."
        Me.lblFormHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label1.Location = New System.Drawing.Point(31, 295)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(396, 36)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Northwind Software will not share your information with third parties."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLastName
        '
        Me.lblLastName.BackColor = System.Drawing.Color.Transparent
        Me.lblLastName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastName.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblLastName.Location = New System.Drawing.Point(17, 159)
        Me.lblLastName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(149, 30)
        Me.lblLastName.TabIndex = 42
        Me.lblLastName.Text = "Last Name:"
        Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFirstName
        '
        Me.lblFirstName.BackColor = System.Drawing.Color.Transparent
        Me.lblFirstName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstName.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblFirstName.Location = New System.Drawing.Point(17, 124)
        Me.lblFirstName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(149, 30)
        Me.lblFirstName.TabIndex = 41
        Me.lblFirstName.Text = "First Name:"
        Me.lblFirstName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLastName
        '
        Me.txtLastName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastName.Location = New System.Drawing.Point(135, 164)
        Me.txtLastName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtLastName.MaxLength = 50
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(264, 22)
        Me.txtLastName.TabIndex = 44
        '
        'txtFirstName
        '
        Me.txtFirstName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstName.Location = New System.Drawing.Point(135, 129)
        Me.txtFirstName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFirstName.MaxLength = 50
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(264, 22)
        Me.txtFirstName.TabIndex = 43
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmailAddress.Location = New System.Drawing.Point(135, 198)
        Me.txtEmailAddress.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEmailAddress.MaxLength = 50
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.Size = New System.Drawing.Size(264, 22)
        Me.txtEmailAddress.TabIndex = 46
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblEmailAddress.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailAddress.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblEmailAddress.Location = New System.Drawing.Point(17, 194)
        Me.lblEmailAddress.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmailAddress.Name = "lblEmailAddress"
        Me.lblEmailAddress.Size = New System.Drawing.Size(149, 30)
        Me.lblEmailAddress.TabIndex = 45
        Me.lblEmailAddress.Text = "Email:"
        Me.lblEmailAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkWhyRegister
        '
        Me.lnkWhyRegister.ActiveLinkColor = System.Drawing.Color.Blue
        Me.lnkWhyRegister.AutoSize = True
        Me.lnkWhyRegister.BackColor = System.Drawing.Color.Transparent
        Me.lnkWhyRegister.Location = New System.Drawing.Point(17, 86)
        Me.lnkWhyRegister.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkWhyRegister.Name = "lnkWhyRegister"
        Me.lnkWhyRegister.Size = New System.Drawing.Size(175, 17)
        Me.lnkWhyRegister.TabIndex = 51
        Me.lnkWhyRegister.TabStop = True
        Me.lnkWhyRegister.Text = "Why do I need to register?"
        Me.lnkWhyRegister.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'btnOK
        '
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Appearance8.BackColorDisabled = System.Drawing.Color.Gray
        Me.btnOK.Appearance = Appearance8
        Me.btnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.btnOK.Enabled = False
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(135, 270)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(96, 36)
        Me.btnOK.TabIndex = 53
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Appearance9.BackColorDisabled = System.Drawing.Color.Green
        Me.btnCancel.Appearance = Appearance9
        Me.btnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(295, 270)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 36)
        Me.btnCancel.TabIndex = 54
        Me.btnCancel.Text = "Cancel"
        '
        'InvalidFirstName
        '
        Me.InvalidFirstName.AutoSize = True
        Me.InvalidFirstName.BackColor = System.Drawing.Color.Transparent
        Me.InvalidFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvalidFirstName.ForeColor = System.Drawing.Color.Red
        Me.InvalidFirstName.Location = New System.Drawing.Point(408, 133)
        Me.InvalidFirstName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.InvalidFirstName.Name = "InvalidFirstName"
        Me.InvalidFirstName.Size = New System.Drawing.Size(14, 17)
        Me.InvalidFirstName.TabIndex = 55
        Me.InvalidFirstName.Text = "*"
        '
        'InvalidLastName
        '
        Me.InvalidLastName.AutoSize = True
        Me.InvalidLastName.BackColor = System.Drawing.Color.Transparent
        Me.InvalidLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvalidLastName.ForeColor = System.Drawing.Color.Red
        Me.InvalidLastName.Location = New System.Drawing.Point(408, 167)
        Me.InvalidLastName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.InvalidLastName.Name = "InvalidLastName"
        Me.InvalidLastName.Size = New System.Drawing.Size(14, 17)
        Me.InvalidLastName.TabIndex = 56
        Me.InvalidLastName.Text = "*"
        '
        'InvalidEmail
        '
        Me.InvalidEmail.AutoSize = True
        Me.InvalidEmail.BackColor = System.Drawing.Color.Transparent
        Me.InvalidEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvalidEmail.ForeColor = System.Drawing.Color.Red
        Me.InvalidEmail.Location = New System.Drawing.Point(408, 198)
        Me.InvalidEmail.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.InvalidEmail.Name = "InvalidEmail"
        Me.InvalidEmail.Size = New System.Drawing.Size(14, 17)
        Me.InvalidEmail.TabIndex = 57
        Me.InvalidEmail.Text = "*"
        '
        'PanelCustomerID
        '
        Me.PanelCustomerID.BackColor = System.Drawing.Color.Transparent
        Me.PanelCustomerID.Controls.Add(Me.RegNowOrderID)
        Me.PanelCustomerID.Controls.Add(Me.Label3)
        Me.PanelCustomerID.Controls.Add(Me.TBOrderID)
        Me.PanelCustomerID.Location = New System.Drawing.Point(14, 227)
        Me.PanelCustomerID.Name = "PanelCustomerID"
        Me.PanelCustomerID.Size = New System.Drawing.Size(385, 36)
        Me.PanelCustomerID.TabIndex = 63
        '
        'RegNowOrderID
        '
        Me.RegNowOrderID.Image = CType(resources.GetObject("RegNowOrderID.Image"), System.Drawing.Image)
        Me.RegNowOrderID.Location = New System.Drawing.Point(353, 3)
        Me.RegNowOrderID.Name = "RegNowOrderID"
        Me.RegNowOrderID.Size = New System.Drawing.Size(29, 30)
        Me.RegNowOrderID.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.RegNowOrderID.TabIndex = 62
        Me.RegNowOrderID.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label3.Location = New System.Drawing.Point(3, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 24)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "Order ID:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TBOrderID
        '
        Me.TBOrderID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBOrderID.Location = New System.Drawing.Point(121, 5)
        Me.TBOrderID.MaxLength = 50
        Me.TBOrderID.Name = "TBOrderID"
        Me.TBOrderID.Size = New System.Drawing.Size(208, 22)
        Me.TBOrderID.TabIndex = 59
        '
        'TechSupportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.PanelBox
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(429, 325)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelCustomerID)
        Me.Controls.Add(Me.InvalidEmail)
        Me.Controls.Add(Me.InvalidLastName)
        Me.Controls.Add(Me.InvalidFirstName)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lnkWhyRegister)
        Me.Controls.Add(Me.txtEmailAddress)
        Me.Controls.Add(Me.lblEmailAddress)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.lblLastName)
        Me.Controls.Add(Me.lblFirstName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblFormHeader)
        Me.Controls.Add(Me.pnlTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "TechSupportForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlTitle.ResumeLayout(False)
        CType(Me.picBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCustomerID.ResumeLayout(False)
        Me.PanelCustomerID.PerformLayout()
        CType(Me.RegNowOrderID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTitle As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents picBar As System.Windows.Forms.PictureBox
    Friend WithEvents lblFormHeader As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblEmailAddress As System.Windows.Forms.Label
    Friend WithEvents lnkWhyRegister As System.Windows.Forms.LinkLabel
    Friend WithEvents ttTechSupport As System.Windows.Forms.ToolTip
    Friend WithEvents btnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents InvalidFirstName As System.Windows.Forms.Label
    Friend WithEvents InvalidLastName As System.Windows.Forms.Label
    Friend WithEvents InvalidEmail As System.Windows.Forms.Label
    Friend WithEvents PanelCustomerID As System.Windows.Forms.Panel
    Friend WithEvents RegNowOrderID As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TBOrderID As System.Windows.Forms.TextBox

End Class
