Imports System.Runtime.InteropServices

''' <summary>
''' Windows' virtual disk service (virtdisk.dll, Windows 7 and later): open, attach, detach a VHD
''' file and read the physical path of the attached disk. VhdWizard and SnapFileAnalyzer use it.
''' </summary>
Public Class VirtualDisk

    Public ReadOnly VIRTUAL_STORAGE_TYPE_VENDOR_MICROSOFT As New Guid("EC984AEC-A0F9-47e9-901F-71415A66345B")

    Public Enum VIRTUAL_DISK_ACCESS_MASK As Integer
        VIRTUAL_DISK_ACCESS_NONE = 0
        VIRTUAL_DISK_ACCESS_ATTACH_RO = &H10000
        VIRTUAL_DISK_ACCESS_ATTACH_RW = &H20000
        VIRTUAL_DISK_ACCESS_DETACH = &H40000
        VIRTUAL_DISK_ACCESS_GET_INFO = &H80000
        VIRTUAL_DISK_ACCESS_CREATE = &H100000
        VIRTUAL_DISK_ACCESS_METAOPS = &H200000
        VIRTUAL_DISK_ACCESS_READ = &HD0000
        VIRTUAL_DISK_ACCESS_ALL = &H3F0000
        VIRTUAL_DISK_ACCESS_WRITABLE = &H320000
    End Enum

    Public Enum OPEN_VIRTUAL_DISK_FLAG As Integer
        OPEN_VIRTUAL_DISK_FLAG_NONE = 0
        OPEN_VIRTUAL_DISK_FLAG_NO_PARENTS = 1
        OPEN_VIRTUAL_DISK_FLAG_BLANK_FILE = 2
        OPEN_VIRTUAL_DISK_FLAG_BOOT_DRIVE = 4
    End Enum

    Public Enum OPEN_VIRTUAL_DISK_VERSION As Integer
        OPEN_VIRTUAL_DISK_VERSION_UNSPECIFIED = 0
        OPEN_VIRTUAL_DISK_VERSION_1 = 1
    End Enum

    Public Enum ATTACH_VIRTUAL_DISK_VERSION As Integer
        ATTACH_VIRTUAL_DISK_VERSION_UNSPECIFIED = 0
        ATTACH_VIRTUAL_DISK_VERSION_1 = 1
    End Enum

    Public Enum ATTACH_VIRTUAL_DISK_FLAG As Integer
        ATTACH_VIRTUAL_DISK_FLAG_NONE = 0
        ATTACH_VIRTUAL_DISK_FLAG_READ_ONLY = 1
        ATTACH_VIRTUAL_DISK_FLAG_NO_DRIVE_LETTER = 2
        ATTACH_VIRTUAL_DISK_FLAG_PERMANENT_LIFETIME = 4
        ATTACH_VIRTUAL_DISK_FLAG_NO_LOCAL_HOST = 8
    End Enum

    Public Enum DETACH_VIRTUAL_DISK_FLAG As Integer
        DETACH_VIRTUAL_DISK_FLAG_NONE = 0
    End Enum

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure VIRTUAL_STORAGE_TYPE
        Public DeviceId As Integer
        Public VendorId As Guid
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure OPEN_VIRTUAL_DISK_PARAMETERS_VERSION1
        Public RWDepth As UInteger
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure OPEN_VIRTUAL_DISK_PARAMETERS
        Public Version As OPEN_VIRTUAL_DISK_VERSION
        Public Vesrion1 As OPEN_VIRTUAL_DISK_PARAMETERS_VERSION1
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure ATTACH_VIRTUAL_DISK_PARAMETERS
        Public Version As ATTACH_VIRTUAL_DISK_VERSION
        Public Reserved As UInteger
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure OVERLAPPED
        Public Internal As IntPtr
        Public InternalHigh As IntPtr
        Public Offset As UInteger
        Public OffsetHigh As UInteger
        Public hEvent As IntPtr
    End Structure

    <DllImport("virtdisk.dll", CharSet:=CharSet.Unicode)> _
    Public Shared Function OpenVirtualDisk(ByRef VirtualStorageType As VIRTUAL_STORAGE_TYPE, ByVal Path As String, ByVal VirtualDiskAccessMask As VIRTUAL_DISK_ACCESS_MASK, ByVal Flags As OPEN_VIRTUAL_DISK_FLAG, ByRef Parameters As OPEN_VIRTUAL_DISK_PARAMETERS, ByRef Handle As IntPtr) As Integer
    End Function

    <DllImport("virtdisk.dll", CharSet:=CharSet.Unicode)> _
    Public Shared Function AttachVirtualDisk(ByVal VirtualDiskHandle As IntPtr, ByVal SecurityDescriptor As IntPtr, ByVal Flags As ATTACH_VIRTUAL_DISK_FLAG, ByVal ProviderSpecificFlags As Integer, ByRef Parameters As ATTACH_VIRTUAL_DISK_PARAMETERS, ByVal Overlapped As IntPtr) As Integer
    End Function

    <DllImport("virtdisk.dll", CharSet:=CharSet.Unicode)> _
    Public Shared Function GetVirtualDiskPhysicalPath(ByVal VirtualDiskHandle As IntPtr, ByRef DiskPathSizeInBytes As Integer, ByVal DiskPath As System.Text.StringBuilder) As Integer
    End Function

    <DllImport("virtdisk.dll", CharSet:=CharSet.Unicode)> _
    Public Shared Function DetachVirtualDisk(ByVal VirtualDiskHandle As IntPtr, ByVal Flags As DETACH_VIRTUAL_DISK_FLAG, ByVal ProviderSpecificFlags As Integer) As Integer
    End Function

    <DllImport("kernel32.dll", SetLastError:=True)> _
    Public Shared Function CloseHandle(ByVal hObject As IntPtr) As Boolean
    End Function

End Class
