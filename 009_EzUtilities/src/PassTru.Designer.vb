<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PassTru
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
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.osDisplayMode = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.PanelViewIDBuffer = New System.Windows.Forms.Panel
        Me.LBInformation = New System.Windows.Forms.ListBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.GBVendors = New System.Windows.Forms.GroupBox
        Me.TBVendorName = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TBProductID = New System.Windows.Forms.TextBox
        Me.TBVendorID = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.PanelViewHexBuffer = New System.Windows.Forms.Panel
        Me.TBPassThruResult = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.OsCommandType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.PanelSecurity = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TBReTypePassword = New System.Windows.Forms.TextBox
        Me.TBPassword = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TBDD4Status = New System.Windows.Forms.TextBox
        Me.SendCommand = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.CBCommands = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBDrivesList = New System.Windows.Forms.ComboBox
        Me.PanelReadWrite = New System.Windows.Forms.Panel
        Me.NPassTruBlocks = New System.Windows.Forms.NumericUpDown
        Me.NPassTruLba = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.osDisplayMode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelViewIDBuffer.SuspendLayout()
        Me.GBVendors.SuspendLayout()
        Me.PanelViewHexBuffer.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.OsCommandType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSecurity.SuspendLayout()
        Me.PanelReadWrite.SuspendLayout()
        CType(Me.NPassTruBlocks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NPassTruLba, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Panel1.Controls.Add(Me.PanelReadWrite)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.PanelViewIDBuffer)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.GBVendors)
        Me.Panel1.Controls.Add(Me.PanelViewHexBuffer)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TBDD4Status)
        Me.Panel1.Controls.Add(Me.SendCommand)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.CBCommands)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.CBDrivesList)
        Me.Panel1.Controls.Add(Me.PanelSecurity)
        Me.Panel1.Location = New System.Drawing.Point(2, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(711, 434)
        Me.Panel1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.osDisplayMode)
        Me.GroupBox1.Location = New System.Drawing.Point(332, 68)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(267, 46)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Display Mode"
        '
        'osDisplayMode
        '
        Appearance1.FontData.BoldAsString = "False"
        Appearance1.FontData.Name = "Verdana"
        Appearance1.FontData.SizeInPoints = 8.25!
        Appearance1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.osDisplayMode.Appearance = Appearance1
        Me.osDisplayMode.BackColor = System.Drawing.Color.Transparent
        Me.osDisplayMode.BackColorInternal = System.Drawing.Color.Transparent
        Me.osDisplayMode.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.osDisplayMode.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem1.DataValue = "Text"
        ValueListItem1.DisplayText = "Text"
        ValueListItem2.DataValue = "Hex"
        ValueListItem2.DisplayText = "Hex"
        Me.osDisplayMode.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.osDisplayMode.ItemSpacingVertical = 5
        Me.osDisplayMode.Location = New System.Drawing.Point(17, 19)
        Me.osDisplayMode.Name = "osDisplayMode"
        Me.osDisplayMode.Size = New System.Drawing.Size(149, 27)
        Me.osDisplayMode.TabIndex = 52
        Me.osDisplayMode.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'PanelViewIDBuffer
        '
        Me.PanelViewIDBuffer.BackColor = System.Drawing.Color.White
        Me.PanelViewIDBuffer.Controls.Add(Me.LBInformation)
        Me.PanelViewIDBuffer.Location = New System.Drawing.Point(329, 128)
        Me.PanelViewIDBuffer.Name = "PanelViewIDBuffer"
        Me.PanelViewIDBuffer.Size = New System.Drawing.Size(363, 283)
        Me.PanelViewIDBuffer.TabIndex = 2
        '
        'LBInformation
        '
        Me.LBInformation.FormattingEnabled = True
        Me.LBInformation.Location = New System.Drawing.Point(3, 3)
        Me.LBInformation.Name = "LBInformation"
        Me.LBInformation.Size = New System.Drawing.Size(357, 277)
        Me.LBInformation.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(314, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "View Mode"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(380, 0)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(118, 21)
        Me.ComboBox1.TabIndex = 18
        '
        'GBVendors
        '
        Me.GBVendors.Controls.Add(Me.TBVendorName)
        Me.GBVendors.Controls.Add(Me.Label8)
        Me.GBVendors.Controls.Add(Me.TBProductID)
        Me.GBVendors.Controls.Add(Me.TBVendorID)
        Me.GBVendors.Controls.Add(Me.Label7)
        Me.GBVendors.Controls.Add(Me.Label3)
        Me.GBVendors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBVendors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GBVendors.Location = New System.Drawing.Point(21, 57)
        Me.GBVendors.Name = "GBVendors"
        Me.GBVendors.Size = New System.Drawing.Size(267, 88)
        Me.GBVendors.TabIndex = 13
        Me.GBVendors.TabStop = False
        Me.GBVendors.Text = "Vendor Information"
        '
        'TBVendorName
        '
        Me.TBVendorName.Location = New System.Drawing.Point(87, 20)
        Me.TBVendorName.Name = "TBVendorName"
        Me.TBVendorName.Size = New System.Drawing.Size(169, 20)
        Me.TBVendorName.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Vendor Name"
        '
        'TBProductID
        '
        Me.TBProductID.Location = New System.Drawing.Point(87, 62)
        Me.TBProductID.Name = "TBProductID"
        Me.TBProductID.Size = New System.Drawing.Size(169, 20)
        Me.TBProductID.TabIndex = 19
        '
        'TBVendorID
        '
        Me.TBVendorID.Location = New System.Drawing.Point(87, 41)
        Me.TBVendorID.Name = "TBVendorID"
        Me.TBVendorID.Size = New System.Drawing.Size(169, 20)
        Me.TBVendorID.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Product ID"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Vendor ID"
        '
        'PanelViewHexBuffer
        '
        Me.PanelViewHexBuffer.Controls.Add(Me.TBPassThruResult)
        Me.PanelViewHexBuffer.Location = New System.Drawing.Point(329, 128)
        Me.PanelViewHexBuffer.Name = "PanelViewHexBuffer"
        Me.PanelViewHexBuffer.Size = New System.Drawing.Size(363, 283)
        Me.PanelViewHexBuffer.TabIndex = 17
        '
        'TBPassThruResult
        '
        Me.TBPassThruResult.BackColor = System.Drawing.Color.White
        Me.TBPassThruResult.Location = New System.Drawing.Point(3, 3)
        Me.TBPassThruResult.Multiline = True
        Me.TBPassThruResult.Name = "TBPassThruResult"
        Me.TBPassThruResult.ReadOnly = True
        Me.TBPassThruResult.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBPassThruResult.Size = New System.Drawing.Size(357, 277)
        Me.TBPassThruResult.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.OsCommandType)
        Me.GroupBox2.Location = New System.Drawing.Point(21, 151)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(267, 65)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Command Type"
        '
        'OsCommandType
        '
        Appearance3.FontData.BoldAsString = "False"
        Appearance3.FontData.Name = "Verdana"
        Appearance3.FontData.SizeInPoints = 8.25!
        Appearance3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.OsCommandType.Appearance = Appearance3
        Me.OsCommandType.BackColor = System.Drawing.Color.Transparent
        Me.OsCommandType.BackColorInternal = System.Drawing.Color.Transparent
        Me.OsCommandType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.OsCommandType.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem3.DataValue = "ATA"
        ValueListItem3.DisplayText = "ATA"
        ValueListItem4.DataValue = "SCSI"
        ValueListItem4.DisplayText = "SCSI"
        ValueListItem5.DataValue = "Vendor Specific"
        ValueListItem5.DisplayText = "Vendor Specific"
        Me.OsCommandType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem3, ValueListItem4, ValueListItem5})
        Me.OsCommandType.ItemSpacingVertical = 5
        Me.OsCommandType.Location = New System.Drawing.Point(8, 28)
        Me.OsCommandType.Name = "OsCommandType"
        Me.OsCommandType.Size = New System.Drawing.Size(190, 30)
        Me.OsCommandType.TabIndex = 52
        Me.OsCommandType.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'PanelSecurity
        '
        Me.PanelSecurity.Controls.Add(Me.Label6)
        Me.PanelSecurity.Controls.Add(Me.Label5)
        Me.PanelSecurity.Controls.Add(Me.TBReTypePassword)
        Me.PanelSecurity.Controls.Add(Me.TBPassword)
        Me.PanelSecurity.Location = New System.Drawing.Point(21, 273)
        Me.PanelSecurity.Name = "PanelSecurity"
        Me.PanelSecurity.Size = New System.Drawing.Size(267, 109)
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
        Me.TBReTypePassword.Size = New System.Drawing.Size(250, 20)
        Me.TBReTypePassword.TabIndex = 11
        '
        'TBPassword
        '
        Me.TBPassword.Location = New System.Drawing.Point(3, 30)
        Me.TBPassword.Name = "TBPassword"
        Me.TBPassword.Size = New System.Drawing.Size(250, 20)
        Me.TBPassword.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 387)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Status"
        '
        'TBDD4Status
        '
        Me.TBDD4Status.Location = New System.Drawing.Point(21, 404)
        Me.TBDD4Status.Name = "TBDD4Status"
        Me.TBDD4Status.Size = New System.Drawing.Size(267, 20)
        Me.TBDD4Status.TabIndex = 9
        '
        'SendCommand
        '
        Me.SendCommand.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SendCommand.Location = New System.Drawing.Point(213, 219)
        Me.SendCommand.Name = "SendCommand"
        Me.SendCommand.Size = New System.Drawing.Size(75, 23)
        Me.SendCommand.TabIndex = 8
        Me.SendCommand.Text = "Send"
        Me.SendCommand.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 226)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Command"
        '
        'CBCommands
        '
        Me.CBCommands.FormattingEnabled = True
        Me.CBCommands.Location = New System.Drawing.Point(21, 245)
        Me.CBCommands.Name = "CBCommands"
        Me.CBCommands.Size = New System.Drawing.Size(267, 21)
        Me.CBCommands.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Device"
        '
        'CBDrivesList
        '
        Me.CBDrivesList.FormattingEnabled = True
        Me.CBDrivesList.Location = New System.Drawing.Point(21, 30)
        Me.CBDrivesList.Name = "CBDrivesList"
        Me.CBDrivesList.Size = New System.Drawing.Size(671, 21)
        Me.CBDrivesList.TabIndex = 0
        '
        'PanelReadWrite
        '
        Me.PanelReadWrite.Controls.Add(Me.NPassTruBlocks)
        Me.PanelReadWrite.Controls.Add(Me.NPassTruLba)
        Me.PanelReadWrite.Controls.Add(Me.Label10)
        Me.PanelReadWrite.Controls.Add(Me.Label11)
        Me.PanelReadWrite.Location = New System.Drawing.Point(21, 273)
        Me.PanelReadWrite.Name = "PanelReadWrite"
        Me.PanelReadWrite.Size = New System.Drawing.Size(267, 109)
        Me.PanelReadWrite.TabIndex = 24
        '
        'NPassTruBlocks
        '
        Me.NPassTruBlocks.Location = New System.Drawing.Point(6, 77)
        Me.NPassTruBlocks.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.NPassTruBlocks.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NPassTruBlocks.Name = "NPassTruBlocks"
        Me.NPassTruBlocks.Size = New System.Drawing.Size(120, 20)
        Me.NPassTruBlocks.TabIndex = 15
        Me.NPassTruBlocks.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NPassTruLba
        '
        Me.NPassTruLba.Location = New System.Drawing.Point(6, 35)
        Me.NPassTruLba.Name = "NPassTruLba"
        Me.NPassTruLba.Size = New System.Drawing.Size(120, 20)
        Me.NPassTruLba.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Blocks"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 13)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "LBA"
        '
        'PassTru
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 590)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "PassTru"
        Me.Text = "PassTru"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.osDisplayMode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelViewIDBuffer.ResumeLayout(False)
        Me.GBVendors.ResumeLayout(False)
        Me.GBVendors.PerformLayout()
        Me.PanelViewHexBuffer.ResumeLayout(False)
        Me.PanelViewHexBuffer.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.OsCommandType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSecurity.ResumeLayout(False)
        Me.PanelSecurity.PerformLayout()
        Me.PanelReadWrite.ResumeLayout(False)
        Me.PanelReadWrite.PerformLayout()
        CType(Me.NPassTruBlocks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NPassTruLba, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelSecurity As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TBReTypePassword As System.Windows.Forms.TextBox
    Friend WithEvents TBPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TBDD4Status As System.Windows.Forms.TextBox
    Friend WithEvents SendCommand As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBCommands As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBDrivesList As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents OsCommandType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents PanelViewHexBuffer As System.Windows.Forms.Panel
    Friend WithEvents TBPassThruResult As System.Windows.Forms.TextBox
    Friend WithEvents GBVendors As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TBVendorName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TBProductID As System.Windows.Forms.TextBox
    Friend WithEvents TBVendorID As System.Windows.Forms.TextBox
    Friend WithEvents PanelViewIDBuffer As System.Windows.Forms.Panel
    Friend WithEvents LBInformation As System.Windows.Forms.ListBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents osDisplayMode As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents PanelReadWrite As System.Windows.Forms.Panel
    Friend WithEvents NPassTruBlocks As System.Windows.Forms.NumericUpDown
    Friend WithEvents NPassTruLba As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
