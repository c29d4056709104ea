<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivationDialog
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
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraLabel4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraButton1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraButton2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraButton3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraButton4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraButton5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraButton6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraButton7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraButton8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraButton9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.btnPurchaseLicense = New Infragistics.Win.Misc.UltraButton()
        Me.btnEnterLicense = New Infragistics.Win.Misc.UltraButton()
        Me.lblHeader = New Infragistics.Win.Misc.UltraLabel()
        Me.btnExit = New Infragistics.Win.Misc.UltraButton()
        Me.btnDemo = New Infragistics.Win.Misc.UltraButton()
        Me.BtnFullDemo = New Infragistics.Win.Misc.UltraButton()
        Me.PanelWarrningMessage = New System.Windows.Forms.Panel
        Me.TBTempSulotion = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.LblOverWriteDataWarrning = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PanelWarrningMessage.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPurchaseLicense
        '
        Me.btnPurchaseLicense.AcceptsFocus = False
        Appearance20.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance20.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance20.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        Appearance20.BorderColor = System.Drawing.Color.Black
        Appearance20.ForeColor = System.Drawing.Color.White
        Me.btnPurchaseLicense.Appearance = Appearance20
        Me.btnPurchaseLicense.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.btnPurchaseLicense.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance24.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnPurchaseLicense.HotTrackAppearance = Appearance24
        Me.btnPurchaseLicense.Location = New System.Drawing.Point(43, 145)
        Me.btnPurchaseLicense.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPurchaseLicense.Name = "btnPurchaseLicense"
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnPurchaseLicense.PressedAppearance = Appearance2
        Me.btnPurchaseLicense.Size = New System.Drawing.Size(227, 35)
        Me.btnPurchaseLicense.TabIndex = 7
        Me.btnPurchaseLicense.Text = "Purchase License"
        Me.btnPurchaseLicense.UseAppStyling = False
        Me.btnPurchaseLicense.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnPurchaseLicense.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnEnterLicense
        '
        Me.btnEnterLicense.AcceptsFocus = False
        Appearance34.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance34.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance34.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        Appearance34.BorderColor = System.Drawing.Color.Black
        Appearance34.ForeColor = System.Drawing.Color.White
        Me.btnEnterLicense.Appearance = Appearance34
        Me.btnEnterLicense.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.btnEnterLicense.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance22.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnEnterLicense.HotTrackAppearance = Appearance22
        Me.btnEnterLicense.Location = New System.Drawing.Point(43, 102)
        Me.btnEnterLicense.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEnterLicense.Name = "btnEnterLicense"
        Appearance23.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnEnterLicense.PressedAppearance = Appearance23
        Me.btnEnterLicense.Size = New System.Drawing.Size(227, 35)
        Me.btnEnterLicense.TabIndex = 8
        Me.btnEnterLicense.Text = "Enter License"
        Me.btnEnterLicense.UseAppStyling = False
        Me.btnEnterLicense.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnEnterLicense.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblHeader
        '
        UltraLabel4.BackColor = System.Drawing.Color.Transparent
        UltraLabel4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblHeader.Appearance = UltraLabel4
        Me.lblHeader.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(43, 19)
        Me.lblHeader.Margin = New System.Windows.Forms.Padding(4)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(236, 22)
        Me.lblHeader.TabIndex = 21
        Me.lblHeader.Text = " Please select an option."
        Me.lblHeader.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnExit
        '
        Me.btnExit.AcceptsFocus = False
        UltraButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        UltraButton1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        UltraButton1.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        UltraButton1.BorderColor = System.Drawing.Color.Black
        UltraButton1.ForeColor = System.Drawing.Color.White
        Me.btnExit.Appearance = UltraButton1
        Me.btnExit.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.btnExit.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UltraButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnExit.HotTrackAppearance = UltraButton2
        Me.btnExit.Location = New System.Drawing.Point(43, 231)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExit.Name = "btnExit"
        UltraButton3.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnExit.PressedAppearance = UltraButton3
        Me.btnExit.Size = New System.Drawing.Size(227, 35)
        Me.btnExit.TabIndex = 22
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseAppStyling = False
        Me.btnExit.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnExit.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnDemo
        '
        Me.btnDemo.AcceptsFocus = False
        UltraButton4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        UltraButton4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        UltraButton4.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        UltraButton4.BorderColor = System.Drawing.Color.Black
        UltraButton4.ForeColor = System.Drawing.Color.White
        Me.btnDemo.Appearance = UltraButton4
        Me.btnDemo.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.btnDemo.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UltraButton5.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnDemo.HotTrackAppearance = UltraButton5
        Me.btnDemo.Location = New System.Drawing.Point(43, 59)
        Me.btnDemo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDemo.Name = "btnDemo"
        UltraButton6.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnDemo.PressedAppearance = UltraButton6
        Me.btnDemo.Size = New System.Drawing.Size(227, 35)
        Me.btnDemo.TabIndex = 23
        Me.btnDemo.Text = "View Demo Video"
        Me.btnDemo.UseAppStyling = False
        Me.btnDemo.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnDemo.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'BtnFullDemo
        '
        Me.BtnFullDemo.AcceptsFocus = False
        UltraButton7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        UltraButton7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        UltraButton7.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        UltraButton7.BorderColor = System.Drawing.Color.Black
        UltraButton7.ForeColor = System.Drawing.Color.White
        Me.BtnFullDemo.Appearance = UltraButton7
        Me.BtnFullDemo.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.BtnFullDemo.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UltraButton8.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.BtnFullDemo.HotTrackAppearance = UltraButton8
        Me.BtnFullDemo.Location = New System.Drawing.Point(43, 188)
        Me.BtnFullDemo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnFullDemo.Name = "BtnFullDemo"
        UltraButton9.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.BtnFullDemo.PressedAppearance = UltraButton9
        Me.BtnFullDemo.Size = New System.Drawing.Size(227, 35)
        Me.BtnFullDemo.TabIndex = 24
        Me.BtnFullDemo.Text = "Try it Now"
        Me.BtnFullDemo.UseAppStyling = False
        Me.BtnFullDemo.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.BtnFullDemo.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'PanelWarrningMessage
        '
        Me.PanelWarrningMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelWarrningMessage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelWarrningMessage.Controls.Add(Me.TBTempSulotion)
        Me.PanelWarrningMessage.Controls.Add(Me.Button1)
        Me.PanelWarrningMessage.Controls.Add(Me.LblOverWriteDataWarrning)
        Me.PanelWarrningMessage.Controls.Add(Me.Label23)
        Me.PanelWarrningMessage.Controls.Add(Me.PictureBox9)
        Me.PanelWarrningMessage.Location = New System.Drawing.Point(0, 0)
        Me.PanelWarrningMessage.Name = "PanelWarrningMessage"
        Me.PanelWarrningMessage.Size = New System.Drawing.Size(609, 436)
        Me.PanelWarrningMessage.TabIndex = 158
        '
        'TBTempSulotion
        '
        Me.TBTempSulotion.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.TBTempSulotion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TBTempSulotion.Location = New System.Drawing.Point(57, 154)
        Me.TBTempSulotion.Multiline = True
        Me.TBTempSulotion.Name = "TBTempSulotion"
        Me.TBTempSulotion.ReadOnly = True
        Me.TBTempSulotion.Size = New System.Drawing.Size(485, 122)
        Me.TBTempSulotion.TabIndex = 56
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(235, 361)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(114, 49)
        Me.Button1.TabIndex = 55
        Me.Button1.Text = "Continue"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'LblOverWriteDataWarrning
        '
        Me.LblOverWriteDataWarrning.AutoSize = True
        Me.LblOverWriteDataWarrning.BackColor = System.Drawing.Color.Transparent
        Me.LblOverWriteDataWarrning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOverWriteDataWarrning.ForeColor = System.Drawing.Color.Red
        Me.LblOverWriteDataWarrning.Location = New System.Drawing.Point(120, 86)
        Me.LblOverWriteDataWarrning.Name = "LblOverWriteDataWarrning"
        Me.LblOverWriteDataWarrning.Size = New System.Drawing.Size(383, 20)
        Me.LblOverWriteDataWarrning.TabIndex = 51
        Me.LblOverWriteDataWarrning.Text = "You are Running a Trial Copy of EzMigration"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(119, 55)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(119, 25)
        Me.Label23.TabIndex = 49
        Me.Label23.Text = "Information"
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox9.Image = My.Resources.Resources.Exclamation
        Me.PictureBox9.Location = New System.Drawing.Point(18, 29)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(96, 96)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 5
        Me.PictureBox9.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnEnterLicense)
        Me.Panel1.Controls.Add(Me.btnPurchaseLicense)
        Me.Panel1.Controls.Add(Me.BtnFullDemo)
        Me.Panel1.Controls.Add(Me.lblHeader)
        Me.Panel1.Controls.Add(Me.btnDemo)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(609, 436)
        Me.Panel1.TabIndex = 159
        '
        'ActivationDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.PanelBox
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(612, 440)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelWarrningMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = My.Resources.Resources.EzMigrationIcon
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ActivationDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EzMigration Activation"
        Me.PanelWarrningMessage.ResumeLayout(False)
        Me.PanelWarrningMessage.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPurchaseLicense As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnEnterLicense As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblHeader As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnExit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnDemo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnFullDemo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PanelWarrningMessage As System.Windows.Forms.Panel
    Friend WithEvents LblOverWriteDataWarrning As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TBTempSulotion As System.Windows.Forms.TextBox
End Class
