<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewAccount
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
        Me.TBNewOem = New System.Windows.Forms.TextBox
        Me.TBNewBuild = New System.Windows.Forms.TextBox
        Me.TBNewPassword = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TBFileName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Button2 = New System.Windows.Forms.Button
        Me.TBBuildDescription = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PanelAddNewAccount = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.TBMainenacePurchsingUrl = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TBPurchsingUrl = New System.Windows.Forms.TextBox
        Me.PanelAddNewFeature = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.CBFeatureSetting = New System.Windows.Forms.ComboBox
        Me.BSaveFeature = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.TBNewFeature = New System.Windows.Forms.TextBox
        Me.PanelAddMenu = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.CBMenuSetting = New System.Windows.Forms.ComboBox
        Me.BSaveNewMenu = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.TBNewMenu = New System.Windows.Forms.TextBox
        Me.TBProductDescription = New System.Windows.Forms.TextBox
        Me.PanelAddNewAccount.SuspendLayout()
        Me.PanelAddNewFeature.SuspendLayout()
        Me.PanelAddMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TBNewOem
        '
        Me.TBNewOem.Location = New System.Drawing.Point(3, 28)
        Me.TBNewOem.Name = "TBNewOem"
        Me.TBNewOem.Size = New System.Drawing.Size(352, 20)
        Me.TBNewOem.TabIndex = 0
        '
        'TBNewBuild
        '
        Me.TBNewBuild.Location = New System.Drawing.Point(3, 145)
        Me.TBNewBuild.Name = "TBNewBuild"
        Me.TBNewBuild.Size = New System.Drawing.Size(147, 20)
        Me.TBNewBuild.TabIndex = 1
        '
        'TBNewPassword
        '
        Me.TBNewPassword.Location = New System.Drawing.Point(3, 188)
        Me.TBNewPassword.Name = "TBNewPassword"
        Me.TBNewPassword.Size = New System.Drawing.Size(239, 20)
        Me.TBNewPassword.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(4, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 16)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Oem Name"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Green
        Me.Label11.Location = New System.Drawing.Point(3, 169)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 16)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Password"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Green
        Me.Label10.Location = New System.Drawing.Point(3, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 16)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Build"
        '
        'TBFileName
        '
        Me.TBFileName.Location = New System.Drawing.Point(3, 230)
        Me.TBFileName.Name = "TBFileName"
        Me.TBFileName.Size = New System.Drawing.Size(239, 20)
        Me.TBFileName.TabIndex = 33
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(3, 211)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 16)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "License File Name"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(280, 230)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 35
        Me.Button1.Text = "Browse"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(152, 338)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 36
        Me.Button2.Text = "OK"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'TBBuildDescription
        '
        Me.TBBuildDescription.Location = New System.Drawing.Point(175, 145)
        Me.TBBuildDescription.Name = "TBBuildDescription"
        Me.TBBuildDescription.Size = New System.Drawing.Size(180, 20)
        Me.TBBuildDescription.TabIndex = 37
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(172, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 16)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Build Description"
        '
        'PanelAddNewAccount
        '
        Me.PanelAddNewAccount.BackColor = System.Drawing.Color.Transparent
        Me.PanelAddNewAccount.Controls.Add(Me.TBProductDescription)
        Me.PanelAddNewAccount.Controls.Add(Me.Label9)
        Me.PanelAddNewAccount.Controls.Add(Me.TBMainenacePurchsingUrl)
        Me.PanelAddNewAccount.Controls.Add(Me.Label7)
        Me.PanelAddNewAccount.Controls.Add(Me.TBPurchsingUrl)
        Me.PanelAddNewAccount.Controls.Add(Me.Button1)
        Me.PanelAddNewAccount.Controls.Add(Me.TBFileName)
        Me.PanelAddNewAccount.Controls.Add(Me.Label1)
        Me.PanelAddNewAccount.Controls.Add(Me.Button2)
        Me.PanelAddNewAccount.Controls.Add(Me.TBBuildDescription)
        Me.PanelAddNewAccount.Controls.Add(Me.Label2)
        Me.PanelAddNewAccount.Controls.Add(Me.TBNewPassword)
        Me.PanelAddNewAccount.Controls.Add(Me.Label11)
        Me.PanelAddNewAccount.Controls.Add(Me.Label8)
        Me.PanelAddNewAccount.Controls.Add(Me.TBNewOem)
        Me.PanelAddNewAccount.Controls.Add(Me.Label10)
        Me.PanelAddNewAccount.Controls.Add(Me.TBNewBuild)
        Me.PanelAddNewAccount.Location = New System.Drawing.Point(0, 0)
        Me.PanelAddNewAccount.Name = "PanelAddNewAccount"
        Me.PanelAddNewAccount.Size = New System.Drawing.Size(416, 373)
        Me.PanelAddNewAccount.TabIndex = 39
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Green
        Me.Label9.Location = New System.Drawing.Point(3, 87)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(193, 16)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Maintenace Purchasing Url"
        '
        'TBMainenacePurchsingUrl
        '
        Me.TBMainenacePurchsingUrl.Location = New System.Drawing.Point(2, 106)
        Me.TBMainenacePurchsingUrl.Name = "TBMainenacePurchsingUrl"
        Me.TBMainenacePurchsingUrl.Size = New System.Drawing.Size(352, 20)
        Me.TBMainenacePurchsingUrl.TabIndex = 41
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(4, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(167, 16)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "License Purchasing Url"
        '
        'TBPurchsingUrl
        '
        Me.TBPurchsingUrl.Location = New System.Drawing.Point(3, 64)
        Me.TBPurchsingUrl.Name = "TBPurchsingUrl"
        Me.TBPurchsingUrl.Size = New System.Drawing.Size(352, 20)
        Me.TBPurchsingUrl.TabIndex = 39
        '
        'PanelAddNewFeature
        '
        Me.PanelAddNewFeature.BackColor = System.Drawing.Color.Transparent
        Me.PanelAddNewFeature.Controls.Add(Me.Label3)
        Me.PanelAddNewFeature.Controls.Add(Me.CBFeatureSetting)
        Me.PanelAddNewFeature.Controls.Add(Me.BSaveFeature)
        Me.PanelAddNewFeature.Controls.Add(Me.Label6)
        Me.PanelAddNewFeature.Controls.Add(Me.TBNewFeature)
        Me.PanelAddNewFeature.Location = New System.Drawing.Point(0, 0)
        Me.PanelAddNewFeature.Name = "PanelAddNewFeature"
        Me.PanelAddNewFeature.Size = New System.Drawing.Size(416, 249)
        Me.PanelAddNewFeature.TabIndex = 40
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(4, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Setting"
        '
        'CBFeatureSetting
        '
        Me.CBFeatureSetting.FormattingEnabled = True
        Me.CBFeatureSetting.Items.AddRange(New Object() {"Enable", "Disable"})
        Me.CBFeatureSetting.Location = New System.Drawing.Point(3, 80)
        Me.CBFeatureSetting.Name = "CBFeatureSetting"
        Me.CBFeatureSetting.Size = New System.Drawing.Size(138, 21)
        Me.CBFeatureSetting.TabIndex = 37
        '
        'BSaveFeature
        '
        Me.BSaveFeature.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BSaveFeature.Location = New System.Drawing.Point(152, 139)
        Me.BSaveFeature.Name = "BSaveFeature"
        Me.BSaveFeature.Size = New System.Drawing.Size(75, 23)
        Me.BSaveFeature.TabIndex = 36
        Me.BSaveFeature.Text = "Save"
        Me.BSaveFeature.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(3, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(106, 16)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Feature Name"
        '
        'TBNewFeature
        '
        Me.TBNewFeature.Location = New System.Drawing.Point(3, 31)
        Me.TBNewFeature.Name = "TBNewFeature"
        Me.TBNewFeature.Size = New System.Drawing.Size(352, 20)
        Me.TBNewFeature.TabIndex = 0
        '
        'PanelAddMenu
        '
        Me.PanelAddMenu.BackColor = System.Drawing.Color.Transparent
        Me.PanelAddMenu.Controls.Add(Me.Label4)
        Me.PanelAddMenu.Controls.Add(Me.CBMenuSetting)
        Me.PanelAddMenu.Controls.Add(Me.BSaveNewMenu)
        Me.PanelAddMenu.Controls.Add(Me.Label5)
        Me.PanelAddMenu.Controls.Add(Me.TBNewMenu)
        Me.PanelAddMenu.Location = New System.Drawing.Point(0, 0)
        Me.PanelAddMenu.Name = "PanelAddMenu"
        Me.PanelAddMenu.Size = New System.Drawing.Size(416, 249)
        Me.PanelAddMenu.TabIndex = 41
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(4, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Setting"
        '
        'CBMenuSetting
        '
        Me.CBMenuSetting.FormattingEnabled = True
        Me.CBMenuSetting.Items.AddRange(New Object() {"Enable", "Disable"})
        Me.CBMenuSetting.Location = New System.Drawing.Point(3, 80)
        Me.CBMenuSetting.Name = "CBMenuSetting"
        Me.CBMenuSetting.Size = New System.Drawing.Size(138, 21)
        Me.CBMenuSetting.TabIndex = 37
        '
        'BSaveNewMenu
        '
        Me.BSaveNewMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BSaveNewMenu.Location = New System.Drawing.Point(152, 139)
        Me.BSaveNewMenu.Name = "BSaveNewMenu"
        Me.BSaveNewMenu.Size = New System.Drawing.Size(75, 23)
        Me.BSaveNewMenu.TabIndex = 36
        Me.BSaveNewMenu.Text = "Save"
        Me.BSaveNewMenu.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(3, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 16)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Menu Name"
        '
        'TBNewMenu
        '
        Me.TBNewMenu.Location = New System.Drawing.Point(3, 31)
        Me.TBNewMenu.Name = "TBNewMenu"
        Me.TBNewMenu.Size = New System.Drawing.Size(352, 20)
        Me.TBNewMenu.TabIndex = 0
        '
        'TBProductDescription
        '
        Me.TBProductDescription.BackColor = System.Drawing.Color.White
        Me.TBProductDescription.Location = New System.Drawing.Point(3, 266)
        Me.TBProductDescription.Multiline = True
        Me.TBProductDescription.Name = "TBProductDescription"
        Me.TBProductDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBProductDescription.Size = New System.Drawing.Size(352, 66)
        Me.TBProductDescription.TabIndex = 43
        '
        'NewAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(416, 373)
        Me.Controls.Add(Me.PanelAddNewAccount)
        Me.Controls.Add(Me.PanelAddMenu)
        Me.Controls.Add(Me.PanelAddNewFeature)
        Me.Name = "NewAccount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NewAccount"
        Me.PanelAddNewAccount.ResumeLayout(False)
        Me.PanelAddNewAccount.PerformLayout()
        Me.PanelAddNewFeature.ResumeLayout(False)
        Me.PanelAddNewFeature.PerformLayout()
        Me.PanelAddMenu.ResumeLayout(False)
        Me.PanelAddMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TBNewOem As System.Windows.Forms.TextBox
    Friend WithEvents TBNewBuild As System.Windows.Forms.TextBox
    Friend WithEvents TBNewPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TBFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TBBuildDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PanelAddNewAccount As System.Windows.Forms.Panel
    Friend WithEvents PanelAddNewFeature As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBFeatureSetting As System.Windows.Forms.ComboBox
    Friend WithEvents BSaveFeature As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TBNewFeature As System.Windows.Forms.TextBox
    Friend WithEvents PanelAddMenu As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBMenuSetting As System.Windows.Forms.ComboBox
    Friend WithEvents BSaveNewMenu As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TBNewMenu As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TBPurchsingUrl As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TBMainenacePurchsingUrl As System.Windows.Forms.TextBox
    Friend WithEvents TBProductDescription As System.Windows.Forms.TextBox
End Class
