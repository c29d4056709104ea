' Builds a managed picture of the machine's fixed disks and drives disk copies, volume moves,
' volume expansion, NTFS conversion and boot repair through a native imaging library and Windows
' tools. The nested EzImage class reads device records into a shared buffer and decodes them into
' Disk and DiskVolume records, which the public methods copy into DiskDrive objects. Many methods
' refresh GlobalModule.drivesList and find disks in it by GUID, so that list is shared state. A
' volume move takes two calls in order: a RearrangeVolumeLayout method returns a
' MoveVolumeOperation, and MoveVolume then executes it.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports SOLROTIA.DataType
Imports SOLROTIA.DevCon

Namespace Utilities

''' <summary>
''' Every method of DiskManager is Shared, so callers never create an instance. The nested classes
''' and enums are private helpers, apart from the PartitionsType enum and the two callback
''' delegates.
''' </summary>
Public Class DiskManager

    ''' <summary>
    ''' Fragments of DiskPart output text. Where ExpandVolume tests the output for such a fragment
    ''' it uses String.Contains, which is ordinal and case-sensitive, so the wording must match
    ''' exactly.
    ''' </summary>
    Private Const FAILED_TO_EXTEND As String = "failed to extend"
    Private Const NOT_ENOUGH_SPACE As String = "not enough usable free space"
    Private Const SUCCESSFULLY_EXTENDED As String = "successfully extended"
    ' Reports that DiskPart can't properly validate that it's safe to extend this volume
    Private Const DISKPART_VALIDATION_ERROR As String = "Please make sure the volume is valid for extending"
    ' Represents the path to DiskPart
    Private Shared ReadOnly DISKPART_PATH As String = Path.Combine(Environment.SystemDirectory, "diskpart.exe")
    ' Represents the secondary path to DiskPart for Windows 2000
    Private Shared ReadOnly DISKPART_ALT_PATH As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "Resource Kit" & Path.DirectorySeparatorChar & "diskpart.exe")
    ' Represents the system volume (usually C:; empty under Mono, where the system directory is "")
    Private Shared ReadOnly SYSTEM_VOLUME As String = Path.GetPathRoot(Environment.SystemDirectory & Path.DirectorySeparatorChar).Replace(Path.DirectorySeparatorChar, "")

    ''' <summary>
    ''' Enumerates the fixed disks and returns them as DiskDrive objects whose Volumes carry the
    ''' expand, format, move and convert flags the rest of the program relies on. It refreshes
    ''' GlobalModule.drivesList first, then runs the native device scan and closes its handles, and
    ''' only then converts the managed drive list. The result is never Nothing: an empty array comes
    ''' back when no disk survives.
    ''' </summary>
    Public Shared Function GetDisks() As DiskDrive()
        ' Disks are gathered in an untyped ArrayList and copied into a typed array at the end.
        Dim disks As New ArrayList
        GlobalModule.drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(Enums.ProductsType.EzMigrate, True)
        ' The native scan also sets GlobalModule.ConnectedDevices; RemoveDisk on the next line
        ' then closes all native handles and signature handles.
        Dim diskInfo As DiskInformation = EzImage.GetDiskInformation()
        EzImage.RemoveDisk()
        Dim returnedDisks As DiskDrive()
        Dim index As Integer = 0
        Dim currentDisk As DiskDrive
        Dim osVersion As Version
        Dim i As Integer

        For Each drive As SOLROTIA.DataType.DiskDrive In GlobalModule.drivesList

            ' Only fixed disks are reported; removable media are dropped here, before an index is
            ' assigned.
            If Not drive.IsFixedDisk Then
                Continue For
            End If

            currentDisk = New DiskDrive
            currentDisk.DiskID = drive.DiskIndex
            ' DiskIndex is the position among reported fixed disks, while DiskID keeps the
            ' operating system's disk number. With disks 0 (fixed), 1 (removable) and 2 (fixed),
            ' the second fixed disk gets DiskIndex 1 and DiskID 2. GetDisk and MigrateDisk work
            ' with DiskIndex.
            currentDisk.DiskIndex = index
            currentDisk.Removable = Not drive.IsFixedDisk
            currentDisk.DiskType = "Basic"
            currentDisk.Model = drive.ModelNumber
            currentDisk.GUID = drive.Guid
            currentDisk.BytesPerSector = drive.BytesPerSector
            currentDisk.PartitionStyle = drive.PartitinStyle

            ' The label starts as "Basic" and gains a partition-style suffix for GPT, MBR and RAW;
            ' any other style keeps the plain label.
            Select Case drive.PartitinStyle
                Case SOLROTIA.DataType.Enums.PartitionStyles.GPT
                    currentDisk.DiskType = "Basic - GPT"
                Case SOLROTIA.DataType.Enums.PartitionStyles.MBR
                    currentDisk.DiskType = "Basic - MBR"
                Case SOLROTIA.DataType.Enums.PartitionStyles.RAW
                    currentDisk.DiskType = "Basic - RAW"
            End Select

            Try
                ' One Volume slot per layout unit; a disk with zero units gets an empty array,
                ' since ReDim with upper bound -1 creates a zero-length array.
                ReDim currentDisk.Volumes(drive.DeviceLayOut.Units - 1)

                For i = 0 To drive.DeviceLayOut.Units - 1

                    currentDisk.Volumes(i).partitiontype = drive.DeviceLayOut.PartitionType(i)
                    ' Computed first from the layout's letter with backslashes stripped, because
                    ' the CanExpand, CanFormat and CanMove decisions below depend on it; it is
                    ' recomputed further down from the stored letter. A system directory such as
                    ' C:\Windows\system32 contains "C:", so a volume lettered "C:\" becomes "C:"
                    ' and counts as the system volume.
                    currentDisk.Volumes(i).IsSystemVolume = (drive.DeviceLayOut.DriveLetter(i) <> String.Empty AndAlso Environment.SystemDirectory.Contains(drive.DeviceLayOut.DriveLetter(i).Replace("\", "")))
                    currentDisk.Volumes(i).DiskIndex = CByte(index)
                    ' OsIndex keeps the operating system's disk number next to the fixed-disk
                    ' position; CByte throws OverflowException above 255.
                    currentDisk.Volumes(i).OsIndex = CByte(drive.DiskIndex)
                    currentDisk.Volumes(i).CanCreate = False
                    currentDisk.Volumes(i).CanDelete = False

                    osVersion = Environment.OSVersion.Version
                    ' On major version 5 the system volume's CanExpand is left unset; on later
                    ' versions, or for any other volume, expansion needs the layout's expandable
                    ' flag and a drive letter.
                    If Not currentDisk.Volumes(i).IsSystemVolume OrElse osVersion.Major > 5 Then
                        currentDisk.Volumes(i).CanExpand = (drive.DeviceLayOut.Expabdable(i) AndAlso drive.DeviceLayOut.DriveLetter(i) <> String.Empty)
                    End If

                    ' Formatting is refused for the system volume; moving is refused for the
                    ' system volume and for every volume on the system disk.
                    currentDisk.Volumes(i).CanFormat = (drive.DeviceLayOut.Format_(i) AndAlso Not currentDisk.Volumes(i).IsSystemVolume)
                    currentDisk.Volumes(i).CanMove = (drive.DeviceLayOut.MoveAble(i) AndAlso Not currentDisk.Volumes(i).IsSystemVolume AndAlso Not drive.IsSystemDisk)
                    currentDisk.Volumes(i).ScrollLeft = False
                    currentDisk.Volumes(i).ScrollRight = False

                    ' A failure while reading the letter is swallowed, so the volume is still
                    ' listed with whatever DriveLetter it already held.
                    Try
                        currentDisk.Volumes(i).DriveLetter = drive.DeviceLayOut.DriveLetter(i)
                    Catch ex As Exception

                    End Try

                    currentDisk.Volumes(i).Format = drive.DeviceLayOut.SystemID(i)
                    ' Taken as the layout reports it; the used-space figure below treats this same
                    ' count as clusters.
                    currentDisk.Volumes(i).FreeSpaceGB = drive.DeviceLayOut.TotalFreeSpace(i)

                    ' Logical drives are the ones inside an extended partition, and only they
                    ' receive the extended size fields.
                    If drive.DeviceLayOut.LogicalDrive(i) Then
                        currentDisk.Volumes(i).InExtendedPartition = True
                        currentDisk.Volumes(i).ExtendedVolumeSize = drive.DeviceLayOut.Size(i)
                        ' Sector count times bytes per sector, divided three times by 1024:
                        ' 2,097,152 sectors of 512 bytes give 1 GB.
                        currentDisk.Volumes(i).ExtendedVolumeSizeGB = (drive.DeviceLayOut.Size(i) * drive.m_BytePerSector) / 1024 / 1024 / 1024
                    End If

                    currentDisk.Volumes(i).offset = drive.DeviceLayOut.offset(i)
                    ' Second evaluation, this time looking for the stored DriveLetter itself
                    ' inside the system directory; an empty letter gives False because of the
                    ' AndAlso guard.
                    currentDisk.Volumes(i).IsSystemVolume = (drive.DeviceLayOut.DriveLetter(i) <> String.Empty AndAlso Environment.SystemDirectory.Contains(currentDisk.Volumes(i).DriveLetter))
                    currentDisk.Volumes(i).SizeGB = (drive.DeviceLayOut.Size(i) * drive.m_BytePerSector) / 1024 / 1024 / 1024
                    currentDisk.Volumes(i).SizeMB = (drive.DeviceLayOut.Size(i) * drive.m_BytePerSector) / 1024 / 1024
                    ' Used space is the volume size in sectors minus free clusters times sectors
                    ' per cluster, converted to binary GB. 4,194,304 sectors with 131,072 free
                    ' clusters of 8 sectors leave 3,145,728 sectors, which at 512 bytes is 1.5 GB.
                    currentDisk.Volumes(i).UsedSpaceGB = ((drive.DeviceLayOut.Size(i) - CDbl(drive.DeviceLayOut.TotalFreeSpace(i)) * drive.DeviceLayOut.SectorsPerCluster(i)) * drive.m_BytePerSector) / 1024 / 1024 / 1024
                    ' VolumeID is the position within this disk's layout, starting at 0.
                    currentDisk.Volumes(i).VolumeID = i
                    ' Layout width is held in twips; dividing by 15 gives pixels, the same
                    ' conversion as TwipsToPixels, and CInt rounds to the nearest integer with
                    ' halves going to even.
                    currentDisk.Volumes(i).Width = CInt(drive.DeviceLayOut.LayoutWidth(i) / 15)
                    ' Conversion is offered only for FAT volumes, never on Windows 2000 and never
                    ' for the system volume. The comparisons are exact and include a trailing
                    ' space, so a SystemID of "FAT32" without the space does not qualify.
                    currentDisk.Volumes(i).CanConvert = (drive.DeviceLayOut.SystemID(i).Equals("FAT12 ") OrElse drive.DeviceLayOut.SystemID(i).Equals("FAT16 ") OrElse drive.DeviceLayOut.SystemID(i).Equals("FAT32 ")) AndAlso Win32.Windows.GetVersion() <> Win32.WindowsVersions.v2000 AndAlso Not currentDisk.Volumes(i).IsSystemVolume

                Next

                ' A disk is added only after every volume has been filled; an exception anywhere
                ' in the volume loop leaves the whole disk out.
                disks.Add(currentDisk)

            Catch ex As Exception
                ' The error is shown to the user and logged, and enumeration continues with the
                ' next drive.
                MsgBox(ex.Message)
                GlobalModule.WriteToLog(ex.Message)
            End Try

            ' The counter advances for every fixed disk reached, including one the Catch above
            ' left out.
            index += 1

        Next

        ' ReDim with Count - 1 followed by CopyTo gives an array of exactly the collected disks.
        If disks.Count > 0 Then
            ReDim returnedDisks(disks.Count - 1)
            disks.CopyTo(returnedDisks, 0)
        Else
            returnedDisks = New DiskDrive() {}
        End If

        Return returnedDisks

    End Function

    ''' <summary>
    ''' Runs a full enumeration on every call and returns the disk at the given position in the
    ''' fixed-disk list. Nothing comes back only when GetDisks throws; a position outside the array
    ''' raises IndexOutOfRangeException instead.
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
    ''' Scans the volumes for the IsSystemVolume flag that GetDisks or a RearrangeVolumeLayout
    ''' method set; a disk with no volumes gives False.
    ''' </summary>
    Public Shared Function ContainsSystemVolume(ByVal disk As DiskDrive) As Boolean
        For i As Integer = 0 To disk.Volumes.Length - 1
            If disk.Volumes(i).IsSystemVolume Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Copies a whole source disk to a destination through the native library, passing each disk's
    ''' DiskIndex, its position among fixed disks, narrowed to a byte. The callback receives
    ''' percent, current partition and partition count; the integer returned is the native result
    ''' code.
    ''' </summary>
    Public Shared Function MigrateDisk(ByVal source As DiskDrive, ByVal destination As DiskDrive, ByVal callback As MigrateDataCallback) As Integer
        Return EzImage.MigrateDisk(CByte(source.DiskIndex), CByte(destination.DiskIndex), callback)
    End Function

    ''' <summary>
    ''' Wraps the native imaging library. Device queries write into the shared _Buffer and are
    ''' decoded into the private Disk and DiskVolume records; layout-change calls build a temporary
    ''' layout inside the library, which the GetTemp and BuildTemp methods read back.
    ''' </summary>
    Private Class EzImage

        '---------------------------- Private Declarations ----------------------------------------------

        Private Const TWIPS_PER_PIXEL As Integer = 15
        Private Const REMOVE_ON_REBOOT As String = "Removed on reboot"
        ''' <summary>
        ''' Shared device buffer of 32,769 bytes. GetDiskInformation fills it for one device at a
        ''' time and BuildDiskInfoTable decodes it straight away; GetTempDisk and
        ''' BuildTempDiskInfoTable read whatever the last fill left there, so they depend on an
        ''' earlier GetDiskInformation call.
        ''' </summary>
        Private Shared _Buffer() As Byte = New Byte(32768) {}

        '-------------------------------------------------------------------------------------------------

        Public Shared Function GetDiskInformation() As DiskInformation

            ' Returns a DiskInformation with one Disk per native device, or Nothing when any step
            ' throws, because the function value is assigned only after the loop completes.
            Dim returnedDiskInformation As New DiskInformation
            Dim dLength As Integer
            Dim DeviceType As Integer
            Dim i As Integer

            Try

                ' The native call rescans devices and returns their count, which is also published
                ' as GlobalModule.ConnectedDevices.
                returnedDiskInformation.TotalDevices = Interop.InitializeDiskDrives()
                GlobalModule.ConnectedDevices = returnedDiskInformation.TotalDevices

                ' Devices are counted from 1 here but addressed from 0 in every native call and
                ' array slot. Disks has slots 0 to 8, so a tenth device raises
                ' IndexOutOfRangeException, which the Catch turns into a message box and a Nothing
                ' result.
                For i = 1 To returnedDiskInformation.TotalDevices

                    ' The record length is queried for each device before its record is copied
                    ' into the shared buffer.
                    dLength = Interop.GetDiskInformationLength(i - 1)
                    Interop.GetDiskInformation(i - 1, _Buffer)

                    ' Byte 2 of the device record is kept as the device type; it becomes DiskID
                    ' and is also the handle BuildDiskInfoTable uses for the drive-letter query.
                    DeviceType = _Buffer(2)
                    returnedDiskInformation.Disks(i - 1) = New Disk
                    returnedDiskInformation.Disks(i - 1).DiskID = CByte(DeviceType)
                    returnedDiskInformation.Disks(i - 1).DiskIndex = CByte(i - 1)

                    ' Decodes the buffer at once, before the next iteration overwrites it with the
                    ' following device.
                    BuildDiskInfoTable(returnedDiskInformation, DeviceType, CByte(i - 1))

                Next

                GetDiskInformation = returnedDiskInformation

            Catch Ex As Exception

                ' The error is shown to the user and the return value stays Nothing.
                MsgBox(Ex.Message)

            End Try

        End Function

        ''' <summary>
        ''' Starts a fresh log by overwriting EzMigration.log with one timestamped line. The file
        ''' name is joined to the install path by plain concatenation, so that path must already end
        ''' with a separator; any failure is ignored.
        ''' </summary>
        Public Sub StartEzMigrationLog()

            Try
                Dim ezMigrationInstalledPath As String = MainWindow.GetEzMigrationInstalledPath()
                Dim DebugBufferFile As String = String.Concat(ezMigrationInstalledPath, "EzMigration.log")
                File.WriteAllText(DebugBufferFile, "Starting EzMigration - " & Now & vbCrLf)

            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Passes 0 for both the duplication type and the copy percentage.
        ''' </summary>
        Public Shared Function MigrateDisk(ByVal source As Byte, ByVal destination As Byte, ByVal callback As MigrateDataCallback) As Integer
            Return Interop.DuplicateDiskData(callback, source, destination, 0, 0)
        End Function

        ''' <summary>
        ''' Closes every native handle and signature handle. GetDisks calls it right after the
        ''' native scan, and RefreshDisk before reloading the target disk.
        ''' </summary>
        Public Shared Function RemoveDisk() As Boolean
            Interop.CloseAllHandles()
            Interop.CloseAllSignatureHandles()
        End Function

        ''' <summary>
        ''' The temp-disk entry point reads the intermediate layout made by the last rearrange; the
        ''' other reads the current layout. The percent is passed unchanged and the size is computed
        ''' natively.
        ''' </summary>
        Public Shared Function GetVolumeSizeFromPercent(ByVal diskIndex As Byte, ByVal volume As Byte, ByVal percent As Byte, ByVal isTempDisk As Boolean) As Long

            If isTempDisk Then
                Return Interop.GetVolumeSizeFromPercentForTempDisk(diskIndex, volume, percent)
            End If
            Return Interop.GetVolumeSizeFromPercent(diskIndex, volume, percent)
        End Function

        ''' <summary>
        ''' Asks the native library to move a volume within the layout of the disk with native index
        ''' diskIndex, and returns the operation that MoveVolume later executes; newDisk receives
        ''' the resulting intermediate layout. The integer result of the native call is used as the
        ''' unit count when GetTempDisk reads that layout back.
        ''' </summary>
        Public Shared Function RearrangeVolumeLayout(ByVal diskIndex As Byte, ByVal sourceVolumeID As Byte, ByVal targetVolumeID As Byte, ByVal percent As Byte, ByRef newDisk As Disk, BytesPerSector As UInt32) As MoveVolumeOperation
            Dim operation As New MoveVolumeOperation
            Dim result As Integer

            result = Interop.RearrangeVolumeLayout_A(diskIndex, sourceVolumeID, targetVolumeID, percent, BytesPerSector)

            ' These reads must follow the rearrange call, because the temp volume index and its
            ' start LBA describe the layout that call produced.
            operation.Volume = Interop.GetTempVolumeIndex()
            operation.Application = 1
            operation.Device = diskIndex
            operation.Partition = sourceVolumeID
            operation.CommandCode = EzImageCommands.MoveVolume
            operation.SubCommandCode = 0
            ' Start LBA of the moved volume in the intermediate layout; MoveVolume passes it on as
            ' the new location.
            operation.NewLBALocation = Interop.GetIntermediateDiskVolumeData(diskIndex, operation.Volume, VolumeDataType.StartLBA)

            newDisk = GetTempDisk(diskIndex, result)

            Return operation

        End Function

        ''' <summary>
        ''' Same as RearrangeVolumeLayout, but the disk is addressed by GUID and device path, and
        ''' the intermediate layout lives in a local buffer rather than inside the library.
        ''' </summary>
        Public Shared Function RearrangeVolumeLayout_B(ByVal guid As String, ByVal sourceVolumeID As Byte, ByVal targetVolumeID As Byte, ByVal percent As Byte, ByRef newDisk As Disk, BytesPerSector As UInt32) As MoveVolumeOperation
            Dim operation As New MoveVolumeOperation
            Dim result As Integer
            Dim drive As SOLROTIA.DataType.DiskDrive = Nothing
            Dim disklayout As New DeviceLayout
            Dim layoutBuffer As Byte() = New Byte(16384) {}
            Dim DevicePath As String = ""

            ' The disk must be present in GlobalModule.drivesList; the loop keeps the last GUID
            ' match, and with no match drive stays Nothing and the next call throws
            ' NullReferenceException.
            For Each d As SOLROTIA.DataType.DiskDrive In GlobalModule.drivesList
                If d.Guid = guid Then
                    drive = d
                End If
            Next

            ' layoutBuffer(0) is passed ByRef, which gives the native code the address of the
            ' start of the 16,385-byte buffer; the new layout is written there and every later _B
            ' call reads from it.
            result = Interop.RearrangeVolumeLayout_B(drive.SymbolicName, layoutBuffer(0), sourceVolumeID, targetVolumeID, percent, BytesPerSector)
            operation.Volume = Interop.GetTempVolumeIndex_B(layoutBuffer(0))
            operation.Application = 1
            operation.Device = CByte(drive.DiskIndex)
            operation.Partition = sourceVolumeID
            operation.CommandCode = EzImageCommands.MoveVolume
            operation.SubCommandCode = 0
            operation.NewLBALocation = Interop.GetIntermediateDiskVolumeData_B(layoutBuffer(0), operation.Volume, VolumeDataType.StartLBA)
            ' MoveVolume hands this symbolic device path to Partition_Tools_B.
            operation.DevicePath = drive.SymbolicName

            ' The buffer is read back into a Disk whose volume count is the buffer's first byte.
            newDisk = GetTempDisk_B(drive, layoutBuffer)

            Return operation

        End Function

        ''' <summary>
        ''' Packs the operation into an eight-byte header at the start of a 33-byte command buffer,
        ''' zero elsewhere, and runs it through Partition_Tools_B with the device path and new LBA;
        ''' the callback reports phase, volume, percent and a counter. Position and Direction come
        ''' from the caller, since the rearrange methods never set them.
        ''' </summary>
        Public Shared Function MoveVolume(ByVal operation As MoveVolumeOperation, ByVal callback As MoveVolumeCallback) As Integer
            Dim returnBuffer(1024) As Byte
            ' The header order the native call receives is volume, device, partition, command
            ' code, sub-command, application, position, direction.
            Dim CommandBytes(32) As Byte
            CommandBytes(0) = operation.Volume
            CommandBytes(1) = operation.Device
            CommandBytes(2) = operation.Partition
            CommandBytes(3) = operation.CommandCode
            CommandBytes(4) = operation.SubCommandCode
            CommandBytes(5) = operation.Application
            CommandBytes(6) = operation.Position
            CommandBytes(7) = operation.Direction

            ' The native return code is passed back unchanged; DiskManager.MoveVolume casts it to
            ' DiskManagerCodes.
            Return Interop.RunPartitionTools_B(operation.DevicePath, CommandBytes, operation.NewLBALocation, callback, returnBuffer)

        End Function

        Public Shared Function GetVersionBuffer() As Byte()

            ' 51-byte buffer; GetVersionInformation decodes three fields from it.
            Dim versionsData(50) As Byte
            Interop.GetEzImageVersions(versionsData)
            Return versionsData
        End Function

        Public Shared Sub CancelCurrentOperation()
            Interop.CancelCurrentOperation()
        End Sub

        ''' <summary>
        ''' Fetches the native debug dump, growing the buffer until it fits. A positive return is
        ''' taken as the size needed, the array is reallocated to that size and the call repeated; 0
        ''' or less ends the loop. A first answer of 5000 leads to a second call with a 5000-byte
        ''' array.
        ''' </summary>
        Public Shared Function GetDebugBuffer() As Byte()
            Dim minimumBufferSize As Integer = 1024
            Dim debugDataBytes() As Byte
            Do While minimumBufferSize > 0
                ReDim debugDataBytes(minimumBufferSize - 1)
                ' The array length is passed as an unsigned size so the native side knows how many
                ' bytes it may write.
                minimumBufferSize = Interop.GetDebugBuffer(debugDataBytes, Convert.ToUInt32(debugDataBytes.Length))
            Loop
            Return debugDataBytes
        End Function

        ''' <summary>
        ''' The file name is marshalled as an ANSI string, as the Interop declaration specifies,
        ''' together with a fixed flag byte.
        ''' </summary>
        Public Shared Sub EnableDiskSimulation(ByVal debugBufferFile As String)
            Interop.EnableDiskSimulation(debugBufferFile, &HA5)
        End Sub

        '---------------------------- Private Functions and Procedures --------------------------------
        Private Shared Function GetTempDisk(ByVal diskIndex As Integer, ByVal units As Integer) As Disk
            ' Rebuilds a Disk from the intermediate layout made by RearrangeVolumeLayout. The
            ' device type still comes from _Buffer, so it reflects the device GetDiskInformation
            ' loaded last; the Disk goes into slot diskIndex, which must lie between 0 and 8.
            Dim dLength As Integer
            Dim DeviceType As Integer = 0

            Dim returnedDiskInformation As New DiskInformation

            returnedDiskInformation.Disks(diskIndex) = New Disk
            returnedDiskInformation.Disks(diskIndex).DiskLayout.Units = units

            ' The record length is queried, but the shared buffer is not refilled here.
            dLength = Interop.GetDiskInformationLength(diskIndex)
            DeviceType = _Buffer(2)
            returnedDiskInformation.Disks(diskIndex) = New Disk
            returnedDiskInformation.Disks(diskIndex).DiskID = CByte(DeviceType)
            returnedDiskInformation.Disks(diskIndex).DiskIndex = CByte(diskIndex)

            ' units is handed on so BuildTempDiskLayout reads exactly that many volumes from the
            ' intermediate layout.
            BuildTempDiskInfoTable(returnedDiskInformation, DeviceType, CByte(diskIndex), units)

            Return returnedDiskInformation.Disks(diskIndex)
        End Function

        ''' <summary>
        ''' Rebuilds a Disk from a layout buffer produced by RearrangeVolumeLayout_B, taking
        ''' identity fields from the managed drive instead of _Buffer. The slot is the drive's
        ''' DiskIndex, so that number must lie between 0 and 8.
        ''' </summary>
        Private Shared Function GetTempDisk_B(ByVal drive As SOLROTIA.DataType.DiskDrive, ByRef LayoutBuffer As Byte()) As Disk
            Dim index As Integer
            Dim device As Integer
            Dim returnedDiskInformation As New DiskInformation

            device = drive.DiskIndex
            returnedDiskInformation.Disks(device) = New Disk
            ' The unit count is the first byte of the layout buffer.
            returnedDiskInformation.Disks(device).DiskLayout.Units = LayoutBuffer(0)

            ' drive.Index, not DiskIndex, becomes DiskID and is the handle used for the
            ' drive-letter query.
            index = drive.Index
            returnedDiskInformation.Disks(device) = New Disk
            returnedDiskInformation.Disks(device).DiskID = CByte(index)
            returnedDiskInformation.Disks(device).DiskIndex = CByte(device)

            BuildTempDiskInfoTable_B(drive, returnedDiskInformation, index, CByte(device), LayoutBuffer)

            Return returnedDiskInformation.Disks(device)
        End Function

        ''' <summary>
        ''' Decodes the device record in _Buffer into diskInfo.Disks(device). The index parameter
        ''' arrives as the device type, serves first as the handle for GetDiskDriveLetters and is
        ''' then reused as a byte offset into the buffer.
        ''' </summary>
        Private Shared Sub BuildDiskInfoTable(ByRef diskInfo As DiskInformation, ByVal index As Integer, ByVal device As Byte)
            Dim j, d As Integer
            Dim Letter_Buffer() As Byte = New Byte(32) {}
            Dim GuidBuffer() As Byte = New Byte(512) {}
            Dim deviceGuid As String = ""
            Dim bytesPerSector As UInteger

            ' Each field's position comes from GetDeviceMemberOffset, and every member-offset read
            ' in this method subtracts 4 from it; the bus type alone is read from fixed byte 3.
            diskInfo.Disks(device).DiskType = _Buffer(Interop.GetDeviceMemberOffset(DeviceInfo.DeviceType) - 4)
            diskInfo.Disks(device).BusType = GetBusTypeString(_Buffer(3))

            ' Only the first byte of the 33-byte result is used; a zero first byte means the disk
            ' has no letter.
            Interop.GetDiskDriveLetters(index, Letter_Buffer)

            If Not Letter_Buffer(0) = 0 Then
                ' The byte becomes a character followed by a colon, so 67 gives "C:".
                diskInfo.Disks(device).DriveLetter = diskInfo.Disks(device).DriveLetter & Convert.ToChar(Letter_Buffer(0)) & ":"
            End If

            ' NameStartingPosition is 1 without a drive letter and 4 with one.
            If diskInfo.Disks(device).DriveLetter = String.Empty Then
                diskInfo.Disks(device).NameStartingPosition = 1
            Else
                diskInfo.Disks(device).NameStartingPosition = 4
            End If

            diskInfo.Disks(device).TotalPartitions = _Buffer(Interop.GetDeviceMemberOffset(DeviceInfo.TotalPartitions) - 4)

            index = Interop.GetDeviceMemberOffset(DeviceInfo.PartitionID) - 4
            ' The four bytes are printed high byte first, each as two hex digits. Bytes 01 0A 00 FF
            ' give "FF000A01".
            diskInfo.Disks(device).PartitionID = _Buffer(index + 3).ToString("X2") & _Buffer(index + 2).ToString("X2") & _Buffer(index + 1).ToString("X2") & _Buffer(index).ToString("X2")

            index = Interop.GetDeviceMemberOffset(DeviceInfo.ProductID) - 4

            ' Product text is up to 40 bytes; zero bytes are skipped rather than treated as a
            ' terminator, so text after an embedded zero is still appended.
            For j = 1 To 40

                If _Buffer(index + j - 1) = 0 Then
                Else
                    diskInfo.Disks(device).ProductID = diskInfo.Disks(device).ProductID & Convert.ToChar(_Buffer(index + j - 1))
                End If

            Next

            ' The bus type name follows after a space, as in "Model ATA"; an unknown bus adds only
            ' the space.
            diskInfo.Disks(device).ProductID = diskInfo.Disks(device).ProductID & " " & diskInfo.Disks(device).BusType

            index = Interop.GetDeviceMemberOffset(DeviceInfo.VendorID) - 4

            ' Vendor text follows the same 40-byte rule as the product text.
            For j = 1 To 40

                If _Buffer(index + j - 1) = 0 Then

                Else
                    diskInfo.Disks(device).VendorID = diskInfo.Disks(device).VendorID & Convert.ToChar(_Buffer(index + j - 1))
                End If
            Next

            ' Capacity is counted in blocks and turned into bytes with the sector size read below.
            diskInfo.Disks(device).MaxBlocksPerDisk = Interop.GetDiskCapacity(device)

            index = Interop.GetDeviceMemberOffset(DeviceInfo.Device_BytesPerSector) - 4
            ' The four bytes at the sector-size member are combined into one unsigned value by the
            ' native ConvertToLong helper.
            bytesPerSector = DiskManager.ConvertToLong(_Buffer(index), _Buffer(index + 1), _Buffer(index + 2), _Buffer(index + 3))
            ' 1,953,525,168 blocks of 512 bytes give 1,000,204,886,016 bytes.
            diskInfo.Disks(device).TotalBytesPerDisk = diskInfo.Disks(device).MaxBlocksPerDisk * bytesPerSector

            ' Capacity uses decimal units. CapacityGB is rounded to the nearest whole number, and
            ' CapacityTB is rounded down, so it becomes non-zero from 1 TB. A 600 GB disk is
            ' labelled "(600 GB)". Below 1 GB, CapacityGB is 0 and the MB figure is
            ' shown.
            If (diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000 / 1000) < 1 Then
                diskInfo.Disks(device).CapacityGB = 0
            Else
                diskInfo.Disks(device).CapacityGB = CLng(diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000 / 1000)
                ' With the figure above, CapacityGB is 1000 and CapacityTB is 1, so the label uses
                ' the terabyte form.
                diskInfo.Disks(device).CapacityTB = CLng(Math.Floor(diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000 / 1000 / 1000))

            End If
            ' Always filled, in decimal megabytes: 1,000,204,886,016 bytes give 1,000,205.
            diskInfo.Disks(device).CapacityMB = CLng(diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000)

            ' Serial text is up to 20 bytes, with zero bytes skipped.
            index = Interop.GetDeviceMemberOffset(DeviceInfo.SerialID) - 4

            For j = 1 To 20

                If _Buffer(index + j - 1) = 0 Then

                Else
                    diskInfo.Disks(device).SerialID = diskInfo.Disks(device).SerialID & Convert.ToChar(_Buffer(index + j - 1))
                End If
            Next
            ' A single space stands in for an empty vendor, so VendorID is never empty afterwards.
            If diskInfo.Disks(device).VendorID = String.Empty Then
                diskInfo.Disks(device).VendorID = " "
            End If

            ' The capacity label goes after the bus type: terabytes when CapacityTB is at least 1,
            ' otherwise gigabytes, and megabytes when CapacityGB is 0.
            If Not diskInfo.Disks(device).CapacityGB = 0 Then
                If diskInfo.Disks(device).CapacityTB > 0 Then
                    diskInfo.Disks(device).ProductID = diskInfo.Disks(device).ProductID & " (" & diskInfo.Disks(device).CapacityTB & " TB)"
                Else
                    diskInfo.Disks(device).ProductID = diskInfo.Disks(device).ProductID & " (" & diskInfo.Disks(device).CapacityGB & " GB)"
                End If


            Else
                diskInfo.Disks(device).ProductID = diskInfo.Disks(device).ProductID & " (" & diskInfo.Disks(device).CapacityMB & " MB)"
            End If

            ' Exactly 1 marks the boot sector valid; any other value marks it invalid.
            index = Interop.GetDeviceMemberOffset(DeviceInfo.BootSector) - 4
            If _Buffer(index) = 1 Then
                diskInfo.Disks(device).IsBootSectorValid = True
            Else
                diskInfo.Disks(device).IsBootSectorValid = False
            End If

            ' Bytes 6 and 7 set IsRemovable and IsZBackup only when equal to 1; otherwise the
            ' fields keep the False default of the new Disk.
            If _Buffer(6) = 1 Then
                diskInfo.Disks(device).IsRemovable = True
            End If

            If _Buffer(7) = 1 Then
                diskInfo.Disks(device).IsZBackup = True
            End If

            ' GuidBuffer(0) is passed ByRef, so the native call writes a zero-terminated string
            ' from the start of the 513-byte buffer.
            DiskManager.GetDeviceGuid(device, GuidBuffer(0))
            d = 0
            ' Characters are collected up to the first zero byte.
            Do While GuidBuffer(d) <> 0
                deviceGuid = deviceGuid & Convert.ToChar(GuidBuffer(d))
                d += 1
            Loop

            diskInfo.Disks(device).GUID = deviceGuid


            ' The volume layout is read last, after the disk fields are filled.
            BuildDiskLayout(diskInfo, device)

        End Sub

        ''' <summary>
        ''' Same decoding as BuildDiskInfoTable, applied after a rearrange; DiskType is not set, and
        ''' bytes per sector come from the managed drive list rather than from the record.
        ''' </summary>
        Private Shared Sub BuildTempDiskInfoTable(ByRef diskInfo As DiskInformation, ByVal index As Integer, ByVal device As Byte, ByVal units As Integer)
            Dim j, d, k As Integer
            Dim GuidBuffer() As Byte = New Byte(512) {}
            Dim Letter_Buffer() As Byte = New Byte(32) {}

            diskInfo.Disks(device).BusType = GetBusTypeString(_Buffer(3))
            Interop.GetDiskDriveLetters(index, Letter_Buffer)

            If Not Letter_Buffer(0) = 0 Then
                diskInfo.Disks(device).DriveLetter = diskInfo.Disks(device).DriveLetter & Convert.ToChar(Letter_Buffer(0)) & ":"
            End If

            If diskInfo.Disks(device).DriveLetter = String.Empty Then
                diskInfo.Disks(device).NameStartingPosition = 1
            Else
                diskInfo.Disks(device).NameStartingPosition = 4
            End If

            ' The same offset-minus-4 reads as in BuildDiskInfoTable, here through j.
            diskInfo.Disks(device).TotalPartitions = _Buffer(Interop.GetDeviceMemberOffset(DeviceInfo.TotalPartitions) - 4)

            j = Interop.GetDeviceMemberOffset(DeviceInfo.PartitionID) - 4
            diskInfo.Disks(device).PartitionID = _Buffer(j + 3).ToString("X2") & _Buffer(j + 2).ToString("X2") & _Buffer(j + 1).ToString("X2") & _Buffer(j).ToString("X2")

            j = Interop.GetDeviceMemberOffset(DeviceInfo.ProductID) - 4

            For k = 1 To 40

                If _Buffer(j + k - 1) = 0 Then
                Else
                    diskInfo.Disks(device).ProductID = diskInfo.Disks(device).ProductID & Convert.ToChar(_Buffer(j + k - 1))
                End If

            Next

            ' When every product byte was zero, ProductID is still Nothing, TrimEnd throws
            ' NullReferenceException and the product becomes "UnKnown" without a bus type.
            Try
                ' Trailing spaces are cut before the bus type is added, so padded names end up
                ' with one separating space.
                diskInfo.Disks(device).ProductID = diskInfo.Disks(device).ProductID.TrimEnd(" "c) & " " & diskInfo.Disks(device).BusType
            Catch ex As Exception
                diskInfo.Disks(device).ProductID = "UnKnown"

            End Try
            j = Interop.GetDeviceMemberOffset(DeviceInfo.VendorID) - 4

            For k = 1 To 40

                If _Buffer(j + k - 1) = 0 Then

                Else
                    diskInfo.Disks(device).VendorID = diskInfo.Disks(device).VendorID & Convert.ToChar(_Buffer(j + k - 1))
                End If
            Next
            ' The GUID has to be read before the drive-list lookup below, which matches on it.
            DiskManager.GetDeviceGuid(device, GuidBuffer(0))

            d = 0
            Do While GuidBuffer(d) <> 0
                diskInfo.Disks(device).GUID = diskInfo.Disks(device).GUID & Convert.ToChar(GuidBuffer(d))
                d += 1
            Loop

            ' Sector size comes from the first drive in GlobalModule.drivesList with the same
            ' GUID; without a match it stays 0, TotalBytesPerDisk becomes 0 and the label reads
            ' "(0 MB)".
            For Each drive As SOLROTIA.DataType.DiskDrive In GlobalModule.drivesList
                If (drive.Guid = diskInfo.Disks(device).GUID) Then
                    diskInfo.Disks(device).BytesPerSector = drive.BytesPerSector
                    Exit For
                End If
            Next

            diskInfo.Disks(device).MaxBlocksPerDisk = Interop.GetDiskCapacity(device)
            ' Blocks times the sector size found above; the capacity figures then follow the same
            ' decimal rules as BuildDiskInfoTable.
            diskInfo.Disks(device).TotalBytesPerDisk = diskInfo.Disks(device).MaxBlocksPerDisk * diskInfo.Disks(device).BytesPerSector
            If (diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000 / 1000) < 1 Then
                diskInfo.Disks(device).CapacityGB = 0
            Else
                diskInfo.Disks(device).CapacityGB = CLng(diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000 / 1000)
                diskInfo.Disks(device).CapacityTB = CLng(Math.Floor(diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000 / 1000 / 1000))

            End If

            diskInfo.Disks(device).CapacityMB = CLng(diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000)

            j = Interop.GetDeviceMemberOffset(DeviceInfo.SerialID) - 4

            For k = 1 To 20

                If _Buffer(j + k - 1) = 0 Then

                Else
                    diskInfo.Disks(device).SerialID = diskInfo.Disks(device).SerialID & Convert.ToChar(_Buffer(j + k - 1))
                End If
            Next
            If diskInfo.Disks(device).VendorID = String.Empty Then
                diskInfo.Disks(device).VendorID = " "
            End If

            If Not diskInfo.Disks(device).CapacityGB = 0 Then
                If diskInfo.Disks(device).CapacityTB > 0 Then
                    diskInfo.Disks(device).ProductID = diskInfo.Disks(device).ProductID & " (" & diskInfo.Disks(device).CapacityTB & " TB)"
                Else
                    diskInfo.Disks(device).ProductID = diskInfo.Disks(device).ProductID & " (" & diskInfo.Disks(device).CapacityGB & " GB)"
                End If
            Else
                diskInfo.Disks(device).ProductID = diskInfo.Disks(device).ProductID & " (" & diskInfo.Disks(device).CapacityMB & " MB)"
            End If

            j = Interop.GetDeviceMemberOffset(DeviceInfo.BootSector) - 4

            If _Buffer(j) = 1 Then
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
            ' The volumes are read from the intermediate layout, exactly units of them, rather
            ' than from the current layout.
            BuildTempDiskLayout(diskInfo, device, units)
        End Sub

        ''' <summary>
        ''' Builds the temporary Disk almost entirely from the managed DiskDrive; only the drive
        ''' letter is asked of the native library, and nothing is read from _Buffer.
        ''' </summary>
        Private Shared Sub BuildTempDiskInfoTable_B(ByVal drive As SOLROTIA.DataType.DiskDrive, ByRef diskInfo As DiskInformation, ByVal index As Integer, ByVal device As Byte, ByRef LayoutBuffer As Byte())
            Dim Letter_Buffer() As Byte = New Byte(32) {}

            diskInfo.Disks(device).BusType = drive.BusType
            Interop.GetDiskDriveLetters(index, Letter_Buffer)

            If Not Letter_Buffer(0) = 0 Then
                diskInfo.Disks(device).DriveLetter = diskInfo.Disks(device).DriveLetter & Convert.ToChar(Letter_Buffer(0)) & ":"
            End If

            If diskInfo.Disks(device).DriveLetter = String.Empty Then
                diskInfo.Disks(device).NameStartingPosition = 1
            Else
                diskInfo.Disks(device).NameStartingPosition = 4
            End If

            ' ProductID is taken without a bus-type suffix; only the capacity label is added
            ' below.
            diskInfo.Disks(device).ProductID = drive.ProductID
            diskInfo.Disks(device).VendorID = drive.VendorID

            diskInfo.Disks(device).GUID = drive.Guid
            diskInfo.Disks(device).BytesPerSector = drive.BytesPerSector
            diskInfo.Disks(device).MaxBlocksPerDisk = drive.Capacity
            ' Capacity in sectors times sector size: 209,715,200 sectors of 512 bytes are
            ' 107,374,182,400 bytes, labelled "(107 GB)".
            diskInfo.Disks(device).TotalBytesPerDisk = drive.Capacity * drive.BytesPerSector

            If (diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000 / 1000) < 1 Then
                diskInfo.Disks(device).CapacityGB = 0
            Else
                diskInfo.Disks(device).CapacityGB = CLng(diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000 / 1000)
                diskInfo.Disks(device).CapacityTB = CLng(Math.Floor(diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000 / 1000 / 1000))

            End If
            diskInfo.Disks(device).CapacityMB = CLng(diskInfo.Disks(device).TotalBytesPerDisk / 1000 / 1000)

            diskInfo.Disks(device).SerialID = drive.SerialNumber

            If Not diskInfo.Disks(device).CapacityGB = 0 Then
                If diskInfo.Disks(device).CapacityTB > 0 Then
                    diskInfo.Disks(device).ProductID = diskInfo.Disks(device).ProductID & " (" & diskInfo.Disks(device).CapacityTB & " TB)"
                Else
                    diskInfo.Disks(device).ProductID = diskInfo.Disks(device).ProductID & " (" & diskInfo.Disks(device).CapacityGB & " GB)"
                End If
            Else
                diskInfo.Disks(device).ProductID = diskInfo.Disks(device).ProductID & " (" & diskInfo.Disks(device).CapacityMB & " MB)"
            End If

            ' IsBootSectorValid mirrors the drive's system-disk flag here, unlike the record byte
            ' the other builders use.
            diskInfo.Disks(device).IsBootSectorValid = drive.IsSystemDisk

            diskInfo.Disks(device).IsRemovable = drive.IsRemovable

            ' The layout buffer's first byte again gives the volume count.
            BuildTempDiskLayout_B(diskInfo, device, LayoutBuffer)
        End Sub

        ''' <summary>
        ''' Turns the bus-type byte into a display name; Unknown and any unmapped value give an
        ''' empty string.
        ''' </summary>
        Private Shared Function GetBusTypeString(ByVal busType As Byte) As String
            Select Case busType
                Case BusTypes.Unknown
                    Return String.Empty
                Case BusTypes.SCSI
                    Return "SCSI"
                Case BusTypes.ATAPI
                    Return "ATAPI"
                Case BusTypes.ATA
                    Return "ATA"
                Case BusTypes.IEEE1394
                    Return "IEEE 1394"
                Case BusTypes.SSA
                    Return "SSA"
                Case BusTypes.Fiber
                    Return "FIBER"
                Case BusTypes.USB
                    Return "USB"
                Case BusTypes.RAID
                    Return "RAID"
                Case Else
                    Return String.Empty
            End Select
        End Function

        ''' <summary>
        ''' Stores free and total space for one drive letter into the Disk at diskIndex.
        ''' </summary>
        Private Shared Function GetFreeBytesOnDisk(ByRef diskInfo As DiskInformation, ByVal diskIndex As Integer, ByVal drive As String) As Long
            Dim FreeBytes As ULong
            Dim TotalBytes As ULong
            Dim TotalFreeBytes As ULong

            Win32.Windows.GetDiskFreeSpace(drive, FreeBytes, TotalBytes, TotalFreeBytes)
            diskInfo.Disks(diskIndex).TotalDiskFreeSpace = TotalFreeBytes
            diskInfo.Disks(diskIndex).TotalDiskCapacity = TotalBytes
            ' Total bytes divided three times by 1024 and rounded: 536,870,912,000 bytes give 500.
            diskInfo.Disks(diskIndex).DiskCapacityGB = CULng((TotalBytes / 1024 / 1024 / 1024))
            diskInfo.Disks(diskIndex).TotalFreeSpace = FreeBytes

        End Function


        ''' <summary>
        ''' Reads the current layout of one device into DiskLayout. SetDeviceLayOut returns the unit
        ''' count, and each unit's record is fetched into a 1,025-byte buffer and read by byte
        ''' position: 0 letter, 1 system type, 4 create, 5 expand, 6 move, 7 extended.
        ''' </summary>
        Private Shared Sub BuildDiskLayout(ByRef diskInfo As DiskInformation, ByVal device As Byte)
            Dim DivceBuffer() As Byte = New Byte(1024) {}
            Dim newVolume As DiskVolume
            Dim i As Integer

            diskInfo.Disks(device).DiskLayout.Units = Interop.SetDiskLayout(device)

            For i = 1 To diskInfo.Disks(device).DiskLayout.Units

                Interop.GetVolumeInfo(device, CByte(i - 1), DivceBuffer)
                newVolume = New DiskVolume

                ' A zero byte means no drive letter and is stored as an empty string.
                If Not DivceBuffer(0) = 0 Then
                    newVolume.DriveLetter = Convert.ToChar(DivceBuffer(0))
                Else
                    newVolume.DriveLetter = String.Empty
                End If

                newVolume.SystemType = GetSystemTypeString(DivceBuffer(1))
                ' Size, offset and start LBA are separate native queries on the same device and
                ' volume.
                newVolume.VolumeSize = Interop.GetDiskVolumeData(device, CByte(i - 1), VolumeDataType.Size)
                newVolume.offset = Interop.GetDiskVolumeData(device, CByte(i - 1), VolumeDataType.OffsetLBA)
                newVolume.StartLBA = Interop.GetDiskVolumeData(device, CByte(i - 1), VolumeDataType.StartLBA)

                ' Size is divided by 1024, 1024 and 2, which is 2,097,152 in all: 41,943,040 gives
                ' 20 GB and 20,480 MB. CULng rounds halves to even.
                newVolume.TotalSizeGB = CULng(newVolume.VolumeSize / 1024 / 1024 / 2)
                newVolume.TotalSizeMB = CULng(newVolume.VolumeSize / 1024 / 2)

                If DivceBuffer(4) = 1 Then
                    newVolume.CanCreate = True
                End If
                ' SYSTEM_VOLUME is the root of the system directory without its separator, such as
                ' "C:"; a volume whose letter plus colon equals it is never marked movable or
                ' expandable. A volume without letter yields ":" and is not excluded.
                If DivceBuffer(6) = 1 AndAlso Not (newVolume.DriveLetter & ":") = SYSTEM_VOLUME Then
                    newVolume.CanMove = True
                End If

                ' Extended volumes also get the total extended size and its GB figure, converted
                ' as above.
                If DivceBuffer(7) = 1 Then
                    newVolume.InExtendedPartition = True
                    newVolume.ExtendedVolumeSize = Interop.GetIntermediateDiskVolumeData(device, CByte(i - 1), VolumeDataType.TotalExtendedSize)
                    newVolume.ExtendedVolumeSizeGB = CULng(newVolume.ExtendedVolumeSize / 1024 / 1024 / 2)
                End If

                If DivceBuffer(5) = 1 AndAlso Not (newVolume.DriveLetter & ":") = SYSTEM_VOLUME Then
                    newVolume.CanExpand = True
                End If

                ' The allowed-features query returns a byte, and any non-zero value becomes True.
                ' The right-scroll flag is queried with the LayoutWidth code and the left one with
                ' the Size code.
                newVolume.ScrollRight = Interop.GetDiskVolumeAllowedFeatures(device, CByte(i - 1), VolumeDataType.LayoutWidth)
                newVolume.ScrollLeft = Interop.GetDiskVolumeAllowedFeatures(device, CByte(i - 1), VolumeDataType.Size)
                ' Layout width arrives in twips; TwipsToPixels divides it by 15.
                newVolume.Width = TwipsToPixels(Interop.GetDiskVolumeData(device, CByte(i - 1), VolumeDataType.LayoutWidth))
                ' Slot i - 1 of a 27-entry array, so a layout with more than 27 units throws
                ' IndexOutOfRangeException.
                diskInfo.Disks(device).DiskLayout.Volumes(i - 1) = newVolume

            Next

        End Sub

        ''' <summary>
        ''' Reads the intermediate layout after a rearrange into DiskLayout, using the unit count
        ''' passed in. It fills the same fields as BuildDiskLayout except CanCreate, the scroll
        ''' flags and the offset.
        ''' </summary>
        Private Shared Sub BuildTempDiskLayout(ByRef diskInfo As DiskInformation, ByVal device As Byte, ByVal units As Integer)
            Dim DeviceBuffer() As Byte = New Byte(512) {}
            Dim newVolume As DiskVolume
            Dim i As Integer

            ' The count comes from the caller, which got it from the rearrange call.
            diskInfo.Disks(device).DiskLayout.Units = units

            For i = 1 To diskInfo.Disks(device).DiskLayout.Units

                ' The intermediate record uses the same byte positions as the current one: 0
                ' letter, 1 system type, 5 expand, 6 move, 7 extended.
                Interop.GetIntermediateVolumeInfo(device, CByte(i - 1), DeviceBuffer)
                newVolume = New DiskVolume

                If Not DeviceBuffer(0) = 0 Then
                    newVolume.DriveLetter = Convert.ToChar(DeviceBuffer(0))
                Else
                    newVolume.DriveLetter = String.Empty
                End If

                newVolume.SystemType = GetSystemTypeString(DeviceBuffer(1))
                newVolume.VolumeSize = Interop.GetIntermediateDiskVolumeData(device, CByte(i - 1), VolumeDataType.Size)
                newVolume.StartLBA = Interop.GetIntermediateDiskVolumeData(device, CByte(i - 1), VolumeDataType.StartLBA)
                newVolume.TotalSizeGB = CULng(newVolume.VolumeSize / 1024 / 1024 / 2)
                newVolume.TotalSizeMB = CULng(newVolume.VolumeSize / 1024 / 2)
                If DeviceBuffer(6) = 1 AndAlso Not (newVolume.DriveLetter & ":") = SYSTEM_VOLUME Then
                    newVolume.CanMove = True
                End If

                If DeviceBuffer(7) = 1 Then
                    newVolume.InExtendedPartition = True
                    newVolume.ExtendedVolumeSize = Interop.GetIntermediateDiskVolumeData(device, CByte(i - 1), VolumeDataType.TotalExtendedSize)
                    newVolume.ExtendedVolumeSizeGB = CULng(newVolume.ExtendedVolumeSize / 1024 / 1024 / 2)
                End If

                If DeviceBuffer(5) = 1 AndAlso Not (newVolume.DriveLetter & ":") = SYSTEM_VOLUME Then
                    newVolume.CanExpand = True
                End If

                newVolume.Width = TwipsToPixels(Interop.GetIntermediateDiskVolumeData(device, CByte(i - 1), VolumeDataType.LayoutWidth))
                diskInfo.Disks(device).DiskLayout.Volumes(i - 1) = newVolume

            Next

        End Sub

        ''' <summary>
        ''' Reads volumes from a layout buffer produced by RearrangeVolumeLayout_B. Each native call
        ''' receives the buffer's first element ByRef, which gives it the whole buffer.
        ''' </summary>
        Private Shared Sub BuildTempDiskLayout_B(ByRef diskInfo As DiskInformation, ByVal device As Byte, ByRef LayoutBuffer As Byte())
            Dim DeviceBuffer() As Byte = New Byte(512) {}
            Dim newVolume As DiskVolume
            Dim i As Integer

            diskInfo.Disks(device).DiskLayout.Units = LayoutBuffer(0)

            For i = 1 To diskInfo.Disks(device).DiskLayout.Units

                ' In this record each field after the letter sits one byte later than in
                ' BuildTempDiskLayout: 2 system type, 6 expand, 7 move, 8 extended.
                Interop.GetIntermediateVolumeInfo_B(LayoutBuffer(0), CByte(i - 1), DeviceBuffer)
                newVolume = New DiskVolume

                If Not DeviceBuffer(0) = 0 Then
                    newVolume.DriveLetter = Convert.ToChar(DeviceBuffer(0))
                Else
                    newVolume.DriveLetter = String.Empty
                End If

                newVolume.SystemType = GetSystemTypeString(DeviceBuffer(2))
                newVolume.VolumeSize = Interop.GetIntermediateDiskVolumeData_B(LayoutBuffer(0), CByte(i - 1), VolumeDataType.Size)
                newVolume.StartLBA = Interop.GetIntermediateDiskVolumeData_B(LayoutBuffer(0), CByte(i - 1), VolumeDataType.StartLBA)
                newVolume.TotalSizeGB = CULng(newVolume.VolumeSize / 1024 / 1024 / 2)
                newVolume.TotalSizeMB = CULng(newVolume.VolumeSize / 1024 / 2)
                If DeviceBuffer(7) = 1 AndAlso Not (newVolume.DriveLetter & ":") = SYSTEM_VOLUME Then
                    newVolume.CanMove = True
                End If

                If DeviceBuffer(8) = 1 Then
                    newVolume.InExtendedPartition = True
                    newVolume.ExtendedVolumeSize = Interop.GetIntermediateDiskVolumeData_B(LayoutBuffer(0), CByte(i - 1), VolumeDataType.TotalExtendedSize)
                    newVolume.ExtendedVolumeSizeGB = CULng(newVolume.ExtendedVolumeSize / 1024 / 1024 / 2)
                End If

                If DeviceBuffer(6) = 1 AndAlso Not (newVolume.DriveLetter & ":") = SYSTEM_VOLUME Then
                    newVolume.CanExpand = True
                End If

                newVolume.Width = TwipsToPixels(Interop.GetIntermediateDiskVolumeData_B(LayoutBuffer(0), CByte(i - 1), VolumeDataType.LayoutWidth))
                diskInfo.Disks(device).DiskLayout.Volumes(i - 1) = newVolume

            Next

        End Sub


        ''' <summary>
        ''' Maps a partition type byte to a file-system name. The named cases compare against
        ''' PartitionsType ordinals: 1 gives FAT12, 4 and 14 FAT16, 6 Unformatted, 7 NTFS, 11 and 12
        ''' FAT32; the extended types 5 and 15 fall through to "Unknown".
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
                ' Two further raw values are also shown as FAT32.
                Case &HDB
                    Return "FAT32"
                Case &HDE
                    Return "FAT32"
                ' The unallocated label keeps a trailing space, which any comparison with it must
                ' include.
                Case &H20
                    Return "Unallocated "
                Case Else
                    Return "Unknown"
            End Select
        End Function


        ''' <summary>
        ''' Fills the GUIDs in diskInfo from the devcon class listing for disk drives, one line per
        ''' disk in listing order. Disks(i) must already hold a Disk for every listed line, and
        ''' there can be at most 9 lines.
        ''' </summary>
        Private Shared Sub GetDiskGUIDs(ByRef diskInfo As DiskInformation)
            Dim reader As StreamReader
            Dim length, i As Integer
            Dim buffer As String, guid As String
            i = 0
            ' The reader is the devcon process's standard output; it is read to the end and closed
            ' below.
            reader = RunDevCon(DevConCommands.ListClass, "DiskDrive")

            'Skip blank line
            reader.ReadLine()

            Do While Not reader.EndOfStream

                guid = "@"
                buffer = reader.ReadLine

                ' Each GUID starts with "@" and takes the characters before the first colon, so a
                ' line "IDE\DISK&VEN_A: Disk" becomes "@IDE\DISK^&VEN_A".
                For length = 1 To buffer.Length
                    If Mid(buffer, length, 1) = ":" Then
                        'Skip the rest
                        Exit For

                    Else

                        'Ampersands are preceded by a caret
                        If Mid(buffer, length, 1) = "&" Then
                            guid = guid & "^"
                        End If
                        guid = guid & Mid(buffer, length, 1)
                    End If
                Next

                ' Trim removes any spaces kept in front of the colon.
                diskInfo.Disks(i).GUID = guid.Trim
                i = i + 1

            Loop

            reader.Close()

        End Sub


        ''' <summary>
        ''' Converts twips to pixels at 15 twips per pixel: 1500 twips give 100 pixels, rounded to
        ''' nearest with halves to even.
        ''' </summary>
        Private Shared Function TwipsToPixels(ByVal twips As ULong) As Integer
            Return CInt(twips / TWIPS_PER_PIXEL)
        End Function

        '---------------------------- Interop ----------------------------------------------

        Private Class Interop

            ''' <summary>
            ''' Declarations for the native imaging library. Byte arrays passed ByVal are pinned and
            ''' handed over as pointers, so the native side writes straight into the managed arrays;
            ''' the _B functions take a buffer's first element ByRef, which gives the same address.
            ''' </summary>
            <DllImport("EzImage.dll", EntryPoint:="SetStorageDevicesData")>
            Public Shared Function InitializeDiskDrives() As Integer
            End Function

            ''' <summary>
            ''' The device numbers passed here are zero-based.
            ''' </summary>
            <DllImport("EzImage.dll", EntryPoint:="GetStorageDevicesInfoLength")>
            Public Shared Function GetDiskInformationLength(ByVal device As Integer) As Integer
            End Function

            <DllImport("EzImage.dll", EntryPoint:="GetDeviceInformation")>
            Public Shared Function GetDiskInformation(ByVal disk As Integer, ByVal buffer() As Byte) As Integer
            End Function

            <DllImport("EzImage.dll", EntryPoint:="GetDiskDriveLetters")>
            Public Shared Function GetDiskDriveLetters(ByVal diskIndex As Integer, ByVal drives() As Byte) As Integer
            End Function

            ''' <summary>
            ''' Takes the ordinal of a DeviceInfo member, so that enum's order decides which field
            ''' is located.
            ''' </summary>
            <DllImport("EzImage.dll", EntryPoint:="GetDeviceMemberOffset")>
            Public Shared Function GetDeviceMemberOffset(ByVal member As Integer) As Integer
            End Function

            <DllImport("EzImage.dll", EntryPoint:="Get_DeviceCapacity")>
            Public Shared Function GetDiskCapacity(ByVal device As Byte) As ULong
            End Function

            <DllImport("EzImage.dll", EntryPoint:="SetDeviceLayOut")>
            Public Shared Function SetDiskLayout(ByVal device As Byte) As Integer
            End Function

            <DllImport("EzImage.dll", EntryPoint:="GetVolumesDataInfo")>
            Public Shared Function GetVolumeInfo(ByVal device As Byte, ByVal volume As Byte, ByVal layoutBuffer() As Byte) As Integer
            End Function

            ''' <summary>
            ''' Duplication type and copy percent are plain bytes; EzImage.MigrateDisk passes 0 for
            ''' both.
            ''' </summary>
            <DllImport("EzImage.dll", EntryPoint:="DuplicateDiskData")>
            Public Shared Function DuplicateDiskData(ByVal callback As MigrateDataCallback, ByVal source As Byte, ByVal destination As Byte, ByVal duplicationType As Byte, ByVal copyPercent As Byte) As Integer
            End Function

            <DllImport("EzImage.dll", EntryPoint:="CloseAllHandles")>
            Public Shared Function CloseAllHandles() As Integer
            End Function

            <DllImport("EzImage.dll", EntryPoint:="CloseAllSignaturesHandles")>
            Public Shared Function CloseAllSignatureHandles() As Integer
            End Function

            <DllImport("EzImage.dll", EntryPoint:="DisMountDevice")>
            Public Shared Function DismountDevice(ByVal device As Byte) As Integer
            End Function

            ''' <summary>
            ''' VolumeDataType is passed as its integer ordinal, so reordering that enum changes
            ''' which value is requested.
            ''' </summary>
            <DllImport("EzImage.dll", EntryPoint:="GetDiskVolumeData")>
            Public Shared Function GetDiskVolumeData(ByVal device As Byte, ByVal volume As Byte, ByVal dataType As VolumeDataType) As ULong
            End Function

            <DllImport("EzImage.dll", EntryPoint:="GetDiskVolumeAllowedFeatures")>
            Public Shared Function GetDiskVolumeAllowedFeatures(ByVal device As Byte, ByVal volume As Byte, ByVal dataType As VolumeDataType) As Byte
            End Function

            <DllImport("EzImage.dll", EntryPoint:="Get_VolumesDataInfo")>
            Public Shared Function GetIntermediateVolumeInfo(ByVal device As Byte, ByVal volume As Byte, ByVal buffer() As Byte) As Integer
            End Function

            <DllImport("EzImage.dll", EntryPoint:="Get_VolumesDataInfo_B")>
            Public Shared Function GetIntermediateVolumeInfo_B(ByRef DeviceInfo As Byte, ByVal volume As Byte, ByVal buffer() As Byte) As Integer
            End Function

            <DllImport("EzImage.dll", EntryPoint:="GetExtraSizeValue")>
            Public Shared Function GetVolumeSizeFromPercent(ByVal device As Byte, ByVal volume As Byte, ByVal percent As Byte) As Long
            End Function

            <DllImport("EzImage.dll", EntryPoint:="Get_ExtraSizeValue")>
            Public Shared Function GetVolumeSizeFromPercentForTempDisk(ByVal device As Byte, ByVal volume As Byte, ByVal percent As Byte) As Long
            End Function

            ''' <summary>
            ''' The dropposition argument receives the percent value from RearrangeVolumeLayout.
            ''' </summary>
            <DllImport("EzImage.dll", EntryPoint:="MovePartition_LayOut_A")>
            Public Shared Function RearrangeVolumeLayout_A(ByVal device As Byte, ByVal sourceVolumeID As Byte, ByVal targetVolumeID As Byte, ByVal dropposition As Byte, ByVal BytesPerSector As UInt32) As Integer
            End Function

            ''' <summary>
            ''' DeviceLayOut is the first byte of the caller's layout buffer, passed ByRef so the
            ''' new layout is written there; the path string is marshalled as ANSI, the DllImport
            ''' default.
            ''' </summary>
            <DllImport("EzImage.dll", EntryPoint:="MovePartition_LayOut_B")>
            Public Shared Function RearrangeVolumeLayout_B(ByVal devicepath As String, ByRef DeviceLayOut As Byte, ByVal sourceVolumeID As Byte, ByVal targetVolumeID As Byte, ByVal dropposition As Byte, ByVal BytesPerSector As UInt32) As Integer
            End Function

            <DllImport("EzImage.dll", EntryPoint:="Move_Partition_LayOut_Left")>
            Public Shared Function MoveVolumeLayout_Left(ByVal device As Byte, ByVal sourceVolumeID As Byte, ByVal targetloocation As ULong) As Integer
            End Function

            <DllImport("EzImage.dll", EntryPoint:="Get_DiskVolumeData")>
            Public Shared Function GetIntermediateDiskVolumeData(ByVal device As Byte, ByVal volume As Byte, ByVal dataType As VolumeDataType) As ULong
            End Function

            <DllImport("EzImage.dll", EntryPoint:="Get_DiskVolumeData_B")>
            Public Shared Function GetIntermediateDiskVolumeData_B(ByRef DeviveInfo As Byte, ByVal volume As Byte, ByVal dataType As VolumeDataType) As ULong
            End Function

            ''' <summary>
            ''' Index of the moved volume in the intermediate layout, read after a rearrange.
            ''' </summary>
            <DllImport("EzImage.dll", EntryPoint:="Get_NewVolumeIndex")>
            Public Shared Function GetTempVolumeIndex() As Byte
            End Function

            <DllImport("EzImage.dll", EntryPoint:="Get_NewVolumeIndex_B")>
            Public Shared Function GetTempVolumeIndex_B(ByRef DeviceInfo As Byte) As Byte
            End Function

            <DllImport("EzImage.dll", EntryPoint:="Partition_Tools")>
            Public Shared Function RunPartitionTools(ByVal commandBuffer() As Byte, ByVal callback As MoveVolumeCallback, ByVal buffer() As Byte) As Integer
            End Function

            ''' <summary>
            ''' Executes a command buffer against the device path; NewLocation is the start LBA from
            ''' the rearrange, and the callback receives progress.
            ''' </summary>
            <DllImport("EzImage.dll", EntryPoint:="Partition_Tools_B")>
            Public Shared Function RunPartitionTools_B(ByVal DevicePath As String, ByVal commandBuffer() As Byte, ByVal NewLocation As ULong, ByVal callback As MoveVolumeCallback, ByVal buffer() As Byte) As Integer
            End Function

            ''' <summary>
            ''' Fills the caller's buffer with the version groups that GetVersionInformation
            ''' decodes.
            ''' </summary>
            <DllImport("EzImage.dll", EntryPoint:="GetEzImageComponentsVerstion")>
            Public Shared Function GetEzImageVersions(ByVal buffer() As Byte) As Integer
            End Function

            <DllImport("EzImage.dll", EntryPoint:="CancelBackup_Restore")>
            Public Shared Function CancelCurrentOperation() As Integer
            End Function

            ''' <summary>
            ''' The return value is treated as the buffer size still needed; see GetDebugBuffer.
            ''' </summary>
            <DllImport("EzImage.dll", EntryPoint:="DumpDebugData")>
            Public Shared Function GetDebugBuffer(ByVal buffer() As Byte, ByVal bufferSize As UInt32) As Integer
            End Function

            ''' <summary>
            ''' The file name is marshalled as a null-terminated ANSI string.
            ''' </summary>
            <DllImport("EzImage.dll", EntryPoint:="SimulateUserData")>
            Public Shared Function EnableDiskSimulation(<MarshalAs(UnmanagedType.LPStr)> ByVal debugBufferFile As String, ByVal enabled As Byte) As Integer
            End Function

        End Class

        Private Enum EzImageCommands

            ''' <summary>
            ''' Written into byte 3 of the command header built by EzImage.MoveVolume.
            ''' </summary>
            MoveVolume = 5

        End Enum

    End Class

    Private Class DiskInformation
        'Holds the overall device information for all connected drives, such as the count of drives, each individual disk
        'layout, all partitios info, etc
        Public TotalDevices As Integer
        ''' <summary>
        ''' Slots 0 to 8, indexed by device number; each stays Nothing until a builder creates its
        ''' Disk.
        ''' </summary>
        Public Disks(8) As Disk
    End Class

    Private Class Disk
        'Holds the information for an individual drive(Disk)
        Public Type As Byte
        Public BusType As String
        Public MediaType As Byte
        Public IsBootSectorValid As Boolean
        Public IsRemovable As Boolean
        Public IsZBackup As Boolean
        Public TotalPartitions As Byte
        Public DiskID As Byte
        Public DiskIndex As Byte
        Public DriveLetter As String
        Public Handle As Long
        Public PartitionID As String
        Public ProductID As String
        Public VendorID As String
        Public SerialID As String
        Public NameStartingPosition As Byte
        Public ProductRevision(2) As Byte
        Public MaxBlocksPerDisk As ULong
        Public TotalBytesPerDisk As ULong
        Public TotalVolumes As Integer
        Public Volume() As VolumeInformation
        ''' <summary>
        ''' Each Disk gets its own layout object, so the builders can write units and volumes
        ''' without creating one.
        ''' </summary>
        Public DiskLayout As New DeviceLayout
        Public ComboListIndex As Integer
        Public CapacityGB As Long
        Public CapacityMB As Long
        Public CapacityTB As Long
        Public TotalDiskCapacity As ULong
        Public TotalDiskFreeSpace As ULong
        Public TotalFreeSpace As ULong
        Public DiskCapacityGB As ULong
        Public GUID As String
        Public DiskType As Byte
        Public BytesPerSector As UInt32

    End Class

    Private Class VolumeInformation

        Public Number As Byte
        Public DriveLetter As String
        Public SystemType As String

    End Class

    ''' <summary>
    ''' Volume list for one disk: Units is the count in use and Volumes has 27 slots indexed from 0.
    ''' </summary>
    Private Class DeviceLayout

        Public DeviceIndex As Byte
        Public Units As Integer
        Public Volumes(26) As DiskVolume

    End Class

    ''' <summary>
    ''' One volume as the native builders see it. VolumeSize and ExtendedVolumeSize are raw native
    ''' counts, the GB and MB fields are binary units derived from them, and Width is in pixels.
    ''' </summary>
    Private Class DiskVolume

        Public DriveLetter As String
        Public SystemType As String
        Public CanFormat As Boolean
        Public CanDelete As Boolean
        Public CanExpand As Boolean
        Public CanMove As Boolean
        Public CanCreate As Boolean
        Public ScrollRight As Boolean
        Public ScrollLeft As Boolean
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
    End Class

    ''' <summary>
    ''' Selects the devcon switch in RunDevCon: -listclass, -remove or -rescan.
    ''' </summary>
    Private Enum DevConCommands
        ListClass
        RemoveDevice
        RescanDevices
    End Enum

    ''' <summary>
    ''' Members are passed by ordinal to GetDeviceMemberOffset, so their order selects the native
    ''' field; adding or moving a member shifts every member after it.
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
        Device_SystemDisk
        Device_DD4Device
        Device_PortNumber
        Device_PathId
        Device_OsIndex
        Device_Guid
        Device_FirstDriveLetter
        Device_TotalValidPartitions
        Device_HPA
        Device_LbaSupport
        Device_MaxNativeAddress
        Device_BytesPerSector
    End Enum

    Private Enum DiskPartCommands

        ExtendVolume

    End Enum

    Private Enum VolumeFeaturs

        Move
        Create
        Delete
        ScrollRight
        ScrollLeft

    End Enum

    ''' <summary>
    ''' Passed by ordinal to the volume-data queries; two of the codes also select the left and
    ''' right scroll features in BuildDiskLayout.
    ''' </summary>
    Private Enum VolumeDataType
        SystemID
        StartLBA
        OffsetLBA
        LayoutWidth
        Size
        Position
        TotalExtendedSize
        TotalExtendedLayout
    End Enum

    ''' <summary>
    ''' Progress callback for whole-disk duplication: percent, current partition and partition
    ''' count.
    ''' </summary>
    Public Delegate Sub MigrateDataCallback(ByVal percent As Byte, ByVal partition As Byte, ByVal totalPartitions As Byte)
    ''' <summary>
    ''' Progress callback for volume moves: phase, volume, percent and a counter.
    ''' </summary>
    Public Delegate Sub MoveVolumeCallback(ByVal phase As Byte, ByVal volume As Byte, ByVal percent As Byte, ByVal counter As Integer)

