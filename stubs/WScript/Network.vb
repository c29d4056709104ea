' Stand-in for the COM object WScript.Network of Windows Script Host, which cannot be had here.
' CreateObject("WScript.Network") finds this class by its ProgId. It holds only the members the
' callers use: network drives are those the system reports as such, and removing one is handed
' on to "net use <drive> /delete".
Imports System.Collections
Imports System.IO
Imports System.Runtime.InteropServices

Namespace WScript

    <ProgId("WScript.Network")>
    Public Class Network

        ''' <summary>A flat list of pairs: a drive ("Z:") then its remote path.</summary>
        Public Function EnumNetworkDrives() As ArrayList
            Dim list As New ArrayList
            For Each d As DriveInfo In DriveInfo.GetDrives()
                If d.DriveType = DriveType.Network Then
                    list.Add(d.Name.TrimEnd("\"c))
                    list.Add(RemoteOf(d.Name))
                End If
            Next
            Return list
        End Function

        Public Sub RemoveNetworkDrive(ByVal name As String)
            Using p As Process = Process.Start(New ProcessStartInfo("net", String.Format("use ""{0}"" /delete", name)) With {.UseShellExecute = False, .CreateNoWindow = True})
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New COMException("This network connection does not exist.")
            End Using
        End Sub

        Private Shared Function RemoteOf(ByVal root As String) As String
            If Path.DirectorySeparatorChar <> "\"c Then
                For Each line As String In File.ReadAllLines("/proc/mounts")
                    Dim f As String() = line.Split(" "c)
                    If f.Length > 1 AndAlso f(1) = root Then Return f(0)
                Next
            End If
            Return ""
        End Function
    End Class

End Namespace
