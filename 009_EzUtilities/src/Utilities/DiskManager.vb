' Enumerates the machine's physical disks and their volumes through a native imaging library and
' Windows command-line tools, and runs the disk and volume operations used when migrating one disk
' to another. GetDisks drives the main data path: the nested EzImage class initializes the native
' library, fills one shared byte buffer per disk, parses fields at offsets the library reports
' into private Disk and DiskVolume records, and GetDisks copies those into the public DiskDrive
' and Volume types. A volume move takes two calls in order: RearrangeVolumeLayout computes a
' temporary layout and returns the operation record, then MoveVolume carries it out. Expanding,
' converting and boot-store changes go through diskpart, convert and bcdedit processes fed by
' generated input. The instance members RefreshDisk and WaitforDriveLetterAssignment share
' SourceDriveInfo and drivesList, which the DiskScanning worker refills, to wait until a target
' disk's volumes show up with drive letters.
Imports EzUtilities.Enums
Imports EzUtilities.SOLROTIAGlobal
Imports System.IO
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Utilities

    ''' <summary>
    ''' Responsible for the managment of disks for migration purposes.
    ''' </summary>
    Public Class DiskManager

#Region "Declarations"

        ''' <summary>
        ''' Its DoWork handler replaces drivesList with a fresh disk list. Callers start it and then
        ''' pump messages until IsBusy turns False, so the scan has finished before they read
        ''' drivesList. Starting it while a scan is still running throws, which
        ''' WaitforDriveLetterAssignment catches and logs.
        ''' </summary>
        Private WithEvents DiskScanning As New System.ComponentModel.BackgroundWorker
        ''' <summary>
        ''' Nothing until the first DiskScanning run completes. After each scan, RefreshDisk and
        ''' WaitforDriveLetterAssignment match its entries against a target disk by a
        ''' case-insensitive Guid comparison.
        ''' </summary>
        Public drivesList() As SOLROTIA.DataType.DiskDrive
        ''' <summary>
        ''' Set by RefreshDisk before it waits. WaitforDriveLetterAssignment reads its layout unit
        ''' count as the minimum the target must reach, and its per-position drive letters to decide
        ''' which target volumes must have a letter.
        ''' </summary>
        Public SourceDriveInfo As SOLROTIA.DataType.DiskDrive

        'Error trapping for enableling a partition.
        Private Const FAILED_TO_EXTEND As String = "failed to extend"
        Private Const NOT_ENOUGH_SPACE As String = "not enough usable free space"
        ''' <summary>
        ''' ExpandVolume treats any DiskPart output containing this text, matched case-sensitively,
        ''' as success and stops retrying.
        ''' </summary>
        Private Const SUCCESSFULLY_EXTENDED As String = "successfully extended"
        ''' <summary>
        ''' When DiskPart output contains this text, ExpandVolume logs the output and throws instead
        ''' of retrying with a smaller size.
        ''' </summary>
        Private Const DISKPART_VALIDATION_ERROR As String = "Please make sure the volume is valid for extending"
        ''' <summary>
        ''' ConvertVolumeToNTFS throws with the whole tool output as the message unless this text
        ''' appears in it.
        ''' </summary>
        Private Const CONVERSION_COMPLETE As String = "Conversion complete"
        Private Const DISK_MODEL_QUERY As String = "SELECT Model FROM Win32_DiskDrive WHERE Index="
        ''' <summary>
        ''' Filled by String.Format with a bare letter, so passing D yields a query for Name='D:'.
        ''' GetLabelForVolume uses only the first row's VolumeName.
        ''' </summary>
        Private Const VOLUME_LABEL_QUERY As String = "SELECT VolumeName FROM Win32_LogicalDisk Where Name='{0}:'"
        Private Const DEVICE_ID As String = "\\.\PHYSICALDRIVE"

        ''' <summary>
        ''' RunDiskPart uses this path when the file exists, otherwise it falls back to the
        ''' alternative below.
        ''' </summary>
        Private Shared ReadOnly DISKPART_PATH As String = Path.Combine(Environment.SystemDirectory, "diskpart.exe")
        ''' <summary>
        ''' Second choice for RunDiskPart. If neither file exists, the process FileName is left
        ''' unset before Start.
        ''' </summary>
        Private Shared ReadOnly DISKPART_ALT_PATH As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "Resource Kit" & Path.DirectorySeparatorChar & "diskpart.exe")
        ''' <summary>
        ''' The root of the system directory without its separator. For example,
        ''' "C:\Windows\system32" gives "C:". The layout builders compare "letter:\" or "letter:" against this.
        ''' </summary>
        Private Shared ReadOnly SYSTEM_VOLUME As String = Path.GetPathRoot(Path.GetFullPath(Environment.SystemDirectory & "\..")).Replace(Path.DirectorySeparatorChar, "")

        ' Characters that must never be written into a generated script
        Private Shared ReadOnly UNSAFE_SCRIPT_CHARACTERS As Char() = {ControlChars.Cr, ControlChars.Lf, "&"c, "|"c, "<"c, ">"c, "^"c, """"c, "%"c}

#End Region

#Region "DLL Declarations"

        ''' <summary>
        ''' Provides extend volume functionality
        ''' </summary>
        ''' <param name="Devivce"></param>
        ''' <param name="Volume"></param>
        ''' <param name="SizeToExpend"></param>
        ''' <returns></returns>
        ''' <remarks>
        '''    Used to extend volumes, calls the extended volume
        '''    functionality within EzImage.dll.
        '''</remarks>
        <DllImport("EzImage.dll")> _
        Public Shared Function ExtendRequestedVolume(ByVal Devivce As Byte, _
                                                    ByVal Volume As Char, _
                                                    ByVal SizeToExpend As ULong) As Integer
        End Function
        <DllImport("EzImage.dll")> _
        Public Shared Function ReIntilizeRemovableDevice(ByVal Devivce As Byte) As Integer
            'This function is called when ever a new removable device is inserted
            '
            '   Purpose:
            '
            '       Go through the device database and find the next available
            '       slot for the removable device, and make it ready.
            '
            '   Variable:
            '
            '       Device : Device number enumerated by EzImage
            '
            '       Return Values:
            '       0\ success ( volumes are assigned drive letters)
            '       1\ not enough character space to create drive letter
        End Function
        ''' <summary>
        ''' BuildDiskInfoTable passes the first element of a 513-byte array, so the library writes
        ''' into that array. The text is then read byte by byte up to the first zero byte.
        ''' </summary>
        <DllImport("EzImage")> _
        Public Shared Function GetDeviceGuid(ByVal Device As Byte, ByRef pMemory As Byte) As Integer
        End Function
        ''' <summary>
        ''' Uses the same array as GetDeviceGuid in BuildDiskInfoTable. It is called after the GUID
        ''' has been copied out, so overwriting the array loses nothing.
        ''' </summary>
        <DllImport("EzImage")> _
        Public Shared Function GetDevicePath(ByVal Device As Byte, ByRef pMemory As Byte) As Integer
        End Function

        ''' <summary>
        ''' VBByRefStr marshals both strings by reference, so the library can write changed text
        ''' back into the caller's variables.
        ''' </summary>
        <DllImport("EzImage")> _
        Public Shared Function DLEdit(ByVal command As Byte, _
                                      <MarshalAs(UnmanagedType.VBByRefStr)> ByRef DriveLetter As String, _
                                      <MarshalAs(UnmanagedType.VBByRefStr)> ByRef DeviceName As String) As Integer
        End Function


        ''' <summary>
        ''' The file path is passed by reference as VBByRefStr, so the library may rewrite the
        ''' caller's string.
        ''' </summary>
        <DllImport("EzImage")> _
        Public Shared Function ReadEzWatchExtentedAtribute(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef File As String) As Integer
        End Function

        ''' <summary>
        ''' Counterpart of ReadEzWatchExtentedAtribute, with the same by-reference string
        ''' marshaling.
        ''' </summary>
        <DllImport("EzImage")> _
        Public Shared Function SetEzWatchExtentedAtribute(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef File As String) As Integer
        End Function

        ''' <summary>
        ''' The partition type goes across as the integer value of PartitionsType, so the explicit
        ''' numbers in that enum are what the library sees.
        ''' </summary>
        <DllImport("EzImage.dll")> _
        Public Shared Function EZ_CreatePartition(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef DevicePath As String, _
                                                  ByVal StartingOffset As ULong, _
                                                  ByVal PartitionSize As ULong, _
                                                  ByVal [Type] As PartitionsType) As Integer
        End Function

        <DllImport("EzImage.dll")> _
        Public Shared Function Partition_Tools_A(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef DevicePath As String, _
                                                 <MarshalAs(UnmanagedType.VBByRefStr)> ByRef VolumePath As String, _
                                                  ByVal Startingoffset As ULong, _
                                                  ByVal Length As ULong, _
                                                  ByVal CommandDetial As SOLROTIA.DataType.DataTypes.VolumeCommandStruc) As Integer
        End Function


        <DllImport("EzImage.dll")> _
        Public Shared Function HostProtectArrea(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef DevicePath As String, _
                                                ByRef CommandBuffer As SOLROTIA.DataType.DataTypes.HostProtectArea, _
                                                 ByVal LBA As ULong) As Integer
        End Function

        ''' <summary>
        ''' BuildDiskLayout passes NewBuffer(0) with the array length 513. It reads the name only
        ''' when the result equals EC.SUCCESS, and stops at the first zero byte.
        ''' </summary>
        <DllImport("EzImage")> _
        Public Shared Function GetVolumeDeviceName(ByVal Device As Byte, _
                                                   ByVal Volume As Byte, _
                                                        ByRef DeviceName As Byte, _
                                                        ByVal Length As Short) As Integer
        End Function

        ''' <summary>
        ''' Called with the same buffer right after GetVolumeDeviceName. The symbolic name read also
        ''' stops at the first zero byte, so leftover bytes past that point are ignored.
        ''' </summary>
        <DllImport("EzImage")> _
        Public Shared Function GetVolumeSymbolicName(ByVal Device As Byte, _
                                                     ByVal Volume As Byte, _
                                                            ByRef DeviceName As Byte, _
                                                            ByVal Length As Short) As Integer
        End Function

        ''' <summary>
        ''' Mapped to the SystemReboot entry point of a separate library. RebootSystem passes a zero
        ''' timeout, no user prompt and reboot set.
        ''' </summary>
        <DllImport("EzDupliwin.dll", EntryPoint:="SystemReboot")> _
        Private Shared Function ShutdownSystem(Optional ByVal Timeout As Integer = 0, Optional ByVal AskUser As Boolean = False, Optional ByVal Reboot As Boolean = False) As Integer
        End Function

        <DllImport("EzImage.dll")> _
        Public Shared Function DumpDriveVolumesData(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef File As String, _
                                                    ByVal Device As Byte) As Integer
        End Function
#End Region

