' Holds an FTP update download's state (progress, rate, time left, sizes, abort flag) as public
' fields, with the connection, a timer, fixed connection settings and local folder paths.
Imports System
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms
Imports FTPClient
Imports edtFTPnet
Imports SOLROTIA.DataType

Public Class DownLoader
	''Declaration Section ---------------------------------------------------------------------------
#Region "Declarations:"
	Public _Progress As Integer
	Public _Status As String
	Public _BPSRate As String
	Public _Transferred As Long
	Public _SecondsRemaining As Integer
	Public _BPS As [Double]
	Public _PreviousSecondsRemaining As Integer
	Public _PreviousFileSize As Long
	Public _DownloadInProgress As Boolean
	Public _AbortRequested As Boolean = False
	Public _DownloadFile As String = ""
	''' <summary>
	''' Starts at -1, a value that no real size can take.
	''' </summary>
	Public _ExpectedDownloadSize As Long = -1
	Public _TotalExpectedDownloadSize As Long = -1


	Public _FtpConnection As FTPClient.FTPConnection
	''' <summary>
	''' Typed as Object, so any timer member used through this field is late-bound.
	''' </summary>
	Public _DownloadProgress As Object = New Timers.Timer()

	Public _ComponentCurrentlyDownloading As Integer

	Public Const SECS As Integer = 1000
	Public Const FTP_TIMEOUT_INFINITE As Integer = Int32.MaxValue
	Public Const ERROR_FILE_NOT_FOUND As Integer = 2
	Public Const ERROR_ACCESS_DENIED As Integer = 5


	Public Const FTP_DOWNLOAD_SITE As String = "ftp2.download-host.example"
	Public Const FTP_UPDATE_USER As String = "updatesvc"
	Public Const FTP_PASSWORD As String = "<FTP_PASSWORD>"
	Public APPDATAPATH As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\SOLROTIA\Updates\"
	''' <summary>
	''' Instance initializers run in declaration order, so APPDATAPATH must stay above this line or
	''' it is still Nothing here.
	''' </summary>
	Public DOWNLOADPATH As String = APPDATAPATH & "Downloads\"

#End Region

End Class
