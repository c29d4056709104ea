' Stand-in for SOLROTIA.Win32, the maker's own Win32 wrapper library, which is not in the repo.
' It holds only the members that parts 004, 008 and 009 call, and hands the work on to the
' .NET Framework (System.Diagnostics.Process, System.IO.DriveInfo, Environment.OSVersion).

Public Enum WindowsVersions
    v2000
    UpgradeToXP
    Reserved2
    Reserved3
    NT
    XP
    Vista
    Server2008
End Enum

''' <summary>Process handles: a handle is the process id of a process that was found running.</summary>
Public Module WinFunctions
    Public Const PROCESS_QUERY_INFORMATION As Integer = &H400
    Private ReadOnly Opened As New Dictionary(Of Integer, Process)

    Public Function OpenProcess(ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Boolean, ByVal dwProcessId As Integer) As Integer
        Try
            Dim p As Process = Process.GetProcessById(dwProcessId)
            SyncLock Opened
                Opened(dwProcessId) = p
            End SyncLock
            Return dwProcessId
        Catch ex As ArgumentException
            Return 0
        End Try
    End Function

    ''' <summary>Gives STILL_ACTIVE while the process runs, then its exit code; 0 for an unknown handle.</summary>
    Public Function GetExitCodeProcess(ByVal hProcess As Integer, ByRef lpExitCode As Integer) As Integer
        Dim p As Process = Nothing
        SyncLock Opened
            If Not Opened.TryGetValue(hProcess, p) Then Return 0
        End SyncLock
        p.Refresh()
        If p.HasExited Then
            lpExitCode = p.ExitCode
        Else
            lpExitCode = winapiIMPL.STILL_ACTIVE
        End If
        Return 1
    End Function
End Module

Public Module winapiIMPL
    Public Const STILL_ACTIVE As Integer = &H103
End Module

Public Class Windows
    ''' <summary>The running Windows version, from Environment.OSVersion.</summary>
    Public Shared Function GetVersion() As WindowsVersions
        Dim v As Version = Environment.OSVersion.Version
        If v.Major >= 6 Then Return WindowsVersions.Vista
        If v.Major = 5 AndAlso v.Minor >= 1 Then Return WindowsVersions.XP
        If v.Major = 5 Then Return WindowsVersions.v2000
        Return WindowsVersions.NT
    End Function

    Public Shared Function GetDiskFreeSpace(ByVal drive As String, ByRef FreeBytesAvailable As ULong, ByRef TotalBytes As ULong, ByRef TotalFreeBytes As ULong) As Boolean
        Try
            Dim info As New IO.DriveInfo(drive)
            FreeBytesAvailable = CULng(info.AvailableFreeSpace)
            TotalBytes = CULng(info.TotalSize)
            TotalFreeBytes = CULng(info.TotalFreeSpace)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
