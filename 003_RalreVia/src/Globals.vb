' Holds process-wide state and native entry points that the rest of the application shares. The
' state is the current FTP connection, configuration info, a download-abort flag, a rotation drive
' list and two date-time editors. Native functions in two unmanaged libraries flash firmware,
' dismount volumes, send device and security commands, set a transfer mode and shut down the
' system. Folder paths are built from the startup folder and the common application data folder,
' each ending with a separator so that file names can be appended directly.
Imports SOLROTIA.DataType
Imports EnterpriseDT.Net.Ftp
Imports Microsoft.Win32
Imports Infragistics.Win.UltraWinEditors

Module Globals
    Public CurrentFtpConnection As FTPConnection

    Public Const FirmWareDownloadLocation As String = "Devices/Firmware/"

    Public Const EzBackupSwapRotaionList As String = "EzBackupSwapRotationList.dat"

    Public CurrentEzBackupInfo_A As ConfigurationSetting.CurrentConfigurationInfo

    Public AbortDownLoad As Boolean = False

    ''' <summary>
    ''' The native flash routine calls back through this delegate. The caller must keep the delegate
    ''' instance referenced until FirmWareUpgrade_A returns, so that the garbage collector does not
    ''' free it mid-call.
    ''' </summary>
    Public Delegate Sub FlashUpgardeProgress(ByVal Percent As Byte, ByVal Phase As Byte, ByVal Value As Byte)

    ''' <summary>
    ''' Several parameters are declared ByRef As Byte. Passing the first element of a byte array
    ''' there hands the native code a pointer to the whole buffer.
    ''' </summary>
    Public Declare Function FirmWareUpgrade_A Lib "EzImage.dll" ( _
        ByVal DevicePath As String, _
        ByRef DD4Informartion As Byte, _
        ByVal callback As FlashUpgardeProgress, _
        ByVal FlashFileName As String) As Integer

    Public Declare Function DisMountDeviceVolumes Lib "EzImage.dll" ( _
     ByVal DevicePath As String) As Integer

    Public Declare Function SendDD4Device_Command Lib "EzImage.dll" ( _
    ByVal DevicePath As String, _
    ByRef CommandPack As Byte, _
    ByRef Buffer As Byte) As Integer

    ''' <summary>
    ''' The device path here is a single Byte passed by value, unlike the String paths of the other
    ''' declarations.
    ''' </summary>
    Public Declare Function GetSwapDeviceMemberOffset_A Lib "EzImage.dll" ( _
    ByVal DevicePath As Byte) As Integer

    Public Declare Function SendSecurityCommand_A Lib "EzImage.dll" ( _
    ByVal DevicePath As String, _
    ByRef CommandStruc As Byte, _
    ByRef Buffer As Byte) As Integer

    Public Declare Function SetEzBackupSwapTransferMode Lib "EzImage.dll" ( _
    ByVal FrendlyName As String, _
    ByVal OS As Byte, _
    ByVal TransferMode As Byte) As Integer

    ''' <summary>
    ''' Alias binds this name to the native SystemReboot export. When the arguments are omitted, the
    ''' defaults are zero, False and False.
    ''' </summary>
    Public Declare Function ShutdownSystem Lib "EzDupliwin.dll" _
    Alias "SystemReboot" (Optional ByVal Timeout As Integer = 0, _
                          Optional ByVal AskUser As Boolean = False, _
                          Optional ByVal Reboot As Boolean = False) As Integer


    ''' <summary>
    ''' Computed once when the module initializes.
    ''' </summary>
    Private ReadOnly APP_DATA_PATH As String = _
        System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) _
        & "\SOLROTIA\EzBackup 5.0\"
    Public ReadOnly Property AppPath() As String
        Get
            ' Recomputed on each access from the executable's folder, with a trailing separator
            ' appended.
            AppPath = Application.StartupPath & System.IO.Path.DirectorySeparatorChar
        End Get
    End Property

    Public ReadOnly Property AppDataPath() As String
        Get
            Return APP_DATA_PATH
        End Get
    End Property

    ''' <summary>
    ''' This relies on APP_DATA_PATH, declared earlier. Module field initializers run in declaration
    ''' order, so that field is already set when this line runs.
    ''' </summary>
    Public ReadOnly LocalFirmwareDownloadPath As String = Globals.AppDataPath & "Firmware\"

    ''' <summary>
    ''' As New with two names creates a separate editor instance for each variable.
    ''' </summary>
    Public TimeControl, DateControl As New UltraDateTimeEditor

    ''' <summary>
    ''' A whole-number percentage: 15 means at least 15 of every 100 units of the target's capacity
    ''' must be free.
    ''' </summary>
    Public Const MIN_PERCENT_FREE_SPACE_FOR_INCREMENTAL_BACKUP As Integer = 15

    Public RotationDrivesList As New List(Of DataTypes.DayDriveRotation)

End Module
