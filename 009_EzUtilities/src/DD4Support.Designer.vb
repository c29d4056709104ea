<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DD4Support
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
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PanelReadWriteLba = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.os_Backup_Device_Type = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.Label9 = New System.Windows.Forms.Label
        Me.os_Backup_Xfr_Mode = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.Label11 = New System.Windows.Forms.Label
        Me.NupDownSectors = New System.Windows.Forms.NumericUpDown
        Me.NupDownLba = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.CBUtilitySubCommand = New System.Windows.Forms.ComboBox
        Me.CBUtilityCommand = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CBDD4SubCommand = New System.Windows.Forms.ComboBox
        Me.PanelSecurity = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TBReTypePassword = New System.Windows.Forms.TextBox
        Me.TBPassword = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TBDD4Status = New System.Windows.Forms.TextBox
        Me.SendCommand = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.osProtocol = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.Label2 = New System.Windows.Forms.Label
        Me.CBDD4Command = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBDrivesList = New System.Windows.Forms.ComboBox
        Me.Panel1.SuspendLayout()
        Me.PanelReadWriteLba.SuspendLayout()
        CType(Me.os_Backup_Device_Type, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.os_Backup_Xfr_Mode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NupDownSectors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NupDownLba, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.PanelSecurity.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.osProtocol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Panel1.Controls.Add(Me.PanelReadWriteLba)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.PanelSecurity)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TBDD4Status)
        Me.Panel1.Controls.Add(Me.SendCommand)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.CBDD4Command)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.CBDrivesList)
        Me.Panel1.Location = New System.Drawing.Point(3, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(580, 326)
        Me.Panel1.TabIndex = 0
        '
        'PanelReadWriteLba
        '
        Me.PanelReadWriteLba.Controls.Add(Me.Label12)
        Me.PanelReadWriteLba.Controls.Add(Me.os_Backup_Device_Type)
        Me.PanelReadWriteLba.Controls.Add(Me.Label9)
        Me.PanelReadWriteLba.Controls.Add(Me.os_Backup_Xfr_Mode)
        Me.PanelReadWriteLba.Controls.Add(Me.Label11)
        Me.PanelReadWriteLba.Controls.Add(Me.NupDownSectors)
        Me.PanelReadWriteLba.Controls.Add(Me.NupDownLba)
        Me.PanelReadWriteLba.Controls.Add(Me.Label10)
        Me.PanelReadWriteLba.Location = New System.Drawing.Point(284, 142)
        Me.PanelReadWriteLba.Name = "PanelReadWriteLba"
        Me.PanelReadWriteLba.Size = New System.Drawing.Size(286, 109)
        Me.PanelReadWriteLba.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 78)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 56
        Me.Label12.Text = "Device"
        '
        'os_Backup_Device_Type
        '
        Appearance4.FontData.BoldAsString = "False"
        Appearance4.FontData.Name = "Verdana"
        Appearance4.FontData.SizeInPoints = 8.25!
        Appearance4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.os_Backup_Device_Type.Appearance = Appearance4
        Me.os_Backup_Device_Type.BackColor = System.Drawing.Color.Transparent
        Me.os_Backup_Device_Type.BackColorInternal = System.Drawing.Color.Transparent
        Me.os_Backup_Device_Type.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.os_Backup_Device_Type.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem1.DataValue = "SATA "
        ValueListItem1.DisplayText = "SATA"
        ValueListItem2.DataValue = "USB"
        ValueListItem2.DisplayText = "USB"
        Me.os_Backup_Device_Type.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.os_Backup_Device_Type.ItemSpacingVertical = 5
        Me.os_Backup_Device_Type.Location = New System.Drawing.Point(60, 74)
        Me.os_Backup_Device_Type.Margin = New System.Windows.Forms.Padding(2)
        Me.os_Backup_Device_Type.Name = "os_Backup_Device_Type"
        Me.os_Backup_Device_Type.Size = New System.Drawing.Size(117, 24)
        Me.os_Backup_Device_Type.TabIndex = 55
        Me.os_Backup_Device_Type.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 13)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "XFR"
        '
        'os_Backup_Xfr_Mode
        '
        Appearance5.FontData.BoldAsString = "False"
        Appearance5.FontData.Name = "Verdana"
        Appearance5.FontData.SizeInPoints = 8.25!
        Appearance5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.os_Backup_Xfr_Mode.Appearance = Appearance5
        Me.os_Backup_Xfr_Mode.BackColor = System.Drawing.Color.Transparent
        Me.os_Backup_Xfr_Mode.BackColorInternal = System.Drawing.Color.Transparent
        Me.os_Backup_Xfr_Mode.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.os_Backup_Xfr_Mode.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem3.DataValue = "PIO"
        ValueListItem3.DisplayText = "PIO"
        ValueListItem4.DataValue = "DMA"
        ValueListItem4.DisplayText = "DMA"
        Me.os_Backup_Xfr_Mode.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem3, ValueListItem4})
        Me.os_Backup_Xfr_Mode.ItemSpacingVertical = 5
        Me.os_Backup_Xfr_Mode.Location = New System.Drawing.Point(60, 43)
        Me.os_Backup_Xfr_Mode.Margin = New System.Windows.Forms.Padding(2)
        Me.os_Backup_Xfr_Mode.Name = "os_Backup_Xfr_Mode"
        Me.os_Backup_Xfr_Mode.Size = New System.Drawing.Size(117, 24)
        Me.os_Backup_Xfr_Mode.TabIndex = 53
        Me.os_Backup_Xfr_Mode.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(164, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Sectors"
        '
        'NupDownSectors
        '
        Me.NupDownSectors.Location = New System.Drawing.Point(213, 10)
        Me.NupDownSectors.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.NupDownSectors.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NupDownSectors.Name = "NupDownSectors"
        Me.NupDownSectors.Size = New System.Drawing.Size(65, 20)
        Me.NupDownSectors.TabIndex = 15
        Me.NupDownSectors.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NupDownLba
        '
        Me.NupDownLba.Hexadecimal = True
        Me.NupDownLba.Location = New System.Drawing.Point(41, 9)
        Me.NupDownLba.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NupDownLba.Name = "NupDownLba"
        Me.NupDownLba.Size = New System.Drawing.Size(117, 20)
        Me.NupDownLba.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "LBA"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.CBUtilitySubCommand)
        Me.Panel2.Controls.Add(Me.CBUtilityCommand)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.CBDD4SubCommand)
        Me.Panel2.Location = New System.Drawing.Point(284, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(286, 100)
        Me.Panel2.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(154, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Utility Sub Command"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Utility Command"
        '
        'CBUtilitySubCommand
        '
        Me.CBUtilitySubCommand.FormattingEnabled = True
        Me.CBUtilitySubCommand.Location = New System.Drawing.Point(150, 71)
        Me.CBUtilitySubCommand.Name = "CBUtilitySubCommand"
        Me.CBUtilitySubCommand.Size = New System.Drawing.Size(123, 21)
        Me.CBUtilitySubCommand.TabIndex = 9
        '
        'CBUtilityCommand
        '
        Me.CBUtilityCommand.FormattingEnabled = True
        Me.CBUtilityCommand.Location = New System.Drawing.Point(15, 70)
        Me.CBUtilityCommand.Name = "CBUtilityCommand"
        Me.CBUtilityCommand.Size = New System.Drawing.Size(129, 21)
        Me.CBUtilityCommand.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Sub Command"
        '
        'CBDD4SubCommand
        '
        Me.CBDD4SubCommand.FormattingEnabled = True
        Me.CBDD4SubCommand.Location = New System.Drawing.Point(15, 27)
        Me.CBDD4SubCommand.Name = "CBDD4SubCommand"
        Me.CBDD4SubCommand.Size = New System.Drawing.Size(258, 21)
        Me.CBDD4SubCommand.TabIndex = 6
        '
        'PanelSecurity
        '
        Me.PanelSecurity.Controls.Add(Me.Label6)
        Me.PanelSecurity.Controls.Add(Me.Label5)
        Me.PanelSecurity.Controls.Add(Me.TBReTypePassword)
        Me.PanelSecurity.Controls.Add(Me.TBPassword)
        Me.PanelSecurity.Location = New System.Drawing.Point(284, 142)
        Me.PanelSecurity.Name = "PanelSecurity"
        Me.PanelSecurity.Size = New System.Drawing.Size(286, 109)
        Me.PanelSecurity.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "ReType Password"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Password"
        '
        'TBReTypePassword
        '
        Me.TBReTypePassword.Location = New System.Drawing.Point(3, 75)
        Me.TBReTypePassword.Name = "TBReTypePassword"
        Me.TBReTypePassword.Size = New System.Drawing.Size(280, 20)
        Me.TBReTypePassword.TabIndex = 11
        '
        'TBPassword
        '
        Me.TBPassword.Location = New System.Drawing.Point(3, 30)
        Me.TBPassword.Name = "TBPassword"
        Me.TBPassword.Size = New System.Drawing.Size(280, 20)
        Me.TBPassword.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(281, 259)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Status"
        '
        'TBDD4Status
        '
        Me.TBDD4Status.Location = New System.Drawing.Point(284, 277)
        Me.TBDD4Status.Name = "TBDD4Status"
        Me.TBDD4Status.Size = New System.Drawing.Size(174, 20)
        Me.TBDD4Status.TabIndex = 9
        '
        'SendCommand
        '
        Me.SendCommand.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SendCommand.Location = New System.Drawing.Point(284, 300)
        Me.SendCommand.Name = "SendCommand"
        Me.SendCommand.Size = New System.Drawing.Size(75, 23)
        Me.SendCommand.TabIndex = 8
        Me.SendCommand.Text = "Send"
        Me.SendCommand.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.osProtocol)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 152)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(195, 155)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Comunication Protocol"
        '
        'osProtocol
        '
        Appearance1.FontData.BoldAsString = "False"
        Appearance1.FontData.Name = "Verdana"
        Appearance1.FontData.SizeInPoints = 8.25!
        Appearance1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.osProtocol.Appearance = Appearance1
        Me.osProtocol.BackColor = System.Drawing.Color.Transparent
        Me.osProtocol.BackColorInternal = System.Drawing.Color.Transparent
        Me.osProtocol.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.osProtocol.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem5.DataValue = "File Transfer"
        ValueListItem5.DisplayText = "File Tarnsfer"
        ValueListItem6.DataValue = "ATA Buffer"
        ValueListItem6.DisplayText = "ATA Buffer"
        ValueListItem7.DataValue = "ATAPI Buffer"
        ValueListItem7.DisplayText = "ATAPI Buffer"
        ValueListItem8.DataValue = "Serial Port"
        ValueListItem8.DisplayText = "Serial Port"
        ValueListItem9.DataValue = "EzMount"
        ValueListItem9.DisplayText = "EzMount"
        Me.osProtocol.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem5, ValueListItem6, ValueListItem7, ValueListItem8, ValueListItem9})
        Me.osProtocol.ItemSpacingVertical = 5
        Me.osProtocol.Location = New System.Drawing.Point(22, 27)
        Me.osProtocol.Margin = New System.Windows.Forms.Padding(2)
        Me.osProtocol.Name = "osProtocol"
        Me.osProtocol.Size = New System.Drawing.Size(131, 110)
        Me.osProtocol.TabIndex = 52
        Me.osProtocol.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Command"
        '
        'CBDD4Command
        '
        Me.CBDD4Command.FormattingEnabled = True
        Me.CBDD4Command.Location = New System.Drawing.Point(21, 108)
        Me.CBDD4Command.Name = "CBDD4Command"
        Me.CBDD4Command.Size = New System.Drawing.Size(212, 21)
        Me.CBDD4Command.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Drive"
        '
        'CBDrivesList
        '
        Me.CBDrivesList.FormattingEnabled = True
        Me.CBDrivesList.Location = New System.Drawing.Point(21, 65)
        Me.CBDrivesList.Name = "CBDrivesList"
        Me.CBDrivesList.Size = New System.Drawing.Size(212, 21)
        Me.CBDrivesList.TabIndex = 0
        '
        'DD4Support
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(585, 351)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "DD4Support"
        Me.Text = "DD4Support"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelReadWriteLba.ResumeLayout(False)
        Me.PanelReadWriteLba.PerformLayout()
        CType(Me.os_Backup_Device_Type, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.os_Backup_Xfr_Mode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NupDownSectors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NupDownLba, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelSecurity.ResumeLayout(False)
        Me.PanelSecurity.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.osProtocol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBDD4Command As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBDrivesList As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TBDD4Status As System.Windows.Forms.TextBox
    Friend WithEvents SendCommand As System.Windows.Forms.Button
    Friend WithEvents PanelSecurity As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TBReTypePassword As System.Windows.Forms.TextBox
    Friend WithEvents TBPassword As System.Windows.Forms.TextBox
    Friend WithEvents osProtocol As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CBUtilitySubCommand As System.Windows.Forms.ComboBox
    Friend WithEvents CBUtilityCommand As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBDD4SubCommand As System.Windows.Forms.ComboBox
    Friend WithEvents PanelReadWriteLba As System.Windows.Forms.Panel
    Friend WithEvents os_Backup_Xfr_Mode As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents NupDownSectors As System.Windows.Forms.NumericUpDown
    Friend WithEvents NupDownLba As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents os_Backup_Device_Type As Infragistics.Win.UltraWinEditors.UltraOptionSet
End Class
