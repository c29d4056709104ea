Imports System.Net.Mail
Imports SOLROTIA.Win32
Imports System.Xml.Serialization
Imports Infragistics.Win.Misc


''' <summary>
''' This lets XmlSerializer accept a RequestFeature value where only DataTypes or Object is
''' declared. Without it, serializing such a value fails because the type was not expected.
''' </summary>
<XmlInclude(GetType(DataTypes.RequestFeature))> _
Public Class DataTypes

    ''' <summary>
    ''' TotalOems is 3, the count of entries above it; keep it last.
    ''' </summary>
    Public Enum Oems
        SOLROTIA
        Practical
        DorteRen
        TotalOems
    End Enum

    ''' <summary>
    ''' TotalBuilds sits last so its value, 16, equals the number of builds above it. Add new builds
    ''' above it, or the count is wrong.
    ''' </summary>
    Public Enum SOLROTIABuilds
        Professional_Edition
        Imaging_Edition
        Mirroring_Edition
        EzBackup_101
        EzBackupSwap
        EzBackup_24_7
        Cloning_Edition
        Hex_Editor
        Advanced
        Backup
        Complete
        CalveNor_Professional
        CalveNor_Education
        Vmware_Backup
        Vmware_Complete
        Vmware_Enterprise
        TotalBuilds
    End Enum

    ''' <summary>
    ''' TotalBuilds is 6 here; keep it last so it stays the count.
    ''' </summary>
    Public Enum QuareroBuilds
        ATIN_1000
        ATIN_2000
        ATIN_3000
        Professional
        Education
        Vmware_Professional
        TotalBuilds
    End Enum

    Public Enum MessagesTypes
        Advisory
        Comercial
        Fraud
        BackUp
        InformationMessage
        Report
    End Enum

    Public Enum StyleModes
        Silent
        Active
        AllWindowsCombined
        PerEmployee
    End Enum

    Public Enum EcxecutionSchedules
        Immediately
        SchduleIt
        ApplicationStartup
        ApplicationClosing
        Now
        Scheduled
    End Enum
    ''' <summary>
    ''' The values are set explicitly so that acpNone (-1) stays outside the zero-based range. The
    ''' Serializable task structures hold this enum, and binary serialization writes the number.
    ''' Renumbering would change what an earlier written value reads back as.
    ''' </summary>
    Public Enum CopyType
        acpNone = -1
        acpImageCopy = 0
        acpAllFiles = 1
        acpNewModifiedFiles = 2
        acpSelectedFiles = 3
        acpDefaultSchedule = 4
        acpMirroring = 5
        DiskToDisk
        NewAndModifiedFiles
        SelectedFiles
        Synchonizer
    End Enum
    Public Enum BackupModes
        ImageBackup
        Mirroring
        IncrementalPartition
        FileBackup
        Invalid
        Backup
        Differential
        Image
        SeclectedFilesBackupOnly
        ShadowImage
        Sync
        Syncronize
        TimeMachine
        VirtualMirror
    End Enum

    ''' <summary>
    ''' SA, Full and IM take 0, 1 and 2. Any (-1) and CurrentAppType (-2) are negative so they can
    ''' never equal a real product type.
    ''' </summary>
    Public Enum EzBackupProductType
        SA
        Full
        IM
        Any = -1
        CurrentAppType = -2
        Undefined = 3
    End Enum

    Public Enum offsettype
        offset
        block
    End Enum

    Public Enum ViewDataTypes
        PhysicalDisk
        LogicalVolume
        FileData
        Ascii
        BitMaps
        CompletePartition
        DiskData
        FileDescriptor
        Hex
        Sector
        VolumeData
        ' The names the compare and duplicate views use for the same three sources.
        DiskDrive = DiskData
        File = FileData
        HDS_FILE = FileData
        Volume = VolumeData
    End Enum

    Public Enum ViewTypes
        Sector
        Cluster
        View_as_Cluster
        View_as_Sector
    End Enum

    ''' <summary>
    ''' TotalCopons is 22, the count of categories above it. Add new categories above it.
    ''' </summary>
    Public Enum CouponCatagory
        Buy_Now
        HollyDay
        UnInstall
        New_Product
        Volume_Discount
        One_Year_Maintenance
        Two_Years_Maintenance
        Three_Years_Maintenance
        ProductKey
        Upgrade_Slmp_To_Klsc
        Upgrade_Klsc_To_Klsc
        Domestic
        USMex_Border
        Supp_Software
        Bundle
        Single_Use
        Valid_Once_Every_Quarter
        Valid_Once_Every_6_Months
        Valid_Once_Every_Year
        Valid_Once_Every_2_Years
        Valid_Once_Every_3_Years
        Valid_Once_Every_5_Years
        TotalCopons
    End Enum

    Public Enum LisenceScheme
        SoftwareKey
        Software_Passport
        Standard
        ActivationScheme
        ProductCodeScheme
    End Enum

    Public Enum LicenseFlag
        NotValid
        SoftwareKeyDemo
        SoftwareKeyValid
        SoftwareKeyExpired
        SoftwarePassportDemo
        SoftwarePassportValid
        SoftwarePassportExpired
    End Enum
    ''' <summary>
    ''' BuildType is Nothing in a new value, so create the list before adding builds. The same holds
    ''' for every List field in these structures.
    ''' </summary>
    <Serializable()> Public Structure License_Type
        Public LicenseSchem As LisenceScheme
        Public BuildType As List(Of OemSubAccount)
    End Structure

    <Serializable()> Public Structure CopunInformation
        Public Coupon As List(Of CouponDetails)
    End Structure
    <Serializable()> Public Structure Coupons
        Public Build As String
        Public RetailPrice As String
        Public ProductID As String
        Public PurchaingUrl As String
        Public LicenseSchem() As CopunInformation
    End Structure

    <Serializable()> Public Structure CouponDetails
        Public Category As String
        Public Code As String
        Public Boddy As String
        Public Notes As String
        Public Value As Integer
        Public IssueDate As Date
        Public ValidFor As Integer
    End Structure
    ''' <summary>
    ''' Dim in a Structure declares Public fields. This structure is not marked Serializable, so a
    ''' Serializable structure that embeds it would fail binary serialization.
    ''' </summary>
    Public Structure RegistrationInfo
        Dim firstName As String
        Dim lastName As String
        Dim email As String
        Dim ProductVersion As String
        Dim Edition As String
        Dim OsVersion As String
        Dim Product As Enums.ProductsType
        Dim LicenseSchem As LisenceScheme
        Dim LicenseCode As String
        Dim LicensePassword As String
        Dim IP As String
        Dim UserName As String
        Dim MachineName As String
        Dim Company As String
        Dim Address1 As String
        Dim Address2 As String
        Dim City As String
        Dim State As String
        Dim ZipCode As String
        Dim Country As String
        Dim PhoneNumber As String
        Dim IsThatCDInstallation As Boolean
        Dim RecoveryCDVersion As String
        Dim DasyToactivation As Integer
        Dim Oem As String
        Dim OrderID As String

    End Structure
    ''' <summary>
    ''' A property setter changes only the value it is called on. Setting a property on a copy, such
    ''' as an element read from a List, leaves the stored element unchanged. _RestorePoint is a
    ''' public field with no property, and every copy shares its list.
    ''' </summary>
    Public Structure UserId
        Private _Name As String
        Private _Type As String
        Private _Volume As String
        Private _Location As String
        Private _IncrementalFolder As String
        Private _SourceDrive As String
        Private _ImageDate As String
        Private _Signature As Boolean
        Public _RestorePoint As List(Of RestorePoint)

        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal Value As String)
                _Name = Value
            End Set
        End Property

        Public Property Type() As String
            Get
                Return _Type
            End Get
            Set(ByVal Value As String)
                _Type = Value
            End Set
        End Property

        Public Property Volume() As String
            Get
                Return _Volume
            End Get
            Set(ByVal Value As String)
                _Volume = Value
            End Set
        End Property

        Public Property Location() As String
            Get
                Return _Location
            End Get
            Set(ByVal Value As String)
                _Location = Value
            End Set
        End Property

        Public Property IncrementalFolder() As String
            Get
                Return _IncrementalFolder
            End Get
            Set(ByVal Value As String)
                _IncrementalFolder = Value
            End Set
        End Property

        Public Property SourceDrive() As String
            Get
                Return _SourceDrive
            End Get
            Set(ByVal Value As String)
                _SourceDrive = Value
            End Set
        End Property

        Public Property ImageDate() As String
            Get
                Return _ImageDate
            End Get
            Set(ByVal Value As String)
                _ImageDate = Value
            End Set
        End Property

        Public Property Signature() As Boolean
            Get
                Return _Signature
            End Get
            Set(ByVal Value As Boolean)
                _Signature = Value
            End Set
        End Property
    End Structure

    Public Structure RestorePoint
        Private _Type As String
        Private _Date As Date
        Private _Time As Date
        Private _Path As String
        Private _RestorePointPath As String
        Private _IncrementalDataPath As String
        Private _Index As Integer
        Private _Description As String
        Private _JobList As String
        Private _Userid As String
        Private _UserIdPath As String
        Private _VhdFilesPath As String
        ''' <summary>
        ''' This field is public yet also wrapped by the Volumes property; both reach the same
        ''' storage.
        ''' </summary>
        Public _Volumes As String

        Public Property Type() As String
            Get
                Return _Type
            End Get
            Set(ByVal Value As String)
                _Type = Value
            End Set
        End Property

        Public Property RestoreDate() As Date
            Get
                Return _Date
            End Get
            Set(ByVal Value As Date)
                _Date = Value
            End Set
        End Property

        Public Property Time() As Date
            Get
                Return _Time
            End Get
            Set(ByVal Value As Date)
                _Time = Value
            End Set
        End Property

        Public Property Path() As String
            Get
                Return _Path
            End Get
            Set(ByVal Value As String)
                _Path = Value
            End Set
        End Property

        Public Property RestorePointPath() As String
            Get
                Return _RestorePointPath
            End Get
            Set(ByVal Value As String)
                _RestorePointPath = Value
            End Set
        End Property

        Public Property IncrementalDataPath() As String
            Get
                Return _IncrementalDataPath
            End Get
            Set(ByVal Value As String)
                _IncrementalDataPath = Value
            End Set
        End Property

        Public Property Index() As Integer
            Get
                Return _Index
            End Get
            Set(ByVal Value As Integer)
                _Index = Value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return _Description
            End Get
            Set(ByVal Value As String)
                _Description = Value
            End Set
        End Property

        Public Property JobList() As String
            Get
                Return _JobList
            End Get
            Set(ByVal Value As String)
                _JobList = Value
            End Set
        End Property

        Public Property User() As String
            Get
                Return _Userid
            End Get
            Set(ByVal Value As String)
                _Userid = Value
            End Set
        End Property

        Public Property UseridPath() As String
            Get
                Return _UserIdPath
            End Get
            Set(ByVal Value As String)
                _UserIdPath = Value
            End Set
        End Property

        Public Property VhdFilesPath() As String
            Get
                Return _VhdFilesPath
            End Get
            Set(ByVal Value As String)
                _VhdFilesPath = Value
            End Set
        End Property

        Public Property Volumes() As String
            Get
                Return _Volumes
            End Get
            Set(ByVal Value As String)
                _Volumes = Value
            End Set
        End Property
    End Structure

#Region "Hex Editor types"
    ''' <summary>
    ''' value is UInt32, so a bookmarked value keeps at most 32 bits even though offset spans 64.
    ''' </summary>
    <Serializable()> Public Structure Bookmark
        Public id As String
        Public offset As UInt64
        Public DataSize As Enums.NumberTypes
        Public value As UInt32
        Public rowIndex As Integer
        Public cellIndex As Integer
    End Structure

    <Serializable()> Public Structure Bookmarks
        Public ObjectType As ViewDataTypes
        Public SymolicName As String
        Public ListOfBookMarks As List(Of Bookmark)
    End Structure

    <Serializable()> Public Structure UgrPointers
        Public rowIndex As Integer
        Public cellIndex As Integer
    End Structure

    <Serializable()> Public Structure HexEditorBookMarks
        Public Category As String
        Public ID As String
        Public ugr As UgrPointers
        ''' <summary>
        ''' viewInfo is held by value, so the bookmark keeps the view's numeric settings as they
        ''' were when it was created.
        ''' </summary>
        Public viewInfo As VolumeInformation
        Public time As Date
    End Structure

    ''' <summary>
    ''' Block and Offset are Integer, so each tops out at 2,147,483,647, unlike the UInt64 offsets
    ''' in Bookmark and Searchmark.
    ''' </summary>
    <Serializable()> Public Structure GoTorequest
        Public BlockvsOffset As Integer
        Public Block As Integer
        Public Offset As Integer
        Public Enum GoToType
            GoToAddr
            GoToBlock
        End Enum
    End Structure

    <Serializable()> Public Structure Searchmark
        Public offset As UInt64
        Public value As UInt32
        Public rowIndex As Integer
        Public cellIndex As Integer
        Public SearchIndex As Integer
    End Structure

    <Serializable()> Public Structure HexBookMarks
        Public AllBookMarks As List(Of Bookmarks)
    End Structure

    <Serializable()> Public Structure SerachItems
        Public offset As UInt64
    End Structure
    <Serializable()> Public Structure Hex_Serach
        Public time As Date
        Public ValueToSerach As UInt64
        Public SearchRequest As SearchRequest
        Public Items As List(Of SerachItems)
    End Structure

    <Serializable()> Public Structure SearchRequest
        Public DeviceType As ViewDataTypes
        Public SerachType As Enums.SerachValues
        Public DataType As Enums.DataValues
        Public DataSize As Enums.NumberTypes
        Public Occurrances As Enums.Occurrances
        Public NumberOfOccurances As UInt32
        Public asciivalue As UInt32
        Public Singed As Boolean
        Public ValueToFind As UInt64
        Public CurrentOffset As UInt64
        Public CurrentOccurances As UInt32
        Public stringvalue As String
        Public sequense As String
        Public DevicePath As String
        Public GenerateReport As Boolean
        Public ReportPath As String
        Public ReplaceData As Boolean
        Public ReplaceDataValue As UInt64
        Public SearchColor As String
        Public viewinfo As VolumeInformation
    End Structure


    'BlockMarking info
    <Serializable()> Public Structure MarkLocation
        Public RowIndex As Integer
        Public CellIndex As Integer
    End Structure

    <Serializable()> Public Structure BlockmarkingInfo
        Public StartLocation As MarkLocation
        Public EndLocation As MarkLocation
    End Structure

