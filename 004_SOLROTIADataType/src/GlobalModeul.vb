Imports System.Runtime.InteropServices

''' <summary>
''' Shared state, types and native entry points of the library (EzImage.dll, EzDupliwin.dll and
''' Windows), used unqualified by this part and as SOLROTIA.DataType.GlobalModeul by the others.
''' </summary>
Public Module GlobalModeul

    Public Enum ReturnCodes
        SUCCESS = 0
        FAILURE = 1
        Cancled = 2
        C_OK = SUCCESS
        Sucess = SUCCESS
    End Enum

    Public Enum BackupModes
        ImageBackup
        Mirroring
        IncrementalPartition
        FileBackup
        Invalid
        Sync
        IncrementalImage
        ShadowImage
        TimeMachine
        Server
        Normal
        Network
        Select_Normall
        OffSiteCopy
        BackupToNetworkLocation
        BackupToHardDiskDrive
        ExactCopy_Sync
        Synchronization
        ImageCloudBackup
        Incremental
        SmartIncremental
    End Enum

    <Serializable()> Public Class ApplicationList
    End Class
    Public Class Partition
    End Class
    Public Class VolumeInformation
    End Class
    Public Class Verstions
    End Class
    Public Class ModuleVersion
    End Class

    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure EzImageVersion
        Dim Status As Byte
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=11)> _
        Dim Version As String
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure EzImageVersions
        Dim Units As Byte
        Dim Size As Integer
        Dim Dll As EzImageVersion
        Dim Sys As EzImageVersion
        Dim Snap As EzImageVersion
        Dim Mount As EzImageVersion
        Dim Spy As EzImageVersion
    End Structure

    ''' <summary>Members of the native device record (GetDeviceDetailMemberOffset, GetDeviceMemberOffset).</summary>
    Public Enum SysDeviceInfoMember
        _DiskNumber
        _Removable
        _InterfaceType
        _VendorId
        _ProductId
        _SerialNo
        _DriveLetter
        _Total_Partitions
        _PartitionStyle
        _DiskSignature
        _DeviceGuid
        _BytesPerSector
        _CylinenderBoandry
        _IsSystemDisk
        _BootableDisk
        _DD4Device
        _ConfigurationPortId
        _48Bit_LBA_Support
        _HPA_Enabled
        _MaxNativeAddress
    End Enum

    ''' <summary>Data of one volume of a device layout (GetDiskVolumeData_A, GetDeviceLayOutOffset_A).</summary>
    Public Enum VolumeDataType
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
        BytesPerSector
    End Enum

    ''' <summary>A command queued for the DupliDisk-5 serial port (DupliDisk5.processRequest).</summary>
    Public Structure DD5Request
        Dim valid As Boolean
        Dim Buffer() As Byte
        Dim CommandSize As Integer
        Dim ExpectedData As Integer
        Dim TimeOutCounter As Integer
        Dim status As Integer
        Dim ReciveBuffer() As Byte
    End Structure

    Public ReadOnly Property AppPath() As String
        Get
            Return Application.StartupPath & IO.Path.DirectorySeparatorChar
        End Get
    End Property

    Public Const ConfigurationFile As String = "EzConfiguration.dat"
    Public DataTypeLogPath As String = AppPath & "Logs\DataType.log"
    Public StatsticsFile As String = AppPath & "statistics.solrotia"
    Public HelpTopicPath As String = AppPath & "EzBackup_v5_Manual.pdf"
    Public MessagePath As String = AppPath & "Messages.dat"
    Public ProductKey_KEY As String = "Software\SOLROTIA\EzBackup 5.0\"

    Public LicenseSystem As Object
    Public IsWow64 As Boolean = False
    Public windowsVersion As Version = Environment.OSVersion.Version
    Public FSys As New Scripting.FileSystemObject
    Public Current_Configuration As ConfigurationSetting.CurrentConfigurationInfo

    Public SystemDisks As New List(Of DiskDrive)
    Public SystemVolumes As New List(Of String)
    Public mySysInfo As DupliDisk5.SystemInfo
    Public Buffer() As Byte
    Public DD5CommandList As New List(Of DD5Request)
    Public SerialPortIsBuzy As Boolean = False
    Public EnabeNotification As Boolean = False

    Public Sub WriteToLog(ByVal sText As String)
        GlobalFunctions.WriteToLog(sText)
    End Sub

    Public Sub LaunchURL(ByVal url As String)
        GlobalFunctions.LaunchURL(url)
    End Sub

    Public Function IsInternetConnectionAvailable() As Boolean
        Return GlobalFunctions.IsInternetConnectionAvailable()
    End Function

    Public Function GetRegistrationUserID(ByVal InfoTitle As String) As String
        Return GlobalFunctions.GetRedistrationInfo(InfoTitle)
    End Function

#Region "EzImage.dll"
    Public Declare Function GetEzImageVersion Lib "EzImage" Alias "GetEzImageComponentsVerstion" (ByRef Versions As EzImageVersions) As ReturnCodes
    Public Declare Function ConvertToLong Lib "EzImage.dll" (ByVal Byte0 As Byte, ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte) As UInt32
    Public Declare Function ConvertToULongLong Lib "EzImage.dll" (ByVal Byte0 As Byte, ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte, ByVal Byte4 As Byte, ByVal Byte5 As Byte, ByVal Byte6 As Byte, ByVal Byte7 As Byte) As ULong
    Public Declare Function ModifyDiskSignature Lib "EzImage" (ByVal DevicePath As String, ByRef NewSignature As UInt32) As Integer
    Public Declare Function RegisterBackupModeWithEzWatch Lib "EzImage" (ByVal BackupMode As BackupModes) As Integer

    Public Declare Function GetStorageDevicesGuids Lib "EzImage" (ByRef Buffer As Byte, ByRef SizeOfPointer As Long, ByVal BufferSize As ULong, ByRef SizeAllocate As ULong) As Integer
    Public Declare Function SetStorageDevicesData Lib "EzImage.dll" () As Integer
    Public Declare Function GetStorageDevicesInfoLength Lib "EzImage.dll" (ByVal Device As Integer) As Integer
    Public Declare Function GetDeviceInformation Lib "EzImage.dll" (ByVal Device As Integer, ByRef Buffer As Byte) As Integer
    Public Declare Function GetDeviceDetialInformation Lib "EzImage" (ByVal DeviceName As String, ByRef Buffer As Byte) As Integer
    Public Declare Function GetDeviceGuid Lib "EzImage" (ByVal Device As Byte, ByRef pMemory As Byte) As Integer
    Public Declare Function GetDevicePath Lib "EzImage" (ByVal Device As Byte, ByRef pMemory As Byte) As Integer
    Public Declare Function GetDiskDriveLetters Lib "EzImage.dll" (ByVal DiskIndex As Integer, ByRef Drives As Byte) As Integer
    Public Declare Function GetDeviceMemberOffset Lib "EzImage.dll" (ByVal Member As Integer) As Integer
    Public Declare Function GetDeviceDetailMemberOffset Lib "EzImage" (ByVal Member As Integer) As Integer
    Public Declare Function GetDD4DeviceOffset_A Lib "EzImage" (ByVal Member As Integer) As Integer
    Public Declare Function Get_PartitionType Lib "EzImage" (ByVal Device As Byte, ByVal Partition As Byte, ByRef PType As PartitionType) As Integer
    Public Declare Function Get_DiskCapacity Lib "EzImage" (ByVal DeviceName As String) As ULong
    Public Declare Function Get_DeviceCapacity Lib "EzImage.dll" (ByVal Device As Byte) As ULong

    Public Declare Function GetDeviceLayOutOffset_A Lib "EzImage" (ByVal Volume As Byte, ByVal DataType As VolumeDataType) As Integer
    Public Declare Function GetDiskVolumeData_A Lib "EzImage" (ByRef DeviceLayOut As Byte, ByVal Volume As Byte, ByVal DataType As VolumeDataType) As ULong
    Public Declare Function GetVolumeSerialNumber_A Lib "EzImage" (ByVal Volume As Byte, ByVal DataType As VolumeDataType, ByRef DeviceLayOut As Byte) As UInteger
    Public Declare Function GetGptPartionType_B Lib "EzImage" (ByRef DeviceLayOut As Byte, ByVal Volume As Byte) As Guid
    Public Declare Function SetDeviceLayOut_B Lib "EzImage" (ByVal DeviceName As String, ByRef DeviceLayOut As Byte) As Integer
    Public Declare Function SetElteRaDeviceLayOut_A Lib "EzImage" (ByRef ElteRaInfo As Byte, ByRef DeviceLayOut As Byte, ByVal Length As UInteger) As Integer

    Public Declare Function GetCurrentVolumeSerialNumber Lib "EzImage" (ByVal Volume As String) As UInteger
    Public Declare Function GeCurrentVolumeDiskSignature Lib "EzImage" (ByVal Volume As String, ByRef DiskSignature As UInteger) As Integer
    Public Declare Function IsVolumeOnCurentDiskDrive Lib "EzImage" (ByVal DiskIndex As Integer, ByVal Volume As String) As Integer

    Public Declare Ansi Function IsThatDD4Device_A Lib "EzImage" (ByVal DeviceName As String, ByRef DD4Information As Byte, ByVal [Interface] As DupliDisk5.DD4ProtocolTransfer, ByVal PassWord As Char) As Integer
    Public Declare Ansi Function IsThatDD5Device_A Lib "EzImage" (ByVal DeviceName As String, ByRef DD5Information As Byte, ByVal [Interface] As DupliDisk5.DD4ProtocolTransfer, ByVal PassWord As Char) As Integer
    Public Declare Function IsEzTouchPressed Lib "EzImage" (ByVal EzTouchId As Enums.EzTouchIndetification, ByVal Device As Integer) As Integer
    Public Declare Function IsEzTouchPressed_A Lib "EzImage" (ByVal EzTouchId As Enums.EzTouchIndetification, ByVal DeviceName As String) As Integer
    Public Declare Function SetRemovalPolicy Lib "EzImage" (ByVal DeviceName As String, ByVal RemovalPolicy As Integer) As Integer
    Public Declare Ansi Function Get_Vhd_Snap_FileProgressStatus Lib "EzImage" (ByVal ImageOrSnapshotFilePath As String, ByRef Status As Integer) As Integer
    Public Declare Function UnMountVhd Lib "EzImage" (ByVal DriveLetter As String) As Integer
#End Region

#Region "Windows"
    Public Declare Function Wow64DisableWow64FsRedirection Lib "kernel32" (ByRef OldValue As Long) As Boolean
    Public Declare Function Wow64RevertWow64FsRedirection Lib "kernel32" (ByVal OldValue As Long) As Boolean
    Public Declare Function IsWow64Process Lib "kernel32" (ByVal hProcess As IntPtr, ByRef Wow64Process As Boolean) As Boolean
    Public Declare Function GetCurrentProcess Lib "kernel32" () As IntPtr
    Public Declare Function GetVolumeNameForVolumeMountPoint Lib "kernel32" Alias "GetVolumeNameForVolumeMountPointA" (ByVal lpszVolumeMountPoint As String, ByVal lpszVolumeName As System.Text.StringBuilder, ByVal cchBufferLength As Integer) As Integer
    Public Declare Function ActivateWindow Lib "user32" Alias "SetForegroundWindow" (ByVal hWnd As IntPtr) As Boolean
#End Region

End Module
