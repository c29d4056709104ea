''' <summary>
''' Image files mounted as volumes (GlobalFunctions.mountedImages) and the requests that mount them.
''' </summary>
Namespace VhdFiles

    Public Structure ImageFile
        Dim FullPath As String
        Dim MountPoint As String
        Dim Display As String
        Dim FileRestore As Boolean
        Dim VhdHandle As IntPtr
    End Structure

    Public Structure MountRequest
        Dim FileName As String
        Dim MountPoint As String
        Dim Type As String
        Dim Display As String
        Dim FileRestore As Boolean
        Dim VhdHandle As IntPtr
    End Structure

    Public Enum EzImageSnapshotStatus
        NONE
        SNAP_CLOSED
    End Enum

End Namespace
