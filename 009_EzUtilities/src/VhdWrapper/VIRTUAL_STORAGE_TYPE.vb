' Holds a storage device type and vendor GUID, and converts implicitly into the matching
' VHD_STORAGE_TYPE.
Namespace VhdWrapper

#Region "These classes replace the structures used in the VHD .dll"

#Region "Version 1 of structures"

#Region "VirtualDisk API V1 Structures"

    Friend Structure VIRTUAL_STORAGE_TYPE
        Public DeviceId As STORAGE_TYPE_DEVICE
        Public VendorId As Guid

        ''' <summary>
        ''' Widening lets callers pass this structure where a VHD_STORAGE_TYPE is expected; the
        ''' device enum is cast by its numeric value and the GUID is copied unchanged.
        ''' </summary>
        Public Shared Widening Operator CType(ByVal storageType As VIRTUAL_STORAGE_TYPE) As VHD_STORAGE_TYPE
            Return New VHD_STORAGE_TYPE() With _
              {.DeviceId = CType(storageType.DeviceId, VHD_STORAGE_TYPE_DEVICE), .VendorId = storageType.VendorId}
        End Operator

    End Structure

#End Region

#End Region

#End Region

End Namespace
