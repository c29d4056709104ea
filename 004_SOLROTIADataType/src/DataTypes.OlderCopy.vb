' Holds the program's shared data shapes as structures and enums nested in one class with no
' methods: records for backup and imaging tasks, restore points, schedules and logs; licensing,
' coupon and message payloads; update manifests; and fixed-layout structures for partition and
' drive-register data passed to native code. The types connect by containment, not calls.
' EzBackupTask gathers a Schedule, a TaskLog, ExclustionLists and VolumeInfo arrays, and
' WebQueryUserInfo gathers RegistrationInfo, MaintenenceInfo, MessagesDetails and EzUpdatesInfo.
' Every type here is a structure or enum, so assignment copies fields, but the List, array, stream
' and control fields inside are references that the copies still share.
Imports System.Runtime.InteropServices
''' <summary>
''' XmlInclude names RequestFeature as an extra type that System.Xml.Serialization.XmlSerializer
''' must know when it builds a serializer for DataTypes. Removing it changes which types that
''' serializer accepts.
''' </summary>
<System.Xml.Serialization.XmlInclude(GetType(DataTypes.RequestFeature))> _
Public Class DataTypes
    ''' <summary>
    ''' Describes one user's backup setup as string properties over private fields. Because it is a
    ''' structure, a value read from a list or property is a copy, so edits must be stored back to
    ''' take effect. The restore-point list is shared between copies.
    ''' </summary>
    Public Structure UserId

        ' User Name Property
        Private _Name As String
        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal Value As String)
                _Name = Value
            End Set
        End Property

        ' User Type Property
        'Backup Type 1- Image, Mirroring , Incremental
        Private _Type As String
        Public Property Type() As String
            Get
                Return _Type
            End Get
            Set(ByVal Value As String)
                _Type = Value
            End Set
        End Property
        ''' <summary>
        ''' Like its neighbours, Volume stores text without validation, so Nothing and empty strings
        ''' pass through unchanged.
        ''' </summary>
        Private _Volume As String
        Public Property Volume() As String
            Get
                Return _Volume
            End Get
            Set(ByVal value As String)
                _Volume = value
            End Set
        End Property
        ' User Location Property
        Private _Location As String
        Public Property Location() As String
            Get
                Return _Location
            End Get
            Set(ByVal Value As String)
                _Location = Value
            End Set
        End Property

        ' Restore Points List
        Public _RestorePoint As List(Of RestorePoint)

        ' Incremental Data Path Property
        Private _IncrementalFolder As String
        Public Property IncrementalFolder() As String
            Get
                Return _IncrementalFolder
            End Get
            Set(ByVal Value As String)
                _IncrementalFolder = Value
            End Set
        End Property

        ' Source Drive Property
        Private _SourceDrive As String
        Public Property SourceDrive() As String
            Get
                Return _SourceDrive
            End Get
            Set(ByVal Value As String)
                _SourceDrive = Value
            End Set
        End Property
        ' Image Data Path Property
        Private _ImageDate As String
        Public Property ImageDate() As String
            Get
                Return _ImageDate
            End Get
            Set(ByVal Value As String)
                _ImageDate = Value
            End Set
        End Property

        ' Restore Point Signature Property
        Private _Signature As Boolean
        Public Property Signature() As Boolean
            Get
                Return _Signature
            End Get
            Set(ByVal Value As Boolean)
                _Signature = Value
            End Set
        End Property
    End Structure
    ''' <summary>
    ''' Describes one restore point as independent properties over private fields. Nothing here
    ''' keeps Path, RestorePointPath, IncrementalDataPath, UseridPath and VhdFilesPath consistent
    ''' with one another.
    ''' </summary>
    Public Structure RestorePoint

        ' Restor Point Type 0- Mirroring 1- Incremental
        Private _Type As String
        Public Property Type() As String
            Get
                Return _Type
            End Get
            Set(ByVal Value As String)
                _Type = Value
            End Set
        End Property

        ' Restore Point Date 
        Private _Date As Date
        Public Property RestoreDate() As Date
            Get
                Return _Date
            End Get
            Set(ByVal Value As Date)
                _Date = Value
            End Set
        End Property

        ' Restore Point Time
        Private _Time As Date
        ''' <summary>
        ''' An unset Time holds DateTime.MinValue, which cannot be told apart from a deliberately
        ''' stored midnight on that day.
        ''' </summary>
        Public Property Time() As Date
            Get
                Return _Time
            End Get
            Set(ByVal Value As Date)
                _Time = Value
            End Set
        End Property

        ' Restor Point Path 
        'EzBackup\Data\UserID\RestorePoint
        Private _Path As String
        Public Property Path() As String
            Get
                Return _Path
            End Get
            Set(ByVal Value As String)
                _Path = Value
            End Set
        End Property
        Private _RestorePointPath As String
        Public Property RestorePointPath() As String
            Get
                Return _RestorePointPath
            End Get
            Set(ByVal value As String)
                _RestorePointPath = value
            End Set
        End Property
        'EzBackup\Data\RestorePoint\Incremental
        Private _IncrementalDataPath As String
        Public Property IncrementalDataPath() As String
            Get
                Return _IncrementalDataPath
            End Get
            Set(ByVal value As String)
                _IncrementalDataPath = value
            End Set
        End Property


        'Restore Point Index File
        Private _Index As Integer
        Public Property Index() As Integer
            Get
                Return _Index
            End Get
            Set(ByVal Value As Integer)
                _Index = Value
            End Set
        End Property

        ' Restore Point Description
        Private _Description As String
        Public Property Description() As String
            Get
                Return _Description
            End Get
            Set(ByVal Value As String)
                _Description = Value
            End Set
        End Property

        ' Restore Point Job List
        Private _JobList As String
        Public Property JobList() As String
            Get
                Return _JobList
            End Get
            Set(ByVal Value As String)
                _JobList = Value
            End Set
        End Property

        ' Restore Point User
        Private _Userid As String
        Public Property User() As String
            Get
                Return _Userid
            End Get
            Set(ByVal Value As String)
                _Userid = Value
            End Set
        End Property

        Private _UserIdPath As String
        Public Property UseridPath() As String
            Get
                Return _UserIdPath
            End Get
            Set(ByVal value As String)
                _UserIdPath = value
            End Set
        End Property
        Private _VhdFilesPath As String
        Public Property VhdFilesPath() As String
            Get
                Return _VhdFilesPath
            End Get
            Set(ByVal value As String)
                _VhdFilesPath = value
            End Set
        End Property
        ''' <summary>
        ''' _Volumes is Public and is also wrapped by Volumes, so both names read and write the same
        ''' storage.
        ''' </summary>
        Public _Volumes As String
        Public Property Volumes() As String
            Get
                Return _Volumes
            End Get
            Set(ByVal value As String)
                _Volumes = value
            End Set
        End Property


    End Structure
    <Serializable()> _
    Public Structure AllowedFeatures
        Public DeticatedBackup As Boolean
        Public OverWriteOption As Boolean
        Public FileBackupOption As Boolean
        Public SharedBackup As Boolean
        Public Application As Boolean
        ''' <summary>
        ''' Aplications is a separate ApplicationList field, not the Boolean Application above; only
        ''' the spelling tells them apart.
        ''' </summary>
        Public Aplications As ApplicationList
        Public ApplicationLogging As Boolean
        Public BackupToUserSelectedVolume As Boolean
        Public AllowedUserToSelectOtherVolumes As Boolean
        Public EzImageLogging As Boolean
        Public EzTouchSupport As Boolean
        Public WakeMeUp As Boolean
        Public DesktopNotification As Boolean
        Public AllowUpdates As Boolean
        Public AllowUpgrades As Boolean
        Public AllowIncremetal As Boolean
        Public AllowMirroring As Boolean
        Public AllowImageBackup As Boolean
        Public AllowSelectFilesBackup As Boolean
        Public AutoCheckForUpdates As Boolean
        Public FourceSoureDriveToSystemDrive As Boolean
        Public FourceBackupDriveToEzBackupSwap As Boolean


    End Structure
    <Serializable()> _
    Public Structure AllowedMenus
        Public ViewEzWatch As Boolean
        Public Rotation As Boolean
        Public ExactCopy As Boolean

    End Structure

    ''' <summary>
    ''' With no explicit values, the members run 0 to 4 in order. An unset BackupModes field
    ''' therefore reads as ImageBackup, not Invalid, and reordering members changes stored numbers.
    ''' </summary>
    Enum BackupModes
        ImageBackup
        Mirroring
        IncrementalPartition
        FileBackup
        Invalid
    End Enum

    ''' <summary>
    ''' None is 0, so a fresh task's Status reads None; OutOfDiskSpace is 6.
    ''' </summary>
    Enum BackupTaskStatus
        None
        Succesfful
        Failed
        Cancelled
        EzMountDllIsNotLoaded
        BackupDriveIsMissing
        OutOfDiskSpace
    End Enum
    ''' <summary>
    ''' Image is 0, so an unset Phase reads as Image rather than as no phase at all.
    ''' </summary>
    Enum BackupTaslPhases
        Image
        Scanning
        FileCopy
        SystemStateBackup
        OutlookBackup
    End Enum

    <Serializable()> _
    Structure CCAccount
        Public Valid As Boolean
        Public SiteID As String
        Public FTPSite As String
        Public SiteName As String
        Public SiteIP As String
        Public Port As Integer
        Public AccoutType As Enums.BackupLocations
        Public ServerType As Enums.ServerTypes
        Public anonyoums As Boolean
        Public UserName As String
        ''' <summary>
        ''' Password is a plain String field and is copied with every CCAccount, including the copy
        ''' held in Schedule.FTPAccount.
        ''' </summary>
        Public Password As String
        Public Notes As String
        Public Encryption As Boolean
        Public SharedVolumePath As String
        Public Volume As String
        Public VolumeSerialNumber As String
        Public VolumeType As String
    End Structure

    <Serializable()> _
    Structure CompanyInfo
        Public Name As String
        Public Address As String
        Public City As String
        Public State As String
        Public ZipCode As String
        Public Country As String
        Public WebSite As String
        Public Phone As String
        Public Fax As String
    End Structure

    <Serializable()> _
    Structure ContactInfo
        Public FirstName As String
        Public LastName As String
        Public Phone As String
        Public Cell As String
        Public email As String
    End Structure
    <Serializable()> _
    Structure ContactInformation
        Public CompanyInfo As String
        Public Contact As List(Of List(Of ContactInfo))
    End Structure
    <Serializable()> _
    Structure CopunInformation
        Public Coupon As List(Of CouponDetails)
    End Structure
    ''' <summary>
    ''' Values start at -1, so an unset field's default 0 is acpImageCopy, not acpNone; code that
    ''' means "no copy" must set acpNone explicitly.
    ''' </summary>
    Enum CopyType
        acpNone = -1
        acpImageCopy = 0
        acpAllFiles = 1
        acpNewModifiedFiles = 2
        acpSelectedFiles = 3
        acpDefaultSchedule = 4
        acpMirroring = 5
    End Enum

    ''' <summary>
    ''' TotalCopons follows eight categories numbered 0 to 7, so it equals 8, the count, only while
    ''' new categories are inserted before it.
    ''' </summary>
    Enum CouponCatagory
        Buy_Now
        HollyDay
        UnInstall
        New_Product
        Volume_Discount
        One_Year_Maintenance
        Two_Years_Maintenance
        Three_Years_Maintenance
        TotalCopons
    End Enum
    <Serializable()> _
    Structure CouponDetails
        Public Category As String
        Public Code As String
        Public Boddy As String
        Public Notes As String
        Public Value As Integer
        Public IssueDate As Date
        Public ValidFor As Integer
    End Structure
    <Serializable()> _
    Structure Coupons
        Public Build As String
        Public RetailPrice As String
        Public ProductID As String
        Public PurchaingUrl As String
        Public LicenseSchem() As CopunInformation

    End Structure
    <Serializable()> _
    Structure DD4Device
        Public Vaild As Boolean
        Public InterfaceType As Enums.SwapIntefarceType
        Public DD4DeviceName As String
        Public DriveModelNumber As String
        Public DriveSerialNimber As String
        Public DownLoadFile As String
        Public DD4Protocol As Enums.DD4ProtocolTransfer
        Public DD4DeviceType As Byte
        Public ATASupport As Boolean
        Public CurrentRunningBios As String
        Public DD4SerialNumber As String
        Public BaseBiosVersion As String
        Public UpgardeBiosVersion As String
        Public KeyLockPosition As Enums.KeyLock
        Public LedCollor As Enums.SwapLedValues
        Public DIPSwitch As Byte
        Public Security As DD4Security
    End Structure

    <Serializable()> _
    Structure DD4Security
        Public SecuritySupport As Boolean
        Public SecurityFrozen As Boolean
        Public SeturityEnable As Boolean
        Public SecurityLock As Boolean
        Public SecurityLevel As Boolean
        Public SecurityCountExpire As Boolean
        Public MasterPassword() As Byte
        Public UserPassword() As Byte
    End Structure

    ''' <summary>
    ''' TotalBuilds sits after seven editions numbered 0 to 6, so it equals 7 while it stays last.
    ''' </summary>
    Enum SOLROTIABuilds
        Professional_Edition
        Imaging_Edition
        Mirroring_Edition
        EzBackup_101
        EzBackupSwap
        EzBackup_24_7
        Cloning_Edition
        TotalBuilds


    End Enum
    ''' <summary>
    ''' Marshalled sequentially: two UInt32 fields (8 bytes), then PartitionEntry inlined as exactly
    ''' four 32-byte PARTITION_INFORMATION records, 8 + 4 × 32 = 136 bytes in all.
    ''' </summary>
    Public Structure DRIVE_LAYOUT_INFORMATION
        Dim PartitionCount As UInt32
        Dim Signature As UInt32
        ''' <summary>
        ''' SizeConst:=4 fixes the inline count, so entries past index 3 are never carried, whatever
        ''' PartitionCount holds.
        ''' </summary>
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4, ArraySubType:=UnmanagedType.Struct)> Dim PartitionEntry() As PARTITION_INFORMATION
    End Structure
    <Serializable()> _
   Structure DayDriveRotation
        Public IsValid As Boolean
        Public Modified As Boolean
        Public ID As String
        Public Frequency As String
        Public LastConfigured As Boolean
        Public ReminderTime As DateTime
        Public WeekDay As String
        Public ModelNumber As String
        Public SerialNumber As String
        Public LastTimeConnected As String
        Public Notes As String
    End Structure
    ''' <summary>
    ''' Groups references to Infragistics controls with a Point. Every copy shares the controls, but
    ''' OriginalLocation is a value copied with the structure, so moving a control later does not
    ''' update it.
    ''' </summary>
    Public Structure DiskGroupBox
        Public GroupBox As Infragistics.Win.Misc.UltraExpandableGroupBox
        Public Container As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Public DiskLayout As Panel
        Public DriveImage As Infragistics.Win.UltraWinEditors.UltraPictureBox
        Public OriginalLocation As System.Drawing.Point
    End Structure

    ''' <summary>
    ''' Immediately is 0 and so the default for an unset EcxectionTime.
    ''' </summary>
    Enum EcxecutionSchedules
        Immediately
        SchduleIt
        ApplicationStartup
        ApplicationClosing
    End Enum
    ''' <summary>
    ''' SmtpClient and MailMessage both implement IDisposable, and this structure has no cleanup of
    ''' its own. Whoever creates them must dispose them, and every copy of EmailMsg points at the
    ''' same two objects.
    ''' </summary>
    Structure EmailMsg
        Public smtpClint As Net.Mail.SmtpClient
        Public msg As Net.Mail.MailMessage
    End Structure
    Structure ExceptionLoging
        ''' <summary>
        ''' Only ExceptionDate is typed; build, versions, paths and details are free text.
        ''' </summary>
        Public UserID As String
        Public ExceptionDate As Date
        Public EzBackupAssembly As String
        Public EzBackupBuild As String
        Public ExecptionDetails As String
        Public ComponentsVerstions As String
        Public ConfigurationPath As String
        Public ExcptionFilePathPath As String
    End Structure
    ''' <summary>
    ''' All three lists are Nothing in a new value and must be created before anything is added.
    ''' </summary>
    Structure ExclustionLists
        Public Directories As List(Of String)
        Public SpecificFiles As List(Of String)
        Public FileExtension As List(Of String)

    End Structure
    ''' <summary>
    ''' SA, Full and IM take 0, 1 and 2, while Any and CurrentAppType are negative. An unset field
    ''' reads as SA, and a value of 0 or more is always a real product type.
    ''' </summary>
    Enum EzBackupProductType
        SA
        Full
        IM
        Any = -1
        CurrentAppType = -2
    End Enum
    <Serializable()> _
    Structure EzBackupTask
        Public TaskId As String
        Public Source As DiskDrive
        Public Target As DiskDrive
        ''' <summary>
        ''' BackupType and ImageType both use CopyType but are separate fields; each defaults to
        ''' acpImageCopy (0).
        ''' </summary>
        Public BackupType As CopyType
        Public BackupMode As BackupModes
        Public ImageType As CopyType
        Public ImagePrefernces As ImagePreferncesSetting
        Public TypeDescription As String
        Public TaskOwner As String
        Public ScheduleNumber As Integer
        Public Notes As Integer
        Public Description As String
        Public IndexFile As String
        Public IncrementalVolume As String
        Public IncrementalPath As String
        Public SelectedFileList As String
        Public ApplicationType As String
        Public LastRestorePoint As String
        Public LastOutLookRestorePoint As String
        Public ImageBackupType As Enums.DedicationModes
        ''' <summary>
        ''' These arrays stay Nothing until sized, and nothing here keeps their lengths equal.
        ''' </summary>
        Public SourceVolumes() As VolumeInfo
        Public TargetVolumes() As VolumeInfo
        Public TargetPath() As String
        Public LastIncrementalPath() As String
        Public SystemFilesBackupPath As String
        Public OutlookBackupPath As String
        Public GuestVolumesPath As String
        Public CurrentTarget As Integer
        Public CurrentRestorPoint As String
        Public Header As String
        Public SpecificExtentionList As Collection
        Public BackupOutLookEmail As String
        Public GuestVolumes As String
        ''' <summary>
        ''' ArrayList holds Object, so every entry read back must be cast; the element type is not
        ''' fixed here.
        ''' </summary>
        Public RestorePointsList As ArrayList
        Public LastBackupDate As Date
        Public NewFolder As Boolean
        Public Status As BackupTaskStatus
        Public Phase As BackupTaslPhases
        Public CurrentBackupPath As String
        Public DataSize As Integer
        Public ToatalFilesBackutup As Integer
        ''' <summary>
        ''' CancelRequest is a plain Boolean inside a value type. A cancel set on one copy is
        ''' invisible to any other copy, so it only takes effect where all parties use the same
        ''' stored instance.
        ''' </summary>
        Public CancelRequest As Boolean
        Public BackupLocation As String

        ''' <summary>
        ''' These members tie the task to Windows Forms controls. BinaryFormatter can serialize this
        ''' Serializable structure only while they, and the other non-serializable members below,
        ''' are Nothing.
        ''' </summary>
        Public lblHeader As Label
        Public ProgressBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Public Animation As Infragistics.Win.Misc.CommonControls.AnimationControl
        Public SourceLocation As Label
        Public TargetLocation As Label
        Public TargetFile As Label
        Public TaskTimer As Timer
        Public ScheduleRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        Public Schedule As Schedule
        Public Log As TaskLog
        Public LogTaskPath As String
        Public TaskForm As Form
        Public Exclutions As ExclustionLists
        Public Message As String
        Public DiskSpace As Boolean
        ''' <summary>
        ''' The six StreamWriter references are shared across copies, and nothing here flushes or
        ''' closes them, so the code that opens each writer must close it exactly once.
        ''' </summary>
        Public SkipedFiles As System.IO.StreamWriter
        Public LockedFiles As System.IO.StreamWriter
        Public ModifiedFilesList As System.IO.StreamWriter
        Public MissingFilesList As System.IO.StreamWriter
        Public SyncronizedFilesList As System.IO.StreamWriter
        Public RenamedFiles As System.IO.StreamWriter
        Public ProgressStatus As String
        Public ProgressPercent As Integer
        Public SafeWaitHandle As Microsoft.Win32.SafeHandles.SafeWaitHandle
        Public SystemSusspendMode As Boolean
        Public ClonningStatus As Integer
        ''' <summary>
        ''' The field ImageSetting has the same name as its type ImageSetting, which VB allows.
        ''' </summary>
        Public ImageSetting As ImageSetting
        Public ScheduledTask As Boolean
        Public CCopyFileList As Collection
        ''' <summary>
        ''' BackupLocation_ (an Enums.BackupLocations) and BackupLocation (a String) are distinct
        ''' fields that differ only by the trailing underscore.
        ''' </summary>
        Public BackupLocation_ As Enums.BackupLocations
    End Structure
    <Serializable()> _
     Structure EzFilesVersions
        Public Name As String
        Public Version As String
        Public Size As String
        Public LastWriteTimeUtc As DateTime
        Public LastWriteTime As DateTime
        Public InstallerRequired As String
        Public Description As String
        Public RelativeInstallPath As String
        Public CurrentFilePath As String
        Public PhysicalPath As String
    End Structure

    <Serializable()> _
    Structure EzUpdatesInfo
        Public UserDomain As String
        Public UserEmail As String
        Public OEMNam As String
        Public CurrentVer As VersionInfo
        Public PreviosVer As VersionInfo
        Public LastVer As VersionInfo
        Public TotalFiles As Integer
        Public UpdateType As Enums.UpdateType
        Public Is64bitOs As Boolean
        Public IsWindows2000 As Boolean
        Public UpgardeFile As String
        Public ModifiedFile As EzFilesVersions
        Public ModifiedFilePath As String
        Public ModifiedFileIndex As Integer
        Public ModifiedItems As List(Of Feature)
        Public ModifiedFilesList As List(Of EzFilesVersions)
        Public CurrentVerFilesList As List(Of EzFilesVersions)
        Public UpgardeVerFilesList As List(Of EzFilesVersions)
    End Structure
    <Serializable()> _
    Structure FTPPacket
        Public ValidConnection As Boolean
        Public Command As String
        Public File As String
        Public Site As String
        Public Password As String
        Public UserName As String
        Public SourceFile As String
        Public TargetFile As String
        Public Directory As String
        Public FtpConnection As EnterpriseDT.Net.Ftp.FTPConnection
    End Structure
    <Serializable()> _
     Structure Feature
        Public Name As String
        Public Description As String
        Public status As Boolean
    End Structure

    <Serializable()> _
    Structure FilesTransferTask
        Public FileName As String
        Public Compress As Boolean
        Public Encription As Boolean
        Public Note As String
        Public Password As String
        Public TargetLocation As String
    End Structure
    ''' <summary>
    ''' HPALba is an unsigned 64-bit value, so it cannot be negative.
    ''' </summary>
    Public Structure HostProtectArea
        Public Command As Enums.HPAOptions
        Public HPALba As ULong
    End Structure
    ''' <summary>
    ''' Dim inside a Structure declares a Public field, so these flags are as reachable as Public
    ''' ones.
    ''' </summary>
    Public Structure ImagePreferncesSetting
        Dim Refrash As Boolean
        Dim CreateIncremental As Boolean
        Dim ApplyBCDData As Boolean
    End Structure
    Structure ImageSetting
        ''' <summary>
        ''' BackupMode here is Enums.BackupModes, a different type from this class's BackupModes, so
        ''' values move between the two only by explicit conversion.
        ''' </summary>
        Dim EreaseClipingRecord As Boolean
        Dim EzWatch_Pause As Boolean
        Dim EzWatch_GlobalErease As Boolean
        Dim EzWatch_EraesetDeleteFiles As Boolean
        Dim FunctionType As Enums.RequestType
        Dim BackupMode As Enums.BackupModes
        Dim RefreshDisk As Boolean
    End Structure
    <Serializable()> _
    Structure ImageTask
        Public TaskId As String
        Public Source As DiskDrive
        Public Target As DiskDrive
        Public BackupType As CopyType
        Public BackupMode As BackupModes
        Public ImageType As CopyType
        Public ImagePrefernces As ImagePreferncesSetting
        Public TypeDescription As String
        Public TaskOwner As String
        Public ScheduleNumber As Integer
        Public Notes As Integer
        Public Description As String
        Public IndexFile As String
        Public IncrementalVolume As String
        Public IncrementalPath As String
        Public SelectedFileList As String
        Public ApplicationType As String
        Public LastRestorePoint As String
        Public LastOutLookRestorePoint As String
        Public ImageBackupType As Enums.DedicationModes
        Public SourceVolumes() As VolumeInfo
        Public TargetVolumes() As VolumeInfo
        Public TargetPath() As String
        Public LastIncrementalPath() As String
        Public SystemFilesBackupPath As String
        Public OutlookBackupPath As String
        Public GuestVolumesPath As String
        Public CurrentTarget As Integer
        Public CurrentRestorPoint As String
        Public Header As String
        Public SpecificExtentionList As Collection
        Public BackupOutLookEmail As String
        Public GuestVolumes As String
        Public RestorePointsList As ArrayList
        Public LastBackupDate As Date
        Public NewFolder As Boolean
        Public Status As BackupTaskStatus
        Public Phase As BackupTaslPhases
        Public CurrentBackupPath As String
        Public DataSize As Integer
        Public ToatalFilesBackutup As Integer
        Public CancelRequest As Boolean
        Public OverWriteBackupLocation As Boolean
        Public BackupLocation As String

        Public lblHeader As Label
        Public ProgressBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Public Animation As Infragistics.Win.Misc.CommonControls.AnimationControl
        Public TaskTimer As Timer
        Public ScheduleRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        Public Schedule As Schedule
        Public Log As TaskLog
        Public LogTaskPath As String
        Public TaskForm As Form
        Public Exclutions As ExclustionLists
        Public Message As String
        Public DiskSpace As Boolean
        Public SkipedFiles As System.IO.StreamWriter
        Public LockedFiles As System.IO.StreamWriter
        Public ModifiedFilesList As System.IO.StreamWriter
        Public MissingFilesList As System.IO.StreamWriter
        Public SyncronizedFilesList As System.IO.StreamWriter
        Public RenamedFiles As System.IO.StreamWriter
        ''' <summary>
        ''' In a Structure, Dim gives Public access, so these three fields are as public as their
        ''' neighbours.
        ''' </summary>
        Dim ProgressStatus As String
        Dim ProgressPercent As Integer
        Public SafeWaitHandle As Microsoft.Win32.SafeHandles.SafeWaitHandle
        Dim SystemSusspendMode As Boolean
        Public ClonningStatus As Integer
        Public ImageSetting As ImageSetting
    End Structure
    ''' <summary>
    ''' Explicit values keep the numbers stable if members move. 0 is not valid, software-key states
    ''' use 1 to 3, and passport states use 4 to 6.
    ''' </summary>
    Enum LicenseFlag
        NotValid = 0
        SoftwareKeyDemo = 1
        SoftwareKeyValid = 2
        SoftwareKeyExpired = 3
        SoftwarePassportDemo = 4
        SoftwarePassportValid = 5
        SoftwarePassportExpired = 6

    End Enum
    <Serializable()> _
    Structure License_Type
        Public LicenseSchem As LisenceScheme
        Public BuildType As List(Of OemSubAccount)
    End Structure
    <Serializable()> _
    Structure LinkProperty
        Public Visble As Boolean
        Public text As String
        Public Url As String
    End Structure
    ''' <summary>
    ''' SoftwareKey is 0, so an unset LicenseSchem field reads as SoftwareKey.
    ''' </summary>
    Enum LisenceScheme
        SoftwareKey
        Software_Passport

    End Enum
    <Serializable()> _
    Structure LocalAccount
        Public SiteID As String
        Public FTPSite As String
        Public SiteName As String
        Public SiteIP As String
        Public Port As Integer
        Public ServerType As Enums.ServerTypes
        Public anonyoums As Boolean
        Public UserName As String
        Public Password As String
        Public Notes As String
        Public Encryption As Boolean
    End Structure
    ''' <summary>
    ''' Dim fields here are Public; Valid defaults to False.
    ''' </summary>
    Public Structure MaintenenceInfo
        Dim Valid As Boolean
        Dim Request As Enums.MaintenenceOptions
        Dim ExperaionDate As Date
    End Structure
    <Serializable()> _
     Structure Menu
        Public Name As String
        Public status As Boolean
    End Structure
    Public Structure MessagesDetails
        ''' <summary>
        ''' TotalPendding is a separate count, and nothing here keeps it equal to Messages.Count.
        ''' </summary>
        Dim TotalPendding As Integer
        Dim Messages As List(Of WebMessages)
    End Structure
    Enum MessagesTypes
        Advisory
        Comercial
        Fraud

    End Enum
    <Serializable()> _
    Structure NetworkAccount
        Public SiteID As String
        Public FTPSite As String
        Public SiteName As String
        Public SiteIP As String
        Public Port As Integer
        Public ServerType As Enums.ServerTypes
        Public anonyoums As Boolean
        Public UserName As String
        Public Password As String
        Public Notes As String
        Public Encryption As Boolean
    End Structure

    <Serializable()> _
    Structure OemAccount
        Public Name As String
        Public ContactInfo As ContactInformation
        Public HelpFile As String
        Public HelpTopics As String
        Public License_Type As List(Of License_Type)
    End Structure
    <Serializable()> _
   Structure OemSubAccount
        Public LicenseFile As String
        Public Build As String
        Public BuildDescription As String
        Public PackageDiscription As String
        Public Password As String
        Public LicensePurchaeUrl As String
        Public MaintanecePurchaeUrl As String
        Public InfoUrl As String
        Public DiscountUrl As String
        Public ProductID As String
        Public RetailPrice As Integer
        Public AddToSelector As Boolean
        Public Features As List(Of Feature)
        Public Menus As List(Of Menu)
        Public Popups As List(Of Popup)
        Public Coupon As List(Of CouponDetails)
    End Structure
    ''' <summary>
    ''' TotalOems equals 2, the count of the members before it.
    ''' </summary>
    Enum Oems
        SOLROTIA
        Practical
        TotalOems

    End Enum

    ''' <summary>
    ''' Six UInt32 fields take 24 bytes, and the Byte plus three one-byte Booleans take 4 more, 28
    ''' in all. Size:=32 pads the marshalled record to 32 bytes, the stride assumed by
    ''' DRIVE_LAYOUT_INFORMATION's four entries.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Size:=32)> _
    Public Structure PARTITION_INFORMATION
        ''' <summary>
        ''' The 64-bit offset is split into halves: offset = High × 2^32 + Low, so High 1 with Low 0
        ''' means 4,294,967,296. PartitionSizeLow and PartitionSizeHigh combine the same way.
        ''' </summary>
        Dim StartingOffsetLow As UInt32
        Dim StartingOffsetHigh As UInt32
        Dim PartitionSizeLow As UInt32
        Dim PartitionSizeHigh As UInt32
        Dim HiddenSectors As UInt32
        Dim PartitionNumber As UInt32
        Dim PartitionType As Byte
        ''' <summary>
        ''' Without U1, a Boolean would marshal as a 4-byte BOOL. U1 keeps each flag to one byte, so
        ''' the layout stays at 28 bytes before padding.
        ''' </summary>
        <MarshalAsAttribute(UnmanagedType.U1)> Dim BootIndicator As Boolean
        <MarshalAsAttribute(UnmanagedType.U1)> Dim RecognizePartition As Boolean
        <MarshalAsAttribute(UnmanagedType.U1)> Dim RewritePartition As Boolean
    End Structure
    ''' <summary>
    ''' No member has value 0, so an unset field holds 0, which matches no name and prints as "0".
    ''' </summary>
    Enum PartitionFormat
        FAT12 = 1
        FAT16 = 4
        Extended = 5
        UnFormated = 6
        NTFS = 7
        FAT32 = 11
        FAT32_A = 12
        FAT16_B = 14
        Extended_A = 15
    End Enum
    Enum PartitionType
        ''' <summary>
        ''' Primary is 0 and so the default.
        ''' </summary>
        Primary
        Extended
        Logical
    End Enum

    Public Structure PassTruPacket
        ''' <summary>
        ''' Cdb is an array that stays Nothing until sized; Size, VendorId and ProductId are UShort,
        ''' so each ranges 0 to 65535.
        ''' </summary>
        Public OperationCode As Byte
        Public SubCommandCode As Byte
        Public CommantType As Enums.PassThruTypes
        Public VendorId As UShort
        Public ProductId As UShort
        Public DataDirection As Byte
        Public Size As UShort
        Public Cdb() As Byte
    End Structure
    <Serializable()> _
            Structure PlugInFeature
        Public UserName As String
        Public ComputerID As String
        Public ComputerFootPrint As String
        Public LicenseID As String
        Public Password As String
        Public Features As List(Of Feature)
        Public Menus As List(Of Menu)
        Public Popups As List(Of Popup)
        Public Coupon As List(Of CouponDetails)
        Public Experation As Boolean
        Public ExperationDate As DateTime

    End Structure
    <Serializable()> _
     Structure Popup
        Public Name As String
        Public status As Boolean
    End Structure
    ''' <summary>
    ''' TotalBuilds equals 3, the count of the builds before it.
    ''' </summary>
    Enum QuareroBuilds
        ATIN_1000
        ATIN_2000
        ATIN_3000
        TotalBuilds
    End Enum
    Public Structure RecoveryCD
        Dim Verstion As String
    End Structure
    Public Structure RegistrationInfo
        ''' <summary>
        ''' Nearly all fields are free text; only Product, LicenseSchem, IsThatCDInstallation and
        ''' DasyToactivation are typed.
        ''' </summary>
        Public firstName As String
        Public lastName As String
        Public email As String
        Public ProductVersion As String
        Public Edition As String
        Public OsVersion As String
        Public Product As Enums.ProductsType
        Public LicenseSchem As LisenceScheme
        Public LicenseCode As String
        Public LicensePassword As String
        Public IP As String
        Public UserName As String
        Public MachineName As String
        Public Company As String
        Public Address1 As String
        Public Address2 As String
        Public City As String
        Public State As String
        Public ZipCode As String
        Public Country As String
        Public PhoneNumber As String
        Public IsThatCDInstallation As Boolean
        Public RecoveryCDVersion As String
        Public DasyToactivation As Integer
        Public Oem As String
        Public OrderID As String

    End Structure
    Public Structure RequestCoupon
        ''' <summary>
        ''' Catagory and EzBackupBuild are text, while LicenseType uses LisenceScheme.
        ''' </summary>
        Public Status As Integer
        Public Path As String
        Public LicenseType As LisenceScheme
        Public EzBackupBuild As String
        Public Catagory As String
        Public DiscountCode As String
        Public CouponValue As Integer
        Public ValidFor As Integer
        Public ExperationDate As DateTime
        Public DiscountUrl As String
        Public ProductID As String
        Public Boddy As String
    End Structure
    <Serializable()> _
     Structure RequestFeature
        Public UserName As String
        Public ComputerID As String
        Public ComputerFootPrint As String

        Public UserEmail As String
        Public LicenseSystem As Licensing.Licensing.LicenseSystem
        Public Features As List(Of Feature)
        Public Menus As List(Of Menu)
        Public Popups As List(Of Popup)
        Public Coupon As List(Of CouponDetails)
        Public Experation As Boolean
        Public ExperationDate As DateTime
        Public Signature As Integer
    End Structure
    <Serializable()> _
 Structure RotartionDrive
        Public Rotation As Boolean
        Public WeekDay As List(Of DayDriveRotation)
    End Structure
    <Serializable()> _
    Structure Schedule
        Public ID As String
        Public Valid As Boolean
        Public IsEnabled As Boolean
        Public Index As String
        Public Save As Boolean
        Public Type As String
        Public Description As String
        Public Frequency As String
        Public WeekDay As String
        Public Hours As Integer
        Public Time As Date
        Public CC As Boolean
        ''' <summary>
        ''' FTPAccount is a full CCAccount value copied into the schedule, so later edits to the
        ''' original account do not reach it.
        ''' </summary>
        Public FTPAccount As CCAccount
        Public LastRun As Date
        Public NextRun As DateTime
        Public Status As String
        Public JobList As String
        Public Evnent As Boolean
        Public Notes As String
        Public Update As String
        Public OutLookAccoutPath As String
        Public BackupVolume As String
        Public BackupVolumeSerialNember As String
        Public UserInteractive As Boolean
        Public BackupLocation As Enums.BackupLocations
    End Structure

    ''' <summary>
    ''' Password and MasterPasswordRevitionCode are Nothing until sized; ControlWord is an unsigned
    ''' 16-bit value.
    ''' </summary>
    Public Structure SecurityBuffer
        Public ControlWord As UInt16
        Public Password() As Byte
        Public MasterPasswordRevitionCode() As Byte
    End Structure

    ''' <summary>
    ''' Consecutive hex codes &amp;HF1 through &amp;HF6 (241 to 246). No member is 0, so an unset
    ''' value names no command.
    ''' </summary>
    Enum SecurityCommands
        SetPassword = &HF1
        Unlock = &HF2
        EreasePrepare = &HF3
        EreaseUnit = &HF4
        FreezeLock = &HF5
        DisablePassword = &HF6
    End Enum
    Enum StyleModes
        Silent
        Active

    End Enum
    <Serializable()> _
    Structure TaskLog
        Public ID As String
        Public Type As String
        Public Notes As String
        Public JobList As String
        Public StartTime As Date
        Public EndTime As Date
        Public Status As String
        Public CopiedFiles As Integer
        Public LockedFiles As Integer
        Public OpenFiles As Integer
        Public OutLokkPath As String
        Public BackupPath As String
        Public BackupTo As Enums.BackupLocations
        Public BackupLocation As String
        Public BackupMode As BackupModes
        Public Application As Enums.MyApplications
    End Structure
    ''' <summary>
    ''' Pack:=1 with sixteen Byte fields gives exactly 16 bytes with no padding: the first eight
    ''' registers in declared order, then the eight PreviousReg bytes. Reordering fields changes
    ''' which byte lands at which offset.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, pack:=1)> _
    Public Structure TaskRegisters
        Dim FeatureReg As Byte
        Dim CountReg As Byte
        Dim SecttorNumberReg As Byte
        Dim CylinderLowReg As Byte
        Dim CylinderHighReg As Byte
        Dim HeadRegister As Byte
        Dim CommnandReg As Byte
        Dim Reserved As Byte
        Dim PreviousReg_0 As Byte
        Dim PreviousReg_1 As Byte
        Dim PreviousReg_2 As Byte
        Dim PreviousReg_3 As Byte
        Dim PreviousReg_4 As Byte
        Dim PreviousReg_5 As Byte
        Dim PreviousReg_6 As Byte
        Dim PreviousReg_7 As Byte
    End Structure
    ''' <summary>
    ''' Holds the same uninstall details as UnInstallRegistration apart from UserID, but the two are
    ''' unrelated types that must be copied field by field.
    ''' </summary>
    Public Structure UnInstallPackage
        Public OEM As String
        Public LicenseType As LisenceScheme
        Public Build As String
        Public Version As String
        Public Survey As Boolean
        Public SurveyInfo As String
        Public email As String
        Public StatisticFilePath As String
        Public DaysToUnInstall As Integer

    End Structure
    Public Structure UnInstallRegistration
        Public UserID As String
        Public Email As String
        Public LicenseType As DataType.DataTypes.LisenceScheme
        Public OEM As String
        Public Build As String
        Public Version As String
        Public StatisticFilePath As String
        Public Survey As Boolean
        Public SurveyInfo As String
        Public DaysToUnInstall As Integer
    End Structure

    <Serializable()> _
    Structure UpdateHistory
        Public CurrentRelease As Integer
        Public Releases As List(Of EzUpdatesInfo)
    End Structure
    <Serializable()> _
            Structure UserRegistrationRecord
        Public EntryID As Integer
        Public EzBackupVersion As Integer
        Public UserID As String
        Public FirstName As String
        Public LastName As String
        Public UserEmail As String
        Public OriginalEmail As String
        Public RegistrationDate As DateTime
        Public Initialization_Date As DateTime
        Public IsUnInstalled As Boolean
        Public DayToUnInstall As Integer
        Public IsActivated As Boolean
        Public ActivationDate As DateTime
        Public DaysToActivation As Integer
        Public MaintenanceExpired As DateTime
        Public IsMaintenenceValid As Boolean
        Public LicenseType As Integer
        Public LicenseCode As String
        Public Password As String
    End Structure
    <Serializable()> _
    Structure VersionInfo
        Public Assembly As String
        Public Build As String
        Public ReleasedDate As DateTime
        Public SetupFile As String
    End Structure
    ''' <summary>
    ''' With no StructLayout, VB's default sequential layout applies. Four bytes come first, then
    ''' four bytes of padding so StartingOffset sits at offset 8, then PartitionLength at 16, 24
    ''' bytes in all when marshalled.
    ''' </summary>
    Public Structure VolumeCommandStruc
        Dim DriveLetter As Byte
        Dim CommandCode As Byte
        Dim SubCommandCode As Byte
        Dim PartitionType As Byte
        Dim StartingOffset As ULong
        Dim PartitionLength As ULong
    End Structure

    ''' <summary>
    ''' Members run 0 (Create_Partition) to 5 (Move_Partition) in declared order.
    ''' </summary>
    Enum VolumeCommands
        Create_Partition
        Format_Partition
        Delete_Partition
        Extend_Partition
        Shrink_Partition
        Move_Partition

    End Enum
    ''' <summary>
    ''' Guid and VolumeSerialNumber are kept as text, so comparisons between them are string
    ''' comparisons.
    ''' </summary>
    Public Structure VolumeInfo
        Dim DriveLetter As String
        Dim Name As String
        Dim VolumeSerialNumber As String
        Dim VitrutalVolumeName As String
        Dim Guid As String
        Dim CreationDate As Date

    End Structure


    <Serializable()> _
    Structure WebMessages
        Public UsetID As String
        Public MessageID As String
        Public Style As StyleModes
        Public EcxectionTime As EcxecutionSchedules
        Public MessageType As MessagesTypes
        Public Boddy As String
        Public Rtf As String
        Public Time As DateTime
        Public Link As LinkProperty
        Public Dispose As Boolean

    End Structure
    ''' <summary>
    ''' Time is text while InfoDate is a Date. UserInfo, MaintenenceInfo, RecoveryCD and
    ''' UnInstallInfo are nested values copied with the notification.
    ''' </summary>
    Public Structure WebNotification
        Public status As Boolean
        Public Type As Enums.NotificationType
        Public UserInfo As RegistrationInfo
        Public MaintenenceInfo As MaintenenceInfo
        Public RecoveryCD As RecoveryCD
        Public UnInstallInfo As UnInstallPackage
        Public Time As String
        Public UserID As String
        Public Server As Enums.ServerType
        Public Authentication As Integer
        Public InfoDate As Date
    End Structure
    Public Structure WebQueryUserInfo

        Public status As Boolean
        Public Type As Enums.QueryType
        Public UserID As String
        Public LicenseID As String
        Public Password As String
        Public MaintenenceInfo As MaintenenceInfo
        Public MessagesInfo As MessagesDetails
        Public EzUpdatesInfo As EzUpdatesInfo
        Public UserInfo As RegistrationInfo
        Public Authentication As Integer
    End Structure
    <Serializable()> _
    Structure XfrTaskFilesCollection
        Public Files() As String
    End Structure
End Class