#Region "Legacy code support"
    ''' <summary>
    ''' Declare statements without a character-set modifier marshal String and Char arguments as
    ''' ANSI.
    ''' </summary>
    Public Declare Function ExtendRequestedVolume Lib "EzImage.dll" (ByVal Devivce As Byte, ByVal Volume As Char, ByVal SizeToExpend As ULong) As Integer
    Public Declare Function ExtendRequestedVolume_A Lib "EzImage.dll" (ByVal DevivcePath As String, ByVal Volume As Char, ByVal SizeToExpend As ULong) As Integer
    Public Declare Function Partition_Tools_A Lib "EzImage.dll" (ByVal DevicePath As String, ByVal VolumePath As String, ByVal StartingOffset As ULong, ByVal Length As ULong, ByRef VolumeInfo As DataTypes.VolumeInfo) As Integer
    Public Declare Function ReIntilizeRemovableDevice Lib "EzImage.dll" (ByVal Devivce As Byte) As Integer
    ''' <summary>
    ''' The library name has no extension, and Windows adds .dll when loading it. pMemory is the
    ''' first byte of a caller buffer that receives a zero-terminated GUID.
    ''' </summary>
    Public Declare Function GetDeviceGuid Lib "EzImage" (ByVal Device As Byte, ByRef pMemory As Byte) As Integer
    Public Declare Function EZ_CreatePartition Lib "EzImage.dll" (ByVal Device As Byte, ByVal StartingOffset As ULong, ByVal PartitionSize As ULong, ByVal Type As PartitionsType) As Integer
    ''' <summary>
    ''' Private declaration of a reboot entry point in a second native library; RebootSystem is its
    ''' only caller here.
    ''' </summary>
    Private Declare Function ShutdownSystem Lib "EzDupliwin.dll" Alias "SystemReboot" (Optional ByVal Timeout As Integer = 0, Optional ByVal AskUser As Boolean = False, Optional ByVal Reboot As Boolean = False) As Integer
    Public Declare Function DumpDriveVolumesData Lib "EzImage.dll" (ByVal File As String, ByVal Device As Byte) As Integer
    ''' <summary>
    ''' Combines four bytes into one unsigned 32-bit value; BuildDiskInfoTable uses it for the
    ''' sector size.
    ''' </summary>
    Public Declare Function ConvertToLong Lib "EzImage.dll" (ByVal Byte0 As Byte, ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte) As UInt32

