' Stand-in for the small FTPClient library used by the update downloader, which cannot be had
' here. It holds only the members the callers use and hands each transfer on to
' System.Net.FtpWebRequest; with LogMessages on, MessageList keeps the server's replies.
Imports System.Collections
Imports System.IO
Imports System.Net

Namespace FTPClient

    Public Enum FTPMode
        Binary
    End Enum

    Public Enum FTPFileTransferType
        Binary
        ASCII
    End Enum

    Public Class FTPConnection
        Public Property LogMessages As Boolean
        Public ReadOnly Property MessageList As New ArrayList

        Private _Host, _User, _Password As String
        Private _Current As FtpWebRequest

        ''' <summary>Logs in and asks for the working directory, so a bad host or login throws here.</summary>
        Public Sub Open(ByVal host As String, ByVal user As String, ByVal password As String, ByVal mode As FTPMode)
            _Host = host
            _User = user
            _Password = password
            Using r As FtpWebResponse = Send("", WebRequestMethods.Ftp.PrintWorkingDirectory, True)
                Log(r.BannerMessage)
                Log(r.WelcomeMessage)
                Log(r.StatusDescription)
            End Using
        End Sub

        ''' <summary>Downloads remoteFile to localFile, writing the file as the data arrives.</summary>
        Public Sub GetFile(ByVal remoteFile As String, ByVal localFile As String, ByVal type As FTPFileTransferType)
            Using r As FtpWebResponse = Send(remoteFile, WebRequestMethods.Ftp.DownloadFile, type = FTPFileTransferType.Binary)
                Using s As Stream = r.GetResponseStream(), f As FileStream = File.Create(localFile)
                    s.CopyTo(f)
                End Using
                Log(r.StatusDescription)
            End Using
        End Sub

        ''' <summary>Aborts the download under way, if any; GetFile then throws.</summary>
        Public Sub AbortDownload()
            Dim req As FtpWebRequest = _Current
            If req IsNot Nothing Then req.Abort()
        End Sub

        Private Sub Log(ByVal text As String)
            If LogMessages AndAlso Not String.IsNullOrEmpty(text) Then MessageList.Add(text.Trim())
        End Sub

        Private Function Send(ByVal remoteFile As String, ByVal method As String, ByVal binary As Boolean) As FtpWebResponse
            Dim req As FtpWebRequest = CType(WebRequest.Create(String.Format("ftp://{0}/{1}", _Host, remoteFile.TrimStart("/"c))), FtpWebRequest)
            req.Method = method
            req.Credentials = New NetworkCredential(_User, _Password)
            req.Proxy = Nothing
            req.UseBinary = binary
            req.KeepAlive = False
            _Current = req
            Return CType(req.GetResponse(), FtpWebResponse)
        End Function
    End Class

End Namespace
