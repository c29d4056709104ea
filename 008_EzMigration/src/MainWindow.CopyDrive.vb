' Runs the main window's drive-copy flow. A confirmation click checks licensing and a
' pending-reboot state, starts the progress monitor, then runs DataMigrationWorker and pumps
' window messages until it finishes. The worker maps the source and target buttons' Tag objects to
' drivesList entries by GUID, switches the target to the BestRemoval policy, clones the drive,
' then brings the target online and refreshes both disks, restoring OriginalPolicy on each exit
' after the switch. In full-demo mode the click handler then wipes and disables the target's boot
' sector and saves the returned bytes as hex. The BCD probe may give unlettered source volumes
' temporary letters through DiskPart.
Imports System.IO
Imports LogsWizard
Imports EzMigration.Utilities
Imports SOLROTIA.DataType
Imports System.ComponentModel
Imports Licensing
Imports System.Management
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports Infragistics.Win

Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    Private Const VOLUME_HEADER_HEIGHT As Integer = 14

    ''' <summary>
    ''' Runs on the UI thread and stays in this method until the worker ends, so every step after
    ''' the wait loop sees the copy's final state, including any change the worker made to
    ''' LicenseSystem.AllowFullDemo.
    ''' </summary>
    Private Sub btnCopyDriveYes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopyDriveYes.Click
        PanelCopyDrive_ShowConfirmation(False)

        ' Only an unactivated copy without full-demo permission is asked to activate; an Activated
        ' or Registered result falls through to the copy, and anything else returns to the home
        ' screen.
        If (LicenseSystem.IsActivated = False AndAlso LicenseSystem.AllowFullDemo = False) Then
            Dim act As Licensing.Licensing.ActivationStatus = ActivationDialog.ShowActivationDialog()
            Select Case act
                Case Licensing.Licensing.ActivationStatus.Activated, Licensing.Licensing.ActivationStatus.Registered
                Case Else
                    LoadPanel(PanelHomeScreen)
                    Exit Sub
            End Select
        End If

        ' An activated copy must have passed the initial reboot; an "InValid" answer schedules the
        ' program to run once after rebooting and abandons the copy.
        If LicenseSystem.IsActivated = True Then
            If CheckForInitialReboot() = "InValid" Then
                SetEzMigrationToRunOnceAfterIntialReboot()
                LoadPanel(PanelHomeScreen)
                Return
            End If
        End If

        Me.TBFileInProgress.Visible = False

        StartProgressMonitor(Operation.DataMigration, True)

        ' Processes pending window messages so the progress monitor started above can appear
        ' before the drive check runs.
        Application.DoEvents()

        ' When this check is true the clone is skipped, but the full-demo disabling of the target
        ' still runs, because DisableTargetDevice acts only when AllowFullDemo is set.
        If AreWeDealingWithOddDrives() = True Then
            DisableTargetDevice(LicenseSystem.AllowFullDemo)
            StopProgressMonitor()
            Me.LoadPanel(Me.PanelHomeScreen)
            Return
        End If

        DataMigrationWorker.RunWorkerAsync()

        ' Pumps window messages instead of blocking so the form stays responsive; the code below
        ' must not run until DoWork has returned.
        While DataMigrationWorker.IsBusy = True
            Application.DoEvents()
        End While

        ' The worker clears AllowFullDemo when the clone ends with a tolerated error code, so in
        ' that case this call does nothing.
        DisableTargetDevice(LicenseSystem.AllowFullDemo)

        'EzMigration is running under full demo mode, so we really did not active the software 
        If (_OperationCancelled = False AndAlso LicenseSystem.AllowFullDemo = False) Then
            Dim CopyCompleteMsgBox As New ActivationDialog
            CopyCompleteMsgBox.DisplayBootMessage_AfterCopy()
        End If

        LoadPanel(Me.PanelHomeScreen)
    End Sub

    ''' <summary>
    ''' Shows the full-demo explanation in a message box with a single OK button.
    ''' </summary>
    Private Sub DisplayFullDemoMessage()
        Dim msg As String = String.Format("The EzMigration will allow you to duplicate your source drive" & _
                                     "The Target drive will be usable as long as you do not power off the drive")

        EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox(msg, EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "EzBackup", Nothing)
    End Sub

    ''' <summary>
    ''' Acts only when called with True, which the click handler passes as
    ''' LicenseSystem.AllowFullDemo. It wipes the boot sector of the matching drive, calls the
    ''' native disable routine with a sector buffer, and stores that buffer's bytes in hex through
    ''' SaveTargetDeviceOriginalData.
    ''' </summary>
    Public Sub DisableTargetDevice(ByVal DisableEzMigrationTargetDevice As Boolean)
        If DisableEzMigrationTargetDevice = False Then Exit Sub

        Dim targetDrive As Utilities.DiskDrive = CType(Me.btnDestinationDisk.Tag, Utilities.DiskDrive)
        Dim tdrive As SOLROTIA.DataType.DiskDrive = Nothing

        ' Declares 513 bytes (indexes 0 to 512); it is resized below to the target's sector size.
        Dim bootsec(512) As Byte
        Dim HexBootSec As String = ""


        For Each d As SOLROTIA.DataType.DiskDrive In drivesList
            If d.Guid = targetDrive.GUID Then
                ' ReDim takes an upper bound, so a 512-byte sector gives 513 elements, indexes 0
                ' to 512.
                ReDim bootsec(CInt(d.BytesPerSector))
                EraseDeviceBootSector_A(d.SymbolicName, d.BytesPerSector)
                ' The first element of bootsec is passed to the routine, and the bytes read back
                ' from the array below are what gets saved.
                Dim retVal As Integer = CInt(DisableEzMigrationTargetDevice_A(d.SymbolicName, d.BytesPerSector, _
                                                                              bootsec(0)))

                ' Each byte becomes unpadded upper-case hex followed by a space, e.g. bytes 0x0A
                ' and 0xFF give "A FF ".
                For ii As Integer = 0 To 512
                    HexBootSec = HexBootSec & Hex(bootsec(ii)) & " "
                Next
                SaveTargetDeviceOriginalData(d, HexBootSec)
                Exit For
            End If
        Next

        ' Reached whether or not a drive with the target's GUID was found in drivesList.
        Dim CopyCompleteMsgBox As New ActivationDialog
        CopyCompleteMsgBox.DisplayFullDemoMessage_AfterCopy()
    End Sub

    ''' <summary>
    ''' Scans D:\ through Z:\ in order and returns the first root that is neither a current logical
    ''' drive nor in the given drive's DriveLetters. If every one is taken, Letter is never assigned
    ''' and Nothing is returned.
    ''' </summary>
    Public Function Get_NextAvailableDriveLetter_A(ByVal drive As SOLROTIA.DataType.DiskDrive) As String
        Dim sAlphabet() As String
        Dim Letter As String
        Dim DriveLetters() As String
        Dim avaliable As Boolean = False

        Get_NextAvailableDriveLetter_A = ""

        Dim drivers() As String = {"D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", "K:\", "L:\", "M:\", "N:\", "O:\", _
                            "P:\", "Q:\", "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", "Y:\", "Z:\"}
        sAlphabet = drivers

        ' GetLogicalDrives returns roots in the "C:\" form, which matches the entries above
        ' exactly.
        DriveLetters = Directory.GetLogicalDrives

        For Each sL As String In sAlphabet
            If System.Array.IndexOf(DriveLetters, sL) < 0 Then
                If System.Array.IndexOf(drive.DriveLetters, sL) < 0 Then
                    Letter = sL
                    Exit For
                End If
            End If
        Next

        Return Letter
    End Function

    ''' <summary>
    ''' Returns True as soon as the source shows a BCD boot store: an "efi" substring in BcdPath, or
    ''' a file at BcdPath under one of its volumes.
    ''' </summary>
    Private Function DoesTheSourceDeviceIncludeBcdBootRecord(ByVal drive As SOLROTIA.DataType.DiskDrive) As Boolean
        Dim bcdFound As Boolean = False

        If drive Is Nothing Then Return False

        ' Contains is case-sensitive, so only a lowercase "efi" matches; an exception here is
        ' shown to the user and the volume scan still runs.
        Try
            If drive.BcdPath.Contains("efi") Then
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Dim newVolume As String = ""
        ' Holds the 1-based position of the current entry in drive.Volumes and is the partition
        ' number handed to DiskPart.
        Dim volumeIndex As Integer = 1

        WriteToLog(String.Format("Indentify source device boot record type....(2) total volumes: {0} total units: {1} ", _
                                 drive.Volumes.Length, drive.DeviceLayOut.Units))

        For Each volume As String In drive.Volumes
            WriteToLog(String.Format("volume....{0} index - {1}", volume, volumeIndex))

            ' An empty entry is a volume without a drive letter. It gets a temporary letter so its
            ' files can be checked, and the letter is removed again before any return.
            If volume = "" Then
                WriteToLog("Indentify source device boot record type....(3)")
                newVolume = DiskManager.GetNextAvailableDriveLetter()
                WriteToLog("New volume   " & newVolume)

                ' DiskPart gets only the letter character, e.g. "F" from "F:\", plus the volume's
                ' position, e.g. 2 for the second entry.
                DiskPart.DiskPartFunctions(CByte(drive.DiskIndex), newVolume.Substring(0, 1), CByte(volumeIndex), _
                                           DiskPart.DiskPart_Functions.AssignLetter, Nothing)

                WriteToLog(String.Format("Indentify boot record type------ {0}", newVolume & drive.BcdPath))
                If File.Exists(newVolume & drive.BcdPath) Then
                    WriteToLog(String.Format("(1) Bcd type boot record found on path: {0}", newVolume & drive.BcdPath))
                    bcdFound = True
                End If

                ' Removal uses the two-character form, e.g. "F:", and runs before the found check,
                ' so the temporary letter never outlives the probe.
                DiskPart.DiskPartFunctions(CByte(drive.DiskIndex), newVolume.Substring(0, 2), CByte(volumeIndex), _
                                           DiskPart.DiskPart_Functions.RemoveLetter, Nothing)

                If bcdFound Then
                    Return True
                End If

                volumeIndex += 1
            Else
                WriteToLog(String.Format("(3) serach for ...{0}", volume & drive.BcdPath))
                ' Lettered volumes are roots such as "E:\", so the file path is BcdPath appended
                ' directly to them.
                If File.Exists(volume & drive.BcdPath) Then
                    WriteToLog(String.Format("(2) Bcd type boot record found on path: {0}", volume & drive.BcdPath))
                    Return True
                End If

                volumeIndex += 1
            End If
        Next

        WriteToLog(String.Format("bcd not found"))
        Return False
    End Function

    ''' <summary>
    ''' Sets the target back to the removal policy it had before the copy. Failures are ignored.
    ''' </summary>
    Private Shared Sub RestoreRemovalPolicy(ByVal tDrive As SOLROTIA.DataType.DiskDrive)
        Try
            SOLROTIA.DataType.DiskDrive.SetDriveRemovalPolicy(tDrive, tDrive.OriginalPolicy)
        Catch ex As Exception
            'Don't care what happened to it
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the BackgroundWorker thread that the click handler starts and waits on.
    ''' </summary>
    Private Sub DataMigrationWorker_DoWork(ByVal sender As Object, _
                              ByVal e As System.ComponentModel.DoWorkEventArgs) Handles DataMigrationWorker.DoWork

        Dim logPath As String

        Dim sourceDrive As Utilities.DiskDrive = CType(Me.btnSourceDisk.Tag, Utilities.DiskDrive)
        Dim targetDrive As Utilities.DiskDrive = CType(Me.btnDestinationDisk.Tag, Utilities.DiskDrive)
        Dim srcDrive As SOLROTIA.DataType.DiskDrive = Nothing
        Dim tDrive As SOLROTIA.DataType.DiskDrive = Nothing
        Dim reval As DiskManagerCodes
        Dim cloneError As Exception = Nothing

        ' Both loops map the selected buttons' Tag drives to drivesList entries by comparing
        ' GUIDs.
        For Each device As SOLROTIA.DataType.DiskDrive In drivesList
            If device.Guid = targetDrive.GUID Then
                tDrive = device
                Exit For
            End If
        Next
        For Each device As SOLROTIA.DataType.DiskDrive In drivesList
            If device.Guid = sourceDrive.GUID Then
                srcDrive = device
                Exit For
            End If
        Next

        ' A target optimized for performance is switched to quick removal for the copy; failures
        ' are ignored, and RestoreRemovalPolicy puts OriginalPolicy back on each later exit.
        Try
            If tDrive.RemovalPolicy = SOLROTIA.DataType.Enums.OptimizeDriveFor.BestPerformance Then
                SOLROTIA.DataType.DiskDrive.SetDriveRemovalPolicy(tDrive, SOLROTIA.DataType.Enums.OptimizeDriveFor.BestRemoval)
            End If
        Catch ex As Exception
        End Try

        ' Records both devices' symbolic names under EZMIGRATION_KEY before the clone starts.
        RegisterDevice("Source Device", EZMIGRATION_KEY, srcDrive.SymbolicName)
        RegisterDevice("Target Device", EZMIGRATION_KEY, tDrive.SymbolicName)



        Try
            logPath = GetEzMigrationInstalledPath()

            ' Optional native logging points the imaging log at EzImage.log in the install folder
            ' and writes a start line. Any failure here restores the policy and ends the worker
            ' without cloning.
            If CBEnableEzImageDllLogs.Checked = True Then
                reval = CType(SetLogFilePath(logPath & "EzImage.log"), DiskManagerCodes)
                SetLoggingOptions(1, 0)
                File.WriteAllText(logPath & "EzImage.log", "Starting EzMigration - " & Now & Chr(13) & Chr(10))
                FileClose()
            End If
        Catch ex As Exception
            RestoreRemovalPolicy(tDrive)
            StopProgressMonitor()
            Exit Sub
        End Try

        ' An exception from CloneDrive is only stored, so it is rethrown in the next Try and gets
        ' the same cleanup and failure notice as a bad return code.
        Try
            reval = CType(CloneDrive(), DiskManagerCodes)


        Catch ex As Exception
            cloneError = ex

        End Try

        Try
            If cloneError IsNot Nothing Then Throw New Exception("EzImage returned an error.", cloneError)

            ' The two success codes and three expected failures (user abort, target too small,
            ' dismount error) pass; any other code is logged with its number and name and treated
            ' as an error.
            Select Case reval
                Case DiskManagerCodes.Success
                Case DiskManagerCodes.DuplicationCompletedSuccesfully
                Case Else
                    If reval <> DiskManagerCodes.AbortedByUser AndAlso _
                    reval <> DiskManagerCodes.TargetDriveTooSmall AndAlso _
                    reval <> DiskManagerCodes.Err_DisMountingDevice Then
                        WriteToLog("Drive copy failed with error code: " & CInt(reval) & "(" & reval.ToString & ")")
                        Throw New Exception("EzImage returned an error.")
                    End If
            End Select

            Me.ProgressVisible = False

            Dim partitions As New ArrayList

            Me.ProgressStatus = "Reconnecting the disk drive"
            WriteToLog(String.Format("Reconnecting the disk drive.....result is: {0}", reval))


            ' Only a successful clone brings the target disk online and refreshes both disks; a
            ' skipbcd.txt file in the application folder makes the refresh act as if no BCD store
            ' exists.
            If reval = DiskManagerCodes.Success OrElse reval = DiskManagerCodes.DuplicationCompletedSuccesfully Then
                DiskPart.DiskPartFunctions(CByte(tDrive.DiskIndex), CStr(0), CByte(0), DiskPart.DiskPart_Functions.OnLine, partitions)

                'srcDrive contains the original.....

                Dim ThereIsBCDBootRecord As Boolean = DoesTheSourceDeviceIncludeBcdBootRecord(srcDrive)
                If System.IO.File.Exists(GlobalModule.AppPath & "skipbcd.txt") = True Then ThereIsBCDBootRecord = False

                ' the operation to reactivate the original partion is finished.....
                Try
                    WriteToLog("calling RefreshDisk....")
                    ' RefreshDisk's result decides whether a reboot follows; its exceptions are
                    ' only logged, and the flow continues.
                    Me._RequiresReboot = DiskManager.RefreshDisk(CType(btnSourceDisk.Tag, Utilities.DiskDrive), _
                                                                 CType(btnDestinationDisk.Tag, Utilities.DiskDrive), ThereIsBCDBootRecord)
                Catch ex As Exception
                    WriteToLog(ex.Message)
                End Try

            Else
                ' For the tolerated failure codes, clearing AllowFullDemo makes the click
                ' handler's later DisableTargetDevice call do nothing.
                LicenseSystem.AllowFullDemo = False
                WriteToLog("Imgaing process falied ")

            End If

            RestoreRemovalPolicy(tDrive)


            StopProgressMonitor()

            ' A too-small target exits right away; the dismount and abort notices fall through to
            ' the cancellation check.
            If reval = DiskManagerCodes.TargetDriveTooSmall Then
                DisplayNotice(Me, "Your target drive is too small to perform a copy. Please select a larger target drive.")
                Exit Sub
            ElseIf reval = DiskManagerCodes.Err_DisMountingDevice Then
                DisplayNotice(Me, "Could not dismount the target drive. Please ensure that no applications are using this device and try again.")
            ElseIf reval = DiskManagerCodes.AbortedByUser Then
                DisplayNotice(Me, "The Image process was stoped by the user")
            End If

            If Me._OperationCancelled = True Then
                Exit Sub
            End If

            Me._SelectedTargetDrive = Me.btnDestinationDisk.Tag.Model

            ' When a reboot is needed, the user is told, PromptAtStartup(True) is called, a reboot
            ' is requested and End stops the process; otherwise the home-screen prompt is shown.
            If Me._RequiresReboot Then
                DisplayNotice(Me, AppResources.Messages.RebootRequired)
                PromptAtStartup(True)
                DiskManager.RebootSystem()
                End
            Else
                PanelHomeScreen_DisplayPrompt(True)
                Exit Sub
            End If

        Catch ex As Exception
            ' Handles the wrapped clone exception and unexpected return codes. The log names both
            ' disks by DiskIndex, and the notice appends reval, which is not updated when
            ' CloneDrive threw.
            RestoreRemovalPolicy(tDrive)

            WriteToLog("Error occurred while copying drive " & Me.btnSourceDisk.Tag.DiskIndex & " to " & Me.btnDestinationDisk.Tag.DiskIndex & ": " & vbNewLine & ex.ToString())
            DisplayNotice(Me, AppResources.Messages.MigrationFailed & " Error Code: " & reval)
            StopProgressMonitor()

        End Try


    End Sub

End Class