#End Region


    <Serializable()> Public Structure CCAccount
        Dim Valid As Boolean
        Dim SiteID As String
        Dim FTPSite As String
        Dim SiteName As String
        Dim SiteIP As String
        Dim Port As Integer
        Dim AccoutType As Enums.BackupLocations
        Dim ServerType As Enums.ServerTypes
        Dim anonyoums As Boolean
        Dim UserName As String
        Dim Password As String
        Dim Notes As String
        Dim Encryption As Boolean
        Dim SharedVolumePath As String
        Dim Volume As String
        Dim VolumeSerialNumber As String
        Dim VolumeType As String
    End Structure
    <Serializable()> Public Structure OemSubAccount
        Dim LicenseFile As String
        Dim Build As String
        Dim BuildDescription As String
        Dim PackageDiscription As String
        Dim Password As String
        Dim LicensePurchaeUrl As String
        Dim MaintanecePurchaeUrl As String
        Dim InfoUrl As String
        Dim DiscountUrl As String
        Dim ProductID As String
        Dim RetailPrice As Integer
        Dim AddToSelector As Boolean
        Dim Features As List(Of Feature)
        Dim Menus As List(Of Menu)
        Dim Popups As List(Of Popup)
        Dim Coupon As List(Of CouponDetails)
    End Structure
    <Serializable()> Public Structure CompanyInfo
        Dim Name As String
        Dim Address As String
        Dim City As String
        Dim State As String
        Dim ZipCode As String
        Dim Country As String
        Dim WebSite As String
        Dim Phone As String
        Dim Fax As String

    End Structure

    <Serializable()> Public Structure ContactInfo
        Dim FirstName As String
        Dim LastName As String
        Dim Phone As String
        Dim Cell As String
        Dim email As String
    End Structure
    <Serializable()> Public Structure ContactInformation
        Dim CompanyInfo As String
        ''' <summary>
        ''' Both levels are Lists. Create the outer list and each inner list before adding contacts.
        ''' </summary>
        Dim Contact As List(Of List(Of ContactInfo))
    End Structure

    <Serializable()> Public Structure OemAccount
        Dim Name As String
        Dim ContactInfo As ContactInformation
        Dim HelpFile As String
        Dim HelpTopics As String
        Dim License_Type As List(Of License_Type)
    End Structure

    ''' <summary>
    ''' Every flag is False in a new value, so a feature stays off until it is set.
    ''' </summary>
    <Serializable()> Public Structure AllowedFeatures
        'Professional
        Public DeticatedBackup As Boolean
        Public OverWriteOption As Boolean
        Public FileBackupOption As Boolean
        Public SharedBackup As Boolean
        Public Application As Boolean
        Public Aplications As GlobalModeul.ApplicationList
        Public ApplicationLogging As Boolean
        Public BackupToUserSelectedVolume As Boolean
        Public AllowedUserToSelectOtherVolumes As Boolean
        Public EzImageLogging As Boolean
        Public EzTouchSupport As Boolean
        Public WakeMeUp As Boolean
        Public DesktopNotification As Boolean

        'Background Server control
        Public AllowUpdates As Boolean
        Public AllowUpgrades As Boolean
        Public AllowIncremetal As Boolean
        Public AllowMirroring As Boolean
        Public AllowImageBackup As Boolean
        Public AllowSelectFilesBackup As Boolean
        Public AutoCheckForUpdates As Boolean

        'Ezbackup 101 
        Public FourceSoureDriveToSystemDrive As Boolean
        Public FourceBackupDriveToEzBackupSwap As Boolean
    End Structure

    <Serializable()> Public Structure AllowedMenus
        Public ViewEzWatch As Boolean
        Public Rotation As Boolean
        Public ExactCopy As Boolean
    End Structure

    <Serializable()> Public Structure PlugInFeature
        Dim UserName As String
        Dim ComputerID As String
        Dim ComputerFootPrint As String
        Dim LicenseID As String
        Dim Password As String
        Dim Features As List(Of Feature)
        Dim Menus As List(Of Menu)
        Dim Popups As List(Of Popup)
        Dim Coupon As List(Of CouponDetails)
        Dim Experation As Boolean
        Dim ExperationDate As Date
    End Structure

    <Serializable()> Public Structure RequestFeature
        Dim UserName As String
        Dim ComputerID As String
        Dim ComputerFootPrint As String
        Dim UserEmail As String
        Dim LicenseSystem As Object
        Dim Features As List(Of Feature)
        Dim Menus As List(Of Menu)
        Dim Popups As List(Of Popup)
        Dim Coupon As List(Of CouponDetails)
        Dim Experation As Boolean
        Dim ExperationDate As Date
        Dim Signature As Integer
    End Structure

    <Serializable()> Public Structure Feature
        Dim Name As String
        Dim Description As String
        Dim status As Boolean
    End Structure
    <Serializable()> Public Structure Menu
        Dim Name As String
        Dim status As Boolean
    End Structure
    <Serializable()> Public Structure Popup
        Dim Name As String
        Dim status As Boolean
    End Structure


    ''' <summary>
    ''' NetworkAccount has the same fields, in the same order, as LocalAccount, and CCAccount has
    ''' these plus more. They are separate types, so converting between them means copying field by
    ''' field.
    ''' </summary>
    <Serializable()> Public Structure NetworkAccount
        Dim SiteID As String
        Dim FTPSite As String
        Dim SiteName As String
        Dim SiteIP As String
        Dim Port As Integer
        Dim ServerType As Enums.ServerTypes
        Dim anonyoums As Boolean
        Dim UserName As String
        Dim Password As String
        Dim Notes As String
        Dim Encryption As Boolean

    End Structure

    <Serializable()> Public Structure LocalAccount
        Dim SiteID As String
        Dim FTPSite As String
        Dim SiteName As String
        Dim SiteIP As String
        Dim Port As Integer
        Dim ServerType As Enums.ServerTypes
        Dim anonyoums As Boolean
        Dim UserName As String
        Dim Password As String
        Dim Notes As String
        Dim Encryption As Boolean
    End Structure

    <Serializable()> Public Structure FTPPacket
        Dim ValidConnection As Boolean
        Dim Command As String
        Dim File As String
        Dim Site As String
        Dim Password As String
        Dim UserName As String
        Dim SourceFile As String
        Dim TargetFile As String
        Dim Directory As String
        Dim FtpConnection As EnterpriseDT.Net.Ftp.FTPConnection

    End Structure
#Region "RalreVia Struc Types"

    ''' <summary>
    ''' PartitionEntry is Nothing in a new value and has no fixed size. Keep PartitionCount and the
    ''' array length in step when filling it.
    ''' </summary>
    Public Structure DRIVE_LAYOUT_INFORMATION
        Public PartitionCount As UInt32
        Public Signature As UInt32
        ''' <summary>
        ''' Marshals as exactly four PARTITION_INFORMATION entries laid inline after the two
        ''' counts. The array should hold four entries when passed to native code.
        ''' </summary>
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4, ArraySubType:=Runtime.InteropServices.UnmanagedType.Struct)> _
        Public PartitionEntry() As PARTITION_INFORMATION
    End Structure
    ''' <summary>
    ''' Starting offset and partition size are each split into a Low and a High UInt32. The 64-bit
    ''' value is High * 4,294,967,296 + Low, so High = 1 and Low = 512 give 4,294,967,808.
    ''' </summary>
    Public Structure PARTITION_INFORMATION
        Public StartingOffsetLow As UInt32
        Public StartingOffsetHigh As UInt32
        Public PartitionSizeLow As UInt32
        Public PartitionSizeHigh As UInt32
        Public HiddenSectors As UInt32
        Public PartitionNumber As UInt32
        Public PartitionType As Byte
        Public RecognizePartition As Boolean
        Public RewritePartition As Boolean
        Public BootIndicator As Boolean
    End Structure

    ''' <summary>
    ''' Structures default to sequential layout. The four Byte fields take offsets 0 to 3,
    ''' StartingOffset is aligned to 8 and PartitionLength to 16, giving 24 bytes when marshalled.
    ''' Reordering the fields changes those offsets.
    ''' </summary>
    Public Structure VolumeCommandStruc
        Public DriveLetter As Byte
        Public CommandCode As Byte
        Public SubCommandCode As Byte
        Public PartitionType As Byte
        Public StartingOffset As UInt64
        Public PartitionLength As UInt64
    End Structure

    Public Structure PassTruPacket
        Public OperationCode As Byte
        Public SubCommandCode As Byte
        Public CommantType As Enums.PassThruTypes
        Public VendorId As UInt16
        Public ProductId As UInt16
        Public DataDirection As Byte
        Public Size As UInt16
        Public Cdb As Byte()
    End Structure
    ''' <summary>
    ''' With the default sequential layout, these sixteen Byte fields occupy 16 bytes in declared
    ''' order when marshalled, with no padding. Inserting or moving a field changes which byte is
    ''' which.
    ''' </summary>
    Public Structure TaskRegisters
        Public FeatureReg As Byte
        Public CountReg As Byte
        Public SecttorNumberReg As Byte
        Public CylinderLowReg As Byte
        Public CylinderHighReg As Byte
        Public HeadRegister As Byte
        Public CommnandReg As Byte
        Public Reserved As Byte
        Public PreviousReg_0 As Byte
        Public PreviousReg_1 As Byte
        Public PreviousReg_2 As Byte
        Public PreviousReg_3 As Byte
        Public PreviousReg_4 As Byte
        Public PreviousReg_5 As Byte
        Public PreviousReg_6 As Byte
        Public PreviousReg_7 As Byte
    End Structure
    ''' <summary>
    ''' The array fields (reserved2, Serial_Number, Revison, Model_Number and the rest) are Nothing
    ''' in a new value and have no declared length. Allocate each one before copying bytes into it.
    ''' </summary>
    Public Structure IDBuffer
        Public Constant As UInt16
        Public CylPerDsk As UInt16
        Public Reserved1 As UInt16
        Public HdPerDsk As UInt16
        Public BytePerTrack As UInt16
        Public BytePerSector As UInt16
        Public SecPerTrack As UInt16
        Public reserved2() As UInt16
        Public Serial_Number() As Byte
        Public BufferType As UInt16
        Public BufferSize As UInt16
        Public NumberOfEcc As UInt16
        Public Revison() As Byte
        Public Model_Number() As Byte
        Public MultipleCommand As UInt16
        Public DoubleWordIO As UInt16
        Public DmaCompatbility As UInt16
        Public Capabilities As UInt16
        Public PIOTimingMode As UInt16
        Public DMATimingMode As UInt16
        Public CurrentValid As UInt16
        Public CurrCylinder As UInt16
        Public CurrtHeads As UInt16
        Public CurrtSecTrack As UInt16
        Public CurrentSectors As UInt16
        Public CurrentMultiple As UInt16
        ''' <summary>
        ''' UInt32 holds at most 4,294,967,295. At 512 bytes per sector that is 2,199,023,255,040
        ''' bytes, just under 2 TiB, so counts above it need the UInt64 LbaTotalLarge.
        ''' </summary>
        Public LbaTotalSectors As UInt32
        Public SingalWordDma As UInt16
        Public MultiWordDma As UInt16
        Public AdvancedPIO As UInt16
        Public MinMultiWord As UInt16
        Public RecMultiWord As UInt16
        Public MinPIOWithIO As UInt16
        Public MinPIOWithOut As UInt16
        Public Reserved4() As Byte
        Public QueueDepth() As Byte
        Public SataFeatureSupport As UInt16
        Public SATA() As UInt16
        Public ATAMode As UInt16
        Public MinorVersion As UInt16
        Public CommandSetSupportA As UInt16
        Public CommandSetSupportB As UInt16
        Public CommandSetExten As UInt16
        Public CommandSetEnableA As UInt16
        Public CommandSetEnableB As UInt16
        Public CommandSetEnableC As UInt16
        Public UltraDmaModes As UInt16
        Public MaxTimeForSecurityEarse As UInt16
        Public MaxTimeForEnhanced As UInt16
        Public CurrentAdvancedPowerMang As UInt16
        Public MasterPassword As UInt16
        Public HardwreResetResult As UInt16
        Public VendorRecomendedAcoustic As UInt16
        Public Reserved6 As Byte
        Public LbaTotalLarge As UInt64
        Public Reserved7() As Byte
        Public RemovableMediaFeatureSetSupport As UInt16
        Public SecurityStatus As UInt16
        Public Reserved8() As Byte
        Public IdenBufferSig As Byte
        Public IdenBufferChkSum As Byte


    End Structure

    Public Structure SecurityBuffer
        Public ControlWord As UInt16
        Public Password() As Byte
        Public MasterPasswordRevitionCode() As Byte
    End Structure

    Public Enum PartitionType
        Primary
        [Extended]
        [Logical]
    End Enum

    ''' <summary>
    ''' Every value fits in one byte, matching the Byte PartitionType fields in
    ''' PARTITION_INFORMATION and VolumeCommandStruc. There is no member for 0, which is the value
    ''' of an unset PartitionFormat. Extended and Extended_A are distinct values, as are FAT32 and
    ''' FAT32_A, and FAT16 and FAT16_B, so a test for one kind has to accept both.
    ''' </summary>
    Public Enum PartitionFormat
        FAT12 = &H1
        FAT16 = &H4
        [Extended] = &H5
        UnFormated = &H6
        NTFS = &H7
        FAT32 = &HB
        FAT32_A = &HC
        FAT16_B = &HE
        Extended_A = &HF
        ExtentedPartition = &H5
    End Enum

    Public Enum VolumeCommands
        Create_Partition
        Format_Partition
        Delete_Partition
        Extend_Partition
        Shrink_Partition
        Move_Partition
    End Enum

    Public Enum DisplayType
        TypeDecimal
        TypeHex
        Dec = TypeDecimal
        DecValue = TypeDecimal
        [Decimal] = TypeDecimal
        DecimalBased = TypeDecimal
        Hex = TypeHex
        HexaDecimal = TypeHex
        HexaDecimalBased = TypeHex
        Offset_as_Decimal
        Offset_as_Hex
        Sectors
    End Enum

    ''' <summary>
    ''' These are explicit byte values, not a running index. There is no member for 0, which is the
    ''' value of an unset SecurityCommands.
    ''' </summary>
    Public Enum SecurityCommands
        SetPassword = &HF1
        Unlock = &HF2
        EreasePrepare = &HF3
        EreaseUnit = &HF4
        FreezeLock = &HF5
        DisablePassword = &HF6
    End Enum

#End Region

    Public Structure ExclustionLists
        Public Directories As List(Of String)
        Public SpecificFiles As List(Of String)
        Public FileExtension As List(Of String)
    End Structure

    Public Structure DiskGroupBox
        Public GroupBox As UltraExpandableGroupBox
        Public Container As UltraExpandableGroupBoxPanel
        Public DiskLayout As Panel
        Public DriveImage As Infragistics.Win.UltraWinEditors.UltraPictureBox
        Public OriginalLocation As Point
    End Structure

    'PassTru Data types
    Public Structure HostProtectArea
        Public Command As Enums.HPAOptions
        Public HPALba As UInt64
    End Structure
    <Serializable()> Public Structure Difference
        Public offset As UInt64
        Public block As UInt32
        Public File1Value As Byte
        Public File2Value As Byte
    End Structure

    ''' <summary>
    ''' TotalDiffrencess is UInt64, but Comparelog is a List. A List holds and indexes at most
    ''' 2,147,483,647 entries, which is also the limit of the Integer CurrentDiffrence.
    ''' </summary>
    <Serializable()> Public Structure ComapreResults
        Public DidCompare As Boolean
        Public TotalDiffrencess As UInt64
        Public CurrentDiffrence As Integer
        Public Comparelog As List(Of Difference)
    End Structure
    <Serializable()> Public Structure VersionInfo
        Public Assembly As String
        Public Build As String
        Public ReleasedDate As Date
        Public SetupFile As String
    End Structure

    <Serializable()> Public Structure LinkProperty
        Dim Visble As Boolean
        Dim text As String
        Dim Url As String

    End Structure
    <Serializable()> Public Structure WebMessages
        Dim UsetID As String
        Dim MessageID As String
        Dim Style As StyleModes
        Dim EcxectionTime As EcxecutionSchedules
        Dim MessageType As MessagesTypes
        Dim Boddy As String
        Dim Rtf As String
        Dim Time As Date
        Dim Link As LinkProperty
        ''' <summary>
        ''' This is a plain Boolean. The structure does not implement IDisposable, so setting it
        ''' releases nothing by itself.
        ''' </summary>
        Dim Dispose As Boolean
    End Structure

    <Serializable()> Public Structure EzFilesVersions
        Public Name As String
        Public Version As String
        Public Size As String
        Public LastWriteTimeUtc As Date
        Public LastWriteTime As Date
        Public InstallerRequired As String
        Public Description As String
        Public RelativeInstallPath As String
        Public CurrentFilePath As String
        Public PhysicalPath As String
    End Structure
    <Serializable()> Public Structure EzUpdatesInfo
        Dim UserDomain As String
        Dim UserEmail As String
        Dim OEMNam As String
        Dim CurrentVer As VersionInfo
        Dim PreviosVer As VersionInfo
        Dim LastVer As VersionInfo
        Dim TotalFiles As Integer
        Dim UpdateType As Enums.UpdateType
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
    <Serializable()> Public Structure UpdateHistory
        Dim CurrentRelease As Integer
        Dim Releases As List(Of EzUpdatesInfo)
    End Structure

    ''' <summary>
    ''' SmtpClient and MailMessage are disposable references shared by every copy of this structure.
    ''' Dispose them once, through one copy.
    ''' </summary>
    Public Structure EmailMsg
        Dim smtpClint As SmtpClient
        Dim msg As MailMessage
    End Structure

    Public Structure ExceptionLoging
        Dim UserID As String
        Dim ExceptionDate As Date
        Dim EzBackupAssembly As String
        Dim EzBackupBuild As String
        Dim ExecptionDetails As String
        Dim ComponentsVerstions As String
        Dim ConfigurationPath As String
        Dim ExcptionFilePathPath As String
    End Structure

    Public Structure MaintenenceInfo
        Dim Valid As Boolean
        Dim Request As Enums.MaintenenceOptions
        Dim ExperaionDate As Date
    End Structure

    Public Structure WebNotification
        Dim status As Boolean
        Dim Type As Enums.NotificationType
        Dim UserInfo As RegistrationInfo
        Dim MaintenenceInfo As MaintenenceInfo
        Dim RecoveryCD As RecoveryCD
        Dim UnInstallInfo As UnInstallPackage
        Dim Time As String
        Dim UserID As String
        Dim Server As Enums.ServerType
        Dim Authentication As Integer
        Dim InfoDate As Date
    End Structure
    Public Structure RecoveryCD
        Dim Verstion As String
    End Structure
    Public Structure UnInstallRegistration
        Dim UserID As String
        Dim Email As String
        Dim LicenseType As LisenceScheme
        Dim OEM As String
        Dim Build As String
        Dim Version As String
        Dim StatisticFilePath As String
        Dim Survey As Boolean
        Dim SurveyInfo As String
        Dim DaysToUnInstall As Integer
    End Structure
    Public Structure UnInstallPackage
        Dim OEM As String
        Dim LicenseType As LisenceScheme
        Dim Build As String
        Dim Version As String
        Dim Survey As Boolean
        Dim SurveyInfo As String
        Dim email As String
        Dim StatisticFilePath As String
        Dim DaysToUnInstall As Integer
    End Structure
    <Serializable()> Public Structure UserRegistrationRecord
        Dim EntryID As Integer
        Dim EzBackupVersion As Integer
        Dim UserID As String
        Dim FirstName As String
        Dim LastName As String
        Dim UserEmail As String
        Dim OriginalEmail As String
        Dim RegistrationDate As Date
        Dim Initialization_Date As Date
        Dim IsUnInstalled As Boolean
        Dim DayToUnInstall As Integer
        Dim IsActivated As Boolean
        Dim ActivationDate As Date
        Dim DaysToActivation As Integer
        Dim MaintenanceExpired As Date
        Dim IsMaintenenceValid As Boolean
        ''' <summary>
        ''' This is an Integer, not LisenceScheme. SoftwareKey is stored as 0 and Software_Passport
        ''' as 1, so the order of that enum must not change.
        ''' </summary>
        Dim LicenseType As Integer
        Dim LicenseCode As String
        Dim Password As String
    End Structure

    Public Structure WebQueryUserInfo
        Dim status As Boolean
        Dim Type As Enums.QueryType
        Dim UserID As String
        Dim LicenseID As String
        Dim Password As String
        Dim MaintenenceInfo As MaintenenceInfo
        Dim MessagesInfo As MessagesDetails
        Dim EzUpdatesInfo As EzUpdatesInfo
        Dim UserInfo As RegistrationInfo
        Dim Authentication As Integer
    End Structure

    Public Structure MessagesDetails
        Dim TotalPendding As Integer
        Dim Messages As List(Of WebMessages)
    End Structure

    Public Structure DuplicationReq
        Public Source As DiskDrive
        Public Target As DiskDrive
        Public FileInProgress As String
        Public ProgressStatus As String
        Public ShowWizard As Boolean
        Public pbProgress As Integer
        ''' <summary>
        ''' The same value-type rule applies here: Cancelled set on a copy of the request does not
        ''' reach the original.
        ''' </summary>
        Public Cancelled As Boolean
    End Structure

    Public Enum BackupTaskStatus
        None
        Succesfful
        Failed
        Cancelled
        EzMountDllIsNotLoaded
        BackupDriveIsMissing
        OutOfDiskSpace
    End Enum

    Public Enum BackupTaslPhases
        Image
        Scanning
        FileCopy
        SystemStateBackup
        OutlookBackup

        Guests
    End Enum

    <Serializable()> Public Structure Schedule
        Dim ID As String
        Dim Valid As Boolean
        Dim IsEnabled As Boolean
        Dim Index As String
        Dim Save As Boolean
        Dim Type As String
        Dim Description As String
        Dim Frequency As String
        Dim WeekDay As String
        Dim Hours As Integer
        Dim Time As Date
        Dim CC As Boolean
        Dim FTPAccount As CCAccount
        Dim LastRun As Date
        Dim NextRun As Date
        Dim Status As String
        Dim JobList As String
        Dim Evnent As Boolean
        Dim Notes As String
        Dim Update As String
        Dim OutLookAccoutPath As String
        Dim BackupVolume As String
        Dim BackupVolumeSerialNember As String
        Dim UserInteractive As Boolean
        Dim BackupLocation As Enums.BackupLocations
    End Structure

    <Serializable()> Public Structure RotartionDrive
        Dim Rotation As Boolean
        Dim WeekDay As List(Of DayDriveRotation)
    End Structure

    <Serializable()> Public Structure DayDriveRotation
        Dim IsValid As Boolean
        Dim Modified As Boolean
        Dim ID As String
        Dim Frequency As String
        Dim LastConfigured As Boolean
        Dim ReminderTime As Date
        Dim WeekDay As String
        Dim ModelNumber As String
        Dim SerialNumber As String
        Dim LastTimeConnected As String
        Dim Notes As String
    End Structure

    <Serializable()> Public Structure TaskLog
        Dim ID As String
        Dim Type As String
        Dim Notes As String
        Dim JobList As String
        Dim StartTime As Date
        Dim EndTime As Date
        Dim Status As String
        Dim CopiedFiles As Integer
        Dim LockedFiles As Integer
        Dim OpenFiles As Integer
        Dim OutLokkPath As String
        Dim BackupPath As String
        Dim BackupTo As Enums.BackupLocations
        Dim BackupLocation As String
        Dim BackupMode As BackupModes
        Dim Application As Enums.MyApplications
    End Structure
    ''' <summary>
    ''' Offsets, sizes, column counts and BlockMarking are copied with the structure. The grid, data
    ''' source, list boxes, text box, tab control and form are references that every copy shares.
    ''' </summary>
    <Serializable()> Public Structure VolumeInformation
        Dim Name As String
        Dim SymbolicName As String
        Dim DeviceName As String
        Dim Offset As UInt64
        Dim Block As UInt64
        Dim MaxCapacity As UInt64
        Dim OffsetDisplayMode As DisplayType
        Dim DataSize As UInt32
        Dim DataSizeToView As UInt32
        Dim GridSize As Enums.GridSize
        Dim drive As DiskDrive
        Dim ViewType As ViewTypes
        Dim DataType As ViewDataTypes
        Dim Clusters As Boolean
        Dim Volume As String
        Dim Volume_Index As Integer
        Dim BlockMarking As BlockmarkingInfo
        Dim MaxColumns As Integer
        Dim Columns As Integer
        Dim AsciiData As String
        Dim buffer() As Byte
        Dim ugrname As String
        Dim OffsetSize As Integer
        Dim AsciiDatatSize As Integer
        Dim UDSHexData As Infragistics.Win.UltraWinDataSource.UltraDataSource
        Dim ugr As Infragistics.Win.UltraWinGrid.UltraGrid
        Dim ListBox As ListBox
        Dim BookMarkListBox As ListBox
        Dim LBSearchValues As ListBox
        Dim TextBox As TextBox
        Dim Compare As ComapreResults
        Dim BookMarks As List(Of Bookmark)
        Dim PendingBookmark As Bookmark
        Dim PendingSearch As Searchmark
        ''' <summary>
        ''' Each Hex_Serach carries a SearchRequest whose viewinfo is a whole VolumeInformation
        ''' stored by value. A stored search therefore keeps the view's numbers as they were when it
        ''' was stored. It still shares this list and the controls with the live view.
        ''' </summary>
        Dim SerachRequest As List(Of Hex_Serach)
        Dim TabControl As Infragistics.Win.UltraWinTabControl.UltraTabControl
        Dim Form As Form
    End Structure

    Public Structure CompareTask
        Dim Folder1 As String
        Dim Folder2 As String
        Dim SourceMissingFiles As String
        Dim TargetMissingFiles As String
        Dim LockFiles As String
        Dim MisMatch As String
        Dim HiddenFiles As String
        Dim TBActivty As TextBox
        Dim label As Label
        Dim ListBox As ListBox
    End Structure

    Public Structure ImagePreferncesSetting
        Dim Refrash As Boolean
        Dim CreateIncremental As Boolean
        Dim ApplyBCDData As Boolean
    End Structure
    Public Structure ImageSetting
        Dim EreaseClipingRecord As Boolean
        Dim EzWatch_Pause As Boolean
        Dim EzWatch_GlobalErease As Boolean
        Dim EzWatch_EraesetDeleteFiles As Boolean
        Dim FunctionType As Enums.RequestType
        Dim BackupMode As Enums.BackupModes
        Dim RefreshDisk As Boolean
    End Structure
    ''' <summary>
    ''' EzBackupTask is a Structure, so a copy duplicates every value field but shares every
    ''' reference. The shared ones include the lists, collections, writers, labels, timer and form.
    ''' Schedule and Log are held by value, so editing task.Schedule changes only this task's copy.
    ''' </summary>
    <Serializable()> Public Structure EzBackupTask
        Dim TaskId As String
        Dim Source As DiskDrive
        Dim Target As DiskDrive
        Dim BackupType As CopyType
        Dim BackupMode As BackupModes
        Dim ImageType As CopyType
        Dim ImagePrefernces As ImagePreferncesSetting
        Dim TypeDescription As String
        Dim TaskOwner As String
        Dim ScheduleNumber As Integer
        Dim Notes As Integer
        Dim Description As String
        Dim IndexFile As String
        Dim IncrementalVolume As String
        Dim IncrementalPath As String
        Dim SelectedFileList As String
        Dim ApplicationType As String
        Dim LastRestorePoint As String
        Dim LastOutLookRestorePoint As String
        Dim ImageBackupType As Enums.DedicationModes
        Dim SourceVolumes() As VolumeInfo
        Dim TargetVolumes() As VolumeInfo
        Dim TargetPath() As String
        Dim LastIncrementalPath() As String
        Dim SystemFilesBackupPath As String
        Dim OutlookBackupPath As String
        Dim GuestVolumesPath As String
        Dim CurrentTarget As Integer
        Dim CurrentRestorPoint As String
        Dim Header As String
        ''' <summary>
        ''' Collection here is the Visual Basic Collection, whose indexes start at 1, not 0.
        ''' CCopyFileList below uses the same type.
        ''' </summary>
        Dim SpecificExtentionList As Collection
        Dim BackupOutLookEmail As String
        Dim GuestVolumes As String
        ''' <summary>
        ''' ArrayList items come back as Object and must be cast, because nothing in the type limits
        ''' what is stored.
        ''' </summary>
        Dim RestorePointsList As ArrayList
        Dim LastBackupDate As Date
        Dim NewFolder As Boolean
        Dim Status As BackupTaskStatus
        Dim Phase As BackupTaslPhases
        Dim CurrentBackupPath As String
        Dim DataSize As Integer
        Dim ToatalFilesBackutup As Integer
        ''' <summary>
        ''' Structures are copied on assignment and when passed ByVal. Setting CancelRequest on one
        ''' copy of the task is never seen by code that holds another copy, so the flag only works
        ''' when both sides read the same stored value.
        ''' </summary>
        Dim CancelRequest As Boolean
        Dim BackupLocation As String
        Dim lblHeader As Label
        Dim ProgressBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Dim Animation As Infragistics.Win.Misc.CommonControls.AnimationControl
        Dim SourceLocation As Label
        Dim TargetLocation As Label
        Dim TargetFile As Label
        Dim TaskTimer As Timer
        Dim ScheduleRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim Schedule As Schedule
        Dim Log As TaskLog
        Dim LogTaskPath As String
        Dim TaskForm As Form
        Dim Exclutions As ExclustionLists
        Dim Message As String
        Dim DiskSpace As Boolean
        ''' <summary>
        ''' All the StreamWriter fields are references that every copy of the task shares. Closing a
        ''' writer through any copy closes it for all of them, so close each writer once.
        ''' </summary>
        Dim SkipedFiles As IO.StreamWriter
        Dim LockedFiles As IO.StreamWriter
        Dim ModifiedFilesList As IO.StreamWriter
        Dim MissingFilesList As IO.StreamWriter
        Dim SyncronizedFilesList As IO.StreamWriter
        Dim RenamedFiles As IO.StreamWriter
        Dim ProgressStatus As String
        Dim ProgressPercent As Integer
        ''' <summary>
        ''' The handle is shared by every copy of the task, so it must be disposed only once.
        ''' </summary>
        Dim SafeWaitHandle As Microsoft.Win32.SafeHandles.SafeWaitHandle
        Dim SystemSusspendMode As Boolean
        Dim ClonningStatus As Integer
        Dim ImageSetting As ImageSetting
        Dim ScheduledTask As Boolean
        Dim CCopyFileList As Collection
        ''' <summary>
        ''' This is a separate member from the String BackupLocation above; the trailing underscore
        ''' is the only difference in the name. This one holds the Enums.BackupLocations value.
        ''' </summary>
        Dim BackupLocation_ As Enums.BackupLocations

    End Structure

    Public Structure VolumeInfo
        Dim DriveLetter As String
        Dim Name As String
        Dim VolumeSerialNumber As String
        Dim VitrutalVolumeName As String
        Dim Guid As String
        Dim CreationDate As Date
    End Structure

    ''' <summary>
    ''' This mirrors EzBackupTask field for field, but it adds OverWriteBackupLocation. It has no
    ''' SourceLocation, TargetLocation, TargetFile, ScheduledTask, CCopyFileList or BackupLocation_.
    ''' A field added to one of the two structures is not present in the other.
    ''' </summary>
    <Serializable()> Public Structure ImageTask
        Dim TaskId As String
        Dim Source As DiskDrive
        Dim Target As DiskDrive
        Dim BackupType As CopyType
        Dim BackupMode As BackupModes
        Dim ImageType As CopyType
        Dim ImagePrefernces As ImagePreferncesSetting
        Dim TypeDescription As String
        Dim TaskOwner As String
        Dim ScheduleNumber As Integer
        Dim Notes As Integer
        Dim Description As String
        Dim IndexFile As String
        Dim IncrementalVolume As String
        Dim IncrementalPath As String
        Dim SelectedFileList As String
        Dim ApplicationType As String
        Dim LastRestorePoint As String
        Dim LastOutLookRestorePoint As String
        Dim ImageBackupType As Enums.DedicationModes
        Dim SourceVolumes() As VolumeInfo
        Dim TargetVolumes() As VolumeInfo
        Dim TargetPath() As String
        Dim LastIncrementalPath() As String
        Dim SystemFilesBackupPath As String
        Dim OutlookBackupPath As String
        Dim GuestVolumesPath As String
        Dim CurrentTarget As Integer
        Dim CurrentRestorPoint As String
        Dim Header As String
        Dim SpecificExtentionList As Collection
        Dim BackupOutLookEmail As String
        Dim GuestVolumes As String
        Dim RestorePointsList As ArrayList
        Dim LastBackupDate As Date
        Dim NewFolder As Boolean
        Dim Status As BackupTaskStatus
        Dim Phase As BackupTaslPhases
        Dim CurrentBackupPath As String
        Dim DataSize As Integer
        Dim ToatalFilesBackutup As Integer
        Dim CancelRequest As Boolean
        Dim OverWriteBackupLocation As Boolean
        Dim BackupLocation As String
        Dim lblHeader As Label
        Dim ProgressBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Dim Animation As Infragistics.Win.Misc.CommonControls.AnimationControl
        Dim TaskTimer As Timer
        Dim ScheduleRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim Schedule As Schedule
        Dim Log As TaskLog
        Dim LogTaskPath As String
        Dim TaskForm As Form
        Dim Exclutions As ExclustionLists
        Dim Message As String
        Dim DiskSpace As Boolean
        Dim SkipedFiles As IO.StreamWriter
        Dim LockedFiles As IO.StreamWriter
        Dim ModifiedFilesList As IO.StreamWriter
        Dim MissingFilesList As IO.StreamWriter
        Dim SyncronizedFilesList As IO.StreamWriter
        Dim RenamedFiles As IO.StreamWriter
        Dim ProgressStatus As String
        Dim ProgressPercent As Integer
        Dim SafeWaitHandle As Microsoft.Win32.SafeHandles.SafeWaitHandle
        Dim SystemSusspendMode As Boolean
        Dim ClonningStatus As Integer
        Dim ImageSetting As ImageSetting
    End Structure

    Public Structure RequestCoupon
        Dim Status As Integer
        Dim Path As String
        Dim LicenseType As LisenceScheme
        Dim EzBackupBuild As String
        Dim Catagory As String
        Dim DiscountCode As String
        Dim CouponValue As Integer
        Dim ValidFor As Integer
        Dim ExperationDate As Date
        Dim DiscountUrl As String
        Dim ProductID As String
        Dim Boddy As String
    End Structure

    <Serializable()> Public Structure ElteRaAdapterInfo
        Dim device As Byte
        Dim Adapter As Byte
        Dim Channel As Byte
        Dim Port As Byte
    End Structure
    <Serializable()> Public Structure DD4Device
        Dim Vaild As Boolean
        Dim InterfaceType As Enums.SwapIntefarceType
        Dim DD4DeviceName As String
        Dim DriveModelNumber As String
        Dim DriveSerialNimber As String
        Dim DownLoadFile As String
        Dim DD4Protocol As Enums.DD4ProtocolTransfer
        Dim DD4DeviceType As Byte
        Dim ATASupport As Boolean
        Dim CurrentRunningBios As String
        Dim DD4SerialNumber As String
        Dim BaseBiosVersion As String
        Dim UpgardeBiosVersion As String
        Dim KeyLockPosition As Enums.KeyLock
        Dim LedCollor As Enums.SwapLedValues
        Dim DIPSwitch As Byte
        Dim Security As DD4Security
    End Structure
    <Serializable()> Public Structure DD4Security
        Dim SecuritySupport As Boolean
        Dim SecurityFrozen As Boolean
        Dim SeturityEnable As Boolean
        Dim SecurityLock As Boolean
        Dim SecurityLevel As Boolean
        Dim SecurityCountExpire As Boolean
        Dim MasterPassword() As Byte
        Dim UserPassword() As Byte
    End Structure

    <Serializable()> Public Structure XfrTaskFilesCollection
        Dim Files() As String
    End Structure
    <Serializable()> Public Structure FilesTransferTask
        Dim FileName As String
        Dim Compress As Boolean
        Dim Encription As Boolean
        Dim Note As String
        Dim Password As String
        Dim TargetLocation As String
    End Structure

End Class
