Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.UltraWinExplorerBar
Imports System.Threading
Imports Infragistics.Win.Misc
Imports System.ComponentModel
Imports System.IO
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl
Imports SOLROTIA.Updates_Upgardes
Imports SOLROTIA.DataType.GlobalModeul
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.Enums
Imports SOLROTIA.DevCon

Partial Public Class EzBackupSwap
    Inherits System.Windows.Forms.Form

    Private Function LoadSwapDrive(ByRef drive As DiskDrive) As Boolean
        Dim TryCount As Integer
        LoadSwapDrive = False
        AllowFormClsing = False

        Thread.Sleep(100)
        SwapWorker.RunWorkerAsync("ReLoad")
        While SwapWorker.IsBusy
            Thread.Sleep(100)
            Application.DoEvents()
        End While

        SwapWorker.RunWorkerAsync("ReLoad")
        While SwapWorker.IsBusy
            Thread.Sleep(100)
            Application.DoEvents()
        End While
        For TryCount = 0 To 4
            Thread.Sleep(100)
            drivesList = DiskDrive.GetDiskDrives(Enums.ProductsType.EzBackup50, True)
            For Each drive1 As DiskDrive In drivesList
                If drive1.PortId = PortNumber AndAlso drive1.IsDD4Device Then
                    SwapExplorerBar.Tag = drive1
                    drive = drive1
                    LoadSwapDrive = True
                    Exit For
                End If
            Next
            If LoadSwapDrive Then Exit For
        Next
        AllowFormClsing = True
    End Function

    ''' <summary>
    ''' To determined whether current os is xp or above
    ''' </summary>
    ''' <returns>0 = xp, 1 = vista and above</returns>
    Private Function GetOsPointer() As Byte
        If Win32.Windows.GetVersion() < 6 Then
            Return 0
        Else
            Return 1
        End If

    End Function
    ''' <summary>
    ''' eject swap worker
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub SwapWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SwapWorker.DoWork
        Dim drive1 As DiskDrive

        drive1 = SwapExplorerBar.Tag
        Dim withoutwow64fsredirection As Int64 = Nothing
        If IsWow64 Then
            Wow64DisableWow64FsRedirection(withoutwow64fsredirection)
        End If
        Dim Command As String
        Command = e.Argument
        Dim s As Integer
        Select Case Command
            Case "Scan"
                s = DevCon.ScanDiskDrive
            Case "ReLoad"
                s = DevCon.ScanDiskDrive
            Case "Disconnect"
                s = DevCon.DisconnectDiskDrive(drive1.DiskIndex, drive1.Guid)
            Case "Disable"
                s = DevCon.DisableHardware(drive1.DeviceHardwareId)
            Case "Enable"
                s = DevCon.EnableHardware(drive1.DeviceHardwareId)
        End Select
        If IsWow64 Then
            Wow64RevertWow64FsRedirection(withoutwow64fsredirection)
        End If

    End Sub
    ''' <summary>
    ''' Socket Command Worker
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub EzSwapCommandWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles EzSwapCommandWorker.DoWork

        Dim returnCode As Integer

        Dim Command As String
        Command = e.Argument
        returnCode = SendDD4Device_Command(Command, CommandPack(0), Buffer(0))
        e.Result = returnCode
    End Sub
    Public Sub EzSwapCommandWorker_Completed(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles EzSwapCommandWorker.RunWorkerCompleted
        SwapStatus = e.Result
    End Sub
    ''' <summary>
    ''' Sends one dock command through EzSwapCommandWorker (CommandPack: command, sub-command, device
    ''' type) and answers as the callers read it: "Eject" and "Load" are True when the dock took the
    ''' command; "Is Mounted", "Is KeyLock Closed" and "Is Power Good" (the dock's LED is lit) are True
    ''' when so; "Is Ejected" is True while the eject is not yet done and "Is Drive Detected" while the
    ''' tray holds no drive, as EjectProcess, LoadProcess and IsMounted wait on them.
    ''' </summary>
    Public Function EzBackupSwapCommand(ByVal drive As DiskDrive, ByVal Command As String) As Boolean
        Array.Clear(CommandPack, 0, CommandPack.Length)
        Array.Clear(Buffer, 0, Buffer.Length)
        CommandPack(2) = drive.DD4DeviceInformation.DD4DeviceType
        Select Case Command
            Case "Load", "Loder"
                CommandPack(0) = MIVEZO_Commands.MIVEZO_MountDisMount
                CommandPack(1) = 0
            Case "Eject"
                CommandPack(0) = MIVEZO_Commands.MIVEZO_MountDisMount
                CommandPack(1) = 1
            Case "Is Mounted", "Is Ejected"
                CommandPack(0) = MIVEZO_Commands.MIVEZO_MountDisMount
                CommandPack(1) = 2
            Case Else
                CommandPack(0) = MIVEZO_Commands.MIVEZO_ReadBuffers
                CommandPack(1) = MIVEZO_ReadBuffers_Sub.Configuration
        End Select
        EzSwapCommandWorker.RunWorkerAsync(drive.SymbolicName)
        While EzSwapCommandWorker.IsBusy
            Thread.Sleep(10)
            Application.DoEvents()
        End While
        If SwapStatus <> 0 Then Return Command = "Is Ejected" OrElse Command = "Is Drive Detected"
        Select Case Command
            Case "Is Mounted", "Is Ejected"
                Return Buffer(0) = 0
            Case "Is KeyLock Closed"
                Return Buffer(GetDD4DeviceOffset_A(DD4DeviceOffsets._KeyLockPosition)) = KeyLock.Locked
            Case "Is Drive Detected"
                Return Buffer(GetDD4DeviceOffset_A(DD4DeviceOffsets._DriveModelNumber)) = 0
            Case "Is Power Good"
                Return Buffer(GetDD4DeviceOffset_A(DD4DeviceOffsets._LedColor)) <> SwapLedValues.none
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Reads the dock's state once and shows it (drive, key lock, LED).
    ''' </summary>
    Private Sub MonitorDriveReplacment(ByVal drive As DiskDrive)
        If drive Is Nothing Then Exit Sub
        Dim Connection As Byte = If(EzBackupSwapCommand(drive, "Is Mounted"), SwapDriveConnection.Loaded, SwapDriveConnection.Ejected)
        EzBackupSwapCommand(drive, "Is Power Good")
        If SwapStatus <> 0 Then Exit Sub
        DisplaySwapValues(0, Buffer(GetDD4DeviceOffset_A(DD4DeviceOffsets._KeyLockPosition)), Connection, Buffer(GetDD4DeviceOffset_A(DD4DeviceOffsets._LedColor)))
    End Sub

    ''' <summary>
    ''' Downgrade: flashes an older upgrade file that the user picks on a local volume.
    ''' </summary>
    Private Sub DowngradeFirmware_Click(ByVal sender As Object, ByVal e As EventArgs)
        RbUpgradeFromLocalVolume.Checked = True
        StartFirmwareUpgrade(SwapExplorerBar.Tag)
    End Sub

    ''' <summary>
    ''' Flashes the .hex file of e.Argument into the dock; progress is shown on the form's thread and
    ''' e.Result holds the engine's return code.
    ''' </summary>
    Private Sub upgradeFirmware_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles upgradeFirmware.DoWork
        Dim drive As DiskDrive = SwapExplorerBar.Tag
        Dim DD4Information(1024) As Byte
        Dim Progress As New FlashUpgardeProgress(Sub(Percent, Phase, Value)
                                                     If Not upgradeFirmware.CancellationPending Then Me.Invoke(New FlashUpgardeProgress(AddressOf UpdateFirmwareUpgradeProgress), Percent, Phase, Value)
                                                 End Sub)
        If upgradeFirmware.CancellationPending Then
            e.Cancel = True
            Exit Sub
        End If
        e.Result = FirmWareUpgrade_A(drive.SymbolicName, DD4Information(0), Progress, CStr(e.Argument))
        GC.KeepAlive(Progress)
        e.Cancel = upgradeFirmware.CancellationPending
    End Sub
    ''' <summary>
    ''' Event Handler Use to Eject Drive
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ToolStripEjectDrive_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripEjectDrive.Click
        Dim ret As System.Windows.Forms.DialogResult
        Dim drive As DiskDrive
        ToolStrip1.Enabled = False
        ret = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would you like to Eject the drive now?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Eject", Me)
        If ret = DialogResult.Yes Then
            drive = SwapExplorerBar.Tag
            Eject(drive, "Swap Wizard")
            AllowFormClsing = True
        End If
        ToolStrip1.Enabled = True
    End Sub
    ''' <summary>
    ''' Event Handler to access help from toolstrip
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub HelpToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpToolStripButton.Click
        Dim resourcemanager As New System.Resources.ResourceManager(GetType(EzBackupSwap))
        Dim help As New HelpTopic
        help.ShowHelpTapic("Home Screen", resourcemanager, Me)

    End Sub
    ''' <summary>
    ''' Event Handler used to load a drive
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ToolStripLoadDrive_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripLoadDrive.Click
        Dim drive As DiskDrive

        ToolStrip1.Enabled = False


        drive = SwapExplorerBar.Tag
        LoadDrive(drive, "Swap Wizard")
        ToolStrip1.Enabled = True
    End Sub
    ''' <summary>
    ''' Event Handler Upgrate from 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub RbUpgrateFromSolrotiaWebSite_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RbUpgrateFromSolrotiaWebSite.CheckedChanged
        If RbUpgrateFromSolrotiaWebSite.Checked Then
            PBGetFileLocation.Image = My.Resources.globe
        Else
            PBGetFileLocation.Image = My.Resources.computer
        End If
    End Sub
    ''' <summary>
    ''' Disbalead Toolbar when ejecting
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ToolStrip1_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip1.EnabledChanged
        SwapExplorerBar.Enabled = ToolStrip1.Enabled
    End Sub

    Public Sub StartFirmwareUpgrade(ByVal drive As DiskDrive)
        SetButtonPositions("False", "True", "False", "Firmware Download")
        LabelProgressBarHeader.Text = ""
        UltraProgressBar1.Value = 0
        Application.DoEvents()
        Dim Firmware As String
        Dim ret As System.Windows.Forms.DialogResult
        If RbUpgradeFromLocalVolume.Checked Then
            Firmware = GetFileFromLocalVolume(drive.DD4DeviceInformation.DownLoadFile)
            If Firmware = "Cancel" Then Exit Sub
        Else
            PanelProgressBar.BringToFront()

            Application.DoEvents()
            ''check firmware is latest & dounload -

            Firmware = StartDownLoadingTheFile(drive.DD4DeviceInformation.DownLoadFile)
        End If
        If AbortDownLoad Then Exit Sub
        If Firmware = "" AndAlso Not AbortDownLoad Then
            UltraProgressBar1.Value = 0
            Exit Sub
        End If

        ret = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Are you sure you want to upgrade the firmware using '" & System.IO.Path.GetFileName(Firmware) & "'?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Firmware Upgrade", Me)

        If ret = DialogResult.No Then

            Firmware = ""
            Exit Sub
        End If

        PictureDwonLoadFrom.Image = My.Resources.computer
        PictureDownLoadTo.Image = GetDupliDiskImage(drive)
        PanelProgressBar.BringToFront()
        UltraProgressBar1.Value = 0
        LabelProgressBarHeader.Text = "Programming Firmware"
        upgradeFirmware.WorkerSupportsCancellation = True
        upgradeFirmware.RunWorkerAsync(Firmware)
        While upgradeFirmware.IsBusy
            If AbortDownLoad Then
                upgradeFirmware.CancelAsync()
            End If
            Application.DoEvents()
        End While
        If AbortDownLoad Then
            SetButtonPositions(False, False, True, "Firmware - Location Selector")
            PanelFrimWareUpgrade.BringToFront()
            PanelButtons.Enabled = True
            PanelButtons.Visible = True
            Exit Sub
        End If


    End Sub

    #Region "DownLoad Firmware"
    ''' <summary>
    ''' Get a Local file location 
    ''' </summary>
    ''' <param name="FileType">HL - Hex file used during enclosure update ; HU - Hex file used to update MIVEZO Firmware. Enclosure ALWAYS uses "HL" file, MIVEZO ALWAYS uses "HU" file. Use Installer file type for Digital Disk and BIOS file for enclosure and MIVEZO.</param>
    ''' <returns>Local File Path</returns>
    ''' <remarks></remarks>
    Private Function GetFileFromLocalVolume(ByVal FileType As String) As String
        Dim file As New OpenFileDialog
        file.CheckFileExists = True
        file.InitialDirectory = Application.StartupPath
        file.RestoreDirectory = True
        file.Title = "Select an upgrade file:"
        file.Filter = "MIVEZO Upgrade Files (" & FileType & "*_U.hex)|" & FileType & "*_U.hex|" _
                + "All Upgrade Files (*.hex)|*.hex"
        Dim ret As DialogResult
        If file.ShowDialog = DialogResult.Cancel Then
            file.FileName = "Cancel"
        End If

        If file.FileName = "" Then
            ret = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("InValid File", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "Firmware Upgrade", Me)
            Return ""
        Else
            Return file.FileName
        End If
    End Function
    ''' <summary>
    ''' Get Latest Firmware information from the ftp server
    ''' </summary>
    ''' <param name="DD4Type">FrimWare File Name</param>
    ''' <returns>Firmware Info</returns>
    ''' <remarks></remarks>
    Private Function CheckForLatestFirmware(ByVal DD4Type As String) As FirmwareVersionInfo
        Dim length, progress As Long
        Dim totalTime As String = ""

        Dim localPath As String = LocalFirmwareDownloadPath & DD4Type & "Txt.txt"
        Dim remotePath As String = "Devices/Firmware/" & DD4Type & "Txt.txt"
        Dim ret As FirmwareVersionInfo = Nothing

        Dim size As Long
        If System.IO.Directory.Exists(LocalFirmwareDownloadPath) = False Then
            System.IO.Directory.CreateDirectory(LocalFirmwareDownloadPath)
        End If
        Dim Status As String = ""
        LabelProgressBarHeader.Text = "Verifying ..."
        Try
            size = FTPSupport.FTP_GetFileSize(remotePath)
            DownLoadFile.RunWorkerAsync(remotePath & "@" & localPath)
            While DownLoadFile.IsBusy
                If FTPSupport.GetTransferInfo(localPath, progress, totalTime) Then
                    If AbortDownLoad Then
                        Try
                            CurrentFtpConnection.CancelTransfer()
                        Catch ex As Exception
                        End Try
                        Return ret
                    End If
                    Thread.Sleep(250)
                End If
                Application.DoEvents()
            End While
        Catch ex As Exception
            Throw
        End Try
        If File.Exists(localPath) Then
            Dim count As Integer
            Dim FileContent(10) As String
            Using sr As StreamReader = New StreamReader(localPath)
            count = 0
            Do Until sr.Peek = -1
                If count >= 10 Then
                    Exit Do
                End If
                FileContent(count) = sr.ReadLine()
                count = count + 1
            Loop
            ret.Version = FileContent(1)
            ret.FileName = FileContent(3)
            ret.Size = CLng(FileContent(5))
            ret.LastModified = CDate(FileContent(7))
            End Using
        End If
        Return ret

    End Function

    ''' <summary>
    ''' Start to download files from the ftp server
    ''' </summary>
    ''' <share>HL - Hex file used during enclosure update ; HU - Hex file used to update MIVEZO Firmware. Enclosure ALWAYS uses "HL" file, MIVEZO ALWAYS uses "HU" file. Use Installer file type for Digital Disk and BIOS file for enclosure and MIVEZO.</share>
    ''' <returns>File Local Path</returns>
    ''' <remarks></remarks>
    Public Function StartDownLoadingTheFile(ByVal FileType As String) As String
        Dim totalProgressBytes, progress As Long
        Dim size As Long
        Dim FirmwareInfo As FirmwareVersionInfo
        Dim totalTime As String = ""
        Dim RemotePath As String
        Dim LocalPath As String
        ''check firmware info
        PictureDwonLoadFrom.Image = My.Resources.globe
        PictureDownLoadTo.Image = My.Resources.computer
        PanelProgressBar.BringToFront()
        Try
            FirmwareInfo = CheckForLatestFirmware(FileType)
        Catch ex As Exception
            MsgBox("Error checking for latest Frimware: " & ex.Message & vbCrLf & "Please contact Northwind for Technical Support.", MsgBoxStyle.OkOnly, "Frimware Upgrade")
            Return ""
        End Try
        If FirmwareInfo.Version = "" Then
            EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("There are no firmware upgrades available on the Northwind website", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "Checking for Latest Firmware", Me)
            Return ""
        End If
        If Not IsPlainFileName(FirmwareInfo.FileName) Then
            EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("There are no firmware upgrades available on the Northwind website", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "Checking for Latest Firmware", Me)
            Return ""
        End If
        RemotePath = "Devices/Firmware/" & FirmwareInfo.FileName
        LocalPath = LocalFirmwareDownloadPath & FirmwareInfo.FileName

        Try
            ''Download latest files
            LabelProgressBarHeader.Text = String.Format("Downloading Frimware {0} ....", FirmwareInfo.FileName)
            UltraProgressBar1.Visible = True
            LabelProgressScreeenFooter.Visible = True
            LabelTimeLeft.Visible = False
            UltraProgressBar1.Value = 0
            AbortDownLoad = False
            Application.DoEvents()
            size = FTPSupport.FTP_GetFileSize(RemotePath)

            DownLoadFile.RunWorkerAsync(RemotePath & "@" & LocalPath)
            While DownLoadFile.IsBusy


                If FTPSupport.GetTransferInfo(LocalPath, totalProgressBytes, totalTime) Then
                    UltraProgressBar1.Value = totalProgressBytes
                    LabelProgressScreeenFooter.Text = "Transfer Rate: " & totalTime
                    If AbortDownLoad Then
                        Try
                            CurrentFtpConnection.CancelTransfer()
                            PanelFrimWareUpgrade.BringToFront()
                        Catch ex As Exception
                        End Try
                        Return ""
                    End If
                    Thread.Sleep(250)
                End If
                Application.DoEvents()

            End While
            Return LocalPath
        Catch ex As Exception
            MsgBox("Error downloading Frimware data: " & ex.Message & vbCrLf & "Please contact Northwind for Technical Support.", MsgBoxStyle.OkOnly, "Frimware Upgrade")
            Return ""

        End Try
    End Function

    Private Function IsPlainFileName(ByVal name As String) As Boolean
        If name Is Nothing OrElse name.Trim() = "" Then Return False
        If name.Trim() = "." OrElse name.Trim() = ".." Then Return False
        Return name.IndexOfAny(Path.GetInvalidFileNameChars()) < 0
    End Function
    #End Region

    Public Sub DownLoadFile_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles DownLoadFile.DoWork
        Dim ret As String = ""
        Dim Paths As String = CType(e.Argument, String)
        Dim dataArr() As String = Paths.Split("@")
        Dim RemotePath As String = dataArr(0)
        Dim LocalPath As String = dataArr(1)
        Dim Result As GlobalModeul.ReturnCodes

        Result = CInt(FTPSupport.FTP_Download(RemotePath, LocalPath, CurrentFtpConnection))
        e.Result = Result
    End Sub
    Private Function ConvertTohex(ByVal HigeByte As Char, ByVal LowByte As Char) As Byte
        Return Convert.ToByte(HigeByte) << ((Convert.ToByte(LowByte) + 4) And 7)
    End Function

    Private Sub upgradeFirmware_Completed(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles upgradeFirmware.RunWorkerCompleted
        If AbortDownLoad Then Exit Sub
        If Not e.Error Is Nothing Then
            EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Firmware upgrade failed: " & e.Error.Message, EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "Firmware Upgrade", Me)

        Else
            If e.Result = GlobalModeul.ReturnCodes.Sucess Then
                Dim ret As System.Windows.Forms.DialogResult
                ret = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox(String.Format("Firmware upgrade completed successfully.{0}The system must be shoutdown to complete the upgrade.{0}Would you like to shutdown now?", vbCrLf), EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Firmware Upgrade", Me)
                If ret = DialogResult.Yes Then
                    MsgBox(1)
                    AllowFormClsing = True
                    ShutdownSystem(0, False, False)
                End If
            Else
                EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox(GetDD4ErrorType(CInt(e.Result)), EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "Firmware Upgrade", Me)
            End If
        End If
        SwapExplorerBar.ActiveGroup = SwapExplorerBar.Groups("Properties")


    End Sub

    Private Sub PBFiremwareUpgarde_Openning(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim drive As DiskDrive

        drive = SwapExplorerBar.Tag
        If drive.DD4DeviceInformation.UpgardeBiosVersion = "" Then
            e.Cancel = True
        End If
        Try
            PBFiremwareUpgarde.ContextMenuStrip.Items.Clear()
            PBFiremwareUpgarde.ContextMenuStrip.Items.Add("Downgrade Firmware", Nothing, AddressOf DowngradeFirmware_Click)
        Catch ex As Exception

        End Try


    End Sub
    Private Sub UpdateFirmwareUpgradeProgress(ByVal progress As Byte, ByVal Phase As Byte, ByVal value As Byte)
        Select Case Phase
            Case 0
                LabelProgressScreeenFooter.Text = "Erasing Flash Memory ......"
                UltraProgressBar1.Value = progress
            Case 4
                LabelProgressScreeenFooter.Text = "Total Records To Program ......" & progress

                UltraProgressBar1.Value = progress Mod 100
            Case 1
                LabelProgressScreeenFooter.Text = "Upgrading Firmware ......"
                UltraProgressBar1.Value = progress
        End Select

    End Sub
    Public Function GetDD4ErrorType(ByVal errorcode As Integer) As String
        Dim DD4Error As String = "Undefine error code"
        Select Case errorcode
            Case 33
            Case 34
            Case 36
                DD4Error = "Utility command is not supported"
            Case 37
                DD4Error = "Utility  subcommand is not supported"
            Case 38
            Case 39
            Case 40
            Case 41
            Case 42
            Case 43
            Case 44
                DD4Error = "Flash upgrade failed"
            Case 45
            Case 46
            Case 47
            Case 48
            Case 49
            Case 50
            Case 51
            Case 52
            Case 53
                DD4Error = "Command block bad checksum"
            Case 54
                DD4Error = "Command block missing constant"
            Case 55
                DD4Error = "No logs to retrive"
            Case 56
                DD4Error = "log buffer is invalid"
            Case 57
            Case 58
            Case 59
            Case 60
            Case 62
            Case 63
            Case 64
            Case 65
            Case 66
                DD4Error = "The Target Drive must be equal or larger then The Source Drive"
            Case 67
            Case 68
            Case 69
            Case 70
            Case 71
            Case 72
            Case 73
            Case 74
            Case 75
            Case 76
                DD4Error = "Incorrect upgrade file"
            Case 96
            Case 97
            Case 105
                DD4Error = "The Computer must be shutdown and restarted to continue." & vbCrLf & "    Once restarted, rerun the firmware upgrade again."

                Return DD4Error

        End Select
        DD4Error = "Error - " & DD4Error & "(" & errorcode & ")"
        Return DD4Error
    End Function

#Region "Device Worker"
    ''' <summary>
    ''' Methode used to start Drive Rotation
    ''' </summary>
    ''' <param name="drive"></param>
    ''' <remarks></remarks>
    Private Sub StartDriveRotation(ByRef drive As DiskDrive)
        Dim ret As System.Windows.Forms.DialogResult
        AllowFormClsing = False
        Rotate(drive)
        If CurrentEzBackupInfo_A.IsValid AndAlso IsCurrentRotationSettingValid(drive) Then
            ret = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would you like to start the configuration process?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Drive Rotation", Me)
            If ret = DialogResult.Yes Then
                Dim Notification As New Notification

                Notification.SendEzBackupMessage("Configuration", "Backup Disk Rotation")
                Me.Close()
            End If
        End If
        AllowFormClsing = True
        '''move to property
        SwapExplorerBar.ActiveGroup = SwapExplorerBar.Groups("Properties")
    End Sub

    Public Sub Eject(ByVal drive As DiskDrive, Optional ByVal Process As String = "Swap Wizard")
        Dim RetryCount As Integer = 100
        Dim returnCode As Boolean = False
        Dim ret As System.Windows.Forms.DialogResult
        Select Case Process
            Case "Swap Wizard"
                EjectProcess(drive)
                ToolStripEjectDrive.Enabled = False
                ret = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would you like to load a new drive?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Ejecting", Me)
                If ret = DialogResult.Yes Then
                    LoadProcess(drive, False)
                    ToolStripEjectDrive.Enabled = True
                    ret = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Drive Successfully loaded", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "Loader", Me)

                End If

                If SwapExplorerBar.ActiveGroup.Text = "Hardware Properties" Then
                    PanelButtons.Visible = False
                    PanelSwapHardwareProperty.BringToFront()
                Else
                    SwapExplorerBar.ActiveGroup = SwapExplorerBar.Groups("Properties")
                End If


            Case "EzBackup"
                ret = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Eject Drive Now?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Eject", Me)
                If ret = DialogResult.Yes Then
                    SwapExplorerBar.Tag = drive
                    EjectProcess(drive)
                    ret = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would you like to load new drive?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Ejecting", Me)
                    If ret = DialogResult.Yes Then
                        LoadProcess(drive, False)
                    Else

                    End If
                End If

            Case Else
                EzBackupSwapCommand(drive, "Eject")
                returnCode = True
                Do While returnCode AndAlso RetryCount > 0
                    returnCode = EzBackupSwapCommand(drive, "Is Ejected")
                    Application.DoEvents()
                    Thread.Sleep(100)
                    RetryCount -= 1
                Loop
                If Not (returnCode) Then
                    EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Eject operion failed", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "Eject", Me)
                Else
                    EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox(String.Format("Eject opertion successfully completed{0}Unlock the keylock and pull out drive for complete removal", vbCrLf), EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "Eject", Me)
                End If
        End Select
    End Sub
    Public Sub LoadDrive(ByVal drive As DiskDrive, Optional ByVal Process As String = "Swap Wizard")
        Dim RetryCount As Integer = 100
        Dim returnCode As Boolean = False
        Dim ret As System.Windows.Forms.DialogResult
        Select Case Process
            Case "Swap Wizard"
                ret = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would you like to load new drive?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Loader", Me)
                If ret = DialogResult.Yes Then
                    LoadProcess(drive, True)
                    ret = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Drive Successfully loaded", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "Loader", Me)

                End If

                If SwapExplorerBar.ActiveGroup.Text = "Hardware Properties" Then
                    PanelButtons.Visible = False
                    PanelSwapHardwareProperty.BringToFront()
                    ToolStripEjectDrive.Enabled = True
                Else
                    SwapExplorerBar.ActiveGroup = SwapExplorerBar.Groups("Properties")
                End If


            Case "EzBackup"
                ret = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Load Drive Now?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Loader", Me)
                If ret = DialogResult.Yes Then
                    SwapExplorerBar.Tag = drive
                    LoadProcess(drive, True)
                End If

            Case Else
                EzBackupSwapCommand(drive, "Loder")
                returnCode = True
                Do While returnCode AndAlso RetryCount > 0
                    returnCode = EzBackupSwapCommand(drive, "Is Ejected")
                    Application.DoEvents()
                    Thread.Sleep(100)
                    RetryCount -= 1
                Loop
                If Not (returnCode) Then
                    EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Eject operion failed", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "Eject", Me)
                Else
                    EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox(String.Format("Eject opertion successfully completed{0}Unlock the keylock and pull out drive for complete removal", vbCrLf), EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "Eject", Me)
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Method used to rotate Drives
    ''' </summary>
    Public Sub Rotate(ByRef drive As DiskDrive)
        Dim ret As System.Windows.Forms.DialogResult
        Dim strLetter As String
        Dim Uri As String

        Dim returncode As Boolean = False
        Dim RetryCount As Integer = 0
        Dim ForceEject As Boolean = False

        EjectProcess(drive)

        If AnyValidCancelRequest() Then
            Exit Sub
        End If

        LoadProcess(drive, False)


    End Sub
#End Region

End Class
