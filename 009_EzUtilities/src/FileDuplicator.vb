' Clones one disk onto another at file level. The partition information is copied natively, the
' target volumes are formatted to match the source, and the files of each lettered source volume
' are copied to the target volume at the same layout index. DuplicateDiskFileByFile drives the run
' on the caller's thread. It starts the EzFilesDuplicator worker once per volume and polls the
' fields that the worker's ByRef arguments write into, copying them into the request for display.
' The worker first counts files with a fresh FileDuplicator, then copies each file with File.Copy,
' falling back to the native DuplicateFile when that throws. After all volumes are copied, the
' registry hive files are copied, the disk signature and boot manager are set, temporary drive
' letters are removed and the removal policy is restored.
#Region "Duplicator - with iso9660"
Public Class FileDuplicator
#Region " Form Declaration / Variables"
    ''' <summary>
    ''' Native call made once per run before the rescans. The strings are marshalled as ANSI, and a
    ''' nonzero return is shown to the user as a partition-info error code without stopping the run.
    ''' </summary>
    Public Declare Ansi Function DuplicatePartionInfo Lib "EzImage.dll" (ByRef SourceDevicePath As String, ByRef TargetDevicePath As String, ByVal Source_BytePerSector As UInt32, ByVal Target_BytePerSector As UInt32) As Integer

    ''' <summary>
    ''' Native call made with command 0 while a temporary letter is being assigned to a source
    ''' partition. It is made with command 1, taking the same letter and device name, when those
    ''' letters are removed again. Only the first character of the letter is passed.
    ''' </summary>
    Public Declare Ansi Function DLEdit Lib "EzImage" (ByVal command As Byte, ByRef DriveLetter As String, ByRef DeviceName As String) As Integer

    ''' <summary>
    ''' Rises for every file handed to copying, hidden or not, before the copy is tried. Together
    ''' with totalFilesCount it gives the percent shown.
    ''' </summary>
    Public FilesCopied As Integer = 0
    Public HiddenFilesCopied As Integer = 0
    ''' <summary>
    ''' Updated only by TryLockFileTechnology. Codes 83, 84, 85 and other nonzero codes count here,
    ''' while code 38 counts in TotalFilesToSmallToProcess.
    ''' </summary>
    Public TotalFilesFailedToDuplicate As Integer = 0
    Public TotalFilesFailedToCompare As Integer = 0
    Public TotalLockedFiles As Integer = 0
    Public TotalFilesToSmallToProcess As Integer = 0
    ''' <summary>
    ''' Filled by the counting pass before any copy. Each worker run uses a new FileDuplicator, so
    ''' the count starts at zero for each volume.
    ''' </summary>
    Public totalFilesCount As Integer = 0
    Private WithEvents EzFileCopy As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Runs DuplicateAllFiles for one volume pair. DuplicateDiskFileByFile waits for it to finish
    ''' before starting the next pair.
    ''' </summary>
    Private WithEvents EzFilesDuplicator As New System.ComponentModel.BackgroundWorker
    Public AviFilePath As String = AppPath + "Avi Files\"
    ''' <summary>
    ''' Set when the window is shown; it turns on the detailed per-file text in
    ''' StartFileDuplication.
    ''' </summary>
    Public ShowMe As Boolean = False
    Dim Status As Integer
    Dim windowsVersion As Version
    ''' <summary>
    ''' Recorded only when the target was set for removal. It is written back after the run or on
    ''' cancel.
    ''' </summary>
    Dim OriginalTagetDriveRemovalPolicy As SOLROTIA.DataType.Enums.OptimizeDriveFor
#End Region
#Region "Consutrctor/ Destrcutor/Designer"
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region
#Region "File Duplicator - Files Level"
    ''' <summary>
    ''' Refreshed by each rescan; entries are matched to the source and target by Guid.
    ''' </summary>
    Public drivesList() As SOLROTIA.DataType.DiskDrive
    ''' <summary>
    ''' DuplicationProgress, FileInProgress, CurrentFile and totalFileCount are passed ByRef into
    ''' the worker's DuplicateAllFiles, so its writes land in these fields, where the polling loop
    ''' reads them.
    ''' </summary>
    Private DuplicationProgress As Integer
    Private FileInProgress As String
    Private ShowWizard As Boolean = False
    Private CurrentFile As Integer
    Private totalFileCount As Integer
    ''' <summary>
    ''' Shared so that the separate FileDuplicator created by the worker sees a cancel set on this
    ''' instance. The check runs before each file and each directory, so the file being copied
    ''' finishes first.
    ''' </summary>
    Public Shared CancelRequested As Boolean = False
    ''' <summary>
    ''' Runs the whole clone and reports through parameters. Its FileInProgress, pbProgress and
    ''' ProgressStatus can be displayed by the caller, and its Cancelled flag stops the run. Every
    ''' return gives True, including the cancel path.
    ''' </summary>
    Public Function DuplicateDiskFileByFile(ByRef parameters As SOLROTIA.DataType.DataTypes.DuplicationReq) As Object

        Dim SourceDrive As SOLROTIA.DataType.DiskDrive = parameters.Source
        Dim TargetDrive As SOLROTIA.DataType.DiskDrive = parameters.Target
        ' Reset so that a cancel left over from an earlier run does not stop this one.
        CancelRequested = False

        Try
            ' The target is switched to performance mode for the copy; a failure here is ignored
            ' and the run goes on.
            If TargetDrive.RemovalPolicy = SOLROTIA.DataType.Enums.OptimizeDriveFor.Removal Then
                OriginalTagetDriveRemovalPolicy = SOLROTIA.DataType.Enums.OptimizeDriveFor.Removal
                SOLROTIA.DataType.DiskDrive.SetDriveRemovalPolicy(TargetDrive, SOLROTIA.DataType.Enums.OptimizeDriveFor.Performance)
            End If
        Catch ex As Exception

        End Try
        parameters.FileInProgress = String.Format("Initializing Disk: ({0})", TargetDrive.SymbolicName)
        Me.ShowWizard = parameters.ShowWizard
        Try
            ' An error code or exception is only shown in a message box, and the run continues
            ' with whatever layout the target now has.
            Me.Status = DuplicatePartionInfo(SourceDrive.SymbolicName, TargetDrive.SymbolicName, SourceDrive.BytesPerSector, TargetDrive.BytesPerSector)
            If Me.Status <> 0 Then
                MsgBox(String.Format("Error Duplicating Partition Info {0}", Me.Status))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        parameters.FileInProgress = "ReScanning............Please Wait...."
        Application.DoEvents()
        ' Pumps messages for about four seconds (101 passes of 40 ms) before the rescan looks for
        ' the target's new partitions.
        For X As Integer = 0 To 100
            Application.DoEvents()
            System.Threading.Thread.Sleep(40)
        Next
        ' The target is rebound by Guid so that its DeviceLayOut reflects the duplicated
        ' partitions; if no Guid matches, the old object is kept.
        Me.drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(SOLROTIA.DataType.Enums.ProductsType.Primary, True)
        For Each drive As SOLROTIA.DataType.DiskDrive In Me.drivesList
            If drive.Guid = TargetDrive.Guid Then
                TargetDrive = drive
                Exit For
            End If
        Next
        Dim addedDriveLetters As New ArrayList
        ' Source partitions without a letter get a temporary one, because the copy loop skips
        ' unlettered units. Units whose SystemID is "Unallocated " (with a trailing space) are
        ' excluded.
        For i As Integer = 0 To SourceDrive.DeviceLayOut.Units - 1
            Dim dLetter As String = SourceDrive.DeviceLayOut.DriveLetter(i)
            If dLetter = "" AndAlso SourceDrive.DeviceLayOut.SystemID(i) <> "Unallocated " Then
                ' Keeps the first two characters, for example "F:". Only "F" goes to DLEdit, and
                ' "F:@device" is recorded so the letter can be removed later.
                dLetter = SOLROTIA.DataType.GlobalFunctions.Get_NextAvailableDriveLetter_A(SourceDrive).Substring(0, 2)
                Dim deviceName As String = SourceDrive.DeviceLayOut.DeviceName(i)
                Try
                    parameters.FileInProgress = String.Format("Assinging Drive Letter: ({0})", deviceName)
                    Application.DoEvents()
                    Status = DLEdit(0, dLetter.Substring(0, 1), deviceName)
                    addedDriveLetters.Add(String.Format("{0}@{1}", dLetter, deviceName))
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        Next
        parameters.FileInProgress = "ReScanning............Please Wait...."
        Application.DoEvents()
        ' The second rescan, with the EzClone product type, picks up the new letters; both source
        ' and target are rebound by Guid.
        Me.drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(SOLROTIA.DataType.Enums.ProductsType.EzClone, True)
        For Each drive As SOLROTIA.DataType.DiskDrive In Me.drivesList
            If drive.Guid = SourceDrive.Guid Then
                SourceDrive = drive
                Exit For
            End If
        Next
        For Each drive As SOLROTIA.DataType.DiskDrive In Me.drivesList
            If drive.Guid = TargetDrive.Guid Then
                TargetDrive = drive
                Exit For
            End If
        Next
        ' Each lettered target unit is formatted with the SystemID and volume name of the source
        ' unit at the same index, so the two layouts must line up index by index.
        For i As Integer = 0 To TargetDrive.DeviceLayOut.Units - 1
            Dim driveLetter As String = TargetDrive.DeviceLayOut.DriveLetter(i)

            If driveLetter <> "" Then
                parameters.FileInProgress = String.Format("Formating Volume ({0})", driveLetter)
                Application.DoEvents()
                parameters.pbProgress = 0
                Call DiskPart.FormatNewVolume(driveLetter, SourceDrive.DeviceLayOut.SystemID(i), SourceDrive.DeviceLayOut.VolumeName(i), AddressOf FormatingVolumeProgress)
            End If
        Next

        ' Volumes are copied one after another. The progress fields are reset per volume, and a
        ' unit with no letter on either side is skipped.
        For i As Integer = 0 To SourceDrive.DeviceLayOut.Units - 1
            Dim sourceDriveLetter As String = SourceDrive.DeviceLayOut.DriveLetter(i)
            Dim targetDriveLetter As String = TargetDrive.DeviceLayOut.DriveLetter(i)
            If sourceDriveLetter = "" Then
                Continue For
            End If
            parameters.pbProgress = 0
            parameters.FileInProgress = ""
            DuplicationProgress = 0
            FileInProgress = CStr(0)
            CurrentFile = 0
            totalFileCount = 0

            If sourceDriveLetter <> "" AndAlso targetDriveLetter <> "" Then
                Me.EzFilesDuplicator.WorkerSupportsCancellation = True
                ' The letters travel as one "source@target" string, for example "C:\@E:\", which
                ' EzFilesDuplicator_DoWork splits again.
                Me.EzFilesDuplicator.RunWorkerAsync(String.Format("{0}@{1}", sourceDriveLetter, targetDriveLetter))
                ' Busy-waits on this thread, copying the worker's fields into the request on each
                ' pass and pumping messages so that the UI and the Cancelled flag stay live.
                Do While Me.EzFilesDuplicator.IsBusy
                    parameters.pbProgress = DuplicationProgress
                    parameters.FileInProgress = FileInProgress
                    parameters.ProgressStatus = String.Format("File: {0} Out Of {1}", CurrentFile, totalFileCount)

                    ' On cancel the worker is stopped, added drive letters are removed and the
                    ' removal policy is restored before returning.
                    If parameters.Cancelled Then
                        CancelRequested = True
                        ' Only after the worker stops are the letters removed and the policy
                        ' restored; errors in either are ignored. Returning here means later
                        ' volumes are not copied.
                        Me.EzFilesDuplicator.CancelAsync()
                        Do While Me.EzFilesDuplicator.IsBusy
                            Application.DoEvents()
                        Loop
                        For Each drive As String In addedDriveLetters
                            Try
                                Dim driveInfo() As String = drive.Split("@")
                                Status = DLEdit(1, driveInfo(0).Substring(0, 1), driveInfo(1))
                            Catch ex As Exception

                            End Try
                        Next
                        Try
                            SOLROTIA.DataType.DiskDrive.SetDriveRemovalPolicy(TargetDrive, Me.OriginalTagetDriveRemovalPolicy)
                        Catch ex As Exception

                        End Try
                        Me.EzFilesDuplicator.Dispose()
                        Return True
                    End If
                    Application.DoEvents()
                Loop
            End If

        Next

        ' A fresh instance copies the registry hives, once, after all volumes.
        Dim objEzCloneClass As New FileDuplicator
        objEzCloneClass.BackupSystemStateFiles(SourceDrive, TargetDrive)

        Dim Signature As UInt32
        Me.Status = SOLROTIA.DataType.GlobalModeul.ModifyDiskSignature(TargetDrive.SymbolicName, Signature)

        Try
            ' A failure here is only logged.
            QueryCancelAutoPlay.Program.AllowAutoPlay()
        Catch ex As Exception
            WriteToLog(String.Concat("QueryEnableAutoPlay ->(1)", ex.Message))
        End Try
        parameters.FileInProgress = " Setting Vista Boot Recored..............."
        Dim bd As New SOLROTIA.DataType.BCD
        ' Uses the rebound source and target, so it sees the formatted and lettered layouts.
        bd.PrepareVistaBootManager_A(SourceDrive, TargetDrive)

        Try
            ' Removes the temporary letters in the order they were recorded. The first exception
            ' ends the loop and is shown in a message box, so the remaining letters stay.
            For Each drive As String In addedDriveLetters
                Dim driveInfo() As String = drive.Split("@")
                Status = DLEdit(1, driveInfo(0).Substring(0, 1), driveInfo(1))
            Next
        Catch ex As Exception
            MsgBox(String.Format("Remove the added drive letters: {0}", ex.Message))
        End Try
        Try
            SOLROTIA.DataType.DiskDrive.SetDriveRemovalPolicy(TargetDrive, Me.OriginalTagetDriveRemovalPolicy)
        Catch ex As Exception

        End Try

        Return True
    End Function

    ''' <summary>
    ''' Runs on the worker thread. Because the fields are passed ByRef, the new instance's writes
    ''' reach this instance's fields, while that instance keeps its own counters starting at zero.
    ''' </summary>
    Private Sub EzFilesDuplicator_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles EzFilesDuplicator.DoWork
        Dim parms As String = e.Argument.ToString
        Dim driveInfo() As String = parms.Split("@")
        Dim SourceDriveLetter As String = driveInfo(0)
        Dim TargertDriveLetter As String = driveInfo(1)
        Dim objEzCloneClass As New FileDuplicator
        objEzCloneClass.DuplicateAllFiles(Me.DuplicationProgress, Me.FileInProgress, SourceDriveLetter, TargertDriveLetter, Me.ShowWizard, Me.CurrentFile, Me.totalFileCount)
    End Sub
    ''' <summary>
    ''' Callback passed to DiskPart.FormatNewVolume; format progress is discarded.
    ''' </summary>
    Private Sub FormatingVolumeProgress(ByVal Perecnt As Integer)

    End Sub
    ''' <summary>
    ''' Copies one volume: it counts the files, copies the root's files, then recurses into each
    ''' top-level directory, logging and skipping whatever throws. On WOW64, file system redirection
    ''' is disabled for the walk so that System32 paths reach the native folder, and it is reverted
    ''' before the window closes.
    ''' </summary>
    Public Sub DuplicateAllFiles(ByRef DuplicationProgress As Integer, ByRef FileInProgress As String, ByVal SourceVol As String, ByVal TargetVol As String, ByVal ShowWizard As Boolean, ByRef CurrentFile As Integer, ByRef totalFileCount As Integer)
        LblSourceVolume.Text = SourceVol
        LblTargetVol.Text = TargetVol
        ListBoxLockedFiles.Items.Clear()
        ListBoxFailedFiles.Items.Clear()


        AreWeRunningWindows64Bit()

        Dim OldValue As Long ' Used for calling Wow64DisableWow64FsRedirection and Wow64RevertWow64FsRedirection
        If IsWow64 Then
            WriteToLog(CStr(Now) & "System State ->  Wow64DisableWow64FsRedirection")
            Wow64DisableWow64FsRedirection(OldValue)
        End If


        If ShowWizard Then
            ShowMe = True
            Me.Show()
        End If

        FileInProgress = String.Format("Calculating Data Size.........For Volume: ({0})", SourceVol)
        ' Counting finishes before the first copy, so the percent has a fixed denominator. The
        ' total accumulates in totalFilesCount rather than being returned.
        Call GetTotalFilesCount(SourceVol, FileInProgress)

        For Each file As String In System.IO.Directory.GetFiles(SourceVol)
            Try
                StartFileDuplication(DuplicationProgress, FileInProgress, file, TargetVol, CurrentFile, totalFileCount)
            Catch ex As Exception
                WriteToLog("DuplicateAllFiles(1): " & ex.Message)
                Continue For
            End Try
        Next
        Try
            For Each mydir As String In System.IO.Directory.GetDirectories(SourceVol)
                Try
                    GetAllFilesInSubDirectories(DuplicationProgress, FileInProgress, mydir, TargetVol, "Duplication", CurrentFile, totalFileCount)
                Catch ex As Exception
                    WriteToLog("DuplicateAllFiles(2): " & ex.Message)
                    Continue For
                End Try
            Next
        Catch ex As Exception
            WriteToLog("DuplicateAllFiles(2): " & ex.Message)
        End Try
        If IsWow64 Then
            WriteToLog(CStr(Now) & "System State ->  Wow64RevertWow64FsRedirection")
            Wow64RevertWow64FsRedirection(OldValue)
        End If
        Me.Close()
    End Sub

    ' This Function Used For Statistics (1) 
    Private Function GetTotalFilesCount(ByVal SourceVol As String, ByRef FileInProgress As String) As Integer
        ' Counts the root's files and then each directory tree, showing the running total. A
        ' folder that cannot be listed is left out of the count.
        Try
            totalFilesCount += System.IO.Directory.GetFiles(SourceVol).Length
            FileInProgress = String.Format("Calculating Data Size.........For Volume: ({0}) ({1})", SourceVol, totalFilesCount)
        Catch ex As Exception

        End Try

        For Each mydir As String In System.IO.Directory.GetDirectories(SourceVol)
            Try
                GetTotalFilesCountInSubDirectories(mydir, FileInProgress)
            Catch ex As Exception
                Continue For
            End Try
        Next
    End Function

    ''' <summary>
    ''' Adds one folder's files, then recurses depth first. If the file listing throws, the
    ''' subfolders are still counted; if the subfolder listing throws, none of them are.
    ''' </summary>
    Private Function GetTotalFilesCountInSubDirectories(ByVal folder As String, ByRef FileInProgress As String) As Integer
        Try
            totalFilesCount += System.IO.Directory.GetFiles(folder).Length
            FileInProgress = String.Format("Calculating Data Size.........For Volume: ({0}) ({1})", Me.LblSourceVolume.Text, totalFilesCount)
        Catch ex As Exception

        End Try

        Try
            For Each mydir As String In System.IO.Directory.GetDirectories(folder)
                Application.DoEvents()
                GetTotalFilesCountInSubDirectories(mydir, FileInProgress)
            Next
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Copies one file to the same path under TargetVol and updates the counters. It returns early
    ''' on cancel, on any path containing "recycle.bin" in any case, or when the target path is an
    ''' existing directory.
    ''' </summary>
    Private Sub StartFileDuplication(ByRef DuplicationProgress As Integer, ByRef FileInProgress As String, ByVal SourceFile As String, ByVal TargetVol As String, ByRef CurrentFile As Integer, ByRef totalFileCount As Integer)
        If CancelRequested Then
            Return
        End If
        If SourceFile.ToLower().Contains("recycle.bin") Then
            Return
        End If
        ' Every occurrence of the first three characters is replaced, so "C:\Users\a.txt" with
        ' TargetVol "E:\" becomes "E:\Users\a.txt".
        Dim TargetFile As String = SourceFile.Replace(SourceFile.Substring(0, 3), TargetVol)
        Application.DoEvents()
        Me.LblFileName.Text = SourceFile
        FileInProgress = SourceFile
        If ShowMe Then
            Me.TBFilesInProgress.Text = String.Format("{0}{1}{2}{1}FilesCopied: {3} Hidden Files: {4}", SourceFile, vbCrLf, TargetFile, FilesCopied, Me.HiddenFilesCopied)
        End If

        Try
            ' Parent folders are created first; CreateDirectory leaves existing folders as they
            ' are.
            System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(TargetFile))
            If System.IO.Directory.Exists(TargetFile) Then
                WriteToLog(String.Format("Directory exist {0}", TargetFile))
                Return
            End If
            ' A path containing "ntuser.dat.LOG" (case-sensitive) is turned into ntuser.dat on
            ' both sides, with every ".LOG" removed.
            If SourceFile.Contains("ntuser.dat.LOG") Then
                SourceFile = SourceFile.Replace(".LOG", "")
                TargetFile = TargetFile.Replace(".LOG", "")
            End If
            Dim att As System.IO.FileAttributes = System.IO.File.GetAttributes(SourceFile) ' Remember to check for Hidden File!
            ' A hidden file adds one to the count and to HiddenFilesCopied. The total already
            ' includes it.
            If (att And System.IO.FileAttributes.Hidden) <> 0 Then
                Me.HiddenFilesCopied += 1
                FilesCopied += 1
            Else
                FilesCopied += 1
            End If
            ' The count rises before the copy is tried, so failed files are included. VB's /
            ' divides as Double and the result rounds to Integer: 250 of 1000 gives 25, and 1 of 3
            ' gives 33. A value over 100 leaves the bar and the ByRef outputs unchanged.
            Dim percent As Integer = FilesCopied * 100 / totalFilesCount
            If percent <= 100 Then
                FileCopyProgressBar.Value = percent
                CurrentFile = FilesCopied
                totalFileCount = totalFilesCount
                DuplicationProgress = FileCopyProgressBar.Value
            End If
            Application.DoEvents()
            Try
                ' Overwrites any existing target. An exception, such as the IOException raised
                ' when the source is in use, hands the file to the native copier.
                System.IO.File.Copy(SourceFile, TargetFile, True)
            Catch ex As Exception
                TryLockFileTechnology(SourceFile, TargetFile)
            End Try
        Catch ex As Exception
            WriteToLog("StartFileDuplication: " & ex.Message)
        End Try

    End Sub

#Region " Lock File Section"
    ''' <summary>
    ''' Retries a failed copy through DuplicateFile and sorts its return code. Code 0 is success.
    ''' Code 38 gets one more File.Copy whose error is ignored, and is logged with its size and
    ''' counted separately. Codes 83, 84 and 85 differ from other codes only in their log text.
    ''' Every nonzero code adds an entry to ListBoxFailedFiles.
    ''' </summary>
    Private Sub TryLockFileTechnology(ByVal SourceFile As String, ByVal TargetFile As String)
        Dim val As Integer
        Try
            val = DuplicateFile(SourceFile, TargetFile, AddressOf FileDuplication_Progress)
            Select Case val
                Case 0 ' Good Stuff!
                    Exit Sub
                Case 38
                    Try
                        System.IO.File.Copy(SourceFile, TargetFile, True)
                    Catch ex As Exception

                    End Try
                    LogEndOfFile(String.Format("Dupliaction ->({0})", val), SourceFile) ' Log This Weird File!
                    TotalFilesToSmallToProcess += 1
                    Me.ListBoxFailedFiles.Items.Add(String.Format("Failed Dupliaction -> ({0}) File Name:{1}", val, SourceFile))
                Case 83
                    LogResult(String.Format("Dupliaction Failed ->File attribuate Compress"), SourceFile)
                    TotalFilesFailedToDuplicate += 1
                    Me.ListBoxFailedFiles.Items.Add(String.Format("Failed Dupliaction -> ({0}) File Name:{1}", val, SourceFile))
                Case 84
                    LogResult(String.Format("Dupliaction Failed ->File attribuate Encrypred"), SourceFile)
                    TotalFilesFailedToDuplicate += 1
                    Me.ListBoxFailedFiles.Items.Add(String.Format("Failed Dupliaction -> ({0}) File Name:{1}", val, SourceFile))
                Case 85
                    LogResult(String.Format("Dupliaction Failed ->File attribuate SPARSE File"), SourceFile)
                    TotalFilesFailedToDuplicate += 1
                    Me.ListBoxFailedFiles.Items.Add(String.Format("Failed Dupliaction -> ({0}) File Name:{1}", val, SourceFile))
                Case Else
                    LogResult(String.Format("Dupliaction Failed ->({0})", val), SourceFile)
                    TotalFilesFailedToDuplicate += 1
                    Me.ListBoxFailedFiles.Items.Add(String.Format("Failed Dupliaction -> ({0}) File Name:{1}", val, SourceFile))
            End Select
        Catch ex As Exception
            WriteToLog("TryLockFileTechnology: " & ex.Message)
        End Try

    End Sub

#End Region
#End Region

#Region "Duplicator File Level Helpers"

    ''' <summary>
    ''' Copies one file from a "source@target" argument, creating the target's folder and
    ''' overwriting an existing file. It stops if the target path is an existing directory.
    ''' </summary>
    Private Sub EzFileCopy_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles EzFileCopy.DoWork
        Dim parms As String = e.Argument.ToString
        Dim driveInfo() As String = parms.Split("@")
        Dim SourceFilePath As String = driveInfo(0)
        Dim TargetFilePath As String = driveInfo(1)
        If (System.IO.Directory.Exists(TargetFilePath)) Then
            Exit Sub
        Else
            System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(TargetFilePath))
        End If
        System.IO.File.Copy(SourceFilePath, TargetFilePath, True)
    End Sub

    ''' <summary>
    ''' Mirrors one folder under TargetVol, handles its files according to Fun, then recurses into
    ''' each subfolder. Only "Duplication" copies files. Errors for a single file or subfolder are
    ''' logged and skipped, and CancelRequested stops the descent at entry.
    ''' </summary>
    Private Sub GetAllFilesInSubDirectories(ByRef DuplicationProgress As Integer, ByRef FileInProgress As String, ByVal subDirectory As String, ByVal TargetVol As String, ByVal Fun As String, ByRef CurrentFile As Integer, ByRef totalFileCount As Integer)
        If CancelRequested Then Return
        If System.IO.Directory.Exists(subDirectory) Then
            ' Uses the same root swap as for files, so "C:\Data" with "E:\" becomes "E:\Data".
            ' Each folder created here is appended to EmptyDirectoriesList whether or not files
            ' follow.
            Dim targetDir As String = subDirectory.Replace(subDirectory.Substring(0, 3), TargetVol)
            If Not System.IO.Directory.Exists(targetDir) Then
                System.IO.Directory.CreateDirectory(targetDir)
                LogEmptyDirectories(targetDir)
            End If
        End If
        ' If listing this folder's files throws, the exception reaches the caller, which logs it,
        ' and this folder's subfolders are not visited.
        For Each file As String In System.IO.Directory.GetFiles(subDirectory)
            Try
                Select Case Fun
                    Case "Compare"

                    Case "Duplication"
                        StartFileDuplication(DuplicationProgress, FileInProgress, file, TargetVol, CurrentFile, totalFileCount)
                End Select

            Catch ex As Exception
                WriteToLog("GetAllFilesInSubDirectories(1): " & ex.Message)
                Continue For
            End Try
        Next
        Try
            For Each s As String In System.IO.Directory.GetDirectories(subDirectory)
                Try
                    GetAllFilesInSubDirectories(DuplicationProgress, FileInProgress, s, TargetVol, Fun, CurrentFile, totalFileCount)
                Catch ex As Exception
                    WriteToLog("GetAllFilesInSubDirectories(2): " & ex.Message)
                    Continue For
                End Try
            Next
        Catch ex As Exception
            WriteToLog("GetAllFilesInSubDirectories(2): " & ex.Message)
        End Try
    End Sub

