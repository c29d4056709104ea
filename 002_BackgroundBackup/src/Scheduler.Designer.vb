<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Scheduler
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
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PicBackupAnimation As System.Windows.Forms.Panel
    Friend WithEvents ImageSourceDriveVolumeName As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ImageTargetDrivName As System.Windows.Forms.Label
    Friend WithEvents ImageTargetDrive As System.Windows.Forms.PictureBox
    Friend WithEvents ImageSourceDrive As System.Windows.Forms.PictureBox
    Friend WithEvents ACImageBackup As Infragistics.Win.Misc.CommonControls.AnimationControl
    Friend WithEvents PicScanningFiles As System.Windows.Forms.Panel
    Friend WithEvents PanelDiskCopyNotification As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TBNotification As System.Windows.Forms.TextBox
    Friend WithEvents UBOK As Infragistics.Win.Misc.UltraButton
    Friend Shared WithEvents mNotify As System.Windows.Forms.NotifyIcon
    Friend WithEvents ScheduleAnimation As Infragistics.Win.Misc.CommonControls.AnimationControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Scheduler))
        Me.PanelTaskSchdule = New System.Windows.Forms.Panel
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton
        Me.pgbrProgress = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.lblProgressStatus = New System.Windows.Forms.Label
        Me.PicBackupAnimation = New System.Windows.Forms.Panel
        Me.ImageSourceDriveVolumeName = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ImageTargetDrivName = New System.Windows.Forms.Label
        Me.ImageTargetDrive = New System.Windows.Forms.PictureBox
        Me.ImageSourceDrive = New System.Windows.Forms.PictureBox
        Me.ACImageBackup = New Infragistics.Win.Misc.CommonControls.AnimationControl
        Me.PicScanningFiles = New System.Windows.Forms.Panel
        Me.ScheduleAnimation = New Infragistics.Win.Misc.CommonControls.AnimationControl
        Me.PanelDiskCopyNotification = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TBNotification = New System.Windows.Forms.TextBox
        Me.UBOK = New Infragistics.Win.Misc.UltraButton
        Me.mNotify = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.PanelTaskSchdule.SuspendLayout()
        Me.PicBackupAnimation.SuspendLayout()
        CType(Me.ImageTargetDrive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSourceDrive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PicScanningFiles.SuspendLayout()
        Me.PanelDiskCopyNotification.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTaskSchdule
        '
        Me.PanelTaskSchdule.Controls.Add(Me.UltraButton1)
        Me.PanelTaskSchdule.Controls.Add(Me.pgbrProgress)
        Me.PanelTaskSchdule.Controls.Add(Me.lblProgressStatus)
        Me.PanelTaskSchdule.Controls.Add(Me.PicBackupAnimation)
        Me.PanelTaskSchdule.Controls.Add(Me.PicScanningFiles)
        Me.PanelTaskSchdule.Location = New System.Drawing.Point(0, 0)
        Me.PanelTaskSchdule.Name = "PanelTaskSchdule"
        Me.PanelTaskSchdule.Size = New System.Drawing.Size(420, 202)
        Me.PanelTaskSchdule.TabIndex = 0
        '
        'UltraButton1
        '
        Me.UltraButton1.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Me.UltraButton1.Location = New System.Drawing.Point(343, 176)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.Size = New System.Drawing.Size(75, 23)
        Me.UltraButton1.TabIndex = 166
        Me.UltraButton1.Text = "Cancel"
        Me.UltraButton1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[True]
        '
        'pgbrProgress
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Verdana"
        Me.pgbrProgress.Appearance = Appearance1
        Me.pgbrProgress.BorderStyle = CType(11, Infragistics.Win.UIElementBorderStyle)
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance2.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Me.pgbrProgress.FillAppearance = Appearance2
        Me.pgbrProgress.Location = New System.Drawing.Point(0, 178)
        Me.pgbrProgress.Name = "pgbrProgress"
        Me.pgbrProgress.Size = New System.Drawing.Size(343, 22)
        Me.pgbrProgress.Step = 1
        Me.pgbrProgress.Style = CType(0, Infragistics.Win.UltraWinProgressBar.ProgressBarStyle)
        Me.pgbrProgress.TabIndex = 164
        Me.pgbrProgress.Text = "[Formatted]"
        Me.pgbrProgress.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblProgressStatus
        '
        Me.lblProgressStatus.AutoSize = True
        Me.lblProgressStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgressStatus.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblProgressStatus.Location = New System.Drawing.Point(3, 10)
        Me.lblProgressStatus.Name = "lblProgressStatus"
        Me.lblProgressStatus.Size = New System.Drawing.Size(286, 16)
        Me.lblProgressStatus.TabIndex = 17
        Me.lblProgressStatus.Text = "Data backup in progress....Please wait"
        Me.lblProgressStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicBackupAnimation
        '
        Me.PicBackupAnimation.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PicBackupAnimation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBackupAnimation.Controls.Add(Me.ImageSourceDriveVolumeName)
        Me.PicBackupAnimation.Controls.Add(Me.Label10)
        Me.PicBackupAnimation.Controls.Add(Me.Label6)
        Me.PicBackupAnimation.Controls.Add(Me.ImageTargetDrivName)
        Me.PicBackupAnimation.Controls.Add(Me.ImageTargetDrive)
        Me.PicBackupAnimation.Controls.Add(Me.ImageSourceDrive)
        Me.PicBackupAnimation.Controls.Add(Me.ACImageBackup)
        Me.PicBackupAnimation.Location = New System.Drawing.Point(0, 29)
        Me.PicBackupAnimation.Name = "PicBackupAnimation"
        Me.PicBackupAnimation.Size = New System.Drawing.Size(417, 148)
        Me.PicBackupAnimation.TabIndex = 150
        '
        'ImageSourceDriveVolumeName
        '
        Me.ImageSourceDriveVolumeName.BackColor = System.Drawing.Color.Transparent
        Me.ImageSourceDriveVolumeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImageSourceDriveVolumeName.ForeColor = System.Drawing.Color.Green
        Me.ImageSourceDriveVolumeName.Location = New System.Drawing.Point(30, 122)
        Me.ImageSourceDriveVolumeName.Name = "ImageSourceDriveVolumeName"
        Me.ImageSourceDriveVolumeName.Size = New System.Drawing.Size(88, 13)
        Me.ImageSourceDriveVolumeName.TabIndex = 35
        Me.ImageSourceDriveVolumeName.Text = "Model Number"
        Me.ImageSourceDriveVolumeName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Green
        Me.Label10.Location = New System.Drawing.Point(297, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "Target"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(51, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Source"
        '
        'ImageTargetDrivName
        '
        Me.ImageTargetDrivName.BackColor = System.Drawing.Color.Transparent
        Me.ImageTargetDrivName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImageTargetDrivName.ForeColor = System.Drawing.Color.Green
        Me.ImageTargetDrivName.Location = New System.Drawing.Point(273, 122)
        Me.ImageTargetDrivName.Name = "ImageTargetDrivName"
        Me.ImageTargetDrivName.Size = New System.Drawing.Size(88, 13)
        Me.ImageTargetDrivName.TabIndex = 32
        Me.ImageTargetDrivName.Text = "Model Number"
        Me.ImageTargetDrivName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ImageTargetDrive
        '
        Me.ImageTargetDrive.BackColor = System.Drawing.Color.Transparent
        Me.ImageTargetDrive.Image = CType(resources.GetObject("ImageTargetDrive.Image"), System.Drawing.Image)
        Me.ImageTargetDrive.Location = New System.Drawing.Point(276, 37)
        Me.ImageTargetDrive.Name = "ImageTargetDrive"
        Me.ImageTargetDrive.Size = New System.Drawing.Size(74, 71)
        Me.ImageTargetDrive.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImageTargetDrive.TabIndex = 4
        Me.ImageTargetDrive.TabStop = False
        '
        'ImageSourceDrive
        '
        Me.ImageSourceDrive.BackColor = System.Drawing.Color.Transparent
        Me.ImageSourceDrive.Image = CType(resources.GetObject("ImageSourceDrive.Image"), System.Drawing.Image)
        Me.ImageSourceDrive.Location = New System.Drawing.Point(33, 31)
        Me.ImageSourceDrive.Name = "ImageSourceDrive"
        Me.ImageSourceDrive.Size = New System.Drawing.Size(74, 71)
        Me.ImageSourceDrive.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImageSourceDrive.TabIndex = 3
        Me.ImageSourceDrive.TabStop = False
        '
        'ACImageBackup
        '
        Me.ACImageBackup.AutoPlay = True
        Me.ACImageBackup.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ACImageBackup.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ACImageBackup.Location = New System.Drawing.Point(40, 34)
        Me.ACImageBackup.Name = "ACImageBackup"
        Me.ACImageBackup.Size = New System.Drawing.Size(317, 68)
        Me.ACImageBackup.TabIndex = 30
        '
        'PicScanningFiles
        '
        Me.PicScanningFiles.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PicScanningFiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicScanningFiles.Controls.Add(Me.ScheduleAnimation)
        Me.PicScanningFiles.Location = New System.Drawing.Point(0, 29)
        Me.PicScanningFiles.Name = "PicScanningFiles"
        Me.PicScanningFiles.Size = New System.Drawing.Size(417, 148)
        Me.PicScanningFiles.TabIndex = 167
        '
        'ScheduleAnimation
        '
        Me.ScheduleAnimation.AnimationSource = CType(151, Infragistics.Win.Misc.CommonControls.AnimationType)
        Me.ScheduleAnimation.AutoCenter = True
        Me.ScheduleAnimation.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ScheduleAnimation.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ScheduleAnimation.Location = New System.Drawing.Point(64, 31)
        Me.ScheduleAnimation.Name = "ScheduleAnimation"
        Me.ScheduleAnimation.Size = New System.Drawing.Size(289, 66)
        Me.ScheduleAnimation.TabIndex = 2
        '
        'PanelDiskCopyNotification
        '
        Me.PanelDiskCopyNotification.Controls.Add(Me.Panel4)
        Me.PanelDiskCopyNotification.Location = New System.Drawing.Point(0, 0)
        Me.PanelDiskCopyNotification.Name = "PanelDiskCopyNotification"
        Me.PanelDiskCopyNotification.Size = New System.Drawing.Size(420, 202)
        Me.PanelDiskCopyNotification.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.TBNotification)
        Me.Panel4.Controls.Add(Me.UBOK)
        Me.Panel4.Location = New System.Drawing.Point(1, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(417, 202)
        Me.Panel4.TabIndex = 150
        '
        'TBNotification
        '
        Me.TBNotification.BackColor = System.Drawing.Color.White
        Me.TBNotification.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBNotification.ForeColor = System.Drawing.Color.Green
        Me.TBNotification.Location = New System.Drawing.Point(42, 39)
        Me.TBNotification.Multiline = True
        Me.TBNotification.Name = "TBNotification"
        Me.TBNotification.ReadOnly = True
        Me.TBNotification.Size = New System.Drawing.Size(316, 89)
        Me.TBNotification.TabIndex = 167
        '
        'UBOK
        '
        Me.UBOK.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Me.UBOK.Location = New System.Drawing.Point(153, 152)
        Me.UBOK.Name = "UBOK"
        Me.UBOK.Size = New System.Drawing.Size(75, 23)
        Me.UBOK.TabIndex = 166
        Me.UBOK.Text = "OK"
        Me.UBOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.[True]
        '
        'mNotify
        '
        Me.mNotify.Icon = CType(resources.GetObject("mNotify.Icon"), System.Drawing.Icon)
        Me.mNotify.Text = "NotifyIcon1"
        Me.mNotify.Visible = True
        '
        'Scheduler
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(418, 201)
        Me.Controls.Add(Me.PanelTaskSchdule)
        Me.Controls.Add(Me.PanelDiskCopyNotification)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Scheduler"
        Me.Text = "Form1"
        Me.PanelTaskSchdule.ResumeLayout(False)
        Me.PanelTaskSchdule.PerformLayout()
        Me.PicBackupAnimation.ResumeLayout(False)
        Me.PicBackupAnimation.PerformLayout()
        CType(Me.ImageTargetDrive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSourceDrive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PicScanningFiles.ResumeLayout(False)
        Me.PanelDiskCopyNotification.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelTaskSchdule As System.Windows.Forms.Panel
    Friend WithEvents lblProgressStatus As System.Windows.Forms.Label
    Friend WithEvents pgbrProgress As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
End Class
