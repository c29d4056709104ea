<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Signature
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
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.PanelSignatureDetails = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.UBModify = New Infragistics.Win.Misc.UltraButton
        Me.EzTouchDriveList = New System.Windows.Forms.ComboBox
        Me.EzTouch = New System.Windows.Forms.PictureBox
        Me.UBUtilityUpdateDriveList = New Infragistics.Win.Misc.UltraButton
        Me.osUtilityDriveType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.CBUtilityDriveList = New System.Windows.Forms.ComboBox
        Me.TBUtilityDriveInfo = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TBGeneral = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TBBackupDriveInfo = New System.Windows.Forms.TextBox
        Me.CBSignaturesList = New System.Windows.Forms.ComboBox
        Me.GBSourceDrive = New System.Windows.Forms.GroupBox
        Me.TBSourceDriveInfo = New System.Windows.Forms.TextBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RecoveryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SignaturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RecoveyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EzTuchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PanelSignatureRecovery = New System.Windows.Forms.Panel
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.TBRecoveryGeneral = New System.Windows.Forms.TextBox
        Me.RecoverSignature = New Infragistics.Win.Misc.UltraButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.TBRecoveryTarget = New System.Windows.Forms.TextBox
        Me.CBVolumesList = New System.Windows.Forms.ComboBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.TBRecoverySource = New System.Windows.Forms.TextBox
        Me.PanelSignatureDetails.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.EzTouch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.osUtilityDriveType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GBSourceDrive.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.PanelSignatureRecovery.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelSignatureDetails
        '
        Me.PanelSignatureDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelSignatureDetails.Controls.Add(Me.GroupBox3)
        Me.PanelSignatureDetails.Controls.Add(Me.GroupBox2)
        Me.PanelSignatureDetails.Controls.Add(Me.GroupBox1)
        Me.PanelSignatureDetails.Controls.Add(Me.CBSignaturesList)
        Me.PanelSignatureDetails.Controls.Add(Me.GBSourceDrive)
        Me.PanelSignatureDetails.Location = New System.Drawing.Point(0, 27)
        Me.PanelSignatureDetails.Name = "PanelSignatureDetails"
        Me.PanelSignatureDetails.Size = New System.Drawing.Size(708, 488)
        Me.PanelSignatureDetails.TabIndex = 33
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.UBModify)
        Me.GroupBox3.Controls.Add(Me.EzTouchDriveList)
        Me.GroupBox3.Controls.Add(Me.EzTouch)
        Me.GroupBox3.Controls.Add(Me.UBUtilityUpdateDriveList)
        Me.GroupBox3.Controls.Add(Me.osUtilityDriveType)
        Me.GroupBox3.Controls.Add(Me.CBUtilityDriveList)
        Me.GroupBox3.Controls.Add(Me.TBUtilityDriveInfo)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(421, 49)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(247, 395)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Drive List"
        '
        'UBModify
        '
        Appearance1.BackColor = System.Drawing.Color.Lime
        Me.UBModify.Appearance = Appearance1
        Me.UBModify.Location = New System.Drawing.Point(141, 24)
        Me.UBModify.Name = "UBModify"
        Me.UBModify.Size = New System.Drawing.Size(75, 23)
        Me.UBModify.TabIndex = 9
        Me.UBModify.Text = "Modify"
        '
        'EzTouchDriveList
        '
        Me.EzTouchDriveList.FormattingEnabled = True
        Me.EzTouchDriveList.Location = New System.Drawing.Point(6, 302)
        Me.EzTouchDriveList.Name = "EzTouchDriveList"
        Me.EzTouchDriveList.Size = New System.Drawing.Size(148, 21)
        Me.EzTouchDriveList.TabIndex = 8
        '
        'EzTouch
        '
        Me.EzTouch.BackColor = System.Drawing.Color.White
        Me.EzTouch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EzTouch.Location = New System.Drawing.Point(179, 292)
        Me.EzTouch.Name = "EzTouch"
        Me.EzTouch.Size = New System.Drawing.Size(49, 40)
        Me.EzTouch.TabIndex = 7
        Me.EzTouch.TabStop = False
        '
        'UBUtilityUpdateDriveList
        '
        Appearance2.BackColor = System.Drawing.Color.Lime
        Me.UBUtilityUpdateDriveList.Appearance = Appearance2
        Me.UBUtilityUpdateDriveList.Location = New System.Drawing.Point(6, 24)
        Me.UBUtilityUpdateDriveList.Name = "UBUtilityUpdateDriveList"
        Me.UBUtilityUpdateDriveList.Size = New System.Drawing.Size(75, 23)
        Me.UBUtilityUpdateDriveList.TabIndex = 6
        Me.UBUtilityUpdateDriveList.Text = "Update"
        '
        'osUtilityDriveType
        '
        Me.osUtilityDriveType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        ValueListItem1.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem1.DataValue = "Physical"
        ValueListItem1.DisplayText = "Physical"
        ValueListItem2.DataValue = "Virtual"
        ValueListItem2.DisplayText = "Virtual"
        Me.osUtilityDriveType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.osUtilityDriveType.Location = New System.Drawing.Point(6, 53)
        Me.osUtilityDriveType.Name = "osUtilityDriveType"
        Me.osUtilityDriveType.Size = New System.Drawing.Size(118, 18)
        Me.osUtilityDriveType.TabIndex = 5
        '
        'CBUtilityDriveList
        '
        Me.CBUtilityDriveList.FormattingEnabled = True
        Me.CBUtilityDriveList.Location = New System.Drawing.Point(6, 87)
        Me.CBUtilityDriveList.Name = "CBUtilityDriveList"
        Me.CBUtilityDriveList.Size = New System.Drawing.Size(237, 21)
        Me.CBUtilityDriveList.TabIndex = 4
        '
        'TBUtilityDriveInfo
        '
        Me.TBUtilityDriveInfo.BackColor = System.Drawing.Color.White
        Me.TBUtilityDriveInfo.Location = New System.Drawing.Point(6, 114)
        Me.TBUtilityDriveInfo.Multiline = True
        Me.TBUtilityDriveInfo.Name = "TBUtilityDriveInfo"
        Me.TBUtilityDriveInfo.ReadOnly = True
        Me.TBUtilityDriveInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBUtilityDriveInfo.Size = New System.Drawing.Size(237, 157)
        Me.TBUtilityDriveInfo.TabIndex = 0
        Me.TBUtilityDriveInfo.TabStop = False
        Me.TBUtilityDriveInfo.WordWrap = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TBGeneral)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(34, 70)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(381, 115)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "General"
        '
        'TBGeneral
        '
        Me.TBGeneral.BackColor = System.Drawing.Color.White
        Me.TBGeneral.Location = New System.Drawing.Point(6, 17)
        Me.TBGeneral.Multiline = True
        Me.TBGeneral.Name = "TBGeneral"
        Me.TBGeneral.ReadOnly = True
        Me.TBGeneral.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TBGeneral.Size = New System.Drawing.Size(369, 93)
        Me.TBGeneral.TabIndex = 0
        Me.TBGeneral.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TBBackupDriveInfo)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(34, 322)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(381, 122)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Backup Drive"
        '
        'TBBackupDriveInfo
        '
        Me.TBBackupDriveInfo.BackColor = System.Drawing.Color.White
        Me.TBBackupDriveInfo.Location = New System.Drawing.Point(6, 19)
        Me.TBBackupDriveInfo.Multiline = True
        Me.TBBackupDriveInfo.Name = "TBBackupDriveInfo"
        Me.TBBackupDriveInfo.ReadOnly = True
        Me.TBBackupDriveInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TBBackupDriveInfo.Size = New System.Drawing.Size(369, 97)
        Me.TBBackupDriveInfo.TabIndex = 0
        Me.TBBackupDriveInfo.TabStop = False
        Me.TBBackupDriveInfo.WordWrap = False
        '
        'CBSignaturesList
        '
        Me.CBSignaturesList.FormattingEnabled = True
        Me.CBSignaturesList.Location = New System.Drawing.Point(34, 38)
        Me.CBSignaturesList.Name = "CBSignaturesList"
        Me.CBSignaturesList.Size = New System.Drawing.Size(151, 21)
        Me.CBSignaturesList.TabIndex = 3
        '
        'GBSourceDrive
        '
        Me.GBSourceDrive.Controls.Add(Me.TBSourceDriveInfo)
        Me.GBSourceDrive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBSourceDrive.ForeColor = System.Drawing.Color.Navy
        Me.GBSourceDrive.Location = New System.Drawing.Point(34, 197)
        Me.GBSourceDrive.Name = "GBSourceDrive"
        Me.GBSourceDrive.Size = New System.Drawing.Size(381, 114)
        Me.GBSourceDrive.TabIndex = 1
        Me.GBSourceDrive.TabStop = False
        Me.GBSourceDrive.Text = "Source Drive"
        '
        'TBSourceDriveInfo
        '
        Me.TBSourceDriveInfo.BackColor = System.Drawing.Color.White
        Me.TBSourceDriveInfo.Location = New System.Drawing.Point(6, 19)
        Me.TBSourceDriveInfo.Multiline = True
        Me.TBSourceDriveInfo.Name = "TBSourceDriveInfo"
        Me.TBSourceDriveInfo.ReadOnly = True
        Me.TBSourceDriveInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TBSourceDriveInfo.Size = New System.Drawing.Size(369, 93)
        Me.TBSourceDriveInfo.TabIndex = 0
        Me.TBSourceDriveInfo.TabStop = False
        Me.TBSourceDriveInfo.WordWrap = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.RecoveryToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(707, 24)
        Me.MenuStrip1.TabIndex = 34
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'RecoveryToolStripMenuItem
        '
        Me.RecoveryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SignaturesToolStripMenuItem, Me.RecoveyToolStripMenuItem, Me.EzTuchToolStripMenuItem})
        Me.RecoveryToolStripMenuItem.Name = "RecoveryToolStripMenuItem"
        Me.RecoveryToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.RecoveryToolStripMenuItem.Text = "Panels"
        '
        'SignaturesToolStripMenuItem
        '
        Me.SignaturesToolStripMenuItem.Name = "SignaturesToolStripMenuItem"
        Me.SignaturesToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.SignaturesToolStripMenuItem.Text = "Signatures"
        '
        'RecoveyToolStripMenuItem
        '
        Me.RecoveyToolStripMenuItem.Name = "RecoveyToolStripMenuItem"
        Me.RecoveyToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.RecoveyToolStripMenuItem.Text = "Recovey"
        '
        'EzTuchToolStripMenuItem
        '
        Me.EzTuchToolStripMenuItem.Name = "EzTuchToolStripMenuItem"
        Me.EzTuchToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.EzTuchToolStripMenuItem.Text = "EzTuch"
        '
        'PanelSignatureRecovery
        '
        Me.PanelSignatureRecovery.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelSignatureRecovery.Controls.Add(Me.GroupBox6)
        Me.PanelSignatureRecovery.Controls.Add(Me.RecoverSignature)
        Me.PanelSignatureRecovery.Controls.Add(Me.GroupBox7)
        Me.PanelSignatureRecovery.Controls.Add(Me.CBVolumesList)
        Me.PanelSignatureRecovery.Controls.Add(Me.GroupBox8)
        Me.PanelSignatureRecovery.Location = New System.Drawing.Point(0, 27)
        Me.PanelSignatureRecovery.Name = "PanelSignatureRecovery"
        Me.PanelSignatureRecovery.Size = New System.Drawing.Size(708, 488)
        Me.PanelSignatureRecovery.TabIndex = 37
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TBRecoveryGeneral)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox6.Location = New System.Drawing.Point(34, 70)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(381, 115)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "General"
        '
        'TBRecoveryGeneral
        '
        Me.TBRecoveryGeneral.BackColor = System.Drawing.Color.White
        Me.TBRecoveryGeneral.Location = New System.Drawing.Point(6, 17)
        Me.TBRecoveryGeneral.Multiline = True
        Me.TBRecoveryGeneral.Name = "TBRecoveryGeneral"
        Me.TBRecoveryGeneral.ReadOnly = True
        Me.TBRecoveryGeneral.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TBRecoveryGeneral.Size = New System.Drawing.Size(369, 93)
        Me.TBRecoveryGeneral.TabIndex = 0
        Me.TBRecoveryGeneral.TabStop = False
        '
        'RecoverSignature
        '
        Appearance3.BackColor = System.Drawing.Color.Lime
        Me.RecoverSignature.Appearance = Appearance3
        Me.RecoverSignature.Location = New System.Drawing.Point(340, 38)
        Me.RecoverSignature.Name = "RecoverSignature"
        Me.RecoverSignature.Size = New System.Drawing.Size(75, 23)
        Me.RecoverSignature.TabIndex = 6
        Me.RecoverSignature.Text = "Recover"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TBRecoveryTarget)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox7.Location = New System.Drawing.Point(34, 322)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(381, 122)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Backup Drive"
        '
        'TBRecoveryTarget
        '
        Me.TBRecoveryTarget.BackColor = System.Drawing.Color.White
        Me.TBRecoveryTarget.Location = New System.Drawing.Point(6, 19)
        Me.TBRecoveryTarget.Multiline = True
        Me.TBRecoveryTarget.Name = "TBRecoveryTarget"
        Me.TBRecoveryTarget.ReadOnly = True
        Me.TBRecoveryTarget.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TBRecoveryTarget.Size = New System.Drawing.Size(369, 97)
        Me.TBRecoveryTarget.TabIndex = 0
        Me.TBRecoveryTarget.TabStop = False
        Me.TBRecoveryTarget.WordWrap = False
        '
        'CBVolumesList
        '
        Me.CBVolumesList.FormattingEnabled = True
        Me.CBVolumesList.Location = New System.Drawing.Point(34, 38)
        Me.CBVolumesList.Name = "CBVolumesList"
        Me.CBVolumesList.Size = New System.Drawing.Size(151, 21)
        Me.CBVolumesList.TabIndex = 3
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.TBRecoverySource)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox8.Location = New System.Drawing.Point(34, 197)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(381, 114)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Source Drive"
        '
        'TBRecoverySource
        '
        Me.TBRecoverySource.BackColor = System.Drawing.Color.White
        Me.TBRecoverySource.Location = New System.Drawing.Point(6, 19)
        Me.TBRecoverySource.Multiline = True
        Me.TBRecoverySource.Name = "TBRecoverySource"
        Me.TBRecoverySource.ReadOnly = True
        Me.TBRecoverySource.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TBRecoverySource.Size = New System.Drawing.Size(369, 93)
        Me.TBRecoverySource.TabIndex = 0
        Me.TBRecoverySource.TabStop = False
        Me.TBRecoverySource.WordWrap = False
        '
        'Signature
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(707, 513)
        Me.Controls.Add(Me.PanelSignatureDetails)
        Me.Controls.Add(Me.PanelSignatureRecovery)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Signature"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Signature"
        Me.PanelSignatureDetails.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.EzTouch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.osUtilityDriveType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GBSourceDrive.ResumeLayout(False)
        Me.GBSourceDrive.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.PanelSignatureRecovery.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelSignatureDetails As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents EzTouchDriveList As System.Windows.Forms.ComboBox
    Friend WithEvents EzTouch As System.Windows.Forms.PictureBox
    Friend WithEvents UBUtilityUpdateDriveList As Infragistics.Win.Misc.UltraButton
    Friend WithEvents osUtilityDriveType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents CBUtilityDriveList As System.Windows.Forms.ComboBox
    Friend WithEvents TBUtilityDriveInfo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TBGeneral As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TBBackupDriveInfo As System.Windows.Forms.TextBox
    Friend WithEvents CBSignaturesList As System.Windows.Forms.ComboBox
    Friend WithEvents GBSourceDrive As System.Windows.Forms.GroupBox
    Friend WithEvents TBSourceDriveInfo As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelSignatureRecovery As System.Windows.Forms.Panel
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TBRecoveryGeneral As System.Windows.Forms.TextBox
    Friend WithEvents RecoverSignature As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TBRecoveryTarget As System.Windows.Forms.TextBox
    Friend WithEvents CBVolumesList As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents TBRecoverySource As System.Windows.Forms.TextBox
    Friend WithEvents RecoveryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SignaturesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecoveyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EzTuchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UBModify As Infragistics.Win.Misc.UltraButton
End Class
