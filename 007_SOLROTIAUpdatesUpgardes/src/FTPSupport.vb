Imports System.IO
Imports EnterpriseDT.Net.Ftp
Imports EnterpriseDT.Util.Debug
Imports System.Web.Services.Protocols
Imports System.Runtime.InteropServices
Imports SOLROTIA.DataType.GlobalFunctions
Imports DSOFile
Imports System.Threading
Imports SOLROTIA.Updates_Upgardes.WebServices


''' <summary>
''' Checks a web service for newer versions of the installed files, downloads the chosen ones over
''' FTP and puts them in place, and also records the versions of the local install. GetLatestUpdate
''' sends OS and registration details, keeps only the offered files that
''' IsInstalledFileShouldBeReplaced accepts, and hands them to ViewUpdatedFiles. ViewUpdatedFiles
''' runs one download at a time on the shared BackgroundWorker DownLoadFile, which stages each file
''' in APPDATAPATH and then moves it to Apppath Updates\ before it is copied to its install path, or
''' passed to an installer if copying fails. CreateFileVersionList goes the other way: it scans the
''' install folder and writes binary, tab-separated and XML version lists. FTP_GetFileSize must run
''' before Progress or GetTransferInfo, because they divide by the shared _FileSize it sets and keep
''' the last seen length in _PreviosFileSize.
''' </summary>
Public Class FTPSupport

    Private _Progress As Integer
    Private _Status As String
    Private _BPSRate As String
    Private _Transferred As Long
    Private _SecondsRemaining As Integer
    Private _BPS As Double
    Private _PreviousSecondsRemaining As Integer
    Private _PreviousFileSize As Long
    Private _DownloadInProgress As Boolean
    Private _AbortRequested As Boolean = False
    Private _ExpectedDownloadSize As Long = -1
    Private _TotalExpectedDownloadSize As Long = -1
    Private _FtpConnection As FTPConnection
    Private _DownloadProgress As Object = New System.Timers.Timer()
    ''' <summary>
    ''' Entry point of the native library, mapped by Alias to a differently spelled export. It fills
    ''' a caller-allocated buffer and returns a status in which 0 means success. The public wrapper
    ''' with the same name takes a ByRef EzImageVersions instead of an IntPtr, so VB picks between
    ''' the two by argument type.
    ''' </summary>
    Private Declare Function GetEzImageVersion Lib "EzImage.dll" Alias "GetEzImageComponentsVerstion" (ByVal version As IntPtr) As Integer

    ''' <summary>
    ''' Last local file length seen by Progress or GetTransferInfo. GetBPS and GetTransferInfo
    ''' report growth since this value as a rate labelled per second, so the figure is a real
    ''' per-second rate only when callers poll once a second.
    ''' </summary>
    Private Shared _PreviosFileSize As Long
    Private DOWNLOADPATH As String = APPDATAPATH & "Downloads\"
    Private Shared _CurrentVersionInformationPath As String
    Private _ComponentCurrentlyDownloading As Integer

    ''' <summary>
    ''' Remote file size set by FTP_GetFileSize and used as the divisor for percentages. While it is
    ''' 0 the percentage cannot be converted to Long, so Progress returns 0 and GetTransferInfo
    ''' returns False.
    ''' </summary>
    Private Shared _FileSize As Long = 0
    Private Const SECS As Integer = 1000
    Private Const FTP_TIMEOUT_INFINITE As Integer = &H7FFFFFFF
    Private Const ERROR_FILE_NOT_FOUND As Integer = 2
    Private Const ERROR_ACCESS_DENIED As Integer = 5

    ''' <summary>
    ''' Host, user and password that GetFtpConnection uses for every connection this class opens.
    ''' </summary>
    Private Const FTP_DOWNLOAD_SITE As String = "ftp.updates.example"
    Private Const FTP_UPDATE_USER As String = "<FTP_USER>"
    Private Const FTP_PASSWORD As String = "<FTP_PASSWORD>"

    Private Const FTP_UPDATE_USER_MIVEZO As String = "<FTP_USER_MIVEZO>"
    Private Const FTP_PASSWORD_MIVEZO As String = "<FTP_PASSWORD_MIVEZO>"

    Const WEB_SERVICE_TIMEOUT As Integer = 2000

    ''' <summary>
    ''' Per-user staging folder. DownLoadFile_DoWork writes each download here before moving it on,
    ''' and GetLatestUpdate deletes the top-level files here before every update run. The trailing
    ''' backslash is required because file names are appended to it directly.
    ''' </summary>
    Public Shared APPDATAPATH As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\SOLROTIA\Updates\"
    ''' <summary>
    ''' Install folder. The code appends names to it directly, so it is expected to end with a
    ''' backslash. Its first three characters are used as the drive root when a server-side path is
    ''' moved onto this machine's drive.
    ''' </summary>
    Public Shared Apppath As String = GetIntallDir()
    ''' <summary>
    ''' Drivers folder. GetSysFileVersions reads the .sys files here, and ViewUpdatedFiles copies
    ''' here any update whose CurrentFilePath contains system32\.
    ''' </summary>
    Public Shared SystemPath As String = Environment.SystemDirectory + "\drivers\"

    ''' <summary>
    ''' Set only by GetLatestUpdate. IsInstalledFileShouldBeReplaced and ViewUpdatedFiles read it to
    ''' redirect Program Files paths to Program Files (x86). Before GetLatestUpdate runs it stays
    ''' False, so paths are not redirected.
    ''' </summary>
    Public Shared Is64Bit As Boolean = False

    ''' <summary>
    ''' GetEzImageVersion casts the native status straight to this enum: 0 gives SUCCESS, 1 gives
    ''' FAILURE and 2 gives Cancled. Any other status becomes an unnamed enum value.
    ''' </summary>
    Enum ReturnCodes
        SUCCESS
        FAILURE
        Cancled
    End Enum
    ''' <summary>
    ''' Native layout of one component entry: a status byte followed by an 11-byte ANSI field. Pack
    ''' 1 removes padding, so each entry takes 12 bytes. A ByValTStr field of size 11 reserves one
    ''' byte for the terminator, which leaves at most 10 characters of text.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1, Charset:=CharSet.Ansi)> _
    Public Structure EzImageVersion
        Const StringLen As Integer = 11
        Public Status As Byte
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=StringLen)> Public Version As String
    End Structure
    ''' <summary>
    ''' Field order must match the native buffer exactly: a 1-byte count, a 4-byte size, then five
    ''' 12-byte entries, 65 bytes in all. That fits inside the 256-byte block GetEzImageVersion
    ''' allocates.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1, Charset:=CharSet.Ansi)> _
    Public Structure EzImageVersions
        Public Units As Byte
        Public Size As Integer
        Public Dll As EzImageVersion
        Public Sys As EzImageVersion
        Public Snap As EzImageVersion
        Public Mount As EzImageVersion
        Public Spy As EzImageVersion
    End Structure

    ''' <summary>
    ''' Opens its own connection, asks the server for the file's size, stores it in _FileSize for
    ''' the progress helpers, and closes the connection. The Long size is narrowed to Integer on
    ''' return, so a size above Integer.MaxValue raises OverflowException even though _FileSize
    ''' already holds it. Errors from connecting or from GetSize are not caught here.
    ''' </summary>
    Public Shared Function FTP_GetFileSize(ByVal FilePath As String) As Integer
        Dim m_FtpConnection As New FTPConnection
        m_FtpConnection = GetFtpConnection()

        _FileSize = m_FtpConnection.GetSize(FilePath)

        m_FtpConnection.Close()

        Return _FileSize


    End Function

    ''' <summary>
    ''' Downloads one file on a new connection and also returns that connection through the ByRef
    ''' parameter. Connection errors come from GetFtpConnection, outside the Try, and reach the
    ''' caller. Transfer errors show a message box and return False.
    ''' </summary>
    Public Shared Function FTP_Download(ByVal RemoteFilePath As String, ByVal LocalFilePath As String, ByRef FtpConnection As FTPConnection) As Boolean
        Dim m_FtpConnection As New FTPConnection
        m_FtpConnection = GetFtpConnection()

        FtpConnection = m_FtpConnection

        ' Creates any missing folders on the local path so the download has somewhere to write.
        ' The call does nothing when the folder already exists.
        System.IO.Directory.CreateDirectory(Path.GetDirectoryName(LocalFilePath))
        Try
            ' The library takes the local path first and the remote path second.
            m_FtpConnection.DownloadFile(LocalFilePath, RemoteFilePath)
        Catch ex As Exception
            MsgBox("FTP_Download ->" & ex.Message)
            Return False
        End Try

        m_FtpConnection.Close()

        Return True
    End Function
    ''' <summary>
    ''' Same pattern as FTP_Download in the upload direction. Unlike the download, it creates no
    ''' folder, and UploadFile again takes the local path first.
    ''' </summary>
    Public Shared Function FTP_UpLoad(ByVal RemoteFilePath As String, ByVal LocalFilePath As String, ByRef FtpConnection As FTPConnection) As Boolean
        Dim m_FtpConnection As New FTPConnection
        m_FtpConnection = GetFtpConnection()
        FtpConnection = m_FtpConnection

        Try
            m_FtpConnection.UploadFile(LocalFilePath, RemoteFilePath)
        Catch ex As Exception
            MsgBox("FTP_UpLoad ->" & ex.Message)
            Return False
        End Try

        m_FtpConnection.Close()


        Return True
    End Function

    ''' <summary>
    ''' Accepts a name only if it can serve as a single path segment. Empty names, "." and "..", and
    ''' any name containing an invalid file-name character, including \ and /, are rejected. For
    ''' example "..\x.dll" gives False and "Core.dll" gives True. Callers check this before
    ''' appending a server-supplied name to a local folder.
    ''' </summary>
    Private Shared Function IsPlainFileName(ByVal Name As String) As Boolean
        If String.IsNullOrEmpty(Name) Then Return False
        If Name = "." OrElse Name = ".." Then Return False
        Return Name.IndexOfAny(Path.GetInvalidFileNameChars()) < 0
    End Function

    ''' <summary>
    ''' Every call builds and connects a fresh connection, and the caller must close it. Binary mode
    ''' transfers bytes unchanged. Passive mode makes the client open the data connections, which
    ''' works through client-side NAT. Connect throws if the server cannot be reached or login
    ''' fails.
    ''' </summary>
    Private Shared Function GetFtpConnection() As FTPConnection
        Dim m_FtpConnection As New FTPConnection
        With m_FtpConnection
            .Password = FTP_PASSWORD
            .UserName = FTP_UPDATE_USER
            .TransferType = FTPTransferType.BINARY
            .Timeout = 10000
            .ServerAddress = FTP_DOWNLOAD_SITE
            .ConnectMode = FTPConnectMode.PASV
            .Connect()
        End With
        Return m_FtpConnection
    End Function
    ''' <summary>
    ''' Reports the growth since the previous poll as a rate and the share of _FileSize received as
    ''' a percentage. Example: the last length was 1,048,576 and the file is now 1,572,864, so the
    ''' difference is 524,288, which shows as "512.00 KB/sec". With _FileSize at 3,145,728 the
    ''' progress is 50. When the file does not exist, both ByRef values are left unchanged and the
    ''' result is True.
    ''' </summary>
    Public Shared Function GetTransferInfo(ByVal FilePath As String, ByRef Progress As Long, ByRef Rate As String) As Boolean

        Dim FileSize As Double = 0


        ' A FileInfo can be built for a path that does not exist. It takes its data on the first
        ' read of Length and reuses it afterwards, so the rate, the baseline and the percentage
        ' below all use one snapshot.
        Dim FileTorent As New FileInfo(FilePath)


        If File.Exists(FilePath) Then

            Try
                FileSize = (FileTorent.Length - _PreviosFileSize)
                Rate = BpsToString(FileSize)
            Catch ex As Exception
                ' If the length cannot be read, the rate is reported as "0.00 bytes/sec" and the
                ' caller gets False.
                FileSize = 0
                Rate = BpsToString(FileSize)
                Return False
            End Try

            Try
                _PreviosFileSize = FileTorent.Length

                Progress = (FileTorent.Length * 100) / _FileSize
            Catch ex As Exception
                Return False
            End Try
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns the percentage of _FileSize already present locally, and moves the rate baseline as
    ''' a side effect. VB's / gives a Double that is rounded to Long on return, for example 512 of
    ''' 1024 gives 50. A missing file or a failed division, such as when _FileSize is 0, returns 0.
    ''' </summary>
    Public Shared Function Progress(ByVal FilePath As String) As Long
        Dim Percent As Long = 0
        If File.Exists(FilePath) Then
            Try
                Dim FileTorent As New FileInfo(FilePath)

                _PreviosFileSize = FileTorent.Length

                Percent = (FileTorent.Length * 100) / _FileSize

            Catch ex As Exception

            End Try
        End If
        Return Percent
    End Function

    ''' <summary>
    ''' Rate since the last Progress or GetTransferInfo call. It does not move the baseline itself,
    ''' so repeated GetBPS calls each measure from that same earlier length. A missing file gives
    ''' "0.00 bytes/sec".
    ''' </summary>
    Public Shared Function GetBPS(ByVal FilePath As String) As String
        Dim bps As Double = 0
        If File.Exists(FilePath) Then
            Try
                Dim FileTorent As New FileInfo(FilePath)
                bps = (FileTorent.Length - _PreviosFileSize)

            Catch ex As Exception
                Throw ex
            End Try
        End If
        Return BpsToString(bps)
    End Function

    ''' <summary>
    ''' Divides by 1024 while the value is at least 921.6, which is 90% of 1024, so a value moves to
    ''' the next unit once it reaches 90% of it. For example, 900 gives "900.00 bytes/sec" and 1000
    ''' gives "0.98 KB/sec". Negative differences, from a shrinking file, stay in bytes.
    ''' </summary>
    Private Shared Function BpsToString(ByVal bps As Double) As String
        Dim x As Integer = 0

        'pick whats the 'largest' Unit of measurement we can be up to
        Dim asUnits As String = "bytes,KB,MB,GB,TB,PB,EB,ZB,YB"
        Dim sUnits As String() = asUnits.Split(",")
        While bps >= 921.6
            bps /= 1024
            x += 1
        End While
        Return String.Format("{0:0.00} {1}/sec", bps, sUnits(x))


    End Function 'BpsToString

    ''' <summary>
    ''' Collects version records from fixed places under RootPath, then writes them out through
    ''' SaveFilesVersions and UpdateCurrentVersionInformation. RootPath must end with a backslash
    ''' because subfolder names are appended to it. Each folder block has its own Try, so a missing
    ''' folder or a failure skips the rest of that block only. Only the first block reports its
    ''' error.
    ''' </summary>
    Public Shared Sub CreateFileVersionList(Optional ByVal Path_ As String = "")
        Dim FilesList As New List(Of EzBackupUpdates.EzFilesVersions)
        Dim RootPath As String


        ' VB treats Nothing as equal to "", so passing Nothing also selects Apppath.
        If Path_ = "" Then
            RootPath = Apppath
        Else
            RootPath = Path_

        End If

        FilesList.Clear()


        Try
            For Each fl As String In Directory.GetFiles(RootPath)
                ' The extension test is case-sensitive, so a file ending in ".EXE" is not listed.
                ' The exclusions below look for the text anywhere in the full path, not only in
                ' the file name.
                If Path.GetExtension(fl) = ".exe" Then
                    If fl.Contains("AxInterop") Then Continue For
                    If fl.Contains("Interop") Then Continue For
                    If fl.Contains("Microsoft") Then Continue For
                    If fl.Contains("Infragistics") Then Continue For

                    Dim FileTorent As New FileInfo(fl)
                    Dim Ver As New EzBackupUpdates.EzFilesVersions
                    Dim FileVer As FileVersionInfo = FileVersionInfo.GetVersionInfo(fl)
                    Ver.Name = Path.GetFileName(fl)
                    Ver.Version = FileVer.FileVersion
                    Ver.RelativeInstallPath = Path.GetDirectoryName(fl)
                    Ver.LastWriteTime = IO.File.GetLastWriteTime(fl)
                    Ver.LastWriteTimeUtc = IO.File.GetLastWriteTimeUtc(fl)
                    Ver.Description = FileVer.FileDescription
                    Ver.Size = FileTorent.Length

                    FilesList.Add(Ver)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        Try
            ' Second pass over the same folder for .dll files, with one extra exclusion. Errors
            ' here are ignored silently.
            For Each fl As String In Directory.GetFiles(RootPath)
                If Path.GetExtension(fl) = ".dll" Then
                    If fl.Contains("AxInterop") Then Continue For
                    If fl.Contains("Interop") Then Continue For
                    If fl.Contains("Microsoft") Then Continue For
                    If fl.Contains("Infragistics") Then Continue For
                    If fl.Contains("gwlang") Then Continue For

                    Dim FileTorent As New FileInfo(fl)
                    Dim Ver As New EzBackupUpdates.EzFilesVersions
                    Dim FileVer As FileVersionInfo = FileVersionInfo.GetVersionInfo(fl)
                    Ver.Name = Path.GetFileName(fl)
                    Ver.Version = FileVer.FileVersion
                    Ver.Description = FileVer.FileDescription
                    Ver.RelativeInstallPath = Path.GetDirectoryName(fl)
                    Ver.LastWriteTime = IO.File.GetLastWriteTime(fl)
                    Ver.LastWriteTimeUtc = IO.File.GetLastWriteTimeUtc(fl)
                    Ver.Size = FileTorent.Length

                    FilesList.Add(Ver)
                End If
            Next
        Catch ex As Exception

        End Try

        '' The following information is needed if we want to download system files
        GetSysFileVersions(FilesList)
        Try
            ' A missing folder makes GetFiles throw, and the Catch skips only this block.
            For Each fl As String In Directory.GetFiles(RootPath & "Avi Files")
                If Path.GetExtension(fl) = ".avi" Then

                    Dim FileTorent As New FileInfo(fl)
                    Dim Ver As New EzBackupUpdates.EzFilesVersions
                    Dim FileVer As FileVersionInfo = FileVersionInfo.GetVersionInfo(fl)
                    Ver.Name = Path.GetFileName(fl)
                    Ver.Version = FileVer.FileVersion
                    Ver.Description = FileVer.FileDescription
                    Ver.RelativeInstallPath = Path.GetDirectoryName(fl)
                    Ver.LastWriteTime = IO.File.GetLastWriteTime(fl)
                    Ver.LastWriteTimeUtc = IO.File.GetLastWriteTimeUtc(fl)
                    Ver.Size = FileTorent.Length

                    FilesList.Add(Ver)
                End If
            Next
        Catch ex As Exception

        End Try

        Try
            For Each fl As String In Directory.GetFiles(RootPath & "Help")
                If Path.GetExtension(fl) = ".pdf" Then

                    Dim FileTorent As New FileInfo(fl)
                    Dim Ver As New EzBackupUpdates.EzFilesVersions
                    Dim FileVer As FileVersionInfo = FileVersionInfo.GetVersionInfo(fl)
                    Ver.Name = Path.GetFileName(fl)
                    Ver.Version = FileVer.FileVersion
                    Ver.Description = FileVer.FileDescription
                    Ver.RelativeInstallPath = Path.GetDirectoryName(fl)
                    Ver.LastWriteTime = IO.File.GetLastWriteTime(fl)
                    Ver.LastWriteTimeUtc = IO.File.GetLastWriteTimeUtc(fl)
                    Ver.Size = FileTorent.Length
                    ' PDFs usually carry no version resource, so FileVersion is Nothing, which VB
                    ' compares as equal to "". In that case the document's revision number is read
                    ' through the single-argument GetFileVersion.
                    If Ver.Version = "" Then
                        Ver.Version = GetFileVersion(fl)
                    End If

                    FilesList.Add(Ver)
                End If
            Next
        Catch ex As Exception

        End Try

        Try
            For Each fl As String In Directory.GetFiles(RootPath & "Restore")
                If Path.GetExtension(fl) = ".exe" Then
                    ' Only Recovery.exe is kept from this folder, and the name match is
                    ' case-sensitive.
                    If Path.GetFileName(fl) <> "Recovery.exe" Then Continue For
                    Dim FileTorent As New FileInfo(fl)
                    Dim Ver As New EzBackupUpdates.EzFilesVersions
                    Dim FileVer As FileVersionInfo = FileVersionInfo.GetVersionInfo(fl)
                    Ver.Name = Path.GetFileName(fl)
                    Ver.Version = FileVer.FileVersion
                    Ver.Description = FileVer.FileDescription
                    Ver.RelativeInstallPath = Path.GetDirectoryName(fl)
                    Ver.LastWriteTime = IO.File.GetLastWriteTime(fl)
                    Ver.LastWriteTimeUtc = IO.File.GetLastWriteTimeUtc(fl)
                    Ver.Size = FileTorent.Length

                    FilesList.Add(Ver)
                End If
            Next
        Catch ex As Exception

        End Try

        Try
            For Each fl As String In Directory.GetFiles(RootPath & "Restore")
                If Path.GetExtension(fl) = ".dll" Then
                    ' Only a file named exactly ezImage.dll is kept.
                    If Path.GetFileName(fl) <> "ezImage.dll" Then Continue For
                    Dim FileTorent As New FileInfo(fl)
                    Dim FileVer As FileVersionInfo = FileVersionInfo.GetVersionInfo(fl)
                    Dim Ver As New EzBackupUpdates.EzFilesVersions

                    Ver.Name = Path.GetFileName(fl)
                    Ver.Version = FileVer.FileVersion
                    Ver.Description = FileVer.FileDescription
                    Ver.RelativeInstallPath = Path.GetDirectoryName(fl)
                    Ver.LastWriteTime = IO.File.GetLastWriteTime(fl)
                    Ver.LastWriteTimeUtc = IO.File.GetLastWriteTimeUtc(fl)
                    Ver.Size = FileTorent.Length

                    FilesList.Add(Ver)
                End If
            Next
        Catch ex As Exception

        End Try

        Try
            For Each fl As String In Directory.GetFiles(RootPath & "RecoveryCD")
                If Path.GetExtension(fl) = ".iso" Then
                    Dim FileTorent As New FileInfo(fl)
                    Dim Ver As New EzBackupUpdates.EzFilesVersions
                    Dim FileVer As FileVersionInfo = FileVersionInfo.GetVersionInfo(fl)
                    'Put in some random versions for now

                    Ver.Name = Path.GetFileName(fl)
                    Ver.Version = "2.0.00.00"
                    Ver.Description = "EzBackup Recovery CD"
                    Ver.RelativeInstallPath = Path.GetDirectoryName(fl)
                    Ver.LastWriteTime = IO.File.GetLastWriteTime(fl)
                    Ver.LastWriteTimeUtc = IO.File.GetLastWriteTimeUtc(fl)
                    Ver.Size = FileTorent.Length
                    ' Takes the version of a Recovery.exe entry if the Restore block added one.
                    ' That only works because that block ran earlier; if several match, the last
                    ' one wins, and with none the fixed version stays.
                    For Each f As EzBackupUpdates.EzFilesVersions In FilesList
                        If f.Name = "Recovery.exe" Then Ver.Version = f.Version
                    Next
                    FilesList.Add(Ver)
                End If


            Next
        Catch ex As Exception

        End Try
        ' Both outputs are written into RootPath itself, not into the staging folder.
        SaveFilesVersions(RootPath, FilesList)

        UpdateCurrentVersionInformation(RootPath, FilesList)


    End Sub
    ''' <summary>
    ''' Adds records for four fixed driver files. Files that are absent are skipped, because
    ''' GetFileVersion returns False without adding anything.
    ''' </summary>
    Private Shared Sub GetSysFileVersions(ByRef FilesList As List(Of EzBackupUpdates.EzFilesVersions))

        GetFileVersion(SystemPath & "EzImage.sys", FilesList)
        GetFileVersion(SystemPath & "EzWatch.sys", FilesList)
        GetFileVersion(SystemPath & "EzSnap.sys", FilesList)
        GetFileVersion(SystemPath & "EzMount.sys", FilesList)
    End Sub
    ''' <summary>
    ''' Overload of the string-returning GetFileVersion below, chosen by the number of arguments. It
    ''' returns False and adds nothing when the file does not exist. The FileInfo is built before
    ''' that check, which is harmless because its constructor does not touch the disk.
    ''' </summary>
    Private Shared Function GetFileVersion(ByVal FilePath As String, ByRef FilesList As List(Of EzBackupUpdates.EzFilesVersions)) As Boolean

        Dim FileTorent As New FileInfo(FilePath)
        Dim Ver As New EzBackupUpdates.EzFilesVersions
        If File.Exists(FilePath) = False Then Return False
        Dim FileVer As FileVersionInfo = FileVersionInfo.GetVersionInfo(FilePath)
        Ver.Name = Path.GetFileName(FilePath)
        Ver.Version = FileVer.FileVersion
        Ver.Description = FileVer.FileDescription
        Ver.RelativeInstallPath = Path.GetDirectoryName(FilePath)
        Ver.LastWriteTime = IO.File.GetLastWriteTime(FilePath)
        Ver.LastWriteTimeUtc = IO.File.GetLastWriteTimeUtc(FilePath)
        Ver.Size = FileTorent.Length

        FilesList.Add(Ver)
        Return True

    End Function
    Private Shared Sub SaveFilesVersions(ByVal AppPath As String, ByVal FilesList As List(Of EzBackupUpdates.EzFilesVersions))
        'This function save the files versions to disk to allow the updater to
        'do a "ILCopy" file version check
        Dim Writ As String

        ' Both output files are overwritten on each run. Errors here are not caught and propagate
        ' out of CreateFileVersionList.
        Dim FILENAME As String = AppPath & "FilesVersions.dat"

        Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim fs As IO.FileStream = New IO.FileStream(FILENAME, FileMode.Create, FileAccess.Write)

        formatter.Serialize(fs, FilesList)
        fs.Close()

        Dim sw As IO.StreamWriter = IO.File.CreateText(AppPath & "FilesVersions.txt")
        For Each ver As EzBackupUpdates.EzFilesVersions In FilesList
            ' Each text line holds: name, four tabs, version, size, local write time, description,
            ' two tabs, folder.
            Writ = ver.Name & vbTab & vbTab & vbTab & vbTab & ver.Version & vbTab & ver.Size & vbTab & ver.LastWriteTime & vbTab & ver.Description & vbTab & vbTab & ver.RelativeInstallPath

            sw.WriteLine(Writ)
            Writ = ""
        Next
        sw.Close()
    End Sub
    ''' <summary>
    ''' Builds a one-product VersionInformation and serializes it to CurrentVerstions.xml under
    ''' AppPath. Any failure, such as an unwritable folder, is ignored.
    ''' </summary>
    Public Shared Sub UpdateCurrentVersionInformation(ByVal AppPath As String, ByVal FilesList As List(Of EzBackupUpdates.EzFilesVersions))
        Try

            Dim AL As New ArrayList()
            Dim PV As New VersionInformation()
            Dim appDataFile As String = AppPath & "CurrentVerstions.xml"

            ' A VB array size is an upper bound, so these arrays hold 2, 2 and FilesList.Count + 1
            ' elements. The loop fills indexes 0 to Count - 1, and the remaining elements keep
            ' default structure values.
            PV.Products = New VersionInformation.Product(1) {}
            PV.Products(0).Versions = New VersionInformation.Version(1) {}
            PV.Products(0).Versions(0).Components = New VersionInformation.Component(FilesList.Count) {}

            PV.Products(0).name = "EzBackup"
            PV.Products(0).latestVersion = "5.0"
            AL.Add(PV)
            PV.Products(0).Versions(0).versionNumber = "111"
            Dim index As Integer = 0
            For Each Ver As EzBackupUpdates.EzFilesVersions In FilesList
                PV.Products(0).Versions(0).Components(index).name = Ver.Name
                ' The Date is turned into a string using the current culture's format.
                PV.Products(0).Versions(0).Components(index).lastModified = Ver.LastWriteTime
                PV.Products(0).Versions(0).Components(index).version = Ver.Version
                PV.Products(0).Versions(0).Components(index).installerRequired = "False"
                PV.Products(0).Versions(0).Components(index).description = Ver.Description
                PV.Products(0).Versions(0).Components(index).relativeInstallPath = Ver.RelativeInstallPath
                index = index + 1
            Next

            'Save it...
            Dim stream As New FileStream(appDataFile, FileMode.Create)
            Dim pvSerial As New Xml.Serialization.XmlSerializer(GetType(VersionInformation))
            ' A UTF8Encoding built with no arguments writes no byte-order mark.
            Dim xmlOut As Xml.XmlWriter = New Xml.XmlTextWriter(stream, New System.Text.UTF8Encoding())
            pvSerial.Serialize(xmlOut, PV)
            ' Closing the XmlTextWriter also closes the FileStream under it. FileMode.Create has
            ' already emptied the file, so a failure during Serialize can leave it partly written.
            xmlOut.Close()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs the whole update flow: gather OS and registration details, ask the web service, choose
    ''' the files, clear the staging folders, then download and install through ViewUpdatedFiles.
    ''' The result is True when at least one file was queued, whatever ViewUpdatedFiles reports. The
    ''' result is False when the service call returns False or throws, because the function then
    ''' reaches its end without a Return.
    ''' </summary>
    Public Shared Function GetLatestUpdate(ByVal EzBackupAssambly As String, ByVal EzBackupBuild As String, Optional ByVal Silent As Boolean = False) As Boolean
        Dim Ver As WebServices.EzUpdates.EzUpdatesInfo
        Dim UR As New UpadteReminder
        Dim UpdateFileList As New List(Of WebServices.EzUpdates.EzFilesVersions)
        Dim Eu As WebServices.EzUpdates.EzUpdate
        Ver = New WebServices.EzUpdates.EzUpdatesInfo()
        Ver.CurrentVer = New WebServices.EzUpdates.VersionInfo
        Ver.PreviosVer = New WebServices.EzUpdates.VersionInfo
        Ver.LastVer = New WebServices.EzUpdates.VersionInfo


        Ver.OEMNam = GetOemName()
        Ver.Is64bitOs = AreWeRunningWindows64Bit()
        Ver.IsWindows2000 = IsThatWindows2000()
        ' Stored in the shared field so later path rewrites in this class use the same answer.
        Is64Bit = Ver.Is64bitOs
        Ver.TotalFiles = 0
        UR.Inquiry(Silent)

        Ver.CurrentVer.Assembly = EzBackupAssambly
        Ver.CurrentVer.Build = EzBackupBuild

        Ver.UserDomain = Environment.UserDomainName
        Ver.UserEmail = GetRedistrationInfo("Email")
        Eu = New WebServices.EzUpdates.EzUpdate

        Try
            ' After the call returns True, the code reads TotalFiles, UpdateType, ModifiedFile and
            ' ModifiedFilesList from the same Ver object.
            If Eu.GetLatestUpdate(Ver) Then
                'The next case is when there are no updates available

                If Ver.TotalFiles = 0 Then
                    If Silent Then
                        UR.Close()
                        Return False
                    Else
                        UR.Visible = False
                        UR.LabelMessage.Text = String.Format("No updates are available.{0}Your EzBackup is up-to-date", vbCrLf)
                        UR.PanelUpdateMessage.BringToFront()
                        UR.UBUdateOpenFiles.Tag = "Close"
                        UR.Message()
                        Application.DoEvents()
                        Return False
                    End If
                End If

                UR.LabelFileName.Visible = True
                UR.LabelUpdateType.Text = String.Format("Update Type - {0}", Ver.UpdateType.ToString())

                ' A Major update carries exactly one file, ModifiedFile, so the counter is fixed
                ' at file 1.
                Select Case Ver.UpdateType
                    Case WebServices.EzUpdates.UpdateType.Major
                        UR.LabelFileName.Text = String.Format("File Name  - {0}", Ver.ModifiedFile)
                        UR.LabelCounter.Text = String.Format("File {0} out of {1}", 1, Ver.TotalFiles)
                        UpdateFileList.Add(Ver.ModifiedFile)


                    Case Else
                        'Loop through the list and add all the files that need update to the list
                        Dim i As Integer = 1 ' We have the first file already so start at 1 not 0 

                        ' i advances for every listed file, replaced or not, so that
                        ' ModifiedFileIndex always equals the entry's position in
                        ' ModifiedFilesList.
                        For Each ModifiedFile As WebServices.EzUpdates.EzFilesVersions In Ver.ModifiedFilesList
                            Try
                                Dim vN As New WebServices.EzUpdates.EzFilesVersions
                                If IsInstalledFileShouldBeReplaced(ModifiedFile) Then
                                    ' ModifiedFile is cleared first so that a
                                    ' GetNextUpdateFileName call that returns no file is caught by
                                    ' the Nothing check below. For example, the third entry has i
                                    ' = 3, so it asks for index 2.
                                    Ver.ModifiedFile = Nothing
                                    Ver.ModifiedFileIndex = i - 1
                                    Eu.GetNextUpdateFileName(Ver)
                                    i += 1
                                    If Ver.ModifiedFile Is Nothing Then Continue For
                                    If Ver.ModifiedFile.Name = "Skip" Then Continue For
                                    If Is64Bit Then Ver.ModifiedFile.RelativeInstallPath = Ver.ModifiedFile.RelativeInstallPath.Replace("Program Files", "Program Files (x86)")
                                    ' Replaces the server's drive root with the local one. For
                                    ' example, "D:\Program Files\App" with Apppath "C:\Program
                                    ' Files\App\" becomes "C:\Program Files\App". String.Replace
                                    ' changes every occurrence of those three characters, and a
                                    ' drive root normally occurs only at the start.
                                    Ver.ModifiedFile.RelativeInstallPath = Ver.ModifiedFile.RelativeInstallPath.Replace(Ver.ModifiedFile.RelativeInstallPath.Substring(0, 3), Apppath.Substring(0, 3))
                                    UpdateFileList.Add(Ver.ModifiedFile)
                                    UR.LabelFileName.Text = String.Format("File Name  - {0}", Ver.ModifiedFile.Name)
                                    UR.LabelCounter.Text = String.Format("File {0} out of {1}", i, Ver.TotalFiles)
                                    Application.DoEvents()

                                Else
                                    i = i + 1
                                End If

                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                        Next
                End Select

                ' This form is closed before any download starts, because ViewUpdatedFiles opens
                ' its own.
                UR.Close()

                'Cleanup before starting the update
                'Erase all the files in the download directory if any
                Directory.CreateDirectory(APPDATAPATH)
                Try
                    For Each fileN As String In Directory.GetFiles(APPDATAPATH)
                        File.Delete(fileN)
                    Next

                Catch ex As Exception

                End Try

                'Erase any file in the updates directory
                Try
                    ' Clearing Updates\ means ViewUpdatedFiles' later existence check for the
                    ' Major file sees only what this run downloaded. A missing folder throws and
                    ' is ignored.
                    For Each fileN As String In Directory.GetFiles(Apppath + "Updates\")
                        File.Delete(fileN)
                    Next

                Catch ex As Exception

                End Try

                ViewUpdatedFiles(Ver.UpdateType, UpdateFileList)
                Return UpdateFileList.Count <> 0

            End If

        Catch ex As Exception
            ' Errors are written to the log rather than shown, and the function then returns
            ' False.
            WriteToLog("GetLatestUpdate -> " & ex.Message)
        End Try

    End Function
    Public Shared Function IsInstalledFileShouldBeReplaced(ByRef EzFile As WebServices.EzUpdates.EzFilesVersions) As Boolean
        Dim Ver2 As New WebServices.EzUpdates.EzFilesVersions
        Dim FileN As String = String.Format("{0}\{1}", EzFile.RelativeInstallPath, EzFile.Name)
        ' Moves the server-side path onto this machine's drive, and on 64-bit Windows into Program
        ' Files (x86), before checking for the file.
        FileN = FileN.Replace(FileN.Substring(0, 3), Apppath.Substring(0, 3))

        If Is64Bit Then FileN = FileN.Replace("Program Files", "Program Files (x86)")

        If Not File.Exists(FileN) Then Return True

        Dim fileVer As FileVersionInfo = FileVersionInfo.GetVersionInfo(FileN)


        ' Versions that both parse compare by number (10.0 is above 9.0); others, such as a file without one, as text.
        Dim OfferedVer As Version = Nothing, InstalledVer As Version = Nothing
        ' If the installed file has no version resource, FileVersion is Nothing, which fails to
        ' parse and compares as "" in the text comparison. Any non-empty offered version then
        ' counts as newer.
        If If(Version.TryParse(EzFile.Version, OfferedVer) AndAlso Version.TryParse(fileVer.FileVersion, InstalledVer), OfferedVer > InstalledVer, EzFile.Version > fileVer.FileVersion) Then Return True

        Dim NewFile As New FileInfo(FileN)

        ' .Date drops the time of day, so two files written on the same day never count as later
        ' here.
        If (NewFile.LastWriteTimeUtc.Date > EzFile.LastWriteTimeUtc.Date) AndAlso _
            (NewFile.LastWriteTime.Date > EzFile.LastWriteTime.Date) Then
            Return False
        End If

        If NewFile.Length <> EzFile.Size Then Return True

        Return False
    End Function
    ''' <summary>
    ''' Writes one "Name@RelativeInstallPath" line per file, for example "Core.dll@C:\Program
    ''' Files\App". The file is recreated on every call, so only the latest list is kept.
    ''' </summary>
    Public Shared Sub SaveModifiedFilesList(ByVal List As List(Of WebServices.EzUpdates.EzFilesVersions))
        Dim sw As IO.StreamWriter = IO.File.CreateText(Apppath + "UpdateFiles.txt")
        For Each ver As WebServices.EzUpdates.EzFilesVersions In List
            sw.WriteLine(String.Format("{0}@{1}", ver.Name, ver.RelativeInstallPath))

        Next
        sw.Close()
    End Sub
    ''' <summary>
    ''' Downloads each file in turn on the shared worker, polling the staged file for progress, then
    ''' installs it or records it as failed. The function returns False for an empty list or a
    ''' cancelled dialog. For Major updates it returns whether the upgrade file arrived. For other
    ''' updates it returns True even when some files failed and were passed to the installer.
    ''' </summary>
    Public Shared Function ViewUpdatedFiles(ByVal UpdateType As WebServices.EzUpdates.UpdateType, ByVal UpdateFileList As List(Of WebServices.EzUpdates.EzFilesVersions)) As Boolean
        If UpdateFileList.Count = 0 Then Exit Function
        Dim UR As New UpadteReminder
        Dim Progress As Integer = 0

        Dim FailedList As New List(Of WebServices.EzUpdates.EzFilesVersions)
        Dim CurrentFileIndex As Integer = 1
        Select Case UpdateType
            Case WebServices.EzUpdates.UpdateType.Major
                UR.Text = "EzBackup Upgarde Wizard"
                UR.RBUpdateNow.Text = "Upgrade Now"

            Case Else
                UR.Text = "EzBackup Update Wizard"
                UR.RBUpdateNow.Text = "Update Now"

        End Select

        Application.DoEvents()

        If UR.ShowUpadtes_A(UpdateFileList, False) = DialogResult.Cancel Then
            UR.Dispose()
            Exit Function
        End If

        UR.UltraProgressBar1.Value = 0
        UR.PanelUpdateProgress.BringToFront()
        UR.Show()
        Application.DoEvents()
        ' RunWorkerAsync throws if the worker is still busy, so the loop below must drain each
        ' download before the next one starts.
        For Each Ver As WebServices.EzUpdates.EzFilesVersions In UpdateFileList


            UR.LblUpdateFile.Text = Ver.Name
            UR.UltraProgressBar1.Value = 0
            UR.LabelFileNumber.Text = String.Format("{0} out of {1}", CurrentFileIndex, UpdateFileList.Count)
            DownLoadFile.RunWorkerAsync(Ver)

            ' When called on the UI thread, IsBusy becomes False only after the worker's
            ' completion callback runs on this thread. That happens inside Application.DoEvents,
            ' so the loop depends on the DoEvents call to end.
            While DownLoadFile.IsBusy
                Try
                    If File.Exists(APPDATAPATH & Ver.Name) Then
                        Dim FileTorent As New FileInfo(APPDATAPATH & Ver.Name)
                        ' After DoWork moves the file to Updates\, it is no longer in APPDATAPATH,
                        ' so the bar keeps its last value. A Size of 0 makes the conversion throw,
                        ' and the Catch leaves the bar unchanged.
                        Progress = (FileTorent.Length * 100) / Ver.Size
                    End If

                    UR.UltraProgressBar1.Value = Progress
                    Application.DoEvents()
                Catch ex As Exception

                End Try


            End While
            Select Case UpdateType
                Case WebServices.EzUpdates.UpdateType.Major
                    FailedList.Add(Ver)
                Case Else
                    Try
                        ' Checking the name before building paths makes a bad name land in
                        ' FailedList through the Catch.
                        If Not IsPlainFileName(Ver.Name) Then Throw New ArgumentException(Ver.Name)
                        Dim p As String = Ver.RelativeInstallPath.Replace(Ver.RelativeInstallPath.Substring(0, 3), Apppath.Substring(0, 3)) & "\" & Ver.Name
                        Dim s As String = Apppath & "Updates\" & Ver.Name
                        ' Files bound for system32 go to the drivers folder and also to a copy
                        ' under Apppath. For example, EzSnap.sys on 64-bit Windows also goes to
                        ' "...\system32\x64\ezsnap.sys". ToLower lowercases the whole path, which
                        ' does no harm on case-insensitive Windows paths.
                        If Ver.CurrentFilePath.ToLower.Contains("system32\") Then
                            File.Copy(s, SystemPath & Ver.Name, True)
                            Dim driverspath As String = String.Format("{0}system32\x86\{1}", Apppath, Ver.Name)
                            If Is64Bit Then driverspath = driverspath.ToLower.Replace("system32\x86", "system32\x64")
                            File.Copy(s, driverspath, True)
                        Else
                            File.Copy(s, p, True)
                        End If

                        ' The staged copy is deleted only after every copy has succeeded. A failed
                        ' copy leaves it in Updates\ and adds the entry to FailedList.
                        File.Delete(s)
                    Catch ex As Exception
                        FailedList.Add(Ver)
                    End Try

                    CurrentFileIndex = CurrentFileIndex + 1
            End Select


        Next

        Select Case UpdateType
            Case WebServices.EzUpdates.UpdateType.Major

                UR.Close()
                ' The upgrade starts only when the single Major file has a plain name and actually
                ' reached Updates\.
                If IsPlainFileName(UpdateFileList.Item(0).Name) AndAlso (IO.File.Exists(Apppath & "Updates\" & UpdateFileList.Item(0).Name)) Then
                    MajorUpgardeDownLoad(UpdateFileList.Item(0))


                    ViewUpdatedFiles = True
                Else
                    ViewUpdatedFiles = False
                End If

            Case Else


                ' Failed files are written to UpdateFiles.txt before the installer is started from
                ' a new UpadteReminder.
                If FailedList.Count <> 0 Then
                    SaveModifiedFilesList(FailedList)
                    UR.Close()
                    Application.DoEvents()
                    Dim ur2 As New UpadteReminder
                    ur2.StartInstaller()
                Else


                End If
                UR.Close()
                ViewUpdatedFiles = True

        End Select
    End Function
    ''' <summary>
    ''' Passes only the file name to StartUpgrade. The file is expected in Apppath Updates\, where
    ''' ViewUpdatedFiles has just checked for it.
    ''' </summary>
    Public Shared Sub MajorUpgardeDownLoad(ByVal VerInfo As WebServices.EzUpdates.EzFilesVersions)
        Application.DoEvents()


        Dim ur2 As New UpadteReminder

        ur2.StartUpgrade(VerInfo.Name)
    End Sub
    ''' <summary>
    ''' Runs the full GetLatestUpdate flow, dialogs, downloads and installs included, not just a
    ''' check.
    ''' </summary>
    Public Shared Function AnyAvalibleUpdates(ByVal EzBackupAssambly As String, ByVal EzBackupBuild As String, Optional ByVal Silent As Boolean = False) As Boolean
        Return GetLatestUpdate(EzBackupAssambly, EzBackupBuild, Silent)
    End Function
    ''' <summary>
    ''' Instance version of the minor update loop for the EzBackupUpdates type. It copies to
    ''' RelativeInstallPath as given, with no drive swap or system32 handling. It returns True when
    ''' the dialog is not confirmed, since nothing then fails. Any error while polling, for example
    ''' a Size of 0, returns False at once without waiting for the worker to finish.
    ''' </summary>
    Public Function StartMinorUpdate(ByRef UpdateFileList As List(Of WebServices.EzBackupUpdates.EzFilesVersions)) As Boolean
        Dim UR As New UpadteReminder
        Dim Progress As Integer = 0

        Dim FailedList As New List(Of WebServices.EzBackupUpdates.EzFilesVersions)

        If UR.ShowUpadtes(UpdateFileList) = DialogResult.OK Then
            UR.UltraProgressBar1.Value = 0
            UR.PanelUpdateProgress.BringToFront()
            UR.Show()
            Application.DoEvents()
            For Each Ver As WebServices.EzBackupUpdates.EzFilesVersions In UpdateFileList


                UR.LblUpdateFile.Text = Ver.Name
                DownLoadFile.RunWorkerAsync(Ver)

                While DownLoadFile.IsBusy
                    Try
                        Dim FileTorent As New FileInfo(APPDATAPATH & Ver.Name)

                        If FileTorent.Exists Then Progress = (FileTorent.Length * 100) / Ver.Size
                        UR.UltraProgressBar1.Value = Progress

                        Application.DoEvents()
                    Catch ex As Exception
                        Return False
                    End Try

                End While
                Try
                    If Not IsPlainFileName(Ver.Name) Then Throw New ArgumentException(Ver.Name)
                    ' The name check before this copy sends a bad name to FailedList. The staged
                    ' file is deleted only after the copy succeeds.
                    File.Copy(Apppath & "Updates\" & Ver.Name, Ver.RelativeInstallPath & "\" + Ver.Name, True)
                    File.Delete(Apppath & "Updates\" & Ver.Name)
                Catch ex As Exception

                    FailedList.Add(Ver)

                End Try


            Next

        End If
        If FailedList.Count <> 0 Then
            UR.Close()
            Application.DoEvents()
            Dim ur2 As New UpadteReminder
            ur2.StartInstaller()
        Else


        End If
        UR.Close()
        Return True
    End Function

    ''' <summary>
    ''' A single shared worker serves every download. WithEvents together with the Handles clauses
    ''' below connects its DoWork and RunWorkerCompleted events, and only one job can run at a time.
    ''' </summary>
    Private Shared WithEvents DownLoadFile As New ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Runs on a worker thread. The argument is late-bound, so either record type works as long as
    ''' it has Name and PhysicalPath. The method maps the server-side physical path to an FTP path,
    ''' downloads into APPDATAPATH, then moves the file into Apppath Updates\. e.Result is True only
    ''' when the download reported success.
    ''' </summary>
    Public Shared Sub DownLoadFile_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles DownLoadFile.DoWork
        ' EzUpdates' or EzBackupUpdates' EzFilesVersions (ViewUpdatedFiles, StartMinorUpdate): both have Name and PhysicalPath.
        Dim VerInfo As Object = e.Argument

        If Not IsPlainFileName(VerInfo.Name) Then
            e.Result = False
            Exit Sub
        End If

        Dim remoteDir As String = "d:\inetpub\updateserver\webservices"
        ' Only the part after the drive root of this fixed prefix matters, because the drive is
        ' taken from PhysicalPath. For example,
        ' "E:\Inetpub\UpdateServer\WebServices\Files\Core.dll" becomes "\files\core.dll",
        ' lowercased.
        remoteDir = remoteDir.Replace(remoteDir.Substring(0, 3), VerInfo.PhysicalPath.Substring(0, 3)).ToLower
        Dim sRemoteFilePath As String = VerInfo.PhysicalPath.ToLower.Replace(remoteDir, "")

        Dim bDone As Boolean = False        ' loop flag


        Dim ftpConnection As New FTPConnection
        Try
            ' Transfer errors are handled inside FTP_Download, which returns False. Connection
            ' errors are thrown and caught here.
            bDone = FTP_Download(sRemoteFilePath, APPDATAPATH & VerInfo.Name, ftpConnection)

        Catch ex As Exception
            bDone = False

            ' Put result into the E.Result
            e.Result = bDone
            Exit Sub
        End Try


        Try
            If bDone Then
                If File.Exists(APPDATAPATH & VerInfo.Name) Then

                    ' File.Move fails when the destination exists, so any older copy is removed
                    ' first. Updates\ must already exist, or the Move throws and the result is
                    ' False.
                    If File.Exists(Apppath + "Updates\" & VerInfo.Name) Then File.Delete(Apppath + "Updates\" & VerInfo.Name)
                    File.Move(APPDATAPATH & VerInfo.Name, Apppath + "Updates\" & VerInfo.Name)

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            bDone = False

            ' Put result into the E.Result
            e.Result = bDone
            Exit Sub
        End Try

        Debug.WriteLine("--> Starting download of " & sRemoteFilePath & "...")

        ' Put result into the E.Result
        e.Result = bDone

    End Sub

    ''' <summary>
    ''' Reading e.Result rethrows, wrapped, any exception DoWork raised. The Try absorbs it, so
    ''' callers find a failed download only by the file missing from Updates\.
    ''' </summary>
    Public Shared Sub DownLoadFile_Completed(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles DownLoadFile.RunWorkerCompleted
        Try
            If e.Result = 0 Then

            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Detects 64-bit Windows by the SysWOW64 folder, which it keeps for 32-bit system files,
    ''' looking only under C:\Windows.
    ''' </summary>
    Public Shared Function AreWeRunningWindows64Bit() As Boolean


        If Directory.Exists("C:\Windows\SysWOW64") Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Version 5.0 is Windows 2000; 5.1 and later return False.
    ''' </summary>
    Private Shared Function IsThatWindows2000() As Boolean
        If Environment.OSVersion.Version.Major = 5 AndAlso Environment.OSVersion.Version.Minor = 0 Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Allocates a 256-byte unmanaged buffer and lets the native call fill it. On status 0 it
    ''' copies the buffer into ver and marks each component whose status byte is not 165 as "Not
    ''' Installed". On any other status ver is left unchanged. The buffer is freed after the copy.
    ''' </summary>
    Public Shared Function GetEzImageVersion(ByRef ver As EzImageVersions) As ReturnCodes

        Dim verPtr As IntPtr = Marshal.AllocCoTaskMem(256)

        'Get version info from ezimage
        Dim rc As Integer = GetEzImageVersion(verPtr)
        If rc = 0 Then

            'Copied the strings out of this pointer
            ver = Marshal.PtrToStructure(verPtr, GetType(EzImageVersions))

            'Look for whether ezimage installs these components or not
            If ver.Dll.Status <> 165 Then ver.Dll.Version = "Not Installed"
            If ver.Sys.Status <> 165 Then ver.Sys.Version = "Not Installed"
            If ver.Snap.Status <> 165 Then ver.Snap.Version = "Not Installed"
            If ver.Mount.Status <> 165 Then ver.Mount.Version = "Not Installed"
            If ver.Spy.Status <> 165 Then ver.Spy.Version = "Not Installed"

        End If
        Marshal.FreeCoTaskMem(verPtr)
        Return CType(rc, ReturnCodes)
    End Function
    ''' <summary>
    ''' Replaced on every string-returning GetFileVersion call and set to Nothing once that call
    ''' finishes.
    ''' </summary>
    Public Shared m_oDocument As New OleDocumentPropertiesClass

    Public m_fOpenedReadOnly As Boolean

    ''' <summary>
    ''' Reads the document's summary RevisionNumber through DSOFile and returns it as the version
    ''' text. Close(False) closes the file without saving.
    ''' </summary>
    Public Shared Function GetFileVersion(ByVal FileName As String) As String
        m_oDocument = New OleDocumentPropertiesClass
        Dim OpenedReadOnly As Boolean
        m_oDocument.Open(FileName, OpenedReadOnly, dsoFileOpenOptions.dsoOptionUseMBCStringsForNewSets)
        With m_oDocument.SummaryProperties
            GetFileVersion = .RevisionNumber
            GetFileVersion = .RevisionNumber
        End With
        m_oDocument.Close(False)
        m_oDocument = Nothing
    End Function

    ''' <summary>
    ''' Shape of CurrentVerstions.xml. Products are written as repeated Product elements with no
    ''' wrapper element. The Versions and Components arrays get wrapper elements named after the
    ''' fields. Every Component field is an attribute except Description, which is a child element.
    ''' Inside this class, Version means the nested structure, not System.Version.
    ''' </summary>
    Public Class VersionInformation
        Public Structure Product
            <Xml.Serialization.XmlAttribute("Name")> _
            Public name As String
            <Xml.Serialization.XmlAttribute("LatestVersion")> _
            Public latestVersion As String
            Public Versions() As Version
        End Structure

        Public Structure Version
            <Xml.Serialization.XmlAttribute("Number")> _
            Public versionNumber As String
            Public Components() As Component
        End Structure
        Public Structure Component
            <Xml.Serialization.XmlAttribute("Name")> _
            Public name As String
            <Xml.Serialization.XmlAttribute("Version")> _
            Public version As String
            <Xml.Serialization.XmlAttribute("Size")> _
            Public size As String
            <Xml.Serialization.XmlAttribute("LastModified")> _
            Public lastModified As String
            <Xml.Serialization.XmlAttribute("InstallerRequired")> _
            Public installerRequired As String

            <Xml.Serialization.XmlAttribute("RelativeInstallPath")> _
            Public relativeInstallPath As String
            <Xml.Serialization.XmlElement("Description")> _
            Public description As String
        End Structure
        ''' <summary>
        ''' UpdateCurrentVersionInformation leaves this Nothing, and XmlSerializer writes no
        ''' attribute for a Nothing string.
        ''' </summary>
        <Xml.Serialization.XmlAttribute("SchemaVersion")> _
        Public schemaVersion As String
        <Xml.Serialization.XmlElement("Product")> _
        Public Products() As Product
    End Class

    Public Shared Function AnyAvalibleUpgardes(ByVal EzBackupVersion As String) As Boolean


    End Function
End Class
