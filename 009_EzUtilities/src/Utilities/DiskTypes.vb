Namespace Utilities

    ''' <summary>
    ''' One disk as DiskManager.GetDisks and RearrangeVolumeLayout report it, and as the
    ''' DiskManagerWizard layout boxes carry it in their Tag.
    ''' </summary>
    Public Class DiskDrive
        Public DiskID As Byte
        Public DiskIndex As Integer
        Public DiskType As String
        Public Model As String
        Public GUID As String
        Public Removable As Boolean
        Public DevicePath As String
        Public SwapDevice As Boolean
        Public BytesPerSector As Integer = 512
        Public PartitionStyle As Integer
        Public Volumes() As Volume = New Volume() {}
    End Class

    ''' <summary>
    ''' One unit (volume or unallocated space) of a disk layout. A structure: the layout arrays are
    ''' filled element by element.
    ''' </summary>
    Public Structure Volume
        Public DiskIndex As Byte
        Public OsIndex As Integer
        Public VolumeID As Integer
        Public DevicePath As String
        Public SymbolicName As String
        Public DeviceName As String
        Public DriveLetter As String
        Public Name As String
        Public VolumeLabel As Infragistics.Win.Misc.UltraLabel
        Public FormatStyle As String
        Public PartionFormat As String
        Public SizeMB As Double
        Public SizeGB As Double
        Public SizeTB As Double
        Public FreeSpaceGB As Double
        Public UsedSpaceGB As Double
        Public TotalFreeSpace As ULong
        Public TotalUsedSpace As ULong
        Public TotalClusters As ULong
        Public SectorsPerCluster As ULong
        Public BytesPerSector As ULong
        Public offset As ULong
        Public size As ULong
        Public ExtendedVolumeSize As ULong
        Public ExtendedVolumeSizeGB As ULong
        Public Width As Integer
        Public IsSystemVolume As Boolean
        Public InExtendedPartition As Boolean
        Public AllowCreationOfExtentedPartition As Boolean
        Public CanCreate As Boolean
        Public CanDelete As Boolean
        Public CanExpand As Boolean
        Public CanFormat As Boolean
        Public CanMove As Boolean
        Public CanConvert As Boolean
    End Structure

    ''' <summary>Versions of the imaging engine's parts, read by DiskManager.GetVersionInformation.</summary>
    Public Structure DiskManagerVersionInfo
        Public EzImageVersion As String
        Public EzImageDriverVersion As String
        Public EzSnapVersion As String
    End Structure

    ''' <summary>Results of the engine's disk operations (move, duplicate).</summary>
    Public Enum DiskManagerCodes
        Success = 0
        DuplicationCompletedSuccesfully
        AbortedByUser
        TargetDriveTooSmall
        Err_DisMountingDevice
        Err_InvalidPartitionStructure
    End Enum

    ''' <summary>Return codes of the engine's volume queries.</summary>
    Public Enum EC As Integer
        SUCCESS = 0
        FAILURE = 1
    End Enum

    ''' <summary>Storage bus of a disk, numbered as Windows' STORAGE_BUS_TYPE.</summary>
    Public Enum BusType As Byte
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
