Imports SOLROTIA.DataType

''' <summary>
''' The program's shared state and helpers, used unqualified and as GlobalModule.X by the forms and
''' DiskManager. What 004's GlobalModeul and GlobalFunctions already do is handed on to them.
''' </summary>
Public Module GlobalModule

    ''' <summary>The program's folder, with a trailing separator.</summary>
    Public ReadOnly Property AppPath() As String
        Get
            Return Application.StartupPath & IO.Path.DirectorySeparatorChar
        End Get
    End Property

    ''' <summary>Where the update check keeps CurrentVersionInformation.xml: the program's folder.</summary>
    Public ReadOnly Property ApplicationDataPath() As String
        Get
            Return AppPath
        End Get
    End Property

    Public ReadOnly APP_VERSION As String = Application.ProductVersion

    ''' <summary>Every disk of the machine (refreshed by DiskManager.GetDisks) and the two disks of a copy.</summary>
    Public drivesList() As SOLROTIA.DataType.DiskDrive
    Public SourceDrive As SOLROTIA.DataType.DiskDrive
    Public targetDrive As SOLROTIA.DataType.DiskDrive
    Public ConnectedDevices As Integer

    ''' <summary>Set by the imaging progress callback's caller to stop a running copy.</summary>
    Public CancelImageRequest As Boolean

    Public ApplicationSplashScreen As SplashScreen

    ''' <summary>0 for a Solo licence, otherwise RegNow.</summary>
    Public LicenseType As Integer
    Public ResisteredUserName As String = ""
    Public RegisteredUserEmail As String = ""
    Public RegistrestionSubmition As String = ""

    ''' <summary>The licence of this run; the same object as 004's GlobalModeul.LicenseSystem.</summary>
    Public Property LicenseSystem() As Licensing.Licensing.LicenseSystem
        Get
            Return CType(GlobalModeul.LicenseSystem, Licensing.Licensing.LicenseSystem)
        End Get
        Set(ByVal value As Licensing.Licensing.LicenseSystem)
            GlobalModeul.LicenseSystem = value
        End Set
    End Property

    Public ReadOnly Property IsWow64() As Boolean
        Get
            Return GlobalFunctions.AreWeRunningWindows64Bit()
        End Get
    End Property

    Public Function Wow64DisableWow64FsRedirection(ByRef OldValue As Long) As Boolean
        Return GlobalModeul.Wow64DisableWow64FsRedirection(OldValue)
    End Function

    Public Function Wow64RevertWow64FsRedirection(ByVal OldValue As Long) As Boolean
        Return GlobalModeul.Wow64RevertWow64FsRedirection(OldValue)
    End Function

    Public Function ActivateWindow(ByVal hWnd As IntPtr) As Boolean
        Return GlobalModeul.ActivateWindow(hWnd)
    End Function

    Public Sub WriteToLog(ByVal sText As String)
        GlobalFunctions.WriteToLog(sText)
    End Sub

    Public Sub WriteToDebug(ByVal sText As String)
        Debug.WriteLine(sText)
    End Sub

    Public Function InternetConnectionIsAvailable() As Boolean
        Return GlobalFunctions.IsInternetConnectionAvailable()
    End Function

    Public Function DisplayNotice(ByVal owner As IWin32Window, ByVal message As String) As DialogResult
        Return NoticeDialog.ShowNoticeDialog(owner, message)
    End Function

    Public Sub LaunchURL(ByVal url As String)
        GlobalFunctions.LaunchURL(url)
    End Sub

    Public Function ReaderIsInstalled() As Boolean
        Return GlobalFunctions.ReaderIsInstalled()
    End Function

    Public Sub RegisterDevice(ByVal device As String, ByVal productKey As String, ByVal deviceGuid As String)
        GlobalFunctions.RegisterDevice(device, productKey, deviceGuid)
    End Sub

End Module
