' Runs a file-level disk copy and handles several wizard screens of the main window.
' AreWeDealingWithOddDrives resolves the chosen source and destination disks and records the
' target in the registry. It then duplicates the partition layout, formats the target volumes and
' copies files volume by volume through the EzFileCopy background worker, while the UI thread
' polls shared progress fields. The registry helpers read and write values under one EzMigration
' key. The remaining handlers load the help, home and partition-manager panels, set the nav
' buttons and hover colours, and open related windows.
Imports System.ComponentModel

Imports AutoPlay
Imports Infragistics.Win.UltraWinExplorerBar
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports EzUtilities
Imports EzMigration.Utilities.DiskManager
Imports EzMigration.ViolatorHandles
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.Enums
Imports LogsWizard.Support
Imports EzMsgBox.MsgBox
Imports EzMigration.Utilities

Partial Public Class MainWindow
    Inherits Form

    ''' <summary>
    ''' Returns False after registering the target when both disks have the same sector size and the
    ''' "Duplication Style" preference is "Image". Otherwise it does the whole file copy and returns
    ''' True, even after a cancel or after errors that were only shown in message boxes.
    ''' </summary>
    Public Function AreWeDealingWithOddDrives() As Boolean
        Dim DiskSignature As UInt32
        Dim OptimizeoptionOld As OptimizeDriveFor
        Dim MyDisk As Utilities.DiskDrive = CType(btnSourceDisk.Tag, Utilities.DiskDrive)
        Dim MyDestinationDisk As Utilities.DiskDrive = CType(btnDestinationDisk.Tag, Utilities.DiskDrive)

        Dim col As ArrayList
        Dim ErrorCode As Integer
        Dim ThisDiskManager As DiskManager = New DiskManager
        Dim ii As Integer

        Dim MyvistaBcd As EzUtilities.bcd
        Dim MyNewDisk As SOLROTIA.DataType.DiskDrive
        Dim ndx As Integer

        Dim NewdriveLetter As String

        Dim anotherDisk As SOLROTIA.DataType.DiskDrive
        ' The button tags hold Utilities.DiskDrive objects, so the matching SOLROTIA.DataType.DiskDrive
        ' is found by GUID. If none matches, SourceDrive or targetDrive keeps its previous value.
        drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(ProductsType.EzGood_OEM, True)
        For Each anotherDisk In drivesList
            If anotherDisk.Guid = MyDisk.GUID Then
                SourceDrive = anotherDisk
                Exit For
            End If
        Next
        For Each anotherDisk In drivesList
            If anotherDisk.Guid = MyDestinationDisk.GUID Then
                targetDrive = anotherDisk
                Exit For
            End If
        Next
        ' The registry write comes before the early return, so the last target is recorded on both
        ' the image path and the file-copy path.
        RegisterTargetDriveWithEzMigration(targetDrive)
        ' Example: 512 and 512 bytes per sector with style "Image" returns False. 512 against 4096
        ' goes on to the file copy whatever the preference says.
        If SourceDrive.BytesPerSector = targetDrive.BytesPerSector AndAlso GetPerferncenValue("Preferences", "Duplication Style") = "Image" Then Return False

        TBFileInProgress.Visible = True
        Try
            ' AutoPlay is turned off while volumes are created and formatted, and turned back on
            ' after the copy. A failure here is only logged.
            QueryCancelAutoPlay.Program.DisAllowAutoPlay()
        Catch ex As Exception
            WriteToLog("QueryCancelAutoPlay ->(1)" & ex.Message)
        End Try

        Try
            ' A quick-removal target is switched to better performance for the duration. The
            ' previous policy is kept in OptimizeoptionOld and written back near the end.
            If targetDrive.RemovalPolicy = OptimizeDriveFor.quick_removal Then
                OptimizeoptionOld = OptimizeDriveFor.quick_removal
                SOLROTIA.DataType.DiskDrive.SetDriveRemovalPolicy(targetDrive, OptimizeDriveFor.better_performance)
            End If

        Catch ex As Exception

        End Try

        TBFileInProgress.Text = String.Format("Initializing Disk: ({0})", targetDrive.SymbolicName)
        ShowWizard = False
        Try

            ' ShowWizard stays False unless the preference reads "yes" in any letter case; a
            ' failed read also leaves it False. The worker passes it to DuplicateAllFiles.
            If GetPerferncenValue("Preferences", "Show Duplication Wizard").ToLower = "yes" Then
                ShowWizard = True
            End If
        Catch ex As Exception
        End Try

        Try
            ' Writes the source partition layout onto the target, taking both sector sizes into
            ' account. A non-zero error code is only reported and does not stop the process.
            ErrorCode = DuplicatePartionInfo(SourceDrive.SymbolicName, targetDrive.SymbolicName, SourceDrive.BytesPerSector, targetDrive.BytesPerSector)
            If ErrorCode <> 0 Then
                MsgBox(String.Format("Error Duplicating Partition Info {0}", ErrorCode))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        TBFileInProgress.Text = "ReScanning............Please Wait...."
        Application.DoEvents()
        ' The loop runs 101 times at 40 ms each, about four seconds. It keeps the window
        ' responsive while the system settles the new partitions before the rescan.
        For ii = 0 To 100
            Application.DoEvents()
            System.Threading.Thread.Sleep(40)
        Next

        ' The target is looked up again because its layout changed. The object found earlier still
        ' describes the old partitions.
        drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(ProductsType.EzGood_OEM, True)
        For Each anotherDisk In drivesList
            If anotherDisk.Guid = MyDestinationDisk.GUID Then
                targetDrive = anotherDisk
                Exit For
            End If
        Next
        CloseAllHandles()
        CloseAllSignaturesHandles()
        col = New ArrayList
        ' Source volumes that have no drive letter and are not unallocated space get a temporary
        ' letter, so the copier can reach them by letter. Each one is recorded as "F:@device" in
        ' col so it can be removed at the end.
        For ii = 0 To SourceDrive.DeviceLayOut.Units - 1
            NewdriveLetter = SourceDrive.DeviceLayOut.DriveLetter(ii)
            ' The system ID is compared against "Unallocated " exactly, including the trailing
            ' space.
            If NewdriveLetter = "" AndAlso SourceDrive.DeviceLayOut.SystemID(ii) <> "Unallocated " Then

                ' Substring(0, 2) keeps the letter and colon, for example "F:". DLEdit then gets
                ' only the first character, "F".
                NewdriveLetter = Get_NextAvailableDriveLetter_A(SourceDrive).Substring(0, 2)
                Dim MDiskSymbolicName As String
                MDiskSymbolicName = SourceDrive.DeviceLayOut.DeviceName(ii)
                Try
                    TBFileInProgress.Text = String.Format("Assinging Drive Letter: ({0})", MDiskSymbolicName)
                    Application.DoEvents()
                    ErrorCode = DLEdit(0, NewdriveLetter.Substring(0, 1), MDiskSymbolicName)
                    col.Add(NewdriveLetter & "@" & MDiskSymbolicName)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        Next
        TBFileInProgress.Text = "ReScanning............Please Wait...."
        Application.DoEvents()
        ' A third scan is needed so the source layout shows the letters just assigned and the
        ' target shows its new volumes.
        drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(ProductsType.EzGood_OEM, True)
        For Each MyNewDisk In drivesList
            If MyNewDisk.Guid = MyDisk.GUID Then
                SourceDrive = MyNewDisk
                Exit For
            End If
        Next
        For Each MyNewDisk In drivesList
            If MyNewDisk.Guid = MyDestinationDisk.GUID Then
                targetDrive = MyNewDisk
                Exit For
            End If
        Next

        ' Each target unit that has a letter is formatted with the file system ID and volume label
        ' of the source unit at the same index. This relies on the duplicated layout matching
        ' index by index. Format progress arrives through FormatingVolumeProgress.
        For ndx = 0 To targetDrive.DeviceLayOut.Units - 1
            NewdriveLetter = targetDrive.DeviceLayOut.DriveLetter(ndx)
            If NewdriveLetter = "" Then
                Continue For
            End If
            TBFileInProgress.Text = String.Format("Formating Volume ({0})", NewdriveLetter)
            Application.DoEvents()
            pbProgress.Value = 0
            DiskPart.FormatNewVolume(NewdriveLetter, SourceDrive.DeviceLayOut.SystemID(ndx), SourceDrive.DeviceLayOut.VolumeName(ndx), New DiskPart.UpdateFormatProgressDlgt(AddressOf FormatingVolumeProgress))
        Next

        Dim SourceDriveItem, targetDriveItem As String

        ' The shared cancel flag is cleared first so that a cancel from an earlier run does not
        ' stop this one.
        EzUtilities.FileDuplicator.CancelRequested = False
        ' Source and target units are paired by index and passed to the worker as "E:@F:". Units
        ' with no source letter are skipped. The counters are reset so each volume's progress
        ' starts from zero.
        For ndx = 0 To SourceDrive.DeviceLayOut.Units - 1
            SourceDriveItem = SourceDrive.DeviceLayOut.DriveLetter(ndx)
            targetDriveItem = targetDrive.DeviceLayOut.DriveLetter(ndx)
            pbProgress.Value = 0
            TBFileInProgress.Text = ""
            DuplicationProgress = 0
            FileInProgress = 0
            CurrentFile = 0
            totalFileCount = 0
            If SourceDriveItem <> "" Then
                EzFileCopy.WorkerSupportsCancellation = True
                EzFileCopy.RunWorkerAsync(String.Format("{0}@{1}", SourceDriveItem, targetDriveItem))
                ' The worker hands these shared fields to DuplicateAllFiles, and this loop reads
                ' them to refresh the bar and labels. DoEvents lets the cancel button set
                ' _OperationCancelled while the copy runs.
                While EzFileCopy.IsBusy
                    pbProgress.Value = DuplicationProgress
                    TBFileInProgress.Text = FileInProgress
                    lblProgressStatus.Text = String.Format("File: {0} Out Of {1}", CurrentFile, totalFileCount)
                    ' Cancelling waits until the worker has stopped (it checks before each file),
                    ' then leaves the copy loop. The boot steps are skipped, and the cleanup below
                    ' still runs.
                    If _OperationCancelled Then
                        EzUtilities.FileDuplicator.CancelRequested = True
                        EzFileCopy.CancelAsync()
                        While EzFileCopy.IsBusy
                            Application.DoEvents()
                        End While
                        EzFileCopy.Dispose()
                        Exit For
                    End If
                    Application.DoEvents()
                End While
            End If

        Next
        ' The system state backup and the disk signature change run only when the copy was not
        ' cancelled.
        If Not _OperationCancelled Then
            Dim MyFileDuplicator = New FileDuplicator
            MyFileDuplicator.BackupSystemStateFiles(SourceDrive, targetDrive)
            ErrorCode = ModifyDiskSignature(targetDrive.SymbolicName, DiskSignature)
        End If

        Try
            QueryCancelAutoPlay.Program.AllowAutoPlay()
        Catch ex As Exception
            WriteToLog("QueryEnableAutoPlay ->(1)" & ex.Message)
        End Try


        ' The target's boot manager is prepared only after an uncancelled copy, once AutoPlay has
        ' been turned back on.
        If Not _OperationCancelled Then
            TBFileInProgress.Text = " Setting Vista Boot Recored..............."
            MyvistaBcd = New EzUtilities.bcd
            MyvistaBcd.PrepareVistaBootManager(SourceDrive, targetDrive)
        End If


        Try
            ' Each "F:@device" entry is split again, and DLEdit mode 1 is called for the letters
            ' added with mode 0 above. Because one Try wraps the whole loop, a failure leaves any
            ' later entries in place.
            For Each ColDrive As String In col
                Dim Msplit() = ColDrive.Split("@")

                ErrorCode = DLEdit(1, Msplit(0).Substring(0, 1), Msplit(1))
            Next
        Catch ex As Exception
            MsgBox(String.Format("Remove the added drive letters: {0}", ex.Message))
        End Try

        Try
            SOLROTIA.DataType.DiskDrive.SetDriveRemovalPolicy(targetDrive, OptimizeoptionOld)
        Catch ex As Exception

        End Try

        Return True

    End Function


    ''' <summary>
    ''' Creates the EzMigration subkey under the EzImage service key in HKLM if it is missing, then
    ''' stores the target's symbolic name as "Last Target Device". This needs the EzImage key to
    ''' exist and write access to HKLM; any exception is shown in a message box.
    ''' </summary>
    Private Sub RegisterTargetDriveWithEzMigration(ByVal TargetDiskDrive As SOLROTIA.DataType.DiskDrive)
        Dim RegisterKey As RegistryKey = Registry.LocalMachine
        Dim SubKey As RegistryKey = Registry.LocalMachine
        Try
            Dim ExistingKey As RegistryKey = RegisterKey.OpenSubKey("SYSTEM\CurrentControlSet\Services\EzImage\EzMigration", False)
            If ExistingKey Is Nothing Then
                SubKey = RegisterKey.OpenSubKey("SYSTEM\CurrentControlSet\Services\EzImage", True)
                SubKey.CreateSubKey("EzMigration").Close()
                SubKey.Close()
            Else
                ExistingKey.Close()
            End If

            SubKey = RegisterKey.OpenSubKey("SYSTEM\CurrentControlSet\Services\EzImage\EzMigration", True)
            SubKey.SetValue("Last Target Device", TargetDiskDrive.SymbolicName)
            SubKey.Close()
        Catch ex As Exception

            MsgBox("RegisterTargetDriveWithEzMigration: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads "Last Target Device" back. If the key is missing, the exception is swallowed and the
    ''' empty default is returned. A missing value yields Nothing.
    ''' </summary>
    Private Function GetLasetTargetDriveWithEzMigration() As String
        Dim RegisterKey As RegistryKey = Registry.LocalMachine
        Dim SubKey As RegistryKey = Registry.LocalMachine
        Dim value As String = ""
        Try

            SubKey = RegisterKey.OpenSubKey("SYSTEM\CurrentControlSet\Services\EzImage\EzMigration", True)
            value = SubKey.GetValue("Last Target Device")
            SubKey.Close()
        Catch ex As Exception

        End Try
        Return value
    End Function

    ''' <summary>
    ''' Stores the given string as "Original Data" under the EzMigration key. It expects that key to
    ''' exist already, as RegisterTargetDriveWithEzMigration creates it.
    ''' </summary>
    Private Sub SaveTargetDeviceOriginalData(ByVal TargetDiskDrive As SOLROTIA.DataType.DiskDrive, ByVal Orginalvalues As String)
        Dim RegisterKey As RegistryKey = Registry.LocalMachine
        Dim SubKey As RegistryKey = Registry.LocalMachine
        Try
            SubKey = RegisterKey.OpenSubKey("SYSTEM\CurrentControlSet\Services\EzImage\EzMigration", True)
            SubKey.SetValue("Original Data", Orginalvalues)
            SubKey.Close()
        Catch ex As Exception

            MsgBox("SaveTargetDeviceOriginalData: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads "Original Data" from the same key. On any failure it shows a message and returns the
    ''' empty default.
    ''' </summary>
    Private Function GetTargetDeviceOriginalData(ByVal TargetDiskDrive As SOLROTIA.DataType.DiskDrive) As String
        Dim RegisterKey As RegistryKey = Registry.LocalMachine
        Dim SubKey As RegistryKey = Registry.LocalMachine
        Dim value As String = ""
        Try
            SubKey = RegisterKey.OpenSubKey("SYSTEM\CurrentControlSet\Services\EzImage\EzMigration", True)
            value = SubKey.GetValue("Original Data")
            SubKey.Close()
        Catch ex As Exception

            MsgBox("SaveTargetDeviceOriginalData: " & ex.Message)
        End Try
        Return value
    End Function
    ''' <summary>
    ''' Runs on the worker thread. It splits the "source@target" argument and copies every file
    ''' between the two letters. Cancellation reaches it only through the static
    ''' FileDuplicator.CancelRequested flag that the UI thread sets.
    ''' </summary>
    Private Sub EzFileCopy_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles EzFileCopy.DoWork
        Dim DriveString = e.Argument.ToString
        Dim splitDrive() = DriveString.Split("@")
        Dim SourceDriveLetter = splitDrive(0)
        Dim TargetDriveLetter = splitDrive(1)
        Dim CopyObject As EzUtilities.FileDuplicator = New EzUtilities.FileDuplicator
        CopyObject.DuplicateAllFiles(DuplicationProgress, FileInProgress, SourceDriveLetter, TargetDriveLetter, ShowWizard, CurrentFile, totalFileCount)
    End Sub

    ''' <summary>
    ''' Called by DiskPart.FormatNewVolume while it formats. The value must stay inside the progress
    ''' bar's range, and DoEvents repaints the bar during the format.
    ''' </summary>
    Private Sub FormatingVolumeProgress(ByVal Perecnt As Integer)
        pbProgress.Value = Perecnt

        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Imaging progress callback. It builds ProgressStatus from the phase, the image kind and the
    ''' source letter at index Volume, and stores changed percentages in ProgressPercent.
    ''' </summary>
    Private Sub DriveCloning_ImagingProgress(ByVal percent As Byte, ByVal Volume As Byte, ByVal Type As SOLROTIA.DataType.Enums.RequestType, ByVal Phase As SOLROTIA.DataType.Enums.RequestPhase, ByVal ImageType As SOLROTIA.DataType.Enums.ImageType, ByRef CancelOpreration As Byte)

        Static intVolumeCount As Integer = 1

        Dim OriginalDriveLetter = SourceDrive.DeviceLayOut.DriveLetter(Volume)

        Dim ImageName = GetImageType(ImageType)
        Dim RequestImageType = Type.ToString

        ' Creating and Transfer produce the same text. Any other phase leaves ProgressStatus
        ' unchanged.
        Select Case Phase
            Case SOLROTIA.DataType.Enums.RequestPhase.SizeCalculation
                ProgressStatus = "Calculating Data Size..."
            Case SOLROTIA.DataType.Enums.RequestPhase.Creating
                ProgressStatus = String.Format("Creating {0} {1} of volume - ({2})", ImageName, RequestImageType, OriginalDriveLetter)
            Case SOLROTIA.DataType.Enums.RequestPhase.Transfer
                ProgressStatus = String.Format("Creating {0} {1} of volume - ({2})", ImageName, RequestImageType, OriginalDriveLetter)
        End Select

        intVolumeCount = Volume + 1

        ' A pending cancel request is passed back once through the ByRef argument as code 165. The
        ' flag is cleared so the request is not sent again.
        If CancelImageRequest = True Then

            CancelImageRequest = False

            CancelOpreration = 165
        End If


        ' ProgressPercent is written only when the percentage changes.
        If ProgressPercent <> percent Then
            ProgressPercent = percent

            If ProgressPercent = 100 Then
                intVolumeCount = -1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the display label for an image kind, or an empty string for any other kind.
    ''' </summary>
    Public Function GetImageType(ByVal ImageType As SOLROTIA.DataType.Enums.ImageType) As String

        Select Case ImageType
            Case SOLROTIA.DataType.Enums.ImageType.Image
                Return "Image"
            Case SOLROTIA.DataType.Enums.ImageType.VHD
                Return "VHD"
            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Declining the copy confirmation simply hides the confirmation.
    ''' </summary>
    Private Sub btnCopyDriveNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyDriveNo.Click

        PanelCopyDrive_ShowConfirmation(False)

    End Sub

    Private Sub LoadPanelHelp()

        ConfigureHelpScreenInformation()
        SetCurrentScreen(PanelHelp)

        EnableNavButton(NavButtons.Back)
        DisableNavButton(NavButtons.Cancel)
        DisableNavButton(NavButtons.Forward)
        SetNavButtonToolTip(NavButtons.Back, "Return to Overview")

    End Sub

    Private Sub ConfigureHelpScreenInformation()

        BuildVersionComponents()
        ' The end year comes from the system clock, so the label always shows the current year.
        lblCopyright.Text = "Copyright: 2003-" & Now.Year

    End Sub

    ''' <summary>
    ''' Builds a two-column Name/Version table. The executable row is always added; the dll and
    ''' driver rows are added only when their version strings are not empty.
    ''' </summary>
    Private Sub BuildVersionComponents()

        ' Create table of components and versions
        Dim TVersionInfo As New DataTable
        TVersionInfo.Columns.Add("Name")
        TVersionInfo.Columns.Add("Version")
        Dim TempRow As DataRow

        TempRow = TVersionInfo.NewRow
        TempRow(0) = "EzMigration.exe"
        TempRow(1) = APP_VERSION
        TVersionInfo.Rows.Add(TempRow)

        ' Add other file components from the version info detected
        Dim MyVersionInfo As DiskManagerVersionInfo = DiskManager.GetVersionInformation()

        ' Add EzImage component
        If MyVersionInfo.EzImageVersion <> String.Empty Then
            TempRow = TVersionInfo.NewRow
            TempRow(0) = "EzImage.dll"
            TempRow(1) = MyVersionInfo.EzImageVersion
            TVersionInfo.Rows.Add(TempRow)
        End If

        ' Add EzImage driver component 
        If MyVersionInfo.EzImageDriverVersion <> String.Empty Then
            TempRow = TVersionInfo.NewRow
            TempRow(0) = "EzImage.sys"
            TempRow(1) = MyVersionInfo.EzImageDriverVersion
            TVersionInfo.Rows.Add(TempRow)
        End If

        ' Add EzSnap driver component 
        If MyVersionInfo.EzSnapVersion <> String.Empty Then
            TempRow = TVersionInfo.NewRow
            TempRow(0) = "EzSnap.sys"
            TempRow(1) = MyVersionInfo.EzSnapVersion
            TVersionInfo.Rows.Add(TempRow)
        End If

        ' Bind component data to combo box
        cmbVersionComponents.DataSource = Nothing
        cmbVersionComponents.Items.Clear()
        cmbVersionComponents.DisplayMember = "Name"
        cmbVersionComponents.ValueMember = "Version"
        cmbVersionComponents.DataSource = TVersionInfo

    End Sub

    Private Sub PanelHelp_Back()

        LoadPanel(PanelHomeScreen)

    End Sub

    Private Sub btnCheckForUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckForUpdates.Click

        ' The update form is shown before CheckForUpdates is called, so it is already visible
        ' while the check runs.
        Dim UpdateForm As New UpdateForm
        UpdateForm.Show()
        UpdateForm.CheckForUpdates()

    End Sub

    Private Sub picViewManual_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picViewManual.MouseClick

        ' Only a left click reacts. If the reader is missing, the user is asked whether to open
        ' the download page instead.
        If e.Button = Windows.Forms.MouseButtons.Left Then

            If ReaderIsInstalled() Then
                Dim ManualViewer As New ManualViewer
                ManualViewer.Show()
            Else
                Dim response As DialogResult = MessageBox.Show(AppResources.Messages.AdobeReaderRequired, "Acrobat Reader Required", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If response = DialogResult.Yes Then LaunchURL(ADOBE_READER_DOWNLOAD)
            End If

        End If

    End Sub

    Private Sub picVisitWebsite_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVisitWebsite.MouseClick

        If e.Button = Windows.Forms.MouseButtons.Left Then LaunchURL(BRIRELIA_WEBSITE)

    End Sub

    Private Sub picSendLogs_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSendLogs.MouseClick

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Starts the logs wizard for the same product type used in the drive scans.
            Dim Logs As LogsWizard.Support = New LogsWizard.Support
            Logs.Start(ProductsType.EzGood_OEM)
        End If

    End Sub

    Private Sub cmbVersionComponents_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVersionComponents.SelectedIndexChanged

        ' SelectedValue is the Version column because ValueMember was set to "Version" in
        ' BuildVersionComponents.
        lblVersion.Text = (cmbVersionComponents.SelectedValue)

    End Sub

    ''' <summary>
    ''' On the home screen Back, Cancel and Forward are all disabled.
    ''' </summary>
    Private Sub LoadPanelHomeScreen()

        SetCurrentScreen(PanelHomeScreen)

        DisableNavButton(NavButtons.Back)
        DisableNavButton(NavButtons.Cancel)
        DisableNavButton(NavButtons.Forward)

    End Sub

    ''' <summary>
    ''' Shows either the main menu or the prompt, never both. The prompt text is reset on every
    ''' call, whichever way it goes.
    ''' </summary>
    Private Sub PanelHomeScreen_DisplayPrompt(ByVal displayPrompt As Boolean)

        ' Default the prompt to the ProceedToManagePartitions message and display if displayPrompt is true
        pnlMainMenuItems.Visible = Not displayPrompt
        pnlPromptToProceed.Visible = displayPrompt
        lblPromptToProceed.Text = AppResources.Messages.ProceedToManagePartitions

    End Sub

    ''' <summary>
    ''' The wait cursor covers the panel load, which can take a while.
    ''' </summary>
    Private Sub CopyDriveItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCopyDriveHeader.Click, lblCopyDriveFooter.Click

        ShowWaitCursor()
        LoadPanel(PanelCopyDrive)
        ShowDefaultCursor()

    End Sub

    ''' <summary>
    ''' The header and footer labels share one set of handlers, so hovering over either one
    ''' highlights both.
    ''' </summary>
    Private Sub CopyDriveItem_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCopyDriveHeader.MouseEnter, lblCopyDriveFooter.MouseEnter

        lblCopyDriveHeader.Appearance.ForeColor = AppResources.Colors.DarkGreen
        lblCopyDriveFooter.Appearance.ForeColor = AppResources.Colors.DarkGreen

    End Sub

    Private Sub CopyDriveItem_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCopyDriveHeader.MouseLeave, lblCopyDriveFooter.MouseLeave

        lblCopyDriveHeader.Appearance.ForeColor = AppResources.Colors.FontText
        lblCopyDriveFooter.Appearance.ForeColor = AppResources.Colors.FontText

    End Sub

    Private Sub ManagePartitionsItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblManagePartitionsHeader.Click, lblManagePartitionsFooter.Click

        ShowWaitCursor()
        LoadPanel(PanelManagePartitions)
        ShowDefaultCursor()

    End Sub

    Private Sub ManagePartitionsItem_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblManagePartitionsHeader.MouseEnter, lblManagePartitionsFooter.MouseEnter

        lblManagePartitionsHeader.Appearance.ForeColor = AppResources.Colors.DarkGreen
        lblManagePartitionsFooter.Appearance.ForeColor = AppResources.Colors.DarkGreen

    End Sub

    Private Sub ManagePartitionsItem_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblManagePartitionsHeader.MouseLeave, lblManagePartitionsFooter.MouseLeave

        lblManagePartitionsHeader.Appearance.ForeColor = AppResources.Colors.FontText
        lblManagePartitionsFooter.Appearance.ForeColor = AppResources.Colors.FontText

    End Sub

    ''' <summary>
    ''' Hides the prompt before opening the partition manager, so the home screen is back to its
    ''' menu the next time it is shown.
    ''' </summary>
    Private Sub btnPromptToProceedYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPromptToProceedYes.Click

        PanelHomeScreen_DisplayPrompt(False)

        LoadPanel(PanelManagePartitions)

    End Sub

    Private Sub btnPromptToProceedNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPromptToProceedNo.Click

        PanelHomeScreen_DisplayPrompt(False)

    End Sub

    ''' <summary>
    ''' The partition manager is filled before it is shown. Only Back is enabled.
    ''' </summary>
    Private Sub LoadPanelManagePartitions()

        PopulatePartitionManager()
        SetCurrentScreen(PanelManagePartitions)

        EnableNavButton(NavButtons.Back)
        DisableNavButton(NavButtons.Cancel)
        DisableNavButton(NavButtons.Forward)
        SetNavButtonToolTip(NavButtons.Back, "Return to Overview")

    End Sub

    ''' <summary>
    ''' The menu item's Tag holds a Utilities.DiskDrive, which is matched by GUID against a fresh
    ''' scan. If no disk matches, nothing is shown.
    ''' </summary>
    Public Sub ShowDiskProperties_A(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim MyItem As System.Windows.Forms.ToolStripMenuItem = CType(sender, System.Windows.Forms.ToolStripMenuItem)
        Dim SelectedDiskDrive As Utilities.DiskDrive = CType(MyItem.Tag, Utilities.DiskDrive)

        drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(ProductsType.EzGood_OEM, False)
        For Each Mydrive As SOLROTIA.DataType.DiskDrive In drivesList
            If Mydrive.Guid = SelectedDiskDrive.GUID Then
                Dim DiskPropertiesObject = New EzUtilities.Disk_Properties
                DiskPropertiesObject.ViewProperties_A(Mydrive)
                Exit For
            End If
        Next

    End Sub

End Class
