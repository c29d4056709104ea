' The disk and volume records DiskManager builds for the disk map and the copy screens, and the
' enums its callers name. Written from their callers (DiskManager.GetDisks, MainWindow).
Namespace Utilities

    ''' <summary>A fixed disk as the program lists it: DiskIndex counts fixed disks, DiskID is the OS number.</summary>
    Public Class DiskDrive
        Public DiskID As Integer
        Public DiskIndex As Integer
        Public Removable As Boolean
        Public DiskType As String
        Public Model As String
        Public GUID As String
        Public BytesPerSector As UInt32
        Public PartitionStyle As SOLROTIA.DataType.Enums.PartitionStyles
        Public Volumes() As Volume
    End Class

    ''' <summary>One volume of a disk's layout; sizes in GB and MB, offset and ExtendedVolumeSize in sectors.</summary>
    Public Structure Volume
        Public partitiontype As Guid
        Public IsSystemVolume As Boolean
        Public DiskIndex As Byte
        Public OsIndex As Byte
        Public CanCreate As Boolean
        Public CanDelete As Boolean
        Public CanExpand As Boolean
        Public CanFormat As Boolean
        Public CanMove As Boolean
        Public CanConvert As Boolean
        Public ScrollLeft As Boolean
        Public ScrollRight As Boolean
        Public DriveLetter As String
        Public Format As String
        Public FreeSpaceGB As Double
        Public InExtendedPartition As Boolean
        Public ExtendedVolumeSize As ULong
        Public ExtendedVolumeSizeGB As Double
        Public offset As ULong
        Public SizeGB As Double
        Public SizeMB As Double
        Public UsedSpaceGB As Double
        Public VolumeID As Integer
        Public Width As Integer
    End Structure

    ''' <summary>Results of the imaging engine's disk operations: the engine's own codes (004's EzImageStatus).</summary>
    Public Enum DiskManagerCodes
        Success = SOLROTIA.DataType.Enums.EzImageStatus.DoneSuccesfully
        DuplicationCompletedSuccesfully = SOLROTIA.DataType.Enums.EzImageStatus.DuplicationComletedSuccesfully
        AbortedByUser = SOLROTIA.DataType.Enums.EzImageStatus.AbortedByUser
        TargetDriveTooSmall = SOLROTIA.DataType.Enums.EzImageStatus.TargetDriveIsSmall
        Err_DisMountingDevice = SOLROTIA.DataType.Enums.EzImageStatus.Err_DisMountingDevice
        Err_InvalidPartitionStructure = SOLROTIA.DataType.Enums.EzImageStatus.Err_InvalidPartitionStructure
    End Enum

    Public Class DiskManagerVersionInfo
        Public EzImageVersion As String
        Public EzImageDriverVersion As String
        Public EzSnapVersion As String
    End Class

    Public Enum DiskManagerApplication As Byte
        VolumeManager
    End Enum

    Public Enum DirectionType As Byte
        Left
        Right
    End Enum

    Public Enum MoveVolumePhases As Byte
        Calculate
        Move
    End Enum

    ''' <summary>STORAGE_BUS_TYPE values.</summary>
    Public Enum BusTypes
        Unknown = 0
        SCSI = 1
        ATAPI = 2
        ATA = 3
        IEEE1394 = 4
        SSA = 5
        Fiber = 6
        USB = 7
        RAID = 8
    End Enum

End Namespace