#Region "Public Methods"

        ''' <summary>
        ''' Re-runs the native enumeration on every call, then copies each private Disk and its
        ''' layout into a public DiskDrive with one Volume per layout unit. Disk order follows the
        ''' library's enumeration and volume order follows the layout, so VolumeID equals the array
        ''' position.
        ''' </summary>
        Public Shared Function GetDisks() As DiskDrive()
            Dim disks As New ArrayList
            Dim diskInfo As DiskInformation = EzImage.GetDiskInformation()
            Dim result As DiskDrive()

            For diskNumber As Integer = 0 To diskInfo.TotalDevices - 1
                Dim drive As New DiskDrive
                Dim diskData As Disk = diskInfo.Disks(diskNumber)
                Dim allowExtended As Boolean

                drive.DiskID = diskData.DiskID
                drive.DiskIndex = diskData.DiskIndex
                drive.Removable = diskData.IsRemovable
                drive.DevicePath = diskData.DevicePath
                drive.SwapDevice = diskData.SwapDevice
                ' A DiskType byte of 0 is reported as Basic; every other value is reported as
                ' Dynamic.
                If diskData.DiskType = 0 Then
                    drive.DiskType = "Basic"
                Else
                    drive.DiskType = "Dynamic"
                End If
                ' ProductID already carries the bus type and capacity appended by
                ' BuildDiskInfoTable, for example a model name followed by ATA (500 GB).
                drive.Model = diskData.ProductID
                drive.GUID = diskData.GUID
                ' Sized to the layout's unit count. A count of 0 gives an empty array, and both
                ' loops below are then skipped.
                drive.Volumes = New Volume(diskData.DiskLayout.Units - 1) {}

                ' an extended partition can only be created when the disk has none yet
                allowExtended = True
                ' One volume found inside an extended partition is enough to clear the flag for
                ' every volume of the disk.
                For volumeNumber As Integer = 1 To diskData.DiskLayout.Units
                    If diskData.DiskLayout.Volumes(volumeNumber - 1).InExtendedPartition Then
                        allowExtended = False
                        Exit For
                    End If
                Next

                For volumeNumber As Integer = 0 To diskData.DiskLayout.Units - 1
                    Dim volumeData As DiskVolume = diskData.DiskLayout.Volumes(volumeNumber)

                    ' DiskIndex is the enumeration position while OsIndex comes from the Disk
                    ' record. GetDiskInformation sets that record to the same position, so both
                    ' values match.
                    drive.Volumes(volumeNumber).DiskIndex = CByte(diskNumber)
                    drive.Volumes(volumeNumber).OsIndex = diskData.DiskIndex
                    drive.Volumes(volumeNumber).CanCreate = volumeData.CanCreate
                    drive.Volumes(volumeNumber).DevicePath = diskData.DevicePath
                    drive.Volumes(volumeNumber).AllowCreationOfExtentedPartition = allowExtended
                    ' Entries whose type byte maps to Unallocated are always offered for creation,
                    ' whatever the library's own flag said.
                    If volumeData.SystemType = "Unallocated" Then
                        drive.Volumes(volumeNumber).CanCreate = True
                    End If
                    drive.Volumes(volumeNumber).CanDelete = volumeData.CanDelete
                    drive.Volumes(volumeNumber).CanExpand = volumeData.CanExpand
                    drive.Volumes(volumeNumber).CanFormat = volumeData.CanFormat
                    drive.Volumes(volumeNumber).CanMove = volumeData.CanMove
                    drive.Volumes(volumeNumber).DriveLetter = volumeData.DriveLetter
                    drive.Volumes(volumeNumber).PartionFormat = volumeData.SystemType
                    drive.Volumes(volumeNumber).FreeSpaceGB = volumeData.TotalFreeGB
                    drive.Volumes(volumeNumber).InExtendedPartition = volumeData.InExtendedPartition
                    drive.Volumes(volumeNumber).ExtendedVolumeSize = volumeData.ExtendedVolumeSize
                    drive.Volumes(volumeNumber).ExtendedVolumeSizeGB = volumeData.ExtendedVolumeSizeGB
                    drive.Volumes(volumeNumber).offset = volumeData.offset
                    drive.Volumes(volumeNumber).DeviceName = volumeData.DeviceName
                    drive.Volumes(volumeNumber).SymbolicName = volumeData.SymbolicName
                    drive.Volumes(volumeNumber).TotalClusters = volumeData.TotalClusters
                    drive.Volumes(volumeNumber).TotalFreeSpace = volumeData.TotalFreeSpace
                    drive.Volumes(volumeNumber).TotalUsedSpace = volumeData.TotalUsedSpace
                    drive.Volumes(volumeNumber).SectorsPerCluster = volumeData.SectorsPerCluster
                    ' Layout letters here have the form C:\, so with a system directory of
                    ' C:\Windows\system32 the volume C:\ matches and D:\ does not. The comparison
                    ' ignores case, and an empty letter is ruled out first.
                    drive.Volumes(volumeNumber).IsSystemVolume = volumeData.DriveLetter <> String.Empty AndAlso Environment.SystemDirectory.StartsWith(volumeData.DriveLetter, StringComparison.OrdinalIgnoreCase)
                    drive.Volumes(volumeNumber).SizeGB = volumeData.TotalSizeGB
                    drive.Volumes(volumeNumber).SizeMB = volumeData.TotalSizeMB
                    drive.Volumes(volumeNumber).UsedSpaceGB = volumeData.TotalUsedGB
                    ' VolumeID is the position in the layout, starting at 0.
                    drive.Volumes(volumeNumber).VolumeID = volumeNumber
                    ' Already converted from twips to pixels by BuildDiskLayout.
                    drive.Volumes(volumeNumber).Width = volumeData.Width
                    ' only FAT volumes that are not the system volume and have a drive letter can be converted
                    drive.Volumes(volumeNumber).CanConvert = (volumeData.SystemType.Equals("FAT12") OrElse volumeData.SystemType.Equals("FAT16") OrElse volumeData.SystemType.Equals("FAT32")) _
                                                             AndAlso Not drive.Volumes(volumeNumber).IsSystemVolume _
                                                             AndAlso volumeData.DriveLetter <> String.Empty
                Next

                disks.Add(drive)
            Next

            ' An empty enumeration returns a zero-length array rather than Nothing, so callers can
            ' loop without a null check.
            If disks.Count > 0 Then
                result = New DiskDrive(disks.Count - 1) {}
                disks.CopyTo(result, 0)
            Else
                result = New DiskDrive() {}
            End If

            Return result
        End Function

        ''' <summary>
        ''' Builds the full disk list and picks one entry by position. Any exception during
        ''' enumeration yields Nothing. A position outside the list raises an index error that is
        ''' not caught here.
        ''' </summary>
        Public Shared Function GetDisk(ByVal diskIndex As Integer) As DiskDrive
            Dim disks As DiskDrive()

            Try
                disks = GetDisks()
            Catch ex As Exception
                Return Nothing
            End Try

            Return disks(diskIndex)
        End Function

        ''' <summary>
        ''' True when any volume of the disk has IsSystemVolume set. disk.Volumes must be an array,
        ''' even an empty one, which GetDisks always provides.
        ''' </summary>
        Public Shared Function ContainsSystemVolume(ByVal disk As DiskDrive) As Boolean
            For index As Integer = 0 To disk.Volumes.Length - 1
                If disk.Volumes(index).IsSystemVolume Then
                    Return True
                End If
            Next

            Return False
        End Function

        ''' <summary>
        ''' Returns False for every disk. The per-disk SwapDevice value set in BuildDiskInfoTable
        ''' comes from a different function that works on the device path.
        ''' </summary>
        Public Shared Function IsThatEzBackupSwap(ByVal disk As DiskDrive) As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Forwards both disk indexes as bytes, and the library reports progress through callback.
        ''' The delegate is handed to native code, so the caller must keep it referenced until the
        ''' copy returns.
        ''' </summary>
        Public Shared Function MigrateDisk(ByVal source As DiskDrive, ByVal destination As DiskDrive, ByVal callback As MigrateDataCallback) As Integer
            Return EzImage.MigrateDisk(CByte(source.DiskIndex), CByte(destination.DiskIndex), callback)
        End Function

        ''' <summary>
        ''' Asks DiskPart to grow a volume, retrying with 1024 MB less each time the output shows
        ''' neither success nor a validation error. With 5000 MB requested, the attempts ask for
        ''' 5000, 3976, 2952, 1928 and 904 MB. The last four attempts have no size clause, which
        ''' lets extend use whatever space is free. Returns True on success and False after nine
        ''' unsuccessful attempts.
        ''' </summary>
        Public Shared Function ExpandVolume(ByVal driveLetter As String, ByVal additionalSizeMB As Integer) As Boolean
            Dim script As String
            Dim output As String

            ' A letter carrying a line break or a shell metacharacter could add commands to the
            ' DiskPart input, so such a value fails the call without running anything.
            If Not IsSafeScriptValue(driveLetter) Then
                Return False
            End If

            For attempt As Integer = 0 To 8
                ' The script is rebuilt on each pass because additionalSizeMB shrinks between
                ' attempts. A size of 0 or less omits the size clause.
                script = "select volume " & driveLetter & vbCrLf & "extend"
                If additionalSizeMB > 0 Then
                    script = script & " size=" & additionalSizeMB
                End If

                ' RunDiskPart has already closed DiskPart's input, so the process ends after the
                ' two commands and ReadToEnd returns once all output is written.
                output = RunDiskPart(script).ReadToEnd()

                If output.Contains(SUCCESSFULLY_EXTENDED) Then
                    Return True
                End If

                If output.Contains(DISKPART_VALIDATION_ERROR) Then
                    WriteToLog("Could not expand volume " & driveLetter & " by additional size: " & additionalSizeMB & "MB. Result: " & output)
                    Throw New Exception("Unable to expand the volume. Your DiskPart utility may be corrupted. Please contact SOLROTIA for support.")
                End If

                ' try again with 1 GB less
                additionalSizeMB -= 1024
            Next

            ' additionalSizeMB has been reduced nine times by this point, so the logged size is
            ' 9216 MB below the one requested.
            WriteToLog("Could not expand volume " & driveLetter & " by additional size: " & additionalSizeMB & "MB. Result: " & output)
            Return False
        End Function

        ''' <summary>
        ''' Expects an operation built by RearrangeVolumeLayout. The native result integer is cast
        ''' straight to DiskManagerCodes, so that enum's values must match the library's return
        ''' codes.
        ''' </summary>
        Public Shared Function MoveVolume(ByVal operation As MoveVolumeOperation, ByVal callback As MoveVolumeCallback) As DiskManagerCodes
            Return CType(EzImage.MoveVolume(operation, callback), DiskManagerCodes)
        End Function

        ''' <summary>
        ''' Has the library compute a rearranged layout from the source and target volume positions
        ''' and the percent value, then fills newDisk from that temporary layout. Only identity and
        ''' per-volume fields are copied; Removable, DevicePath, DiskType and CanConvert are not set
        ''' here. The returned operation is what MoveVolume needs to carry the move out.
        ''' </summary>
        Public Shared Function RearrangeVolumeLayout(ByVal diskIndex As Byte, _
                                                     ByVal sourceVolumeID As Byte, _
                                                     ByVal targetVolumeID As Byte, _
                                                     ByVal percent As Byte, _
                                                     ByRef newDisk As DiskDrive) As MoveVolumeOperation
            Dim tempDisk As New Disk
            Dim operation As MoveVolumeOperation = EzImage.RearrangeVolumeLayout(diskIndex, sourceVolumeID, targetVolumeID, percent, tempDisk)

            newDisk.DiskID = tempDisk.DiskID
            newDisk.DiskIndex = tempDisk.DiskIndex
            newDisk.Model = tempDisk.ProductID
            newDisk.GUID = tempDisk.GUID
            ' The unit count comes from the native rearrange call, through GetTempDisk.
            newDisk.Volumes = New Volume(tempDisk.DiskLayout.Units - 1) {}

            For volumeNumber As Integer = 0 To tempDisk.DiskLayout.Units - 1
                Dim volumeData As DiskVolume = tempDisk.DiskLayout.Volumes(volumeNumber)

                newDisk.Volumes(volumeNumber).CanCreate = volumeData.CanCreate
                newDisk.Volumes(volumeNumber).CanDelete = volumeData.CanDelete
                newDisk.Volumes(volumeNumber).CanExpand = volumeData.CanExpand
                newDisk.Volumes(volumeNumber).CanFormat = volumeData.CanFormat
                newDisk.Volumes(volumeNumber).CanMove = volumeData.CanMove
                newDisk.Volumes(volumeNumber).DriveLetter = volumeData.DriveLetter
                newDisk.Volumes(volumeNumber).PartionFormat = volumeData.SystemType
                newDisk.Volumes(volumeNumber).FreeSpaceGB = volumeData.TotalFreeGB
                newDisk.Volumes(volumeNumber).InExtendedPartition = volumeData.InExtendedPartition
                ' Temporary layout letters are bare, such as C, so the test looks for C: anywhere
                ' in the system directory path, for example C:\Windows\system32.
                newDisk.Volumes(volumeNumber).IsSystemVolume = volumeData.DriveLetter <> String.Empty AndAlso Environment.SystemDirectory.Contains(volumeData.DriveLetter & ":")
                ' Formatting to two decimals and parsing back rounds to hundredths under the
                ' current culture. A value of 1234 passes through 1,234.00 and comes back as 1234.
                newDisk.Volumes(volumeNumber).SizeGB = CDbl(Format(volumeData.TotalSizeGB, "##,##0.00"))
                newDisk.Volumes(volumeNumber).SizeMB = volumeData.TotalSizeMB
                newDisk.Volumes(volumeNumber).UsedSpaceGB = volumeData.TotalUsedGB
                newDisk.Volumes(volumeNumber).VolumeID = volumeNumber
                newDisk.Volumes(volumeNumber).Width = volumeData.Width
                newDisk.Volumes(volumeNumber).TotalClusters = volumeData.TotalClusters
                newDisk.Volumes(volumeNumber).TotalFreeSpace = volumeData.TotalFreeSpace
                newDisk.Volumes(volumeNumber).TotalUsedSpace = volumeData.TotalUsedSpace
                newDisk.Volumes(volumeNumber).SectorsPerCluster = volumeData.SectorsPerCluster
            Next

            Return operation
        End Function

        ''' <summary>
        ''' isTempDisk selects the entry point that reads the temporary layout made by
        ''' RearrangeVolumeLayout instead of the disk's current layout.
        ''' </summary>
        Public Shared Function GetVolumeSizeFromPercent(ByVal diskIndex As Byte, ByVal volume As Byte, ByVal percent As Byte, ByVal isTempDisk As Boolean) As Long
            Return EzImage.GetVolumeSizeFromPercent(diskIndex, volume, percent, isTempDisk)
        End Function

        ''' <summary>
        ''' Uses binary units and returns a fraction, so 1536 MB gives 1.5.
        ''' </summary>
        Public Shared Function ConvertMBtoGB(ByVal sizeMB As Long) As Double
            Return sizeMB / 1024
        End Function

        ''' <summary>
        ''' Reboots at once, with a zero timeout and no prompt to the user.
        ''' </summary>
        Public Shared Sub RebootSystem()
            ShutdownSystem(0, False, True)
        End Sub

        ''' <summary>
        ''' Reads three component version strings from a 51-byte buffer. Each section starts with a
        ''' marker byte at position 5, 17 or 29, followed by 11 text bytes. A section whose marker
        ''' differs leaves its field as initialized.
        ''' </summary>
        Public Shared Function GetVersionInformation() As DiskManagerVersionInfo
            Dim buffer(50) As Byte
            Dim versionInfo As DiskManagerVersionInfo = Nothing
            Static versionMarker As Integer = 165

            ' GetDisks runs the native initializer through GetDiskInformation before the version
            ' buffer is requested. Its result is discarded.
            GetDisks()
            buffer = EzImage.GetVersionBuffer()

            If buffer(5) = versionMarker Then
                ' Zero bytes are skipped, not treated as a terminator, so every nonzero byte among
                ' the 11 is appended in order.
                For index As Integer = 6 To 16
                    If buffer(index) <> 0 Then
                        versionInfo.EzImageVersion &= Convert.ToChar(buffer(index))
                    End If
                Next
            End If

            If buffer(17) = versionMarker Then
                For index As Integer = 18 To 28
                    If buffer(index) <> 0 Then
                        versionInfo.EzImageDriverVersion &= Convert.ToChar(buffer(index))
                    End If
                Next
            End If

            If buffer(29) = versionMarker Then
                For index As Integer = 30 To 40
                    If buffer(index) <> 0 Then
                        versionInfo.EzSnapVersion &= Convert.ToChar(buffer(index))
                    End If
                Next
            End If

            Return versionInfo
        End Function

        Public Shared Sub CancelCurrentOperation()
            EzImage.CancelCurrentOperation()
        End Sub

        ''' <summary>
        ''' filePath is a folder. EzImageDebug.hex inside it is created or overwritten and receives
        ''' the raw debug bytes through the text writer's underlying stream. A full enumeration runs
        ''' first, and any failure is logged instead of thrown.
        ''' </summary>
        Public Shared Sub DumpDebugInformation(ByVal filePath As String)
            Try
                GetDisks()
                Dim debugBuffer As Byte() = EzImage.GetDebugBuffer()
                Dim output As FileStream = CType(File.CreateText(Path.Combine(filePath, "EzImageDebug.hex")).BaseStream, FileStream)
                output.Write(debugBuffer, 0, debugBuffer.Length)
                output.Flush()
                output.Close()
            Catch ex As Exception
                WriteToLog("Could not dump debug information: " & ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Forwards a file path to the native simulation switch. EzImage.EnableDiskSimulation
        ''' always supplies the same enable byte.
        ''' </summary>
        Public Shared Sub EnableDiskSimulation(ByVal debugBufferFile As String)
            EzImage.EnableDiskSimulation(debugBufferFile)
        End Sub

        ''' <summary>
        ''' Converts the volume to NTFS with the Windows convert tool. driveLetter is a bare letter
        ''' such as D. The volume's current label is looked up first because convert asks for it.
        ''' Output without the completion text is thrown as an exception whose message is the tool
        ''' output.
        ''' </summary>
        Public Shared Sub ConvertVolumeToNTFS(ByVal driveLetter As String)
            Dim output As String = RunConvertTool(driveLetter, GetLabelForVolume(driveLetter)).ReadToEnd()

            If Not output.Contains(CONVERSION_COMPLETE) Then
                Throw New Exception(output)
            End If
        End Sub

        ''' <summary>
        ''' Starts the installer from the application's startup folder and returns without waiting.
        ''' Only a failure to launch is logged.
        ''' </summary>
        Public Shared Sub Install64bitDrivers()
            Try
                Process.Start(Path.Combine(System.Windows.Forms.Application.StartupPath, "EzImage64DriverInstall.exe"))
            Catch ex As Exception
                WriteToLog("Error installing drivers: " & ex.ToString())
            End Try
        End Sub

#End Region

#Region "Private Methods"

        ''' <summary>
        ''' Rejects any value containing CR, LF, &amp;, |, &lt;, &gt;, ^, a double quote or %, which
        ''' are the characters that could end a DiskPart line or add batch-file commands. Nothing
        ''' and empty strings pass, so callers that need a value must check for it themselves.
        ''' </summary>
        Private Shared Function IsSafeScriptValue(ByVal value As String) As Boolean
            If value Is Nothing Then
                Return True
            End If

            Return value.IndexOfAny(UNSAFE_SCRIPT_CHARACTERS) < 0
        End Function

        ''' <summary>
        ''' Starts regedit with the script path as its argument and returns at once, without waiting
        ''' for the import or reading any result.
        ''' </summary>
        Private Shared Sub RunRegistryScript(ByVal scriptFile As String)
            Dim registryProcess As New Process

            registryProcess.StartInfo.Arguments = scriptFile
            registryProcess.StartInfo.FileName = "regedit.exe"
            registryProcess.StartInfo.UseShellExecute = False
            registryProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            registryProcess.Start()
        End Sub

        ''' <summary>
        ''' Runs devcon with -rescan and an empty parameter. The returned output reader is dropped
        ''' unread.
        ''' </summary>
        Private Shared Sub RescanAllDisks()
            RunDevCon(DevConCommands.RescanDevices, String.Empty)
        End Sub

        ''' <summary>
        ''' Runs bcdedit against the boot store on the given volume letter through a batch file,
        ''' shows the listing in a message box and saves it to BCDData.txt. Returns True when the
        ''' script ran and its output was saved, whatever bcdedit reported. Returns False when
        ''' running it threw.
        ''' </summary>
        Private Shared Function BCDFileExists(ByVal Volume As String) As Boolean
            Dim result As Boolean
            Dim script As New StringBuilder
            Dim writer As StreamWriter
            Dim bcdProcess As New Process

            If Not IsSafeScriptValue(Volume) Then
                Return False
            End If

            ' For a letter of D, the batch line is bcdedit /store D:\boot\bcd /enum all.
            script.Append("bcdedit /store " & Volume & ":\boot\bcd /enum all")

            Try
                ' A relative name, so the batch file lands in the process's current directory and
                ' is overwritten on each call.
                writer = File.CreateText("BCDFile.bat")
                writer.Write(script.ToString())
                writer.Close()
            Catch ex As Exception
                WriteToLog("Error creating Vista boot settings script: " & ex.ToString())
            End Try

            Try
                bcdProcess.StartInfo.CreateNoWindow = True
                bcdProcess.StartInfo.RedirectStandardOutput = True
                bcdProcess.StartInfo.UseShellExecute = False
                bcdProcess.StartInfo.FileName = "BCDFile.bat"
                bcdProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                bcdProcess.Start()

                ' Reading to the end blocks until the batch process closes its output, so the
                ' message and the file below hold the complete listing.
                Dim output As String = bcdProcess.StandardOutput.ReadToEnd()
                MsgBox("BCD File Result for Volume " & Volume & ":" & vbCrLf & output)

                Dim dataWriter As StreamWriter = File.CreateText("BCDData.txt")
                dataWriter.Write(output)
                dataWriter.Flush()
                dataWriter.Close()
                result = True
            Catch ex As Exception
                WriteToLog("Error running Vista boot settings script: " & ex.ToString())
                result = False
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Rewrites the boot store of each volume that has a drive letter, one bcdedit batch per
        ''' volume, in layout order.
        ''' </summary>
        Private Shared Sub PrepareVistaBootForDisk(ByVal disk As DiskDrive)
            For Each volumeEntry As Volume In disk.Volumes
                If volumeEntry.DriveLetter <> String.Empty Then
                    ChangeVistaBootSettingsForVolume(volumeEntry)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Writes four bcdedit commands that point the {default}, {bootmgr} and {ntldr} entries of
        ''' the volume's own boot store at that volume. It runs them as ChangeVistaBootSettings.bat
        ''' and logs the combined output. With a letter of E, the first line sets {default} osdevice
        ''' to partition=E: in E:\boot\bcd.
        ''' </summary>
        Private Shared Sub ChangeVistaBootSettingsForVolume(ByVal volume As Volume)
            Dim script As New StringBuilder
            Dim writer As StreamWriter
            Dim bcdProcess As New Process

            ' The letter is pasted into batch lines, so a value with metacharacters is refused and
            ' only logged.
            If Not IsSafeScriptValue(volume.DriveLetter) Then
                WriteToLog("Error creating Vista boot settings script: invalid drive letter")
                Return
            End If

            script.Append("bcdedit /store " & volume.DriveLetter & ":\boot\bcd /set {default} osdevice partition=" & volume.DriveLetter & ":" & vbCrLf)
            script.Append("bcdedit /store " & volume.DriveLetter & ":\boot\bcd /set {default} device partition=" & volume.DriveLetter & ":" & vbCrLf)
            script.Append("bcdedit /store " & volume.DriveLetter & ":\boot\bcd /set {bootmgr} device partition=" & volume.DriveLetter & ":" & vbCrLf)
            script.Append("bcdedit /store " & volume.DriveLetter & ":\boot\bcd /set {ntldr} device partition=" & volume.DriveLetter & ":" & vbCrLf)

            Try
                writer = File.CreateText("ChangeVistaBootSettings.bat")
                writer.Write(script.ToString())
                writer.Close()
            Catch ex As Exception
                WriteToLog("Error creating Vista boot settings script: " & ex.ToString())
            End Try

            Try
                bcdProcess.StartInfo.CreateNoWindow = True
                bcdProcess.StartInfo.RedirectStandardOutput = True
                bcdProcess.StartInfo.UseShellExecute = False
                bcdProcess.StartInfo.FileName = "ChangeVistaBootSettings.bat"
                bcdProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                bcdProcess.Start()
                ' ReadToEnd blocks until the batch finishes, so the log entry carries the output
                ' of all four commands.
                WriteToLog("Vista boot settings set for volume " & volume.DriveLetter & ":" & vbCrLf & bcdProcess.StandardOutput.ReadToEnd())
            Catch ex As Exception
                WriteToLog("Error running Vista boot settings script: " & ex.ToString())
            End Try
        End Sub

        ''' <summary>
        ''' Runs devcon.exe from the system directory with a switch chosen by command plus the
        ''' parameter, for example -listclass DiskDrive. RemoveDevice goes through DevCon.bat, with
        ''' output redirected to DevConAnswer.txt, and returns a reader over that file. Other
        ''' commands return the live standard output. The caller owns and must close the returned
        ''' reader.
        ''' </summary>
        Private Shared Function RunDevCon(ByVal command As DevConCommands, ByVal parameter As String) As StreamReader
            Dim devConPath As String
            Dim devConProcess As New Process

            devConPath = Environment.SystemDirectory & "\devcon.exe"
            devConProcess.StartInfo.FileName = devConPath

            Select Case command
                Case DevConCommands.ListClass
                    devConProcess.StartInfo.Arguments = "-listclass "
                Case DevConCommands.RemoveDevice
                    devConProcess.StartInfo.Arguments = "-remove "
                Case DevConCommands.RescanDevices
                    devConProcess.StartInfo.Arguments = "-rescan "
            End Select

            Dim writer As StreamWriter

            devConProcess.StartInfo.Arguments &= parameter
            devConProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            devConProcess.StartInfo.CreateNoWindow = True
            devConProcess.StartInfo.RedirectStandardOutput = True
            devConProcess.StartInfo.UseShellExecute = False

            ' Only removal uses the batch route. Its output is captured in a file instead of the
            ' redirected stream.
            If command = DevConCommands.RemoveDevice Then
                writer = File.CreateText("DevCon.bat")
                writer.Write(devConProcess.StartInfo.FileName & " " & devConProcess.StartInfo.Arguments & " >DevConAnswer.txt")
                writer.Flush()
                writer.Close()

                ' Waits for the batch to finish so DevConAnswer.txt is complete before it is
                ' opened.
                Shell("DevCon.bat", AppWinStyle.Hide, True)
                File.Delete("DevCon.bat")

                ' The answer file is left on disk, and the reader holds it open until the caller
                ' closes it.
                Return File.OpenText("DevConAnswer.txt")
            End If

            ' The process is not waited on. Reading the returned stream to its end waits for
            ' devcon's output instead.
            devConProcess.Start()
            Return devConProcess.StandardOutput
        End Function

        ''' <summary>
        ''' Starts convert.exe for driveLetter with /fs:ntfs and /x, types the label in answer to
        ''' its prompt and returns the output reader. An empty label becomes New Volume.
        ''' </summary>
        Private Shared Function RunConvertTool(ByVal driveLetter As String, ByVal volumeLabel As String) As StreamReader
            Dim convertProcess As New Process

            ' A Nothing label also matches here, since Visual Basic string comparison treats
            ' Nothing and an empty string as equal.
            If volumeLabel = String.Empty Then
                volumeLabel = "New Volume"
            End If

            convertProcess.StartInfo.FileName = Path.Combine(Environment.SystemDirectory, "convert.exe")
            convertProcess.StartInfo.Arguments = driveLetter & ": /fs:ntfs /x"
            convertProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            convertProcess.StartInfo.CreateNoWindow = True
            convertProcess.StartInfo.RedirectStandardInput = True
            convertProcess.StartInfo.RedirectStandardOutput = True
            convertProcess.StartInfo.UseShellExecute = False
            convertProcess.Start()

            ' the convert tool asks for the current volume label
            convertProcess.StandardInput.AutoFlush = True
            ' Input is closed right after the label, so the tool receives no other answers.
            convertProcess.StandardInput.WriteLine(volumeLabel)
            convertProcess.StandardInput.Close()

            ' The reader is captured before the Process object is closed in Finally. Callers read
            ' the remaining output through it.
            Try
                Return convertProcess.StandardOutput
            Finally
                convertProcess.Close()
            End Try
        End Function

        ''' <summary>
        ''' Starts DiskPart, writes each non-empty line of input to it, closes input so DiskPart
        ''' ends after those commands, and returns the output reader. Around the start, WOW64
        ''' file-system redirection is turned off when IsWow64 is true. This makes the System32 path
        ''' resolve to the native tool rather than the redirected folder.
        ''' </summary>
        Private Shared Function RunDiskPart(ByVal input As String) As StreamReader
            Dim diskPartProcess As New Process
            Dim redirectionState As Long
            Dim output As StreamReader

            Try
                ' Failures while switching redirection are ignored, and DiskPart is then started
                ' with redirection as it was.
                If IsWow64 Then
                    Wow64DisableWow64FsRedirection(redirectionState)
                End If
            Catch ex As Exception
            End Try

            ' The system-directory copy wins when both files exist.
            If File.Exists(DISKPART_PATH) Then
                diskPartProcess.StartInfo.FileName = DISKPART_PATH
            ElseIf File.Exists(DISKPART_ALT_PATH) Then
                diskPartProcess.StartInfo.FileName = DISKPART_ALT_PATH
            End If

            diskPartProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            diskPartProcess.StartInfo.CreateNoWindow = True
            diskPartProcess.StartInfo.RedirectStandardInput = True
            diskPartProcess.StartInfo.RedirectStandardOutput = True
            diskPartProcess.StartInfo.UseShellExecute = False
            diskPartProcess.StartInfo.WorkingDirectory = Environment.SystemDirectory
            diskPartProcess.Start()

            ' Splitting on both CR and LF turns each CRLF into an empty piece, which is skipped.
            ' So "select volume D" and "extend" arrive as two commands.
            For Each line As String In input.Split(vbCrLf.ToCharArray())
                If line <> String.Empty Then
                    diskPartProcess.StandardInput.WriteLine(line)
                End If
            Next
            ' Closing input ends DiskPart's session after the last command.
            diskPartProcess.StandardInput.Close()

            Try
                output = diskPartProcess.StandardOutput
            Finally
                diskPartProcess.Close()
            End Try

            ' Restores redirection with the saved state on the same thread that disabled it.
            ' Errors are ignored.
            Try
                If IsWow64 Then
                    Wow64RevertWow64FsRedirection(redirectionState)
                End If
            Catch ex As Exception
            End Try

            Return output
        End Function

        ''' <summary>
        ''' Runs the WMI query for the letter and returns VolumeName of the first matching logical
        ''' disk, or an empty string when none matches. If the property value is Nothing, CStr gives
        ''' Nothing, which RunConvertTool treats like an empty label.
        ''' </summary>
        Private Shared Function GetLabelForVolume(ByVal driveLetter As String) As String
            Dim searcher As New ManagementObjectSearcher(String.Format(VOLUME_LABEL_QUERY, driveLetter))

            For Each volumeObject As ManagementObject In searcher.Get()
                Return CStr(volumeObject.Properties("VolumeName").Value)
            Next

            Return String.Empty
        End Function

#End Region

#Region "Public Variables"

        ''' <summary>
        ''' Reloads the target disk, then waits for its volumes to get drive letters, with a device
        ''' scan and a second wait if the first fails. It then rescans the disk list, finds the
        ''' target by Guid and prepares its boot manager from the source disk. Returns the reload
        ''' result; a nonzero value is also shown in a message box.
        ''' </summary>
        Public Function RefreshDisk(ByRef source As SOLROTIA.DataType.DiskDrive, ByRef disk As SOLROTIA.DataType.DiskDrive, ImageType As String) As Integer
            Dim result As Integer
            Dim TargetDisk As SOLROTIA.DataType.DiskDrive = Nothing
            Dim BCDFile As SOLROTIA.DataType.BCD
            ' Must be set before WaitforDriveLetterAssignment runs, which reads it to know how
            ' many units and which letters to expect.
            SourceDriveInfo = source
            Try
                result = SOLROTIA.DevCon.DevCon.ReloadDiskDrive(disk.DiskIndex, disk.Guid)
                ' Lets the UI process pending messages while this method blocks the UI thread.
                Application.DoEvents()
                If result <> 0 Then
                    MsgBox("Realod Failed  Disk ->" & disk.DiskIndex)
                End If

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

            Try

                ' ImageType decides the completion rule inside WaitforDriveLetterAssignment. Each
                ' of the two waits can take about a minute before its timer marks a timeout.
                If Not WaitforDriveLetterAssignment(disk, ImageType, False) Then
                    SOLROTIA.DevCon.DevCon.ScanDiskDrive()
                    Application.DoEvents()
                    If Not WaitforDriveLetterAssignment(disk, ImageType, False) Then
                        For Each aDrive As SOLROTIA.DataType.DiskDrive In drivesList
                            If aDrive.Guid.ToLower = disk.Guid.ToLower Then
                                Exit For
                            End If
                        Next
                    End If
                End If

            Catch ex As Exception

            End Try
            ' Pauses two seconds before the final scan.
            System.Threading.Thread.Sleep(2000)

            ' Runs the scan and pumps messages until it ends, so drivesList is current before the
            ' Guid search below.
            DiskScanning.RunWorkerAsync()
            While DiskScanning.IsBusy
                Application.DoEvents()
            End While
            ' The Guid comparison ignores case. If no disk matches, TargetDisk stays Nothing and
            ' is still passed on.
            For Each drv As SOLROTIA.DataType.DiskDrive In drivesList
                If drv.Guid.ToLower = disk.Guid.ToLower Then
                    TargetDisk = drv
                    Exit For
                End If
            Next
            BCDFile = New SOLROTIA.DataType.BCD

            ' Boot settings are prepared from the source disk passed in and the matched target.
            BCDFile.PrepareVistaBootManager_A(source, TargetDisk)
            Return result
        End Function

        ''' <summary>
        ''' Polls the disk list up to 200 times, one second apart plus scan time, until the disk
        ''' with the same Guid meets the rule for ImageType. It then stores the fresh entry in disk
        ''' and returns True. A form timer marks a timeout after 60 seconds, checked once per pass.
        ''' Backup and Restored need the source's unit count and a letter on each allocated volume
        ''' whose source counterpart has one; Syncronize needs only the unit count.
        ''' </summary>
        Public Function WaitforDriveLetterAssignment(ByRef disk As SOLROTIA.DataType.DiskDrive, ImageType As String, Optional skipServer2003 As Boolean = True) As Boolean

            Dim IsClone As Boolean
            Dim NewTotalUnits As Integer
            Dim SourceDiskTotalUnits As Integer
            Dim DicsTimeOutCounter As New Windows.Forms.Timer
            Dim DriveLetterTimeOut As Boolean = False
            Dim Repeat As Integer = 0

            ' The handler sets the timer's Tag, which the loop checks. A Windows Forms timer only
            ' ticks while messages are pumped, which the DoEvents loops below provide.
            AddHandler DicsTimeOutCounter.Tick, AddressOf TimeoutCounterTimeOut
            DicsTimeOutCounter.Interval = 60000
            DicsTimeOutCounter.Tag = ""
            DicsTimeOutCounter.Enabled = True
            NewTotalUnits = 0
            Try
                ' If SourceDriveInfo is Nothing or lacks a layout, the error is logged and
                ' NewTotalUnits stays 0, so any unit count passes the checks below.
                SourceDiskTotalUnits = SourceDriveInfo.Volumes.Length
                NewTotalUnits = SourceDriveInfo.DeviceLayOut.Units
            Catch ex As Exception
                WriteToLog("WaitforDriveLetterAssignment Invalid Source Drive ->" & ex.Message)
            End Try

            For i As Integer = 1 To 200
                ' Repeat is raised at the end of each pass, so the device scan runs at the start
                ' of passes 11, 21, 31 and so on.
                If Repeat = 10 Then
                    SOLROTIA.DevCon.DevCon.ScanDiskDrive()
                    Repeat = 0
                End If
                Try
                    ' Starts a scan and pumps messages until it ends. An error here is logged, and
                    ' the last drivesList is used.
                    DiskScanning.RunWorkerAsync()
                    While DiskScanning.IsBusy
                        Application.DoEvents()
                    End While

                Catch ex As Exception
                    WriteToLog("WaitforDriveLetterAssignment Error Scanning ->" & ex.Message)
                End Try

                For Each drive In drivesList
                    Try
                        ' The Guid comparison ignores case. Exceptions for one entry are logged,
                        ' and the loop goes on to the next entry.
                        If drive.Guid.ToLower = disk.Guid.ToLower Then
                            Select Case ImageType

                                Case "Backup"
                                    ' All volumes must have the drive letter
                                    ' because we need to delete the Vss volumes
                                    ' otherwise DeleteVss will not find them

                                    'lets wait for the cloned volumes to show up ok

                                    'Make Sure the volumes are set
                                    Try

                                        ' A target with fewer units than the source ends the
                                        ' search of this list for the current pass.
                                        If drive.DeviceLayOut.Units < NewTotalUnits Then
                                            WriteToLog("drive.DeviceLayOut.Units -> " & drive.DeviceLayOut.Units & " Total units -> " & NewTotalUnits)
                                            Exit For
                                        Else
                                            ' For each allocated volume, the check skips it when
                                            ' neither target nor source has a letter at that
                                            ' position. When only the target lacks one, it leaves
                                            ' the Select, which rejects this target for the pass.
                                            For volume As Integer = 1 To drive.DeviceLayOut.Units
                                                If drive.DeviceLayOut.SystemID(volume - 1).ToLower.Contains("unallocated") Then
                                                    'Don't include volumes 
                                                Else
                                                    If drive.DeviceLayOut.DriveLetter(volume - 1) = String.Empty AndAlso SourceDriveInfo.DeviceLayOut.DriveLetter(volume - 1) = String.Empty Then
                                                        'Don't wait for it to get a drive letter if it doesn't already have one
                                                    ElseIf drive.DeviceLayOut.DriveLetter(volume - 1) = String.Empty Then
                                                        Exit Select
                                                    End If
                                                End If
                                            Next
                                            ' Every allocated volume passed, so the caller's
                                            ' variable now holds the freshly scanned entry.
                                            disk = drive
                                            DicsTimeOutCounter.Dispose()
                                            Return True
                                        End If

                                    Catch ex As Exception
                                        WriteToLog("WaitforDriveLetterAssignment(Backup)->" & ex.Message)
                                        Exit For
                                    End Try

                                Case "Syncronize"
                                    Try
                                        ' Syncronize accepts the disk as soon as it has at least
                                        ' the source's unit count, without checking letters.
                                        If drive.DeviceLayOut.Units >= NewTotalUnits Then
                                            'Found the drive, break out of search loops
                                            disk = drive
                                            DicsTimeOutCounter.Dispose()
                                            Return True
                                        End If
                                    Catch ex As Exception
                                        WriteToLog("WaitforDriveLetterAssignment(Syncronize)->" & ex.Message)
                                        ' Any error in this check ends the whole wait with False.
                                        Return False
                                    End Try

                                Case "Restored"
                                    Try
                                        ' Unlike Backup, too few units here only skips this
                                        ' target, and the search goes on with the next entry in
                                        ' the list.
                                        If drive.DeviceLayOut.Units < NewTotalUnits Then
                                            Exit Select
                                        Else
                                            For volume As Integer = 1 To drive.DeviceLayOut.Units
                                                If drive.DeviceLayOut.SystemID(volume - 1).ToLower.Contains("unallocated") Then
                                                    'Don't include volumes 
                                                Else
                                                    If drive.DeviceLayOut.DriveLetter(volume - 1) = String.Empty AndAlso SourceDriveInfo.DeviceLayOut.DriveLetter(volume - 1) = String.Empty Then
                                                        'Don't wait for it to get a drive letter if it doesn't already have one
                                                    ElseIf drive.DeviceLayOut.DriveLetter(volume - 1) = String.Empty Then
                                                        Exit Select
                                                    End If
                                                End If
                                            Next
                                            disk = drive
                                            DicsTimeOutCounter.Dispose()
                                            Return True
                                        End If

                                    Catch ex As Exception
                                        ' Errors in the Restored check end the wait with False
                                        ' without logging.
                                        Return False
                                    End Try

                            End Select
                        End If

                    Catch ex As Exception
                        WriteToLog("WaitforDriveLetterAssignment ->" & ex.Message)
                    End Try
                Next
                ' A one-second pause between passes gives the system time to assign letters before
                ' the next scan.
                System.Threading.Thread.Sleep(1000)

                Repeat += 1
                ' Tag is set by TimeoutCounterTimeOut. The check runs once per pass, so the wait
                ' can overrun 60 seconds by up to one pass.
                If DicsTimeOutCounter.Tag = "Time Out" Then
                    DicsTimeOutCounter.Dispose()
                    WriteToLog(Now & " Time -> " & "WaitforDriveLetterAssignment")
                    Return False
                End If
            Next
            DicsTimeOutCounter.Dispose()
            ' All 200 passes ran without a match or a timeout.
            Return False

        End Function
        ''' <summary>
        ''' Runs on the worker's thread and replaces drivesList with a new list. Callers read it
        ''' only after IsBusy turns False.
        ''' </summary>
        Private Sub DiskScanning_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles DiskScanning.DoWork
            drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(SOLROTIA.DataType.Enums.ProductsType.EzMigration, True)
        End Sub
        ''' <summary>
        ''' Disables the timer so it fires only once, then sets the Tag that
        ''' WaitforDriveLetterAssignment polls.
        ''' </summary>
        Private Sub TimeoutCounterTimeOut(sender As Object, e As EventArgs)
            Dim MyTimer As Windows.Forms.Timer = DirectCast(sender, Windows.Forms.Timer)
            MyTimer.Enabled = False
            MyTimer.Tag = "Time Out"
        End Sub

#End Region

#Region "PRIVATE NESTED TYPES"

        ''' <summary>
        ''' Wraps the native library: Interop declares its entry points, and the methods here turn
        ''' the raw buffers into Disk and DiskVolume records. Parsing reads the shared _Buffer, so
        ''' each table build must follow its own fill with no other fill in between, and calls must
        ''' not overlap.
        ''' </summary>
        Private Class EzImage

            ''' <summary>
            ''' There are some commands that call the Partition_Tools function in EzImage.dll and the
            ''' command is passed inside the command buffer.  
            ''' Therefore, these commands are not passed to the DLL directly, instead
            '''       they are used as instructions to the command buffer.
            ''' </summary>
            Private Enum EzImageCommands
                ''' <summary>
                ''' Written into byte 3 of the command buffer that MoveVolume sends to
                ''' Partition_Tools.
                ''' </summary>
                MoveVolume = 5
            End Enum

            ''' <summary>
            '''  Used to convert the location value to screen value
            ''' </summary>
            Private Const TWIPS_PER_PIXEL As Integer = 15

            Private Const REMOVE_ON_REBOOT As String = "Removed on reboot"

#Region "EzImage Function Calls"

            ''' <summary>
            ''' Maps readable names to the library's exported names through EntryPoint. Enum
            ''' arguments go across as plain integers.
            ''' </summary>
            Private Class Interop
                <DllImport("EzImage.dll", EntryPoint:="SetStorageDevicesData")> _
                Public Shared Function InitializeDiskDrives() As Integer
                    ' This routine should be called at the start of the program, 
                    ' essentially provides the initial information on the resources needed.
                End Function

                <DllImport("EzImage.dll", EntryPoint:="GetStorageDevicesInfoLength")> _
                Public Shared Function GetDiskInformationLength(ByVal device As Integer) As Integer
                    '   Purpose:
                    '
                    '       Provided to get the required buffer length of memory need for the returned data
                    '
                    '   Variables:
                    '
                    '  Device      :  Device indexed at zero ( 0 )
                End Function
                ''' <summary>
                ''' Callers pass the shared _Buffer. Byte 2 is read as the device number, byte 3 as
                ''' the bus code, and bytes 6 and 7 as flags; the rest is read at offsets from
                ''' GetDeviceMemberOffset.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="GetDeviceInformation")> _
                Public Shared Function GetDiskInformation(ByVal disk As Integer, ByVal buffer As Byte()) As Integer
                    '   Purpose:
                    '
                    '       Fills the buffer with the device information of the disk
                End Function
                ''' <summary>
                ''' Callers pass a 33-byte array and use only byte 0, the first letter.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="GetDiskDriveLetters")> _
                Public Shared Function GetDiskDriveLetters(ByVal diskIndex As Integer, ByVal drives As Byte()) As Integer
                    '   Purpose:
                    '
                    '       Returns the drive letters that have been assigned to the volumes of the disk at the
                    '       diskIndex location, into a 33 byte character array passed to the routine
                End Function
                ''' <summary>
                ''' The member number is the DeviceInfo ordinal, such as 9 for ProductID. Every
                ''' caller subtracts 4 from the result before indexing _Buffer, so a returned value
                ''' of 40 reads from _Buffer(36).
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="GetDeviceMemberOffset")> _
                Public Shared Function GetDeviceMemberOffset(ByVal member As Integer) As Integer
                    '   Purpose:
                    '
                    '           This routine returns the byte offset value for the member requested,
                    '           the offset is for the device information buffer.
                    '
                    '   Variables:
                    '       member      =  zero based integer value of the DeviceInfo member
                End Function
                ''' <summary>
                ''' Returns a block count, which BuildDiskInfoTable multiplies by 512 to get bytes.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="Get_DeviceCapacity")> _
                Public Shared Function [GetDiskCapacity](ByVal device As Byte) As ULong
                    '   Purpose:
                    '
                    '           Used to get the capacity of device 
                    '
                    '   Variables:
                    '       Device = Device index of the disk
                End Function
                <DllImport("EzImage.dll", EntryPoint:="SetDeviceLayOut")> _
                Public Shared Function SetDiskLayout(ByVal device As Byte) As Integer
                    '   Purpose:
                    '
                    '           Set the device layout, this is a layout table defined for each and every
                    '           disk on the system.
                    '
                    '   Variables:
                    '       Device = Device index of the disk offset indexed at 0
                End Function
                ''' <summary>
                ''' BuildDiskLayout reads byte 0 as the letter and byte 1 as the type code. Bytes 4
                ''' to 7 are the CanCreate, CanExpand, CanMove and extended-partition flags, where 1
                ''' means set.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="GetVolumesDataInfo")> _
                Public Shared Function GetVolumeInfo(ByVal device As Byte, ByVal volume As Byte, ByVal layoutBuffer As Byte()) As Integer
                    '   Purpose:
                    '
                    '           Returns the information of a volume of the disk.
                    '
                    '           Returned information is given in this order
                    '           0\ assigned drive letter, A - Z
                    '           1\ system type
                    '           4\ CanCreate
                    '           5\ CanExpand
                    '           6\ CanMove
                    '           7\ InExtendedPatition
                    '
                    '   Variables:
                    '   BYTE Device ( zero based offset value )
                    '
                    '   BYTE Volume ( zero based offset value )
                    '
                    '   LPBYTE LayOutBuffer
                End Function
                ''' <summary>
                ''' MigrateDisk passes 0 for both duplicationType and copyPercent.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="DuplicateDiskData")> _
                Public Shared Function DuplicateDiskData(ByVal callback As MigrateDataCallback, _
                                            ByVal source As Byte, _
                                            ByVal destination As Byte, _
                                            ByVal duplicationType As Byte, _
                                            ByVal copyPercent As Byte) As Integer
                    '   Purpose:
                    '
                    '           Handles the duplication process of copying data from one disk to another
                    '
                    '   Variables:
                    '
                    '           BYTE duplicationType; > How the disk's data is copied
                    '
                    '           BYTE copyPercent; > for future options
                End Function

                ''' <summary>
                ''' RemoveDisk calls this first, then CloseAllSignatureHandles.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="CloseAllHandles")> _
                Public Shared Function CloseAllHandles() As Integer
                    '   Purpose:
                    '
                    '           Used to close all of the open handles, to all of the physical disks avaliable to
                    '           the system.
                End Function

                <DllImport("EzImage.dll", EntryPoint:="CloseAllSignaturesHandles")> _
                Public Shared Function CloseAllSignatureHandles() As Integer
                    '   Purpose:
                    '           Used to close all of the open signature handles to the physical disks avaliable to
                    '           the system.
                End Function

                <DllImport("EzImage.dll", EntryPoint:="DisMountDevice")> _
                Public Shared Function DismountDevice(ByVal device As Byte) As Integer
                    '   Purpose:
                    '
                    '           Dismounts the device, it should be dismounted before a duplicating sequence.
                End Function

                ''' <summary>
                ''' BuildDiskLayout uses this only for the layout width, which is then converted
                ''' from twips to pixels.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="GetDiskVolumeData")> _
                Public Shared Function GetDiskVolumeData(ByVal device As Byte, ByVal volume As Byte, ByVal dataType As VolumeDataType) As ULong
                    '   Purpose: Gets the specified data type for the volume of the disk.
                    '
                    '   Variables:
                    '               Device - The device index of the disk.
                    '               Volume - The volume index of the device index.
                    '               dataType - The data type to be retrieved of the device and volume.
                End Function

                ''' <summary>
                ''' Takes the first byte of the layout buffer filled by SetDeviceLayOut_B, so the
                ''' library reads that array in place. dataType goes across as the VolumeDataType
                ''' ordinal, for example 4 for Size.
                ''' </summary>
                <DllImport("EzImage", CharSet:=CharSet.Ansi)> _
                Public Shared Function GetDiskVolumeData_A(ByRef DeviceLayOut As Byte, ByVal Volume As Byte, ByVal DataType As VolumeDataType) As ULong
                    '   Purpose: Gets the specified data type for the volume of the device layout.
                    '
                    '   Variables:
                    '               DeviceLayOut - Structure passed in
                    '               Volume - The volume index of the device index.
                    '               dataType - The data type to be retrieved of the device and volume.
                End Function

                ''' <summary>
                ''' BuildDiskLayout reads byte 0 of the filled buffer as the number of volumes on
                ''' the device.
                ''' </summary>
                <DllImport("EzImage", CharSet:=CharSet.Ansi)> _
                Public Shared Function SetDeviceLayOut_B(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef DeviceName As String, ByRef DeviceLayOut As Byte, ByVal Length As UInteger) As Integer
                    '   Purpose: Fills the device layout buffer of the named device.
                    '
                    '   Variables:
                    '               DeviceName - The device name.
                    '               DeviceLayOut - Buffer passed in
                    '               Length - Size of data buffer
                End Function

                ''' <summary>
                ''' Temporary-layout counterpart of GetVolumeInfo, with the same byte positions.
                ''' BuildTempDiskLayout uses it.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="Get_VolumesDataInfo")> _
                Public Shared Function GetIntermediateVolumeInfo(ByVal device As Byte, ByVal volume As Byte, _
                                                            ByVal buffer As Byte()) As Integer
                End Function

                <DllImport("EzImage.dll", EntryPoint:="GetExtraSizeValue")> _
                Public Shared Function GetVolumeSizeFromPercent(ByVal device As Byte, ByVal volume As Byte, ByVal percent As Byte) As Long
                    '   Purpose:
                    '
                    '       Returns the new size of the volume.
                    '
                    '   Variables:
                    '       device      = Device number of the disk.
                    '       volume      = Volume to change the size value of
                    '       percent     = New size in percent
                End Function
                ''' <summary>
                ''' Same as GetVolumeSizeFromPercent but reads the temporary layout; the isTempDisk
                ''' argument selects it.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="Get_ExtraSizeValue")> _
                Public Shared Function GetVolumeSizeFromPercentForTempDisk(ByVal device As Byte, ByVal volume As Byte, ByVal percent As Byte) As Long
                End Function


                ''' <summary>
                ''' Its result is the unit count of the new layout, which RearrangeVolumeLayout
                ''' passes to GetTempDisk. The percent argument is passed as dropPosition.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="MovePartition_LayOut")> _
                Public Shared Function RearrangeVolumeLayout(ByVal device As Byte, ByVal sourceVolumeID As Byte, ByVal targetVolumeID As Byte, ByVal dropPosition As Byte) As Integer
                End Function


                ''' <summary>
                ''' Reads values from the temporary layout. BuildDiskLayout also uses it for the
                ''' extended-partition size.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="Get_DiskVolumeData")> _
                Public Shared Function GetIntermediateDiskVolumeData(ByVal device As Byte, ByVal volume As Byte, ByVal dataType As VolumeDataType) As ULong
                End Function

                ''' <summary>
                ''' Gives the position of the moved volume in the temporary layout, which
                ''' RearrangeVolumeLayout stores as the operation's Volume.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="Get_NewVolumeIndex")> _
                Public Shared Function GetTempVolumeIndex() As Byte
                    'BYTE Get_NewVolumeIndex( void );
                End Function

                ''' <summary>
                ''' MoveVolume supplies a 33-byte command buffer and a 1025-byte scratch buffer.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="Partition_Tools")> _
                Public Shared Function RunPartitionTools(ByVal commandBuffer As Byte(), ByVal callback As MoveVolumeCallback, ByVal buffer As Byte()) As Integer
                    'INT Partition_Tools(BYTE* cMd, PARTITIONCALLBACK cb, BYTE* buf)
                End Function

                ''' <summary>
                ''' Fills the 51-byte buffer that GetVersionInformation parses.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="GetEzImageComponentsVerstion")> _
                Public Shared Function GetEzImageVersions(ByVal buffer As Byte()) As Integer
                    'INT GetEzImageComponentsVerstion( BYTE* Buffer );
                End Function

                <DllImport("EzImage.dll", EntryPoint:="CancelBackup_Restore")> _
                Public Shared Function CancelCurrentOperation() As Integer
                    'INT CancelBackup_Restore()
                End Function

                ''' <summary>
                ''' GetDebugBuffer uses the return value as the size for the next call and stops
                ''' when it is 0 or less.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="DumpDebugData")> _
                Public Shared Function GetDebugBuffer(ByVal buffer As Byte(), ByVal bufferSize As UInteger) As Integer
                    'INT DumpDebugData( BYTE* Buf );
                End Function

                ''' <summary>
                ''' LPStr marshals the path as a null-terminated ANSI string.
                ''' </summary>
                <DllImport("EzImage.dll", EntryPoint:="SimulateUserData")> _
                Public Shared Function EnableDiskSimulation(<MarshalAs(UnmanagedType.LPStr)> ByVal debugBufferFile As String, ByVal enabled As Byte) As Integer
                    'INT SimulateUserData( CHAR* p, BYTE enabled );
                End Function
            End Class

