Imports System.Runtime.InteropServices

Namespace VhdWrapper

    ''' <summary>Kinds of virtual storage device (Windows' VIRTUAL_STORAGE_TYPE_DEVICE_* values).</summary>
    Friend Enum STORAGE_TYPE_DEVICE As Integer
        UNKNOWN = 0
        ISO = 1
        VHD = 2
        VHDX = 3
    End Enum

    ''' <summary>The same device kinds as the virtdisk calls take them.</summary>
    Friend Enum VHD_STORAGE_TYPE_DEVICE As Integer
        VIRTUAL_STORAGE_TYPE_DEVICE_UNKNOWN = 0
        VIRTUAL_STORAGE_TYPE_DEVICE_ISO = 1
        VIRTUAL_STORAGE_TYPE_DEVICE_VHD = 2
        VIRTUAL_STORAGE_TYPE_DEVICE_VHDX = 3
    End Enum

    ''' <summary>Windows' VIRTUAL_STORAGE_TYPE as passed to virtdisk.dll.</summary>
    <StructLayout(LayoutKind.Sequential)> _
    Friend Structure VHD_STORAGE_TYPE
        Public DeviceId As VHD_STORAGE_TYPE_DEVICE
        Public VendorId As Guid
    End Structure

End Namespace