#End Region
#Region "system disk support"
    ''' <summary>
    ''' Returns the 1-based position of the first partition whose type text equals
    ''' Enums.PARTITION_SYSTEM_EFI_GUID, or 0 when none matches; RefreshDisk hands this number to
    ''' DiskPartFunctions. Every unit's type is logged as it is checked.
    ''' </summary>
    Public Shared Function GetEFIIndexPartition(ByVal Disk As SOLROTIA.DataType.DiskDrive) As Integer
        GlobalModule.WriteToLog("total units .... " & Disk.DeviceLayOut.Units)
        For i As Integer = 1 To Disk.DeviceLayOut.Units
            GlobalModule.WriteToLog(String.Format("unit - {0} guid - {1}", i, Disk.DeviceLayOut.PartitionType(i - 1).ToString))
            If Disk.DeviceLayOut.PartitionType(i - 1).ToString = Enums.PARTITION_SYSTEM_EFI_GUID Then
                Return i
            End If
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Reloads the target disk after a copy, waits for it to return with at least as many units as
    ''' the source, optionally prepares boot data, and refreshes GlobalModule.SourceDrive and
    ''' GlobalModule.targetDrive. The result is True only when ReloadDiskDrive answers non-zero,
    ''' which returns at once; every other path, successful or not, returns False.
    ''' </summary>
    Public Shared Function RefreshDisk _
    (ByVal SourceDisk As DiskDrive,
     ByVal disk As DiskDrive, Optional ByVal useVistaBootPrep As Boolean = False) As Boolean

        ' Up to 10 polling rounds of about half a second each while waiting for the target.
        Dim reconnectCount As Integer = 10
        Dim ReconnectDrive As Boolean = False
        Dim targetDriveReconnected As Boolean = False
        Dim efiDriveLetter As String = ""
        Dim efi_index As Integer = 0
        Dim lines As New ArrayList

        ' Native handles are closed before the disk is reloaded.
        EzImage.RemoveDisk()

        'Sleep for 3 seconds just in case devcon locked the disk
        System.Threading.Thread.Sleep(3000)

        Try
            GlobalModule.WriteToLog("entering.....ReloadDiskDrive...")

            ' An exception here is shown to the user, and the method carries on as if the reload
            ' had returned 0.
            Dim answer As Integer = SOLROTIA.DevCon.DevCon.ReloadDiskDrive(disk.DiskIndex, disk.GUID)

            GlobalModule.WriteToLog("exiting.....ReloadDiskDrive...")

            'sleep for three more seconds to give the disk time to load on the system
            System.Threading.Thread.Sleep(3000)
            Application.DoEvents()
            ' A non-zero answer ends the method straight away with True, skipping reconnection and
            ' boot preparation.
            If Not answer = 0 Then
                ReconnectDrive = True
            End If


        Catch ex As Exception

            MsgBox(ex.ToString, MsgBoxStyle.OkOnly)

        End Try

        If ReconnectDrive Then

            Return ReconnectDrive
        End If
        Dim targetDrivesLetters As SOLROTIA.DataType.DiskDrive = Nothing
        Dim sourceDrivesLetters As SOLROTIA.DataType.DiskDrive = Nothing
        GlobalModule.WriteToLog("wait for drive to be refresh...")
        'Wait for confirmation if the disk is connected back to the computer
        GlobalModule.drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(Enums.ProductsType.EzMigrate, True)
        ' The source is found by GUID in the refreshed list; it supplies the unit count the target
        ' has to reach.
        For Each d As SOLROTIA.DataType.DiskDrive In drivesList
            If d.Guid = SourceDisk.GUID Then
                sourceDrivesLetters = d
                Exit For
            End If
        Next

        ' Both the flag and the counter bound the loop; the counter drops first, so a round where
        ' GetDisks fails still uses up one try.
        Do While Not targetDriveReconnected AndAlso reconnectCount > 0

            reconnectCount -= 1

            Dim driveList As DiskDrive()

            Try
                ' GetDisks also refreshes GlobalModule.drivesList, which the check below reads.
                driveList = DiskManager.GetDisks()
            Catch ex As Exception
                MsgBox(ex.Message)
                Continue Do
            End Try

            For Each targetDrive As DiskDrive In driveList

                If targetDrive.GUID = disk.GUID Then
                End If
            Next

            'If the target disk has at least as many units as the source disk then we know it's connected.
            For Each drive As SOLROTIA.DataType.DiskDrive In drivesList

                If Not drive.Guid = disk.GUID Then
                Else
                    ' The target counts as reconnected once its unit count is at least the
                    ' source's: with a 3-unit source, a target showing 2 keeps the loop waiting,
                    ' while 3 or 4 is accepted.
                    If Not drive.DeviceLayOut.Units = sourceDrivesLetters.DeviceLayOut.Units AndAlso drive.DeviceLayOut.Units <= sourceDrivesLetters.DeviceLayOut.Units Then
                        Exit For
                    End If

                    GlobalModule.targetDrive = drive
                    targetDriveReconnected = True

                    Exit For

                End If

            Next

            'Waiting for the disk to be connected back to computer
            Threading.Thread.Sleep(500)
            GlobalModule.WriteToLog("Target drive is reconnected")
        Loop

        GlobalModule.WriteToLog(String.Format("reconnect_counter - {0}", reconnectCount))

        ' After 10 rounds without the target, the method gives up with False.
        If Not targetDriveReconnected Then
            Return False
        End If

        If useVistaBootPrep Then

            'Assign a temporary drive letter to the system partition on the target system
            If GlobalModule.SourceDrive.PartitinStyle = SOLROTIA.DataType.Enums.PartitionStyles.GPT Then
                ' The first free letter from D: to Z: is cut to its first two characters, so "E:\"
                ' becomes "E:", and the target's EFI partition position is looked up for DiskPart.
                efiDriveLetter = DiskManager.GetNextAvailableDriveLetter().Substring(0, 2)
                efi_index = GetEFIIndexPartition(GlobalModule.targetDrive)
                GlobalModule.WriteToLog("efi index is...." & efi_index)
                If efi_index = 0 Then
                    GlobalModule.WriteToLog("Unable to find index to th efi partition")
                    Return False
                End If
                ' The letter is assigned through DiskPart; its output lines collect in lines.
                DiskPart.DiskPartFunctions(GlobalModule.targetDrive.DiskIndex, efiDriveLetter, efi_index, DiskPart.DiskPart_Functions.AssignLetter, lines)

            End If

            ' Refreshed so that the new letter shows in the lookups below.
            GlobalModule.drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(Enums.ProductsType.EzMigrate, True)

        End If

        Try
            'Source drive
            For Each drive As SOLROTIA.DataType.DiskDrive In GlobalModule.drivesList
                If Not drive.Guid = SourceDisk.GUID Then
                Else

                    sourceDrivesLetters = drive
                    Exit For

                End If
            Next


            For Each target As SOLROTIA.DataType.DiskDrive In GlobalModule.drivesList

                If Not target.Guid = disk.GUID Then
                Else
                    targetDrivesLetters = target
                    Exit For

                End If


            Next


        Catch ex As Exception
            GlobalModule.WriteToLog("Source Drive Letters " & ex.Message)
            Return False
        End Try

        Try
            ' Waits for the target's volumes to get letters; if that fails, disk drives are
            ' rescanned and the wait is repeated once, with its result ignored.
            If Not WaitforDriveLetterAssignment(targetDrivesLetters, sourceDrivesLetters, False) Then
                SOLROTIA.DevCon.DevCon.ScanDiskDrive()
                Application.DoEvents()
                WaitforDriveLetterAssignment(targetDrivesLetters, sourceDrivesLetters, False)
            End If
        Catch ex As Exception

        End Try
        ' A two-second pause before the final refresh, which passes False to GetDiskDrives where
        ' the other refreshes in this file pass True.
        System.Threading.Thread.Sleep(2000)
        GlobalModule.drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(Enums.ProductsType.EzMigrate, False)

        'Source drive
        Try
            ' The global source and target records are replaced with the fresh entries matched by
            ' GUID.
            For Each drive As SOLROTIA.DataType.DiskDrive In GlobalModule.drivesList

                If drive.Guid = SourceDisk.GUID Then

                    GlobalModule.SourceDrive = drive
                    Exit For

                End If
            Next

        Catch ex As Exception
            GlobalModule.WriteToLog("Source Drive Letters " & ex.Message)
        End Try

        Try
            For Each drive As SOLROTIA.DataType.DiskDrive In GlobalModule.drivesList

                If drive.Guid = disk.GUID Then

                    GlobalModule.targetDrive = drive

                    Exit For

                End If
            Next

        Catch ex As Exception
            GlobalModule.WriteToLog("Target Drive Letters->(2) " & ex.Message)
        End Try

        If useVistaBootPrep Then
            Dim _bcd As New EzUtilities.bcd
            ' Prepares the boot manager on the target from the source. On any result other than
            ' Success the boot editor wizard is tried, and a failure there is only logged.
            Dim err As SOLROTIA.DataType.Enums.BcdDataReturnCods = _bcd.PrepareVistaBootManager(GlobalModule.SourceDrive, GlobalModule.targetDrive)
            ' efiDriveLetter is non-empty only when a letter was assigned for a GPT source. The
            ' letter is removed whether or not boot preparation succeeded.
            If Not efiDriveLetter = "" Then
                DiskPart.DiskPartFunctions(GlobalModule.targetDrive.DiskIndex, efiDriveLetter, efi_index, DiskPart.DiskPart_Functions.RemoveLetter, lines)
            End If
            Select Case err
                Case SOLROTIA.DataType.Enums.BcdDataReturnCods.Success
                    Exit Select
                Case Else
                    WriteToLog(String.Format("{0} The Boot record was Failed to updated....error code ({1} try boot editor ", Now, err))
                    ' The wizard's result replaces err for logging only; the method's return value
                    ' is not affected.
                    err = BCDEdit.booteditor_wizard()
                    If Not err = SOLROTIA.DataType.Enums.BcdDataReturnCods.Success Then
                        WriteToLog(String.Format("{0} Boot editor failed ...error code ({1} try boot editor ", Now, err))
                    End If

            End Select
        End If

        Return ReconnectDrive

    End Function

    ''' <summary>
    ''' Returns the first letter from D: to Z: not reported by Directory.GetLogicalDrives, in the
    ''' form "E:\", or Nothing when every one is taken. A: to C: are never offered.
    ''' </summary>
    Public Shared Function GetNextAvailableDriveLetter() As String

        Dim alpha() As String
        Dim LetterFound As String
        Dim alreadyinuse() As String

        Dim bFound As Boolean = False

        Dim item As String

        alpha = {"D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", "K:\", "L:\", "M:\", "N:\", "O:\", "P:\", "Q:\", "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", "Y:\", "Z:\"}

        ' GetLogicalDrives reports roots as "C:\", the same form as the candidates, so
        ' Array.IndexOf can compare them directly.
        alreadyinuse = System.IO.Directory.GetLogicalDrives

        For Each item In alpha
            If System.Array.IndexOf(alreadyinuse, item) >= 0 Then
            Else
                LetterFound = item
                Exit For
            End If
        Next
        Return LetterFound
    End Function

    ''' <summary>
    ''' Polls until every used partition of disk has a drive letter, then replaces disk with the
    ''' fresh DiskDrive through ByRef and returns True. It returns False after 60 seconds of timer
    ''' time or after 200 rounds of at least half a second, whichever comes first.
    ''' </summary>
    Public Shared Function WaitforDriveLetterAssignment _
    (ByRef disk As SOLROTIA.DataType.DiskDrive,
     ByRef Source As SOLROTIA.DataType.DiskDrive,
     Optional ByVal skipServer2003 As Boolean = True) _
     As Boolean

        Dim targetNumUnits As Integer
        ' A Windows Forms timer, whose Tick fires only while messages are pumped; the
        ' Application.DoEvents call in the loop lets it fire during polling.
        Dim timeoutcounter As Timer = New Timer()
        Dim ErrorMessage As String

        Dim DriveLetterTest As Boolean = False
        Dim TryDismount As Integer = 0

        AddHandler timeoutcounter.Tick, AddressOf TimeoutCounterTimeOut
        timeoutcounter.Interval = 60000
        timeoutcounter.Tag = ""
        timeoutcounter.Enabled = True
        Dim Index As Integer = 0
        ' The target unit count comes from the source; if the source cannot be read it stays 0,
        ' and the first disk matching the GUID is then accepted without any letter check.
        Try
            Dim driveDisk As Integer = Source.Volumes.Length
            targetNumUnits = Source.DeviceLayOut.Units
        Catch ex As Exception
            GlobalModule.WriteToLog("WaitforDriveLetterAssignment Invalid Source Drive ->" & ex.Message)
        End Try

        'Loop to try 200 times
        For iCount As Integer = 1 To 200

            'After 25 times of trying, deal with the problem
            If TryDismount = 25 Then
                ' Every 25 rounds the disk drives are rescanned through devcon.
                SOLROTIA.DevCon.DevCon.ScanDiskDrive()
                TryDismount = 0
            End If

            'Get device information
            Try
                ' The global drive list is refreshed every round, so other code sees the latest
                ' scan.
                GlobalModule.drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(Enums.ProductsType.EzMigrate, True)
                Application.DoEvents()

            Catch ex As Exception
                GlobalModule.WriteToLog("WaitforDriveLetterAssignment Error Scanning ->" & ex.Message)
            End Try

            'Find the disk were working with
            For Each drive As SOLROTIA.DataType.DiskDrive In GlobalModule.drivesList
                Try
                    ' GUIDs are compared case-insensitively.
                    If drive.Guid.ToLower = disk.Guid.ToLower Then

                        'Loop to see if each partition has obtained a drive letter yet
                        Try

                            'Try to make sure it has enough units before moving on
                            If drive.DeviceLayOut.Units < targetNumUnits Then
                                ' Too few units so far: the drive loop ends and the next round
                                ' tries again.
                                Exit For

                            End If

                            Dim lettersAssigned As Boolean = True

                            For i As Integer = 1 To targetNumUnits
                                ' Unallocated entries are ignored. A partition without a letter on
                                ' both disks is accepted; one that has a letter on the source but
                                ' none yet on the target makes the round wait. Source is read at
                                ' the same positions, so it needs at least targetNumUnits entries.
                                If drive.DeviceLayOut.SystemID(i - 1).ToLower.Contains("unallocated ") Then

                                Else
                                    'The partition is one we are going to use
                                    If drive.DeviceLayOut.DriveLetter(i - 1) = String.Empty AndAlso Source.DeviceLayOut.DriveLetter(i - 1) = String.Empty Then

                                    ElseIf drive.DeviceLayOut.DriveLetter(i - 1) = String.Empty Then

                                        'If not, wait...
                                        lettersAssigned = False
                                        Exit For
                                    End If

                                End If

                            Next

                            If Not lettersAssigned Then
                                Exit For
                            End If

                            'All the drive letters are assigned
                            disk = drive
                            ' The timer is disposed before each of the three returns.
                            timeoutcounter.Dispose()

                            Return True

                        Catch ex As Exception


                            GlobalModule.WriteToLog("WaitforDriveLetterAssignment(Backup)->" & ex.Message)

                            Exit For

                        End Try

                    End If

                Catch ex As Exception

                    GlobalModule.WriteToLog("WaitforDriveLetterAssignment ->" & ex.Message)

                End Try
            Next

            ' Diagnostic only: logs the matched disk's unit count against the expected count each
            ' round.
            For Each drive As SOLROTIA.DataType.DiskDrive In GlobalModule.drivesList
                If drive.Guid.ToLower = disk.Guid.ToLower Then
                    GlobalModule.WriteToLog("disk.Guid -> " & disk.Guid)
                    GlobalModule.WriteToLog("drive.DeviceLayOut.Units ->" & drive.DeviceLayOut.Units & " Expecting: " & targetNumUnits)

                    Exit For

                End If
            Next

            'Waiting for the drive letters to be assigned
            Threading.Thread.Sleep(500)
            ' Counts rounds toward the next rescan.
            TryDismount += 1

            'If timed out, report an error
            If timeoutcounter.Tag = "Time Out" Then

                ' TimeoutCounterTimeOut sets the timer's Tag to "Time Out" after 60 seconds.
                timeoutcounter.Dispose()
                ErrorMessage = Now & " Time -> WaitforDriveLetterAssignment"
                GlobalModule.WriteToLog(ErrorMessage)

                Return False

            End If

        Next

        timeoutcounter.Dispose()
        Return False

    End Function

    ''' <summary>
    ''' Tick handler: stops the timer so it fires only once and marks it through Tag, which the
    ''' polling loop checks.
    ''' </summary>
    Private Shared Sub TimeoutCounterTimeOut(ByVal sender As Object, ByVal e As EventArgs)

        Dim counter As Timer = CType(sender, Timer)
        counter.Enabled = False
        counter.Tag = "Time Out"

    End Sub

