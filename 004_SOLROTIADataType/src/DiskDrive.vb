''' <summary>
''' Describes one storage disk (physical, network or adapter port) and, through shared methods,
''' discovers disks and keeps them in the shared SystemDisks list. GetDiskDrives either returns that
''' list or rescans it: native calls return device name strings, and AddDiskDrive turns each into a
''' DiskDrive. It parses a detail buffer in GenerateNewDisk, then adds capacity, a signature, the
''' DD5 and DD4 probes and a rotation list, in that order because later steps read fields set by
''' earlier ones. AddVolume, RemoveVolume and RemoveDiskDrive update entries as volumes and devices
''' change, and BuildDiskDrives builds a separate array from adapter system information. Vendor
''' data, removal policy and friendly names come from WMI and the registry, the weekly rotation list
''' is persisted with BinaryFormatter, and lost network letters are reconnected through net.exe.
''' </summary>
<Serializable()>
Public Class DiskDrive
    ''' <summary>
    ''' Operating-system disk number. The default -1 means none is known, and DeviceID then returns
    ''' an empty string. BuildDiskDrives reuses this field as a running port counter instead.
    ''' </summary>
    Public m_DiskIndex As Integer = -1
    Public m_gpt_Diskid As System.Guid
    Public m_PartitionStyle As Enums.PartitionStyles
    ''' <summary>
    ''' Set by GenerateNewDisk to SystemDisks.Count, the position the disk takes when AddDiskDrive
    ''' appends it. It is not updated when AddVolume or RemoveVolume move an entry to the end of the
    ''' list.
    ''' </summary>
    Public m_EzImageIndex As Integer = -1
    Public m_ModelNumber As String
    Public m_VendorModelNumber As String
    Public m_SerialNumber As String
    Public m_InterfaceType As String
    ''' <summary>
    ''' Holds bytes.
    ''' </summary>
    Public m_Capacity As ULong
    ''' <summary>
    ''' Bytes per sector from the detail buffer. AddDiskDrive multiplies the sector count by it, so
    ''' a zero here gives a zero capacity and an empty Capacity_Str.
    ''' </summary>
    Public m_BytePerSector As UInteger
    Public m_CylinderBoandry As UInt32
    Public m_IsBootable As Boolean
    Public m_IsSystemDisk As Boolean
    Public m_Volume As String

    ''' <summary>
    ''' Text such as "C:\". GenerateNewDisk builds it from one byte and the signature check reads
    ''' the root through it. DriveLetter exposes it only while m_DriveLetters is non-empty.
    ''' </summary>
    Public m_FirstDriveLetter As String
    ''' <summary>
    ''' Untyped list expected to hold strings like "C:\". The array getters convert with the String
    ''' element type, so a non-string element makes them return an empty array.
    ''' </summary>
    Public m_DriveLetters As New ArrayList
    Public m_VolumeSerialNumber As New ArrayList
    Public m_VolumeName As New ArrayList
    ''' <summary>
    ''' One partition-type name per partition, filled by GenerateNewDisk through GetPartitionType_A
    ''' for m_TotalPartitions entries.
    ''' </summary>
    Public m_Partitions As New ArrayList
    Public m_IsFixedDisk As Boolean
    Public m_MediaIsLoaded As Boolean
    Public m_IncrementalVolume_SerialNumber As String
    ''' <summary>
    ''' BuildDiskDrives sets this True when the matching system drive reports zero capacity.
    ''' </summary>
    Public m_Removed As Boolean = False
    ''' <summary>
    ''' Assigned only when the signature file at the first drive letter is read with a zero result;
    ''' otherwise it keeps its previous value.
    ''' </summary>
    Public m_Sig As Signature.EzBackupSignature
    ''' <summary>
    ''' True for network entries built by AddNewMapDrives. The rescan path in GetDiskDrives skips
    ''' the registry vendor lookup for entries with this flag.
    ''' </summary>
    Public m_Virtual As Boolean = False
    ''' <summary>
    ''' Set to "Physical" by AddDiskDrive and BuildDiskDrives and to "Network" by AddNewMapDrives;
    ''' GetDiskDrives and RemoveVolume test for "Network".
    ''' </summary>
    Public m_Type As String
    Public m_ProductID As String
    Public m_VendorID As String
    Public m_DiskID As String
    Public m_EzTouchId As Enums.EzTouchIndetification
    Public m_EzTouchPressed As Boolean
    ''' <summary>
    ''' Fixed message text returned by NoTarget.
    ''' </summary>
    Public m_NoTargetAvalible As String = "No backup brive is avalible"
    ''' <summary>
    ''' Read from the UserRemovalPolicy registry value by GetDriveRemovalPolicy whenever
    ''' GetDiskDrives refreshes an entry.
    ''' </summary>
    Public m_RemovalPolicy As Enums.OptimizeDriveFor
    Public m_OriginalPolicy As Enums.OptimizeDriveFor
    Public m_BusType As String
    ''' <summary>
    ''' Set True once Get_Vendor_Product_ID has rewritten ProductID and ModelNumber. GetDiskDrives
    ''' skips the WMI and registry lookup for entries already marked, so each entry is looked up
    ''' once.
    ''' </summary>
    Public m_AdjustedVendorId As Boolean = False
    Public m_DeviceLayout As DeviceLayOut
    Public m_Guid As String
    Public m_SymbolicName As String
    Public m_PortId As String
    ''' <summary>
    ''' Partition count byte from the detail buffer; GenerateNewDisk reads that many partition-type
    ''' slots.
    ''' </summary>
    Public m_TotalPartitions As Byte
    ''' <summary>
    ''' Four-byte disk signature from the detail buffer. AddVolume matches a newly arrived volume to
    ''' its disk by this value.
    ''' </summary>
    Public m_DiskSignature As UInteger
    ''' <summary>
    ''' Set from the detail buffer in GenerateNewDisk, and set True again when IsThatDD4Device gets
    ''' a zero status from its probe.
    ''' </summary>
    Public m_DD4Device As Boolean = False
    Public m_DD5Device As Boolean = False
    Public m_Rotation As Boolean = False
    ''' <summary>
    ''' Replaced with a new object at the start of every DD4 or DD5 probe, then filled from that
    ''' probe's config buffer.
    ''' </summary>
    Public m_DD4DeviceInformation As DataTypes.DD4Device
    ''' <summary>
    ''' Weekly rotation entries. LoadDrivesRotation fills this only for disks whose rotation flag is
    ''' set, and the default indexer reads and appends through it.
    ''' </summary>
    Public m_RotartionDrives As DataTypes.RotartionDrive
    Public m_deviceInstanceId As String
    Public m_devicehardwareId As String
    Public m_vid As String
    Public m_pid As String
    Public m_TotalValidPartitions As Byte
    Public m_HPA As Boolean = False
    Public m_48BitLBASupport As Boolean
    ''' <summary>
    ''' Held in bytes: GenerateNewDisk multiplies the eight-byte address read from the buffer by
    ''' 512.
    ''' </summary>
    Public m_MaxNativeAddress As ULong
    Public m_Image As Image
    ''' <summary>
    ''' Copied from an adapter port's valid flag by BuildDiskDrives; disks from GetDiskDrives keep
    ''' False.
    ''' </summary>
    Public m_Valid As Boolean = False

    ''' <summary>
    ''' Device, adapter, channel and port numbers recorded by BuildDiskDrives so the port can be
    ''' addressed later.
    ''' </summary>
    Public m_ElteRaInfo As DataTypes.ElteRaAdapterInfo
    Public m_ActiveForReads As Boolean = False
    Public m_PortIndex As Integer = 0
    Public m_Removable As Boolean = False
    ''' <summary>
    ''' Relative BCD store path chosen in AddDiskDrive: the EFI form for GPT disks, otherwise the
    ''' boot folder form.
    ''' </summary>
    Public m_BcdPath As String

    ''' <summary>
    ''' Leaves every field at its declared default; the shared discovery methods create disks this
    ''' way and then set fields directly.
    ''' </summary>
    Sub New()

    End Sub

    ''' <summary>
    ''' Builds a disk from an index and a single drive letter. The optional type is stored only when
    ''' non-empty; otherwise m_Type stays Nothing.
    ''' </summary>
    Sub New(ByVal diskIndex As Integer, ByVal driveLetter As String, Optional ByVal Type As String = "")
        Me.m_DiskIndex = diskIndex
        Me.m_DriveLetters.Add(driveLetter)
        ' Mirrors the letter into m_FirstDriveLetter so DriveLetter and the signature check see
        ' it. AddDriveLetter does not do this for later letters.
        Me.m_FirstDriveLetter = Me.m_DriveLetters(0)

        If Type <> "" Then
            Me.m_Type = Type
        End If

    End Sub


    Public Property Guid() As String
        Get
            Return m_Guid
        End Get
        Set(ByVal value As String)
            m_Guid = value
        End Set
    End Property

    Public Property SymbolicName() As String
        Get
            Return m_SymbolicName
        End Get
        Set(ByVal value As String)
            m_SymbolicName = value
        End Set
    End Property



    Public ReadOnly Property PartitinStyle() As Enums.PartitionStyles
        Get
            Return m_PartitionStyle
        End Get
    End Property

    Public Property BytesPerSector() As UInt32
        Get
            Return m_BytePerSector
        End Get
        Set(ByVal value As UInt32)
            m_BytePerSector = value
        End Set
    End Property

    Public Property CylinderBoandry() As UInt32
        Get
            Return m_CylinderBoandry
        End Get
        Set(ByVal value As UInt32)
            m_CylinderBoandry = value
        End Set
    End Property

    Public Property DiskSignature() As UInt32
        Get
            Return m_DiskSignature
        End Get
        Set(ByVal value As UInt32)
            m_DiskSignature = value
        End Set
    End Property

    Public Property ModelNumber() As String
        Get
            Return Me.m_ModelNumber
        End Get
        Set(ByVal value As String)
            Me.m_ModelNumber = value
        End Set
    End Property

    Public Property VendorModelNumber() As String
        Get
            Return Me.m_VendorModelNumber
        End Get
        Set(ByVal value As String)
            Me.m_VendorModelNumber = value
        End Set
    End Property


    Public Property Sig() As Signature.EzBackupSignature
        Get
            Return Me.m_Sig
        End Get
        Set(ByVal value As Signature.EzBackupSignature)
            Me.m_Sig = value
        End Set
    End Property

    Public Property IncrementalVolume_SerialNumber() As String
        Get
            Return Me.m_IncrementalVolume_SerialNumber
        End Get
        Set(ByVal value As String)
            Me.m_IncrementalVolume_SerialNumber = value
        End Set
    End Property

    Public ReadOnly Property SerialNumber() As String
        Get
            Return Me.m_SerialNumber
        End Get
    End Property

    Public ReadOnly Property DiskIndex() As Integer
        Get
            Return Me.m_DiskIndex
        End Get
    End Property

    Public ReadOnly Property Index() As Integer
        Get
            Return Me.m_EzImageIndex
        End Get
    End Property

    ''' <summary>
    ''' Builds a device path from the disk number, e.g. index 2 gives "\\.\PHYSICALDISK2". A
    ''' negative index, such as the -1 default kept by network entries, yields an empty string.
    ''' </summary>
    Public ReadOnly Property DeviceID() As String
        Get
            If Me.m_DiskIndex >= 0 Then
                Return "\\.\PHYSICALDISK" & Me.m_DiskIndex
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property InterfaceType() As String
        Get
            Return Me.m_InterfaceType
        End Get
    End Property

    Public ReadOnly Property Capacity() As ULong
        Get
            Return Me.m_Capacity
        End Get
    End Property


    ''' <summary>
    ''' Converts bytes to binary megabytes through Decimal, and Convert.ToInt64 rounds to nearest
    ''' with ties to even. For example, 1,000,204,886,016 bytes is 953,869.71 MB, which becomes
    ''' 953870.
    ''' </summary>
    Public ReadOnly Property Capacity_MB() As Long
        Get
            Return Convert.ToInt64(Convert.ToDecimal(Me.m_Capacity) / (1024 * 1024))
        End Get
    End Property

    ''' <summary>
    ''' Formatted with decimal units by FormatCapacityAsString; a zero capacity gives an empty
    ''' string.
    ''' </summary>
    Public ReadOnly Property Capacity_Str() As String
        Get
            Return FormatCapacityAsString(Me.m_Capacity)
        End Get
    End Property

    ''' <summary>
    ''' Same formatting applied to m_MaxNativeAddress, which GenerateNewDisk stores in bytes.
    ''' </summary>
    Public ReadOnly Property MaxNativeAddress_Str() As String
        Get
            Return FormatCapacityAsString(Me.m_MaxNativeAddress)
        End Get
    End Property


    Public ReadOnly Property IsBootable() As Boolean
        Get
            Return Me.m_IsBootable
        End Get
    End Property

    Public ReadOnly Property IsSystemDisk() As Boolean
        Get
            Return Me.m_IsSystemDisk
        End Get
    End Property

    ''' <summary>
    ''' Returns the first letter only while m_DriveLetters has entries, so a FirstDriveLetter set
    ''' without adding to the list is hidden here. With no letters the result is an empty string.
    ''' </summary>
    Public ReadOnly Property DriveLetter() As String
        Get
            If Me.m_DriveLetters.Count > 0 Then
                Return Me.m_FirstDriveLetter
            Else
                Return ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Appends without touching m_FirstDriveLetter, so the letter given to the constructor stays
    ''' the one DriveLetter reports.
    ''' </summary>
    Public Sub AddDriveLetter(ByVal drive_letter As String)
        Me.m_DriveLetters.Add(drive_letter)

    End Sub

    ''' <summary>
    ''' Same array as DriveLetters.
    ''' </summary>
    Public ReadOnly Property Volumes() As String()
        Get
            Return Me.DriveLetters
        End Get
    End Property

    Public ReadOnly Property Partitions() As String()
        Get
            ' ArrayList.ToArray with the String type throws InvalidCastException when any element
            ' is not a string, and the catch turns that into an empty array. DriveLetters,
            ' Volume_SerialNumbers and Volume_Name follow the same pattern.
            Try
                Return Me.m_Partitions.ToArray(System.Type.GetType("System.String"))
            Catch ex As Exception
                Return New String() {}
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Same array as Volume_SerialNumbers.
    ''' </summary>
    Public ReadOnly Property VolumeSerialNumbers() As String()
        Get
            Return Me.Volume_SerialNumbers ' Backward compatible
        End Get
    End Property

    Public Property Virtual() As Boolean
        Get
            Return Me.m_Virtual
        End Get
        Set(ByVal value As Boolean)
            Me.m_Virtual = value
        End Set
    End Property

    Public Property Type() As String
        Get
            Return Me.m_Type
        End Get
        Set(ByVal value As String)
            Me.m_Type = value
        End Set
    End Property

    Public Property Volume() As String
        Get
            Return Me.m_Volume
        End Get
        Set(ByVal value As String)
            Me.m_Volume = value
        End Set
    End Property


    Public ReadOnly Property DriveLetters() As String()
        '------------------------------------
        ' First drive lette should return 
        ' so the ComboBox will know which 
        ' letter to diaply
        '------------------------------------
        Get
            Try
                Return Me.m_DriveLetters.ToArray(System.Type.GetType("System.String"))
            Catch ex As Exception
                Return New String() {}
            End Try
        End Get

    End Property

    Public Property Valid() As Boolean
        Get
            Return Me.m_Valid
        End Get
        Set(ByVal Value As Boolean)
            Me.m_Valid = Value
        End Set
    End Property

    Public ReadOnly Property HPA() As Boolean
        Get
            Return Me.m_HPA
        End Get
    End Property

    Public ReadOnly Property ActiveForRead() As Boolean
        Get
            Return Me.m_ActiveForReads
        End Get
    End Property


    Public ReadOnly Property LBASupport_48() As Boolean
        Get
            Return Me.m_48BitLBASupport
        End Get
    End Property

    Public ReadOnly Property PortIndex() As Integer
        Get
            Return Me.m_PortIndex
        End Get
    End Property

    Public ReadOnly Property IsRemovable() As Boolean
        Get
            Return Me.m_Removable
        End Get
    End Property

    ''' <summary>
    ''' Holds bytes, since GenerateNewDisk scales the native address by 512 before storing it.
    ''' </summary>
    Public Property MaxNativeAdress() As ULong
        Get
            Return Me.m_MaxNativeAddress
        End Get
        Set(ByVal Value As ULong)
            Me.m_MaxNativeAddress = Value
        End Set
    End Property

    Public ReadOnly Property Volume_SerialNumbers() As String()
        Get
            Try
                Return Me.m_VolumeSerialNumber.ToArray(System.Type.GetType("System.String"))
            Catch ex As Exception
                Return New String() {}
            End Try
        End Get
    End Property


    Public ReadOnly Property Volume_Name() As String()

        Get
            Try
                Return Me.m_VolumeName.ToArray(System.Type.GetType("System.String"))
            Catch ex As Exception
                Return New String() {}
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Produces the model name followed by the volume letters with their backslashes removed. For
    ''' example, model "Disk" with "C:\" and "D:\" gives "Disk - Volume(s) (C:, D:)". With no
    ''' letters only the model name is returned.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim capacityStr, interfaceName As String
        Dim volumeList As String = ""

        If Me.m_DriveLetters.Count > 0 Then
            volumeList = String.Join(", ", Me.DriveLetters).Replace("\", "")
        End If

        Dim modelStr As String = Me.ModelNumber
        capacityStr = Me.Capacity_Str
        interfaceName = Me.InterfaceType

        Dim hololeName As String = Me.ModelNumber
        If volumeList <> "" Then
            hololeName &= String.Format(" - Volume(s) ({0})", volumeList)
        End If
        Return hololeName
    End Function


    Public Property BcdPath() As String
        Get
            Return Me.m_BcdPath
        End Get
        Set(ByVal value As String)
            Me.m_BcdPath = value
        End Set
    End Property


    ''' <summary>
    ''' Joins every drive letter ahead of the model in parentheses, e.g. "C:\, D:\  (Disk)". With no
    ''' letters driveString stays Nothing, which VB concatenates as empty text, giving "  (Disk)".
    ''' </summary>
    Public ReadOnly Property Text() As String
        Get

            Dim driveString As String
            If Me.m_DriveLetters.Count > 0 Then
                driveString = String.Join(", ", Me.DriveLetters)
            End If

            Return driveString & "  (" & Me.ModelNumber & ")"

        End Get
    End Property

    Public ReadOnly Property IsFixedDisk() As Boolean
        Get
            Return Me.m_IsFixedDisk
        End Get
    End Property

    Public ReadOnly Property MediaIsLoaded() As Boolean
        Get
            Return Me.m_MediaIsLoaded
        End Get
    End Property

    ''' <summary>
    ''' Delegates to m_IsReady, which queries the drive through FSys on every read.
    ''' </summary>
    Public ReadOnly Property IsReady() As Boolean
        Get
            Return Me.m_IsReady()
        End Get
    End Property

    Public Property ProductID() As String
        Get
            Return Me.m_ProductID
        End Get
        Set(ByVal value As String)
            Me.m_ProductID = value
        End Set
    End Property

    Public ReadOnly Property VendorID() As String
        Get
            Return Me.m_VendorID
        End Get
    End Property


    Public ReadOnly Property DiskID() As String
        Get
            Return Me.m_DiskID
        End Get
    End Property


    Public ReadOnly Property NoTarget() As String
        Get
            Return Me.m_NoTargetAvalible
        End Get
    End Property

    Public Property Removed() As Boolean
        Get
            Return Me.m_Removed
        End Get
        Set(ByVal Value As Boolean)
            Me.m_Removed = Value
        End Set
    End Property

    Public Property EzTouchId() As Enums.EzTouchIndetification
        Get
            Return Me.m_EzTouchId
        End Get
        Set(ByVal Value As Enums.EzTouchIndetification)
            Me.m_EzTouchId = Value
        End Set
    End Property

    Public Property EzTouchPressed() As Boolean
        Get
            Return Me.m_EzTouchPressed
        End Get
        Set(ByVal Value As Boolean)
            Me.m_EzTouchPressed = Value
        End Set
    End Property

    Public Property RemovalPolicy() As Enums.OptimizeDriveFor
        Get
            Return Me.m_RemovalPolicy
        End Get
        Set(ByVal value As Enums.OptimizeDriveFor)
            Me.m_RemovalPolicy = value
        End Set
    End Property

    Public Property OriginalPolicy() As Enums.OptimizeDriveFor
        Get
            Return Me.m_OriginalPolicy
        End Get
        Set(ByVal value As Enums.OptimizeDriveFor)
            Me.m_OriginalPolicy = value
        End Set
    End Property

    Public Property IsDD4Device() As Boolean
        Get
            Return Me.m_DD4Device
        End Get
        Set(ByVal Value As Boolean)
            Me.m_DD4Device = Value
        End Set
    End Property

    Public Property IsDD5Device() As Boolean
        Get
            Return Me.m_DD5Device
        End Get
        Set(ByVal Value As Boolean)
            Me.m_DD5Device = Value
        End Set
    End Property

    Public Property IsRotationValid() As Boolean
        Get
            Return Me.m_Rotation
        End Get
        Set(ByVal Value As Boolean)
            Me.m_Rotation = Value
        End Set
    End Property


    Public Property BusType() As String
        Get
            Return Me.m_BusType
        End Get
        Set(ByVal value As String)
            Me.m_BusType = value
        End Set
    End Property

    Public Property TotalValidPartitions() As Byte
        Get
            Return Me.m_TotalValidPartitions
        End Get
        Set(ByVal value As Byte)
            Me.m_TotalValidPartitions = value
        End Set
    End Property

    Public Property FirstDriveLetter() As String
        Get
            Return Me.m_FirstDriveLetter
        End Get
        Set(ByVal value As String)
            Me.m_FirstDriveLetter = value
        End Set
    End Property

    Public Property DeviceInstanceId() As String
        Get
            Return Me.m_deviceInstanceId
        End Get
        Set(ByVal value As String)
            Me.m_deviceInstanceId = value
        End Set
    End Property

    Public Property DeviceHardwareId() As String
        Get
            Return Me.m_devicehardwareId
        End Get
        Set(ByVal value As String)
            Me.m_devicehardwareId = value
        End Set
    End Property

    Public ReadOnly Property DeviceLayOut() As DeviceLayOut
        Get
            Return Me.m_DeviceLayout
        End Get
    End Property

    Public ReadOnly Property DD4DeviceInformation() As DataTypes.DD4Device
        Get
            Return Me.m_DD4DeviceInformation
        End Get
    End Property

    Public ReadOnly Property ElteRaInfo() As DataTypes.ElteRaAdapterInfo
        Get
            Return Me.m_ElteRaInfo
        End Get
    End Property

    Public Property AdjustedVendorId() As Boolean
        Get
            Return Me.m_AdjustedVendorId
        End Get
        Set(ByVal Value As Boolean)
            Me.m_AdjustedVendorId = Value
        End Set
    End Property

    Public Property PortId() As String
        Get
            Return Me.m_PortId
        End Get
        Set(ByVal value As String)
            Me.m_PortId = value
        End Set
    End Property

    Public Property TotalPartitions() As Byte
        Get
            Return Me.m_TotalPartitions
        End Get
        Set(ByVal value As Byte)
            Me.m_TotalPartitions = value
        End Set
    End Property


    ''' <summary>
    ''' Default indexer over the rotation list. RotartionDrives must already be set, by
    ''' LoadDrivesRotation or RealodDriveRotationInfo, before this is used.
    ''' </summary>
    Default Public Property DayDriveRotation(ByVal Index As Integer) As DataTypes.DayDriveRotation
        Get
            Return Me.m_RotartionDrives.WeekDay.Item(Index)
        End Get
        Set(ByVal value As DataTypes.DayDriveRotation)
            ' The setter ignores Index and appends, so assigning disk(3) = x adds x at the end
            ' rather than replacing entry 3.
            Me.m_RotartionDrives.WeekDay.Add(value)
        End Set
    End Property

    Public Property RotartionDrives() As DataTypes.RotartionDrive
        Get
            Return Me.m_RotartionDrives
        End Get
        Set(ByVal value As DataTypes.RotartionDrive)
            Me.m_RotartionDrives = value
        End Set
    End Property

    Public Property Vid() As String
        Get
            Return Me.m_vid
        End Get
        Set(ByVal value As String)
            Me.m_vid = value
        End Set
    End Property

    Public Property Pid() As String
        Get
            Return Me.m_pid
        End Get
        Set(ByVal value As String)
            Me.m_pid = value
        End Set
    End Property

    Public Property Image() As Image
        Get
            Return Me.m_Image
        End Get
        Set(ByVal Value As Image)
            Me.m_Image = Value
        End Set
    End Property


    ''' <summary>
    ''' Picks KB, MB or GB with decimal thresholds (1000, not 1024): below 100,000 bytes it uses KB,
    ''' below 100,000,000 MB, otherwise GB. The quotient is stored as a whole ULong, so the "#0.0"
    ''' format always ends in .0. For example, 500,107,862,016 bytes gives 500.107..., rounded to
    ''' 500, shown as "500.0 GB".
    ''' </summary>
    Public Function FormatCapacityAsString(ByVal capacity As ULong) As String
        Dim threshold_KB As Integer = 1000
        Dim threshold_MB As Integer = threshold_KB * threshold_KB
        ' 1,000,000,000 still fits in Integer, and the largest test bound, 100 * threshold_MB, is
        ' 100,000,000.
        Dim threshold_GB As Integer = threshold_KB * threshold_MB

        ' ULong cannot be negative, so only zero takes this branch.
        If capacity <= 0 Then
            Return ""
        End If
        Try
            If capacity < 100 * threshold_KB Then
                ' The / operator yields a Double that is rounded, ties to even, when stored in
                ' ULong. For example, 51,200 bytes gives 51.2, then 51, shown as "51.0 KB".
                Dim capacity_KB As ULong = capacity / threshold_KB
                Return Format(capacity_KB, "#0.0") & " KB"
            ElseIf capacity < 100 * threshold_MB Then
                Dim capacity_MB As ULong = capacity / threshold_MB
                Return Format(capacity_MB, "#0.0") & " MB"
            Else
                Dim capacity_GB As ULong = capacity / threshold_GB
                Return Format(capacity_GB, "#0.0") & " GB"
            End If
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Reports ready whenever media is flagged as loaded. Otherwise it asks FSys for the drive of
    ''' the first letter and uses its IsReady flag. A disk with no letter, or whose lookup throws,
    ''' counts as ready only if MediaIsLoaded is True.
    ''' </summary>
    Private Function m_IsReady() As Boolean
        Dim Drive As Scripting.Drive
        Dim readyStatus As Boolean = False

        If Me.DriveLetter <> "" Then
            Try
                Drive = FSys.GetDrive(Me.DriveLetter)
                readyStatus = Drive.IsReady
            Catch ex As Exception
            End Try
        End If

        If Me.MediaIsLoaded = False Then
            If readyStatus = False Then
                Return False
            End If
        End If

        Return True

    End Function


    ''' <summary>
    ''' Creates a Notification and asks it to register for physical device notifications for the
    ''' given product type; the instance is not stored here.
    ''' </summary>
    Public Shared Sub RegisterForNotification(Optional ByVal Application As Enums.ProductsType = Enums.ProductsType.EzBackup50)
        Dim Notify As New Notification
        Call Notify.RegisterPhsicalDeviceNotification(Application)
    End Sub


    ''' <summary>
    ''' Sets the shared EnabeNotification flag to Status.
    ''' </summary>
    Public Shared Sub EnableDisableRegisterForNotification(ByVal Status As Boolean)
        Dim Notify As New Notification
        EnabeNotification = Status
    End Sub

    ''' <summary>
    ''' Returns the disk list for the given product type. Without ReScan, and with a populated
    ''' SystemDisks, it returns the cached entries after refreshing registry data. Otherwise it
    ''' clears SystemDisks, enumerates device names through GetStorageDevicesGuids and adds each
    ''' through AddDiskDrive. It then refreshes vendor data and removal policy. Failures are logged,
    ''' and the result holds whatever was collected.
    ''' </summary>
    Public Shared Function GetDiskDrives(ByVal ProductsType As Enums.ProductsType, ByVal ReScan As Boolean) As DiskDrive()
        Dim SizeOfMyPointer As Long
        Dim SizeAllocate As ULong = Nothing
        Dim SystemDrives As New ArrayList
        Dim SystemDisk As New DiskDrive

        ' Cached path: entries not yet adjusted and not of type "Network" get their vendor data
        ' and removal policy refreshed, but every cached entry is returned. An exception here
        ' falls through to a full rescan.
        If Not ReScan Then
            Try
                If Not SystemDisks Is Nothing Then
                    If SystemDisks.Count > 0 Then
                        For i As Integer = 1 To SystemDisks.Count
                            If SystemDisks(i - 1).AdjustedVendorId = False Then ' Don't get remoed dirved
                                If SystemDisks(i - 1).Type <> "Network" Then
                                    Get_Vendor_Product_ID(SystemDisks(i - 1))
                                    SystemDisks(i - 1).RemovalPolicy = GetDriveRemovalPolicy(SystemDisks(i - 1).DiskIndex)
                                End If
                            End If
                            SystemDrives.Add(SystemDisks(i - 1))
                        Next
                        ' The throwaway SystemDisk instance only supplies the DiskDrive element
                        ' type for the typed array.
                        GetDiskDrives = SystemDrives.ToArray(SystemDisk.GetType)
                        Exit Function
                    End If
                End If
            Catch ex As Exception
            End Try
        End If

        Dim SerialNumberBuffer(32) As Byte
        Dim SerilaNumerStr As String = ""
        ' Clearing here means the AddDiskDrive calls below rebuild SystemDisks from scratch, and
        ' the index numbering in GenerateNewDisk restarts at zero.
        SystemDisks.Clear()
        Dim BufferLen As Integer
        Dim TemperStr As New System.Text.StringBuilder(256)
        Dim textStr As New System.Text.StringBuilder(256)
        Dim myIndicator As New Signature.EzBackupSignature
        Dim guidsResult As Integer = 0
        Dim MyPointer As Integer = 0
        Dim Pointer As Integer
        Dim Buffer(260) As Byte

        Try
            Try
                ' Two-call protocol. The first call, with a zero size, reports the needed size in
                ' SizeAllocate and the entry count in SizeOfMyPointer. The buffer is then
                ' allocated with SizeAllocate + 1 bytes, because VB array bounds are inclusive,
                ' and the second call fills it.
                BufferLen = GetStorageDevicesGuids(Buffer(0), SizeOfMyPointer, 0, SizeAllocate)
                Buffer = New Byte(SizeAllocate) {}
                guidsResult = GetStorageDevicesGuids(Buffer(0), SizeOfMyPointer, SizeAllocate, SizeAllocate)
            Catch ex As Exception
                WriteToLog("GetDiskDrives ->(4)" & ex.Message)
            End Try


            ' With no entries, the device pass and vendor refresh are skipped, but drive roots are
            ' still collected and an empty array is returned.
            If SizeOfMyPointer <> 0 Then
                Try
                    Dim GuidBuff(SizeOfMyPointer - 1) As String
                    For i As Long = 1 To SizeOfMyPointer
                        Try
                            MyPointer = 0
                            ' Entries are fixed 260-byte slots, so entry i starts at (i - 1) *
                            ' 260; the third entry, for example, starts at byte 520. The name is
                            ' read as single-byte characters up to the first zero byte.
                            Pointer = (i - 1) * 260
                            Do
                                If Buffer(MyPointer + Pointer) = 0 Then Exit Do
                                GuidBuff(i - 1) = GuidBuff(i - 1) + Convert.ToChar(Buffer(MyPointer + Pointer))
                                MyPointer += 1
                            Loop
                            ' Each decoded device name becomes a DiskDrive appended to
                            ' SystemDisks.
                            AddDiskDrive(GuidBuff(i - 1), ProductsType)

                        Catch ex As Exception
                            ' A failure on one entry shows a message box and logs both loop
                            ' positions, then the loop moves on to the next entry.
                            MsgBox(ex.Message)
                            WriteToLog("j=" & MyPointer & "    i=" & i)
                        End Try
                    Next
                Catch ex As Exception
                    WriteToLog("GetDiskDrives ->(1A)" & ex.Message)
                End Try


                Try
                    ScanForMapDrives()
                    ScanFoSharedDrives()
                Catch ex As Exception
                    WriteToLog("GetDiskDrives ->(5)" & ex.Message)
                End Try

                Try
                    ' Second pass over the fresh list: physical entries not yet adjusted get
                    ' registry vendor data and removal policy, and every entry is copied to the
                    ' result. This pass tests Virtual where the cached path tests Type.
                    For i As Integer = 1 To SystemDisks.Count
                        If SystemDisks(i - 1).AdjustedVendorId = False Then ' Don't get removed dirved
                            If SystemDisks(i - 1).Virtual = False Then
                                Get_Vendor_Product_ID(SystemDisks(i - 1))
                                Try
                                    SystemDisks(i - 1).RemovalPolicy = GetDriveRemovalPolicy(SystemDisks(i - 1).DiskIndex)
                                Catch ex As Exception
                                    WriteToLog("GetDiskDrives ->(1)" & ex.Message)
                                End Try
                            End If
                        End If
                        SystemDrives.Add(SystemDisks(i - 1))
                    Next
                Catch ex As Exception
                    WriteToLog("GetDiskDrives ->(6)" & ex.Message)
                End Try
            End If

            Try
                ' Collects the roots of all drives that are neither CD-ROM nor removable into the
                ' shared SystemVolumes list. This method appends to that list and does not clear
                ' it.
                For Each volumeDrive As IO.DriveInfo In IO.DriveInfo.GetDrives()
                    If volumeDrive.DriveType <> IO.DriveType.CDRom Then
                        If volumeDrive.DriveType <> IO.DriveType.Removable Then
                            SystemVolumes.Add(volumeDrive.Name)
                        End If
                    End If
                Next

            Catch ex As Exception
                WriteToLog("GetDiskDrives ->(2)" & ex.Message)
            End Try

        Catch ex As Exception
            WriteToLog("GetDiskDrives ->(3)" & ex.Message)
        End Try

        Return SystemDrives.ToArray(SystemDisk.GetType)

    End Function


    ''' <summary>
    ''' Creates one DiskDrive for a device name, fills it in a fixed order and appends it to
    ''' SystemDisks. On any failure after GenerateNewDisk the disk is not added.
    ''' </summary>
    Public Shared Sub AddDiskDrive(ByVal DeviceName As String, Optional ByVal ProductsType As Enums.ProductsType = Enums.ProductsType.EzMigration)
        Dim Buffer(8192) As Byte
        ' The native call fills an 8,193-byte detail buffer starting at element 0; GenerateNewDisk
        ' reads fields from it by offset.
        GetDeviceDetialInformation(DeviceName, Buffer(0))


        Dim NewDisk As New DiskDrive
        ' Must run before the capacity line, which multiplies by the bytes-per-sector value read
        ' here.
        GenerateNewDisk(Buffer, NewDisk)
        Dim j As Integer
        Try
            ' Sector count times bytes per sector: for example, 976,773,168 sectors of 512 bytes
            ' give 500,107,862,016 bytes.
            NewDisk.m_Capacity = Get_DiskCapacity(DeviceName) * NewDisk.m_BytePerSector
            ' ProductID gains the formatted capacity and the bus name. Bus names carry a leading
            ' space, so "Disk" on USB at 500 GB becomes "Disk 500.0 GB  USB", with two spaces
            ' before USB.
            NewDisk.m_ProductID = String.Format("{0} {1} {2}", NewDisk.m_ProductID, NewDisk.Capacity_Str, NewDisk.BusType)
            NewDisk.m_ModelNumber = NewDisk.m_ProductID

            NewDisk.SymbolicName = DeviceName
            ' Relative BCD path: the boot folder form by default, replaced by the EFI form for GPT
            ' disks.
            NewDisk.m_BcdPath = "boot\bcd"

            If NewDisk.m_PartitionStyle = Enums.PartitionStyles.Partition_style_GPT Then
                NewDisk.m_BcdPath = "efi\microsoft\boot\bcd"
            End If
            NewDisk.m_Virtual = False
            NewDisk.m_EzTouchPressed = False
            NewDisk.m_Type = "Physical"
            NewDisk.m_Image = My.Resources.DiskDrive1
            ' The layout is built from the filled-in disk, so every field above must be set first.
            NewDisk.m_DeviceLayout = SOLROTIA.DataType.DeviceLayOut.GetDeviceLayOut_A(NewDisk)
            ' Attaches a signature object when the signature file at the first drive letter can be
            ' read.
            IsCurrentDriveIncludeEzBackupSignature(NewDisk)
            ' Mark System Disk
            j = Array.IndexOf(NewDisk.DriveLetters, System.IO.Path.GetPathRoot(IO.Path.GetFullPath(Environment.SystemDirectory & "\..")))
            ' j comes from the Windows folder's root. The system directory plus "\.." resolves to,
            ' for example, "C:\Windows", and its root "C:\" is looked up among this disk's
            ' letters. A match only sets the flag True; no match keeps the value GenerateNewDisk
            ' read.
            If j <> -1 Then
                NewDisk.m_IsSystemDisk = True
                NewDisk.m_Image = My.Resources.Disk_Statuses_Source
            End If

            ' The DD5 probe runs only for the duplicator product type, and only on devices whose
            ' symbolic name carries the marker text tested here.
            Select Case ProductsType
                Case Enums.ProductsType.EzDuplicator
                    If NewDisk.SymbolicName.ToLower.Contains("ezraid") Then
                        IsThatDD5Device(NewDisk)
                    End If
            End Select

            ' The DD4 probe runs next and sets m_Rotation when it reads the config data.
            ' LoadDrivesRotation must follow it, because IsRotationValid decides whether a
            ' rotation list is loaded.
            IsThatDD4Device(NewDisk)
            LoadDrivesRotation(NewDisk)
            ' Add the Disk to the Disk list
            SystemDisks.Add(NewDisk)


        Catch ex As Exception
            ' The failure is shown and logged, and the partly built disk is dropped.
            MsgBox(ex.Message)
            WriteToLog("AddDiskDrive -> " & ex.Message)
        End Try
    End Sub

    ' This function will search for a ezbackupsignature file on the disk,  
    ' it will check it's signature if found
    Public Shared Sub IsCurrentDriveIncludeEzBackupSignature(ByRef Disk As DiskDrive)
        Try
            ' Needs a first drive letter such as "C:\", a ready drive and the signature file at
            ' that root. The signature is kept only when ReadFromDrive returns 0, and any
            ' exception leaves Disk.Sig unchanged.
            If Not Disk.FirstDriveLetter = "" Then
                Dim dl As String = Disk.FirstDriveLetter
                Dim indicator As New Signature.EzBackupSignature

                If FSys.GetDrive(dl).IsReady Then
                    If System.IO.File.Exists(dl & "ezbackupsignature") Then
                        If indicator.ReadFromDrive(dl) = 0 Then
                            Disk.Sig = indicator
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub AddVolume(ByVal DeviceName As String)
        '----------------------------------------
        ' We Alredy Found a Disk so we shold go 
        ' Through our dirves list and find the 
        ' one with the same carrisponding disk signature
        ' that we can add this new Volume to it
        '----------------------------------------
        Dim SystemDisk As DiskDrive = Nothing
        Dim tempDisk As DiskDrive = Nothing
        Dim DiskSig As UInteger = Nothing
        Dim status As Integer = 0

        ' A zero status means the volume's disk signature was read; any other status leaves the
        ' list unchanged.
        status = GeCurrentVolumeDiskSignature(DeviceName, DiskSig)
        If status = 0 Then
            ' Only the first disk with a matching signature is updated.
            For Each drive As DiskDrive In SystemDisks
                If drive.DiskSignature = DiskSig Then
                    ' Notifies when this disk is the configured source or backup, before the
                    ' duplicate-volume check.
                    IsAConfigurationDriveVolumeChanged(drive.SymbolicName.ToLower)
                    For i As Integer = 1 To drive.DeviceLayOut.Units
                        If drive.DeviceLayOut.SymbolicName(i - 1) = DeviceName Then Exit Sub
                    Next
                    ' Add Volume to exist drive
                    SystemDisk = drive
                    tempDisk = drive
                    ' When the volume is not yet in the layout, the layout is rebuilt from the
                    ' disk.
                    SystemDisk.m_DeviceLayout = SOLROTIA.DataType.DeviceLayOut.GetDeviceLayOut_A(SystemDisk)
                    Exit For
                End If
            Next
        End If
        ' Removing and re-adding the same object moves it to the end of SystemDisks; its
        ' m_EzImageIndex keeps its old value.
        If SystemDisk IsNot Nothing Then
            SystemDisks.Remove(tempDisk)
            SystemDisks.Add(SystemDisk)
        End If
    End Sub

    ''' <summary>
    ''' Probes the device over a protocol chosen from its bus type, using a NUL password character.
    ''' A zero status marks it as a DD5 device. When the first config byte is also non-zero, the
    ''' serial is read from the offset GetDD4DeviceOffset_A reports. All errors are swallowed.
    ''' </summary>
    Public Shared Sub IsThatDD5Device(ByRef drive As DiskDrive)
        Dim ConfigBuffer(1024) As Byte
        Dim LastIndex As Integer
        Dim [Interface] As DupliDisk5.DD4ProtocolTransfer
        Dim PassWord As Char = Convert.ToChar(&H0)
        ' Maps the bus name to a protocol byte: ATAPI gives 0, ATA 1, USB 2, and anything else 1.
        [Interface] = DiskDrive.GetProtocolTypeInHex(drive.BusType)
        Dim Status As Integer
        Try
            Status = IsThatDD5Device_A(drive.SymbolicName, ConfigBuffer(0), [Interface], PassWord)
            ' The information object is replaced before the status check, so a failed probe still
            ' leaves an empty DD4Device.
            drive.m_DD4DeviceInformation = New DataTypes.DD4Device
            If Status = 0 Then
                drive.m_DD5Device = True
                If Convert.ToBoolean(ConfigBuffer(0)) Then
                    Try
                        LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._DD4SerialNumber)
                        ' Reads single-byte characters up to the first zero byte. Running past the
                        ' 1,025-byte buffer throws, and the partial serial is kept.
                        Do
                            If ConfigBuffer(LastIndex) = 0 Then Exit Do
                            drive.m_DD4DeviceInformation.DD4SerialNumber = drive.m_DD4DeviceInformation.DD4SerialNumber & Convert.ToChar(ConfigBuffer(LastIndex))
                            LastIndex += 1
                        Loop
                    Catch ex As Exception
                    End Try
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Probes the device over the protocol chosen from its bus type. On success it marks the
    ''' disk as MIVEZO. When the first config byte is non-zero, it also reads serials, model,
    ''' versions, switches and security fields from fixed offsets. All errors are swallowed.
    ''' </summary>
    Public Shared Sub IsThatDD4Device(ByRef drive As DiskDrive)
        Dim ConfigBuffer(1024) As Byte
        Dim Buffstr As String
        Dim charstr As String
        Dim LastIndex As Integer
        Dim [Interface] As DupliDisk5.DD4ProtocolTransfer
        Dim PassWord As Char = Convert.ToChar(&H0)
        ' Same bus-to-protocol mapping as the DD5 probe.
        [Interface] = DiskDrive.GetProtocolTypeInHex(drive.BusType)
        Dim Status As Integer
        Dim IntValue As Integer
        Try
            Status = IsThatDD4Device_A(drive.SymbolicName, ConfigBuffer(0), [Interface], PassWord)
            ' Replaced before the status check, so a failed probe or the early exit for marker
            ' names leaves an empty DD4Device.
            drive.m_DD4DeviceInformation = New DataTypes.DD4Device
            If Status = 0 Then
                ' Check for EzRaid 
                If drive.SymbolicName.ToLower().Contains("ezraid") Then
                    Exit Sub
                End If
                Try
                    ' The flag is set as soon as the probe succeeds, before the first config byte
                    ' is checked.
                    drive.m_DD4Device = True
                    If Convert.ToBoolean(ConfigBuffer(0)) Then
                        Try

                            ' MIVEZO Serail Number
                            LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._DD4SerialNumber)
                            ' Zero-terminated single-byte serial, read as in the DD5 probe.
                            Do
                                If ConfigBuffer(LastIndex) = 0 Then Exit Do
                                drive.m_DD4DeviceInformation.DD4SerialNumber = drive.m_DD4DeviceInformation.DD4SerialNumber & Convert.ToChar(ConfigBuffer(LastIndex))
                                LastIndex += 1
                            Loop

                            ' Volume Model
                            LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._DriveModelNumber)
                            Dim x As Integer = 0
                            ' Reads characters two at a time with each pair swapped, so bytes
                            ' 'T','S' append "ST". A zero first byte does not advance LastIndex,
                            ' so the remaining passes see the same zero and add nothing.
                            Do
                                If ConfigBuffer(LastIndex) = 0 Then
                                Else
                                    charstr = Convert.ToChar(ConfigBuffer(LastIndex))
                                    Buffstr = Convert.ToChar(ConfigBuffer(LastIndex + 1))
                                    drive.m_DD4DeviceInformation.DriveModelNumber &= Buffstr & charstr
                                    LastIndex += 2
                                End If
                                ' x counts passes, not characters: 21 passes read at most 42
                                ' characters.
                                x += 1
                            Loop Until x > 20
                        Catch ex As Exception
                        End Try

                        Try
                            ' Volume Serial Number
                            LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._DriveSerialNumber)
                            Dim y As Integer = 0
                            ' Same swapped-pair reading for the drive serial, with 11 passes and
                            ' at most 22 characters.
                            Do
                                If ConfigBuffer(LastIndex) = 0 Then
                                Else
                                    charstr = Convert.ToChar(ConfigBuffer(LastIndex))
                                    Buffstr = Convert.ToChar(ConfigBuffer(LastIndex + 1))
                                    drive.m_DD4DeviceInformation.DriveSerialNimber &= Buffstr & charstr
                                    LastIndex += 2
                                End If
                                y += 1
                            Loop Until y > 10
                        Catch ex As Exception
                        End Try

                        Try
                            ' Removes leading spaces from both strings; trailing spaces are kept.
                            drive.m_DD4DeviceInformation.DriveModelNumber = drive.m_DD4DeviceInformation.DriveModelNumber.TrimStart(" "c)
                            drive.m_DD4DeviceInformation.DriveSerialNimber = drive.m_DD4DeviceInformation.DriveSerialNimber.TrimStart(" "c)
                        Catch ex As Exception
                        End Try

                        LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._DD4DeviceType)
                        ' Single-byte fields are copied as read.
                        drive.m_DD4DeviceInformation.DD4DeviceType = ConfigBuffer(LastIndex)

                        LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._DD4Protocol)
                        drive.m_DD4DeviceInformation.DD4Protocol = ConfigBuffer(LastIndex)

                        LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._BaseBiosVersion)
                        ' Two bytes, low first, form the version word. For example, 0x03 then 0x12
                        ' give 0x1203, shown as "1.2.03".
                        IntValue = ConfigBuffer(LastIndex) + ConfigBuffer(LastIndex + 1) * 256
                        drive.m_DD4DeviceInformation.BaseBiosVersion = ConvertVerstionToString(IntValue)

                        LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._FpgaBaseCodeRev)
                        IntValue = ConfigBuffer(LastIndex) + ConfigBuffer(LastIndex + 1) * 256
                        ' The FPGA base revision is appended to the BIOS text after a space.
                        drive.m_DD4DeviceInformation.BaseBiosVersion &= " " & ConvertVerstionToString(IntValue)

                        LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._UpgardeBiosVersion)
                        IntValue = ConfigBuffer(LastIndex) + ConfigBuffer(LastIndex + 1) * 256
                        drive.m_DD4DeviceInformation.UpgardeBiosVersion = ConvertVerstionToString(IntValue)


                        LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._FpgaUpgardeCodeRev)
                        IntValue = ConfigBuffer(LastIndex) + ConfigBuffer(LastIndex + 1) * 256
                        ' The upgrade versions follow the same low-first pattern and are joined
                        ' the same way.
                        drive.m_DD4DeviceInformation.UpgardeBiosVersion &= " " & ConvertVerstionToString(IntValue)

                        LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._KeyLockPosition)
                        drive.m_DD4DeviceInformation.KeyLockPosition = ConfigBuffer(LastIndex)

                        LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._LedColor)
                        drive.m_DD4DeviceInformation.LedCollor = ConfigBuffer(LastIndex)

                        LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._DIPSwitchPositions)
                        drive.m_DD4DeviceInformation.DIPSwitch = ConfigBuffer(LastIndex)


                        LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._InterfaceType)
                        drive.m_DD4DeviceInformation.InterfaceType = ConfigBuffer(LastIndex)

                        LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._SecurityStatus)
                        ' Low byte first, like the version words.
                        Dim SecurtyWord As UInt16 = ConfigBuffer(LastIndex) + ConfigBuffer(LastIndex + 1) * 256

                        ' Bits 0 to 4 set, in order, support, enabled, locked, frozen and
                        ' count-expired; a word of 3 sets support and enabled. Flags are only set
                        ' True, so False comes from the fresh DD4Device created above.
                        If SecurtyWord And 1 Then
                            drive.m_DD4DeviceInformation.Security.SecuritySupport = True
                        End If
                        If SecurtyWord And 2 Then
                            drive.m_DD4DeviceInformation.Security.SeturityEnable = True
                        End If
                        If SecurtyWord And 4 Then
                            drive.m_DD4DeviceInformation.Security.SecurityLock = True
                        End If
                        If SecurtyWord And 8 Then
                            drive.m_DD4DeviceInformation.Security.SecurityFrozen = True
                        End If
                        If SecurtyWord And 16 Then
                            drive.m_DD4DeviceInformation.Security.SecurityCountExpire = True
                        End If

                        ' Master Pass word 
                        Try
                            LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._MasterPassword)
                            ' The array has 33 elements (bounds 0 to 32), but the loop copies 32
                            ' bytes, leaving the last element zero. A read past the config buffer
                            ' is swallowed and leaves the array partly filled.
                            drive.m_DD4DeviceInformation.Security.MasterPassword = New Byte(32) {}
                            For t As Integer = 0 To 31
                                drive.m_DD4DeviceInformation.Security.MasterPassword(t) = ConfigBuffer(LastIndex + t)
                            Next
                        Catch ex As Exception
                        End Try

                        'Hard Ware Ids

                        Get_Hardware_ID(drive)


                        Try
                            LastIndex = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._UserPassword)
                            drive.m_DD4DeviceInformation.Security.UserPassword = New Byte(32) {}
                            For t As Integer = 0 To 31
                                drive.m_DD4DeviceInformation.Security.UserPassword(t) = ConfigBuffer(LastIndex + t)
                            Next
                        Catch ex As Exception
                        End Try

                        ' Reached only if none of the unprotected reads above threw. An exception
                        ' there skips this line, leaving rotation invalid, so AddDiskDrive loads
                        ' no rotation list.
                        drive.m_Rotation = True

                    End If

                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Formats a version word as hex digits in d.d.dd form: 0x1203 (4611) gives "1.2.03", and zero
    ''' gives an empty string.
    ''' </summary>
    Private Shared Function ConvertVerstionToString(ByVal Ver As Integer) As String
        If Ver = 0 Then
            Return ""
        End If
        Dim resultStr As String
        Dim StrValue As String = ""
        ' Hex does not pad, so a word below 0x1000 has fewer than four digits. The third Substring
        ' then throws and the partial text is returned; 0xA05, for example, gives "A.0.".
        resultStr = Hex(Ver)
        Try
            StrValue = resultStr.Substring(0, 1)
            StrValue &= "."
            StrValue &= resultStr.Substring(1, 1)
            StrValue &= "."
            StrValue &= resultStr.Substring(2, 2)
        Catch ex As Exception
        End Try
        Return StrValue
    End Function

    ''' <summary>
    ''' Loads the saved rotation list into a new RotartionDrive for disks flagged as rotation-valid.
    ''' Other disks keep whatever RotartionDrives they had, and errors are swallowed.
    ''' </summary>
    Private Shared Sub LoadDrivesRotation(ByRef drive As DiskDrive)
        Try
            If drive.IsRotationValid Then
                Dim dayRotation As New DataTypes.DayDriveRotation
                Dim RotationDrives As New DataTypes.RotartionDrive
                RotationDrives.WeekDay = New List(Of DataTypes.DayDriveRotation)
                ' Passing WeekDay ByRef lets LoadRotationList replace it with the deserialized
                ' list.
                LoadRotationList(RotationDrives.WeekDay)

                drive.RotartionDrives = RotationDrives
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Clears the list, then replaces it with the list deserialized from the rotation data file
    ''' under AppPath. When no file exists, the cleared empty list is saved, creating the file. A
    ''' file that fails to deserialize is closed and deleted, leaving the list empty.
    ''' </summary>
    Public Shared Sub LoadRotationList(ByRef RotationDrivesList As List(Of DataTypes.DayDriveRotation))
        Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim DataFileName As String = AppPath & "EzBackupSwapRotationList.dat"
        RotationDrivesList.Clear()

        If IO.File.Exists(DataFileName) Then
            Dim Stream As New IO.FileStream(DataFileName, IO.FileMode.Open, IO.FileAccess.Read)
            Try
                RotationDrivesList = bf.Deserialize(Stream)
                Stream.Close()
            Catch ex As Exception
                If IO.File.Exists(DataFileName) Then
                    Stream.Close()
                    IO.File.Delete(DataFileName)
                End If
            End Try
        Else
            ' SaveDriveRotationList is not inside a Try here, so a write failure propagates to the
            ' caller.
            SaveDriveRotationList(RotationDrivesList)
        End If

    End Sub

    ''' <summary>
    ''' Same as LoadRotationList, except that a missing file leaves the list empty and no file is
    ''' created.
    ''' </summary>
    Public Shared Sub ReadRotationList(ByRef RotationDrivesList As List(Of DataTypes.DayDriveRotation))
        Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim DataFileName As String = AppPath & "EzBackupSwapRotationList.dat"
        RotationDrivesList.Clear()

        If IO.File.Exists(DataFileName) Then
            Dim Stream As New IO.FileStream(DataFileName, IO.FileMode.Open, IO.FileAccess.Read)
            Try
                RotationDrivesList = bf.Deserialize(Stream)
                Stream.Close()
            Catch ex As Exception
                If IO.File.Exists(DataFileName) Then
                    Stream.Close()
                    IO.File.Delete(DataFileName)
                End If
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Adds seven entries, Sunday to Saturday, each marked invalid with blank names and the
    ''' reminder time set to now.
    ''' </summary>
    Private Shared Sub LoadRotaionDafualtList(ByRef RotationDrivesList As List(Of DataTypes.DayDriveRotation))
        Dim drive As New DataTypes.DayDriveRotation
        For i As Integer = 1 To 7
            drive.IsValid = False
            ' IDs come from the clock tick count on each pass, so passes within the same tick
            ' produce equal IDs.
            drive.ID = Now.Ticks.ToString
            drive.LastConfigured = False
            drive.ModelNumber = ""
            drive.SerialNumber = ""
            drive.ReminderTime = Now
            drive.WeekDay = GetDayWeek(i)
            drive.LastTimeConnected = ""
            RotationDrivesList.Add(drive)
        Next

    End Sub

    ''' <summary>
    ''' Maps 1 to Sunday through 7 to Saturday as enum names; any other number falls through and
    ''' returns Nothing.
    ''' </summary>
    Private Shared Function GetDayWeek(ByVal day As Integer) As String

        Select Case day
            Case 1
                Return Enums.DaysOfTheWeek.Sunday.ToString
            Case 2
                Return Enums.DaysOfTheWeek.Monday.ToString
            Case 3
                Return Enums.DaysOfTheWeek.Tuesday.ToString
            Case 4
                Return Enums.DaysOfTheWeek.Wednesday.ToString
            Case 5
                Return Enums.DaysOfTheWeek.Thursday.ToString
            Case 6
                Return Enums.DaysOfTheWeek.Friday.ToString

            Case 7
                Return Enums.DaysOfTheWeek.Saturday.ToString
        End Select
    End Function

    ''' <summary>
    ''' Clears the Modified flag on every entry, then overwrites the rotation data file with the
    ''' whole list through BinaryFormatter. No exceptions are caught here.
    ''' </summary>
    Public Shared Sub SaveDriveRotationList(ByVal RotationDrivesList As List(Of DataTypes.DayDriveRotation))
        Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim DataFileName As String = AppPath & "EzBackupSwapRotationList.dat"

        For i As Integer = 1 To RotationDrivesList.Count
            Dim Drive As DataTypes.DayDriveRotation = RotationDrivesList(i - 1)
            Drive.Modified = False
            ' Each entry is read, changed and stored back at the same index, so the cleared flag
            ' is kept in the list.
            RotationDrivesList(i - 1) = Drive
        Next

        ' FileMode.Create truncates an existing file or creates a new one.
        Dim Stream As New IO.FileStream(DataFileName, IO.FileMode.Create, IO.FileAccess.Write)

        bf.Serialize(Stream, RotationDrivesList)
        Stream.Close()

    End Sub

    ''' <summary>
    ''' Wraps the given list in a new RotartionDrive and assigns it to the disk. The list object is
    ''' shared, not copied, so later changes to it show through the disk.
    ''' </summary>
    Public Shared Sub RealodDriveRotationInfo(ByRef drive As DiskDrive, ByVal RotationDrivesList As List(Of DataTypes.DayDriveRotation))
        Try
            Dim dayRotation As New DataTypes.DayDriveRotation
            Dim RotationDrives As New DataTypes.RotartionDrive
            RotationDrives.WeekDay = RotationDrivesList
            drive.RotartionDrives = RotationDrives
        Catch ex As Exception
        End Try


    End Sub

    Public Shared Function IsAnyRotationDriveIsConnected(ByRef drive As DiskDrive) As Boolean
        Dim FoundCount As Integer = 0

    End Function


    Private Shared Sub ScanForMapDrives()

    End Sub

    Private Shared Sub ScanFoSharedDrives()
    End Sub

    ''' <summary>
    ''' Adds a network entry for a drive letter when FSys reports it ready. The entry is flagged
    ''' Virtual, typed "Network" and given an empty DeviceLayOut. A drive that is not ready, or any
    ''' error, adds nothing.
    ''' </summary>
    Public Shared Sub AddNewMapDrives(ByVal Name As String)
        Dim Disk As New DiskDrive
        Dim newLayout As New DeviceLayOut


        Try
            Disk = New DiskDrive
            If FSys.GetDrive(Name).IsReady Then
                ' The volume serial number serves as DiskID and also becomes the first entry in
                ' m_VolumeSerialNumber.
                Disk.m_DiskID = GetCurrentVolumeSerialNumber(Name)
                ' The volume GUID path has the form "\\?\Volume{...}\"; removing its first 10
                ' characters and every backslash leaves the braced GUID.
                Disk.m_ProductID = GetVolumeUniqueName(Name).Remove(0, 10).Replace("\", "")
                Disk.m_Capacity = FSys.GetDrive(Name).TotalSize
                Disk.m_DriveLetters.Add(Name)
                Disk.m_VolumeSerialNumber.Add(GetCurrentVolumeSerialNumber(Name))
                Disk.m_VendorModelNumber = " "
                Disk.m_Virtual = True
                Disk.m_Volume = Name
                Disk.m_FirstDriveLetter = Name
                Disk.m_Type = "Network"
                Disk.m_SymbolicName = String.Format(FSys.GetDrive(Name).ShareName)
                Disk.m_SerialNumber = ""
                Disk.m_ModelNumber = "Network Disk Drive"
                Disk.m_IsSystemDisk = False
                Disk.m_VendorID = ""
                Disk.m_Virtual = True
                Disk.m_IsFixedDisk = False
                Disk.m_IsBootable = False
                Disk.m_IsBootable = False
                Disk.m_DeviceLayout = newLayout
                ' Lets the UI process pending messages before the entry is appended.
                Application.DoEvents()
                SystemDisks.Add(Disk)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Posts a consistency-check message and returns True when DeviceName equals the configured
    ''' source or backup symbolic name. It does nothing without a valid configuration, and errors are swallowed.
    ''' </summary>
    Public Shared Function IsAConfigurationDriveVolumeChanged(ByVal DeviceName As String) As Boolean
        Dim NotifyManger As Notification
        Try
            If Not Current_Configuration.IsValid Then
                Exit Function
            End If
            NotifyManger = New Notification

            ' Check Wheteher It Source drive
            Select Case DeviceName
                ' With the default binary comparison, Select Case matches strings exactly. Callers
                ' pass lowercased names, so configured names must be lowercase to match. No match
                ' returns the default False.
                Case Current_Configuration.SourceDriveSymbolicName
                    NotifyManger.SendEzBackupMessage("Configuration", "Source Consistency Check")
                    Return True
                Case Current_Configuration.BackupDriveSymbolicName
                    NotifyManger.SendEzBackupMessage("Configuration", "Backup Consistency Check")
                    Return True
            End Select
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' When the removed volume belongs to the configured source or backup disk, that disk's layout
    ''' is rebuilt and its entry moved to the end of SystemDisks. DeviceName must be lowercase,
    ''' because the layout names are lowercased before the comparison.
    ''' </summary>
    Public Shared Sub RemoveVolume(ByVal DeviceName As String)
        Dim removeDisk As DiskDrive = Nothing
        Dim tempDisk As DiskDrive = Nothing
        Dim DeviceNameStr As String = ""
        Dim foundIndex As Integer = 0
        ' Check If The Physical Disk Was in any configuration
        Try
            ' A missing configuration or layout throws, and the exception is swallowed, skipping
            ' that side.
            For i As Integer = 1 To Current_Configuration.SourceDrive.DeviceLayOut.Units

                If Current_Configuration.SourceDrive.DeviceLayOut.SymbolicName(i - 1).ToLower = DeviceName Then
                    If IsAConfigurationDriveVolumeChanged(Current_Configuration.SourceDrive.SymbolicName.ToLower) Then
                        DeviceNameStr = Current_Configuration.SourceDrive.SymbolicName
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception

        End Try
        Try
            ' Checked after the source, so a device found in both layouts ends with the backup
            ' disk's name.
            For i As Integer = 1 To Current_Configuration.BackupDrive.DeviceLayOut.Units

                If Current_Configuration.BackupDrive.DeviceLayOut.SymbolicName(i - 1).ToLower = DeviceName Then
                    If IsAConfigurationDriveVolumeChanged(Current_Configuration.BackupDrive.SymbolicName.ToLower) Then
                        DeviceNameStr = Current_Configuration.BackupDrive.SymbolicName
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception

        End Try


        ' With no configuration match DeviceNameStr stays empty. The comparison with each disk's
        ' name here is exact, unlike the lowercased layout comparison above.
        For Each drive As DiskDrive In SystemDisks
            If drive.Type <> "Network" Then ' don't check it for mapp drive or network drive
                If drive.SymbolicName = DeviceNameStr Then
                    removeDisk = drive
                    tempDisk = drive
                    removeDisk.m_DeviceLayout = SOLROTIA.DataType.DeviceLayOut.GetDeviceLayOut_A(removeDisk)
                    Exit For
                End If
            End If
        Next
        Try
            If removeDisk IsNot Nothing Then
                ' Same remove-then-add as AddVolume, moving the updated disk to the end of the
                ' list.
                SystemDisks.Remove(tempDisk)
                SystemDisks.Add(removeDisk)
            End If
        Catch ex As Exception
            WriteToLog("RemoveVolume (2)" & ex.Message)
        End Try

    End Sub

    Public Shared Sub UpdateVolume(ByVal DeviceName As String)

    End Sub


    ''' <summary>
    ''' Decodes the native detail buffer into Disk field by field, each at the offset
    ''' GetDeviceDetailMemberOffset returns for its member. Strings are single-byte and
    ''' zero-terminated, and multi-byte numbers go through ConvertToLong or ConvertToULongLong. Any
    ''' exception shows a message with Debug_Position, the last section reached, and leaves the
    ''' remaining fields unset.
    ''' </summary>
    Private Shared Sub GenerateNewDisk(ByVal Buffer() As Byte, ByRef Disk As DiskDrive)
        Dim Debug_Position As Integer = 0
        Dim FieldOffset As Integer
        Dim DiskSiguature As UInt32
        Dim DiskMaxNativeAddress As ULong

        Try
            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._Removable)
            Disk.m_Removable = Convert.ToBoolean(Buffer(FieldOffset))

            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._DiskNumber)
            Disk.m_DiskIndex = Convert.ToInt32(Buffer(FieldOffset))
            ' Uses the current list count, which is the index the disk gets when AddDiskDrive
            ' appends it.
            Disk.m_EzImageIndex = SystemDisks.Count

            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._InterfaceType)
            ' Bus names carry a leading space, e.g. " USB", and InterfaceType copies the same
            ' text.
            Disk.BusType = FillInMyBusType(Buffer(FieldOffset))
            Disk.m_InterfaceType = Disk.BusType


            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._ProductId)
            Debug_Position = 1

            Do
                If Buffer(FieldOffset) = 0 Then Exit Do
                Disk.m_ProductID = Disk.m_ProductID + Convert.ToChar(Buffer(FieldOffset))
                FieldOffset += 1
            Loop

            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._DeviceGuid)

            Do
                If Buffer(FieldOffset) = 0 Then Exit Do
                Disk.m_Guid = Disk.m_Guid + Convert.ToChar(Buffer(FieldOffset))
                FieldOffset += 1
            Loop

            Debug_Position = 2
            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._VendorId)
            Do
                If Buffer(FieldOffset) = 0 Then Exit Do
                Disk.m_VendorID = Disk.m_VendorID + Convert.ToChar(Buffer(FieldOffset))
                FieldOffset += 1
            Loop
            ' When vendore ID is EMC, Vendor ID is Empty
            ' So need to insert a space to avoid confusion.
            Disk.m_VendorID = Disk.m_VendorID + " "


            '-------------------------------
            ' Get Serial Number
            '--------------------------------
            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._SerialNo)
            Do
                If Buffer(FieldOffset) = 0 Then Exit Do
                Disk.m_SerialNumber = Disk.m_SerialNumber + Convert.ToChar(Buffer(FieldOffset))
                FieldOffset += 1
            Loop

            ' ModelNumber starts as the raw product ID; AddDiskDrive later replaces both with a
            ' longer text.
            Disk.m_ModelNumber = Disk.ProductID

            ' Get Cylindar Boandry
            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._CylinenderBoandry)
            ' ConvertToLong combines four consecutive bytes into a 32-bit value.
            Disk.m_CylinderBoandry = ConvertToLong(Buffer(FieldOffset), Buffer(FieldOffset + 1), Buffer(FieldOffset + 2), Buffer(FieldOffset + 3))

            ' Get Bytes Per Sector 
            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._BytesPerSector)
            Disk.m_BytePerSector = ConvertToLong(Buffer(FieldOffset), Buffer(FieldOffset + 1), Buffer(FieldOffset + 2), Buffer(FieldOffset + 3))

            ' is Drive Bootable 
            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._BootableDisk)
            Disk.m_IsBootable = Convert.ToBoolean(Buffer(FieldOffset))


            ' Get is System Disk 
            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._IsSystemDisk)
            Disk.m_IsSystemDisk = Convert.ToBoolean(Buffer(FieldOffset))

            ' Get Dis is Fixed Disk
            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._Removable)
            ' The removable byte read at the start is inverted here, so for disks built by this
            ' method IsFixedDisk is the opposite of IsRemovable.
            Disk.m_IsFixedDisk = Not Convert.ToBoolean(Buffer(FieldOffset))

            ' Get Configuration Port ID
            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._ConfigurationPortId)
            ' Four bytes in buffer order as unpadded hex: 0x01, 0x00, 0x0A, 0xB0 give "10AB0".
            Disk.m_PortId = Hex(Buffer(FieldOffset)) & Hex(Buffer(FieldOffset + 1)) & Hex(Buffer(FieldOffset + 2)) & Hex(Buffer(FieldOffset + 3))

            ' Get 32 Bit Disk Volmne Idnetifier
            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._DiskSignature)
            Debug_Position = 4
            DiskSiguature = ConvertToLong(Buffer(FieldOffset), Buffer(FieldOffset + 1), Buffer(FieldOffset + 2), Buffer(FieldOffset + 3))
            Disk.m_DiskSignature = DiskSiguature
            Debug_Position = 5
            ' Same bytes in reverse order as unpadded hex: 0x78, 0x56, 0x34, 0x12 give "12345678",
            ' while 0x01, 0x00, 0x0A, 0xB0 give "B0A01".
            Disk.m_DiskID = Hex(Buffer(FieldOffset + 3)) & Hex(Buffer(FieldOffset + 2)) & Hex(Buffer(FieldOffset + 1)) & Hex(Buffer(FieldOffset))


            ' Drive Letter
            Debug_Position = 6
            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._DriveLetter)
            ' One byte holds the letter's character code, and ":\" is appended. A zero byte yields
            ' a NUL character followed by ":\" rather than an empty string.
            Disk.m_FirstDriveLetter = Convert.ToChar(Buffer(FieldOffset)) & ":\"

            ' Is MIVEZO Device
            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._DD4Device)
            Disk.m_DD4Device = Convert.ToBoolean(Buffer(FieldOffset))

            ' Get Is HPA Enabled 
            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._HPA_Enabled)
            Disk.m_HPA = Convert.ToBoolean(Buffer(FieldOffset))

            ' Get Is Drive Support 48 Bit LBA
            Debug_Position = 61
            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._48Bit_LBA_Support)
            Disk.m_48BitLBASupport = Convert.ToBoolean(Buffer(FieldOffset))


            '------------------------------
            ' Get Partitino Style
            '------------------------------
            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._PartitionStyle)
            Debug_Position = 62
            ' The raw byte is stored as the PartitionStyles value; AddDiskDrive compares it with
            ' the GPT member.
            Disk.m_PartitionStyle = Buffer(FieldOffset)
            Debug_Position = 63

            '------------------------------
            ' Get Max Native Address 
            '------------------------------
            Try
                FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._MaxNativeAddress)
                DiskMaxNativeAddress = ConvertToULongLong(Buffer(FieldOffset), Buffer(FieldOffset + 1), Buffer(FieldOffset + 2), Buffer(FieldOffset + 3), Buffer(FieldOffset + 4), Buffer(FieldOffset + 5), Buffer(FieldOffset + 6), Buffer(FieldOffset + 7))
                Debug_Position = 6
                ' Scaled to bytes at 512 per address: 976,773,168 gives 500,107,862,016. A failure
                ' here is swallowed, and the value stays zero.
                Disk.m_MaxNativeAddress = DiskMaxNativeAddress * 512 ' Multiply 512 Bytes per HBA
            Catch ex As Exception
            End Try
            Debug_Position = 7

            FieldOffset = GetDeviceDetailMemberOffset(SysDeviceInfoMember._Total_Partitions)

            Disk.m_TotalPartitions = Buffer(FieldOffset)

            For i As Integer = 1 To Disk.m_TotalPartitions
                ' Partition slots are read by zero-based index, one type name per partition.
                Disk.m_Partitions.Add(GetPartitionType_A(Buffer, i - 1))
            Next

        Catch ex As Exception
            MsgBox(String.Format("GenerateNewDisk -> Debug_Position {0} Error - {1} ", Debug_Position, ex.Message))
        End Try

    End Sub


    ''' <summary>
    ''' Appends an "X:\" entry for each character code returned in a 33-byte buffer, stopping at the
    ''' first zero; nothing is added when the first byte is zero.
    ''' </summary>
    Private Shared Sub Bulid_DeviceInfoTable(ByVal Buffer() As Char, ByRef Disk As DiskDrive)
        ' Get The Total Numer of Drive Letters First
        Dim DiskNumber As Byte
        Dim BufferDrivesLetter(32) As Byte
        GetDiskDriveLetters(DiskNumber, BufferDrivesLetter(0))
        Dim OriginalDrivelStr As String = ""

        If BufferDrivesLetter(0) <> 0 Then
            ' Bulid Drives Letter String
            For i As Integer = 1 To BufferDrivesLetter.Length
                ' A zero byte ends the list, and if all 33 bytes are non-zero the loop ends at the
                ' buffer's length.
                If BufferDrivesLetter(i - 1) = 0 Then Exit For
                Disk.m_DriveLetters.Add(Convert.ToChar(BufferDrivesLetter(i - 1)) & ":\")
            Next
        End If

    End Sub

    ''' <summary>
    ''' Removes the first entry whose symbolic name matches DeviceName, ignoring case.
    ''' </summary>
    Public Shared Sub RemoveDiskDrive(ByVal DeviceName As String)
        Dim RemoveDisk As DiskDrive
        For i As Integer = 1 To SystemDisks.Count
            If SystemDisks(i - 1).SymbolicName.ToLower = DeviceName.ToLower Then
                RemoveDisk = SystemDisks(i - 1)
                SystemDisks.Remove(RemoveDisk)
                ' Leaving the loop right after the removal is needed: the list has shifted, and
                ' the loop bound was fixed when the loop started.
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Fills the shared mySysInfo.Devices table. For each device reported by SetStorageDevicesData,
    ''' it loads the device record into the shared Buffer and builds the table entry. It then looks
    ''' up vendor data and reads the GUID and symbolic-name strings into that same Buffer. The order
    ''' matters because each native call overwrites Buffer.
    ''' </summary>
    Public Shared Sub SetStorageDevicesStuctures()
        Dim structSize As Integer
        Dim i As Long
        Dim OsIndex As Byte
        Dim Pointer As Integer
        Dim Device As Integer = 0
        mySysInfo.TotalDevices = SetStorageDevicesData()

        ' ReDim with TotalDevices as the upper bound creates TotalDevices + 1 slots; the loop
        ' fills slots 0 to TotalDevices - 1.
        ReDim mySysInfo.Devices(mySysInfo.TotalDevices)
        For i = 1 To mySysInfo.TotalDevices
            structSize = GetStorageDevicesInfoLength(i - 1)
            ' Buffer here is the shared buffer, not a local; BulidDeviceInfoTable reads the record
            ' from it by offset.
            ReDim Buffer(structSize)
            GetDeviceInformation(i - 1, Buffer(0))
            ' Get the OS index
            OsIndex = Buffer(2)

            ' Byte 2 of the record holds the operating-system disk index, used below for the
            ' drive-letter and WMI lookups.
            mySysInfo.Devices(i - 1).OsIndex = OsIndex

            ' Must run before the GUID call, since it reads the record that GetDeviceGuid
            ' overwrites in Buffer.
            BulidDeviceInfoTable(OsIndex, i - 1)
            ' Runs after BulidDeviceInfoTable because it reads the OsIndex, BusType and CapacityGB
            ' that were just stored in the entry.
            Get_Vendor_Product_ID(i - 1)
            ' The GUID and device path are each read as zero-terminated single-byte strings and
            ' appended to the entry's fields.
            GetDeviceGuid(i - 1, Buffer(0))
            Pointer = 0
            Do
                If Buffer(Pointer) = 0 Then Exit Do
                mySysInfo.Devices(i - 1).GUID = mySysInfo.Devices(i - 1).GUID & Convert.ToChar(Buffer(Pointer))
                Pointer += 1
            Loop


            ' Get the Device SYmbolic Name
            GetDevicePath(i - 1, Buffer(0))
            Pointer = 0
            Do
                If Buffer(Pointer) = 0 Then Exit Do
                mySysInfo.Devices(i - 1).SymbolicName = mySysInfo.Devices(i - 1).SymbolicName & Convert.ToChar(Buffer(Pointer))
                Pointer += 1
            Loop

        Next

    End Sub

    ''' <summary>
    ''' Finds the device's Plug and Play ID through WMI by its OS disk index and sets a product ID
    ''' from the registry FriendlyName plus the capacity in GB. For USB disks it looks for the
    ''' instance under the USB enumeration key, records the VID and PID, and calls IsEzTouchPressed.
    ''' Any exception ends the lookup silently.
    ''' </summary>
    Private Shared Sub Get_Vendor_Product_ID(ByVal Device As Byte)
        Dim key As Microsoft.Win32.RegistryKey
        Dim SubKey As String
        Dim subKey2 As Microsoft.Win32.RegistryKey
        Dim tempKeyName As String = ""

        Dim DriveNumber As Integer
        Dim PahForKey As String
        Dim mos As Management.ManagementObjectSearcher
        Dim T As String = ""
        PahForKey = ""
        SubKey = ""
        key = Microsoft.Win32.Registry.LocalMachine
        subKey2 = Microsoft.Win32.Registry.LocalMachine
        Dim Rukey As String
        Dim subKeyR As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim subKey2R As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine

        ' Get Physical Drive Index
        DriveNumber = mySysInfo.Devices(Device).OsIndex
        Rukey = "SYSTEM\CurrentControlSet\Enum\USB"

        Try
            ' OSIndex=driveNumber
            mos = New Management.ManagementObjectSearcher("SELECT PNPDeviceID FROM Win32_DiskDrive WHERE Index=" & DriveNumber)
            If mos Is Nothing Then
                Exit Sub
            End If


            For Each moj As Management.ManagementBaseObject In mos.Get
                tempKeyName = moj.Item("PNPDeviceID").ToString

                If tempKeyName = "" Then
                    Exit Sub
                End If
                SubKey = "SYSTEM\CurrentControlSet\Enum\" & tempKeyName
                subKey2 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SubKey)

                ' The instance name is the last path segment up to its first ampersand,
                ' lowercased: a PNP ID ending "\ABC123&0" gives "abc123". A segment without an
                ' ampersand makes Remove throw, which ends the lookup.
                Dim driveKey As String = System.IO.Path.GetFileName(SubKey).Remove(System.IO.Path.GetFileName(SubKey).IndexOf("&"), System.IO.Path.GetFileName(SubKey).Length - System.IO.Path.GetFileName(SubKey).IndexOf("&")).ToLower
                mySysInfo.Devices(Device).productid = subKey2.GetValue("FriendlyName") & String.Format("  ({0}) GB", mySysInfo.Devices(Device).CapacityGB)
                mySysInfo.Devices(Device).EzTocuhId = Enums.EzTouchIndetification.None
                ' Bus names carry a leading space, so the comparison is with " USB".
                If mySysInfo.Devices(Device).BusType = " USB" Then

                    subKeyR = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Rukey)
                    ' Scans every VID/PID key under the USB enumeration key for a child named like
                    ' the instance; the first match closes the keys and ends the method.
                    For Each suKey As String In subKeyR.GetSubKeyNames
                        subKey2R = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Rukey & "\" & suKey)
                        For Each sbkey As String In subKey2R.GetSubKeyNames
                            If sbkey.ToLower = driveKey Then
                                ' Register Vid And Pid
                                Dim words As String() = suKey.ToLower.Split(New Char() {"&"c})
                                ' Splits the parent key name, so "vid_1234&pid_5678" gives VID
                                ' "1234" and PID "5678".
                                mySysInfo.Devices(Device).vid = words(0).Replace("vid_", "")
                                mySysInfo.Devices(Device).pid = words(1).Replace("pid_", "")
                                mySysInfo.Devices(Device).EzTocuhId = IndentifyEzTouchDevice(mySysInfo.Devices(Device).vid, mySysInfo.Devices(Device).pid)
                                ' Check if EzTouch Was Pressed
                                IsEzTouchPressed(mySysInfo.Devices(Device).EzTocuhId, Device)
                                subKey2R.Close()
                                subKeyR.Close()
                                Exit Sub
                            End If
                        Next
                        subKey2R.Close()
                    Next
                    subKeyR.Close()

                End If
            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Disk-object form of the same lookup. It records the instance ID, replaces ProductID and
    ''' ModelNumber with the registry FriendlyName plus the formatted capacity, and marks
    ''' AdjustedVendorId. For USB disks it also records the VID, PID and EzTouchId found under the
    ''' USB enumeration key.
    ''' </summary>
    Private Shared Sub Get_Vendor_Product_ID(ByRef Disk As DiskDrive)
        Dim key As Microsoft.Win32.RegistryKey
        Dim SubKey As String
        Dim subKey2 As Microsoft.Win32.RegistryKey
        Dim tempKeyName As String = ""
        Dim DriveNumber As Integer
        Dim PahForKey As String
        Dim mos As Management.ManagementObjectSearcher
        Dim T As String = ""
        PahForKey = ""
        SubKey = ""
        key = Microsoft.Win32.Registry.LocalMachine
        subKey2 = Microsoft.Win32.Registry.LocalMachine
        Dim result As Integer
        Dim Rukey As String
        Dim subKeyRName As String
        Dim subKeyR As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim subKey2R As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine

        Dim myResult As String
        ' Get Physical Drive Index
        DriveNumber = Disk.DiskIndex
        Rukey = "SYSTEM\CurrentControlSet\Enum\USB"

        Try
            ' OSIndex=driveNumber
            mos = New Management.ManagementObjectSearcher("SELECT PNPDeviceID FROM Win32_DiskDrive WHERE Index=" & DriveNumber)
            If mos Is Nothing Then
                Exit Sub
            End If


            For Each moj As Management.ManagementBaseObject In mos.Get
                tempKeyName = moj.Item("PNPDeviceID").ToString

                If tempKeyName = "" Then
                    Exit Sub
                End If
                Try

                    SubKey = "SYSTEM\CurrentControlSet\Enum\" & tempKeyName
                    ' Stored before the registry key is opened, so it is kept even when the steps
                    ' after it fail.
                    Disk.m_deviceInstanceId = tempKeyName
                    subKey2 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SubKey)
                    ' Same instance-name extraction as the device-table version; a failure closes
                    ' the key and returns.
                    subKeyRName = System.IO.Path.GetFileName(SubKey).Remove(System.IO.Path.GetFileName(SubKey).IndexOf("&"), System.IO.Path.GetFileName(SubKey).Length - System.IO.Path.GetFileName(SubKey).IndexOf("&")).ToLower
                Catch ex As Exception
                    subKey2.Close()
                    Exit Sub
                End Try

                myResult = subKey2.GetValue("FriendlyName")
                ' An empty FriendlyName keeps the current ProductID; DD4 devices get a fixed
                ' suffix after the capacity.
                If myResult <> "" Then
                    Disk.m_ProductID = subKey2.GetValue("FriendlyName") & String.Format("  ({0})", Disk.Capacity_Str)
                    If Disk.IsDD4Device Then
                        Disk.m_ProductID = Disk.m_ProductID & " (EzBackup Swap)"
                    End If
                End If
                ' ModelNumber follows ProductID in both cases. The flag below is set even when
                ' FriendlyName was empty, so GetDiskDrives does not repeat the lookup.
                Disk.m_ModelNumber = Disk.m_ProductID
                Disk.AdjustedVendorId = True
                subKey2.Close()
                If Disk.BusType = " USB" Then

                    subKeyR = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Rukey)
                    For Each suKey As String In subKeyR.GetSubKeyNames
                        subKey2R = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Rukey & "\" & suKey)

                        For Each sbkey As String In subKey2R.GetSubKeyNames
                            If sbkey.ToLower = subKeyRName Then
                                ' Register Vid And Pid
                                Dim words As String() = suKey.ToLower.Split(New Char() {"&"c})
                                ' Same VID/PID split as the device-table version.
                                ' IsEzTouchPressed_A is then called with the EzTouchId and the
                                ' symbolic name.
                                Disk.m_vid = words(0).Replace("vid_", "")
                                Disk.m_pid = words(1).Replace("pid_", "")
                                Disk.m_EzTouchId = IndentifyEzTouchDevice(Disk.m_vid, Disk.m_pid)
                                result = IsEzTouchPressed_A(Disk.EzTouchId, Disk.SymbolicName)
                                subKey2R.Close()
                                subKeyR.Close()
                                Exit Sub
                            End If
                        Next
                        subKey2R.Close()
                    Next
                    subKeyR.Close()

                End If
            Next

        Catch ex As Exception

        End Try

    End Sub

    Public Shared Sub Get_Hardware_ID(ByRef Disk As DiskDrive)
        Dim key As Microsoft.Win32.RegistryKey
        Dim SubKey As String
        Dim subKey2 As Microsoft.Win32.RegistryKey
        Dim tempKeyName As String = ""
        Dim subKeyS As Microsoft.Win32.RegistryKey
        Dim DriveNumber As Integer
        Dim subKeyKey As String
        Dim PahForKey As String
        Dim mos As Management.ManagementObjectSearcher
        PahForKey = ""
        SubKey = ""
        key = Microsoft.Win32.Registry.LocalMachine
        subKey2 = Microsoft.Win32.Registry.LocalMachine
        subKeyS = Microsoft.Win32.Registry.LocalMachine
        Dim subKeyR As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine

        ' Get Physical Drive Index
        subKeyKey = ""
        DriveNumber = Disk.DiskIndex
        mos = Nothing
        Try
            ' OSIndex=driveNumber
            mos = New Management.ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive WHERE Index=" & DriveNumber)
        Catch ex As Exception

        End Try

        If mos Is Nothing Then
            Exit Sub
        End If

        Try
            For Each moj As Management.ManagementBaseObject In mos.Get
                tempKeyName = moj.Item("PNPDeviceID").ToString
                If tempKeyName = "" Then
                    Exit Sub
                End If

                SubKey = "SYSTEM\CurrentControlSet\Enum\PCIIDE\IDEChannel"
                subKey2 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SubKey)

                For Each suKey As String In subKey2.GetSubKeyNames
                    subKeyS = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SubKey & "\" & suKey)
                    subKeyKey = subKeyS.GetValue("ParentIdPrefix")

                    subKeyS.Close()
                    ' The first matching channel wins; the outer loop still visits any further WMI
                    ' rows.
                    If subKeyKey IsNot Nothing AndAlso tempKeyName.ToLower.Contains(subKeyKey.ToLower) Then
                        Disk.DeviceHardwareId = "@PCIIDE\IDEChannel" & "\" & suKey
                        Exit For
                    End If
                Next

            Next
            subKey2.Close()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns the registry FriendlyName of the first WMI match for the disk index, or an empty
    ''' string. As a side effect it stores the PNP ID in m_deviceInstanceId.
    ''' </summary>
    Public Shared Function Get_FrendlyName(ByRef Disk As DiskDrive) As String
        Dim key As Microsoft.Win32.RegistryKey
        Dim SubKey As String
        Dim subKey2 As Microsoft.Win32.RegistryKey
        Dim tempKeyName As String = ""

        Dim DriveNumber As Integer
        Dim PahForKey As String
        Dim mos As Management.ManagementObjectSearcher
        Dim resultStr As String = ""
        PahForKey = ""
        SubKey = ""
        key = Microsoft.Win32.Registry.LocalMachine
        subKey2 = Microsoft.Win32.Registry.LocalMachine
        Dim subKeyR As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim subKey2R As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine

        ' Get Physical Drive Index
        DriveNumber = Disk.DiskIndex
        Get_FrendlyName = ""
        Try
            ' OSIndex=driveNumber
            mos = New Management.ManagementObjectSearcher("SELECT PNPDeviceID FROM Win32_DiskDrive WHERE Index=" & DriveNumber)
            If mos Is Nothing Then
                Exit Function
            End If


            For Each moj As Management.ManagementBaseObject In mos.Get
                tempKeyName = moj.Item("PNPDeviceID").ToString

                If tempKeyName = "" Then
                    Exit Function
                End If
                Try
                    SubKey = "SYSTEM\CurrentControlSet\Enum\" & tempKeyName
                    Disk.m_deviceInstanceId = tempKeyName
                    subKey2 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SubKey)
                Catch ex As Exception
                    subKey2.Close()
                    Exit Function
                End Try

                resultStr = subKey2.GetValue("FriendlyName")
                Get_FrendlyName = resultStr
                subKey2.Close()
                Exit Function
            Next

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Deletes the registry key one level above the stored instance ID: an instance "USBSTOR\X\Y"
    ''' leads to the path "SYSTEM\CurrentControlSet\Enum\USBSTOR\X". Any failure, including a key
    ''' that still has subkeys, is swallowed.
    ''' </summary>
    Public Shared Sub DeleteDeviceInstance(ByRef Disk As DiskDrive)
        Dim RemoveKeyPath As String = ""
        Try
            RemoveKeyPath = "SYSTEM\CurrentControlSet\Enum\" & System.IO.Path.GetDirectoryName(Disk.DeviceInstanceId)
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKey(RemoveKeyPath)
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' converts a long kind of capacity as MB to a string format in GB
    ''' </summary>
    ''' <param name="capacity_MB">
    ''' capacity in MB </param>
    ''' <returns>A string format of the capacity with unit data type string</returns>
    ''' <remarks></remarks>
    Public Function FormatCapacityAsGB(ByVal capacity_MB As Long) As String
        If capacity_MB <= 0 Then
            Return ""
        End If
        Try
            ' Binary megabytes are converted to decimal gigabytes. For example, 953,870 MB is
            ' 1,000,205,189,120 bytes, or 1000.2 GB, stored as a whole number and shown as "1000.0
            ' GB".
            Dim capacity_GB As ULong = capacity_MB * 1024 * 1024 / 1000000000.0
            Return Format(capacity_GB, "#0.0") & " GB"
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function


    ''' <summary>
    ''' Maps a lowercase vendor ID to an EzTouchIndetification value. The product ID does not affect
    ''' the result, and an unknown vendor returns the enum's zero value.
    ''' </summary>
    Public Shared Function IndentifyEzTouchDevice(ByVal Vid As String, ByVal pid As String) As Integer
        Dim touchId As Enums.EzTouchIndetification
        Select Case Vid
            ' The case labels are lowercased to match the lowercased VIDs the registry lookups
            ' produce.
            Case "04FC".ToLower
                touchId = Enums.EzTouchIndetification.SunPlus
            Case "067B".ToLower
                touchId = Enums.EzTouchIndetification.Prolific
        End Select

        Return touchId

    End Function


    ''' <summary>
    ''' Fills one mySysInfo.Devices entry from the shared Buffer, which must already hold the device
    ''' record. Each field sits at GetDeviceMemberOffset(member) - 4, and strings are fixed-width
    ''' byte fields whose zero bytes are skipped. Flags compare a byte with 1 and become "YES"/"NO"
    ''' or "Valid"/"Not Valid". Index is the OS disk number for the drive-letter query; Device is
    ''' the table slot.
    ''' </summary>
    Private Shared Sub BulidDeviceInfoTable(ByVal Index As Integer, ByVal Device As Byte)
        Dim DiskNumber As Byte
        Dim BufferDrivesLetter(32) As Byte
        Dim i As Integer
        Dim idx As Integer


        DiskNumber = Index
        ' Set Default Values
        mySysInfo.Devices(Device).productid = ""
        ' Defaults, so the concatenations below start from empty text and the flags read "NO"
        ' unless set.
        mySysInfo.Devices(Device).VendorId = ""
        mySysInfo.Devices(Device).SerialId = ""
        mySysInfo.Devices(Device).DriveLatter = ""
        mySysInfo.Devices(Device).BusType = ""
        mySysInfo.Devices(Device).Removable = "NO"
        mySysInfo.Devices(Device).ZBackup = "NO"

        ' Get Bus Type
        mySysInfo.Devices(Device).BusType = FillInMyBusType(Buffer(3))
        ' Get The Total Numer of Drive Letters First
        GetDiskDriveLetters(DiskNumber, BufferDrivesLetter(0))
        mySysInfo.Devices(Device).AllDriveLetters = ""
        Dim Bdi As IO.DriveInfo
        If BufferDrivesLetter(0) <> 0 Then
            ' Bulid Drives Letter String
            For i = 1 To BufferDrivesLetter.Length
                If BufferDrivesLetter(i - 1) = 0 Then Exit For
                ' AllDriveLetters concatenates every letter as "X:\" with no separator, e.g.
                ' "C:\D:\". DriveLatter keeps only the first letter, without the backslash.
                mySysInfo.Devices(Device).AllDriveLetters = mySysInfo.Devices(Device).AllDriveLetters & Convert.ToChar(BufferDrivesLetter(i - 1)) & ":\"
            Next
            mySysInfo.Devices(Device).DriveLatter = mySysInfo.Devices(Device).DriveLatter & Convert.ToChar(BufferDrivesLetter(0)) & ":"
            Bdi = New IO.DriveInfo(mySysInfo.Devices(Device).DriveLatter & "\")
            Try
                ' Free space comes from the first letter's drive; a drive that is not ready
                ' throws, and 0 is recorded.
                mySysInfo.Devices(Device).TotalDiskFreeSpace = Bdi.TotalFreeSpace
            Catch ex As Exception
                mySysInfo.Devices(Device).TotalDiskFreeSpace = 0
            End Try
        End If
        ' Bind Port ID
        idx = GetDeviceMemberOffset(21) - 4
        ' Four bytes in buffer order as unpadded hex.
        mySysInfo.Devices(Device).PortId = Hex(Buffer(idx + 0)) & Hex(Buffer(idx + 1)) & Hex(Buffer(idx + 2)) & Hex(Buffer(idx + 3))

        ' Get the Total Partitions
        mySysInfo.Devices(Device).TotalPartition = Buffer(GetDeviceMemberOffset(DupliDisk5.DeviceInfo.TotalPartition) - 4)

        ' Get the Partitions ID 32 bit HEX
        idx = GetDeviceMemberOffset(DupliDisk5.DeviceInfo.PartitionID) - 4

        ' Reverse byte order, two digits each, so 0x78, 0x56, 0x34, 0x12 give "12345678". Unlike
        ' PortId, each byte is zero-padded.
        mySysInfo.Devices(Device).PartitionID = Buffer(idx + 3).ToString("X2") & Buffer(idx + 2).ToString("X2") & Buffer(idx + 1).ToString("X2") & Buffer(idx).ToString("X2")

        idx = GetDeviceMemberOffset(DupliDisk5.DeviceInfo.productid) - 4 ' Zero based index


        ' Get the Vendor Model Number 
        i = 1
        Do
            ' All 40 bytes are scanned, and zero bytes are skipped rather than ending the string.
            If Buffer(idx + i - 1) <> 0 Then mySysInfo.Devices(Device).productid = mySysInfo.Devices(Device).productid & Convert.ToChar(Buffer(idx + i - 1))
            i += 1
        Loop Until i > 40

        mySysInfo.Devices(Device).VendorModelNumber = mySysInfo.Devices(Device).productid


        ' Calculate the productID 

        mySysInfo.Devices(Device).productid = mySysInfo.Devices(Device).productid & mySysInfo.Devices(Device).BusType

        ' Get the Vendore Id 
        idx = GetDeviceMemberOffset(DupliDisk5.DeviceInfo.VendorId) - 4 ' Zero based index
        i = 1
        Do
            If Buffer(idx + i - 1) <> 0 Then mySysInfo.Devices(Device).VendorId = mySysInfo.Devices(Device).VendorId & Convert.ToChar(Buffer(idx + i - 1))
            i += 1
        Loop Until i > 40

        ' GEt Serial Number 
        idx = GetDeviceMemberOffset(DupliDisk5.DeviceInfo.SerialId) - 4 ' Zero based index
        i = 1
        Do
            If Buffer(idx + i - 1) <> 0 Then mySysInfo.Devices(Device).SerialId = mySysInfo.Devices(Device).SerialId & Convert.ToChar(Buffer(idx + i - 1))
            i += 1
        Loop Until i > 20
        ' When vendore ID is EMC, Vendor ID is Empty
        If mySysInfo.Devices(Device).VendorId <> "" Then
            ' The trailing space is added only for a non-empty vendor, unlike GenerateNewDisk,
            ' which always adds it.
            mySysInfo.Devices(Device).VendorId = mySysInfo.Devices(Device).VendorId & " "
        End If

        mySysInfo.Devices(Device).MaxBlocksPerDisk = Get_DeviceCapacity(Device)
        ' Capacity in bytes at 512 per block.
        mySysInfo.Devices(Device).TotalBytesPerDisk = mySysInfo.Devices(Device).MaxBlocksPerDisk * 512
        ' Get Disk Capacity
        If (mySysInfo.Devices(Device).TotalBytesPerDisk / 1000 / 1000 / 1000) < 1 Then
            ' Below one decimal gigabyte the size is kept in MB instead: 1,000,000 blocks are
            ' 512,000,000 bytes, giving CapacityGB 0 and CapacityMB 512.
            mySysInfo.Devices(Device).CapacityGB = 0
            mySysInfo.Devices(Device).CapacityMB = mySysInfo.Devices(Device).TotalBytesPerDisk / 1000 / 1000
        Else
            mySysInfo.Devices(Device).CapacityGB = mySysInfo.Devices(Device).TotalBytesPerDisk / 1000 / 1000 / 1000
        End If

        ' The product text ends with the GB value, or with the MB value when CapacityGB is zero.
        If mySysInfo.Devices(Device).CapacityGB <> 0 Then
            mySysInfo.Devices(Device).productid = mySysInfo.Devices(Device).productid & "  (" & mySysInfo.Devices(Device).CapacityGB & " GB)"
        Else
            mySysInfo.Devices(Device).productid = mySysInfo.Devices(Device).productid & "  (" & mySysInfo.Devices(Device).CapacityMB & " MB)"
        End If


        ' Check For Boot Sector
        idx = GetDeviceMemberOffset(DupliDisk5.DeviceInfo.BootSector) - 4
        If Buffer(idx) = 1 Then
            mySysInfo.Devices(Device).BootSector = "Valid"
        Else
            mySysInfo.Devices(Device).BootSector = "Not Valid"
        End If


        ' System disk
        idx = GetDeviceMemberOffset(DupliDisk5.DeviceInfo.SystemDisk) - 4
        If Buffer(idx) = 1 Then
            mySysInfo.Devices(Device).SystemDisk = "YES"
        Else
            mySysInfo.Devices(Device).SystemDisk = "NO"
        End If

        ' Is Removable
        If Buffer(GetDeviceMemberOffset(DupliDisk5.DeviceInfo.Removable) - 4) = 1 Then
            mySysInfo.Devices(Device).Removable = "YES"
        End If

        ' Get the Device Swap flag
        If Buffer(GetDeviceMemberOffset(DupliDisk5.DeviceInfo.ZBackup) - 4) = 1 Then
            mySysInfo.Devices(Device).ZBackup = "YES"
            ' The system-wide swap flag is set when any device reports it, and this method never
            ' clears it.
            mySysInfo.SwapDevice = "YES"
        End If

    End Sub


    ''' <summary>
    ''' Reads a value under the Swap subkey of the application's registry key and formats it with
    ''' GetDateString. The "None" marker for a missing key or value is passed through unchanged.
    ''' </summary>
    Public Function GetLastImageDate(ByVal Type As String)
        Dim regvalue As String = GetEzBackupRegistryValue("Swap", Type)

        If regvalue = "None" Then
            Return regvalue
        End If

        Return GetDateString(regvalue)
    End Function
    ''' <summary>
    ''' Reads a value from a subkey of the application's registry key. A missing subkey or value
    ''' gives the text "None".
    ''' </summary>
    Public Function GetEzBackupRegistryValue(ByVal SubKey As String, ByVal value As String) As String
        Dim subkey2 As Microsoft.Win32.RegistryKey
        Dim swapKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        subkey2 = Microsoft.Win32.Registry.LocalMachine
        ' The key is opened writable, which needs write access. A missing base key leaves swapKey
        ' Nothing, and the next call throws to the caller.
        swapKey = swapKey.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", True)

        subkey2 = swapKey.OpenSubKey(SubKey)
        If subkey2 Is Nothing Then
            swapKey.Close()
            Return "None"
        End If

        Dim results As String = subkey2.GetValue(value)

        If results Is Nothing Then results = "None"
        subkey2.Close()
        swapKey.Close()
        Return results
    End Function

    ''' <summary>
    ''' Parses the stored "yyyy-MM-dd HH-mm-ss" text with current-culture rules and returns the
    ''' month-day pattern, the year and the short time. Text that does not parse is returned as it
    ''' is.
    ''' </summary>
    Public Function GetDateString(ByVal ImageDate As String) As String
        Dim d As System.DateTime

        Try
            d = System.DateTime.ParseExact(ImageDate, "yyyy-MM-dd HH-mm-ss", Nothing)
        Catch ex As Exception
            Return ImageDate
        End Try

        Return d.ToString("M") & d.ToString(", yyyy ") & d.ToShortTimeString

    End Function

    ''' <summary>
    ''' Returns a named value under a Swap subkey of the application key, or an empty string when
    ''' that subkey is missing; a missing value gives Nothing.
    ''' </summary>
    Public Function GetDriveInfo(ByVal SubKey As String, ByVal Name As String) As String
        Dim regSubkey As Microsoft.Win32.RegistryKey
        Dim regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim regswap As String = "Software\SOLROTIA\EzBackup 5.0\Swap"

        regSubkey = Microsoft.Win32.Registry.LocalMachine
        Dim regValue As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        regkey = regkey.OpenSubKey(regswap & "\" & SubKey, False)
        If regkey Is Nothing Then
            Return ""
        End If
        GetDriveInfo = regkey.GetValue(Name)
        regkey.Close()
    End Function

    Public Function GetDeviceRegistryValue_(ByVal Device As String, ByVal Name As String)
        Return ""
    End Function

    ''' <summary>
    ''' Turns a bus type byte into display text with a leading space, so it can be appended straight
    ''' to product IDs. A value of 0, or any code above 8, gives an empty string.
    ''' </summary>
    Public Shared Function FillInMyBusType(ByVal BusType As Byte) As String
        Dim Bus As String = ""

        Select Case BusType
            Case 0 ' BusTypeUnknown
                Bus = ""
            Case 1 ' BusTypeScsi
                Bus = " SCSI"
            Case 2 ' BusTypeAtapi
                Bus = " ATAPI"
            Case 3 ' BusTypeAta
                Bus = " ATA"
            Case 4 ' BusType1394
                Bus = " IEEE 1394"
            Case 5 ' BusTypeSsa
                Bus = " SSA"
            Case 6 ' BusTypeFibre
                Bus = " FIBRE"
            Case 7 ' BusTypeUsb
                Bus = " USB"
            Case 8 ' BusTypeRAID
                Bus = " RAID"
            Case Else
        End Select
        Return Bus
    End Function

    ''' <summary>
    ''' Chooses the probe protocol byte from the display bus name. Names are matched with their
    ''' leading space, and every name other than ATAPI and USB maps to 1.
    ''' </summary>
    Public Shared Function GetProtocolTypeInHex(ByVal BusType As String) As Byte

        Select Case BusType
            Case " ATAPI" ' BusTypeAtapi
                Return 0
            Case " ATA" ' BusTypeAta
                Return 1
            Case " USB" ' BusTypeUsb
                Return 2

            Case Else
                Return 1
        End Select

    End Function
    ''' <summary>
    ''' Inverse of FillInMyBusType: " USB" gives 7, and an unknown name falls through and returns 0.
    ''' </summary>
    Public Shared Function GetBusTypeInHex(ByVal BusType As String) As Byte

        Select Case BusType
            Case " SCSI" ' BusTypeScsi
                Return 1
            Case " ATAPI" ' BusTypeAtapi
                Return 2
            Case " ATA" ' BusTypeAta
                Return 3
            Case " IEEE 1394" ' BusType1394
                Return 4
            Case " SSA" ' BusTypeSsa
                Return 5
            Case " FIBRE" ' BusTypeFibre
                Return 6
            Case " USB" ' BusTypeUsb
                Return 7
            Case " RAID" ' BusTypeRAID
                Return 8
            Case Else
        End Select

    End Function

    ''' <summary>
    ''' Asks Windows for the volume GUID path of a mount point. A zero result returns a fixed,
    ''' space-padded "none" text instead of an empty string.
    ''' </summary>
    Public Shared Function GetVolumeUniqueName(ByVal vol As String) As String
        Dim MAX_VOLUME_NAMES As Integer = 261
        Dim vollen As Integer
        Dim retBuffer As New System.Text.StringBuilder(MAX_VOLUME_NAMES)

        vollen = GetVolumeNameForVolumeMountPoint(vol, retBuffer, MAX_VOLUME_NAMES)
        If vollen = 0 Then
            Return "none                                   "
        End If
        Return retBuffer.ToString

    End Function

    ''' <summary>
    ''' Returns the enum member name of the partition type, or its number as text when the value has
    ''' no name.
    ''' </summary>
    Public Shared Function GetPartitionType(ByVal Device As Byte, ByVal Partition As Byte) As String
        Dim DefinedPType As PartitionType
        Get_PartitionType(Device, Partition, DefinedPType)
        Return DefinedPType.ToString
    End Function
    Public Shared Function GetPartitionType_A(ByVal Buffer() As Byte, ByVal Partition As Byte) As String
        Dim FieldOffset As Integer
        Dim DefinedPType As PartitionType
        ' Partition slots are consecutive detail members starting at member 15, so partition 2
        ' uses member 17.
        FieldOffset = GetDeviceDetailMemberOffset(15 + Partition)
        DefinedPType = Buffer(FieldOffset)
        Return DefinedPType.ToString
    End Function

    ''' <summary>
    ''' Looks up the disk's PNP ID through WMI and reads UserRemovalPolicy from its Classpnp
    ''' registry key. A missing key or any exception gives QuickRemoval, and no WMI row gives None.
    ''' A missing value converts to the enum's zero value.
    ''' </summary>
    Public Shared Function GetDriveRemovalPolicy(ByVal DriveIndex As Byte) As Enums.OptimizeDriveFor
        Dim tempKeyName As String = ""
        Dim PathForKey As String = ""
        Dim SubKey As String = ""
        Dim key As Microsoft.Win32.RegistryKey
        Dim subKey2 As Microsoft.Win32.RegistryKey
        Dim Result As Enums.OptimizeDriveFor = Enums.OptimizeDriveFor.None
        key = Microsoft.Win32.Registry.LocalMachine
        subKey2 = Microsoft.Win32.Registry.LocalMachine

        Try
            Dim mos As New Management.ManagementObjectSearcher("SELECT PNPDeviceID FROM Win32_DiskDrive WHERE Index=" & DriveIndex)

            For Each moj As Management.ManagementBaseObject In mos.Get
                tempKeyName = moj.Item("PNPDeviceID").ToString
                If tempKeyName = "" Then
                    ' Exit Function returns the function's own default, the enum's zero value, not
                    ' Result.
                    Exit Function
                End If
                SubKey = "SYSTEM\CurrentControlSet\Enum\" & tempKeyName & "\Device Parameters\Classpnp"

                subKey2 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SubKey, False)
                If subKey2 Is Nothing Then
                    Return Enums.OptimizeDriveFor.QuickRemoval
                End If
                Result = subKey2.GetValue("UserRemovalPolicy")
                subKey2.Close()

            Next
        Catch ex As Exception
            Result = Enums.OptimizeDriveFor.QuickRemoval
        End Try

        Return Result

    End Function


    ''' <summary>
    ''' Symbolic name of the first listed disk, or an empty string when the list is empty or
    ''' missing.
    ''' </summary>
    Public Shared Function GetFirstDevicePath() As String
        Try
            If SystemDisks.Count > 0 Then
                Return SystemDisks.Item(0).SymbolicName
            End If
        Catch ex As Exception
            Return ""
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Runs "net use", waits for it to finish, then reads its output line by line. For each line
    ''' whose status word is Unavailable, it asks GetNetUsePath for the remote path and reconnects
    ''' the letter with StartNetDrive. Errors are swallowed.
    ''' </summary>
    Public Shared Sub ConnectAllNetUseDrives()
        Dim DosProcess As Process = New Process

        DosProcess.StartInfo.Arguments = String.Format("use")
        DosProcess.StartInfo.FileName = "net.exe"
        DosProcess.StartInfo.UseShellExecute = False
        DosProcess.StartInfo.Verb = "runas"
        DosProcess.StartInfo.CreateNoWindow = True
        DosProcess.StartInfo.RedirectStandardInput = False
        DosProcess.StartInfo.RedirectStandardOutput = True
        DosProcess.StartInfo.WorkingDirectory = AppPath
        DosProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Dim TmpStr As String
        Dim NetArray() As String
        Dim Netname As String
        Try
            DosProcess.Start()
            DosProcess.WaitForExit()

            While DosProcess.StandardOutput.Peek <> -1
                TmpStr = DosProcess.StandardOutput.ReadLine()
                If TmpStr.Contains(":") Then
                    ' Splitting on single spaces keeps empty tokens, so "Unavailable  Z:  ..."
                    ' gives "Unavailable", "", "Z:"; that is why the letter is read from index 2.
                    ' The index depends on exactly two spaces following the status word.
                    NetArray = TmpStr.Split(New Char() {" "c})

                    If NetArray(0).ToLower = "unavailable" Then
                        Netname = GetNetUsePath(NetArray(2))
                        If Netname <> "" Then
                            StartNetDrive(NetArray(2), Netname)
                        End If
                    End If
                End If
            End While

            DosProcess.Close()
            DosProcess.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the remote path of a mapped letter, wrapped in double quotes. It runs "net use X:"
    ''' and takes the text from the first "\\" on the line containing "remote name" in any case.
    ''' Invalid input, or no such line, gives an empty string.
    ''' </summary>
    Public Shared Function GetNetUsePath(ByVal Vol As String) As String
        Dim DosProcess As Process = New Process

        DosProcess.StartInfo.Arguments = String.Format("use {0}", Vol)
        DosProcess.StartInfo.FileName = "net.exe"
        DosProcess.StartInfo.UseShellExecute = False
        DosProcess.StartInfo.Verb = "runas"
        DosProcess.StartInfo.CreateNoWindow = True
        DosProcess.StartInfo.RedirectStandardInput = False
        DosProcess.StartInfo.RedirectStandardOutput = True
        DosProcess.StartInfo.WorkingDirectory = AppPath
        DosProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Dim Netname As String
        Dim TmpStr As String

        GetNetUsePath = ""
        ' Only a single letter followed by a colon is accepted; anything else returns an empty
        ' string before net.exe is started.
        If Vol Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(Vol, "\A[A-Za-z]:\z") Then
            Exit Function
        End If
        Try
            DosProcess.Start()
            DosProcess.WaitForExit()

            While DosProcess.StandardOutput.Peek <> -1
                TmpStr = DosProcess.StandardOutput.ReadLine()
                If TmpStr.ToLower.Contains("remote name") Then
                    ' A matching line without "\\" makes IndexOf return -1, so Substring throws
                    ' and the empty result stands.
                    Netname = TmpStr.Substring(TmpStr.IndexOf("\\"), TmpStr.Length - TmpStr.IndexOf("\\"))
                    GetNetUsePath = """" & Netname & """"
                    Exit While
                End If
            End While

            DosProcess.Close()
            DosProcess.Dispose()

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Maps a letter to a path by running "net use X: path". The letter must be one letter plus a
    ''' colon. The path has its surrounding quotes trimmed, is rejected if a quote remains inside,
    ''' and is wrapped in one pair of quotes, so a path already quoted by GetNetUsePath is not
    ''' quoted twice.
    ''' </summary>
    Public Shared Sub StartNetDrive(ByVal Vol As String, ByVal path As String)
        If Vol Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(Vol, "\A[A-Za-z]:\z") Then
            Exit Sub
        End If
        If path IsNot Nothing Then
            If path.Trim(""""c).Contains("""") Then
                Exit Sub
            End If
            path = """" & path.Trim(""""c) & """"
        End If

        Dim DosProcess As Process = New Process

        ' A Nothing path leaves the second placeholder empty, so the arguments are "use X: " with
        ' no path.
        DosProcess.StartInfo.Arguments = String.Format("use {0} {1}", Vol, path)
        DosProcess.StartInfo.FileName = "net.exe"
        DosProcess.StartInfo.UseShellExecute = False
        DosProcess.StartInfo.Verb = "runas"
        DosProcess.StartInfo.CreateNoWindow = True
        DosProcess.StartInfo.RedirectStandardInput = False
        DosProcess.StartInfo.RedirectStandardOutput = True
        DosProcess.StartInfo.WorkingDirectory = AppPath
        DosProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

        Try
            DosProcess.Start()
            DosProcess.WaitForExit()

            DosProcess.Close()
            DosProcess.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Acts only when the OS version is 5.2; on other versions it returns without changes. It
    ''' writes UserRemovalPolicy as a DWORD under the disk's Classpnp key, creating the key if
    ''' needed, then calls SetRemovalPolicy with the symbolic name. A failure on one WMI row is
    ''' logged, and the next row is tried.
    ''' </summary>
    Public Shared Sub SetDriveRemovalPolicy(ByVal disk As DiskDrive, ByVal removalPolicy As Enums.OptimizeDriveFor)
        Dim Key As Microsoft.Win32.RegistryKey
        Dim SubKey As String
        Dim tempKeyName As String

        If windowsVersion.Major = 5 Then
            If windowsVersion.Minor <> 2 Then
                Exit Sub
            End If

            tempKeyName = ""
            SubKey = ""
            Key = Microsoft.Win32.Registry.LocalMachine

            Dim mos As New Management.ManagementObjectSearcher("SELECT PNPDeviceID FROM Win32_DiskDrive WHERE Index=" & disk.DiskIndex)
            For Each moj As Management.ManagementBaseObject In mos.Get
                Try

                    tempKeyName = moj.Item("PNPDeviceID").ToString
                    If tempKeyName = "" Then
                        Exit Sub
                    End If

                    SubKey = "SYSTEM\CurrentControlSet\Enum\" & tempKeyName & "\Device Parameters\Classpnp"
                    Key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(SubKey)
                    Key.SetValue("UserRemovalPolicy", removalPolicy, Microsoft.Win32.RegistryValueKind.DWord)
                    Key.Close()
                    SetRemovalPolicy(disk.SymbolicName, removalPolicy)
                    Exit Sub
                Catch ex As Exception
                    WriteToLog("SetDriveRemovalPolicy -> " & ex.Message)
                End Try

            Next
        End If

    End Sub

    ''' <summary>
    ''' Builds disk objects for the ports of one adapter device described by mysysinfo, rather than
    ''' from Windows. Channel ports come first: placeholders for invalid channels and filled disks
    ''' for valid ones. Valid backup-port and USB-port devices follow. DiskIndex comes from the
    ''' ReputeCount counter, and each disk records its device, adapter, channel and port in
    ''' m_ElteRaInfo.
    ''' </summary>
    Public Shared Function BuildDiskDrives(ByVal mysysinfo As DupliDisk5.SystemInfo, ByVal Device As Byte, ByVal SysdrivesList() As DiskDrive) As DiskDrive()
        Dim SystemDrives As New ArrayList
        Dim SystemDisk As New DiskDrive
        Dim IdeChannel As Integer = 0
        Dim AtaPort As Integer = 0
        Dim TotalDevices As Integer
        Dim SizeAllocate As ULong
        Dim ScanForDd5Port As Integer = 0
        Dim ReputeCount As Integer = 0
        Dim Buffer(260) As Byte
        Dim TotalElements As Integer
        Dim SizeOfMyPointer As Long
        Dim i As Integer
        '-----------------------------------------------
        ' Get the first valic System Drive In mySysinfo
        '-----------------------------------------------

        TotalDevices = GetStorageDevicesGuids(Buffer(0), SizeOfMyPointer, 0, SizeAllocate)
        ReDim Buffer(SizeAllocate)
        TotalElements = GetStorageDevicesGuids(Buffer(0), SizeOfMyPointer, SizeAllocate, SizeAllocate)

        ' The adapter index IdeChannel stays 0, so every channel is taken from the first adapter
        ' entry.
        For i = 0 To mysysinfo.Devices(Device).DupliInfo.RaidArray.NumberOfChannels - 1
            AtaPort = i
            For j As Integer = 0 To mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).numberOfPorts - 1

                '----------------------------------------------------
                ' Always Add Physical Device
                '----------------------------------------------------
                SystemDisk = New DiskDrive
                ScanForDd5Port = j


                ' An invalid channel still yields one placeholder disk per port, marked "Not
                ' Connected....." with the port flags copied.
                If Not mysysinfo.Devices(Device).DupliInfo.RaidArray.Channels(i).Valid Then
                    SystemDisk.m_ActiveForReads = mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).Ports(ScanForDd5Port).ActiveForRead
                    SystemDisk.m_PortIndex = mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).Ports(ScanForDd5Port).channelIndex
                    SystemDisk.m_Removable = mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).Ports(ScanForDd5Port).IsRemovable

                    SystemDisk.m_ModelNumber = "Not Connected....."
                    SystemDisk.m_SerialNumber = ""
                    SystemDisk.m_Virtual = False
                    SystemDisk.m_ProductID = ""
                    SystemDisk.m_IsSystemDisk = False

                    SystemDrives.Add(SystemDisk)
                Else
                    Application.DoEvents()
                    ' The product category and line are read from Devices(0), whatever Device is.
                    Select Case mysysinfo.Devices(0).DupliInfo.Configuration.ProductCategory

                        Case DupliDisk5.ProductCategories.Redundency_Devices
                            Select Case mysysinfo.Devices(0).DupliInfo.Configuration.ProductLine
                                Case DupliDisk5.Reduendency_ProductsLine.Raid0

                                Case DupliDisk5.Reduendency_ProductsLine.Raid1
                                    ' In RAID 1, ports whose UsedInRaid byte is not &HA5 are
                                    ' skipped; Continue For moves on to the next port of the inner
                                    ' loop.
                                    If mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).Ports(j).UsedInRaid <> &HA5 Then
                                        Continue For
                                    End If

                                    SystemDisk.m_ActiveForReads = mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).Ports(j).ActiveForRead
                                    SystemDisk.m_PortIndex = mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).Ports(j).channelIndex
                                    SystemDisk.m_Removable = mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).Ports(j).IsRemovable

                            End Select
                        Case DupliDisk5.ProductCategories.Duplication_Devices

                        Case DupliDisk5.ProductCategories.Feronsic_Devices

                        Case DupliDisk5.ProductCategories.EzBoot_Devices

                        Case DupliDisk5.ProductCategories.JBOD_Devices

                        Case DupliDisk5.ProductCategories.Big_Volume_Device

                        Case DupliDisk5.ProductCategories.EzBackup24_7_Device

                        Case DupliDisk5.ProductCategories.EzSolution_Device

                        Case DupliDisk5.ProductCategories.USB_Reader_Device

                    End Select

                    ' Vendor, product and revision text fill ModelNumber, SerialNumber and
                    ' ProductID respectively, and the interface is always shown as ATA.
                    SystemDisk.Valid = mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).Ports(j).valid
                    SystemDisk.m_ModelNumber = mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).Ports(j).vendor
                    SystemDisk.m_SerialNumber = mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).Ports(j).product
                    SystemDisk.m_Virtual = False
                    SystemDisk.m_ProductID = mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).Ports(j).revision
                    SystemDisk.m_IsSystemDisk = False

                    SystemDisk.m_BytePerSector = mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).Ports(j).BytesPerSector
                    SystemDisk.m_InterfaceType = FillInMyBusType(3)
                    Select Case mysysinfo.Devices(0).DupliInfo.Configuration.ProductCategory

                        Case DupliDisk5.ProductCategories.Redundency_Devices
                            Select Case mysysinfo.Devices(0).DupliInfo.Configuration.ProductLine
                                Case DupliDisk5.Reduendency_ProductsLine.Raid0

                                Case DupliDisk5.Reduendency_ProductsLine.Raid1
                                    ' Default name, replaced by the first system drive whose name
                                    ' contains the channel's device text or the raid marker.
                                    SystemDisk.m_SymbolicName = "DupliDisk-5(Raid-1)"
                                    For Each sysdrive As DiskDrive In SysdrivesList
                                        ' For channel 2 the text searched is "dupli-5_device-2".
                                        ' The first match supplies the name, layout, partition
                                        ' count, letters and first letter.
                                        If sysdrive.SymbolicName.ToLower.Contains(String.Format("dupli-5_device-{0}", i)) OrElse sysdrive.SymbolicName.ToLower.Contains("ezraid") Then
                                            SystemDisk.m_Removed = False
                                            ' A zero capacity on the matched system drive marks
                                            ' this port's disk as removed.
                                            If sysdrive.Capacity = 0 Then
                                                SystemDisk.m_Removed = True
                                            End If
                                            SystemDisk.m_SymbolicName = sysdrive.SymbolicName
                                            SystemDisk.m_DeviceLayout = sysdrive.DeviceLayOut
                                            SystemDisk.m_DriveLetters.Clear()
                                            SystemDisk.m_VolumeSerialNumber.Clear()
                                            SystemDisk.m_TotalValidPartitions = sysdrive.TotalValidPartitions
                                            For ypo As Integer = 1 To SystemDisk.m_DeviceLayout.m_Units
                                                ' Only units whose SystemID is not the unallocated
                                                ' text contribute a letter and a volume serial
                                                ' number.
                                                If SystemDisk.m_DeviceLayout.m_UnitInfo(ypo - 1).m_SystemID <> "Unallocated " Then
                                                    SystemDisk.m_DriveLetters.Add(SystemDisk.m_DeviceLayout.m_UnitInfo(ypo - 1).m_DriveLetter)
                                                    SystemDisk.m_VolumeSerialNumber.Add(SystemDisk.m_DeviceLayout.m_UnitInfo(ypo - 1).m_SerialNumber)
                                                End If
                                            Next
                                            SystemDisk.m_FirstDriveLetter = sysdrive.FirstDriveLetter
                                            Exit For
                                        End If
                                    Next

                            End Select

                        Case DupliDisk5.ProductCategories.Duplication_Devices
                            ' Only the first disk added can become the source, and only when its
                            ' port is designated as source. Every other port is a target and
                            ' advances ReputeCount.
                            If mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).Ports(j).port_designation = DupliDisk5.PortDesignation.Source_Device AndAlso SystemDrives.Count = 0 Then
                                SystemDisk.m_IsSystemDisk = True
                                SystemDisk.m_PortId = "Source"
                            Else
                                SystemDisk.m_PortId = "Target"
                                ReputeCount += 1
                            End If
                            SystemDisk.m_SymbolicName = "ElteRa4P"

                        Case DupliDisk5.ProductCategories.Feronsic_Devices

                        Case DupliDisk5.ProductCategories.EzBoot_Devices

                        Case DupliDisk5.ProductCategories.JBOD_Devices

                        Case DupliDisk5.ProductCategories.Big_Volume_Device

                        Case DupliDisk5.ProductCategories.EzBackup24_7_Device

                        Case DupliDisk5.ProductCategories.EzSolution_Device

                        Case DupliDisk5.ProductCategories.USB_Reader_Device

                    End Select


                    ' ReputeCount is advanced only by the target branch above, so the source and
                    ' the disks of other categories get 0 and targets get 1, 2 and so on.
                    ' Placeholders for invalid channels keep the default -1.
                    SystemDisk.m_DiskIndex = ReputeCount
                    SystemDisk.m_EzTouchId = Enums.EzTouchIndetification.None
                    SystemDisk.m_Image = mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).Ports(j).Image

                    ' The address recorded here identifies the port for later commands such as
                    ' ReadDeviceDescriptorInfo.
                    Dim AdapterInfo As New DataTypes.ElteRaAdapterInfo
                    '------------
                    ' Get the basic macinery info
                    '------------
                    AdapterInfo.Device = Device
                    AdapterInfo.Adapter = CByte(IdeChannel)
                    AdapterInfo.Channel = CByte(AtaPort)
                    AdapterInfo.Port = CByte(j)
                    SystemDisk.m_ElteRaInfo = AdapterInfo

                    Dim DescriptorBuffer(1024) As Byte

                    ' The descriptor is fetched for every valid port but is used only when no
                    ' layout was taken from a matching system drive.
                    ReadDeviceDescriptorInfo(Device, CByte(IdeChannel), CByte(AtaPort), CByte(j), DescriptorBuffer)

                    If SystemDisk.m_DeviceLayout Is Nothing Then
                        SystemDisk.m_DeviceLayout = SOLROTIA.DataType.DeviceLayOut.GetElteRaDeviceLayOut_A(DescriptorBuffer(0), SystemDisk)
                    End If

                    SystemDisk.m_Type = "Physical"
                    ' Capacity in bytes from the port's LBA count at 512 bytes each.
                    SystemDisk.m_Capacity = mysysinfo.Devices(Device).DupliInfo.AdaptersInfo(IdeChannel).channels(AtaPort).Ports(j).lba * 512

                    SystemDrives.Add(SystemDisk)
                    Application.DoEvents()
                End If
            Next

        Next

        Try
            ' Backup-port devices: only valid ports are added, with the interface shown as ATA and
            ' adapter 5, channel 0 recorded as their address.
            For i = 0 To mysysinfo.Devices(Device).DupliInfo.BackupDevicesInfo.TotalDevices - 1
                If mysysinfo.Devices(Device).DupliInfo.BackupDevicesInfo.Ports(i).valid Then
                    Application.DoEvents()
                    SystemDisk = New DiskDrive
                    SystemDisk.Valid = mysysinfo.Devices(Device).DupliInfo.BackupDevicesInfo.Ports(i).valid
                    SystemDisk.m_ModelNumber = mysysinfo.Devices(Device).DupliInfo.BackupDevicesInfo.Ports(i).vendor
                    SystemDisk.m_SerialNumber = mysysinfo.Devices(Device).DupliInfo.BackupDevicesInfo.Ports(i).product
                    SystemDisk.m_Virtual = False
                    SystemDisk.m_ProductID = mysysinfo.Devices(Device).DupliInfo.BackupDevicesInfo.Ports(i).revision
                    SystemDisk.m_IsSystemDisk = False
                    SystemDisk.m_InterfaceType = FillInMyBusType(3)
                    ' BackupPort 0 labels these ports "Backup"; any other value labels them
                    ' "Extera Drive".
                    Select Case mysysinfo.Devices(Device).DupliInfo.Configuration.Backup.BackupPort
                        Case 0
                            SystemDisk.m_PortId = "Backup"
                        Case Else
                            SystemDisk.m_PortId = "Extera Drive"
                    End Select
                    ReputeCount += 1
                    ' The counter continues from the channel ports, so indexes keep rising across
                    ' all three groups.
                    SystemDisk.m_DiskIndex = ReputeCount
                    SystemDisk.m_EzTouchId = Enums.EzTouchIndetification.None
                    SystemDisk.m_SymbolicName = "dd5_sata_device"
                    SystemDisk.m_Image = mysysinfo.Devices(Device).DupliInfo.BackupDevicesInfo.Ports(i).Image
                    Dim AdapterInfo As New DataTypes.ElteRaAdapterInfo
                    AdapterInfo.Device = Device
                    AdapterInfo.Adapter = 5
                    AdapterInfo.Channel = 0
                    AdapterInfo.Port = CByte(i)
                    SystemDisk.m_ElteRaInfo = AdapterInfo
                    Dim DescriptorBuffer(1024) As Byte
                    SystemDisk.m_Type = "Physical"
                    SystemDisk.m_Capacity = mysysinfo.Devices(Device).DupliInfo.BackupDevicesInfo.Ports(i).lba * 512
                    SystemDrives.Add(SystemDisk)
                End If
            Next
        Catch ex As Exception
            MsgBox("BuildDiskDrives: " & ex.Message)
        End Try


        ' USB-port devices follow the same pattern but outside any Try, so an exception here
        ' propagates to the caller.
        For i = 0 To mysysinfo.Devices(Device).DupliInfo.USBDevicesInfo.TotalDevices - 1
            If mysysinfo.Devices(Device).DupliInfo.USBDevicesInfo.Ports(i).valid Then
                Application.DoEvents()
                SystemDisk = New DiskDrive
                SystemDisk.Valid = mysysinfo.Devices(Device).DupliInfo.USBDevicesInfo.Ports(i).valid
                SystemDisk.m_ModelNumber = mysysinfo.Devices(Device).DupliInfo.USBDevicesInfo.Ports(i).vendor
                SystemDisk.m_SerialNumber = mysysinfo.Devices(Device).DupliInfo.USBDevicesInfo.Ports(i).product
                SystemDisk.m_Virtual = False
                SystemDisk.m_ProductID = mysysinfo.Devices(Device).DupliInfo.USBDevicesInfo.Ports(i).revision
                SystemDisk.m_IsSystemDisk = False
                SystemDisk.m_InterfaceType = FillInMyBusType(7)
                ' With BackupPort 0 these ports are labelled "Diagnostic", otherwise "Backup", the
                ' reverse of the pairing used for the backup ports.
                Select Case mysysinfo.Devices(Device).DupliInfo.Configuration.Backup.BackupPort
                    Case 0
                        SystemDisk.m_PortId = "Diagnostic"
                    Case Else
                        SystemDisk.m_PortId = "Backup"
                End Select

                ReputeCount += 1
                SystemDisk.m_DiskIndex = ReputeCount
                SystemDisk.m_EzTouchId = Enums.EzTouchIndetification.None
                SystemDisk.m_SymbolicName = "dd5_usb_device"
                SystemDisk.m_Image = mysysinfo.Devices(Device).DupliInfo.USBDevicesInfo.Ports(i).Image
                Dim AdapterInfo As New DataTypes.ElteRaAdapterInfo
                AdapterInfo.Device = Device
                AdapterInfo.Adapter = 5
                AdapterInfo.Channel = 0
                AdapterInfo.Port = CByte(i)
                SystemDisk.m_ElteRaInfo = AdapterInfo
                Dim DescriptorBuffer(1024) As Byte
                SystemDisk.m_Type = "Physical"
                SystemDisk.m_Capacity = mysysinfo.Devices(Device).DupliInfo.USBDevicesInfo.Ports(i).lba * 512
                SystemDrives.Add(SystemDisk)
            End If
        Next

        ' SystemDisk always holds a DiskDrive here, so its type supplies the array element type
        ' even when no disk was added.
        Return SystemDrives.ToArray(SystemDisk.GetType)
    End Function


    ''' <summary>
    ''' Sends a get-descriptor command for one adapter, channel and port, and lets SendDD5Command
    ''' fill Buffer from element 0. Returns 0 on success and -1 for any other result.
    ''' </summary>
    Public Shared Function ReadDeviceDescriptorInfo(ByVal Device As Byte, ByVal Adapter As Byte, ByVal Channel As Byte, ByVal Potr As Byte, ByRef Buffer() As Byte)
        Dim EzCommand As New DupliDisk5.DD5Command
        ' Seventeen command bytes: the first nine carry the address, volume, device index,
        ' command, subcommand, application and protocol, and the rest stay zero.
        Dim CmdArrat(16) As Byte
        EzCommand.Adapter = Adapter
        EzCommand.Channel = Channel
        EzCommand.Port = Potr
        EzCommand.CommandCode = DupliDisk5.EzCodes.DD5CommandCode.Set_Serial_Port
        EzCommand.SubCommandCode = DupliDisk5.EzCodes.DD5SetSerialPortSubCommand.Get_Descriptor_Info
        EzCommand.Protocol = DupliDisk5.DD4ProtocolTransfer.Serial_Port
        CmdArrat(0) = EzCommand.Adapter
        CmdArrat(1) = EzCommand.Channel
        CmdArrat(2) = EzCommand.Port
        CmdArrat(3) = EzCommand.Volume
        CmdArrat(4) = EzCommand.DeviceIndex
        CmdArrat(5) = EzCommand.CommandCode
        CmdArrat(6) = EzCommand.SubCommandCode
        CmdArrat(7) = EzCommand.Aplication
        CmdArrat(8) = EzCommand.Protocol

        Dim EzInfo As New DupliDisk5
        Dim EzRes As Integer = EzInfo.SendDD5Command(CmdArrat, Buffer(0), 0, 0)
        If EzRes <> 0 Then Return -1
        Return EzRes
    End Function

    ''' <summary>
    ''' Checks a status buffer in order: a four-character ASCII header, a two-byte count field equal
    ''' to &amp;H125, the byte &amp;H5A at the Constant_A5 offset, and an echo of the given command
    ''' and subcommand. The first failed check sets status and returns False; passing every check
    ''' sets Success.
    ''' </summary>
    Public Shared Function IsStatusBuferValid(ByVal Command As Byte, ByVal SubCommand As Byte, ByVal Buffer() As Byte, ByRef status As Integer) As Boolean
        If Not Buffer(0) = Asc("A") Or Not Buffer(1) = Asc("R") Or Not Buffer(2) = Asc("C") Or Not Buffer(3) = Asc("O") Then
            status = DupliDisk5.SendDD5CommandStatus.InavlidChecksum
            Return False
        End If
        Dim NumberOfBuffer As Integer
        Dim offset As Integer = DupliDisk5.GetUtiltyBufferMemberOffset(DupliDisk5.UtilityMemberInfo.CheckSum1)
        ' Low byte first, so bytes &H25 then &H01 give &H125.
        NumberOfBuffer = Buffer(offset) + Buffer(offset + 1) * 256

        If NumberOfBuffer <> &H125 Then
            status = DupliDisk5.SendDD5CommandStatus.InavlidChecksum
            Return False
        End If
        offset = DupliDisk5.GetUtiltyBufferMemberOffset(DupliDisk5.UtilityMemberInfo.Constant_A5)

        If Buffer(offset) <> &H5A Then
            status = DupliDisk5.SendDD5CommandStatus.InavlidConstant_5A
            Return False
        End If

        offset = DupliDisk5.GetUtiltyBufferMemberOffset(DupliDisk5.UtilityMemberInfo.LastCommand)
        ' Both the command byte and the subcommand byte after it must match.
        If Buffer(offset) <> Command Or Buffer(offset + 1) <> SubCommand Then
            status = DupliDisk5.SendDD5CommandStatus.InalidLastCommand
            Return False
        End If

        status = DupliDisk5.SendDD5CommandStatus.Success
        Return True

    End Function

    Public Shared Sub SendDD5ResetSerialPortCommand()

    End Sub


    ''' <summary>
    ''' Names run in the order of the fields, valued from 0 (DiskIndex) to 45
    ''' (TotalValidPartitions). Several fields, such as the sector and cylinder values, have no
    ''' member, so a value is not a field position.
    ''' </summary>
    Enum DiskDrive_Enum
        DiskIndex = 0
        EzImageIndex
        ModelNumber
        VendorModelNumber
        SerialNumber
        InterfaceType
        Capacity
        IsBootable
        IsSystemDisk
        Volume
        FirstDriveLetter
        DriveLetters
        VolumeSerialNumber
        VolumeName
        Partitions
        IsFixedDisk
        MediaIsLoaded
        IncrementalVolume_SerialNumber
        Removed
        Sig
        Virtual
        Type
        ProductID
        VendorID
        DiskID
        EzTouchId
        EzTouchPressed
        NoTargetAvalible
        RemovalPolicy
        OriginalPolicy
        BusType
        AdjustedVendorId
        DeviceLayOut
        Guid
        SymbolicName
        PortId
        TotalPartitions
        DiskSignature
        DD4Device
        Rotation
        DD4DeviceInformation
        RotartionDrives
        DeviceInstanceId
        Vid
        Pid
        TotalValidPartitions
    End Enum

End Class
