' Discovers and describes storage disks: each DiskDrive holds the identity, capacity, volume,
' partition, signature and rotation data of one physical disk or mapped network drive, while
' shared methods build and maintain the process-wide GlobalModeul.SystemDisks list. GetDiskDrives
' returns that list as it stands, or rescans it: helper calls return device names, AddDiskDrive
' parses each device's detail buffer through GenerateNewDisk and probes it with IsThatDD4Device
' and LoadDrivesRotation, and mapped network drives are added after unavailable ones are
' reconnected through net.exe. Registry and WMI lookups keyed by the disk index then refine
' product names, vendor and product IDs and removal policy, and AdjustedVendorId marks disks
' already refined so later calls skip them. AddVolume, RemoveVolume and RemoveDiskDrive keep the
' list current when volumes or devices change, and SetStorageDevicesStuctures fills the separate
' GlobalModeul.mySysInfo.Devices table from GlobalModeul.Buffer.
Imports Microsoft.Win32
Imports System.Management

Imports System.Xml
Imports SOLROTIA.DataTypes
Imports SOLROTIA.Classes
Imports Scripting
Imports SOLROTIA.Enums

''' <summary>
''' Marked Serializable so runtime serializers can include DiskDrive objects; serializing one
''' succeeds only if every field value it holds is itself serializable.
''' </summary>
<System.Serializable()> _
Public Class DiskDrive
    ''' <summary>
    ''' One member per public field, named after the field without its m_ prefix; the last few
    ''' fields added below have no member here.
    ''' </summary>
    Public Enum DiskDrive_Enum
        DiskIndex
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
        Sig 'EzBackupSignature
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
        DeviceLayout
        Guid
        SymbolicName
        PortId
        TotalPartitions
        DiskSignature
        DD4Device 'true if it's mivezo device,false if it's note!
        Rotation 'true ,only if it's dd4device to ratation is vallwd
        DD4DeviceInformation
        RotartionDrives
        deviceInstanceId
        vid
        pid
        TotalValidPartitions
    End Enum

    ''' <summary>
    ''' Operating system disk number taken from one byte of the detail buffer; -1 means no disk
    ''' number was set, which makes DeviceID return an empty string.
    ''' </summary>
    Public m_DiskIndex As Int32 = -1
    ''' <summary>
    ''' Position the disk had in GlobalModeul.SystemDisks when GenerateNewDisk built it, exposed
    ''' through the Index property, not the OS disk number.
    ''' </summary>
    Public m_EzImageIndex As Int32 = -1
    Public m_ModelNumber As String
    Public m_VendorModelNumber As String
    Public m_SerialNumber As String
    Public m_InterfaceType As String
    ''' <summary>
    ''' Size in bytes: AddDiskDrive stores block count times 512, while the network scans store the
    ''' drive's TotalSize.
    ''' </summary>
    Public m_Capacity As ULong
    Public m_IsBootable As Boolean
    Public m_IsSystemDisk As Boolean
    Public m_Volume As String
    Public m_FirstDriveLetter As String
    ''' <summary>
    ''' Holds root strings such as "E:\"; every element must be a String, or the array properties
    ''' below fall back to an empty array.
    ''' </summary>
    Public m_DriveLetters As New ArrayList
    Public m_VolumeSerialNumber As New ArrayList
    Public m_VolumeName As New ArrayList
    Public m_Partitions As New ArrayList
    Public m_IsFixedDisk As Boolean

    Public m_MediaIsLoaded As Boolean
    Public m_IncrementalVolume_SerialNumber As String
    Public m_Removed As Boolean = False
    ''' <summary>
    ''' Only assigned when a signature file is found on the first drive letter and reads back with
    ''' result 0; otherwise it keeps its default.
    ''' </summary>
    Public m_Sig As Signature.EzBackupSignature
    Public m_Virtual As Boolean = False
    Public m_Type As String
    Public m_ProductID As String
    Public m_VendorID As String
    Public m_DiskID As String
    Public m_EzTouchId As Enums.EzTouchIndetification
    Public m_EzTouchPressed As Boolean
    ''' <summary>
    ''' Fixed message returned by NoTarget; nothing in this class changes it.
    ''' </summary>
    Public m_NoTargetAvalible As String = "No backup brive is avalible"
    Public m_RemovalPolicy As Enums.OptimizeDriveFor
    Public m_OriginalPolicy As Enums.OptimizeDriveFor
    Public m_BusType As String
    Public m_AdjustedVendorId As Boolean = False
    Public m_DeviceLayout As DeviceLayOut
    Public m_Guid As String
    Public m_SymbolicName As String
    Public m_PortId As String
    ''' <summary>
    ''' A Byte, so a disk can report at most 255 partitions; GenerateNewDisk adds that many entries
    ''' to m_Partitions.
    ''' </summary>
    Public m_TotalPartitions As Byte
    Public m_DiskSignature As UInt32
    ''' <summary>
    ''' First set from one byte of the detail buffer in GenerateNewDisk, then set to True by
    ''' IsThatDD4Device when the probe call returns 0.
    ''' </summary>
    Public m_DD4Device As Boolean = False
    ''' <summary>
    ''' Set True only after IsThatDD4Device has read the full device block; LoadDrivesRotation loads
    ''' the rotation list only when it is True.
    ''' </summary>
    Public m_Rotation As Boolean = False
    Public m_DD4DeviceInformation As DataTypes.DD4Device
    ''' <summary>
    ''' WeekDay inside it stays unset until LoadDrivesRotation or RealodDriveRotationInfo assigns a
    ''' list, and the default DayDriveRotation property depends on that list.
    ''' </summary>
    Public m_RotartionDrives As DataTypes.RotartionDrive
    Public m_deviceInstanceId As String
    Public m_devicehardwareId As String
    Public m_vid As String
    Public m_pid As String
    Public m_TotalValidPartitions As Byte
    ''' <summary>
    ''' Both flags come from single buffer bytes, so any nonzero byte becomes True.
    ''' </summary>
    Public m_HPA As Boolean = False
    Public m_48BitLBASupport As Boolean
    ''' <summary>
    ''' Stored in bytes: GenerateNewDisk multiplies the total block count by 512.
    ''' </summary>
    Public m_MaxNativeAddress As ULong

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Builds a disk known only by number and one letter; the letter becomes both the first list
    ''' entry and m_FirstDriveLetter, and an empty Type leaves m_Type unset.
    ''' </summary>
    Public Sub New(ByVal diskIndex As Int32, ByVal driveLetter As String, Optional ByVal Type As String = "")
        m_DiskIndex = diskIndex
        m_DriveLetters.Add(driveLetter)
        m_FirstDriveLetter = m_DriveLetters(0)
        If Type <> "" Then
            m_Type = Type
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


    ''' <summary>
    ''' AddVolume matches the signature of a newly arrived volume against this value to find the
    ''' disk that owns it.
    ''' </summary>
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
            Return m_ModelNumber
        End Get
        Set(ByVal value As String)
            m_ModelNumber = value
        End Set
    End Property

    Public Property VendorModelNumber() As String
        Get
            Return m_VendorModelNumber
        End Get
        Set(ByVal value As String)
            m_VendorModelNumber = value
        End Set
    End Property
    Public Property Sig() As Signature.EzBackupSignature
        Get
            Return m_Sig
        End Get

        Set(ByVal value As Signature.EzBackupSignature)
            m_Sig = value
        End Set
    End Property


    Public Property IncrementalVolume_SerialNumber() As String
        Get
            Return m_IncrementalVolume_SerialNumber


        End Get
        Set(ByVal value As String)
            Me.m_IncrementalVolume_SerialNumber = value

        End Set
    End Property

    Public ReadOnly Property SerialNumber() As String
        Get
            Return m_SerialNumber
        End Get

    End Property

    Public ReadOnly Property DiskIndex() As Int32
        Get
            Return m_DiskIndex
        End Get
    End Property

    ''' <summary>
    ''' Returns the list position recorded at build time, not DiskIndex.
    ''' </summary>
    Public ReadOnly Property Index() As Int32
        Get
            Return m_EzImageIndex
        End Get
    End Property


    ''' <summary>
    ''' Builds the device path from the disk number, for example disk 2 gives "\\.\PHYSICALDISK2"; a
    ''' negative number gives "".
    ''' </summary>
    Public ReadOnly Property DeviceID() As String
        Get
            If m_DiskIndex >= 0 Then
                Return "\\.\PHYSICALDISK" & m_DiskIndex
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property InterfaceType() As String
        Get
            Return m_InterfaceType
        End Get
    End Property

    Public ReadOnly Property Capacity() As ULong
        Get
            Return m_Capacity
        End Get
    End Property

    ''' <summary>
    ''' The division yields a Double that is converted to Int64 with Visual Basic rounding, so
    ''' 1,572,864 bytes (1.5 MiB) gives 2.
    ''' </summary>
    Public ReadOnly Property Capacity_MB() As Int64
        Get
            Return m_Capacity / 1048576
        End Get
    End Property

    ''' <summary>
    ''' Uses decimal units through FormatCapacityAsString, unlike Capacity_MB, which divides by
    ''' 1,048,576.
    ''' </summary>
    Public ReadOnly Property Capacity_Str() As String
        Get
            Return FormatCapacityAsString(m_Capacity)
        End Get
    End Property


    Public ReadOnly Property MaxNativeAddress_Str() As String
        Get
            Return FormatCapacityAsString(m_MaxNativeAddress)
        End Get
    End Property

    Public ReadOnly Property IsBootable() As Boolean
        Get
            Return m_IsBootable
        End Get
    End Property

    Public ReadOnly Property IsSystemDisk() As Boolean
        Get
            Return m_IsSystemDisk
        End Get
    End Property

    ''' <summary>
    ''' Returns m_FirstDriveLetter only while m_DriveLetters has entries; GenerateNewDisk sets the
    ''' first letter without adding to that list, so such a disk reports "" until a letter is added.
    ''' </summary>
    Public ReadOnly Property DriveLetter() As String
        Get
            If m_DriveLetters.Count > 0 Then
                Return m_FirstDriveLetter
            Else
                Return ""
            End If
        End Get
    End Property

    Public Sub AddDriveLetter(ByVal drive_letter As String)
        m_DriveLetters.Add(drive_letter)
    End Sub

    ''' <summary>
    ''' Same array as DriveLetters, built anew on each read.
    ''' </summary>
    Public ReadOnly Property Volumes() As String()
        Get
            Return DriveLetters
        End Get
    End Property

    ''' <summary>
    ''' Converts the ArrayList to a String array; if any element is not a String the conversion
    ''' throws and a zero-length array is returned instead.
    ''' </summary>
    Public ReadOnly Property Partitions() As String()
        Get
            Try
                Return CType(m_Partitions.ToArray(System.Type.GetType("System.String")), String())
            Catch ex As Exception
                Return New String(-1) {}
            End Try
        End Get
    End Property

    Public ReadOnly Property VolumeSerialNumbers() As String()
        Get
            Return Volume_SerialNumbers
        End Get
    End Property


    Public Property Virtual() As Boolean
        Get
            Return m_Virtual
        End Get

        Set(ByVal value As Boolean)
            m_Virtual = value
        End Set
    End Property

    Public Property Type() As String
        Get
            Return m_Type
        End Get
        Set(ByVal value As String)
            m_Type = value
        End Set
    End Property

    Public Property Volume() As String
        Get
            Return m_Volume
        End Get
        Set(ByVal value As String)
            m_Volume = value
        End Set
    End Property

    ''' <summary>
    ''' A fresh copy on each read, so changing the returned array does not change m_DriveLetters; a
    ''' non-String element gives a zero-length array.
    ''' </summary>
    Public ReadOnly Property DriveLetters() As String()
        Get
            Try
                Return CType(m_DriveLetters.ToArray(System.Type.GetType("System.String")), String())
            Catch ex As Exception
                Return New String(-1) {}
            End Try
        End Get
    End Property

    Public ReadOnly Property HPA() As Boolean
        Get
            Return m_HPA
        End Get
    End Property

    Public ReadOnly Property LBASupport_48() As Boolean
        Get
            Return m_48BitLBASupport
        End Get
    End Property

    Public Property MaxNativeAdress() As ULong
        Get
            Return m_MaxNativeAddress
        End Get
        Set(ByVal value As ULong)
            m_MaxNativeAddress = value
        End Set
    End Property

    ''' <summary>
    ''' Same conversion and empty fallback as DriveLetters, applied to the volume serial number
    ''' list.
    ''' </summary>
    Public ReadOnly Property Volume_SerialNumbers() As String()
        Get
            Try
                Return CType(m_VolumeSerialNumber.ToArray(System.Type.GetType("System.String")), String())
            Catch ex As Exception
                Return New String(-1) {}
            End Try
        End Get
    End Property

    Public ReadOnly Property Volume_Name() As String()
        Get
            Try
                Return CType(m_VolumeName.ToArray(System.Type.GetType("System.String")), String())
            Catch ex As Exception
                Return New String(-1) {}
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Joins the drive letters and strips backslashes, so "C:\" and "D:\" become "C:, D:"; the
    ''' result is ModelNumber plus " - Volume(s) (C:, D:)", or ModelNumber alone when there are no
    ''' letters.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim volumeDescription As String = ""

        If m_DriveLetters.Count > 0 Then
            volumeDescription = String.Join(", ", DriveLetters).Replace("\", "")
        End If

        Dim driveDescription As String = ModelNumber
        Dim cap As String = Capacity_Str
        Dim interfaceTypeText As String = InterfaceType

        Dim description As String = ModelNumber

        If volumeDescription <> "" Then

            description &= String.Format(" - Volume(s) ({0})", volumeDescription)
        End If

        Return description
    End Function
    ''' <summary>
    ''' Unlike ToString the backslashes stay; with no letters the unassigned string concatenates as
    ''' empty, giving "  (" &amp; ModelNumber &amp; ")".
    ''' </summary>
    Public ReadOnly Property Text() As String
        Get

            Dim volumeDescription As String

            If m_DriveLetters.Count > 0 Then
                volumeDescription = String.Join(", ", DriveLetters)
            End If

            Return volumeDescription & "  (" & ModelNumber & ")"
        End Get

    End Property
    

    Public ReadOnly Property IsFixedDisk() As Boolean
        Get
            Return m_IsFixedDisk
        End Get
    End Property

    Public ReadOnly Property MediaIsLoaded() As Boolean
        Get
            Return m_MediaIsLoaded
        End Get
    End Property


    ''' <summary>
    ''' Delegates to m_IsReady, which queries the drive each time it is read.
    ''' </summary>
    Public ReadOnly Property IsReady() As Boolean
        Get
            Return m_IsReady()
        End Get
    End Property

    Public Property ProductID() As String
        Get
            Return m_ProductID
        End Get

        Set(ByVal value As String)
            m_ProductID = value
        End Set
    End Property

    Public ReadOnly Property VendorID() As String
        Get
            Return m_VendorID
        End Get
    End Property

    Public ReadOnly Property DiskID() As String
        Get
            Return m_DiskID
        End Get
    End Property


    ''' <summary>
    ''' Returns the fixed message held in m_NoTargetAvalible.
    ''' </summary>
    Public ReadOnly Property NoTarget() As String
        Get
            Return m_NoTargetAvalible
        End Get
    End Property

    Public Property Removed() As Boolean
        Get
            Return m_Removed
        End Get

        Set(ByVal value As Boolean)
            m_Removed = value

        End Set
    End Property


    Public Property EzTouchId() As Enums.EzTouchIndetification
        Get
            Return m_EzTouchId
        End Get

        Set(ByVal value As Enums.EzTouchIndetification)
            m_EzTouchId = value
        End Set
    End Property


    Public Property EzTouchPressed() As Boolean
        Get
            Return m_EzTouchPressed
        End Get

        Set(ByVal value As Boolean)
            m_EzTouchPressed = value
        End Set
    End Property

    Public Property RemovalPolicy() As Enums.OptimizeDriveFor
        Get
            Return (m_RemovalPolicy)
        End Get

        Set(ByVal value As Enums.OptimizeDriveFor)
            m_RemovalPolicy = value
        End Set
    End Property

    Public Property OriginalPolicy() As Enums.OptimizeDriveFor
        Get
            Return (m_OriginalPolicy)
        End Get

        Set(ByVal value As Enums.OptimizeDriveFor)
            m_OriginalPolicy = value
        End Set
    End Property


    ''' <summary>
    ''' Get_Vendor_Product_ID reads this when it builds the product name, so it must already be set
    ''' by IsThatDD4Device at that point.
    ''' </summary>
    Public Property IsDD4Device() As Boolean
        Get
            Return (m_DD4Device)
        End Get

        Set(ByVal value As Boolean)
            m_DD4Device = value
        End Set
    End Property

    ''' <summary>
    ''' Gates LoadDrivesRotation; IsThatDD4Device sets it when the device block was read.
    ''' </summary>
    Public Property IsRotationValid() As Boolean
        Get
            Return (m_Rotation)
        End Get

        Set(ByVal value As Boolean)
            m_Rotation = value
        End Set
    End Property


    Public Property BusType() As String
        Get
            Return (m_BusType)
        End Get

        Set(ByVal value As String)
            m_BusType = value
        End Set
    End Property

    Public Property TotalValidPartitions() As Byte
        Get
            Return (m_TotalValidPartitions)
        End Get

        Set(ByVal value As Byte)
            m_TotalValidPartitions = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this does not add to m_DriveLetters, so DriveLetter still returns "" while that list
    ''' is empty.
    ''' </summary>
    Public Property FirstDriveLetter() As String
        Get
            Return (m_FirstDriveLetter)
        End Get

        Set(ByVal value As String)
            m_FirstDriveLetter = value

        End Set
    End Property

    ''' <summary>
    ''' DeleteDeviceInstance deletes the registry key named by the parent path of this value.
    ''' </summary>
    Public Property DeviceInstanceId() As String
        Get
            Return m_deviceInstanceId
        End Get

        Set(ByVal value As String)
            m_deviceInstanceId = value

        End Set
    End Property

    Public Property DeviceHardwareId() As String
        Get
            Return m_devicehardwareId
        End Get

        Set(ByVal value As String)
            m_devicehardwareId = value

        End Set
    End Property


    Public ReadOnly Property DeviceLayOut() As DeviceLayOut
        Get
            Return (m_DeviceLayout)
        End Get
    End Property

    Public ReadOnly Property DD4DeviceInformation() As DataTypes.DD4Device
        Get
            Return (m_DD4DeviceInformation)
        End Get
    End Property

    ''' <summary>
    ''' Once True, GetDiskDrives no longer calls Get_Vendor_Product_ID or GetDriveRemovalPolicy for
    ''' this disk.
    ''' </summary>
    Public Property AdjustedVendorId() As Boolean
        Get
            Return (m_AdjustedVendorId)
        End Get

        Set(ByVal value As Boolean)
            m_AdjustedVendorId = value
        End Set
    End Property

    Public Property PortId() As String
        Get
            Return m_PortId
        End Get

        Set(ByVal value As String)
            m_PortId = value
        End Set
    End Property


    Public Property TotalPartitions() As Byte
        Get
            Return m_TotalPartitions
        End Get

        Set(ByVal value As Byte)
            m_TotalPartitions = value
        End Set
    End Property

    ''' <summary>
    ''' Get reads the WeekDay entry at Index, but Set ignores Index and appends the value, so
    ''' disk(3) = x adds x to the end; both throw if WeekDay has not been assigned.
    ''' </summary>
    Default Public Property DayDriveRotation(ByVal Index As Integer) As DataTypes.DayDriveRotation
        Get
            Return (m_RotartionDrives.WeekDay.Item(Index))
        End Get
        Set(ByVal value As DataTypes.DayDriveRotation)
            m_RotartionDrives.WeekDay.Add(value)
        End Set
    End Property

    Public Property RotartionDrives() As DataTypes.RotartionDrive
        Get
            Return (m_RotartionDrives)
        End Get
        Set(ByVal value As DataTypes.RotartionDrive)
            m_RotartionDrives = value
        End Set
    End Property

    Public Property Vid() As String
        Get
            Return m_vid
        End Get

        Set(ByVal value As String)
            m_vid = value

        End Set
    End Property


    Public Property Pid() As String
        Get
            Return m_pid
        End Get

        Set(ByVal value As String)
            m_pid = value
        End Set
    End Property


    ''' <summary>
    ''' Formats bytes in decimal units: under 100,000 as KB, under 100,000,000 as MB, otherwise GB;
    ''' the value is rounded to a whole number before formatting, so one decimal place always shows
    ''' ".0".
    ''' </summary>
    Public Function FormatCapacityAsString(ByVal capacity As ULong) As String
        Dim cap As String
        Dim KB As Integer = 1000
        Dim MB As Integer = 1000 * KB
        Dim GB As Integer = 1000 * MB

        ' For an unsigned value this only catches zero, which formats as an empty string.
        If capacity <= 0 Then Return ""

        Try
            Dim cap_value As ULong

            ' Example: 50,000 bytes is below 100 * KB, 50,000 / 1,000 = 50, giving "50.0 KB".
            If capacity < 100 * KB Then
                cap_value = System.Math.Round(capacity / KB)
                cap = Format$(cap_value, "#0.0") & " KB"
            ElseIf capacity < 100 * MB Then
                cap_value = System.Math.Round(capacity / MB)
                cap = Format$(cap_value, "#0.0") & " MB"
            Else
                ' Example: 500,107,862,016 bytes / 1,000,000,000 = 500.1, which rounds to 500 and
                ' gives "500.0 GB".
                cap_value = System.Math.Round(capacity / GB)
                cap = Format$(cap_value, "#0.0") & " GB"
            End If
        Catch ex As Exception
            cap = String.Empty
        End Try

        Return cap
    End Function

    ''' <summary>
    ''' A missing or unreadable drive letter, or any failure from the drive lookup, leaves
    ''' driveReady False.
    ''' </summary>
    Private Function m_IsReady() As Boolean
        Dim drive As Drive
        Dim driveReady As Boolean = False

        ' Check that the media is inserted and ready
        If DriveLetter <> "" Then
            Try
                drive = FSys.GetDrive(DriveLetter)
                driveReady = drive.IsReady
            Catch ex As Exception
            End Try
        End If

        ' The disk counts as ready when either the media flag or the live drive check is True;
        ' False only when both are False.
        If Not Me.MediaIsLoaded AndAlso Not driveReady Then
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Creates a Notification object and registers for physical device notifications for the given
    ''' product type.
    ''' </summary>
    Public Shared Sub RegisterForNotification(Optional ByVal Application As Enums.ProductsType = Enums.ProductsType.EzBackup50)
        Dim Notify As New Notification
        Notify.RegisterPhsicalDeviceNotification(Application)
    End Sub


    ''' <summary>
    ''' Only the GlobalModeul.EnabeNotification flag is changed; no registration call is made.
    ''' </summary>
    Public Shared Sub EnableDisableRegisterForNotification(ByVal Status As Boolean)
        Dim Notify As New Notification
        GlobalModeul.EnabeNotification = Status
    End Sub

    ''' <summary>
    ''' Returns the disk list as an array; unless ReScan is True a nonempty cached list is returned
    ''' after refining entries not yet adjusted, and otherwise the list is cleared and rebuilt from
    ''' devices and mapped drives.
    ''' </summary>
    Public Shared Function GetDiskDrives(Optional ByVal ReScan As Boolean = False) As DiskDrive()
        Dim tmp As Int64
        Dim SystemDisks As New ArrayList
        Dim disk As New DiskDrive
        Dim Buffer() As Byte
        Dim Path As String
        Dim Sz_CurrentDisk As System.Text.StringBuilder
        Dim Sz_CurrentVolume As System.Text.StringBuilder
        Dim EzSignature As Signature.EzBackupSignature
        Dim Unit As Integer
        Dim j As Integer
        Dim i As Int64
        Dim namesByteBuffer() As Byte
        Dim deviceNamesList() As String
        Dim TotalDeviceLenght As Integer
        Dim TotalDeviceWithGuids As Integer
        Dim BytesWanted As ULong

        ' An exception anywhere in the cached path is swallowed and falls through to the full
        ' rescan below.
        If ReScan = False Then
            Try
                If Not GlobalModeul.SystemDisks Is Nothing Then
                    If GlobalModeul.SystemDisks.Count > 0 Then
                        For diskNumber As Integer = 1 To GlobalModeul.SystemDisks.Count
                            ' Network drives are skipped here because they have no disk number to
                            ' look up in WMI or the registry.
                            If (Not GlobalModeul.SystemDisks.Item(diskNumber - 1).AdjustedVendorId) AndAlso (GlobalModeul.SystemDisks.Item(diskNumber - 1).Type <> "Network") Then
                                Get_Vendor_Product_ID(GlobalModeul.SystemDisks(diskNumber - 1))
                                GlobalModeul.SystemDisks.Item(diskNumber - 1).RemovalPolicy = GetDriveRemovalPolicy(GlobalModeul.SystemDisks.Item(diskNumber - 1).DiskIndex)
                            End If

                            SystemDisks.Add(GlobalModeul.SystemDisks(diskNumber - 1))
                        Next
                        ' The empty disk created above is used only to give ToArray the element
                        ' type, so the result is a DiskDrive array.
                        Return CType(SystemDisks.ToArray(disk.GetType), DiskDrive())

                    End If
                End If
            Catch ex As Exception
            End Try
        End If

        Buffer = New Byte(32) {}
        Path = ""

        ' Every cached entry is dropped before the rescan, so disks that fail in AddDiskDrive
        ' simply vanish from the list.
        GlobalModeul.SystemDisks.Clear()

        Sz_CurrentDisk = New System.Text.StringBuilder(256)
        Sz_CurrentVolume = New System.Text.StringBuilder(256)

        EzSignature = New Signature.EzBackupSignature()
        TotalDeviceWithGuids = 0
        j = 0

        namesByteBuffer = New Byte(260) {}

        Try


            Try
                ' Size query: called with a zero length it reports the needed byte count in
                ' BytesWanted and the device count in tmp.
                TotalDeviceLenght = GetStorageDevicesGuids(namesByteBuffer(0), tmp, 0, BytesWanted)
                ' VB array bounds are inclusive, so this allocates BytesWanted + 1 bytes; the
                ' second call then fills the buffer, handed over through its first element.
                namesByteBuffer = New Byte(CInt(BytesWanted)) {}
                TotalDeviceWithGuids = GetStorageDevicesGuids(namesByteBuffer(0), tmp, BytesWanted, BytesWanted)

            Catch ex As Exception
                WriteToLog("GetDiskDrives ->(4)" + ex.Message)
            End Try

            ' A zero device count skips the device, network and refinement steps, so the method
            ' then returns an empty array.
            If tmp <> 0 Then

                Try
                    ' One name per device; failures for a single device are logged with i and j
                    ' and the loop moves on.
                    ReDim deviceNamesList((tmp) - 1)

                    For i = 1 To tmp
                        Try
                            j = 0
                            ' Names sit in fixed 260-byte slots, so device i starts at (i - 1) *
                            ' 260; the third name begins at byte 520 and each ends at its first
                            ' zero byte.
                            Unit = CInt((i - 1) * 260)
                            While namesByteBuffer(j + Unit) <> 0
                                deviceNamesList(i - 1) = deviceNamesList(i - 1) & Convert.ToChar(namesByteBuffer(j + Unit))
                                j += 1
                            End While


                            ' Each name is parsed and appended to GlobalModeul.SystemDisks inside
                            ' AddDiskDrive, not added to the local result here.
                            AddDiskDrive(deviceNamesList(i - 1))
                        Catch ex As Exception
                            WriteToLog("j=" & j & "    i=" & i)
                        End Try
                    Next i
                Catch ex As Exception
                    WriteToLog("GetDiskDrives ->(1A)" + ex.Message)



                End Try

                ' Unavailable mapped drives are reconnected first, so ScanForMapDrives sees them
                ' as ready and adds them.
                Try
                    ConnectAllNetUseDrives()
                    ScanForMapDrives()
                    ScanFoSharedDrives()
                Catch ex As Exception
                    WriteToLog("GetDiskDrives ->(5)" + ex.Message)
                End Try

                ' Walks the rebuilt list, refining physical disks, then copies every entry into
                ' the result in list order.
                Try
                    For diskNumber As Integer = 1 To GlobalModeul.SystemDisks.Count
                        ' Network drives are excluded by the Virtual flag here, where the cached
                        ' path uses Type; both scans set both.
                        If Not GlobalModeul.SystemDisks.Item(diskNumber - 1).AdjustedVendorId AndAlso Not GlobalModeul.SystemDisks.Item(diskNumber - 1).Virtual Then
                            Get_Vendor_Product_ID(GlobalModeul.SystemDisks(diskNumber - 1))
                            Try
                                GlobalModeul.SystemDisks.Item(diskNumber - 1).RemovalPolicy = GetDriveRemovalPolicy(GlobalModeul.SystemDisks.Item(diskNumber - 1).DiskIndex)

                            Catch ex As Exception
                                WriteToLog("GetDiskDrives ->(1)" + ex.Message)

                            End Try

                        End If


                        SystemDisks.Add(GlobalModeul.SystemDisks(diskNumber - 1))

                    Next

                Catch ex As Exception
                    WriteToLog("GetDiskDrives ->(6)" + ex.Message)
                End Try
                
            End If

            

            ' Adds the root of every drive that is not a CD-ROM or removable; this method does not
            ' clear SystemVolumes first.
            Try
                For Each m_Drive As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives
                    If (m_Drive.DriveType <> IO.DriveType.CDRom AndAlso m_Drive.DriveType <> IO.DriveType.Removable) Then
                        GlobalModeul.SystemVolumes.Add(m_Drive.Name)

                    End If
                Next


            Catch ex As Exception
                WriteToLog("GetDiskDrives ->(2)" + ex.Message)
            End Try

        Catch ex As Exception
            WriteToLog("GetDiskDrives ->(3)" + ex.Message)
        End Try

        ' Reached after the rescan whether or not any step failed; steps that threw leave the
        ' result partly filled.
        Return CType(SystemDisks.ToArray(disk.GetType), DiskDrive())

    End Function


    ''' <summary>
    ''' Builds one DiskDrive from a device name; the disk joins GlobalModeul.SystemDisks only if
    ''' every step in the Try block succeeds.
    ''' </summary>
    Public Shared Sub AddDiskDrive(ByVal DeviceName As String)
        ' 8,193 bytes, filled by GetDeviceDetialInformation through the first element before
        ' GenerateNewDisk parses it.
        Dim Buffer(8192) As Byte

        GetDeviceDetialInformation(DeviceName, Buffer(0))

        Dim newDisk As New DiskDrive
        ' Fills the identity fields from the buffer; GenerateNewDisk catches and reports its own
        ' errors, so a partly parsed disk still continues.
        GenerateNewDisk(Buffer, newDisk)

        Try

            ' The capacity helper returns a block count; times 512 gives bytes, so 976,773,168
            ' blocks becomes 500,107,862,016 bytes.
            newDisk.m_Capacity = Get_DiskCapacity(DeviceName) * 512L
            ' Rebuilds the product name from the parsed name, formatted capacity and bus type; the
            ' bus text starts with a space, giving for example "Name 500.0 GB  USB".
            newDisk.m_ProductID = String.Format("{0} {1} {2}", newDisk.m_ProductID, newDisk.Capacity_Str, newDisk.BusType)
            newDisk.m_ModelNumber = newDisk.m_ProductID
            newDisk.SymbolicName = DeviceName
            newDisk.m_Virtual = False
            newDisk.m_EzTouchPressed = False
            newDisk.m_Type = "Physical"
            ' The layout is taken from the disk after the fields above are filled.
            newDisk.m_DeviceLayout = SOLROTIA.DataType.DeviceLayOut.GetDeviceLayOut_A(newDisk)
            IsCurrentDriveIncludeEzBackupSignature(newDisk)
            ' The disk is marked as the system disk when its letter list holds the root of the
            ' system directory, for example "C:\".
            Dim dIndes As Integer = Array.IndexOf(newDisk.DriveLetters, IO.Path.GetPathRoot(Environment.SystemDirectory))
            If dIndes <> -1 Then
                newDisk.m_IsSystemDisk = True
            End If


            ' Must run before LoadDrivesRotation, because it sets the IsRotationValid flag that
            ' LoadDrivesRotation checks.
            IsThatDD4Device(newDisk)
            LoadDrivesRotation(newDisk)


            GlobalModeul.SystemDisks.Add(newDisk)

        Catch ex As Exception
            WriteToLog("AddDiskDrive -> " & ex.Message)
        End Try


    End Sub


    ''' <summary>
    ''' Reads the signature from the first drive letter; any failure, including a drive that is not
    ''' ready, leaves Sig as it was.
    ''' </summary>
    Public Shared Sub IsCurrentDriveIncludeEzBackupSignature(ByRef Disk As DiskDrive)
        Try
            If Disk.FirstDriveLetter <> "" Then


                Dim drvLetter As String = Disk.FirstDriveLetter
                Dim backupSignature As Signature.EzBackupSignature


                ' The file path is the letter plus the file name, for example
                ' "E:\ezbackupsignature"; the signature is stored only when ReadFromDrive returns
                ' 0.
                If FSys.GetDrive(drvLetter).IsReady AndAlso IO.File.Exists(drvLetter & "ezbackupsignature") AndAlso backupSignature.ReadFromDrive(drvLetter) = 0 Then
                    Disk.Sig = backupSignature
                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles a volume arrival: finds the disk whose signature matches the volume, recomputes its
    ''' layout unless the volume is already listed, and moves that disk to the end of
    ''' GlobalModeul.SystemDisks.
    ''' </summary>
    Public Shared Sub AddVolume(ByVal DeviceName As String)
        Dim NewDiskSignature As UInt32
        Dim OldDisk As DiskDrive = Nothing
        Dim NewDisk As DiskDrive = Nothing
        Dim Result As Int32 = 0
        ' A nonzero result skips the search, leaving the list unchanged.
        Result = GeCurrentVolumeDiskSignature(DeviceName, NewDiskSignature)

        If Result = 0 Then
            For Each Disk As DiskDrive In GlobalModeul.SystemDisks

                ' Only the first disk with a matching signature is handled, because of the Exit
                ' For below.
                If Disk.DiskSignature = NewDiskSignature Then

                    ' Sends a consistency check message when this disk is the configured source or
                    ' backup drive.
                    IsAConfigurationDriveVolumeChanged(Disk.SymbolicName.ToLower)


                    ' A volume already present in the layout means nothing changed, so the method
                    ' returns without touching the list.
                    For volumeIndex As Integer = 1 To Disk.DeviceLayOut.Units
                        If Disk.DeviceLayOut.SymbolicName(volumeIndex - 1) = DeviceName Then
                            Return

                        End If
                    Next

                    ' OldDisk and NewDisk are the same object; the layout is refreshed in place on
                    ' it.
                    OldDisk = Disk
                    NewDisk = Disk


                    OldDisk.m_DeviceLayout = SOLROTIA.DataType.DeviceLayOut.GetDeviceLayOut_A(OldDisk)

                    Exit For
                End If
            Next

        End If

        ' Removing and re-adding the same reference moves the disk to the end of the list; its
        ' m_EzImageIndex is not updated.
        If OldDisk IsNot Nothing Then
            GlobalModeul.SystemDisks.Remove(NewDisk)
            GlobalModeul.SystemDisks.Add(OldDisk)
        End If

    End Sub

    ''' <summary>
    ''' Probes a disk with IsThatDD4Device_A; on result 0 the disk is marked as a DD4 device and,
    ''' when the first buffer byte is nonzero, serial numbers, model, versions, switch and security
    ''' data are read from fixed offsets.
    ''' </summary>
    Public Shared Sub IsThatDD4Device(ByRef drive As DiskDrive)
        Dim Buffer(1024) As Byte
        Dim Offset As Integer
        Dim secondChar As String
        Dim firstChar As String
        Dim AnsiTypeChar As Char = Convert.ToChar(0)
        ' The bus type string selects the protocol code, with ATA as the fallback for unlisted
        ' types.
        Dim transfer As Enums.DD4ProtocolTransfer = GetProtocolTypeInHex(drive.BusType)
        Dim tmp As Integer
        Dim SecurityFlag As UInt16

        Try
            Dim dd4Result As Int32 = IsThatDD4Device_A(drive.SymbolicName, Buffer(0), transfer, CStr(AnsiTypeChar))

            ' A new information object replaces any earlier one on each probe, even when the probe
            ' fails.
            drive.m_DD4DeviceInformation = New DataTypes.DD4Device
            If dd4Result = 0 Then
                ' A symbolic name containing "ezraid" returns here before m_DD4Device is set True.
                If drive.SymbolicName.ToLower.Contains("ezraid") Then
                    Exit Sub
                End If


                Try

                    drive.m_DD4Device = True
                    ' Only a nonzero first byte means the rest of the block holds data; otherwise
                    ' the disk stays flagged but nothing is read.
                    If Convert.ToBoolean(Buffer(0)) Then

                        'Get serial Number
                        Try
                            Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._DD4SerialNumber)
                            ' The serial number is read up to the first zero byte.
                            While Buffer(Offset) <> 0
                                drive.m_DD4DeviceInformation.DD4SerialNumber = drive.m_DD4DeviceInformation.DD4SerialNumber & (Convert.ToChar((Buffer(Offset))))
                                Offset += 1
                            End While

                            Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._DriveModelNumber)
                            ' Reads up to 21 byte pairs (42 characters); once a zero byte is met
                            ' the offset stops advancing, so the remaining passes add nothing.
                            For i As Integer = 0 To 20
                                If Buffer(Offset) <> 0 Then
                                    firstChar = Convert.ToChar((Buffer(Offset)))
                                    secondChar = Convert.ToChar((Buffer(Offset + 1)))
                                    ' Each pair is stored swapped: buffer bytes "TS04" become
                                    ' "ST40".
                                    drive.m_DD4DeviceInformation.DriveModelNumber = (drive.m_DD4DeviceInformation.DriveModelNumber & secondChar) & firstChar
                                    Offset += 2
                                End If
                            Next

                        Catch ex As Exception
                        End Try


                        Try
                            Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._DriveSerialNumber)
                            ' Same swapped-pair reading as the model number, limited to 11 pairs
                            ' (22 characters).
                            For i As Integer = 0 To 10
                                If Buffer(Offset) <> 0 Then
                                    firstChar = Convert.ToChar((Buffer(Offset)))
                                    secondChar = Convert.ToChar((Buffer(Offset + 1)))
                                    drive.m_DD4DeviceInformation.DriveSerialNimber = (drive.m_DD4DeviceInformation.DriveSerialNimber & secondChar) & firstChar
                                    Offset += 2
                                End If
                            Next

                        Catch ex As Exception
                        End Try

                        Try
                            ' Removes leading padding spaces; if the model string is still Nothing
                            ' this throws, and the catch also skips the serial trim.
                            drive.m_DD4DeviceInformation.DriveModelNumber = drive.m_DD4DeviceInformation.DriveModelNumber.TrimStart(" "c)
                            drive.m_DD4DeviceInformation.DriveSerialNimber = drive.m_DD4DeviceInformation.DriveSerialNimber.TrimStart(" "c)

                        Catch ex As Exception

                        End Try



                        Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._DD4DeviceType)
                        drive.m_DD4DeviceInformation.DD4DeviceType = Buffer(Offset)

                        Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._DD4Protocol)
                        drive.m_DD4DeviceInformation.DD4Protocol = Buffer(Offset)


                        Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._BaseBiosVersion)
                        ' Two bytes read low byte first: bytes &H34 then &H12 give &H1234, which
                        ' ConvertVerstionToString shows as "1.2.34".
                        tmp = Buffer(Offset) + Buffer(Offset + 1) * 256
                        drive.m_DD4DeviceInformation.BaseBiosVersion = ConvertVerstionToString(tmp)

                        Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._FpgaBaseCodeRev)
                        tmp = Buffer(Offset) + Buffer(Offset + 1) * 256
                        ' The BIOS version and FPGA revision share one field, separated by a
                        ' space.
                        drive.m_DD4DeviceInformation.BaseBiosVersion &= " " & ConvertVerstionToString(tmp)

                        Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._UpgardeBiosVersion)
                        tmp = Buffer(Offset) + Buffer(Offset + 1) * 256
                        drive.m_DD4DeviceInformation.UpgardeBiosVersion = ConvertVerstionToString(tmp)

                        Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._FpgaUpgardeCodeRev)
                        tmp = Buffer(Offset) + Buffer(Offset + 1) * 256
                        drive.m_DD4DeviceInformation.UpgardeBiosVersion &= " " & ConvertVerstionToString(tmp)

                        Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._KeyLockPosition)
                        drive.m_DD4DeviceInformation.KeyLockPosition = Buffer(Offset)

                        Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._LedColor)
                        drive.m_DD4DeviceInformation.LedCollor = Buffer(Offset)

                        Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._DIPSwitchPositions)
                        drive.m_DD4DeviceInformation.DIPSwitch = Buffer(Offset)


                        Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._InterfaceType)
                        drive.m_DD4DeviceInformation.InterfaceType = Buffer(Offset)

                        Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._SecurityStatus)
                        ' Each bit sets one security flag: &H5 sets support and lock; bits that
                        ' are clear leave the defaults of the new object.
                        SecurityFlag = Buffer(Offset) + Buffer(Offset + 1) * 256
                        If SecurityFlag And &H1 Then
                            drive.m_DD4DeviceInformation.Security.SecuritySupport = True
                        End If
                        If SecurityFlag And &H2 Then
                            drive.m_DD4DeviceInformation.Security.SeturityEnable = True
                        End If
                        If SecurityFlag And &H4 Then
                            drive.m_DD4DeviceInformation.Security.SecurityLock = True
                        End If
                        If SecurityFlag And &H8 Then
                            drive.m_DD4DeviceInformation.Security.SecurityFrozen = True
                        End If

                        If SecurityFlag And &H10 Then
                            drive.m_DD4DeviceInformation.Security.SecurityCountExpire = True
                        End If

                        Try
                            Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._MasterPassword)
                            ' The array has 33 elements, of which the first 32 are copied from the
                            ' buffer.
                            drive.m_DD4DeviceInformation.Security.MasterPassword = New Byte(32) {}

                            For i As Integer = 0 To 31
                                drive.m_DD4DeviceInformation.Security.MasterPassword(i) = Buffer(Offset + i)
                            Next i
                        Catch ex As Exception
                        End Try


                        ' Looks up the hardware ID between the two password reads.
                        Get_Hardware_ID(drive)

                        Try
                            Offset = GetDD4DeviceOffset_A(Enums.DD4DeviceOffsets._UserPassword)
                            drive.m_DD4DeviceInformation.Security.UserPassword = New Byte(32) {}

                            For i As Integer = 0 To 31
                                drive.m_DD4DeviceInformation.Security.UserPassword(i) = Buffer(Offset + i)
                            Next i
                        Catch ex As Exception
                        End Try

                        ' Only a fully read device block marks rotation as valid.
                        drive.m_Rotation = True
                    End If

                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception

        End Try


    End Sub

    Private Function GetTragnsferProtocol(ByVal BusType As String) As Enums.DD4ProtocolTransfer
        Dim protocol As Enums.DD4ProtocolTransfer
        Return protocol
    End Function


    ''' <summary>
    ''' Formats a version number from its hex digits as d.d.dd: &amp;H1234 gives "1.2.34"; zero
    ''' gives ""; a shorter hex text such as "123" makes the last Substring throw, and the partial
    ''' "1.2." is returned.
    ''' </summary>
    Private Shared Function ConvertVerstionToString(ByVal Ver As Integer) As String
        If Ver = 0 Then Return ""
        Dim hexText As String
        Dim version As String = ""

        hexText = (Hex(Ver))
        Try
            version = hexText.Substring(0, 1)
            version += "."
            version += hexText.Substring(1, 1)
            version += "."
            version += hexText.Substring(2, 2)
        Catch ex As Exception
        End Try
        Return version

    End Function


    ''' <summary>
    ''' For disks with valid rotation, builds a new rotation holder whose WeekDay list is filled
    ''' from the saved rotation file; other disks keep their RotartionDrives unchanged.
    ''' </summary>
    Private Shared Sub LoadDrivesRotation(ByRef drive As DiskDrive)
        Try
            If drive.IsRotationValid = True Then

                Dim dayRotation As DataTypes.DayDriveRotation

                dayRotation = New DataTypes.DayDriveRotation

                Dim rotartion As New DataTypes.RotartionDrive

                rotartion.WeekDay = New List(Of DataTypes.DayDriveRotation)

                ' The list is passed by reference so the deserialized list can replace it.
                LoadRotationList(rotartion.WeekDay)

                drive.RotartionDrives = rotartion
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clears the list, then replaces it with the list deserialized from the rotation file; if the
    ''' file is missing an empty list is saved to create it, and a file that fails to deserialize is
    ''' deleted, leaving the list empty.
    ''' </summary>
    Public Shared Sub LoadRotationList(ByRef RotationDrivesList As List(Of DataTypes.DayDriveRotation))

        Dim binaryFormat As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

        Dim RotationListfilePath As String = AppPath & "EzBackupSwapRotationList.dat"
        ' Cleared first, so every path out of the method leaves at least an empty list.
        RotationDrivesList.Clear()

        If IO.File.Exists(RotationListfilePath) Then

            Dim fileStrem As New IO.FileStream(RotationListfilePath, IO.FileMode.Open, IO.FileAccess.Read)
            Try
                ' Assigning the parameter replaces the caller's list with the deserialized one,
                ' because it is passed ByRef.
                RotationDrivesList = CType(binaryFormat.Deserialize(fileStrem), List(Of DataTypes.DayDriveRotation))
                fileStrem.Close()
            Catch ex As Exception
                ' the file could be deleted due to wrong date format
                If IO.File.Exists(RotationListfilePath) Then
                    fileStrem.Close()
                    IO.File.Delete(RotationListfilePath)
                End If
            End Try
        Else
            ' Writes the cleared, empty list, so the file exists on the next load.
            SaveDriveRotationList(RotationDrivesList)
        End If

    End Sub

    ''' <summary>
    ''' Same as LoadRotationList except that a missing file leaves the list empty without creating
    ''' the file.
    ''' </summary>
    Public Shared Sub ReadRotationList(ByRef RotationDrivesList As List(Of DataTypes.DayDriveRotation))

        Dim binaryFormat As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

        Dim RotationListfilePath As String = AppPath & "EzBackupSwapRotationList.dat"
        RotationDrivesList.Clear()

        If IO.File.Exists(RotationListfilePath) Then

            Dim fileStrem As New IO.FileStream(RotationListfilePath, IO.FileMode.Open, IO.FileAccess.Read)
            Try
                RotationDrivesList = CType(binaryFormat.Deserialize(fileStrem), List(Of DataTypes.DayDriveRotation))
                fileStrem.Close()
            Catch ex As Exception
                ' the file could be deleted due to wrong date format
                If IO.File.Exists(RotationListfilePath) Then
                    fileStrem.Close()
                    IO.File.Delete(RotationListfilePath)
                End If
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Adds seven entries, Sunday through Saturday by GetDayWeek, each marked not valid with blank
    ''' model and serial and the current time as reminder; the same variable is reused on each pass.
    ''' </summary>
    Private Shared Sub LoadRotaionDafualtList(ByRef RotationDrivesList As List(Of DataTypes.DayDriveRotation))
        Dim rotationdrive As New DataTypes.DayDriveRotation
        Dim day As Int32
        For day = 1 To 7
            With rotationdrive
                .IsValid = False
                .ID = Now.Ticks.ToString
                .LastConfigured = False
                .ModelNumber = ""
                .SerialNumber = ""
                .ReminderTime = Now
                .WeekDay = GetDayWeek(day)
                .LastTimeConnected = ""
                RotationDrivesList.Add(rotationdrive)
            End With
        Next

    End Sub

    ''' <summary>
    ''' Maps 1 to Sunday through 7 to Saturday by enum name; any other number returns Nothing, the
    ''' String default.
    ''' </summary>
    Private Shared Function GetDayWeek(ByVal day As Integer) As String
        Select Case day
            Case 1
                Return (Enums.DaysOfTheWeek.Sunday.ToString)
            Case 2
                Return (Enums.DaysOfTheWeek.Monday.ToString)
            Case 3
                Return (Enums.DaysOfTheWeek.Tuesday.ToString)
            Case 4
                Return (Enums.DaysOfTheWeek.Wednesday.ToString)
            Case 5
                Return (Enums.DaysOfTheWeek.Thursday.ToString)
            Case 6
                Return (Enums.DaysOfTheWeek.Friday.ToString)
            Case 7
                Return (Enums.DaysOfTheWeek.Saturday.ToString)

        End Select


    End Function
    ''' <summary>
    ''' Clears the Modified flag on every entry, then serializes the whole list to the rotation
    ''' file, replacing any existing file.
    ''' </summary>
    Public Shared Sub SaveDriveRotationList(ByVal RotationDrivesList As List(Of DataTypes.DayDriveRotation))

        Dim binaryFormat As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

        Dim RotationListfilePath As String = AppPath & "EzBackupSwapRotationList.dat"
        Dim day As Int32
        ' Each entry is read, changed and written back, which updates the list even if
        ' DayDriveRotation is a structure whose indexer returns a copy; the caller's list is
        ' changed too.
        For day = 1 To RotationDrivesList.Count
            Dim temp As DataTypes.DayDriveRotation = RotationDrivesList(day - 1)
            temp.Modified = False
            RotationDrivesList(day - 1) = temp
        Next

        ' FileMode.Create truncates an existing file, so the saved list fully replaces the old
        ' one.
        Dim fileStrem As New IO.FileStream(RotationListfilePath, IO.FileMode.Create, IO.FileAccess.Write)
        binaryFormat.Serialize(fileStrem, RotationDrivesList)
        fileStrem.Close()

    End Sub

    ''' <summary>
    ''' Wraps the given list in a new rotation holder for the disk; the list itself is shared, not
    ''' copied, so later changes to it show through the disk.
    ''' </summary>
    Public Shared Sub RealodDriveRotationInfo(ByRef drive As DiskDrive, ByVal RotationDrivesList As List(Of DataTypes.DayDriveRotation))
        Try
            Dim dayRotation As DataTypes.DayDriveRotation

            dayRotation = New DataTypes.DayDriveRotation

            Dim drivesRotation As New DataTypes.RotartionDrive

            drivesRotation.WeekDay = RotationDrivesList

            drive.RotartionDrives = drivesRotation
        Catch ex As Exception

        End Try
    End Sub

    Public Shared Function IsAnyRotationDriveIsConnected(ByRef drive As DiskDrive) As Boolean
        Dim day As Int32 = 0
    End Function

    ''' <summary>
    ''' Adds every ready network drive, or any drive formatted as NDFS, to GlobalModeul.SystemDisks
    ''' as a virtual disk of type "Network"; drives that are not ready, or that throw, are skipped.
    ''' </summary>
    Private Shared Sub ScanForMapDrives()
        Dim drive As New DiskDrive
        Dim Layout As New DeviceLayOut
        For Each m_Drive As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives

            Try
                ' CD-ROM and removable drives are skipped before DriveFormat is read.
                If (m_Drive.DriveType = IO.DriveType.CDRom OrElse m_Drive.DriveType = IO.DriveType.Removable) Then
                    Continue For
                ElseIf (m_Drive.DriveType = IO.DriveType.Network OrElse m_Drive.DriveFormat = "NDFS") Then


                    drive = New DiskDrive
                    If (FSys.GetDrive(m_Drive.Name).IsReady) Then


                        drive.m_DiskID = GetCurrentVolumeSerialNumber(m_Drive.Name)
                        ' A volume name such as "\\?\Volume{id}\" loses its first ten characters
                        ' and its backslashes, leaving "{id}"; the failure text from
                        ' GetVolumeUniqueName is long enough for Remove not to throw.
                        drive.m_ProductID = GetVolumeUniqueName(m_Drive.Name).Remove(0, 10).Replace("\", "")
                        drive.m_Capacity = FSys.GetDrive(m_Drive.Name).TotalSize
                        drive.m_DriveLetters.Add(m_Drive.Name)
                        drive.m_VolumeSerialNumber.Add(GetCurrentVolumeSerialNumber(m_Drive.Name))
                        drive.m_VendorModelNumber = " "
                        drive.m_Virtual = True
                        drive.m_Volume = m_Drive.Name
                        drive.m_FirstDriveLetter = m_Drive.Name
                        drive.m_Type = "Network"
                        drive.m_BusType = "Virtual"
                        Try
                            ' Uses the drive's share name; if reading it throws, a name like
                            ' "FTPDevice Z:\NDFS" is built from the root and format.
                            drive.m_SymbolicName = String.Format(FSys.GetDrive(m_Drive.Name).ShareName)
                        Catch ex As Exception
                            drive.m_SymbolicName = String.Format("FTPDevice {0}{1}", m_Drive.Name, m_Drive.DriveFormat)
                        End Try

                        drive.m_SerialNumber = ""
                        drive.m_ModelNumber = "Network Disk Drive"
                        drive.m_IsSystemDisk = False
                        drive.m_VendorID = ""
                        drive.m_Virtual = True
                        drive.m_IsFixedDisk = False
                        drive.m_IsBootable = False
                        drive.m_IsBootable = False
                        drive.m_DeviceLayout = Layout


                        ' Processes pending window messages so the user interface keeps responding
                        ' during the scan.
                        System.Windows.Forms.Application.DoEvents()

                        GlobalModeul.SystemDisks.Add(drive)
                    End If
                End If
            Catch ex As Exception
            End Try

        Next

    End Sub

    Private Shared Sub ScanFoSharedDrives()
       
    End Sub

    ''' <summary>
    ''' Adds one named drive as a network disk with the same fields as ScanForMapDrives, but without
    ''' the fallback symbolic name; any exception drops the drive, and no check is made for an entry
    ''' already present.
    ''' </summary>
    Public Shared Sub AddNewMapDrives(ByVal Name As String)
        Dim drive As New DiskDrive
        Dim Layout As New DeviceLayOut

        Try


            drive = New DiskDrive
            If (FSys.GetDrive(Name).IsReady) Then


                drive.m_DiskID = GetCurrentVolumeSerialNumber(Name)
                drive.m_ProductID = GetVolumeUniqueName(Name).Remove(0, 10).Replace("\", "")
                drive.m_Capacity = FSys.GetDrive(Name).TotalSize
                drive.m_DriveLetters.Add(Name)
                drive.m_VolumeSerialNumber.Add(GetCurrentVolumeSerialNumber(Name))
                drive.m_VendorModelNumber = " "
                drive.m_Virtual = True
                drive.m_Volume = Name
                drive.m_FirstDriveLetter = Name
                drive.m_Type = "Network"
                drive.m_SymbolicName = String.Format(FSys.GetDrive(Name).ShareName)
                drive.m_SerialNumber = ""
                drive.m_ModelNumber = "Network Disk Drive"
                drive.m_IsSystemDisk = False
                drive.m_VendorID = ""
                drive.m_Virtual = True
                drive.m_IsFixedDisk = False
                drive.m_IsBootable = False
                drive.m_IsBootable = False
                drive.m_DeviceLayout = Layout


                System.Windows.Forms.Application.DoEvents()

                GlobalModeul.SystemDisks.Add(drive)
            End If


        Catch ex As Exception
        End Try


    End Sub


    ''' <summary>
    ''' when user insert a new volume to hdd, we need to update the current configuration 
    ''' if this devics belongs to one of them
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function IsAConfigurationDriveVolumeChanged(ByVal DeviceName As String) As Boolean

        Try


            ' Returns True and sends a consistency check message when DeviceName equals the
            ' configured source or backup drive's symbolic name; an invalid configuration, no
            ' match or an exception returns False.
            If Not Current_Configuration.IsValid Then Exit Try

            Dim notify As New Notification
            ' Source is tested first, so a name equal to both drives reports only the source
            ' check.
            Select Case DeviceName

                Case Current_Configuration.SourceDriveSymbolicName
                    notify.SendEzBackupMessage("Configuration", "Source Consistency Check")
                    Return True

                Case Current_Configuration.BackupDriveSymbolicName
                    notify.SendEzBackupMessage("Configuration", "Backup Consistency Check")
                    Return True

            End Select


        Catch ex As Exception

        End Try


    End Function

    ''' <summary>
    ''' Handles a volume removal: when DeviceName is one of the layout entries of the configured
    ''' source or backup drive, that drive's disk gets its layout recomputed and moves to the end of
    ''' GlobalModeul.SystemDisks.
    ''' </summary>
    Public Shared Sub RemoveVolume(ByVal DeviceName As String)
        Dim OldDisk As DiskDrive = Nothing
        Dim DeviceSymbolicName As String = ""

        Dim NewDisk As DiskDrive = Nothing

        Dim position As Integer = 0

        Try
            ' Layout names are lowercased before comparison, so DeviceName must arrive lowercase
            ' to match; a missing configured drive throws and is caught.
            For volumeIndex As Integer = 1 To Current_Configuration.SourceDrive.DeviceLayOut.Units
                If Current_Configuration.SourceDrive.DeviceLayOut.SymbolicName(volumeIndex - 1).ToLower = DeviceName Then

                    If IsAConfigurationDriveVolumeChanged(Current_Configuration.SourceDrive.SymbolicName.ToLower) Then
                        DeviceSymbolicName = Current_Configuration.SourceDrive.SymbolicName
                    End If
                    ' Leaves the source search at the first matching layout entry.
                    Exit Try

                End If


            Next
        Catch ex As Exception

        End Try
        Try
            ' Checked after the source, so when both drives match the backup drive's name wins.
            For volumeIndex As Integer = 1 To Current_Configuration.BackupDrive.DeviceLayOut.Units
                If Current_Configuration.BackupDrive.DeviceLayOut.SymbolicName(volumeIndex - 1).ToLower = DeviceName Then

                    If IsAConfigurationDriveVolumeChanged(Current_Configuration.BackupDrive.SymbolicName.ToLower) Then
                        DeviceSymbolicName = Current_Configuration.BackupDrive.SymbolicName
                    End If
                    Exit Try

                End If


            Next
        Catch ex As Exception

        End Try
        

        ' Network drives are skipped because they carry no layout to refresh.
        For Each Disk As DiskDrive In GlobalModeul.SystemDisks
            If Disk.Type = "Network" Then
                Continue For
            End If

            ' If no configured drive matched, DeviceSymbolicName stays "" and only a disk with an
            ' empty symbolic name could match.
            If Disk.SymbolicName = DeviceSymbolicName Then
                OldDisk = Disk
                NewDisk = Disk

                OldDisk.m_DeviceLayout = SOLROTIA.DataType.DeviceLayOut.GetDeviceLayOut_A(OldDisk)
                Exit For

            End If
        Next

        Try

           
            ' Removing and re-adding the same object moves it to the end of the list.
            If OldDisk IsNot Nothing Then
                GlobalModeul.SystemDisks.Remove(NewDisk)
                GlobalModeul.SystemDisks.Add(OldDisk)
            End If
        Catch ex As Exception
            WriteToLog("RemoveVolume (2)" & ex.Message)
        End Try

    End Sub

  
    Public Shared Sub UpdateVolume(ByVal DeviceName As String)
    End Sub

    ''' <summary>
    ''' Parses the detail buffer into Disk field by field at offsets from
    ''' GetDeviceDetailMemberOffset; the local i records how far parsing got and appears in the
    ''' error message.
    ''' </summary>
    Private Shared Sub GenerateNewDisk(ByVal Buffer() As Byte, ByRef Disk As DiskDrive)
        Dim i As Integer = 0
        Dim Offset As Integer
        Try
            Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum.Index)
            ' The disk number is one byte, so only disks 0 to 255 can be represented.
            Disk.m_DiskIndex = Buffer(Offset)
            ' Set to the current list count, which is the position the disk takes if AddDiskDrive
            ' then adds it.
            Disk.m_EzImageIndex = GlobalModeul.SystemDisks.Count


            Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum.BusType)
            ' Bus code 7, for example, becomes " USB"; interface type keeps the same text.
            Disk.BusType = FillInMyBusType(Buffer(Offset))
            Disk.m_InterfaceType = Disk.BusType


            Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum.ProductID)
            i = 1
            ' Strings in the buffer end at their first zero byte.
            While (Buffer(Offset) <> 0)
                Disk.m_ProductID = Disk.m_ProductID & (Convert.ToChar((Buffer(Offset))))
                Offset += 1
            End While

            Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum.UniqueID)
            While (Buffer(Offset) <> 0)
                Disk.m_Guid = Disk.m_Guid & (Convert.ToChar((Buffer(Offset))))
                Offset += 1
            End While

            i = 2


            ' The vendor ID offset comes from GetDeviceMemberOffset, unlike the other fields here.
            Offset = GetDeviceMemberOffset(DeviceDeatailEnum.VendorId)
            While (Buffer(Offset) <> 0)
                Disk.m_VendorID = Disk.m_VendorID & (Convert.ToChar((Buffer(Offset))))
                Offset += 1
            End While
            ' A trailing space is always appended, even to an empty vendor ID.
            Disk.m_VendorID &= " "


            Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum.SerialId)
            While (Buffer(Offset) <> 0)
                Disk.m_SerialNumber = Disk.m_SerialNumber & (Convert.ToChar((Buffer(Offset))))
                Offset += 1
            End While

            i = 3
            Disk.m_ModelNumber = Disk.ProductID


            Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum.BootSector)
            ' A nonzero byte converts to True.
            Disk.m_IsBootable = Buffer(Offset)

            Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum.SystemDisk)
            Disk.m_IsSystemDisk = Buffer(Offset)

            Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum.Removable)
            ' The buffer flags removable media, so the fixed-disk flag is its inverse.
            Disk.m_IsFixedDisk = Not CBool(Buffer(Offset))

            Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum.PortId)
            ' Four bytes as hex without padding: &H0A, &H00, &H01, &H10 give "A0110".
            Disk.m_PortId = (Hex(Buffer(Offset))) & (Hex(Buffer(Offset + 1))) & (Hex(Buffer(Offset + 2))) & (Hex(Buffer(Offset + 3)))

            Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum.DiskSignatureBytes0_1_2_3)
            i = 4
            Dim tmp As UInt32 = ConvertToLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3))
            Disk.m_DiskSignature = tmp
            ' The same four bytes in reverse order as hex: bytes &H78, &H56, &H34, &H12 give
            ' "12345678"; single-digit bytes are not padded.
            Disk.m_DiskID = (Hex(Buffer(Offset + 3))) & (Hex(Buffer(Offset + 2))) & (Hex(Buffer(Offset + 1))) & (Hex(Buffer(Offset + 0)))

            Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum.DriveLetter)
            ' A letter byte such as "E" gives "E:\"; m_DriveLetters is not changed.
            Disk.m_FirstDriveLetter = (Convert.ToChar((Buffer(Offset)))) & ":\"

            Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum.DD4Device)
            Disk.m_DD4Device = Buffer(Offset)

            Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum.HostProtecttedArea)
            Disk.m_HPA = Buffer(Offset)

            Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum._48bitLBAMaxNativeAddress)
            Disk.m_48BitLBASupport = Buffer(Offset)

            i = 5

            ' A failure here is reported on its own so the partition data below is still read.
            Try
                Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum.TotalBlocks)
                Dim temp As ULong = ConvertToULongLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3), Buffer(Offset + 4), Buffer(Offset + 5), Buffer(Offset + 6), Buffer(Offset + 7))
                i = 6

                ' Total blocks times 512 gives bytes.
                Disk.m_MaxNativeAddress = CType(temp * 512L, ULong)

            Catch ex As Exception

                MsgBox("GenerateNewDisk -> MaxNativeAddress " & ex.Message)

            End Try

            i = 7

            Offset = GetDeviceDetailMemberOffset(DeviceDeatailEnum.TotalPartitions)
            Disk.m_TotalPartitions = Buffer(Offset)

            Dim Unit As Integer
            ' One entry per reported partition, read from consecutive partition type offsets.
            For Unit = 1 To Disk.m_TotalPartitions
                Disk.m_Partitions.Add(GetPartitionType_A(Buffer, Unit - 1))
            Next
        Catch ex As Exception


            MsgBox(String.Format("GenerateNewDisk -> Debug_Position {0} Error - {1} ", i, ex.Message))


        End Try


    End Sub



    ''' <summary>
    ''' Reads the disk's drive letter bytes and adds each as "X:\" to m_DriveLetters, stopping at
    ''' the first zero byte; nothing is added when the first byte is zero.
    ''' </summary>
    Private Shared Sub Bulid_DeviceInfoTable(ByVal Buffer As Char(), ByRef Disk As DiskDrive)
        Dim vol As Byte
        Dim item As Integer
        Dim DriveLetters(32) As Byte
        GetDiskDriveLetters(vol, DriveLetters(0))
        Dim Partition As String = ""
        If DriveLetters(0) <> 0 Then
            For item = 1 To DriveLetters.Length
                If DriveLetters(item - 1) = 0 Then
                    Exit For
                End If
                Disk.m_DriveLetters.Add(Convert.ToChar(DriveLetters(item - 1)) & ":\")
            Next
        End If

    End Sub

    ''' <summary>
    ''' Removes the first disk whose symbolic name matches DeviceName, ignoring case; nothing
    ''' happens if none matches.
    ''' </summary>
    Public Shared Sub RemoveDiskDrive(ByVal DeviceName As String)
        For diskNumber As Integer = 1 To GlobalModeul.SystemDisks.Count
            If GlobalModeul.SystemDisks.Item(diskNumber - 1).SymbolicName.ToLower = DeviceName.ToLower Then
                Dim OldDisk As DiskDrive
                OldDisk = GlobalModeul.SystemDisks.Item(diskNumber - 1)
                GlobalModeul.SystemDisks.Remove(OldDisk)
                ' Returning right after removal keeps the loop from indexing past the list, whose
                ' bound was fixed before the removal.
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills GlobalModeul.mySysInfo.Devices for every device reported by SetStorageDevicesData,
    ''' reusing GlobalModeul.Buffer for each device's information, GUID and path.
    ''' </summary>
    Public Shared Sub SetStorageDevicesStuctures()
        Dim Size As Integer
        Dim i As Long
        Dim OsIndex As Byte
        Dim Index As Integer = 0

        GlobalModeul.mySysInfo.TotalDevices = GlobalModeul.SetStorageDevicesData()
        ' ReDim takes an upper bound, so the array has TotalDevices + 1 slots and the last stays
        ' unused by the loop.
        ReDim GlobalModeul.mySysInfo.Devices(GlobalModeul.mySysInfo.TotalDevices)

        For i = 1 To GlobalModeul.mySysInfo.TotalDevices

            Size = GlobalModeul.GetStorageDevicesInfoLength(CInt(i - 1))
            ' Resized per device to Size + 1 bytes before the information call fills it.
            ReDim GlobalModeul.Buffer(Size)

            GlobalModeul.GetDeviceInformation(CInt(i - 1), GlobalModeul.Buffer(0))

            ' Byte 2 of the information buffer holds the operating system disk number.
            OsIndex = GlobalModeul.Buffer(2)

            GlobalModeul.mySysInfo.Devices(i - 1).OsIndex = OsIndex
            ' Reads GlobalModeul.Buffer, so it must run before the GUID and path calls below
            ' overwrite that buffer.
            BulidDeviceInfoTable(OsIndex, CByte(i - 1))


            ' Depends on the OsIndex, bus type and capacity that the two steps above stored.
            Get_Vendor_Product_ID(CByte(i - 1))


            ' The GUID and path are each read up to the first zero byte into an initially empty
            ' field.
            GlobalModeul.GetDeviceGuid(CByte(i - 1), GlobalModeul.Buffer(0))

            Index = 0
            While GlobalModeul.Buffer(Index) <> 0
                GlobalModeul.mySysInfo.Devices(i - 1).GUID = GlobalModeul.mySysInfo.Devices(i - 1).GUID & (Convert.ToChar((GlobalModeul.Buffer(Index))))
                Index += 1
            End While

            GlobalModeul.GetDevicePath(CByte(i - 1), GlobalModeul.Buffer(0))
            Index = 0
            While GlobalModeul.Buffer(Index) <> 0
                GlobalModeul.mySysInfo.Devices(i - 1).SymbolicName = GlobalModeul.mySysInfo.Devices(i - 1).SymbolicName & (Convert.ToChar((GlobalModeul.Buffer(Index))))
                Index += 1
            End While

        Next

    End Sub

    ''' <summary>
    ''' Looks up the device's PNP ID through WMI by its OS disk number, sets the table's product
    ''' name from the registry FriendlyName, and for USB devices finds the vendor and product IDs;
    ''' any exception ends the method silently.
    ''' </summary>
    Private Shared Sub Get_Vendor_Product_ID(ByVal Device As Byte)
        Dim key As RegistryKey
        Dim start_key As String
        Dim regKey As RegistryKey
        Dim PNPDeviceID As String = ""
        Dim driveIndex As Integer
        Dim tempText As String
        Dim classResult As ManagementObjectSearcher
        Dim ProductId_VendorId As String = ""
        tempText = ""
        start_key = ""
        key = Registry.LocalMachine

        regKey = Registry.LocalMachine

        Dim usbKey As RegistryKey = Registry.LocalMachine
        Dim usbsubkey As RegistryKey = Registry.LocalMachine
        Dim startfUsbkey As String
        Dim id As String
        Dim key_id As String
        Dim subId As String
        Dim ids() As String

        driveIndex = GlobalModeul.mySysInfo.Devices(Device).OsIndex


        startfUsbkey = "SYSTEM\CurrentControlSet\Enum\USB"
        Try

            ' The query is keyed by the OS disk number stored by SetStorageDevicesStuctures.
            classResult = New ManagementObjectSearcher(("SELECT PNPDeviceID FROM Win32_DiskDrive WHERE Index=" & driveIndex))

            If classResult Is Nothing Then
                Exit Sub
            End If

            For Each disk As ManagementBaseObject In classResult.Get()

                PNPDeviceID = disk("PNPDeviceID").ToString()

                If PNPDeviceID = "" Then Exit Sub

                start_key = "SYSTEM\CurrentControlSet\Enum\" + PNPDeviceID
                regKey = Registry.LocalMachine.OpenSubKey(start_key)

                id = IO.Path.GetFileName(start_key)
                ' Keeps the last path segment of the PNP ID up to its first "&", lowercased:
                ' "ABC123&0" gives "abc123"; a segment without "&" throws and ends the method.
                id = id.Remove(IO.Path.GetFileName(start_key).IndexOf("&"), IO.Path.GetFileName(start_key).Length - IO.Path.GetFileName(start_key).IndexOf("&"))
                id = id.ToLower()
                ' Produces text such as "Name  (500) GB" from the capacity computed in
                ' BulidDeviceInfoTable.
                GlobalModeul.mySysInfo.Devices(Device).productid = regKey.GetValue("FriendlyName") & String.Format("  ({0}) GB", GlobalModeul.mySysInfo.Devices(Device).CapacityGB)

                GlobalModeul.mySysInfo.Devices(Device).EzTocuhId = Enums.EzTouchIndetification.None
                If GlobalModeul.mySysInfo.Devices(Device).BusType = " USB" Then
                    usbKey = Registry.LocalMachine.OpenSubKey(startfUsbkey)
                    ' Searches every vendor/product key for an instance subkey named like the
                    ' device's instance ID.
                    For Each key_id In usbKey.GetSubKeyNames
                        usbsubkey = Registry.LocalMachine.OpenSubKey(startfUsbkey & "\" & key_id)
                        For Each subId In usbsubkey.GetSubKeyNames()
                            If subId.ToLower = id Then
                                ' A key name such as "vid_1234&pid_5678" gives vendor "1234" and
                                ' product "5678"; the search stops at the first match.
                                ids = key_id.ToLower.Split("&"c)
                                GlobalModeul.mySysInfo.Devices(Device).vid = ids(0).Replace("vid_", "")
                                GlobalModeul.mySysInfo.Devices(Device).pid = ids(1).Replace("pid_", "")

                                GlobalModeul.mySysInfo.Devices(Device).EzTocuhId = IndentifyEzTouchDevice(GlobalModeul.mySysInfo.Devices(Device).vid, GlobalModeul.mySysInfo.Devices(Device).pid)
                                GlobalModeul.IsEzTouchPressed(GlobalModeul.mySysInfo.Devices(Device).EzTocuhId, Device)
                                Exit Sub

                            End If
                        Next

                    Next

                End If

            Next

        Catch ex As Exception


        End Try

    End Sub


    ''' <summary>
    ''' The DiskDrive overload: looks up the PNP ID through WMI by DiskIndex, stores it as the
    ''' instance ID, rebuilds product and model names from the registry FriendlyName and, for USB
    ''' disks, sets vendor, product and touch identification.
    ''' </summary>
    Private Shared Sub Get_Vendor_Product_ID(ByRef Disk As DiskDrive)
        Dim key As RegistryKey
        Dim start_key As String
        Dim regKey As RegistryKey
        Dim PNPDeviceID As String = ""
        Dim driveIndex As Integer
        Dim tempText As String
        Dim classResult As ManagementObjectSearcher
        Dim ProductId_VendorId As String = ""
        tempText = ""
        start_key = ""
        key = Registry.LocalMachine

        regKey = Registry.LocalMachine

        Dim pressedResult As Int32
        Dim usbKey As RegistryKey = Registry.LocalMachine
        Dim usbsubkey As RegistryKey = Registry.LocalMachine
        Dim startfUsbkey As String
        Dim id As String
        Dim key_id As String
        Dim subId As String
        Dim ids() As String

        driveIndex = Disk.DiskIndex


        startfUsbkey = "SYSTEM\CurrentControlSet\Enum\USB"
        Try

            classResult = New ManagementObjectSearcher(("SELECT PNPDeviceID FROM Win32_DiskDrive WHERE Index=" & driveIndex))

            If classResult Is Nothing Then
                Exit Sub
            End If

            For Each driveObject As ManagementBaseObject In classResult.Get()

                PNPDeviceID = driveObject("PNPDeviceID").ToString()

                If PNPDeviceID = "" Then Exit Sub
                Try

                    start_key = "SYSTEM\CurrentControlSet\Enum\" + PNPDeviceID
                    Disk.m_deviceInstanceId = PNPDeviceID

                    regKey = Registry.LocalMachine.OpenSubKey(start_key)
                    id = IO.Path.GetFileName(start_key)
                    ' Same ID extraction as the other overload; on failure the method exits before
                    ' AdjustedVendorId is set, so a later GetDiskDrives call tries again.
                    id = id.Remove(IO.Path.GetFileName(start_key).IndexOf("&"), IO.Path.GetFileName(start_key).Length - IO.Path.GetFileName(start_key).IndexOf("&"))
                    id = id.ToLower()
                Catch ex As Exception
                    regKey.Close()

                    Exit Sub
                End Try

                Dim frendlyname As String = regKey.GetValue("FriendlyName")
                ' A missing value comes back as Nothing, which Visual Basic compares equal to "",
                ' so the product name is then left unchanged.
                If frendlyname <> "" Then
                    Disk.m_ProductID = regKey.GetValue("FriendlyName") & String.Format("  ({0})", Disk.Capacity_Str)
                    If Disk.IsDD4Device Then
                        Disk.m_ProductID &= " (EzBackup Swap)"
                    End If

                End If

                Disk.m_ModelNumber = Disk.m_ProductID
                ' Set even when no FriendlyName was found, so GetDiskDrives will not refine this
                ' disk again.
                Disk.AdjustedVendorId = True

                regKey.Close()

                ' Bus text carries a leading space, as produced by FillInMyBusType.
                If Disk.BusType = " USB" Then
                    usbKey = Registry.LocalMachine.OpenSubKey(startfUsbkey)
                    For Each key_id In usbKey.GetSubKeyNames
                        usbsubkey = Registry.LocalMachine.OpenSubKey(startfUsbkey & "\" & key_id)
                        For Each subId In usbsubkey.GetSubKeyNames()
                            If subId.ToLower = id Then
                                ids = key_id.ToLower.Split("&"c)
                                Disk.m_vid = ids(0).Replace("vid_", "")
                                Disk.m_pid = ids(1).Replace("pid_", "")

                                Disk.m_EzTouchId = IndentifyEzTouchDevice(Disk.m_vid, Disk.m_pid)
                                pressedResult = GlobalModeul.IsEzTouchPressed_A(Disk.EzTouchId, Disk.SymbolicName)
                                usbsubkey.Close()
                                usbKey.Close()
                                Exit Sub

                            End If
                        Next
                        usbsubkey.Close()

                    Next
                    usbKey.Close()

                End If

            Next

        Catch ex As Exception
        End Try

    End Sub

    Public Shared Sub Get_Hardware_ID(ByRef Disk As DiskDrive)
        Dim key As RegistryKey
        Dim start_key As String
        Dim regKey As RegistryKey
        Dim sunregKey As RegistryKey
        Dim PNPDeviceID As String = ""
        Dim driveIndex As Integer
        Dim tempText As String
        Dim hw_id As String
        Dim classResult As ManagementObjectSearcher
        Dim ProductId_VendorId As String = ""
        tempText = ""
        start_key = ""
        key = Registry.LocalMachine

        regKey = Registry.LocalMachine
        sunregKey = Registry.LocalMachine

        Dim usbKey As RegistryKey = Registry.LocalMachine
        hw_id = ""



        driveIndex = Disk.DiskIndex
        classResult = Nothing
        Try

            classResult = New ManagementObjectSearcher(("SELECT * FROM Win32_DiskDrive WHERE Index=" & driveIndex))

        Catch ex As Exception

        End Try

        If classResult Is Nothing Then
            Exit Sub
        End If
        Try

            For Each driveObject As ManagementBaseObject In classResult.Get()

                PNPDeviceID = driveObject("PNPDeviceID").ToString()

                If PNPDeviceID = "" Then Exit Sub

                start_key = "SYSTEM\CurrentControlSet\Enum\PCIIDE\IDEChannel"
                regKey = Registry.LocalMachine.OpenSubKey(start_key)
                Dim subKey As String
                ' A missing IDEChannel key makes OpenSubKey return Nothing, and the resulting
                ' exception is caught, leaving no ID.
                For Each subKey In regKey.GetSubKeyNames()
                    sunregKey = Registry.LocalMachine.OpenSubKey(start_key & "\" & subKey)
                    Dim parent_ID As String
                    parent_ID = sunregKey.GetValue("ParentIdPrefix")
                    sunregKey.Close()
                    ' Both sides are lowercased, and the first matching channel wins.
                    If parent_ID IsNot Nothing AndAlso PNPDeviceID.ToLower.Contains(parent_ID.ToLower) Then
                        Disk.DeviceHardwareId = "@PCIIDE\IDEChannel\" & subKey
                        Exit For
                    End If
                Next

            Next

            regKey.Close()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns the registry FriendlyName of the first WMI match for the disk number, also storing
    ''' its PNP ID as the instance ID; no match gives "", and a missing value gives Nothing.
    ''' </summary>
    Public Shared Function Get_FrendlyName(ByRef Disk As DiskDrive) As String
        Dim key As RegistryKey
        Dim start_key As String
        Dim regKey As RegistryKey
        Dim PNPDeviceID As String = ""
        Dim driveIndex As Integer
        Dim tempText As String
        Dim classResult As ManagementObjectSearcher
        Dim ProductId_VendorId As String = ""
        tempText = ""
        start_key = ""
        key = Registry.LocalMachine

        regKey = Registry.LocalMachine

        Dim usbKey As RegistryKey = Registry.LocalMachine
        Dim usbsubkey As RegistryKey = Registry.LocalMachine
        Dim FrendlyName As String

        driveIndex = Disk.DiskIndex
        FrendlyName = ""

        Try

            classResult = New ManagementObjectSearcher(("SELECT PNPDeviceID FROM Win32_DiskDrive WHERE Index=" & driveIndex))

            If classResult Is Nothing Then
                Exit Try
            End If

            For Each driveObject As ManagementBaseObject In classResult.Get()

                PNPDeviceID = driveObject("PNPDeviceID").ToString()

                If PNPDeviceID = "" Then Exit Try

                Try
                    start_key = "SYSTEM\CurrentControlSet\Enum\" + PNPDeviceID
                    Disk.m_deviceInstanceId = PNPDeviceID

                    regKey = Registry.LocalMachine.OpenSubKey(start_key)

                Catch ex As Exception
                    regKey.Close()
                    Return FrendlyName
                End Try
                Dim s_FrendlyName As String
                s_FrendlyName = regKey.GetValue("FriendlyName")
                FrendlyName = s_FrendlyName
                regKey.Close()
                Exit Try

            Next


        Catch ex As Exception
        End Try
        Return FrendlyName

    End Function

    ''' <summary>
    ''' Deletes the registry key named by the parent path of the instance ID:
    ''' "USBSTOR\DISK&amp;VEN_X\ABC&amp;0" leads to the key "USBSTOR\DISK&amp;VEN_X"; DeleteSubKey
    ''' refuses keys that still have subkeys, and that or any other failure is swallowed.
    ''' </summary>
    Public Shared Sub DeleteDeviceInstance(ByRef Disk As DiskDrive)
        Dim tmp As String = ""
        Try
            tmp = "SYSTEM\CurrentControlSet\Enum\" & IO.Path.GetDirectoryName(Disk.DeviceInstanceId)

            Registry.LocalMachine.DeleteSubKey(tmp)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Converts binary megabytes to decimal gigabytes: 476,940 MB times 1,048,576 is
    ''' 500,107,837,440 bytes, which rounds to 500 and gives "500.0 GB"; zero or less gives "", and
    ''' a Long overflow is caught and gives "".
    ''' </summary>
    Public Function FormatCapacityAsGB(ByVal capacity_MB As Long) As String
        Dim capacity_Value As ULong
        Dim description As String

        If capacity_MB <= 0 Then Return ""

        Try
            capacity_Value = System.Math.Round(capacity_MB * 1024 * 1024 / 1000000000.0)
            description = Format$(capacity_Value, "#0.0") & " GB"
        Catch ex As Exception
            description = String.Empty
        End Try

        Return description
    End Function

    ''' <summary>
    ''' Returns the touch device type for two known vendor IDs and the enum's zero value for any
    ''' other; cases are lowercase because callers pass vendor IDs taken from lowercased key names.
    ''' </summary>
    Public Shared Function IndentifyEzTouchDevice(ByVal Vid As String, ByVal pid As String) As Int32
        Dim result As Enums.EzTouchIndetification
        Select Case Vid
            Case "04FC".ToLower
                result = Enums.EzTouchIndetification.SunPlus

            Case "067B".ToLower
                result = Enums.EzTouchIndetification.Prolific

        End Select


        Return result
    End Function

    ''' <summary>
    ''' Rebuilds one mySysInfo.Devices entry from GlobalModeul.Buffer: bus type, drive letters and
    ''' free space, port and partition IDs, product, vendor and serial text, capacity and Yes/No
    ''' flags.
    ''' </summary>
    Private Shared Sub BulidDeviceInfoTable(ByVal Index As Integer, ByVal Device As Byte)
        Dim Item As Integer
        Dim DriveLetters(32) As Byte
        Dim vol As Byte = CType(Index, Byte)

        ' Text fields are reset first because the code below appends to them.
        GlobalModeul.mySysInfo.Devices(Device).productid = ""

        GlobalModeul.mySysInfo.Devices(Device).VendorId = ""
        GlobalModeul.mySysInfo.Devices(Device).SerialId = ""
        GlobalModeul.mySysInfo.Devices(Device).DriveLatter = ""
        GlobalModeul.mySysInfo.Devices(Device).BusType = ""
        GlobalModeul.mySysInfo.Devices(Device).Removable = "NO"
        GlobalModeul.mySysInfo.Devices(Device).ZBackup = "NO"



        ' Byte 3 of the information buffer holds the bus code.
        GlobalModeul.mySysInfo.Devices(Device).BusType = FillInMyBusType(GlobalModeul.Buffer(3))


        GetDiskDriveLetters(vol, DriveLetters(0))
        GlobalModeul.mySysInfo.Devices(Device).AllDriveLetters = ""
        ' AllDriveLetters gets every letter as "C:\D:\", while DriveLatter keeps only the first as
        ' "C:"; free space falls back to 0 if the drive cannot be read.
        If DriveLetters(0) <> 0 Then

            For Item = 1 To DriveLetters.Length
                If DriveLetters(Item - 1) = 0 Then
                    Exit For
                End If
                GlobalModeul.mySysInfo.Devices(Device).AllDriveLetters += (Convert.ToChar(DriveLetters(Item - 1))) & ":\"
            Next
            GlobalModeul.mySysInfo.Devices(Device).DriveLatter += Convert.ToChar(DriveLetters(0)) & ":"
            Dim DriveVolume As New IO.DriveInfo(GlobalModeul.mySysInfo.Devices(Device).DriveLatter & "\")

            Try
                GlobalModeul.mySysInfo.Devices(Device).TotalDiskFreeSpace = CType(DriveVolume.TotalFreeSpace, ULong)
            Catch ex As Exception
                GlobalModeul.mySysInfo.Devices(Device).TotalDiskFreeSpace = 0
            End Try

        End If


        Dim Offset As Integer

        ' Every offset in this method is taken 4 bytes before the position GetDeviceMemberOffset
        ' reports.
        Offset = GetDeviceMemberOffset(DeviceDeatailEnum.PortId) - 4


        GlobalModeul.mySysInfo.Devices(Device).PortId = (Hex(GlobalModeul.Buffer(Offset + 0))) & (Hex(GlobalModeul.Buffer(Offset + 1))) & (Hex(GlobalModeul.Buffer(Offset + 2))) & (Hex(GlobalModeul.Buffer(Offset + 3)))




        GlobalModeul.mySysInfo.Devices(Device).TotalPartition = GlobalModeul.Buffer(GetDeviceMemberOffset(DeviceDeatailEnum.TotalPartitions) - 4)


        Offset = GetDeviceMemberOffset(DeviceDeatailEnum.PartitionID) - 4


        ' The partition ID bytes are shown in reverse order, unlike the port ID above.
        GlobalModeul.mySysInfo.Devices(Device).PartitionID = (Hex(GlobalModeul.Buffer(Offset + 3))) & (Hex(GlobalModeul.Buffer(Offset + 2))) & (Hex(GlobalModeul.Buffer(Offset + 1))) & (Hex(GlobalModeul.Buffer(Offset + 0)))


        Offset = GetDeviceMemberOffset(DeviceDeatailEnum.ProductId) - 4

        ' Reads a fixed 40 bytes, skipping zero bytes rather than stopping at them, so text after
        ' a zero is still appended.
        For Item = 1 To 40
            If GlobalModeul.Buffer(Offset + Item - 1) <> 0 Then




                GlobalModeul.mySysInfo.Devices(Device).productid += (Convert.ToChar(GlobalModeul.Buffer(Offset + Item - 1)))

            End If
        Next

        ' The vendor model number keeps the plain name before the bus type and capacity are
        ' appended.
        GlobalModeul.mySysInfo.Devices(Device).VendorModelNumber = GlobalModeul.mySysInfo.Devices(Device).productid
        GlobalModeul.mySysInfo.Devices(Device).productid += GlobalModeul.mySysInfo.Devices(Device).BusType


        Offset = GetDeviceMemberOffset(DeviceDeatailEnum.VendorId) - 4

        For Item = 1 To 40
            If GlobalModeul.Buffer(Offset + Item - 1) <> 0 Then



                GlobalModeul.mySysInfo.Devices(Device).VendorId += (Convert.ToChar(GlobalModeul.Buffer(Offset + Item - 1)))
            End If
        Next

        Offset = GetDeviceMemberOffset(DeviceDeatailEnum.SerialId) - 4
        For Item = 1 To 20
            If GlobalModeul.Buffer(Offset + Item - 1) <> 0 Then


                GlobalModeul.mySysInfo.Devices(Device).SerialId += (Convert.ToChar(GlobalModeul.Buffer(Offset + Item - 1)))
            End If
        Next

        ' A separating space is added only to a nonempty vendor ID.
        If GlobalModeul.mySysInfo.Devices(Device).VendorId <> "" Then
            GlobalModeul.mySysInfo.Devices(Device).VendorId += " "
        End If

        GlobalModeul.mySysInfo.Devices(Device).MaxBlocksPerDisk = GlobalModeul.Get_DeviceCapacity(Device)
        ' Block count times 512 gives bytes.
        GlobalModeul.mySysInfo.Devices(Device).TotalBytesPerDisk = GlobalModeul.mySysInfo.Devices(Device).MaxBlocksPerDisk * 512L

        ' Under 1 GB decimal the size is shown in MB: 512,000,000 bytes gives "  (512 MB)";
        ' otherwise in GB, so 250,059,350,016 bytes gives "  (250 GB)"; both values are rounded by
        ' the Long conversion.
        If (GlobalModeul.mySysInfo.Devices(Device).TotalBytesPerDisk / 1000 / 1000 / 1000) < 1 Then
            GlobalModeul.mySysInfo.Devices(Device).CapacityGB = 0
            GlobalModeul.mySysInfo.Devices(Device).CapacityMB = CType((GlobalModeul.mySysInfo.Devices(Device).TotalBytesPerDisk / 1000 / 1000), Long)
        Else
            GlobalModeul.mySysInfo.Devices(Device).CapacityGB = CType((GlobalModeul.mySysInfo.Devices(Device).TotalBytesPerDisk / 1000 / 1000 / 1000), Long)
        End If
        If GlobalModeul.mySysInfo.Devices(Device).CapacityGB <> 0 Then
            GlobalModeul.mySysInfo.Devices(Device).productid += "  (" & GlobalModeul.mySysInfo.Devices(Device).CapacityGB & " GB)"
        Else
            GlobalModeul.mySysInfo.Devices(Device).productid += "  (" & GlobalModeul.mySysInfo.Devices(Device).CapacityMB & " MB)"
        End If

        Offset = GetDeviceMemberOffset(DeviceDeatailEnum.BootSector) - 4

        ' Only a byte equal to 1 counts as set for these flags; Removable stays "NO" from the
        ' reset otherwise.
        If GlobalModeul.Buffer(Offset) = 1 Then
            GlobalModeul.mySysInfo.Devices(Device).BootSector = "Valid"
        Else
            GlobalModeul.mySysInfo.Devices(Device).BootSector = "Not Valid"
        End If

        Offset = GetDeviceMemberOffset(DeviceDeatailEnum.SystemDisk) - 4
        If GlobalModeul.Buffer(Offset) = 1 Then
            GlobalModeul.mySysInfo.Devices(Device).SystemDisk = "YES"
        Else
            GlobalModeul.mySysInfo.Devices(Device).SystemDisk = "NO"
        End If

        If GlobalModeul.Buffer(GetDeviceMemberOffset(DeviceDeatailEnum.Removable) - 4) = 1 Then
            GlobalModeul.mySysInfo.Devices(Device).Removable = "YES"
        End If


        ' A DD4 device also marks the whole system; SwapDevice is never reset to "NO" here.
        If GlobalModeul.Buffer(GetDeviceMemberOffset(DeviceDeatailEnum.DD4Device) - 4) = 1 Then
            GlobalModeul.mySysInfo.Devices(Device).ZBackup = "YES"
            GlobalModeul.mySysInfo.SwapDevice = "YES"

        End If


    End Sub

    ''' <summary>
    ''' Reads the named value under the Swap subkey; "None" is returned as is, anything else goes
    ''' through GetDateString.
    ''' </summary>
    Public Function GetLastImageDate(ByVal Type As String)
        Dim date_value As String
        date_value = GetEzBackupRegistryValue("Swap", Type)
        If date_value = "None" Then
            Return date_value

        End If
        Return GetDateString(date_value)


    End Function


    ''' <summary>
    ''' Returns a string value from a subkey of the product's key under HKLM, or "None" when the
    ''' subkey or value is missing.
    ''' </summary>
    Public Function GetEzBackupRegistryValue(ByVal SubKey As String, ByVal value As String) As String
        Dim subkeyzBackup As RegistryKey
        Dim key As RegistryKey = Registry.LocalMachine

        subkeyzBackup = Registry.LocalMachine
        ' Opened writable, which needs write access to that key; if the key is missing, OpenSubKey
        ' returns Nothing and the next line throws to the caller.
        key = key.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", True)

        subkeyzBackup = key.OpenSubKey(SubKey)
        ' A missing subkey gives "None", the same marker GetLastImageDate checks.
        If subkeyzBackup Is Nothing Then

            key.Close()
            Return "None"
        End If
        Dim RegistryValue As String = CType(subkeyzBackup.GetValue(value), String)


        If RegistryValue Is Nothing Then
            RegistryValue = "None"

        End If

        subkeyzBackup.Close()
        key.Close()

        Return RegistryValue
    End Function

    ''' <summary>
    ''' Parses text in the form "yyyy-MM-dd HH-mm-ss" with the current culture and reformats it as
    ''' month and day, ", yyyy " and the short time; text that does not parse is returned unchanged.
    ''' </summary>
    Public Function GetDateString(ByVal ImageDate As String) As String

        Dim m_dtime As DateTime
        Try
            m_dtime = DateTime.ParseExact(ImageDate, "yyyy-MM-dd HH-mm-ss", Nothing)

        Catch ex As Exception

            Return ImageDate

        End Try


        Return m_dtime.ToString("M") + m_dtime.ToString(", yyyy ") + m_dtime.ToShortTimeString

    End Function

    ''' <summary>
    ''' Reads a value from a subkey of the Swap key; a missing subkey gives "", a missing value
    ''' gives Nothing.
    ''' </summary>
    Public Function GetDriveInfo(ByVal SubKey As String, ByVal Name As String) As String
        Dim key As RegistryKey
        Dim basekey As String
        Dim subkeyzBackup As RegistryKey
        key = Registry.LocalMachine
        Dim RegistryValue As String
        basekey = "Software\SOLROTIA\EzBackup 5.0\Swap"

        subkeyzBackup = Registry.LocalMachine
        subkeyzBackup = key.OpenSubKey(basekey & "\" & SubKey, False)

        If subkeyzBackup Is Nothing Then
            Return ""
        End If
        RegistryValue = CType(subkeyzBackup.GetValue(Name), String)
        subkeyzBackup.Close()
        Return RegistryValue

    End Function

    Public Function GetDeviceRegistryValue_(ByVal Device As String, ByVal Name As String)
        Dim result As String = ""

        Return result
    End Function

    ''' <summary>
    ''' Maps bus codes 1 to 8 to names with a leading space, for example 7 to " USB"; 0 and unknown
    ''' codes give "", and other methods compare against these exact strings.
    ''' </summary>
    Public Shared Function FillInMyBusType(ByVal BusType As Byte) As String
        Dim Description As String = ""
        Select Case BusType
            Case 0
                Description = ""
            Case 1
                Description = " SCSI"
            Case 2
                Description = " ATAPI"
            Case 3
                Description = " ATA"
            Case 4
                Description = " IEEE 1394"
            Case 5
                Description = " SSA"
            Case 6
                Description = " FIBRE"
            Case 7
                Description = " USB"
            Case 8
                Description = " RAID"

        End Select
        Return Description
    End Function

    ''' <summary>
    ''' Protocol codes for the DD4 probe: ATAPI 0, ATA 1, USB 2, and 1 for every other bus text.
    ''' </summary>
    Public Shared Function GetProtocolTypeInHex(ByVal BusType As String) As Byte
        Select Case BusType
            Case " ATAPI"
                Return &H0
            Case " ATA"
                Return &H1
            Case " USB"
                Return &H2
            Case Else
                Return &H1 'default cpu is ATA interface

        End Select
    End Function

    ''' <summary>
    ''' Inverse of FillInMyBusType: the same strings, with their leading spaces, map back to 1 to 8,
    ''' and anything else to 0.
    ''' </summary>
    Public Shared Function GetBusTypeInHex(ByVal BusType As String) As Byte
        Select Case BusType
            Case " SCSI"
                Return 1
            Case " ATAPI"
                Return 2
            Case " ATA"
                Return 3
            Case " IEEE 1394"
                Return 4
            Case " SSA"
                Return 5
            Case " FIBRE"
                Return 6
            Case " USB"
                Return 7
            Case " RAID"
                Return 8
            Case Else
                Return 0 ' unknown
        End Select
    End Function

    ''' <summary>
    ''' Returns the volume GUID path for a mount point such as "Z:\"; a zero result is treated as
    ''' failure and returns "none" padded with spaces.
    ''' </summary>
    Public Shared Function GetVolumeUniqueName(ByVal vol As String) As String
        Dim Buffer_Len As Integer = 261
        Dim Buffer As New Text.StringBuilder(Buffer_Len)
        Dim rc As Integer
        rc = GlobalModeul.GetVolumeNameForVolumeMountPoint(vol, Buffer, Buffer_Len)
        If rc = 0 Then
            Return "none                                   "
        Else
            Return (Buffer.ToString)
        End If
    End Function

    ''' <summary>
    ''' Asks the helper for the partition's type and returns the enum member's name.
    ''' </summary>
    Public Shared Function GetPartitionType(ByVal Device As Byte, ByVal Partition As Byte) As String
        Dim PartitionType As GlobalModeul.PartitionType
        GlobalModeul.Get_PartitionType(Device, Partition, PartitionType)
        Return PartitionType.ToString
    End Function

    Public Shared Function GetPartitionType_A(ByVal Buffer() As Byte, ByVal Partition As Byte) As String
        Dim PartitionType As GlobalModeul.PartitionType
        Dim Offset As Integer
        ' Partition type bytes are expected at consecutive offsets after the first one, so
        ' partition 2 is read two places after _1stPartitionType; an undefined byte value prints
        ' as its number.
        Offset = GetDeviceDetailMemberOffset(GlobalModeul.DeviceDeatailEnum._1stPartitionType + Partition)
        PartitionType = Buffer(Offset)
        Return PartitionType.ToString
    End Function


#Region "card Management"
    ''' <summary>
    ''' Reads the UserRemovalPolicy value from the disk's Classpnp registry key; a missing key or
    ''' any exception gives QuickRemoval, no WMI match gives None, and with several matches the last
    ''' one wins.
    ''' </summary>
    Public Shared Function GetDriveRemovalPolicy(ByVal DriveIndex As Byte) As Enums.OptimizeDriveFor
        ' need to connect with the management instance of this device
        Dim key As RegistryKey
        Dim start_key As String
        Dim regKey As RegistryKey
        Dim PNPDeviceID As String = ""

        Dim tempText As String
        Dim classResult As ManagementObjectSearcher
        Dim ProductId_VendorId As String = ""
        tempText = ""
        start_key = ""
        key = Registry.LocalMachine

        regKey = Registry.LocalMachine

        Dim usbKey As RegistryKey = Registry.LocalMachine
        Dim usbsubkey As RegistryKey = Registry.LocalMachine
        Dim RemovalPolicy As Enums.OptimizeDriveFor = Enums.OptimizeDriveFor.None

        Try

            classResult = New ManagementObjectSearcher(("SELECT PNPDeviceID FROM Win32_DiskDrive WHERE Index=" & DriveIndex))


            For Each disk As ManagementBaseObject In classResult.Get()

                PNPDeviceID = disk("PNPDeviceID").ToString()

                ' Exit Function returns the function's own default, the enum's zero value, not the
                ' local RemovalPolicy.
                If PNPDeviceID = "" Then Exit Function


                start_key = "SYSTEM\CurrentControlSet\Enum\" + PNPDeviceID + "\Device Parameters\Classpnp"
                Dim RegkeyExist As RegistryKey = Registry.LocalMachine.OpenSubKey(start_key, False)
                If RegkeyExist Is Nothing Then
                    Return Enums.OptimizeDriveFor.QuickRemoval
                End If

                regKey = RegkeyExist

                ' A missing value converts from Nothing to the enum's zero value.
                RemovalPolicy = CType(regKey.GetValue("UserRemovalPolicy"), Enums.OptimizeDriveFor)
                regKey.Close()


            Next

        Catch ex As Exception
            RemovalPolicy = Enums.OptimizeDriveFor.QuickRemoval

        End Try
        Return RemovalPolicy

    End Function

    ''' <summary>
    ''' Returns the first disk's symbolic name, or "" when the list is empty or unreadable.
    ''' </summary>
    Public Shared Function GetFirstDevicePath() As String
        Try
            If GlobalModeul.SystemDisks.Count > 0 Then
                Return GlobalModeul.SystemDisks.Item(0).SymbolicName
            End If
        Catch ex As Exception

        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Runs "net use", and for each line whose status is "unavailable" looks up the remote path of
    ''' that drive and reconnects it; any failure ends the scan silently.
    ''' </summary>
    Public Shared Sub ConnectAllNetUseDrives()
        Dim newProcess As New Process

        newProcess.StartInfo.Arguments = String.Format("use")


        newProcess.StartInfo.FileName = "net.exe"
        newProcess.StartInfo.UseShellExecute = False
        newProcess.StartInfo.Verb = "runas"

        newProcess.StartInfo.CreateNoWindow = True
        newProcess.StartInfo.RedirectStandardInput = False
        newProcess.StartInfo.RedirectStandardOutput = True
        newProcess.StartInfo.WorkingDirectory = GlobalModeul.AppPath
        newProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden


        Dim value As String
        Dim lines() As String
        Dim UnvaildDrive As String
        Try

            newProcess.Start()

            ' The whole output is read only after the process has exited.
            newProcess.WaitForExit()

            While (newProcess.StandardOutput.Peek <> -1)
                value = newProcess.StandardOutput.ReadLine

                If value.Contains(":") Then
                    ' Splitting on single spaces leaves an empty token after the status word, so
                    ' the local drive name is taken from index 2, for example "Z:".
                    lines = value.Split(" "c)
                    If lines(0).ToLower = "unavailable" Then
                        ' An empty path means the lookup failed or rejected the name, and no
                        ' reconnect is attempted.
                        UnvaildDrive = GetNetUsePath(lines(2))
                        If UnvaildDrive <> "" Then
                            StartNetDrive(lines(2), UnvaildDrive)
                        End If


                    End If

                End If

            End While

            newProcess.Close()
            newProcess.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs "net use" for one drive and returns its remote path wrapped in double quotes, or "" if
    ''' no remote name line is found or the process fails.
    ''' </summary>
    Public Shared Function GetNetUsePath(ByVal Vol As String) As String
        ' Names containing a quote or a space are rejected so the argument stays a single token.
        If Vol IsNot Nothing AndAlso Vol.IndexOfAny(New Char() {""""c, " "c}) <> -1 Then
            Return ""
        End If

        Dim newProcess As New Process

        newProcess.StartInfo.Arguments = String.Format("use {0}", Vol)


        newProcess.StartInfo.FileName = "net.exe"
        newProcess.StartInfo.UseShellExecute = False
        newProcess.StartInfo.Verb = "runas"

        newProcess.StartInfo.CreateNoWindow = True
        newProcess.StartInfo.RedirectStandardInput = False
        newProcess.StartInfo.RedirectStandardOutput = True
        newProcess.StartInfo.WorkingDirectory = GlobalModeul.AppPath
        newProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

        Dim result As String = ""
        Try

            newProcess.Start()

            newProcess.WaitForExit()

            While (newProcess.StandardOutput.Peek <> -1)
                Dim value As String = newProcess.StandardOutput.ReadLine

                If value.ToLower.Contains("remote name") Then

                    ' Takes the text from the first "\\" to the end of the line and quotes it; a
                    ' line without "\\" throws, and the catch leaves the result "".
                    result = """" & value.Substring(value.IndexOf("\\"), value.Length - value.IndexOf("\\")) & """"
                    Exit While
                End If


            End While
            newProcess.Close()
            newProcess.Dispose()
        Catch ex As Exception

        End Try
        Return result
    End Function

    ''' <summary>
    ''' Reconnects a drive by running "net use" with the drive name and remote path, waiting for it
    ''' to finish and ignoring its output and any failure.
    ''' </summary>
    Public Shared Sub StartNetDrive(ByVal Vol As String, ByVal path As String)
        ' The path may arrive wrapped in quotes as GetNetUsePath returns it, but quotes inside it,
        ' or a quote or space in the drive name, stop the call.
        If (Vol IsNot Nothing AndAlso Vol.IndexOfAny(New Char() {""""c, " "c}) <> -1) OrElse (path IsNot Nothing AndAlso path.Trim(""""c).Contains("""")) Then
            Exit Sub
        End If

        Dim newProcess As New Process

        newProcess.StartInfo.Arguments = String.Format("use {0} {1}", Vol, path)

        newProcess.StartInfo.FileName = "net.exe"
        newProcess.StartInfo.UseShellExecute = False
        newProcess.StartInfo.Verb = "runas"

        newProcess.StartInfo.CreateNoWindow = True
        newProcess.StartInfo.RedirectStandardInput = False
        newProcess.StartInfo.RedirectStandardOutput = True
        newProcess.StartInfo.WorkingDirectory = GlobalModeul.AppPath
        newProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden


        Try

            newProcess.Start()

            newProcess.WaitForExit()
            newProcess.Close()
            newProcess.Dispose()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Writes the removal policy as a DWORD under the disk's Classpnp registry key, creating the
    ''' key if needed, then passes it to GlobalModeul.SetRemovalPolicy; errors for a device are
    ''' logged.
    ''' </summary>
    Public Shared Sub SetDriveRemovalPolicy(ByVal disk As DiskDrive, ByVal removalPolicy As Enums.OptimizeDriveFor)
        ' Runs only when the OS version is exactly major 5, minor 2; every other version returns
        ' at once.
        If GlobalModeul.windowsVersion.Major <> 5 OrElse GlobalModeul.windowsVersion.Minor <> 2 Then
            Exit Sub
        End If
        ' need to connect with the management instance of this device
        Dim start_key As String
        Dim m_Key As RegistryKey
        Dim PNPDeviceID As String = ""

        Dim classResult As ManagementObjectSearcher
        start_key = ""

        m_Key = Registry.LocalMachine


        classResult = New ManagementObjectSearcher(("SELECT PNPDeviceID FROM Win32_DiskDrive WHERE Index=" & disk.DiskIndex))
        For Each disk_manag As ManagementBaseObject In classResult.Get()

            Try
                PNPDeviceID = disk_manag("PNPDeviceID").ToString()

                If PNPDeviceID = "" Then Exit Sub


                start_key = "SYSTEM\CurrentControlSet\Enum\" + PNPDeviceID + "\Device Parameters\Classpnp"
                ' CreateSubKey opens the key, or creates it when missing, with write access.
                m_Key = Registry.LocalMachine.CreateSubKey(start_key)

                m_Key.SetValue("UserRemovalPolicy", removalPolicy, RegistryValueKind.DWord)
                m_Key.Close()
                GlobalModeul.SetRemovalPolicy(disk.SymbolicName, removalPolicy)

                ' Only the first WMI match is updated.
                Exit Sub

            Catch ex As Exception
                WriteToLog("SetDriveRemovalPolicy -> " & ex.Message)

            End Try

        Next

    End Sub
#End Region

End Class