#End Region

#Region "EzImage - COllectors"

            ''' <summary>
            ''' 32769 bytes shared by all parsing. GetDiskInformation and GetTempDisk fill it for
            ''' one disk, and BuildDiskInfoTable or BuildTempDiskInfoTable reads it right after.
            ''' </summary>
            Private Shared _Buffer(32768) As Byte

            ''' <summary>
            ''' Initializes the library, then for each reported device fills _Buffer, creates a Disk
            ''' in the same slot and parses it with BuildDiskInfoTable. Any exception is shown in a
            ''' message box, and the method then returns Nothing instead of the partly built record.
            ''' DiskInformation holds nine slots, indexes 0 to 8.
            ''' </summary>
            Friend Shared Function GetDiskInformation() As DiskInformation
                '   Purpose:
                '
                '           This routine is used to get and setup the information
                '           about the disks of the system.
                Dim diskInfo As New DiskInformation
                Dim rVal As DiskInformation
                With diskInfo
                    Dim device As Integer

                    Try
                        Dim InfoLength As Integer
                        ' The initializer's return value is taken as the device count. A count of
                        ' 0 skips the loop and returns an empty record.
                        .TotalDevices = Interop.InitializeDiskDrives()

                        For index As Integer = 1 To .TotalDevices
                            'Reads the disk info and whether they're bootable
                            InfoLength = Interop.GetDiskInformationLength(index - 1)
                            Interop.GetDiskInformation(index - 1, _Buffer)
                            ' Byte 2 of the filled buffer is the device number the library
                            ' assigns, kept as DiskID. DiskIndex is the enumeration position.
                            device = CInt(_Buffer(2))

                            .Disks(index - 1) = New Disk
                            .Disks(index - 1).DiskID = CType(device, Byte)
                            .Disks(index - 1).DiskIndex = CType(index - 1, Byte)

                            ' The argument order is device number, then position. Inside
                            ' BuildDiskInfoTable, the parameter named index holds the device
                            ' number and the parameter named device holds the slot position.
                            BuildDiskInfoTable(diskInfo, device, index - 1)
                        Next
                        rVal = diskInfo
                    Catch ex As Exception
                        MsgBox("aaa->" & ex.Message)
                    End Try


                End With
                Return rVal
            End Function

            Friend Sub StartEzMigrationLog()

            End Sub

            ''' <summary>
            ''' Runs a full enumeration and returns one slot.
            ''' </summary>
            Friend Shared Function GetDiskInformation(ByVal diskIndex As Integer) As Disk
                Dim diskInfo As DiskInformation = GetDiskInformation()
                Return diskInfo.Disks(diskIndex)
            End Function

            ''' <summary>
            ''' Copies the source disk to the destination with duplicationType 0 and copyPercent 0;
            ''' progress reaches callback.
            ''' </summary>
            Friend Shared Function MigrateDisk(ByVal source As Byte, _
                                               ByVal destination As Byte, _
                                               ByVal callback As MigrateDataCallback) As Integer
                '   Purpose:
                '
                '           Used to initiaze the process of duplicating the data of the disk.
                Return Interop.DuplicateDiskData(callback, source, destination, 0, 0)

            End Function


            ''' <summary>
            ''' Closes the library's disk handles and then its signature handles.
            ''' </summary>
            Friend Shared Function RemoveDisk(ByVal diskIndex As Byte, ByVal diskGUID As String) As Boolean
                '   Purpose:
                '
                '       Closes all the disk handles held in the EzImage.dll.

                Interop.CloseAllHandles()
                Interop.CloseAllSignatureHandles()

            End Function


            Friend Shared Function [GetVolumeSizeFromPercent](ByVal diskIndex As Byte, ByVal volume As Byte, ByVal percent As Byte, ByVal isTempDisk As Boolean) As Long
                '   Purpose:
                '
                '       Calls the funtion within EzImage.dll to get the size of the volume,
                '       handles the temp disk and the source disk.
                If (isTempDisk) Then
                    Return Interop.GetVolumeSizeFromPercentForTempDisk(diskIndex, volume, percent)
                Else
                    Return Interop.GetVolumeSizeFromPercent(diskIndex, volume, percent)
                End If

            End Function

            ''' <summary>
            ''' Has the library build a temporary layout, collects the MoveVolume command data from
            ''' it, and loads that layout into disk through GetTempDisk. The reads of the temporary
            ''' layout come after the rearrange call because they read the layout it has just
            ''' produced.
            ''' </summary>
            Friend Shared Function [RearrangeVolumeLayout](ByVal diskIndex As Byte, _
                                                           ByVal sourceVolumeID As Byte, _
                                                           ByVal targetVolumeID As Byte, _
                                                           ByVal percent As Byte, _
                                                           ByRef disk As Disk) As MoveVolumeOperation
                '   Purpose:
                '
                '   This is called before the MoveVolume routine to set up the move of the disk volume,
                '   the new layout is kept in the temp disk.
                '
                '   Returns MoveVolumeOperation.

                Dim moveData As New MoveVolumeOperation
                Dim resultCode As Integer ' the number of units of the new layout

                resultCode = Interop.RearrangeVolumeLayout(diskIndex, sourceVolumeID, targetVolumeID, percent)

                moveData.Volume = Interop.GetTempVolumeIndex()
                moveData.Application = 1 'Backup.
                moveData.Device = diskIndex
                moveData.Partition = sourceVolumeID
                moveData.CommandCode = EzImageCommands.MoveVolume

                ' NewLBALocation is the moved volume's starting LBA in the temporary layout, read
                ' at its new index.
                moveData.NewLBALocation = CLng(Interop.GetIntermediateDiskVolumeData(diskIndex, moveData.Volume, VolumeDataType.StartLba))

                disk = GetTempDisk(diskIndex, resultCode)

                Return moveData

            End Function

            ''' <summary>
            ''' Packs the operation into the first six bytes of a 33-byte command buffer: volume,
            ''' device, partition, command code, a zero byte, then application. For Volume 2, Device
            ''' 1 and Partition 3, the buffer starts 2, 1, 3, 5, 0, 1 and the rest stays zero.
            ''' </summary>
            Friend Shared Function MoveVolume(ByVal operation As MoveVolumeOperation, ByVal callback As MoveVolumeCallback) As Integer

                '   Purpose:
                '
                '           This routine sets up the command buffer for the move volume operation
                '           and runs the partition tools.
                Dim dummyBuffer(1024) As Byte
                Dim commandBuffer(32) As Byte

                commandBuffer(0) = operation.Volume
                commandBuffer(1) = operation.Device
                commandBuffer(2) = operation.Partition
                commandBuffer(3) = operation.CommandCode
                commandBuffer(4) = 0
                commandBuffer(5) = operation.Application

                Return Interop.RunPartitionTools(commandBuffer, callback, dummyBuffer)


            End Function

            Friend Shared Function GetVersionBuffer() As Byte()
                Dim buffer(50) As Byte

                Interop.GetEzImageVersions(buffer)

                Return buffer

            End Function

            Friend Shared Sub CancelCurrentOperation()
                Interop.CancelCurrentOperation()
            End Sub

            ''' <summary>
            ''' Grows the buffer until the library is satisfied. It starts at 1024 bytes, and each
            ''' call's return value becomes the next size. If the first call returns 4096 and the
            ''' second 0, the result is a 4096-byte array. If the first call returns 0, the
            ''' 1024-byte array comes back.
            ''' </summary>
            Friend Shared Function GetDebugBuffer() As Byte()
                Dim result As Byte()
                Dim bufferSize As Integer = 1024
                While bufferSize > 0
                    result = New Byte(bufferSize - 1) {}
                    bufferSize = Interop.GetDebugBuffer(result, CType(result.Length, UInteger))
                End While
                Return result
            End Function

            Friend Shared Sub EnableDiskSimulation(ByVal debugBufferFile As String)
                Interop.EnableDiskSimulation(debugBufferFile, 165)
            End Sub

#End Region

#Region "Ezimage -geting temp disk data "

            ''' <summary>
            ''' Loads one disk's temporary layout. It refills _Buffer for that disk, creates a fresh
            ''' Disk in its slot, and parses it with BuildTempDiskInfoTable, which also applies the
            ''' unit count given here. diskIndex must be 0 to 8.
            ''' </summary>
            Private Shared Function GetTempDisk(ByVal diskIndex As Integer, ByVal units As Integer) As Disk
                Dim diskInfo As New DiskInformation
                Dim infoLength As Integer
                Dim device As Integer

                diskInfo.Disks(diskIndex) = New Disk
                diskInfo.Disks(diskIndex).DiskLayout.Units = units

                'Reads the disk info and whether they're bootable
                infoLength = Interop.GetDiskInformationLength(diskIndex)
                Interop.GetDiskInformation(diskIndex, _Buffer)
                device = CInt(_Buffer(2))

                diskInfo.Disks(diskIndex) = New Disk
                diskInfo.Disks(diskIndex).DiskID = CType(device, Byte)
                diskInfo.Disks(diskIndex).DiskIndex = CType(diskIndex, Byte)

                ' Same argument order as in GetDiskInformation: device number first, slot position
                ' second.
                BuildTempDiskInfoTable(diskInfo, device, CType(diskIndex, Byte), units)

                Return diskInfo.Disks(diskIndex)
            End Function

            ''' <summary>
            ''' Parses the disk record in _Buffer into the Disk at slot device, then adds the GUID,
            ''' device path, swap flag and volume layout. Here index is the library's device number
            ''' and device is the slot position. Native calls that take a disk number use the slot
            ''' position, except GetDiskDriveLetters, which gets the device number.
            ''' </summary>
            Private Shared Sub BuildDiskInfoTable(ByRef diskInfo As DiskInformation, ByVal index As Integer, ByVal device As Byte)

                Dim driveLetters As Byte() = New Byte(32) {}
                Dim GUIDBuffer As Byte() = New Byte(512) {}
                Dim GUIDString As String = ""
                Dim DevicePath As String

                ' Member offsets come from the library, less 4, so changing where a field sits in
                ' the native record needs no change here.
                diskInfo.Disks(device).DiskType = _Buffer(Interop.GetDeviceMemberOffset(DeviceInfo.DeviceType) - 4)
                ' Byte 3 of the buffer is the bus code. Codes with no entry give an empty string.
                diskInfo.Disks(device).BusType = GetBusTypeString(_Buffer(3))

                'The partitions query here and set the device name string with drive letters
                Interop.GetDiskDriveLetters(index, driveLetters)
                ' Only the first letter byte is used, and a zero byte means the disk has no
                ' letter. A letter of C gives C:.
                If driveLetters(0) <> Nothing Then
                    diskInfo.Disks(device).DriveLetter &= Convert.ToChar(driveLetters(0)) & ":"
                End If

                If diskInfo.Disks(device).DriveLetter = String.Empty Then
                    diskInfo.Disks(device).NameStartingPosition = 1
                Else
                    diskInfo.Disks(device).NameStartingPosition = 4
                End If

                'The volumes attribute, # of partitions query here and set the total partitions in the device
                diskInfo.Disks(device).TotalPartitions = _Buffer(Interop.GetDeviceMemberOffset(DeviceInfo.TotalPartitions) - 4)

                'The volume system identity query here and set the volume's SystemID
                Dim offset As Integer = Interop.GetDeviceMemberOffset(DeviceInfo.PartitionID) - 4
                ' The four bytes are read from highest to lowest address, each as two hex digits.
                ' For example, 0A 00 B1 2C at offset..offset+3 gives "2CB1000A".
                diskInfo.Disks(device).PartitionID = _Buffer(offset + 3).ToString("X2") & _
                                                     _Buffer(offset + 2).ToString("X2") & _
                                                     _Buffer(offset + 1).ToString("X2") & _
                                                     _Buffer(offset).ToString("X2")

                'The physical disk's product identifier query here and set the device's
                'ProductID (i.e "QUANTUM - FIREBALL lct04 15" - 4.0 GB)
                offset = Interop.GetDeviceMemberOffset(DeviceInfo.ProductID) - 4
                ' Reads 40 bytes and skips zero bytes rather than stopping at them, so text after
                ' a zero gap is still appended.
                For i As Integer = 1 To 40
                    If _Buffer(offset + (i - 1)) <> Nothing Then
                        diskInfo.Disks(device).ProductID &= Convert.ToChar(_Buffer(offset + (i - 1)))
                    End If
                Next

                ' The bus type is appended after a space. An unknown bus leaves a trailing space.
                diskInfo.Disks(device).ProductID &= " " & diskInfo.Disks(device).BusType

                offset = Interop.GetDeviceMemberOffset(DeviceInfo.VendorID) - 4
                For i As Integer = 1 To 40
                    If _Buffer(offset + (i - 1)) <> Nothing Then
                        diskInfo.Disks(device).VendorID &= Convert.ToChar(_Buffer(offset + (i - 1)))
                    End If
                Next

                'Populate the disks capacity information
                ' the maximum address on the disk
                diskInfo.Disks(device).MaxBlocksPerDisk = Interop.GetDiskCapacity(device)
                ' the maximum bytes per disk == the maximum address * sector size, default to 512
                diskInfo.Disks(device).TotalBytesPerDisk = Convert.ToUInt64(diskInfo.Disks(device).MaxBlocksPerDisk * 512)
                ' the CapacityGB value is rounded to nearest GB, but only for drives with 1GB or greater
                If diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000 / 1000 < 1 Then
                    ' Disks under 10^9 bytes show 0 GB. For example, 1000000 blocks are 512000000
                    ' bytes, so CapacityGB is 0 and CapacityMB is 512.
                    diskInfo.Disks(device).CapacityGB = 0
                Else
                    ' A disk of 976773168 blocks holds 500107862016 bytes, so CapacityGB rounds to
                    ' 500 and CapacityMB to 500108. CLng rounds halves to the even number.
                    diskInfo.Disks(device).CapacityGB = CLng(diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000 / 1000)
                End If
                ' the CapacityMB value is rounded to nearest MB
                diskInfo.Disks(device).CapacityMB = CLng(diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000)

                'The physical disk's serial identifier, here the serial number is queried  and set as the device's
                'SerialID
                offset = Interop.GetDeviceMemberOffset(DeviceInfo.SerialID) - 4
                ' Serial text is 20 bytes long, again skipping zero bytes.
                For i As Integer = 1 To 20
                    If _Buffer(offset + (i - 1)) <> Nothing Then
                        diskInfo.Disks(device).SerialID &= Convert.ToChar(_Buffer(offset + (i - 1)))
                    End If
                Next


                ' An empty vendor becomes a single space.
                If diskInfo.Disks(device).VendorID = String.Empty Then
                    diskInfo.Disks(device).VendorID = " "
                End If

                ' Comparing with Nothing tests for 0, so disks below 1 GB get their size in MB,
                ' for example (512 MB).
                If diskInfo.Disks(device).CapacityGB <> Nothing Then
                    diskInfo.Disks(device).ProductID &= " (" & diskInfo.Disks(device).CapacityGB & " GB)"
                Else
                    diskInfo.Disks(device).ProductID &= " (" & diskInfo.Disks(device).CapacityMB & " MB)"
                End If

                offset = Interop.GetDeviceMemberOffset(DeviceInfo.BootSector) - 4

                ' Only a value of 1 marks the boot sector valid.
                If _Buffer(offset) = 1 Then
                    diskInfo.Disks(device).IsBootSectorValid = True
                Else
                    diskInfo.Disks(device).IsBootSectorValid = False
                End If

                ' The flags at bytes 6 and 7 are only ever set to True here, and a new Disk starts
                ' with both False.
                If _Buffer(6) = 1 Then
                    diskInfo.Disks(device).IsRemovable = True
                End If

                If _Buffer(7) = 1 Then
                    diskInfo.Disks(device).IsZBackup = True
                End If

                ' The GUID is read up to the first zero byte. The same 513-byte array is then
                ' reused for the device path.
                GetDeviceGuid(device, GUIDBuffer(0))
                Dim position As Integer = 0
                While GUIDBuffer(position) <> Nothing
                    GUIDString += Convert.ToChar(GUIDBuffer(position))
                    position += 1
                End While

                diskInfo.Disks(device).GUID = GUIDString
                DevicePath = ""
                GetDevicePath(device, GUIDBuffer(0))
                position = 0
                While GUIDBuffer(position) <> Nothing
                    DevicePath += Convert.ToChar(GUIDBuffer(position))
                    position += 1
                End While

                diskInfo.Disks(device).DevicePath = DevicePath
                diskInfo.Disks(device).SwapDevice = SOLROTIA.DataType.GlobalFunctions.IsThatEzBackupSwap(DevicePath)

                ' volume spects
                BuildDiskLayout(diskInfo, device)

            End Sub
            ''' <summary>
            ''' Works like BuildDiskInfoTable but for the temporary layout. It skips DiskType, GUID,
            ''' device path and swap flag, trims trailing spaces from the product text before the
            ''' bus type, and builds the layout from the intermediate calls with the unit count
            ''' passed in.
            ''' </summary>
            Private Shared Sub BuildTempDiskInfoTable(ByRef diskInfo As DiskInformation, ByVal index As Integer, ByVal device As Byte, ByVal units As Integer)
                Dim driveLetters As Byte() = New Byte(32) {}

                diskInfo.Disks(device).BusType = GetBusTypeString(_Buffer(3))

                'The partitions query here and set the device name string with drive letters
                Interop.GetDiskDriveLetters(index, driveLetters)
                If driveLetters(0) <> Nothing Then
                    diskInfo.Disks(device).DriveLetter &= Convert.ToChar(driveLetters(0)) & ":"
                End If

                If diskInfo.Disks(device).DriveLetter = String.Empty Then
                    diskInfo.Disks(device).NameStartingPosition = 1
                Else
                    diskInfo.Disks(device).NameStartingPosition = 4
                End If

                'The volumes attribute, # of partitions query here and set the total partitions in the device
                diskInfo.Disks(device).TotalPartitions = _Buffer(Interop.GetDeviceMemberOffset(DeviceInfo.TotalPartitions) - 4)

                'The volume system identity query here and set the volume's SystemID
                Dim offset As Integer = Interop.GetDeviceMemberOffset(DeviceInfo.PartitionID) - 4
                diskInfo.Disks(device).PartitionID = _Buffer(offset + 3).ToString("X2") & _
                                                     _Buffer(offset + 2).ToString("X2") & _
                                                     _Buffer(offset + 1).ToString("X2") & _
                                                     _Buffer(offset).ToString("X2")


                'The physical disk's product identifier query here and set the device's
                'ProductID (i.e "QUANTUM - FIREBALL lct04 15" - 4.0 GB)
                offset = Interop.GetDeviceMemberOffset(DeviceInfo.ProductID) - 4
                For i As Integer = 1 To 40
                    If _Buffer(offset + (i - 1)) <> Nothing Then
                        diskInfo.Disks(device).ProductID &= Convert.ToChar(_Buffer(offset + (i - 1)))
                    End If
                Next

                ' Trailing spaces are trimmed before the bus type is appended, unlike in
                ' BuildDiskInfoTable.
                diskInfo.Disks(device).ProductID = diskInfo.Disks(device).ProductID.TrimEnd(" ".ToCharArray()) & " " & diskInfo.Disks(device).BusType

                offset = Interop.GetDeviceMemberOffset(DeviceInfo.VendorID) - 4
                For i As Integer = 1 To 40
                    If _Buffer(offset + (i - 1)) <> Nothing Then
                        diskInfo.Disks(device).VendorID &= Convert.ToChar(_Buffer(offset + (i - 1)))
                    End If
                Next

                'Populate the disks capacity information
                ' the maximum address on the disk
                diskInfo.Disks(device).MaxBlocksPerDisk = Interop.GetDiskCapacity(device)
                ' the maximum bytes per disk == the maximum address * sector size, default to 512
                diskInfo.Disks(device).TotalBytesPerDisk = Convert.ToUInt64(diskInfo.Disks(device).MaxBlocksPerDisk * 512)
                ' the CapacityGB value is rounded to nearest GB, but only for drives with 1GB or greater
                If diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000 / 1000 < 1 Then
                    diskInfo.Disks(device).CapacityGB = 0
                Else
                    diskInfo.Disks(device).CapacityGB = CLng(diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000 / 1000)
                End If
                ' the CapacityMB value is rounded to nearest MB
                diskInfo.Disks(device).CapacityMB = CLng(diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000)


                'The physical disk's serial identifier, here the serial number is queried  and set as the device's
                'SerialID
                offset = Interop.GetDeviceMemberOffset(DeviceInfo.SerialID) - 4
                For i As Integer = 1 To 20
                    If _Buffer(offset + (i - 1)) <> Nothing Then
                        diskInfo.Disks(device).SerialID &= Convert.ToChar(_Buffer(offset + (i - 1)))
                    End If
                Next

                If diskInfo.Disks(device).VendorID = String.Empty Then
                    diskInfo.Disks(device).VendorID = " "
                End If

                If diskInfo.Disks(device).CapacityGB <> Nothing Then
                    diskInfo.Disks(device).ProductID &= " (" & diskInfo.Disks(device).CapacityGB & " GB)"
                Else
                    diskInfo.Disks(device).ProductID &= " (" & diskInfo.Disks(device).CapacityMB & " MB)"
                End If

                offset = Interop.GetDeviceMemberOffset(DeviceInfo.BootSector) - 4
                If _Buffer(offset) = 1 Then
                    diskInfo.Disks(device).IsBootSectorValid = True
                Else
                    diskInfo.Disks(device).IsBootSectorValid = False
                End If


                If _Buffer(6) = 1 Then
                    diskInfo.Disks(device).IsRemovable = True
                End If

                If _Buffer(7) = 1 Then
                    diskInfo.Disks(device).IsZBackup = True
                End If

                BuildTempDiskLayout(diskInfo, device, units)

            End Sub
            ''' <summary>
            ''' Maps BusType codes to display text. Unknown and any unlisted code give an empty
            ''' string.
            ''' </summary>
            Private Shared Function GetBusTypeString(ByVal busTypeCode As Byte) As String
                Select Case busTypeCode
                    Case BusType.Unknown
                        Return String.Empty

                    Case BusType.SCSI
                        Return "SCSI"

                    Case BusType.ATAPI
                        Return "ATAPI"

                    Case BusType.ATA
                        Return "ATA"

                    Case BusType.IEEE1394
                        Return "IEEE 1394"

                    Case BusType.SSA
                        Return "SSA"

                    Case BusType.Fiber
                        Return "FIBER"

                    Case BusType.USB
                        Return "USB"

                    Case BusType.RAID
                        Return "RAID"

                    Case Else
                        Return String.Empty
                End Select

            End Function

            Private Shared Function GetFreeBytesOnDisk(ByRef diskInfo As DiskInformation, ByVal disk As Integer, ByVal drive As String) As Long

                Dim freeBytesAvailable As ULong
                Dim totalNumberOfBytes As ULong
                Dim totalNumberOfFreeBytes As ULong

                diskInfo.Disks(disk).TotalDiskFreeSpace = totalNumberOfFreeBytes
                diskInfo.Disks(disk).TotalDiskCapacity = totalNumberOfBytes
                diskInfo.Disks(disk).DiskCapacityGB = CType(totalNumberOfBytes / 1024 / 1024 / 1024, ULong)
                diskInfo.Disks(disk).TotalFreeSpace = freeBytesAvailable

                Return GetFreeBytesOnDisk

            End Function

            ''' <summary>
            ''' Loads the device layout by path into a 16385-byte buffer and takes byte 0 as the
            ''' volume count. It then builds one DiskVolume per volume from the volume info bytes
            ''' and per-field queries. Sizes are in 512-byte sectors, so 209715200 sectors give
            ''' TotalSizeGB 100 and TotalSizeMB 102400.
            ''' </summary>
            Private Shared Sub BuildDiskLayout(ByRef diskInfo As DiskInformation, ByVal device As Byte)

                Dim volumeInfo As Byte() = New Byte(512) {}
                Dim SetDeviceInfo As Byte() = New Byte(16384) {}
                Dim volumes As Integer = 0
                Try
                    ' If this call throws, the buffer stays zeroed, so byte 0 gives no volumes and
                    ' the disk gets an empty layout.
                    Interop.SetDeviceLayOut_B(diskInfo.Disks(device).DevicePath, SetDeviceInfo(0), CUInt(volumeInfo.Length - 1))
                Catch ex As Exception
                    MsgBox("GetDeviceLayOut_A ->(1)" & ex.Message)
                End Try

                ' DeviceLayout has 27 volume slots, indexes 0 to 26.
                volumes = SetDeviceInfo(0)
                diskInfo.Disks(device).DiskLayout.Units = volumes

                For index As Integer = 1 To volumes

                    Interop.GetVolumeInfo(device, CType(index - 1, Byte), volumeInfo)
                    Dim volume As New DiskVolume

                    If volumeInfo(0) <> Nothing Then
                        ' Letters here end with a colon and backslash, for example C:\. The
                        ' system-volume checks below and in GetDisks expect this form.
                        volume.DriveLetter = Convert.ToChar(volumeInfo(0)) & ":\"
                    Else
                        volume.DriveLetter = String.Empty
                    End If

                    volume.SystemType = GetSystemTypeString(volumeInfo(1))
                    ' Each field is read from the in-memory layout buffer by passing its first
                    ' byte and the VolumeDataType ordinal.
                    volume.VolumeSize = Interop.GetDiskVolumeData_A(SetDeviceInfo(0), CType(index - 1, Byte), VolumeDataType.Size)
                    volume.offset = Interop.GetDiskVolumeData_A(SetDeviceInfo(0), CType(index - 1, Byte), VolumeDataType.OffsetLba)
                    volume.StartLBA = CLng(Interop.GetDiskVolumeData_A(SetDeviceInfo(0), CType(index - 1, Byte), VolumeDataType.StartLba))
                    volume.TotalClusters = Interop.GetDiskVolumeData_A(SetDeviceInfo(0), CType(index - 1, Byte), VolumeDataType.TotalClusters)
                    volume.TotalFreeSpace = Interop.GetDiskVolumeData_A(SetDeviceInfo(0), CType(index - 1, Byte), VolumeDataType.TotalFreeSpace)
                    volume.TotalUsedSpace = Interop.GetDiskVolumeData_A(SetDeviceInfo(0), CType(index - 1, Byte), VolumeDataType.TotalUsedSpace)
                    volume.SectorsPerCluster = Interop.GetDiskVolumeData_A(SetDeviceInfo(0), CType(index - 1, Byte), VolumeDataType.SectorsPerCluster)

                    ' number to represent the size of the volume
                    volume.TotalSizeGB = CULng(volume.VolumeSize / 1024 / 1024 / 2)
                    volume.TotalSizeMB = CULng(volume.VolumeSize / 1024 / 2)

                    'check can create
                    If volumeInfo(4) = 1 Then
                        volume.CanCreate = True
                    End If

                    'check can move, set to string for drive letter but don't allow system volume
                    If volumeInfo(6) = 1 AndAlso Not volume.DriveLetter.Equals(SYSTEM_VOLUME & "\") Then
                        ' Reached when flag byte 6 is 1 and the letter is not the system root.
                        ' With a system directory of C:\Windows\system32, SYSTEM_VOLUME is C:, so
                        ' C:\ is excluded.
                        volume.CanMove = True
                    End If

                    If volumeInfo(7) = 1 Then
                        volume.InExtendedPartition = True
                        ' The extended size comes from the temporary-layout call and is converted
                        ' from sectors to GB in the same way as the volume size.
                        volume.ExtendedVolumeSize = Interop.GetIntermediateDiskVolumeData(device, CType(index - 1, Byte), VolumeDataType.TotalExtendedSize)
                        volume.ExtendedVolumeSizeGB = CULng(volume.ExtendedVolumeSize / 1024 / 1024 / 2)

                    End If

                    ' The same system-root exclusion applies to expansion.
                    If volumeInfo(5) = 1 AndAlso Not volume.DriveLetter.Equals(SYSTEM_VOLUME & "\") Then
                        volume.CanExpand = True
                    End If

                    ' The layout width arrives in twips. At 15 twips per pixel, 1500 twips give
                    ' 100 pixels.
                    volume.Width = TwipsToPixels(Interop.GetDiskVolumeData(device, CType(index - 1, Byte), VolumeDataType.LayoutWidth))

                    Dim NewBuffer As Byte() = New Byte(512) {}
                    Dim DeviceName, SymbolicName As String

                    DeviceName = ""

                    ' The name is read only on success, up to the first zero byte; otherwise
                    ' DeviceName stays empty.
                    If GetVolumeDeviceName(device, CType(index - 1, Byte), NewBuffer(0), NewBuffer.Length) = EC.SUCCESS Then
                        Dim i As Integer = 0

                        While NewBuffer(i) <> Nothing
                            DeviceName &= Convert.ToChar(NewBuffer(i))
                            i += 1
                        End While
                    End If

                    volume.DeviceName = DeviceName

                    SymbolicName = ""
                    ' The buffer still holds the device name here, and a successful call writes
                    ' the symbolic name over it.
                    If GetVolumeSymbolicName(device, CType(index - 1, Byte), NewBuffer(0), NewBuffer.Length) = EC.SUCCESS Then
                        Dim i As Integer = 0

                        While NewBuffer(i) <> Nothing
                            SymbolicName &= Convert.ToChar(NewBuffer(i))
                            i += 1
                        End While
                    End If

                    volume.SymbolicName = SymbolicName

                    diskInfo.Disks(device).DiskLayout.Volumes(index - 1) = volume

                Next index
            End Sub

            ''' <summary>
            ''' Rebuilds volumes from the temporary layout for the given unit count. Letters are
            ''' bare, such as C. Only the type, size, start LBA, move, expand, extended and width
            ''' fields are filled.
            ''' </summary>
            Private Shared Sub BuildTempDiskLayout(ByRef diskInfo As DiskInformation, ByVal device As Byte, ByVal units As Integer)
                Dim volumeInfo As Byte() = New Byte(512) {}

                diskInfo.Disks(device).DiskLayout.Units = units

                For index As Integer = 1 To diskInfo.Disks(device).DiskLayout.Units
                    Interop.GetIntermediateVolumeInfo(device, CType(index - 1, Byte), volumeInfo)
                    Dim volume As New DiskVolume
                    If volumeInfo(0) <> Nothing Then
                        volume.DriveLetter = Convert.ToChar(volumeInfo(0))
                    Else
                        volume.DriveLetter = String.Empty
                    End If

                    volume.SystemType = GetSystemTypeString(volumeInfo(1))
                    volume.VolumeSize = Interop.GetIntermediateDiskVolumeData(device, CType(index - 1, Byte), VolumeDataType.Size)
                    volume.StartLBA = CLng(Interop.GetIntermediateDiskVolumeData(device, CType(index - 1, Byte), VolumeDataType.StartLba))

                    ' number to represent the size of the volume
                    volume.TotalSizeGB = CULng(volume.VolumeSize / 1024 / 1024 / 2)
                    volume.TotalSizeMB = CULng(volume.VolumeSize / 1024 / 2)

                    'check can move, set to string for drive letter but don't allow system volume
                    If volumeInfo(6) = 1 AndAlso Not (volume.DriveLetter & ":").Equals(SYSTEM_VOLUME) Then
                        ' Compares the letter plus a colon with SYSTEM_VOLUME, so C becomes C: and
                        ' matches. An empty letter gives a lone colon, which never matches.
                        volume.CanMove = True
                    End If

                    If volumeInfo(7) = 1 Then
                        volume.InExtendedPartition = True
                        volume.ExtendedVolumeSize = Interop.GetIntermediateDiskVolumeData(device, CType(index - 1, Byte), VolumeDataType.TotalExtendedSize)
                        volume.ExtendedVolumeSizeGB = CULng(volume.ExtendedVolumeSize / 1024 / 1024 / 2)
                    End If

                    'check can expand, set to string for drive letter but don't allow system volume
                    If volumeInfo(5) = 1 AndAlso Not (volume.DriveLetter & ":").Equals(SYSTEM_VOLUME) Then
                        volume.CanExpand = True
                    End If

                    ' Width comes from the temporary layout and is converted to pixels as in
                    ' BuildDiskLayout.
                    volume.Width = TwipsToPixels(Interop.GetIntermediateDiskVolumeData(device, CType(index - 1, Byte), VolumeDataType.LayoutWidth))

                    diskInfo.Disks(device).DiskLayout.Volumes(index - 1) = volume
                Next index
            End Sub

            ''' <summary>
            ''' Maps the partition type byte to display text. Four codes give FAT32 and two give
            ''' FAT16. The code 32 gives Unallocated, and the extended-partition codes fall through
            ''' to Unknown.
            ''' </summary>
            Private Shared Function GetSystemTypeString(ByVal systemType As Byte) As String

                Select Case systemType
                    Case PartitionsType._FAT12
                        Return "FAT12"

                    Case PartitionsType._FAT16
                        Return "FAT16"

                    Case PartitionsType._UnFormated
                        Return "Unformatted"

                    Case PartitionsType._FAT16_B
                        Return "FAT16"

                    Case PartitionsType.NTFS
                        Return "NTFS"

                    Case PartitionsType.FAT32
                        Return "FAT32"

                    Case PartitionsType._FAT32_A
                        Return "FAT32"

                    Case 219
                        Return "FAT32"

                    Case 222
                        Return "FAT32"

                    Case 32
                        ' GetDisks treats Unallocated entries as always creatable.
                        Return "Unallocated"

                    Case Else
                        Return "Unknown"

                End Select

            End Function

            Private Shared Sub GetDiskGUIDs(ByRef diskInfo As DiskInformation)
                Dim input As StreamReader
                Dim i As Integer = 0


                input = RunDevCon(DevConCommands.ListClass, "DiskDrive")

                input.ReadLine()
                While Not input.EndOfStream
                    Dim line As String
                    Dim GUID As String = "@"

                    line = input.ReadLine()

                    For j As Integer = 1 To line.Length
                        If Mid(line, j, 1) = ":" Then
                            Exit For
                        End If
                        If Mid(line, j, 1) = "&" Then
                            GUID &= "^"
                        End If

                        GUID &= Mid(line, j, 1)
                    Next j
                    diskInfo.Disks(i).GUID = GUID.Trim

                    i += 1
                End While

                input.Close()
            End Sub

#End Region

            ''' <summary>
            ''' Rounds to the nearest pixel, with halves going to the even integer.
            ''' </summary>
            Public Shared Function TwipsToPixels(ByVal twips As ULong) As Integer
                Return CInt(twips / TWIPS_PER_PIXEL)
            End Function

        End Class

#End Region

#Region "Enum"

        Private Enum DiskPartCommands
            ExtendVolume = 0
        End Enum

        ''' <summary>
        ''' Chooses the switch that RunDevCon puts before the parameter.
        ''' </summary>
        Private Enum DevConCommands
            ListClass = 0
            RemoveDevice = 1
            RescanDevices = 2

        End Enum

#End Region

#Region "Private Structures"

        ''' <summary>
        ''' Holds nine Disk slots, indexes 0 to 8. TotalDevices counts how many GetDiskInformation
        ''' filled.
        ''' </summary>
        Private Class DiskInformation
            '
            '   Name:       DiskInfo
            '
            '   Purpose:    This structure holds all global disk information available
            '               to the application.
            '
            Public TotalDevices As Integer
            Public Disks(8) As Disk

        End Class

        ''' <summary>
        ''' A class, so the Disk taken from a DiskInformation slot is the same object the builders
        ''' filled, not a copy. Each new Disk creates its own DeviceLayout.
        ''' </summary>
        Private Class Disk
            '
            '   Name:       DISK_INFO
            '
            '   Purpose:    This structured contains information retrieved from
            '               querying the disk as to it's parameters.

            Public [Type] As Byte                     ' device type
            Public BusType As String                  ' bus type
            Public MediaType As Byte                  ' media type
            Public IsBootSectorValid As Boolean       ' is boot sector valid for this volume
            Public IsRemovable As Boolean             ' is Removable
            Public IsZBackup As Boolean               ' Is Z_BackUp
            Public TotalPartitions As Byte            ' partitions
            Public DiskID As Byte                     ' Handle, not currently used
            Public DiskIndex As Byte                  ' Disk Index change
            Public DriveLetter As String              ' Typically the primary drive letter on this device
            Public Handle As Long                     ' One disk, one handle
            Public PartitionID As String              ' unique serial number
            Public ProductID As String                ' product serial number
            Public VendorID As String
            Public SerialID As String                 ' serial number
            Public NameStartingPosition As Byte       ' for the string that is built
            Public ProductRevision() As Byte = New Byte(2) {}
            Public MaxBlocksPerDisk As ULong
            Public TotalBytesPerDisk As ULong
            Public TotalVolumes As Integer            ' total number of Volumes on a Disk
            Public Volume() As VolumeInformation
            Public DiskLayout As New DeviceLayout
            Public ComboListIndex As Integer
            Public CapacityGB As Long
            Public CapacityMB As Long
            Public TotalDiskCapacity As ULong
            Public TotalDiskFreeSpace As ULong
            Public TotalFreeSpace As ULong
            Public DiskCapacityGB As ULong

            Public GUID As String                     ' Used for checking or our USB drives
            Public DiskType As Byte
            Public DevicePath As String
            Public SwapDevice As Boolean
        End Class


        Private Class VolumeInformation


            Public Number As Byte               ' Volume Number ( same convention as Device Numbers )
            Public DriveLetter As String          ' typically ends in a colon Ex: C:
            Public SystemType As String           ' System recognized format
        End Class


        ''' <summary>
        ''' Units is how many of the 27 Volumes slots are in use, counting from index 0.
        ''' </summary>
        Private Class DeviceLayout

            '
            '   Name:       DEVICE_LAYOUT
            '
            '   Purpose:    This structure holds the layout used by EzImage, this is disk specific
            '
            Public DeviceIndex As Byte
            Public Units As Integer
            Public Volumes(26) As DiskVolume           ' This is the list of volume's stored in EzImage for this object
        End Class

        ''' <summary>
        ''' VolumeSize and ExtendedVolumeSize are in 512-byte sectors. TotalSizeGB and TotalSizeMB
        ''' are derived from them, and Width is in pixels.
        ''' </summary>
        Private Class DiskVolume
            Public DriveLetter As String
            Public SystemType As String
            Public CanFormat As Boolean
            Public CanDelete As Boolean
            Public CanExpand As Boolean
            Public CanMove As Boolean
            Public CanCreate As Boolean
            Public InExtendedPartition As Boolean
            Public ExtendedVolumeSize As ULong
            Public ExtendedVolumeSizeGB As ULong
            Public Group As Byte
            Public VolumeSize As ULong
            Public Width As Integer
            Public StartLBA As Long
            Public RawLayout As String
            Public TotalSizeGB As ULong
            Public TotalSizeMB As ULong
            Public TotalUsedGB As ULong
            Public TotalFreeGB As ULong
            Public offset As ULong
            Public DeviceName As String
            Public SymbolicName As String
            Public DevicePath As String
            Public TotalClusters As ULong
            Public SectorsPerCluster As ULong
            Public TotalUsedSpace As ULong
            Public TotalFreeSpace As ULong
        End Class


#End Region

#Region "Private Enums"

        ' each new device is composed of one container group box
        Private Structure DiskGroupBox
            Public GroupBox As Infragistics.Win.Misc.UltraExpandableGroupBox
            Public Container As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
            Public DiskLayout As System.Windows.Forms.Panel
            Public DriveImage As Infragistics.Win.UltraWinEditors.UltraPictureBox
            Public OriginalLocation As System.Drawing.Point
        End Structure

        ''' <summary>
        ''' Ordinals passed to GetDeviceMemberOffset, so their order must match the library's member
        ''' numbering: DeviceType is 0, PartitionID 8, ProductID 9 and SerialID 11.
        ''' </summary>
        Private Enum DeviceInfo
            DeviceType
            BusType
            MediaType
            BootSector
            Removable
            ZBackup
            TotalPartitions
            Handle
            PartitionID
            ProductID
            VendorID
            SerialID
            ProductRevision
            Capacities
            ValidBootSector
            Partition1
            Partition2
            Partition3
            Partition4

        End Enum

#End Region

#Region "CallBacks"

        ''' <summary>
        ''' Passed to native code as a function pointer, so the delegate instance must stay
        ''' referenced for as long as the library may call it.
        ''' </summary>
        Public Delegate Sub MoveVolumeCallback(ByVal phase As Byte, ByVal volume As Byte, ByVal percent As Byte, ByVal counter As Integer)

        ''' <summary>
        ''' Progress callback for MigrateDisk, given the percent, the current partition and the
        ''' partition total.
        ''' </summary>
        Public Delegate Sub MigrateDataCallback(ByVal percent As Byte, ByVal partition As Byte, ByVal totalPartitions As Byte)

        Public Delegate Sub PratitionFunctionsCallback(ByVal percent As Byte)

#End Region

#Region "Public Enums"
        ''' <summary>
        ''' The codes are explicit, so declaration order does not matter. GetSystemTypeString
        ''' matches the layout's type byte against them, and EZ_CreatePartition sends them as
        ''' integers.
        ''' </summary>
        Public Enum PartitionsType
            _Reserved0 = 0  ' Uknown/reserved
            _FAT12 = 1  ' 12-bit FAT
            _Resreved1 = 2  ' Xenix file system
            _Reserved2 = 3
            _FAT16 = 4  ' 16-bit FAT
            _Extended = 5  ' Extended partition
            _UnFormated = 6 '
            NTFS = 7        ' OS/2 HPFS or NTFS
            _Resreved8 = 8  ' AIX-data --partition or QNX-1
            _Reserved9 = 9  ' AIX-boot --partition or QNX-2 or BOOT-Manager
            _Resreved10 = 10 ' OS/2-Boot or Coherent swap or OPUS bad blocks or Disk Manager 6.0 work area
            _Resreved13 = 13
            _FAT16_B = 14  ' 16-bit FAT, LBA-mapped
            _FAT32_A = 12  ' WIN95 OSR2 FAT32 ,LBA-mapped
            FAT32 = 11 ' 32-bit FAT
            _Extended_A = 15 ' Extended partition, LBA-mapped
        End Enum

        ''' <summary>
        ''' Ordinals 0 to 17 are sent to the library as the data selector, for example Size is 4 and
        ''' TotalClusters 16. Inserting or reordering members changes which value comes back.
        ''' </summary>
        Private Enum VolumeDataType
            SystemID
            StartLba
            OffsetLba
            LayoutWidth
            Size
            Position
            TotalExtendedSize
            TotalExtendedLayout
            SerialNumber
            SymbolinkName
            DeviceName
            Guid
            HiddenSectors
            TotalValidPatitions
            TotalUsedSpace
            TotalFreeSpace
            TotalClusters
            SectorsPerCluster
        End Enum

#End Region

    End Class
End Namespace
