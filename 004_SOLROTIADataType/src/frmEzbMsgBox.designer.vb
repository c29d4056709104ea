Namespace Global.EzMsgBox

Partial Class frmEzbMsgBox
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnNo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnYes As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnNoToAll As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnYesToAll As Infragistics.Win.Misc.UltraButton

    'Form "overrides" dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlMsgBoxTitle As System.Windows.Forms.Panel
    Friend WithEvents picCloseButton As System.Windows.Forms.PictureBox
    Friend WithEvents picMsgBoxTitle As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlMsgBoxBg As System.Windows.Forms.Panel
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblCountdown As System.Windows.Forms.Label
    Friend WithEvents msgBoxTimer As System.Windows.Forms.Timer

  Friend WithEvents btnNever_On As System.Windows.Forms.PictureBox
  Friend WithEvents btnNever_Off As System.Windows.Forms.PictureBox
  Friend WithEvents btnLater_On As System.Windows.Forms.PictureBox
  Friend WithEvents btnLater_Off As System.Windows.Forms.PictureBox
  Friend WithEvents btnNow_On As System.Windows.Forms.PictureBox
  Friend WithEvents btnNow_Off As System.Windows.Forms.PictureBox
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEzbMsgBox))
    Me.pnlMsgBoxTitle = New System.Windows.Forms.Panel
    Me.lblTitle = New System.Windows.Forms.Label
    Me.picCloseButton = New System.Windows.Forms.PictureBox
    Me.picMsgBoxTitle = New System.Windows.Forms.PictureBox
    Me.pnlMsgBoxBg = New System.Windows.Forms.Panel
    Me.btnYesToAll = New Infragistics.Win.Misc.UltraButton
    Me.BtnNo = New Infragistics.Win.Misc.UltraButton
    Me.lblMessage = New System.Windows.Forms.Label
    Me.btnNoToAll = New Infragistics.Win.Misc.UltraButton
    Me.lblCountdown = New System.Windows.Forms.Label
    Me.btnYes = New Infragistics.Win.Misc.UltraButton
    Me.btnCancel = New Infragistics.Win.Misc.UltraButton
    Me.btnOK = New Infragistics.Win.Misc.UltraButton
    Me.btnNow_Off = New System.Windows.Forms.PictureBox
    Me.btnNow_On = New System.Windows.Forms.PictureBox
    Me.btnLater_On = New System.Windows.Forms.PictureBox
    Me.btnLater_Off = New System.Windows.Forms.PictureBox
    Me.btnNever_Off = New System.Windows.Forms.PictureBox
    Me.btnNever_On = New System.Windows.Forms.PictureBox
    Me.pnlMsgBoxTitle.SuspendLayout()
    CType(Me.picCloseButton, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.picMsgBoxTitle, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnlMsgBoxBg.SuspendLayout()
    CType(Me.btnNow_Off, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.btnNow_On, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.btnLater_On, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.btnLater_Off, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.btnNever_Off, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.btnNever_On, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'pnlMsgBoxTitle
    '
    Me.pnlMsgBoxTitle.BackColor = System.Drawing.Color.Transparent
    Me.pnlMsgBoxTitle.BackgroundImage = CType(resources.GetObject("pnlMsgBoxTitle.BackgroundImage"), System.Drawing.Image)
    Me.pnlMsgBoxTitle.Controls.Add(Me.lblTitle)
    Me.pnlMsgBoxTitle.Controls.Add(Me.picCloseButton)
    Me.pnlMsgBoxTitle.Controls.Add(Me.picMsgBoxTitle)
    Me.pnlMsgBoxTitle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.pnlMsgBoxTitle.Location = New System.Drawing.Point(0, 0)
    Me.pnlMsgBoxTitle.Name = "pnlMsgBoxTitle"
    Me.pnlMsgBoxTitle.Size = New System.Drawing.Size(375, 25)
    Me.pnlMsgBoxTitle.TabIndex = 5
    '
    'lblTitle
    '
    Me.lblTitle.BackColor = System.Drawing.Color.Transparent
    Me.lblTitle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTitle.ForeColor = System.Drawing.Color.White
    Me.lblTitle.Location = New System.Drawing.Point(8, 0)
    Me.lblTitle.Name = "lblTitle"
    Me.lblTitle.Size = New System.Drawing.Size(328, 24)
    Me.lblTitle.TabIndex = 7
    Me.lblTitle.Text = "EzBackup Application"
    Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'picCloseButton
    '
    Me.picCloseButton.BackColor = System.Drawing.Color.Transparent
    Me.picCloseButton.Image = CType(resources.GetObject("picCloseButton.Image"), System.Drawing.Image)
    Me.picCloseButton.Location = New System.Drawing.Point(345, 2)
    Me.picCloseButton.Name = "picCloseButton"
    Me.picCloseButton.Size = New System.Drawing.Size(20, 20)
    Me.picCloseButton.TabIndex = 6
    Me.picCloseButton.TabStop = False
    '
    'picMsgBoxTitle
    '
    Me.picMsgBoxTitle.Image = CType(resources.GetObject("picMsgBoxTitle.Image"), System.Drawing.Image)
    Me.picMsgBoxTitle.Location = New System.Drawing.Point(0, 0)
    Me.picMsgBoxTitle.Name = "picMsgBoxTitle"
    Me.picMsgBoxTitle.Size = New System.Drawing.Size(370, 25)
    Me.picMsgBoxTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picMsgBoxTitle.TabIndex = 5
    Me.picMsgBoxTitle.TabStop = False
    '
    'pnlMsgBoxBg
    '
    Me.pnlMsgBoxBg.BackColor = System.Drawing.Color.Transparent
    Me.pnlMsgBoxBg.Controls.Add(Me.btnYesToAll)
    Me.pnlMsgBoxBg.Controls.Add(Me.BtnNo)
    Me.pnlMsgBoxBg.Controls.Add(Me.btnNoToAll)
    Me.pnlMsgBoxBg.Controls.Add(Me.btnYes)
    Me.pnlMsgBoxBg.Controls.Add(Me.btnCancel)
    Me.pnlMsgBoxBg.Controls.Add(Me.btnOK)
    Me.pnlMsgBoxBg.Controls.Add(Me.btnNow_Off)
    Me.pnlMsgBoxBg.Controls.Add(Me.btnNow_On)
    Me.pnlMsgBoxBg.Controls.Add(Me.btnLater_On)
    Me.pnlMsgBoxBg.Controls.Add(Me.btnLater_Off)
    Me.pnlMsgBoxBg.Controls.Add(Me.btnNever_Off)
    Me.pnlMsgBoxBg.Controls.Add(Me.btnNever_On)
    Me.pnlMsgBoxBg.Controls.Add(Me.lblMessage)
    Me.pnlMsgBoxBg.Controls.Add(Me.lblCountdown)
    Me.pnlMsgBoxBg.Location = New System.Drawing.Point(0, 25)
    Me.pnlMsgBoxBg.Name = "pnlMsgBoxBg"
    Me.pnlMsgBoxBg.Size = New System.Drawing.Size(372, 80)
    Me.pnlMsgBoxBg.TabIndex = 6
    '
    'btnYesToAll
    '
    Me.btnYesToAll.AcceptsFocus = False
    Me.btnYesToAll.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
    Me.btnYesToAll.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.btnYesToAll.Location = New System.Drawing.Point(154, 43)
    Me.btnYesToAll.Name = "btnYesToAll"
    Me.btnYesToAll.Size = New System.Drawing.Size(85, 34)
    Me.btnYesToAll.TabIndex = 34
    Me.btnYesToAll.Text = "Yes to All"
    Me.btnYesToAll.Visible = False
    '
    'BtnNo
    '
    Me.BtnNo.AcceptsFocus = False
    Me.BtnNo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
    Me.BtnNo.DialogResult = System.Windows.Forms.DialogResult.No
    Me.BtnNo.Location = New System.Drawing.Point(154, 43)
    Me.BtnNo.Name = "BtnNo"
    Me.BtnNo.Size = New System.Drawing.Size(85, 34)
    Me.BtnNo.TabIndex = 32
    Me.BtnNo.Text = "NO"
    Me.BtnNo.Visible = False
    '
    'lblMessage
    '
    Me.lblMessage.BackColor = System.Drawing.Color.Transparent
    Me.lblMessage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblMessage.ForeColor = System.Drawing.Color.MidnightBlue
    Me.lblMessage.Location = New System.Drawing.Point(3, 3)
    Me.lblMessage.Name = "lblMessage"
    Me.lblMessage.Size = New System.Drawing.Size(364, 28)
    Me.lblMessage.TabIndex = 5
    Me.lblMessage.Text = "aaaaaaaaaaaaaaaa"
    Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'btnNoToAll
    '
    Me.btnNoToAll.AcceptsFocus = False
    Me.btnNoToAll.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
    Me.btnNoToAll.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnNoToAll.Location = New System.Drawing.Point(284, 43)
    Me.btnNoToAll.Name = "btnNoToAll"
    Me.btnNoToAll.Size = New System.Drawing.Size(85, 34)
    Me.btnNoToAll.TabIndex = 33
    Me.btnNoToAll.Text = "No to All"
    Me.btnNoToAll.Visible = False
    '
    'lblCountdown
    '
    Me.lblCountdown.BackColor = System.Drawing.Color.Transparent
    Me.lblCountdown.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCountdown.ForeColor = System.Drawing.Color.MidnightBlue
    Me.lblCountdown.Location = New System.Drawing.Point(3, 3)
    Me.lblCountdown.Name = "lblCountdown"
    Me.lblCountdown.Size = New System.Drawing.Size(352, 28)
    Me.lblCountdown.TabIndex = 5
    Me.lblCountdown.Text = " bbbbbbbbbb"
    Me.lblCountdown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.lblCountdown.Visible = False
    '
    'btnYes
    '
    Me.btnYes.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
    Me.btnYes.DialogResult = System.Windows.Forms.DialogResult.Yes
    Me.btnYes.Location = New System.Drawing.Point(212, 43)
    Me.btnYes.Name = "btnYes"
    Me.btnYes.Size = New System.Drawing.Size(85, 34)
    Me.btnYes.TabIndex = 31
    Me.btnYes.Text = "Yes"
    Me.btnYes.Visible = False
    '
    'btnCancel
    '
    Me.btnCancel.AcceptsFocus = False
    Me.btnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
    Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnCancel.Location = New System.Drawing.Point(107, 43)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(85, 34)
    Me.btnCancel.TabIndex = 30
    Me.btnCancel.Text = "Cancel"
    '
    'btnOK
    '
    Me.btnOK.AcceptsFocus = False
    Me.btnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
    Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.btnOK.Location = New System.Drawing.Point(16, 43)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(85, 34)
    Me.btnOK.TabIndex = 7
    Me.btnOK.Text = "OK"
    '
    'btnNow_Off
    '
    Me.btnNow_Off.Image = CType(resources.GetObject("btnNow_Off.Image"), System.Drawing.Image)
    Me.btnNow_Off.Location = New System.Drawing.Point(424, 24)
    Me.btnNow_Off.Name = "btnNow_Off"
    Me.btnNow_Off.Size = New System.Drawing.Size(92, 34)
    Me.btnNow_Off.TabIndex = 25
    Me.btnNow_Off.TabStop = False
    Me.btnNow_Off.Visible = False
    '
    'btnNow_On
    '
    Me.btnNow_On.Image = CType(resources.GetObject("btnNow_On.Image"), System.Drawing.Image)
    Me.btnNow_On.Location = New System.Drawing.Point(392, 32)
    Me.btnNow_On.Name = "btnNow_On"
    Me.btnNow_On.Size = New System.Drawing.Size(92, 34)
    Me.btnNow_On.TabIndex = 24
    Me.btnNow_On.TabStop = False
    Me.btnNow_On.Visible = False
    '
    'btnLater_On
    '
    Me.btnLater_On.Image = CType(resources.GetObject("btnLater_On.Image"), System.Drawing.Image)
    Me.btnLater_On.Location = New System.Drawing.Point(408, 15)
    Me.btnLater_On.Name = "btnLater_On"
    Me.btnLater_On.Size = New System.Drawing.Size(92, 34)
    Me.btnLater_On.TabIndex = 23
    Me.btnLater_On.TabStop = False
    Me.btnLater_On.Visible = False
    '
    'btnLater_Off
    '
    Me.btnLater_Off.Image = CType(resources.GetObject("btnLater_Off.Image"), System.Drawing.Image)
    Me.btnLater_Off.Location = New System.Drawing.Point(416, 31)
    Me.btnLater_Off.Name = "btnLater_Off"
    Me.btnLater_Off.Size = New System.Drawing.Size(92, 34)
    Me.btnLater_Off.TabIndex = 22
    Me.btnLater_Off.TabStop = False
    Me.btnLater_Off.Visible = False
    '
    'btnNever_Off
    '
    Me.btnNever_Off.Image = CType(resources.GetObject("btnNever_Off.Image"), System.Drawing.Image)
    Me.btnNever_Off.Location = New System.Drawing.Point(392, 16)
    Me.btnNever_Off.Name = "btnNever_Off"
    Me.btnNever_Off.Size = New System.Drawing.Size(92, 34)
    Me.btnNever_Off.TabIndex = 21
    Me.btnNever_Off.TabStop = False
    Me.btnNever_Off.Visible = False
    '
    'btnNever_On
    '
    Me.btnNever_On.BackColor = System.Drawing.Color.Transparent
    Me.btnNever_On.Image = CType(resources.GetObject("btnNever_On.Image"), System.Drawing.Image)
    Me.btnNever_On.Location = New System.Drawing.Point(392, 23)
    Me.btnNever_On.Name = "btnNever_On"
    Me.btnNever_On.Size = New System.Drawing.Size(92, 34)
    Me.btnNever_On.TabIndex = 20
    Me.btnNever_On.TabStop = False
    Me.btnNever_On.Visible = False
    '
    'frmEzbMsgBox
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.BackColor = System.Drawing.Color.White
    Me.ClientSize = New System.Drawing.Size(370, 103)
    Me.ControlBox = False
    Me.Controls.Add(Me.pnlMsgBoxTitle)
    Me.Controls.Add(Me.pnlMsgBoxBg)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmEzbMsgBox"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
    Me.pnlMsgBoxTitle.ResumeLayout(False)
    CType(Me.picCloseButton, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.picMsgBoxTitle, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnlMsgBoxBg.ResumeLayout(False)
    CType(Me.btnNow_Off, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.btnNow_On, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.btnLater_On, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.btnLater_Off, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.btnNever_Off, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.btnNever_On, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class

End Namespace