#Region "Duplicator Loggings"
    ''' <summary>
    ''' Appends one line to Duplication_Lock_Files. Opening the file sits outside the Try, so a
    ''' failure to open reaches the caller, while a write error is swallowed.
    ''' </summary>
    Private Sub LogLockFile(ByVal Fun As String, ByVal SourceFile As String)
        Dim sw As System.IO.StreamWriter = Nothing
        sw = System.IO.File.AppendText(Duplication_Lock_Files)
        Try
            sw.Write(Fun & SourceFile & vbNewLine)

            sw.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends the path with its size: under 1000 bytes it is shown in B, otherwise divided by 1000
    ''' in KB, so 999 gives "999B" and 2500 gives "2.5KB". Errors are swallowed.
    ''' </summary>
    Private Sub LogEndOfFile(ByVal Fun As String, ByVal SourceFile As String)
        Dim fi As New System.IO.FileInfo(SourceFile)
        Dim fileSize As String
        Try
            Dim sw As System.IO.StreamWriter = System.IO.File.AppendText(ReachEndOfFileList)
            If fi.Length < 1000 Then
                fileSize = fi.Length & "B"
            Else
                fileSize = (fi.Length / 1000) & "KB"
            End If

            sw.Write(Fun & SourceFile & "   File Size - " & fileSize & vbNewLine)

            sw.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Appends the given path to EmptyDirectoriesList; errors are swallowed.
    ''' </summary>
    Private Sub LogEmptyDirectories(ByVal SourceFile As String)
        Dim fi As New System.IO.FileInfo(SourceFile)
        Try
            Dim sw As System.IO.StreamWriter = System.IO.File.AppendText(EmptyDirectoriesList)
            sw.Write(SourceFile & vbNewLine)
            sw.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Progress callback for DuplicateFile; its reports are discarded.
    ''' </summary>
    Public Sub FileDuplication_Progress(ByVal percent As Byte)

    End Sub
    ''' <summary>
    ''' Appends one line to DuplicationErrors, adding " Error -&gt; n" only when ErrorType is
    ''' nonzero. The calls in this class leave ErrorType at zero.
    ''' </summary>
    Private Sub LogResult(ByVal Fun As String, ByVal SourceFile As String, Optional ByVal ErrorType As Integer = 0)
        Dim sw As System.IO.StreamWriter
        Try
            sw = System.IO.File.AppendText(DuplicationErrors)
            If ErrorType <> 0 Then
                sw.Write(Fun & SourceFile & " Error -> " & ErrorType & vbNewLine)
            Else
                sw.Write(Fun & SourceFile & vbNewLine)
            End If
            sw.Close()
        Catch ex As Exception

        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Plays Video from AviFilePath. "FileCopy.avi" gets a 289x52 size and keeps its location.
    ''' Every other name gets 289x105 and is moved to (55, 38) unless the control's Tag is
    ''' "Schedule".
    ''' </summary>
    Public Sub InitializeAnimationControl(ByVal Control As Infragistics.Win.Misc.CommonControls.AnimationControl, ByVal Video As String)

        Control.AutoCenter = True
        Select Case Video
            Case "Scanning.avi"
                Control.AnimationSource = Infragistics.Win.Misc.CommonControls.AnimationType.File
                If Control.Tag <> "Schedule" Then
                    Control.Location = New System.Drawing.Point(55, 38)
                End If

                Control.Size = New System.Drawing.Size(289, 105)
                Control.FileName = Me.AviFilePath & Video
                Control.Play()
            Case "FileCopy.avi"
                Control.AnimationSource = Infragistics.Win.Misc.CommonControls.AnimationType.File
                Control.Size = New System.Drawing.Size(289, 52)
                Control.FileName = Me.AviFilePath & Video
                Control.Play()

            Case Else
                Control.AnimationSource = Infragistics.Win.Misc.CommonControls.AnimationType.File
                If Control.Tag <> "Schedule" Then
                    Control.Location = New System.Drawing.Point(55, 38)
                End If

                Control.Size = New System.Drawing.Size(289, 105)
                Control.FileName = Me.AviFilePath & Video
                Control.Play()
        End Select

    End Sub


    ''' <summary>
    ''' Finds the source unit holding the running system volume, takes the target unit at the same
    ''' index, and copies the hive files there, with WOW64 redirection disabled around the work.
    ''' </summary>
    Public Sub BackupSystemStateFiles(ByVal SourceDrive As SOLROTIA.DataType.DiskDrive, ByVal TargetDrive As SOLROTIA.DataType.DiskDrive)

        AreWeRunningWindows64Bit()

        Dim OldValue As Long ' Used for calling Wow64DisableWow64FsRedirection and Wow64RevertWow64FsRedirection
        If IsWow64 Then
            WriteToLog(CStr(Now) & "System State ->  Wow64DisableWow64FsRedirection")
            Wow64DisableWow64FsRedirection(OldValue)
        End If
        Dim bootredirect As String = ""
        Dim bootVolume As String = ""
        Dim targetvol As String = ""
        Dim bootSourceDrive As String = "No"
        Try

            bootVolume = Me.GetSystemVolumeIsOnSourceDrive(SourceDrive)
            For i As Integer = 0 To SourceDrive.DeviceLayOut.Units - 1
                ' When the system volume is not on the source, bootVolume is empty, so Substring
                ' throws on the first unit and the Catch logs it; nothing is copied.
                If SourceDrive.DeviceLayOut.DriveLetter(i) = bootVolume.Substring(0, 3) Then
                    targetvol = TargetDrive.DeviceLayOut.DriveLetter(i)

                    Exit For
                End If
            Next

            If bootVolume <> "" AndAlso targetvol <> "" Then
                BackupRegitryKey(targetvol)
            End If
        Catch ex As Exception
            WriteToLog("Error in System State Backup: " & ex.Message)
        End Try
        Try
            If IsWow64 Then
                Wow64RevertWow64FsRedirection(OldValue)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' After FlushRegistryKey, copies the System, Software, sam and default files from
    ''' System32\config through DuplicateFile. For example, "C:\Windows\system32\config\sam" with
    ''' "E:\" becomes "E:\Windows\system32\config\sam". An exception on one file shows a message box
    ''' and the loop moves on.
    ''' </summary>
    Public Sub BackupRegitryKey(ByVal targetvol As String)
        Dim filesPath As String = System.Environment.SystemDirectory & "\config\"
        Dim files As Collection = New Collection
        Dim Size As UInt64 = 0
        Dim timta As UInt64 = 0
        With files
            .Add(filesPath & "System")
            .Add(filesPath & "Software")
            .Add(filesPath & "sam")
            .Add(filesPath & "default")
        End With
        FlushRegistryKey()

        For Each File As Object In files
            Dim fileInfo As New System.IO.FileInfo(CType(File, String))
            Size += fileInfo.Length
        Next
        Dim operstu As Integer
        For Each File As String In files
            Try
                Dim destfile As String = File.Replace(File.Substring(0, 3), targetvol)
                System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(destfile))
                operstu = DuplicateFile(File, destfile, AddressOf FileDuplication_Progress)

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next
    End Sub


    ''' <summary>
    ''' Returns the entry of drive.Volumes that equals the root of the system directory, for example
    ''' "C:\" for "C:\Windows\system32", or "" when no entry matches exactly.
    ''' </summary>
    Public Function GetSystemVolumeIsOnSourceDrive(ByVal drive As SOLROTIA.DataType.DiskDrive) As String
        Dim Volumes() As String
        Dim bootvolume As String = ""
        Volumes = drive.Volumes
        Dim s As Integer = Array.IndexOf(Of String)(Volumes, System.IO.Path.GetPathRoot(System.Environment.SystemDirectory))
        If (s >= 0) Then
            bootvolume = Volumes(s)
        End If
        Return bootvolume
    End Function

#End Region
End Class
#End Region