#End Region

#Region "expand methods"

    ''' <summary>
    ''' Extends a volume with DiskPart, trying up to nine times and shrinking the requested growth
    ''' by 1024 MB after each unrecognised result. Starting from 3000 MB the requests are 3000, 1976
    ''' and 952; the value then turns negative and the plain extend command, which takes all
    ''' adjacent free space, is sent on the remaining tries. True means DiskPart reported success,
    ''' and DiskPart's validation message throws at once.
    ''' </summary>
    Public Shared Function ExpandVolume(ByVal driveLetter As String, ByVal additionalSizeMB As Integer) As Boolean
        Dim results As String
        ' An empty or Nothing name passes this check, while spaces, quotes and any punctuation
        ' other than ":" and "\" are rejected before the name reaches the script.
        If Not IsSafeVolumeName(driveLetter) Then
            WriteToLog("Could not expand volume " & driveLetter & ": invalid volume name")
            Return False
        End If
        For i As Integer = 0 To 8
            ' The two commands are split back into lines by RunDiskPart; the size clause is added
            ' only for a positive amount.
            Dim input As String = "select volume " & driveLetter & vbCrLf & "extend"
            If additionalSizeMB > 0 Then
                input &= " size=" & additionalSizeMB
            End If
            Dim reader As StreamReader = RunDiskPart(input)
            results = reader.ReadToEnd()
            reader.Close()
            ' Each run's full output is read before the next decision.
            If results.Contains(SUCCESSFULLY_EXTENDED) Then
                Return True
            ElseIf results.Contains(DISKPART_VALIDATION_ERROR) Then
                WriteToLog("Could not expand volume " & driveLetter & " by additional size: " & additionalSizeMB & _
                           "MB. Result: " & results)
                ' This message ends the retries at once with an exception, after the output has
                ' been logged.
                Throw New Exception("Unable to expand the volume. Your DiskPart utility may be corrupted. Please contact SOLROTIA for support.")
            Else
                additionalSizeMB = additionalSizeMB - 1024
            End If
        Next
        ' The log records the last requested size and the last output.
        WriteToLog("Could not expand volume " & driveLetter & " by additional size: " & additionalSizeMB & _
                   "MB. Result: " & results)
        Return False
    End Function

    ''' <summary>
    ''' Runs a MoveVolumeOperation obtained from RearrangeVolumeLayout or RearrangeVolumeLayout_B;
    ''' the native integer result is returned as DiskManagerCodes.
    ''' </summary>
    Public Shared Function MoveVolume(ByVal operation As MoveVolumeOperation, ByVal callback As MoveVolumeCallback) As DiskManagerCodes
        Return CType(EzImage.MoveVolume(operation, callback), DiskManagerCodes)
    End Function

#End Region

    ''' <summary>
    ''' Computes a volume move on the disk with native index diskIndex and copies the resulting
    ''' intermediate layout into newDisk, one Volume per layout unit; the returned operation is then
    ''' passed to MoveVolume.
    ''' </summary>
    Public Shared Function RearrangeVolumeLayout(ByVal diskIndex As Byte, ByVal sourceVolumeID As Byte, ByVal targetVolumeID As Byte, ByVal percent As Byte, ByRef newDisk As DiskDrive, BytesPerSector As UInt32) As MoveVolumeOperation
        Dim tempDisk As New Disk
        Dim operation As MoveVolumeOperation
        Dim i As Integer

        ' tempDisk is replaced through the ByRef parameter by the Disk that GetTempDisk built.
        operation = EzImage.RearrangeVolumeLayout(diskIndex, sourceVolumeID, targetVolumeID, percent, tempDisk, BytesPerSector)

        newDisk.DiskID = tempDisk.DiskID
        newDisk.DiskIndex = tempDisk.DiskIndex
        ' The model carries the capacity label built into the product text, such as "Model ATA
        ' (500 GB)".
        newDisk.Model = tempDisk.ProductID
        newDisk.GUID = tempDisk.GUID
        ReDim newDisk.Volumes(tempDisk.DiskLayout.Units - 1)

        For i = 0 To tempDisk.DiskLayout.Units - 1

            With tempDisk.DiskLayout.Volumes(i)

                newDisk.Volumes(i).CanCreate = .CanCreate
                newDisk.Volumes(i).CanDelete = .CanDelete
                newDisk.Volumes(i).CanExpand = .CanExpand
                newDisk.Volumes(i).CanFormat = .CanFormat
                newDisk.Volumes(i).CanMove = .CanMove
                newDisk.Volumes(i).DriveLetter = .DriveLetter
                newDisk.Volumes(i).Format = .SystemType
                newDisk.Volumes(i).FreeSpaceGB = .TotalFreeGB

                newDisk.Volumes(i).InExtendedPartition = .InExtendedPartition
                ' The letter plus a colon is looked for in the system directory, so "C" matches
                ' C:\Windows\system32.
                newDisk.Volumes(i).IsSystemVolume = (.DriveLetter <> String.Empty AndAlso Environment.SystemDirectory.Contains(.DriveLetter & ":"))
                newDisk.Volumes(i).SizeGB = .TotalSizeGB
                newDisk.Volumes(i).SizeMB = .TotalSizeMB
                newDisk.Volumes(i).UsedSpaceGB = .TotalUsedGB
                ' VolumeID is the position in the intermediate layout.
                newDisk.Volumes(i).VolumeID = i
                newDisk.Volumes(i).Width = .Width

            End With

        Next

        Return operation

    End Function

    ''' <summary>
    ''' Same as RearrangeVolumeLayout for a disk found by GUID in GlobalModule.drivesList; the
    ''' returned operation also carries the device path MoveVolume uses.
    ''' </summary>
    Public Shared Function RearrangeVolumeLayout_B(ByVal guid As String, ByVal sourceVolumeID As Byte, ByVal targetVolumeID As Byte, ByVal percent As Byte, ByRef newDisk As DiskDrive, BytesPerSector As UInt32) As MoveVolumeOperation
        Dim tempDisk As New Disk
        Dim operation As MoveVolumeOperation
        Dim i As Integer

        operation = EzImage.RearrangeVolumeLayout_B(guid, sourceVolumeID, targetVolumeID, percent, tempDisk, BytesPerSector)

        newDisk.DiskID = tempDisk.DiskID
        newDisk.DiskIndex = tempDisk.DiskIndex
        newDisk.Model = tempDisk.ProductID
        newDisk.GUID = tempDisk.GUID
        ReDim newDisk.Volumes(tempDisk.DiskLayout.Units - 1)

        For i = 0 To tempDisk.DiskLayout.Units - 1

            With tempDisk.DiskLayout.Volumes(i)

                newDisk.Volumes(i).CanCreate = .CanCreate
                newDisk.Volumes(i).CanDelete = .CanDelete
                newDisk.Volumes(i).CanExpand = .CanExpand
                newDisk.Volumes(i).CanFormat = .CanFormat
                newDisk.Volumes(i).CanMove = .CanMove
                newDisk.Volumes(i).DriveLetter = .DriveLetter
                newDisk.Volumes(i).Format = .SystemType
                newDisk.Volumes(i).FreeSpaceGB = .TotalFreeGB

                newDisk.Volumes(i).InExtendedPartition = .InExtendedPartition
                newDisk.Volumes(i).IsSystemVolume = (.DriveLetter <> String.Empty AndAlso Environment.SystemDirectory.Contains(.DriveLetter & ":"))
                newDisk.Volumes(i).SizeGB = .TotalSizeGB
                newDisk.Volumes(i).SizeMB = .TotalSizeMB
                newDisk.Volumes(i).UsedSpaceGB = .TotalUsedGB
                newDisk.Volumes(i).VolumeID = i
                newDisk.Volumes(i).Width = .Width

            End With

        Next

        Return operation

    End Function


    ''' <summary>
    ''' isTempDisk selects the intermediate layout of the last rearrange instead of the current one.
    ''' </summary>
    Public Shared Function GetVolumeSizeFromPercent(ByVal diskIndex As Byte, ByVal volume As Byte, ByVal percent As Byte, ByVal isTempDisk As Boolean) As Long
        Return EzImage.GetVolumeSizeFromPercent(diskIndex, volume, percent, isTempDisk)
    End Function

    ''' <summary>
    ''' Binary conversion: 2048 MB give 2.0.
    ''' </summary>
    Public Shared Function ConvertMBtoGB(ByVal sizeMB As Long) As Double
        Return sizeMB / 1024
    End Function

    Public Shared Sub RebootSystem()
        ' Arguments are Timeout 0, AskUser False and Reboot True.
        ShutdownSystem(0, False, True)
    End Sub

    ''' <summary>
    ''' Reads version strings of three native components. GetDisks runs first, so the version query
    ''' follows a fresh device scan. The buffer holds three groups, each a marker byte followed by
    ''' 11 character bytes, at 6 to 16, 18 to 28 and 30 to 40; a group is read only when its marker
    ''' equals VERSION_IDENTIFIER, and zero bytes inside it are skipped.
    ''' </summary>
    Public Shared Function GetVersionInformation() As DiskManagerVersionInfo
        Dim buffer(50) As Byte
        Dim versionInfo As New DiskManagerVersionInfo
        ' Static keeps the value for the life of the program; it is only read.
        Static VERSION_IDENTIFIER As Integer = &HA5

        GetDisks()
        buffer = EzImage.GetVersionBuffer()
        If buffer(5) = VERSION_IDENTIFIER Then
            For i As Integer = 6 To 16
                If buffer(i) <> 0 Then
                    versionInfo.EzImageVersion &= Convert.ToChar(buffer(i))
                End If
            Next

        End If
        If buffer(17) = VERSION_IDENTIFIER Then
            For i As Integer = 18 To 28
                If buffer(i) <> 0 Then
                    versionInfo.EzImageDriverVersion &= Convert.ToChar(buffer(i))
                End If
            Next

        End If
        If buffer(29) = VERSION_IDENTIFIER Then
            For i As Integer = 30 To 40
                If buffer(i) <> 0 Then
                    versionInfo.EzSnapVersion &= Convert.ToChar(buffer(i))
                End If
            Next

        End If


        Return versionInfo

    End Function

    Public Shared Sub CancelCurrentOperation()
        EzImage.CancelCurrentOperation()

    End Sub

    ''' <summary>
    ''' Writes the native debug dump to EzImageDebug.hex in filePath, replacing any existing file.
    ''' GetDisks runs first, so the dump follows a fresh device scan; failures are logged, not
    ''' thrown.
    ''' </summary>
    Public Shared Sub DumpDebugInformation(ByVal filePath As String)
        Try
            GetDisks()
            Dim debugBytes As Byte() = EzImage.GetDebugBuffer()
            ' CreateText opens the file, and the raw bytes go to its underlying FileStream rather
            ' than through the text writer.
            Dim File As FileStream = System.IO.File.CreateText(System.IO.Path.Combine(filePath, "EzImageDebug.hex")).BaseStream
            File.Write(debugBytes, 0, debugBytes.Length)
            File.Flush()
            File.Close()
        Catch ex As Exception
            WriteToDebug("--> Could not dump debug information: " + ex.ToString)
            WriteToLog("Could not dump debug information: " + ex.Message)
        End Try
    End Sub

    Public Shared Sub EnableDiskSimulation(ByVal debugBufferFile As String)
        EzImage.EnableDiskSimulation(debugBufferFile)
    End Sub

    ''' <summary>
    ''' Converts a volume to NTFS with convert.exe, answering its label prompt with the current
    ''' label; the drive letter is given without a colon. Any output that lacks the completion text
    ''' is thrown as the exception message.
    ''' </summary>
    Public Shared Sub ConvertVolumeToNTFS(ByVal driveLetter As String)
        ' GetLabelForVolume returns empty for a name IsSafeVolumeName rejects, and RunConvertTool
        ' then substitutes "New Volume".
        Dim reader As StreamReader = RunConvertTool(driveLetter, GetLabelForVolume(driveLetter))
        Dim results As String = reader.ReadToEnd()

        If Not results.Contains(CONVERSION_COMPLETE) Then
            Throw New Exception(results)
        End If

    End Sub

    Public Shared Sub Install64bitDrivers()
        Try
            ' Starts the driver installer from the program folder without waiting for it; a start
            ' failure is logged.
            System.Diagnostics.Process.Start(Path.Combine(Application.StartupPath, "EzImage64DriverInstall.exe"))
        Catch ex As Exception
            WriteToLog("Error installing drivers: " + ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Imports a registry script with regedit, hidden and without waiting for it to finish.
    ''' </summary>
    Private Shared Sub RunRegistryScript(ByVal scriptFile As String)

        Dim regedit As New Process()

        regedit.StartInfo.Arguments = scriptFile
        regedit.StartInfo.FileName = "regedit.exe"
        regedit.StartInfo.UseShellExecute = False
        regedit.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        regedit.Start()

    End Sub

    ''' <summary>
    ''' Issues devcon -rescan with no further argument.
    ''' </summary>
    Private Shared Sub RescanAllDisks()
        RunDevCon(DevConCommands.RescanDevices, String.Empty)
    End Sub

    ''' <summary>
    ''' Accepts only letters, digits, ":" and "\", so "C:" and "E:\" pass and "C: x" fails on its
    ''' space. Nothing and empty return True, so callers must handle an empty name themselves.
    ''' </summary>
    Private Shared Function IsSafeVolumeName(ByVal volumeName As String) As Boolean
        If String.IsNullOrEmpty(volumeName) Then
            Return True
        End If
        For Each c As Char In volumeName
            If Not (Char.IsLetterOrDigit(c) OrElse c = ":"c OrElse c = "\"c) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Runs "bcdedit /store X:\boot\bcd /enum all" through a batch file in the current directory,
    ''' shows the output in a message box and saves it to BCDData.txt. True means the batch ran and
    ''' its output was saved; bcdedit's own outcome is not examined. Volume is a letter without
    ''' colon.
    ''' </summary>
    Private Shared Function BCDFileExists(ByVal Volume As String) As Boolean

        Dim VistaScript As New StringBuilder
        Dim scriptfile As StreamWriter
        Dim _process As New Process

        ' Checked before the letter is written into a batch command line.
        If Not IsSafeVolumeName(Volume) Then
            WriteToLog("Invalid volume name for the BCD query: " & Volume)
            Return False
        End If

        VistaScript.Append("bcdedit /store " + Volume + ":\boot\bcd /enum all")
        Try
            ' The batch file is created or overwritten in the current working directory; a failure
            ' here is logged and the run is still attempted.
            scriptfile = File.CreateText("BCDFile.bat")
            scriptfile.Write(VistaScript.ToString)
            scriptfile.Close()
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("--> Exception creating Vista boot settings script: " + ex.ToString)
            WriteToLog("Error creating Vista boot settings script: " + ex.ToString)

        End Try

        Try
            _process.StartInfo.CreateNoWindow = True
            ' Output is redirected and read to the end before anything is saved, so the data file
            ' holds the full listing.
            _process.StartInfo.RedirectStandardOutput = True
            _process.StartInfo.UseShellExecute = False
            _process.StartInfo.FileName = "BCDFile.bat"
            _process.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            _process.Start()
            Dim OutPuttext As String = _process.StandardOutput.ReadToEnd()
            MsgBox("BCD File Result for Volume " + Volume + ":" + vbCrLf + OutPuttext)

            Dim BcdDataFile As StreamWriter

            BcdDataFile = File.CreateText("BCDData.txt")
            BcdDataFile.Write(OutPuttext)
            BcdDataFile.Flush()
            BcdDataFile.Close()

            Return True
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("--> Exception running Vista boot settings script: " + ex.ToString)
            WriteToLog("Error running Vista boot settings script: " + ex.ToString)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Updates boot settings for each lettered volume of the target disk; volumes without a letter
    ''' are skipped.
    ''' </summary>
    Private Shared Sub PrepareVistaBootForDisk(ByVal targetDisk As DiskDrive)

        For Each vol As Volume In targetDisk.Volumes

            If vol.DriveLetter <> String.Empty Then
                ChangeVistaBootSettingsForVolume(vol)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Writes four bcdedit commands that point the default entry's osdevice and device, and the
    ''' bootmgr and ntldr entries, at this volume's own partition in the store on that volume, then
    ''' runs them from ChangeVistaBootSettings.bat and logs the output.
    ''' </summary>
    Private Shared Sub ChangeVistaBootSettingsForVolume(ByVal vol As Volume)

        Dim VistaScript As New StringBuilder
        Dim scriptfile As StreamWriter
        Dim _process As New Process

        ' The letter is checked before it is placed in the batch file.
        If Not IsSafeVolumeName(vol.DriveLetter) Then
            WriteToLog("Invalid volume name for the Vista boot settings: " & vol.DriveLetter)
            Exit Sub
        End If

        VistaScript.Append("bcdedit /store " & vol.DriveLetter & ":\boot\bcd /set {default} osdevice partition=" & vol.DriveLetter & ":" & vbCrLf)
        VistaScript.Append("bcdedit /store " & vol.DriveLetter & ":\boot\bcd /set {default} device partition=" & vol.DriveLetter & ":" & vbCrLf)

        VistaScript.Append("bcdedit /store " & vol.DriveLetter & ":\boot\bcd /set {bootmgr} device partition=" & vol.DriveLetter & ":" & vbCrLf)
        VistaScript.Append("bcdedit /store " & vol.DriveLetter & ":\boot\bcd /set {ntldr} device partition=" & vol.DriveLetter & ":" & vbCrLf)

        Try
            scriptfile = File.CreateText("ChangeVistaBootSettings.bat")
            scriptfile.Write(VistaScript.ToString)
            scriptfile.Close()
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("--> Exception creating Vista boot settings script: " + ex.ToString)
            WriteToLog("Error creating Vista boot settings script: " + ex.ToString)

        End Try

        Try
            _process.StartInfo.CreateNoWindow = True
            _process.StartInfo.RedirectStandardOutput = True
            _process.StartInfo.UseShellExecute = False
            _process.StartInfo.FileName = "ChangeVistaBootSettings.bat"
            _process.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            _process.Start()
            WriteToLog("Vista boot settings set for volume " + vol.DriveLetter + ":" + vbCrLf + _process.StandardOutput.ReadToEnd())
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("--> Exception running Vista boot settings script: " + ex.ToString)
            WriteToLog("Error running Vista boot settings script: " + ex.ToString)
        End Try

        Try

        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("--> Exception deleting Vista boot settings script: " + ex.ToString)
            WriteToLog("Error deleting Vista boot settings script: " + ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Starts devcon from the system directory with a switch chosen by command and the parameter
    ''' appended. For RemoveDevice it runs through a batch file that redirects output to
    ''' DevConAnswer.txt, waits for it and returns a reader on that file; otherwise it returns the
    ''' running process's standard output. Either way the caller must read and close the reader.
    ''' </summary>
    Private Shared Function RunDevCon(
    ByVal command As DevConCommands,
    ByVal parameter As String) _
    As StreamReader

        Dim _process As New Process
        Dim scriptfile As StreamWriter

        _process.StartInfo.FileName = Environment.SystemDirectory & "\devcon.exe"

        Select Case command

            Case DevConCommands.ListClass

                _process.StartInfo.Arguments = "-listclass "

            Case DevConCommands.RemoveDevice

                _process.StartInfo.Arguments = "-remove "

            Case DevConCommands.RescanDevices

                _process.StartInfo.Arguments = "-rescan "

        End Select

        ' The parameter follows the switch's trailing space, so "DiskDrive" gives "-listclass
        ' DiskDrive".
        _process.StartInfo.Arguments &= parameter
        _process.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        _process.StartInfo.CreateNoWindow = True
        _process.StartInfo.RedirectStandardOutput = True
        _process.StartInfo.UseShellExecute = False

        If command = DevConCommands.RemoveDevice Then

            scriptfile = File.CreateText("DevCon.bat")

            scriptfile.Write(_process.StartInfo.FileName + " " + _process.StartInfo.Arguments + " >DevConAnswer.txt")

            scriptfile.Flush()
            scriptfile.Close()

            ' Shell with Wait set to True blocks until the batch finishes; the batch is then
            ' deleted, and the answer file stays for the returned reader.
            Shell("DevCon.bat", AppWinStyle.Hide, True)

            File.Delete("DevCon.bat")

            Return File.OpenText("DevConAnswer.txt")

        End If

        _process.Start()

        ' The method does not wait for the process; the caller reads its output as it arrives.
        Return _process.StandardOutput

    End Function

    ''' <summary>
    ''' Starts convert.exe for the drive with /fs:ntfs /x and writes the label to standard input as
    ''' the answer to convert's prompt for the current volume label.
    ''' </summary>
    Private Shared Function RunConvertTool(ByVal driveLetter As String, ByVal volumeLabel As String) As StreamReader
        Dim convertProcess As New Process()
        ' Visual Basic treats Nothing as equal to an empty string here, so a Nothing label is
        ' replaced as well.
        If volumeLabel = String.Empty Then
            volumeLabel = "New Volume" ' make it work with unlabeled volumes
        End If
        convertProcess.StartInfo.FileName = Path.Combine(Environment.SystemDirectory, "convert.exe")
        convertProcess.StartInfo.Arguments = driveLetter + ": /fs:ntfs /x"
        convertProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        convertProcess.StartInfo.CreateNoWindow = True
        convertProcess.StartInfo.RedirectStandardInput = True
        convertProcess.StartInfo.RedirectStandardOutput = True
        convertProcess.StartInfo.UseShellExecute = False
        convertProcess.Start()
        convertProcess.StandardInput.AutoFlush = True
        ' AutoFlush sends the label at once, and closing the input afterwards gives convert end of
        ' input for any further prompt.
        convertProcess.StandardInput.WriteLine(volumeLabel)
        convertProcess.StandardInput.Close()
        Try
            ' The reader is taken before the Finally closes the Process object; the caller reads
            ' and closes it.
            Return convertProcess.StandardOutput
        Finally
            convertProcess.Close()
        End Try
    End Function

    ''' <summary>
    ''' Runs DiskPart with the given script text fed through standard input and returns its standard
    ''' output for the caller to read and close. DISKPART_PATH is preferred, then DISKPART_ALT_PATH,
    ''' and DiskPartNotInstalledException is thrown when neither file exists.
    ''' </summary>
    Private Shared Function RunDiskPart(ByVal input As String) As StreamReader
        Dim diskPartProcess As New Process()
        ' Turn off file system redirector, this allows the compatibility
        ' path to stay consistent for both x32 and x64 computers
        Dim oldvalue As Long
        Try
            ' Redirection is switched off for the current thread only; oldvalue keeps the previous
            ' state, and the Finally below restores it from the same variable.
            If (IsWow64) Then
                Wow64DisableWow64FsRedirection(oldvalue)
            End If
        Catch ex As Exception

        End Try
        If (File.Exists(DISKPART_PATH)) Then
            diskPartProcess.StartInfo.FileName = DISKPART_PATH
        ElseIf File.Exists(DISKPART_ALT_PATH) Then
            diskPartProcess.StartInfo.FileName = DISKPART_ALT_PATH
        Else
            Throw New DiskPartNotInstalledException
        End If
        diskPartProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        diskPartProcess.StartInfo.CreateNoWindow = True
        diskPartProcess.StartInfo.RedirectStandardInput = True
        diskPartProcess.StartInfo.RedirectStandardOutput = True
        diskPartProcess.StartInfo.UseShellExecute = False
        diskPartProcess.StartInfo.WorkingDirectory = Environment.SystemDirectory
        diskPartProcess.Start()
        ' Splitting on both CR and LF leaves an empty entry between each pair: "select volume E"
        ' CRLF "extend" yields "select volume E", "" and "extend", and the empty entry is skipped.
        Dim lines() As String = input.Split(vbCrLf.ToCharArray())
        For Each line As String In lines
            If line = String.Empty Then
                Continue For
            End If
            diskPartProcess.StandardInput.WriteLine(line)
        Next
        ' Closing standard input marks the end of the script, so DiskPart reaches the end of its
        ' input after the last command.
        diskPartProcess.StandardInput.Close()
        Try
            Return diskPartProcess.StandardOutput
        Finally
            ' The Process object is closed and redirection reverted after the reader has been
            ' taken; failures while reverting are ignored.
            diskPartProcess.Close()
            Try
                If (IsWow64) Then
                    Wow64RevertWow64FsRedirection(oldvalue)
                End If
            Catch ex As Exception

            End Try
        End Try
    End Function

    ''' <summary>
    ''' Reads the volume label through WMI, passing the letter without its colon; the first result
    ''' wins, and empty is returned for a rejected name or when no volume matches.
    ''' </summary>
    Private Shared Function GetLabelForVolume(ByVal driveLetter As String) As String
        If Not IsSafeVolumeName(driveLetter) Then
            Return String.Empty
        End If
        Dim searcher As New Management.ManagementObjectSearcher(String.Format(VOLUME_LABEL_QUERY, driveLetter))
        For Each volumeObject As Management.ManagementObject In searcher.Get()
            Return CStr(volumeObject.Properties("VolumeName").Value)
        Next
        Return String.Empty
    End Function
    ''' <summary>
    ''' Refreshes the drive list, takes entry 1 as source and entry 0 as target by position, shows
    ''' the target GUID and reloads the target disk; the list must hold at least two drives.
    ''' </summary>
    Public Shared Sub reconnectDevice()
        GlobalModule.drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(Enums.ProductsType.EzMigrate, True)
        GlobalModule.SourceDrive = GlobalModule.drivesList(1)
        GlobalModule.targetDrive = GlobalModule.drivesList(0)
        MsgBox(GlobalModule.targetDrive.Guid)
        Try

            SOLROTIA.DevCon.DevCon.ReloadDiskDrive(GlobalModule.targetDrive.DiskIndex, GlobalModule.targetDrive.Guid)
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

#Region "Private Constants"

    ' WMI query for the volume label, the drive letter is given without its colon
    Private Const VOLUME_LABEL_QUERY As String = "SELECT VolumeName FROM Win32_LogicalDisk Where Name='{0}:'"
    ' Represents part of the device ID when querying the Win32_DiskDrive WMI object
    Private Const DEVICE_ID As String = "\\.\PHYSICALDRIVE"
    ' WMI query for the disk model
    Private Const DISK_MODEL_QUERY As String = "SELECT Model FROM Win32_DiskDrive WHERE Index="
    ' Represents the diagnostic message that comes from a successful convert command
    Private Const CONVERSION_COMPLETE As String = "Conversion complete"

    ''' <summary>
    ''' Ordinals 0 to 15 follow declaration order and are compared with raw partition-type bytes in
    ''' GetSystemTypeString, so moving a member changes which byte each name matches.
    ''' </summary>
    Public Enum PartitionsType

        _Reserved0
        _FAT12
        _Resreved1
        _Reserved2
        _FAT16
        _Extended
        _UnFormated
        NTFS
        _Resreved8
        _Reserved9
        _Resreved10
        FAT32
        _FAT32_A
        _Resreved13
        _FAT16_B
        _Extended_A
    End Enum


#End Region

End Class
End Namespace
