' Stand-in for the FTP connection class of the edtFTPnet library (EnterpriseDT.Net.Ftp), which
' cannot be had here. It holds only the members the callers use and hands the work on to the
' FluentFTP package: binary transfers, passive mode.
Imports System.IO
Imports FluentFTP

Namespace EnterpriseDT.Net.Ftp

    Public Enum FTPTransferType
        BINARY
    End Enum

    Public Enum FTPConnectMode
        PASV
    End Enum

    Public Class FTPConnection
        Public Property ServerAddress As String
        Public Property ServerPort As Integer = 21
        Public Property UserName As String
        Public Property Password As String
        Public Property TransferType As FTPTransferType
        Public Property ConnectMode As FTPConnectMode
        ''' <summary>Milliseconds; 0 keeps FluentFTP's own timeouts.</summary>
        Public Property Timeout As Integer

        Private _Client As FtpClient
        Private _Cancel As Boolean

        ''' <summary>Connects and logs in; a bad site or login throws here.</summary>
        Public Sub Connect()
            _Client = New FtpClient(ServerAddress, UserName, Password, ServerPort)
            _Client.Config.DataConnectionType = FtpDataConnectionType.PASV
            _Client.Config.DownloadDataType = FtpDataType.Binary
            _Client.Config.UploadDataType = FtpDataType.Binary
            If Timeout > 0 Then
                _Client.Config.ConnectTimeout = Timeout
                _Client.Config.ReadTimeout = Timeout
                _Client.Config.DataConnectionConnectTimeout = Timeout
                _Client.Config.DataConnectionReadTimeout = Timeout
            End If
            _Client.Connect()
        End Sub

        Public Sub Close()
            If _Client IsNot Nothing Then _Client.Dispose()
        End Sub

        Public Function GetSize(ByVal remoteFile As String) As Long
            Dim size As Long = _Client.GetFileSize(remoteFile)
            If size < 0 Then Throw New IOException("No such file: " & remoteFile)
            Return size
        End Function

        Public Sub DownloadFile(ByVal localPath As String, ByVal remoteFile As String)
            _Cancel = False
            If _Client.DownloadFile(localPath, remoteFile, FtpLocalExists.Overwrite, FtpVerify.None, AddressOf Progress) <> FtpStatus.Success Then Throw New IOException("Download failed: " & remoteFile)
        End Sub

        Public Sub UploadFile(ByVal localPath As String, ByVal remoteFile As String)
            _Cancel = False
            If _Client.UploadFile(localPath, remoteFile, FtpRemoteExists.Overwrite, False, FtpVerify.None, AddressOf Progress) <> FtpStatus.Success Then Throw New IOException("Upload failed: " & remoteFile)
        End Sub

        ''' <summary>Stops the transfer under way on another thread, which then throws.</summary>
        Public Sub CancelTransfer()
            _Cancel = True
        End Sub

        Private Sub Progress(ByVal p As FtpProgress)
            If _Cancel Then Throw New OperationCanceledException("Transfer cancelled")
        End Sub
    End Class

End Namespace
