' Stand-in for the COM Scripting runtime (scrrun.dll: FileSystemObject, Drive, File), which
' cannot be had here. It holds only the members the callers use and answers from
' System.IO.DriveInfo and FileInfo; the volume serial number and a network drive's share come
' from the system (kernel32/mpr on Windows, statvfs and /proc/mounts elsewhere). Off Windows, the
' label of a letter that a volume of the EzImage stand-in's disks holds is that volume's
' ("<image>.info" in EZIMAGE_DISKS: letterN=X, labelN=...).
Imports System.IO
Imports System.Linq
Imports System.Runtime.InteropServices

Namespace Scripting

    Public Enum DriveTypeConst
        UnknownType = 0
        Removable = 1
        Fixed = 2
        Remote = 3
        CDRom = 4
        RamDisk = 5
    End Enum

    Public Class FileSystemObject
        ''' <summary>The drive of a letter ("C", "C:", "C:\") or, off Windows, of any path on it.</summary>
        Public Function GetDrive(ByVal driveSpec As String) As Drive
            If Path.DirectorySeparatorChar = "\"c Then Return New Drive(New DriveInfo(driveSpec))
            ' Mono's DriveInfo takes only a mount point: the one holding the path is taken.
            Dim full As String = Path.GetFullPath(driveSpec)
            Return New Drive(DriveInfo.GetDrives().Where(Function(d) full.StartsWith(d.Name)).OrderBy(Function(d) d.Name.Length).Last(), ImageVolumeLabel(driveSpec))
        End Function

        ''' <summary>The label of the image volume with the letter of driveSpec; Nothing if none has it.</summary>
        Private Shared Function ImageVolumeLabel(ByVal driveSpec As String) As String
            Dim disks As String = Environment.GetEnvironmentVariable("EZIMAGE_DISKS")
            If String.IsNullOrEmpty(disks) OrElse Not Directory.Exists(disks) OrElse driveSpec.Length < 2 OrElse driveSpec(1) <> ":"c Then Return Nothing
            For Each info As String In Directory.GetFiles(disks, "*.info").OrderBy(Function(f) f, StringComparer.Ordinal)
                Dim lines As String() = IO.File.ReadAllLines(info)
                Dim slot As String = lines.Where(Function(l) l Like "letter[1-4]=?" AndAlso Char.ToUpperInvariant(l(8)) = Char.ToUpperInvariant(driveSpec(0))).Select(Function(l) l.Substring(6, 1)).FirstOrDefault()
                If slot IsNot Nothing Then Return If(lines.LastOrDefault(Function(l) l.StartsWith("label" & slot & "=")), "label0=").Substring(7)
            Next
            Return Nothing
        End Function

        Public Function FileExists(ByVal fileSpec As String) As Boolean
            Return IO.File.Exists(fileSpec)
        End Function

        Public Function GetFile(ByVal filePath As String) As File
            If Not IO.File.Exists(filePath) Then Throw New FileNotFoundException("File not found", filePath)
            Return New File(New FileInfo(filePath))
        End Function
    End Class

    Public Class FileSystemObjectClass
        Inherits FileSystemObject
    End Class

    Public Class File
        Private ReadOnly _Info As FileInfo

        Friend Sub New(ByVal info As FileInfo)
            _Info = info
        End Sub

        Public ReadOnly Property DateCreated As Date
            Get
                Return _Info.CreationTime
            End Get
        End Property

        Public ReadOnly Property DateLastModified As Date
            Get
                Return _Info.LastWriteTime
            End Get
        End Property
    End Class

    Public Class Drive
        Private ReadOnly _Info As DriveInfo
        Private ReadOnly _Label As String

        Friend Sub New(ByVal info As DriveInfo, Optional ByVal label As String = Nothing)
            _Info = info
            _Label = label
        End Sub

        Public ReadOnly Property IsReady As Boolean
            Get
                Return _Info.IsReady
            End Get
        End Property

        Public ReadOnly Property VolumeName As String
            Get
                Return If(_Label, _Info.VolumeLabel)
            End Get
        End Property

        Public ReadOnly Property TotalSize As Long
            Get
                Return _Info.TotalSize
            End Get
        End Property

        Public ReadOnly Property DriveType As DriveTypeConst
            Get
                Select Case _Info.DriveType
                    Case IO.DriveType.Removable : Return DriveTypeConst.Removable
                    Case IO.DriveType.Fixed : Return DriveTypeConst.Fixed
                    Case IO.DriveType.Network : Return DriveTypeConst.Remote
                    Case IO.DriveType.CDRom : Return DriveTypeConst.CDRom
                    Case IO.DriveType.Ram : Return DriveTypeConst.RamDisk
                    Case Else : Return DriveTypeConst.UnknownType
                End Select
            End Get
        End Property

        ''' <summary>The share a network drive is mapped to; "" for any other drive.</summary>
        Public ReadOnly Property ShareName As String
            Get
                If _Info.DriveType <> IO.DriveType.Network Then Return ""
                If Path.DirectorySeparatorChar = "\"c Then
                    Dim buf As New Text.StringBuilder(512)
                    Return If(WNetGetConnection(_Info.Name.TrimEnd("\"c), buf, buf.Capacity) = 0, buf.ToString(), "")
                End If
                For Each line As String In IO.File.ReadAllLines("/proc/mounts")
                    Dim f As String() = line.Split(" "c)
                    If f.Length > 1 AndAlso f(1) = _Info.Name Then Return f(0)
                Next
                Return ""
            End Get
        End Property

        Public ReadOnly Property SerialNumber As Integer
            Get
                If Path.DirectorySeparatorChar = "\"c Then
                    Dim serial, maxLen, flags As UInteger
                    If Not GetVolumeInformation(_Info.Name, Nothing, 0, serial, maxLen, flags, Nothing, 0) Then Throw New IOException("Device unavailable")
                    Return BitConverter.ToInt32(BitConverter.GetBytes(serial), 0)
                End If
                ' struct statvfs on 64-bit Linux: f_fsid is its ninth 8-byte field.
                Dim st(255) As Byte
                If statvfs(_Info.Name, st) <> 0 Then Throw New IOException("Device unavailable")
                Return BitConverter.ToInt32(st, 64)
            End Get
        End Property

        <DllImport("kernel32.dll", CharSet:=CharSet.Unicode)>
        Private Shared Function GetVolumeInformation(ByVal root As String, ByVal name As Text.StringBuilder, ByVal nameSize As Integer, ByRef serial As UInteger, ByRef maxLen As UInteger, ByRef flags As UInteger, ByVal fs As Text.StringBuilder, ByVal fsSize As Integer) As Boolean
        End Function

        <DllImport("mpr.dll", CharSet:=CharSet.Unicode)>
        Private Shared Function WNetGetConnection(ByVal local As String, ByVal remote As Text.StringBuilder, ByRef length As Integer) As Integer
        End Function

        <DllImport("libc")>
        Private Shared Function statvfs(ByVal path As String, ByVal buf As Byte()) As Integer
        End Function
    End Class

End Namespace
