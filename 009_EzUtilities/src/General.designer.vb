Partial Class General
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ButtonSelectUtilityFunctionAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UBSyncronizeFilesAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UBStartCopyAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UBCompareAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UBDuplicateAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UBCompareFilesAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.PanelGeneralItems = New System.Windows.Forms.Panel
        Me.GBUtilityWizard = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.LBUtilityFunctions = New System.Windows.Forms.ListBox
        Me.ButtonSelectUtilityFunction = New Infragistics.Win.Misc.UltraButton
        Me.GBConfigurationFile = New System.Windows.Forms.GroupBox
        Me.LBConfigurationDrive = New System.Windows.Forms.ListBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.LBConfigurationItems = New System.Windows.Forms.ListBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.CBConfigurationFile = New System.Windows.Forms.ComboBox
        Me.GBSkipedFilesEditor = New System.Windows.Forms.GroupBox
        Me.LabelFileToCopy = New System.Windows.Forms.Label
        Me.LabeOldPath = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.LBSkippedFiles = New System.Windows.Forms.ListBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.UBSyncronizeFiles = New Infragistics.Win.Misc.UltraButton
        Me.CBNewPath = New System.Windows.Forms.ComboBox
        Me.CBFilePath = New System.Windows.Forms.ComboBox
        Me.GBLockFileEditor = New System.Windows.Forms.GroupBox
        Me.CBCompare = New System.Windows.Forms.CheckBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.UBStartCopy = New Infragistics.Win.Misc.UltraButton
        Me.CbNewFileName = New System.Windows.Forms.ComboBox
        Me.CBFileToDuplicate = New System.Windows.Forms.ComboBox
        Me.GBFileDuplicator = New System.Windows.Forms.GroupBox
        Me.LabelHiddenFiles = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.LabelPhaseNumber = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.CBPageFile = New System.Windows.Forms.CheckBox
        Me.CBOverWrite = New System.Windows.Forms.CheckBox
        Me.UBCompare = New Infragistics.Win.Misc.UltraButton
        Me.ListBoxFailedFiles = New System.Windows.Forms.ListBox
        Me.LabelToSmallToProcess = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.LabelTotalLockedFiles = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.LabelTotalFailedToCompare = New System.Windows.Forms.Label
        Me.LabelTotalFailedToDuplicate = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LabelTotalFileFaile = New System.Windows.Forms.Label
        Me.LabelTotalFiles = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.labelTragetFile = New System.Windows.Forms.Label
        Me.LabelCurrentFunction = New System.Windows.Forms.Label
        Me.LabelFileName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.UBDuplicate = New Infragistics.Win.Misc.UltraButton
        Me.CBBackupVolume = New System.Windows.Forms.ComboBox
        Me.CBSourceVolume = New System.Windows.Forms.ComboBox
        Me.GBFilesCompare = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.CBPageFile_ = New System.Windows.Forms.CheckBox
        Me.ListBoxFailedFiles_ = New System.Windows.Forms.ListBox
        Me.LabelToSmallToProcess_ = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.LabelTotalLockedFiles_ = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.LabelTotalFailedToCompare_ = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.LabelTotalFiles_ = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.LabelTragetFile_ = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.LabelFileName_ = New System.Windows.Forms.Label
        Me.LabelFile2 = New System.Windows.Forms.Label
        Me.LabelFile1 = New System.Windows.Forms.Label
        Me.UBCompareFiles = New Infragistics.Win.Misc.UltraButton
        Me.CBFile1 = New System.Windows.Forms.ComboBox
        Me.CBTargetVolume = New System.Windows.Forms.ComboBox
        Me.CBFile2 = New System.Windows.Forms.ComboBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FilesDuplicatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LockFillesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigurationFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopounsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FeaturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SchedulingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CCopyAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.JournalingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PassThruToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HexEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DiskManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BackupLocationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DupliDiskmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EzMountFunctionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FunctionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileDuplicatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FilesCompareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LockFilesEdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SkipedFilesEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VolumeCompareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DirectoryPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VolumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DuplicateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VolumeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DiskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyFileExToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RealoadDiskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BCDEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetTotalFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SecficFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EzBackupUsersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActivationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UnInstallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActivateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CouponToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UnInstallCouponToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadPreferancesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GerRemovalePolicyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FtpFunctionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DownLoadFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.XMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReadXmlFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WriteXmlFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VolumeAssigmentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ScDeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InstallEzWatchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SurveyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NtUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateDirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MappingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CouponTestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateExceptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VersionSelectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegistryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CdDownLoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActivationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SchedulingEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExnendedAttributeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DD5ImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowStructuresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShwoDrivesListStructureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.LblFiles = New System.Windows.Forms.Label
        Me.LabelFilesFound = New System.Windows.Forms.Label
        Me.BCDEditToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PanelGeneralItems.SuspendLayout()
        Me.GBUtilityWizard.SuspendLayout()
        Me.GBConfigurationFile.SuspendLayout()
        Me.GBSkipedFilesEditor.SuspendLayout()
        Me.GBLockFileEditor.SuspendLayout()
        Me.GBFileDuplicator.SuspendLayout()
        Me.GBFilesCompare.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelGeneralItems
        '
        Me.PanelGeneralItems.BackColor = System.Drawing.Color.White
        Me.PanelGeneralItems.Controls.Add(Me.GBUtilityWizard)
        Me.PanelGeneralItems.Controls.Add(Me.GBSkipedFilesEditor)
        Me.PanelGeneralItems.Controls.Add(Me.GBLockFileEditor)
        Me.PanelGeneralItems.Controls.Add(Me.GBFileDuplicator)
        Me.PanelGeneralItems.Controls.Add(Me.GBFilesCompare)
        Me.PanelGeneralItems.Location = New System.Drawing.Point(0, 27)
        Me.PanelGeneralItems.Name = "PanelGeneralItems"
        Me.PanelGeneralItems.Size = New System.Drawing.Size(753, 460)
        Me.PanelGeneralItems.TabIndex = 0
        '
        'GBUtilityWizard
        '
        Me.GBUtilityWizard.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GBUtilityWizard.Controls.Add(Me.Label14)
        Me.GBUtilityWizard.Controls.Add(Me.LBUtilityFunctions)
        Me.GBUtilityWizard.Controls.Add(Me.ButtonSelectUtilityFunction)
        Me.GBUtilityWizard.Controls.Add(Me.GBConfigurationFile)
        Me.GBUtilityWizard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBUtilityWizard.ForeColor = System.Drawing.Color.Navy
        Me.GBUtilityWizard.Location = New System.Drawing.Point(0, 0)
        Me.GBUtilityWizard.Name = "GBUtilityWizard"
        Me.GBUtilityWizard.Size = New System.Drawing.Size(750, 460)
        Me.GBUtilityWizard.TabIndex = 52
        Me.GBUtilityWizard.TabStop = False
        Me.GBUtilityWizard.Text = "Utility Wizard"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(241, 187)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(212, 20)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "EzBackup Editors Wizard"
        '
        'LBUtilityFunctions
        '
        Me.LBUtilityFunctions.FormattingEnabled = True
        Me.LBUtilityFunctions.Location = New System.Drawing.Point(189, 269)
        Me.LBUtilityFunctions.Name = "LBUtilityFunctions"
        Me.LBUtilityFunctions.ScrollAlwaysVisible = True
        Me.LBUtilityFunctions.Size = New System.Drawing.Size(344, 108)
        Me.LBUtilityFunctions.TabIndex = 24
        '
        'ButtonSelectUtilityFunction
        '
        ButtonSelectUtilityFunctionAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonSelectUtilityFunction.Appearance = ButtonSelectUtilityFunctionAppearance
        Me.ButtonSelectUtilityFunction.Location = New System.Drawing.Point(287, 402)
        Me.ButtonSelectUtilityFunction.Name = "ButtonSelectUtilityFunction"
        Me.ButtonSelectUtilityFunction.Size = New System.Drawing.Size(95, 23)
        Me.ButtonSelectUtilityFunction.TabIndex = 10
        Me.ButtonSelectUtilityFunction.Text = "Start"
        '
        'GBConfigurationFile
        '
        Me.GBConfigurationFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GBConfigurationFile.Controls.Add(Me.LBConfigurationDrive)
        Me.GBConfigurationFile.Controls.Add(Me.Label11)
        Me.GBConfigurationFile.Controls.Add(Me.LBConfigurationItems)
        Me.GBConfigurationFile.Controls.Add(Me.Label15)
        Me.GBConfigurationFile.Controls.Add(Me.CBConfigurationFile)
        Me.GBConfigurationFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBConfigurationFile.ForeColor = System.Drawing.Color.Navy
        Me.GBConfigurationFile.Location = New System.Drawing.Point(0, 0)
        Me.GBConfigurationFile.Name = "GBConfigurationFile"
        Me.GBConfigurationFile.Size = New System.Drawing.Size(750, 460)
        Me.GBConfigurationFile.TabIndex = 56
        Me.GBConfigurationFile.TabStop = False
        Me.GBConfigurationFile.Text = "Configuration File Editors"
        '
        'LBConfigurationDrive
        '
        Me.LBConfigurationDrive.FormattingEnabled = True
        Me.LBConfigurationDrive.Location = New System.Drawing.Point(23, 275)
        Me.LBConfigurationDrive.Name = "LBConfigurationDrive"
        Me.LBConfigurationDrive.ScrollAlwaysVisible = True
        Me.LBConfigurationDrive.Size = New System.Drawing.Size(712, 134)
        Me.LBConfigurationDrive.TabIndex = 31
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 437)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 13)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Label4"
        '
        'LBConfigurationItems
        '
        Me.LBConfigurationItems.FormattingEnabled = True
        Me.LBConfigurationItems.Location = New System.Drawing.Point(23, 114)
        Me.LBConfigurationItems.Name = "LBConfigurationItems"
        Me.LBConfigurationItems.ScrollAlwaysVisible = True
        Me.LBConfigurationItems.Size = New System.Drawing.Size(329, 134)
        Me.LBConfigurationItems.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(20, 29)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(146, 13)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Select Configuration File"
        '
        'CBConfigurationFile
        '
        Me.CBConfigurationFile.FormattingEnabled = True
        Me.CBConfigurationFile.Location = New System.Drawing.Point(23, 50)
        Me.CBConfigurationFile.Name = "CBConfigurationFile"
        Me.CBConfigurationFile.Size = New System.Drawing.Size(328, 21)
        Me.CBConfigurationFile.TabIndex = 4
        '
        'GBSkipedFilesEditor
        '
        Me.GBSkipedFilesEditor.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GBSkipedFilesEditor.Controls.Add(Me.LabelFileToCopy)
        Me.GBSkipedFilesEditor.Controls.Add(Me.LabeOldPath)
        Me.GBSkipedFilesEditor.Controls.Add(Me.Label10)
        Me.GBSkipedFilesEditor.Controls.Add(Me.Label8)
        Me.GBSkipedFilesEditor.Controls.Add(Me.LBSkippedFiles)
        Me.GBSkipedFilesEditor.Controls.Add(Me.Label9)
        Me.GBSkipedFilesEditor.Controls.Add(Me.UBSyncronizeFiles)
        Me.GBSkipedFilesEditor.Controls.Add(Me.CBNewPath)
        Me.GBSkipedFilesEditor.Controls.Add(Me.CBFilePath)
        Me.GBSkipedFilesEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBSkipedFilesEditor.ForeColor = System.Drawing.Color.Navy
        Me.GBSkipedFilesEditor.Location = New System.Drawing.Point(0, 0)
        Me.GBSkipedFilesEditor.Name = "GBSkipedFilesEditor"
        Me.GBSkipedFilesEditor.Size = New System.Drawing.Size(753, 460)
        Me.GBSkipedFilesEditor.TabIndex = 57
        Me.GBSkipedFilesEditor.TabStop = False
        Me.GBSkipedFilesEditor.Text = "Skipped Files Editors"
        '
        'LabelFileToCopy
        '
        Me.LabelFileToCopy.AutoSize = True
        Me.LabelFileToCopy.Location = New System.Drawing.Point(6, 437)
        Me.LabelFileToCopy.Name = "LabelFileToCopy"
        Me.LabelFileToCopy.Size = New System.Drawing.Size(45, 13)
        Me.LabelFileToCopy.TabIndex = 30
        Me.LabelFileToCopy.Text = "Label4"
        '
        'LabeOldPath
        '
        Me.LabeOldPath.AutoSize = True
        Me.LabeOldPath.Location = New System.Drawing.Point(22, 94)
        Me.LabeOldPath.Name = "LabeOldPath"
        Me.LabeOldPath.Size = New System.Drawing.Size(25, 13)
        Me.LabeOldPath.TabIndex = 29
        Me.LabeOldPath.Text = "C:\"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(22, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Old Path"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(275, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(102, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Select New Path"
        '
        'LBSkippedFiles
        '
        Me.LBSkippedFiles.FormattingEnabled = True
        Me.LBSkippedFiles.Location = New System.Drawing.Point(6, 278)
        Me.LBSkippedFiles.Name = "LBSkippedFiles"
        Me.LBSkippedFiles.ScrollAlwaysVisible = True
        Me.LBSkippedFiles.Size = New System.Drawing.Size(667, 134)
        Me.LBSkippedFiles.TabIndex = 24
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Select Files List"
        '
        'UBSyncronizeFiles
        '
        UBSyncronizeFilesAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.UBSyncronizeFiles.Appearance = UBSyncronizeFilesAppearance
        Me.UBSyncronizeFiles.Location = New System.Drawing.Point(155, 90)
        Me.UBSyncronizeFiles.Name = "UBSyncronizeFiles"
        Me.UBSyncronizeFiles.Size = New System.Drawing.Size(95, 23)
        Me.UBSyncronizeFiles.TabIndex = 10
        Me.UBSyncronizeFiles.Text = "Copy Over"
        '
        'CBNewPath
        '
        Me.CBNewPath.FormattingEnabled = True
        Me.CBNewPath.Location = New System.Drawing.Point(278, 93)
        Me.CBNewPath.Name = "CBNewPath"
        Me.CBNewPath.Size = New System.Drawing.Size(104, 21)
        Me.CBNewPath.TabIndex = 8
        '
        'CBFilePath
        '
        Me.CBFilePath.FormattingEnabled = True
        Me.CBFilePath.Location = New System.Drawing.Point(23, 50)
        Me.CBFilePath.Name = "CBFilePath"
        Me.CBFilePath.Size = New System.Drawing.Size(493, 21)
        Me.CBFilePath.TabIndex = 4
        '
        'GBLockFileEditor
        '
        Me.GBLockFileEditor.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GBLockFileEditor.Controls.Add(Me.CBCompare)
        Me.GBLockFileEditor.Controls.Add(Me.ListBox1)
        Me.GBLockFileEditor.Controls.Add(Me.Label21)
        Me.GBLockFileEditor.Controls.Add(Me.Label22)
        Me.GBLockFileEditor.Controls.Add(Me.UBStartCopy)
        Me.GBLockFileEditor.Controls.Add(Me.CbNewFileName)
        Me.GBLockFileEditor.Controls.Add(Me.CBFileToDuplicate)
        Me.GBLockFileEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBLockFileEditor.ForeColor = System.Drawing.Color.Navy
        Me.GBLockFileEditor.Location = New System.Drawing.Point(0, 0)
        Me.GBLockFileEditor.Name = "GBLockFileEditor"
        Me.GBLockFileEditor.Size = New System.Drawing.Size(750, 460)
        Me.GBLockFileEditor.TabIndex = 55
        Me.GBLockFileEditor.TabStop = False
        Me.GBLockFileEditor.Text = "Lock File Wizard"
        '
        'CBCompare
        '
        Me.CBCompare.AutoSize = True
        Me.CBCompare.Location = New System.Drawing.Point(23, 126)
        Me.CBCompare.Name = "CBCompare"
        Me.CBCompare.Size = New System.Drawing.Size(105, 17)
        Me.CBCompare.TabIndex = 26
        Me.CBCompare.Text = "Compare Files"
        Me.CBCompare.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(6, 278)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.ScrollAlwaysVisible = True
        Me.ListBox1.Size = New System.Drawing.Size(667, 134)
        Me.ListBox1.TabIndex = 24
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(20, 77)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(92, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "New File Name"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(20, 29)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 13)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "File To Duplicate"
        '
        'UBStartCopy
        '
        UBStartCopyAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.UBStartCopy.Appearance = UBStartCopyAppearance
        Me.UBStartCopy.Location = New System.Drawing.Point(522, 50)
        Me.UBStartCopy.Name = "UBStartCopy"
        Me.UBStartCopy.Size = New System.Drawing.Size(95, 23)
        Me.UBStartCopy.TabIndex = 10
        Me.UBStartCopy.Text = "Duplicate"
        '
        'CbNewFileName
        '
        Me.CbNewFileName.Enabled = False
        Me.CbNewFileName.FormattingEnabled = True
        Me.CbNewFileName.Location = New System.Drawing.Point(23, 91)
        Me.CbNewFileName.Name = "CbNewFileName"
        Me.CbNewFileName.Size = New System.Drawing.Size(493, 21)
        Me.CbNewFileName.TabIndex = 8
        '
        'CBFileToDuplicate
        '
        Me.CBFileToDuplicate.FormattingEnabled = True
        Me.CBFileToDuplicate.Location = New System.Drawing.Point(23, 50)
        Me.CBFileToDuplicate.Name = "CBFileToDuplicate"
        Me.CBFileToDuplicate.Size = New System.Drawing.Size(493, 21)
        Me.CBFileToDuplicate.TabIndex = 4
        '
        'GBFileDuplicator
        '
        Me.GBFileDuplicator.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GBFileDuplicator.Controls.Add(Me.LabelHiddenFiles)
        Me.GBFileDuplicator.Controls.Add(Me.Label17)
        Me.GBFileDuplicator.Controls.Add(Me.LabelPhaseNumber)
        Me.GBFileDuplicator.Controls.Add(Me.Label4)
        Me.GBFileDuplicator.Controls.Add(Me.CBPageFile)
        Me.GBFileDuplicator.Controls.Add(Me.CBOverWrite)
        Me.GBFileDuplicator.Controls.Add(Me.UBCompare)
        Me.GBFileDuplicator.Controls.Add(Me.ListBoxFailedFiles)
        Me.GBFileDuplicator.Controls.Add(Me.LabelToSmallToProcess)
        Me.GBFileDuplicator.Controls.Add(Me.Label7)
        Me.GBFileDuplicator.Controls.Add(Me.LabelTotalLockedFiles)
        Me.GBFileDuplicator.Controls.Add(Me.Label6)
        Me.GBFileDuplicator.Controls.Add(Me.LabelTotalFailedToCompare)
        Me.GBFileDuplicator.Controls.Add(Me.LabelTotalFailedToDuplicate)
        Me.GBFileDuplicator.Controls.Add(Me.Label5)
        Me.GBFileDuplicator.Controls.Add(Me.LabelTotalFileFaile)
        Me.GBFileDuplicator.Controls.Add(Me.LabelTotalFiles)
        Me.GBFileDuplicator.Controls.Add(Me.Label3)
        Me.GBFileDuplicator.Controls.Add(Me.labelTragetFile)
        Me.GBFileDuplicator.Controls.Add(Me.LabelCurrentFunction)
        Me.GBFileDuplicator.Controls.Add(Me.LabelFileName)
        Me.GBFileDuplicator.Controls.Add(Me.Label2)
        Me.GBFileDuplicator.Controls.Add(Me.Label1)
        Me.GBFileDuplicator.Controls.Add(Me.UBDuplicate)
        Me.GBFileDuplicator.Controls.Add(Me.CBBackupVolume)
        Me.GBFileDuplicator.Controls.Add(Me.CBSourceVolume)
        Me.GBFileDuplicator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBFileDuplicator.ForeColor = System.Drawing.Color.Navy
        Me.GBFileDuplicator.Location = New System.Drawing.Point(0, 0)
        Me.GBFileDuplicator.Name = "GBFileDuplicator"
        Me.GBFileDuplicator.Size = New System.Drawing.Size(753, 460)
        Me.GBFileDuplicator.TabIndex = 54
        Me.GBFileDuplicator.TabStop = False
        Me.GBFileDuplicator.Text = "Drive List"
        '
        'LabelHiddenFiles
        '
        Me.LabelHiddenFiles.AutoSize = True
        Me.LabelHiddenFiles.ForeColor = System.Drawing.Color.Red
        Me.LabelHiddenFiles.Location = New System.Drawing.Point(170, 419)
        Me.LabelHiddenFiles.Name = "LabelHiddenFiles"
        Me.LabelHiddenFiles.Size = New System.Drawing.Size(14, 13)
        Me.LabelHiddenFiles.TabIndex = 31
        Me.LabelHiddenFiles.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(38, 419)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(125, 13)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "Total Hidden Files ->"
        '
        'LabelPhaseNumber
        '
        Me.LabelPhaseNumber.AutoSize = True
        Me.LabelPhaseNumber.ForeColor = System.Drawing.Color.Navy
        Me.LabelPhaseNumber.Location = New System.Drawing.Point(402, 116)
        Me.LabelPhaseNumber.Name = "LabelPhaseNumber"
        Me.LabelPhaseNumber.Size = New System.Drawing.Size(15, 13)
        Me.LabelPhaseNumber.TabIndex = 29
        Me.LabelPhaseNumber.Text = "#"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(335, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Phase -> "
        '
        'CBPageFile
        '
        Me.CBPageFile.AutoSize = True
        Me.CBPageFile.Location = New System.Drawing.Point(338, 77)
        Me.CBPageFile.Name = "CBPageFile"
        Me.CBPageFile.Size = New System.Drawing.Size(146, 17)
        Me.CBPageFile.TabIndex = 27
        Me.CBPageFile.Text = "Compare pagefile.sys"
        Me.CBPageFile.UseVisualStyleBackColor = True
        '
        'CBOverWrite
        '
        Me.CBOverWrite.AutoSize = True
        Me.CBOverWrite.Location = New System.Drawing.Point(338, 52)
        Me.CBOverWrite.Name = "CBOverWrite"
        Me.CBOverWrite.Size = New System.Drawing.Size(227, 17)
        Me.CBOverWrite.TabIndex = 26
        Me.CBOverWrite.Text = "Over Write Files Failed To Compare"
        Me.CBOverWrite.UseVisualStyleBackColor = True
        '
        'UBCompare
        '
        UBCompareAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.UBCompare.Appearance = UBCompareAppearance
        Me.UBCompare.Location = New System.Drawing.Point(212, 90)
        Me.UBCompare.Name = "UBCompare"
        Me.UBCompare.Size = New System.Drawing.Size(95, 23)
        Me.UBCompare.TabIndex = 25
        Me.UBCompare.Text = "Comapre"
        '
        'ListBoxFailedFiles
        '
        Me.ListBoxFailedFiles.FormattingEnabled = True
        Me.ListBoxFailedFiles.HorizontalScrollbar = True
        Me.ListBoxFailedFiles.Location = New System.Drawing.Point(38, 269)
        Me.ListBoxFailedFiles.Name = "ListBoxFailedFiles"
        Me.ListBoxFailedFiles.ScrollAlwaysVisible = True
        Me.ListBoxFailedFiles.Size = New System.Drawing.Size(667, 134)
        Me.ListBoxFailedFiles.TabIndex = 24
        '
        'LabelToSmallToProcess
        '
        Me.LabelToSmallToProcess.AutoSize = True
        Me.LabelToSmallToProcess.ForeColor = System.Drawing.Color.Red
        Me.LabelToSmallToProcess.Location = New System.Drawing.Point(575, 245)
        Me.LabelToSmallToProcess.Name = "LabelToSmallToProcess"
        Me.LabelToSmallToProcess.Size = New System.Drawing.Size(14, 13)
        Me.LabelToSmallToProcess.TabIndex = 23
        Me.LabelToSmallToProcess.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(351, 245)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(139, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "To Small To Process ->"
        '
        'LabelTotalLockedFiles
        '
        Me.LabelTotalLockedFiles.AutoSize = True
        Me.LabelTotalLockedFiles.ForeColor = System.Drawing.Color.Red
        Me.LabelTotalLockedFiles.Location = New System.Drawing.Point(262, 245)
        Me.LabelTotalLockedFiles.Name = "LabelTotalLockedFiles"
        Me.LabelTotalLockedFiles.Size = New System.Drawing.Size(14, 13)
        Me.LabelTotalLockedFiles.TabIndex = 21
        Me.LabelTotalLockedFiles.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(38, 245)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Toatl Locked Files ->"
        '
        'LabelTotalFailedToCompare
        '
        Me.LabelTotalFailedToCompare.AutoSize = True
        Me.LabelTotalFailedToCompare.ForeColor = System.Drawing.Color.Red
        Me.LabelTotalFailedToCompare.Location = New System.Drawing.Point(575, 221)
        Me.LabelTotalFailedToCompare.Name = "LabelTotalFailedToCompare"
        Me.LabelTotalFailedToCompare.Size = New System.Drawing.Size(14, 13)
        Me.LabelTotalFailedToCompare.TabIndex = 19
        Me.LabelTotalFailedToCompare.Text = "0"
        '
        'LabelTotalFailedToDuplicate
        '
        Me.LabelTotalFailedToDuplicate.AutoSize = True
        Me.LabelTotalFailedToDuplicate.ForeColor = System.Drawing.Color.Red
        Me.LabelTotalFailedToDuplicate.Location = New System.Drawing.Point(262, 221)
        Me.LabelTotalFailedToDuplicate.Name = "LabelTotalFailedToDuplicate"
        Me.LabelTotalFailedToDuplicate.Size = New System.Drawing.Size(14, 13)
        Me.LabelTotalFailedToDuplicate.TabIndex = 18
        Me.LabelTotalFailedToDuplicate.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(351, 221)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(199, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Toatl Files Failed To Compare  -> "
        '
        'LabelTotalFileFaile
        '
        Me.LabelTotalFileFaile.AutoSize = True
        Me.LabelTotalFileFaile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelTotalFileFaile.Location = New System.Drawing.Point(36, 221)
        Me.LabelTotalFileFaile.Name = "LabelTotalFileFaile"
        Me.LabelTotalFileFaile.Size = New System.Drawing.Size(200, 13)
        Me.LabelTotalFileFaile.TabIndex = 16
        Me.LabelTotalFileFaile.Text = "Toatl Files Failed To Duplicate -> "
        '
        'LabelTotalFiles
        '
        Me.LabelTotalFiles.AutoSize = True
        Me.LabelTotalFiles.Location = New System.Drawing.Point(262, 194)
        Me.LabelTotalFiles.Name = "LabelTotalFiles"
        Me.LabelTotalFiles.Size = New System.Drawing.Size(66, 13)
        Me.LabelTotalFiles.TabIndex = 15
        Me.LabelTotalFiles.Text = "Total Files"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(36, 194)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(157, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Toatl Files Proccesed   -> "
        '
        'labelTragetFile
        '
        Me.labelTragetFile.AutoSize = True
        Me.labelTragetFile.Location = New System.Drawing.Point(152, 153)
        Me.labelTragetFile.Name = "labelTragetFile"
        Me.labelTragetFile.Size = New System.Drawing.Size(92, 13)
        Me.labelTragetFile.TabIndex = 13
        Me.labelTragetFile.Text = "Source Volume"
        '
        'LabelCurrentFunction
        '
        Me.LabelCurrentFunction.AutoSize = True
        Me.LabelCurrentFunction.Location = New System.Drawing.Point(32, 135)
        Me.LabelCurrentFunction.Name = "LabelCurrentFunction"
        Me.LabelCurrentFunction.Size = New System.Drawing.Size(114, 13)
        Me.LabelCurrentFunction.TabIndex = 13
        Me.LabelCurrentFunction.Text = "Duplicating File -> "
        '
        'LabelFileName
        '
        Me.LabelFileName.AutoSize = True
        Me.LabelFileName.Location = New System.Drawing.Point(152, 136)
        Me.LabelFileName.Name = "LabelFileName"
        Me.LabelFileName.Size = New System.Drawing.Size(92, 13)
        Me.LabelFileName.TabIndex = 12
        Me.LabelFileName.Text = "Source Volume"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Backup Volume"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Source Volume"
        '
        'UBDuplicate
        '
        UBDuplicateAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.UBDuplicate.Appearance = UBDuplicateAppearance
        Me.UBDuplicate.Location = New System.Drawing.Point(212, 50)
        Me.UBDuplicate.Name = "UBDuplicate"
        Me.UBDuplicate.Size = New System.Drawing.Size(95, 23)
        Me.UBDuplicate.TabIndex = 10
        Me.UBDuplicate.Text = "Duplicate"
        '
        'CBBackupVolume
        '
        Me.CBBackupVolume.FormattingEnabled = True
        Me.CBBackupVolume.Location = New System.Drawing.Point(35, 91)
        Me.CBBackupVolume.Name = "CBBackupVolume"
        Me.CBBackupVolume.Size = New System.Drawing.Size(148, 21)
        Me.CBBackupVolume.TabIndex = 8
        '
        'CBSourceVolume
        '
        Me.CBSourceVolume.FormattingEnabled = True
        Me.CBSourceVolume.Location = New System.Drawing.Point(35, 50)
        Me.CBSourceVolume.Name = "CBSourceVolume"
        Me.CBSourceVolume.Size = New System.Drawing.Size(151, 21)
        Me.CBSourceVolume.TabIndex = 4
        '
        'GBFilesCompare
        '
        Me.GBFilesCompare.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GBFilesCompare.Controls.Add(Me.Label12)
        Me.GBFilesCompare.Controls.Add(Me.Label13)
        Me.GBFilesCompare.Controls.Add(Me.CBPageFile_)
        Me.GBFilesCompare.Controls.Add(Me.ListBoxFailedFiles_)
        Me.GBFilesCompare.Controls.Add(Me.LabelToSmallToProcess_)
        Me.GBFilesCompare.Controls.Add(Me.Label16)
        Me.GBFilesCompare.Controls.Add(Me.LabelTotalLockedFiles_)
        Me.GBFilesCompare.Controls.Add(Me.Label18)
        Me.GBFilesCompare.Controls.Add(Me.LabelTotalFailedToCompare_)
        Me.GBFilesCompare.Controls.Add(Me.Label23)
        Me.GBFilesCompare.Controls.Add(Me.LabelTotalFiles_)
        Me.GBFilesCompare.Controls.Add(Me.Label26)
        Me.GBFilesCompare.Controls.Add(Me.LabelTragetFile_)
        Me.GBFilesCompare.Controls.Add(Me.Label28)
        Me.GBFilesCompare.Controls.Add(Me.LabelFileName_)
        Me.GBFilesCompare.Controls.Add(Me.LabelFile2)
        Me.GBFilesCompare.Controls.Add(Me.LabelFile1)
        Me.GBFilesCompare.Controls.Add(Me.UBCompareFiles)
        Me.GBFilesCompare.Controls.Add(Me.CBFile1)
        Me.GBFilesCompare.Controls.Add(Me.CBTargetVolume)
        Me.GBFilesCompare.Controls.Add(Me.CBFile2)
        Me.GBFilesCompare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBFilesCompare.ForeColor = System.Drawing.Color.Navy
        Me.GBFilesCompare.Location = New System.Drawing.Point(0, 0)
        Me.GBFilesCompare.Name = "GBFilesCompare"
        Me.GBFilesCompare.Size = New System.Drawing.Size(753, 460)
        Me.GBFilesCompare.TabIndex = 58
        Me.GBFilesCompare.TabStop = False
        Me.GBFilesCompare.Text = "Files Compare Wizard"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(413, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 13)
        Me.Label12.TabIndex = 53
        Me.Label12.Text = "#"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(346, 136)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 52
        Me.Label13.Text = "Phase -> "
        '
        'CBPageFile_
        '
        Me.CBPageFile_.AutoSize = True
        Me.CBPageFile_.Location = New System.Drawing.Point(23, 126)
        Me.CBPageFile_.Name = "CBPageFile_"
        Me.CBPageFile_.Size = New System.Drawing.Size(146, 17)
        Me.CBPageFile_.TabIndex = 51
        Me.CBPageFile_.Text = "Compare pagefile.sys"
        Me.CBPageFile_.UseVisualStyleBackColor = True
        '
        'ListBoxFailedFiles_
        '
        Me.ListBoxFailedFiles_.FormattingEnabled = True
        Me.ListBoxFailedFiles_.Location = New System.Drawing.Point(23, 303)
        Me.ListBoxFailedFiles_.Name = "ListBoxFailedFiles_"
        Me.ListBoxFailedFiles_.ScrollAlwaysVisible = True
        Me.ListBoxFailedFiles_.Size = New System.Drawing.Size(667, 134)
        Me.ListBoxFailedFiles_.TabIndex = 48
        '
        'LabelToSmallToProcess_
        '
        Me.LabelToSmallToProcess_.AutoSize = True
        Me.LabelToSmallToProcess_.ForeColor = System.Drawing.Color.Red
        Me.LabelToSmallToProcess_.Location = New System.Drawing.Point(242, 287)
        Me.LabelToSmallToProcess_.Name = "LabelToSmallToProcess_"
        Me.LabelToSmallToProcess_.Size = New System.Drawing.Size(14, 13)
        Me.LabelToSmallToProcess_.TabIndex = 47
        Me.LabelToSmallToProcess_.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(22, 287)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(139, 13)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "To Small To Process ->"
        '
        'LabelTotalLockedFiles_
        '
        Me.LabelTotalLockedFiles_.AutoSize = True
        Me.LabelTotalLockedFiles_.ForeColor = System.Drawing.Color.Red
        Me.LabelTotalLockedFiles_.Location = New System.Drawing.Point(242, 240)
        Me.LabelTotalLockedFiles_.Name = "LabelTotalLockedFiles_"
        Me.LabelTotalLockedFiles_.Size = New System.Drawing.Size(14, 13)
        Me.LabelTotalLockedFiles_.TabIndex = 45
        Me.LabelTotalLockedFiles_.Text = "0"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(22, 240)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(127, 13)
        Me.Label18.TabIndex = 44
        Me.Label18.Text = "Toatl Locked Files ->"
        '
        'LabelTotalFailedToCompare_
        '
        Me.LabelTotalFailedToCompare_.AutoSize = True
        Me.LabelTotalFailedToCompare_.ForeColor = System.Drawing.Color.Red
        Me.LabelTotalFailedToCompare_.Location = New System.Drawing.Point(242, 265)
        Me.LabelTotalFailedToCompare_.Name = "LabelTotalFailedToCompare_"
        Me.LabelTotalFailedToCompare_.Size = New System.Drawing.Size(14, 13)
        Me.LabelTotalFailedToCompare_.TabIndex = 43
        Me.LabelTotalFailedToCompare_.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(22, 263)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(199, 13)
        Me.Label23.TabIndex = 41
        Me.Label23.Text = "Toatl Files Failed To Compare  -> "
        '
        'LabelTotalFiles_
        '
        Me.LabelTotalFiles_.AutoSize = True
        Me.LabelTotalFiles_.Location = New System.Drawing.Point(241, 213)
        Me.LabelTotalFiles_.Name = "LabelTotalFiles_"
        Me.LabelTotalFiles_.Size = New System.Drawing.Size(66, 13)
        Me.LabelTotalFiles_.TabIndex = 39
        Me.LabelTotalFiles_.Text = "Total Files"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(22, 213)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(157, 13)
        Me.Label26.TabIndex = 38
        Me.Label26.Text = "Toatl Files Proccesed   -> "
        '
        'LabelTragetFile_
        '
        Me.LabelTragetFile_.AutoSize = True
        Me.LabelTragetFile_.Location = New System.Drawing.Point(158, 194)
        Me.LabelTragetFile_.Name = "LabelTragetFile_"
        Me.LabelTragetFile_.Size = New System.Drawing.Size(38, 13)
        Me.LabelTragetFile_.TabIndex = 36
        Me.LabelTragetFile_.Text = "File-2"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(22, 163)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(115, 13)
        Me.Label28.TabIndex = 37
        Me.Label28.Text = "Comparing Files -> "
        '
        'LabelFileName_
        '
        Me.LabelFileName_.AutoSize = True
        Me.LabelFileName_.Location = New System.Drawing.Point(158, 166)
        Me.LabelFileName_.Name = "LabelFileName_"
        Me.LabelFileName_.Size = New System.Drawing.Size(38, 13)
        Me.LabelFileName_.TabIndex = 34
        Me.LabelFileName_.Text = "File-1"
        '
        'LabelFile2
        '
        Me.LabelFile2.AutoSize = True
        Me.LabelFile2.Location = New System.Drawing.Point(20, 77)
        Me.LabelFile2.Name = "LabelFile2"
        Me.LabelFile2.Size = New System.Drawing.Size(38, 13)
        Me.LabelFile2.TabIndex = 12
        Me.LabelFile2.Text = "File-2"
        '
        'LabelFile1
        '
        Me.LabelFile1.AutoSize = True
        Me.LabelFile1.Location = New System.Drawing.Point(20, 29)
        Me.LabelFile1.Name = "LabelFile1"
        Me.LabelFile1.Size = New System.Drawing.Size(38, 13)
        Me.LabelFile1.TabIndex = 11
        Me.LabelFile1.Text = "File-1"
        '
        'UBCompareFiles
        '
        UBCompareFilesAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.UBCompareFiles.Appearance = UBCompareFilesAppearance
        Me.UBCompareFiles.Location = New System.Drawing.Point(522, 71)
        Me.UBCompareFiles.Name = "UBCompareFiles"
        Me.UBCompareFiles.Size = New System.Drawing.Size(95, 23)
        Me.UBCompareFiles.TabIndex = 10
        Me.UBCompareFiles.Text = "Comapre"
        '
        'CBFile1
        '
        Me.CBFile1.FormattingEnabled = True
        Me.CBFile1.Location = New System.Drawing.Point(23, 50)
        Me.CBFile1.Name = "CBFile1"
        Me.CBFile1.Size = New System.Drawing.Size(493, 21)
        Me.CBFile1.TabIndex = 4
        '
        'CBTargetVolume
        '
        Me.CBTargetVolume.Enabled = False
        Me.CBTargetVolume.FormattingEnabled = True
        Me.CBTargetVolume.Location = New System.Drawing.Point(23, 96)
        Me.CBTargetVolume.Name = "CBTargetVolume"
        Me.CBTargetVolume.Size = New System.Drawing.Size(493, 21)
        Me.CBTargetVolume.TabIndex = 25
        '
        'CBFile2
        '
        Me.CBFile2.Enabled = False
        Me.CBFile2.FormattingEnabled = True
        Me.CBFile2.Location = New System.Drawing.Point(23, 96)
        Me.CBFile2.Name = "CBFile2"
        Me.CBFile2.Size = New System.Drawing.Size(493, 21)
        Me.CBFile2.TabIndex = 8
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditorsToolStripMenuItem, Me.FunctionsToolStripMenuItem, Me.ViewToolStripMenuItem, Me.TestToolStripMenuItem, Me.SchedulingEditorToolStripMenuItem, Me.ExnendedAttributeToolStripMenuItem, Me.DD5ImageToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(820, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditorsToolStripMenuItem
        '
        Me.EditorsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilesDuplicatorToolStripMenuItem, Me.LockFillesToolStripMenuItem, Me.ConfigurationFileToolStripMenuItem, Me.OemsToolStripMenuItem, Me.CopounsToolStripMenuItem, Me.ConfigurationToolStripMenuItem, Me.StatisticsToolStripMenuItem, Me.UpdatesToolStripMenuItem, Me.FeaturesToolStripMenuItem, Me.SchedulingToolStripMenuItem, Me.CCopyAccountToolStripMenuItem, Me.JournalingToolStripMenuItem, Me.PassThruToolStripMenuItem, Me.HexEditorToolStripMenuItem, Me.DiskManagerToolStripMenuItem, Me.BackupLocationsToolStripMenuItem, Me.DupliDiskmToolStripMenuItem, Me.EzMountFunctionsToolStripMenuItem, Me.BCDEditToolStripMenuItem1})
        Me.EditorsToolStripMenuItem.Name = "EditorsToolStripMenuItem"
        Me.EditorsToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.EditorsToolStripMenuItem.Text = "Editors"
        '
        'FilesDuplicatorToolStripMenuItem
        '
        Me.FilesDuplicatorToolStripMenuItem.Name = "FilesDuplicatorToolStripMenuItem"
        Me.FilesDuplicatorToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FilesDuplicatorToolStripMenuItem.Text = "Files Duplicator"
        Me.FilesDuplicatorToolStripMenuItem.Visible = False
        '
        'LockFillesToolStripMenuItem
        '
        Me.LockFillesToolStripMenuItem.Name = "LockFillesToolStripMenuItem"
        Me.LockFillesToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.LockFillesToolStripMenuItem.Text = "Lock Filles"
        Me.LockFillesToolStripMenuItem.Visible = False
        '
        'ConfigurationFileToolStripMenuItem
        '
        Me.ConfigurationFileToolStripMenuItem.Name = "ConfigurationFileToolStripMenuItem"
        Me.ConfigurationFileToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ConfigurationFileToolStripMenuItem.Text = "Configuration File"
        Me.ConfigurationFileToolStripMenuItem.Visible = False
        '
        'OemsToolStripMenuItem
        '
        Me.OemsToolStripMenuItem.Name = "OemsToolStripMenuItem"
        Me.OemsToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.OemsToolStripMenuItem.Text = "Oem's"
        '
        'CopounsToolStripMenuItem
        '
        Me.CopounsToolStripMenuItem.Name = "CopounsToolStripMenuItem"
        Me.CopounsToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.CopounsToolStripMenuItem.Text = "Coupon"
        '
        'ConfigurationToolStripMenuItem
        '
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ConfigurationToolStripMenuItem.Text = "Configuration"
        '
        'StatisticsToolStripMenuItem
        '
        Me.StatisticsToolStripMenuItem.Name = "StatisticsToolStripMenuItem"
        Me.StatisticsToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.StatisticsToolStripMenuItem.Text = "Statistics"
        '
        'UpdatesToolStripMenuItem
        '
        Me.UpdatesToolStripMenuItem.Name = "UpdatesToolStripMenuItem"
        Me.UpdatesToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.UpdatesToolStripMenuItem.Text = "Updates"
        '
        'FeaturesToolStripMenuItem
        '
        Me.FeaturesToolStripMenuItem.Name = "FeaturesToolStripMenuItem"
        Me.FeaturesToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FeaturesToolStripMenuItem.Text = "Features"
        '
        'SchedulingToolStripMenuItem
        '
        Me.SchedulingToolStripMenuItem.Name = "SchedulingToolStripMenuItem"
        Me.SchedulingToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.SchedulingToolStripMenuItem.Text = "Scheduling"
        '
        'CCopyAccountToolStripMenuItem
        '
        Me.CCopyAccountToolStripMenuItem.Name = "CCopyAccountToolStripMenuItem"
        Me.CCopyAccountToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.CCopyAccountToolStripMenuItem.Text = "CCopy Account"
        '
        'JournalingToolStripMenuItem
        '
        Me.JournalingToolStripMenuItem.Name = "JournalingToolStripMenuItem"
        Me.JournalingToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.JournalingToolStripMenuItem.Text = "Journaling"
        '
        'PassThruToolStripMenuItem
        '
        Me.PassThruToolStripMenuItem.Name = "PassThruToolStripMenuItem"
        Me.PassThruToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.PassThruToolStripMenuItem.Text = "PassThru"
        '
        'HexEditorToolStripMenuItem
        '
        Me.HexEditorToolStripMenuItem.Name = "HexEditorToolStripMenuItem"
        Me.HexEditorToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.HexEditorToolStripMenuItem.Text = "HexEditor"
        '
        'DiskManagerToolStripMenuItem
        '
        Me.DiskManagerToolStripMenuItem.Name = "DiskManagerToolStripMenuItem"
        Me.DiskManagerToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.DiskManagerToolStripMenuItem.Text = "Disk Manager"
        '
        'BackupLocationsToolStripMenuItem
        '
        Me.BackupLocationsToolStripMenuItem.Name = "BackupLocationsToolStripMenuItem"
        Me.BackupLocationsToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.BackupLocationsToolStripMenuItem.Text = "Backup Locations"
        '
        'DupliDiskmToolStripMenuItem
        '
        Me.DupliDiskmToolStripMenuItem.Name = "DupliDiskmToolStripMenuItem"
        Me.DupliDiskmToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.DupliDiskmToolStripMenuItem.Text = "Product Selector"
        '
        'EzMountFunctionsToolStripMenuItem
        '
        Me.EzMountFunctionsToolStripMenuItem.Name = "EzMountFunctionsToolStripMenuItem"
        Me.EzMountFunctionsToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.EzMountFunctionsToolStripMenuItem.Text = "EzMount Functions"
        '
        'FunctionsToolStripMenuItem
        '
        Me.FunctionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileDuplicatorToolStripMenuItem, Me.FilesCompareToolStripMenuItem, Me.LockFilesEdToolStripMenuItem, Me.SkipedFilesEditorToolStripMenuItem, Me.VolumeCompareToolStripMenuItem, Me.CompareToolStripMenuItem, Me.DuplicateToolStripMenuItem, Me.CopyListToolStripMenuItem, Me.RealoadDiskToolStripMenuItem, Me.LogUserToolStripMenuItem, Me.BCDEditToolStripMenuItem, Me.GetTotalFilesToolStripMenuItem})
        Me.FunctionsToolStripMenuItem.Name = "FunctionsToolStripMenuItem"
        Me.FunctionsToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.FunctionsToolStripMenuItem.Text = "Functions"
        '
        'FileDuplicatorToolStripMenuItem
        '
        Me.FileDuplicatorToolStripMenuItem.Name = "FileDuplicatorToolStripMenuItem"
        Me.FileDuplicatorToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.FileDuplicatorToolStripMenuItem.Text = "File Duplicator"
        '
        'FilesCompareToolStripMenuItem
        '
        Me.FilesCompareToolStripMenuItem.Name = "FilesCompareToolStripMenuItem"
        Me.FilesCompareToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.FilesCompareToolStripMenuItem.Text = "Files Compare"
        '
        'LockFilesEdToolStripMenuItem
        '
        Me.LockFilesEdToolStripMenuItem.Name = "LockFilesEdToolStripMenuItem"
        Me.LockFilesEdToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.LockFilesEdToolStripMenuItem.Text = "Lock Files Editor"
        '
        'SkipedFilesEditorToolStripMenuItem
        '
        Me.SkipedFilesEditorToolStripMenuItem.Name = "SkipedFilesEditorToolStripMenuItem"
        Me.SkipedFilesEditorToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SkipedFilesEditorToolStripMenuItem.Text = "Skiped Files Editor"
        '
        'VolumeCompareToolStripMenuItem
        '
        Me.VolumeCompareToolStripMenuItem.Name = "VolumeCompareToolStripMenuItem"
        Me.VolumeCompareToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.VolumeCompareToolStripMenuItem.Text = "Volume Compare"
        '
        'CompareToolStripMenuItem
        '
        Me.CompareToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilesToolStripMenuItem, Me.DirectoryPathToolStripMenuItem, Me.VolumeToolStripMenuItem})
        Me.CompareToolStripMenuItem.Name = "CompareToolStripMenuItem"
        Me.CompareToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.CompareToolStripMenuItem.Text = "Compare"
        '
        'FilesToolStripMenuItem
        '
        Me.FilesToolStripMenuItem.Name = "FilesToolStripMenuItem"
        Me.FilesToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.FilesToolStripMenuItem.Text = "Files"
        '
        'DirectoryPathToolStripMenuItem
        '
        Me.DirectoryPathToolStripMenuItem.Name = "DirectoryPathToolStripMenuItem"
        Me.DirectoryPathToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.DirectoryPathToolStripMenuItem.Text = "Directory(Path)"
        '
        'VolumeToolStripMenuItem
        '
        Me.VolumeToolStripMenuItem.Name = "VolumeToolStripMenuItem"
        Me.VolumeToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.VolumeToolStripMenuItem.Text = "Volumes"
        '
        'DuplicateToolStripMenuItem
        '
        Me.DuplicateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1, Me.FolderToolStripMenuItem, Me.VolumeToolStripMenuItem1, Me.DiskToolStripMenuItem, Me.ListToolStripMenuItem, Me.CopyFileExToolStripMenuItem})
        Me.DuplicateToolStripMenuItem.Name = "DuplicateToolStripMenuItem"
        Me.DuplicateToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.DuplicateToolStripMenuItem.Text = "Duplicate"
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(131, 22)
        Me.FileToolStripMenuItem1.Text = "File"
        '
        'FolderToolStripMenuItem
        '
        Me.FolderToolStripMenuItem.Name = "FolderToolStripMenuItem"
        Me.FolderToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.FolderToolStripMenuItem.Text = "Folder"
        '
        'VolumeToolStripMenuItem1
        '
        Me.VolumeToolStripMenuItem1.Name = "VolumeToolStripMenuItem1"
        Me.VolumeToolStripMenuItem1.Size = New System.Drawing.Size(131, 22)
        Me.VolumeToolStripMenuItem1.Text = "Volume"
        '
        'DiskToolStripMenuItem
        '
        Me.DiskToolStripMenuItem.Name = "DiskToolStripMenuItem"
        Me.DiskToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.DiskToolStripMenuItem.Text = "Disk"
        '
        'ListToolStripMenuItem
        '
        Me.ListToolStripMenuItem.Name = "ListToolStripMenuItem"
        Me.ListToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.ListToolStripMenuItem.Text = "List"
        '
        'CopyFileExToolStripMenuItem
        '
        Me.CopyFileExToolStripMenuItem.Name = "CopyFileExToolStripMenuItem"
        Me.CopyFileExToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.CopyFileExToolStripMenuItem.Text = "CopyFileEx"
        '
        'CopyListToolStripMenuItem
        '
        Me.CopyListToolStripMenuItem.Name = "CopyListToolStripMenuItem"
        Me.CopyListToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.CopyListToolStripMenuItem.Text = "List compare"
        '
        'RealoadDiskToolStripMenuItem
        '
        Me.RealoadDiskToolStripMenuItem.Name = "RealoadDiskToolStripMenuItem"
        Me.RealoadDiskToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.RealoadDiskToolStripMenuItem.Text = "Reaload Disk"
        '
        'LogUserToolStripMenuItem
        '
        Me.LogUserToolStripMenuItem.Name = "LogUserToolStripMenuItem"
        Me.LogUserToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.LogUserToolStripMenuItem.Text = "Log User"
        '
        'BCDEditToolStripMenuItem
        '
        Me.BCDEditToolStripMenuItem.Name = "BCDEditToolStripMenuItem"
        Me.BCDEditToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.BCDEditToolStripMenuItem.Text = "BCDEdit"
        '
        'GetTotalFilesToolStripMenuItem
        '
        Me.GetTotalFilesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CToolStripMenuItem, Me.SecficFolderToolStripMenuItem})
        Me.GetTotalFilesToolStripMenuItem.Name = "GetTotalFilesToolStripMenuItem"
        Me.GetTotalFilesToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.GetTotalFilesToolStripMenuItem.Text = "GetTotal Files"
        '
        'CToolStripMenuItem
        '
        Me.CToolStripMenuItem.Name = "CToolStripMenuItem"
        Me.CToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.CToolStripMenuItem.Text = "C:\"
        '
        'SecficFolderToolStripMenuItem
        '
        Me.SecficFolderToolStripMenuItem.Name = "SecficFolderToolStripMenuItem"
        Me.SecficFolderToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.SecficFolderToolStripMenuItem.Text = "Secfic Folder"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        Me.ViewToolStripMenuItem.Visible = False
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EzBackupUsersToolStripMenuItem, Me.CouponToolStripMenuItem, Me.GerRemovalePolicyToolStripMenuItem, Me.FileInfoToolStripMenuItem, Me.FtpFunctionsToolStripMenuItem, Me.XMLToolStripMenuItem, Me.FormatToolStripMenuItem, Me.VolumeAssigmentsToolStripMenuItem, Me.ScDeleteToolStripMenuItem, Me.InstallEzWatchToolStripMenuItem, Me.SurveyToolStripMenuItem, Me.NtUserToolStripMenuItem, Me.CreateDirectoryToolStripMenuItem, Me.ToolStripMenuItem1, Me.MappingToolStripMenuItem, Me.CouponTestToolStripMenuItem, Me.CreateExceptionToolStripMenuItem, Me.VersionSelectorToolStripMenuItem, Me.RegistryToolStripMenuItem})
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.TestToolStripMenuItem.Text = "Test"
        Me.TestToolStripMenuItem.Visible = False
        '
        'EzBackupUsersToolStripMenuItem
        '
        Me.EzBackupUsersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActivationToolStripMenuItem, Me.UnInstallToolStripMenuItem, Me.ActivateToolStripMenuItem})
        Me.EzBackupUsersToolStripMenuItem.Name = "EzBackupUsersToolStripMenuItem"
        Me.EzBackupUsersToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.EzBackupUsersToolStripMenuItem.Text = "EzBackupUsers"
        '
        'ActivationToolStripMenuItem
        '
        Me.ActivationToolStripMenuItem.Name = "ActivationToolStripMenuItem"
        Me.ActivationToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ActivationToolStripMenuItem.Text = "CD DownLoad"
        '
        'UnInstallToolStripMenuItem
        '
        Me.UnInstallToolStripMenuItem.Name = "UnInstallToolStripMenuItem"
        Me.UnInstallToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.UnInstallToolStripMenuItem.Text = "CD Create"
        '
        'ActivateToolStripMenuItem
        '
        Me.ActivateToolStripMenuItem.Name = "ActivateToolStripMenuItem"
        Me.ActivateToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ActivateToolStripMenuItem.Text = "Activate"
        '
        'CouponToolStripMenuItem
        '
        Me.CouponToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnInstallCouponToolStripMenuItem, Me.LoadPreferancesToolStripMenuItem})
        Me.CouponToolStripMenuItem.Name = "CouponToolStripMenuItem"
        Me.CouponToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CouponToolStripMenuItem.Text = "Functions"
        '
        'UnInstallCouponToolStripMenuItem
        '
        Me.UnInstallCouponToolStripMenuItem.Name = "UnInstallCouponToolStripMenuItem"
        Me.UnInstallCouponToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.UnInstallCouponToolStripMenuItem.Text = "Un Install Coupon"
        '
        'LoadPreferancesToolStripMenuItem
        '
        Me.LoadPreferancesToolStripMenuItem.Name = "LoadPreferancesToolStripMenuItem"
        Me.LoadPreferancesToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.LoadPreferancesToolStripMenuItem.Text = "Load Preferances"
        '
        'GerRemovalePolicyToolStripMenuItem
        '
        Me.GerRemovalePolicyToolStripMenuItem.Name = "GerRemovalePolicyToolStripMenuItem"
        Me.GerRemovalePolicyToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.GerRemovalePolicyToolStripMenuItem.Text = "Ger RemovalePolicy"
        '
        'FileInfoToolStripMenuItem
        '
        Me.FileInfoToolStripMenuItem.Name = "FileInfoToolStripMenuItem"
        Me.FileInfoToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.FileInfoToolStripMenuItem.Text = "Reminder"
        '
        'FtpFunctionsToolStripMenuItem
        '
        Me.FtpFunctionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownLoadFileToolStripMenuItem})
        Me.FtpFunctionsToolStripMenuItem.Name = "FtpFunctionsToolStripMenuItem"
        Me.FtpFunctionsToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.FtpFunctionsToolStripMenuItem.Text = "Ftp Functions"
        '
        'DownLoadFileToolStripMenuItem
        '
        Me.DownLoadFileToolStripMenuItem.Name = "DownLoadFileToolStripMenuItem"
        Me.DownLoadFileToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DownLoadFileToolStripMenuItem.Text = "DownLoad File"
        '
        'XMLToolStripMenuItem
        '
        Me.XMLToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadXmlFileToolStripMenuItem, Me.WriteXmlFileToolStripMenuItem})
        Me.XMLToolStripMenuItem.Name = "XMLToolStripMenuItem"
        Me.XMLToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.XMLToolStripMenuItem.Text = "XML"
        '
        'ReadXmlFileToolStripMenuItem
        '
        Me.ReadXmlFileToolStripMenuItem.Name = "ReadXmlFileToolStripMenuItem"
        Me.ReadXmlFileToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ReadXmlFileToolStripMenuItem.Text = "Read Xml File"
        '
        'WriteXmlFileToolStripMenuItem
        '
        Me.WriteXmlFileToolStripMenuItem.Name = "WriteXmlFileToolStripMenuItem"
        Me.WriteXmlFileToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.WriteXmlFileToolStripMenuItem.Text = "Write Xml File"
        '
        'FormatToolStripMenuItem
        '
        Me.FormatToolStripMenuItem.Name = "FormatToolStripMenuItem"
        Me.FormatToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.FormatToolStripMenuItem.Text = "Format"
        '
        'VolumeAssigmentsToolStripMenuItem
        '
        Me.VolumeAssigmentsToolStripMenuItem.Name = "VolumeAssigmentsToolStripMenuItem"
        Me.VolumeAssigmentsToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.VolumeAssigmentsToolStripMenuItem.Text = "Volume assigments"
        '
        'ScDeleteToolStripMenuItem
        '
        Me.ScDeleteToolStripMenuItem.Name = "ScDeleteToolStripMenuItem"
        Me.ScDeleteToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ScDeleteToolStripMenuItem.Text = "sc delete"
        '
        'InstallEzWatchToolStripMenuItem
        '
        Me.InstallEzWatchToolStripMenuItem.Name = "InstallEzWatchToolStripMenuItem"
        Me.InstallEzWatchToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.InstallEzWatchToolStripMenuItem.Text = "Install EzWatch"
        '
        'SurveyToolStripMenuItem
        '
        Me.SurveyToolStripMenuItem.Name = "SurveyToolStripMenuItem"
        Me.SurveyToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.SurveyToolStripMenuItem.Text = "Survey"
        '
        'NtUserToolStripMenuItem
        '
        Me.NtUserToolStripMenuItem.Name = "NtUserToolStripMenuItem"
        Me.NtUserToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.NtUserToolStripMenuItem.Text = "NtUser"
        '
        'CreateDirectoryToolStripMenuItem
        '
        Me.CreateDirectoryToolStripMenuItem.Name = "CreateDirectoryToolStripMenuItem"
        Me.CreateDirectoryToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CreateDirectoryToolStripMenuItem.Text = "Create Directory"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
        Me.ToolStripMenuItem1.Text = "Reaload Disk"
        '
        'MappingToolStripMenuItem
        '
        Me.MappingToolStripMenuItem.Name = "MappingToolStripMenuItem"
        Me.MappingToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.MappingToolStripMenuItem.Text = "Mapping"
        '
        'CouponTestToolStripMenuItem
        '
        Me.CouponTestToolStripMenuItem.Name = "CouponTestToolStripMenuItem"
        Me.CouponTestToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CouponTestToolStripMenuItem.Text = "Coupon Test"
        '
        'CreateExceptionToolStripMenuItem
        '
        Me.CreateExceptionToolStripMenuItem.Name = "CreateExceptionToolStripMenuItem"
        Me.CreateExceptionToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CreateExceptionToolStripMenuItem.Text = "Create Exception"
        '
        'VersionSelectorToolStripMenuItem
        '
        Me.VersionSelectorToolStripMenuItem.Name = "VersionSelectorToolStripMenuItem"
        Me.VersionSelectorToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.VersionSelectorToolStripMenuItem.Text = "Version selector"
        '
        'RegistryToolStripMenuItem
        '
        Me.RegistryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CdDownLoadToolStripMenuItem, Me.ActivationToolStripMenuItem1})
        Me.RegistryToolStripMenuItem.Name = "RegistryToolStripMenuItem"
        Me.RegistryToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.RegistryToolStripMenuItem.Text = "Notification"
        '
        'CdDownLoadToolStripMenuItem
        '
        Me.CdDownLoadToolStripMenuItem.Name = "CdDownLoadToolStripMenuItem"
        Me.CdDownLoadToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.CdDownLoadToolStripMenuItem.Text = "Cd DownLoad"
        '
        'ActivationToolStripMenuItem1
        '
        Me.ActivationToolStripMenuItem1.Name = "ActivationToolStripMenuItem1"
        Me.ActivationToolStripMenuItem1.Size = New System.Drawing.Size(149, 22)
        Me.ActivationToolStripMenuItem1.Text = "Activation"
        '
        'SchedulingEditorToolStripMenuItem
        '
        Me.SchedulingEditorToolStripMenuItem.Name = "SchedulingEditorToolStripMenuItem"
        Me.SchedulingEditorToolStripMenuItem.Size = New System.Drawing.Size(112, 20)
        Me.SchedulingEditorToolStripMenuItem.Text = "Scheduling Editor"
        Me.SchedulingEditorToolStripMenuItem.Visible = False
        '
        'ExnendedAttributeToolStripMenuItem
        '
        Me.ExnendedAttributeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadToolStripMenuItem, Me.SetToolStripMenuItem})
        Me.ExnendedAttributeToolStripMenuItem.Name = "ExnendedAttributeToolStripMenuItem"
        Me.ExnendedAttributeToolStripMenuItem.Size = New System.Drawing.Size(120, 20)
        Me.ExnendedAttributeToolStripMenuItem.Text = "Exnended Attribute"
        '
        'ReadToolStripMenuItem
        '
        Me.ReadToolStripMenuItem.Name = "ReadToolStripMenuItem"
        Me.ReadToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.ReadToolStripMenuItem.Text = "Read"
        '
        'SetToolStripMenuItem
        '
        Me.SetToolStripMenuItem.Name = "SetToolStripMenuItem"
        Me.SetToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.SetToolStripMenuItem.Text = "Set"
        '
        'DD5ImageToolStripMenuItem
        '
        Me.DD5ImageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreatToolStripMenuItem, Me.ShowStructuresToolStripMenuItem, Me.ShwoDrivesListStructureToolStripMenuItem})
        Me.DD5ImageToolStripMenuItem.Name = "DD5ImageToolStripMenuItem"
        Me.DD5ImageToolStripMenuItem.Size = New System.Drawing.Size(77, 20)
        Me.DD5ImageToolStripMenuItem.Text = "DD5 Image"
        '
        'CreatToolStripMenuItem
        '
        Me.CreatToolStripMenuItem.Name = "CreatToolStripMenuItem"
        Me.CreatToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.CreatToolStripMenuItem.Text = "Creat"
        '
        'ShowStructuresToolStripMenuItem
        '
        Me.ShowStructuresToolStripMenuItem.Name = "ShowStructuresToolStripMenuItem"
        Me.ShowStructuresToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ShowStructuresToolStripMenuItem.Text = "Show Structures"
        '
        'ShwoDrivesListStructureToolStripMenuItem
        '
        Me.ShwoDrivesListStructureToolStripMenuItem.Name = "ShwoDrivesListStructureToolStripMenuItem"
        Me.ShwoDrivesListStructureToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ShwoDrivesListStructureToolStripMenuItem.Text = "Shwo Drives List Structure"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LblFiles
        '
        Me.LblFiles.AutoSize = True
        Me.LblFiles.Location = New System.Drawing.Point(46, 510)
        Me.LblFiles.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblFiles.Name = "LblFiles"
        Me.LblFiles.Size = New System.Drawing.Size(58, 13)
        Me.LblFiles.TabIndex = 2
        Me.LblFiles.Text = "Total Files:"
        '
        'LabelFilesFound
        '
        Me.LabelFilesFound.AutoSize = True
        Me.LabelFilesFound.Location = New System.Drawing.Point(108, 510)
        Me.LabelFilesFound.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelFilesFound.Name = "LabelFilesFound"
        Me.LabelFilesFound.Size = New System.Drawing.Size(13, 13)
        Me.LabelFilesFound.TabIndex = 3
        Me.LabelFilesFound.Text = "0"
        '
        'BCDEditToolStripMenuItem1
        '
        Me.BCDEditToolStripMenuItem1.Name = "BCDEditToolStripMenuItem1"
        Me.BCDEditToolStripMenuItem1.Size = New System.Drawing.Size(176, 22)
        Me.BCDEditToolStripMenuItem1.Text = "BCD Edit"
        '
        'General
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 573)
        Me.Controls.Add(Me.LabelFilesFound)
        Me.Controls.Add(Me.LblFiles)
        Me.Controls.Add(Me.PanelGeneralItems)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "General"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "General"
        Me.PanelGeneralItems.ResumeLayout(False)
        Me.GBUtilityWizard.ResumeLayout(False)
        Me.GBUtilityWizard.PerformLayout()
        Me.GBConfigurationFile.ResumeLayout(False)
        Me.GBConfigurationFile.PerformLayout()
        Me.GBSkipedFilesEditor.ResumeLayout(False)
        Me.GBSkipedFilesEditor.PerformLayout()
        Me.GBLockFileEditor.ResumeLayout(False)
        Me.GBLockFileEditor.PerformLayout()
        Me.GBFileDuplicator.ResumeLayout(False)
        Me.GBFileDuplicator.PerformLayout()
        Me.GBFilesCompare.ResumeLayout(False)
        Me.GBFilesCompare.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
