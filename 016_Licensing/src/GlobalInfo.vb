''' <summary>
''' Process-wide helpers and constants: registry key paths per product, log and resource file
''' locations under the executable's folder, input validation patterns and an unmanaged import. The
''' logging routines either prepend entries to the main log named by the shared feature set or
''' append exception reports to a separate file, and each of them swallows its own I/O errors. The
''' registry routines map a product type to its key under HKEY_LOCAL_MACHINE, then read or write
''' values in a fixed subkey beneath it. The license routine creates that subkey on write when it is
''' missing.
''' </summary>
Module GlobalInfo
    ' whether to display message at the low part of the software form
    Public DEBUG_MODE As Boolean

    ''' <summary>
    ''' Thin wrapper over the public _LicenseSystem field, so both paths reach the same object;
    ''' GetRegistrationUserID reads ProductType through this property, so it must be assigned first.
    ''' </summary>
    Public Property LicenseSystem() As Licensing.LicenseSystem
        Get
            Return _LicenseSystem
        End Get
        Set(ByVal value As Licensing.LicenseSystem)
            _LicenseSystem = value
        End Set
    End Property
#Region "Structures"
    Public _LicenseSystem As Licensing.LicenseSystem

#End Region
#Region "Declarations"
    Public Coupon As String
    Public PrioityCode As String
    Public windowsVersion As Version

    Public Enum SoftwarePassport_User_Keys
        none = 0
        MaintenenceDate_Key = 1
    End Enum

    ' Enum for determining values for subroutine and function returns
    Public Enum ReturnCodes
        SUCCESS = 0
        FAILURE = 1
        Cancled = 2
    End Enum

    Public IsWow64 As Boolean = False

    ''' <summary>
    ''' Appended to a product key, which ends with a backslash, to form the registration subkey;
    ''' LicenseInformation below is used the same way for license values.
    ''' </summary>
    Public Const EZREGISTRATION_VALUE As String = "EzRegistration"

    Public Const LicenseInformation As String = "LicenseInfo"

    Public Const DriveCapacityTolerance As Int32 = 2

    Public Const EzBackup_5_Manual As String = "EzBackup_v5_Manual.pdf"

    ''' <summary>
    ''' Import of an unmanaged function from the named library; the command and file path are passed
    ''' straight through, and its integer result is returned to the caller.
    ''' </summary>
    Public Declare Function EzSpySendCommand Lib "EzImage" Alias "EzSpySendCommand" (ByVal Command As SOLROTIA.DataType.Enums.Spy_COMMANDs, ByVal NextFilePath As String) As Integer

    Public ReadOnly Property AppPath() As String

        Get
            ' Always ends with a separator, so callers join file names by plain concatenation.
            Return Application.StartupPath & IO.Path.DirectorySeparatorChar

        End Get
    End Property
    ''' <summary>
    ''' These paths are computed once when the module initializes, from the startup folder at that
    ''' time.
    ''' </summary>
    Public Execeptions As String = AppPath & "Logs\Execeptions.log"
    Public WebExeceptions As String = AppPath & "Logs\WebExeceptions.log"

    Public PuarchingUrl As String = ""

    Public OemFileList As String = AppPath & "AllowedFeaturs.dat"

    Public RecovertCDISOPath As String = AppPath & "RecoveryCD\EzBackupRecoveryCD.iso"

    ''' <summary>
    ''' Each product key ends with a backslash so subkey names can be appended directly; the methods
    ''' below open them relative to HKEY_LOCAL_MACHINE.
    ''' </summary>
    Public Const EZBACKUP_KEY As String = "Software\SOLROTIA\EzBackup 5.0\"

    Public Const EZDuplicator_KEY As String = "Software\SOLROTIA\EzDuplicator\"

    Public Const PartitionEx_KEY As String = "Software\SOLROTIA\PartitionEx\"

    Public Const HexEditor_KEY As String = "Software\SOLROTIA\HexEditor\"

    Public Const EzMigration_KEY As String = "Software\SOLROTIA\EzMigration\"

    ''' <summary>
    ''' These patterns are anchored at both ends, so the whole input must match, not just part of
    ''' it.
    ''' </summary>
    Public Const VALID_PHONE_NUMBER As String = "^(\(\d{3}\)|\d{3})[-.\s]?\d{3}[-.\s]?\d{4}$"
    Public Const VALID_ZIPCODE As String = "^\d{5}(-\d{4})?$"
    Public Const VALID_EMAIL_ADDRESS = "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$"
    ' Spy Files
    Public Const ModifiedFilesPath As String = "System\CurrentControlSet\Services\EzWatch\"
    Public Const EzImagePath As String = "System\CurrentControlSet\Services\EzImage\"
    ' used to detect if there is no internet connection
    Public Const WEB_SERVICE_TIMEOUT As Integer = 5000

    Public Const BRIRELIA_WEBSITE_ContactPage As String = "http://www.vendor-site.example/content.aspx?PageId=225"

    Public Const EzWatchPath As String = "System\CurrentControlSet\Services\EzWatch\"

#End Region

#Region "Methods"

    Public Sub WriteToLog(ByVal sText As String) 'Writes to log file
        Dim i As Int32
        Dim fRead As IO.StreamReader = Nothing
        Dim fWrite As IO.StreamWriter = Nothing

        Try
            ' The temporary file lives in the current working directory, not the application
            ' folder; it is cleared first so that a leftover from an interrupted call is not
            ' appended to.
            If IO.File.Exists("TmpFile.txt") Then
                IO.File.Delete("TmpFile.txt")
            End If

            Dim LineIn As String

            fWrite = IO.File.AppendText("TmpFile.txt")
            ' WriteLine adds its own line break after the appended vbCrLf, so each entry is
            ' followed by a blank line.
            fWrite.WriteLine(sText & vbCrLf)
            If IO.File.Exists(CurrentFeatureSet.Logging.MainLog) Then
                fRead = IO.File.OpenText(CurrentFeatureSet.Logging.MainLog)
                Do While fRead.Peek <> -1
                    LineIn = fRead.ReadLine
                    fWrite.WriteLine(LineIn)
                    i += 1
                    If i > 1000 Then
                        Exit Do
                    End If
                Loop
                ' The reader must be closed before the delete, and the old log must be deleted
                ' before the rename so that the target name is free.
                fRead.Close()
                IO.File.Delete(CurrentFeatureSet.Logging.MainLog)
            End If
            fWrite.Close()

            ' If this or any earlier step throws, the catch only closes streams, so the entry can
            ' be lost and the temporary file left behind.
            Rename("TmpFile.txt", CurrentFeatureSet.Logging.MainLog)
        Catch ex As Exception
            If fRead IsNot Nothing Then
                fRead.Close()
            End If
            If fWrite IsNot Nothing Then
                fWrite.Close()
            End If
        End Try

    End Sub

    Public Sub Logexeption(ByVal mx As System.Exception)
        ' The report joins message, exception type and stack trace with blank lines, and the file
        ' gets the current date and time just before it.
        Dim execeptionstring As String = mx.Message & vbCrLf & vbCrLf & mx.GetType.ToString & vbCrLf & vbCrLf & "Stack Trace:" & vbCrLf & mx.StackTrace

        Try
            ' Appends to the file, creating it if needed; a missing Logs folder or any other write
            ' error is ignored by the catch below.
            Dim fWrite As IO.StreamWriter = IO.File.AppendText(Execeptions)
            fWrite.WriteLine(vbCrLf & vbCrLf & Now & vbCrLf)
            fWrite.Write(execeptionstring)
            fWrite.Close()
        Catch ex As Exception
            ' Don't throw error if we can't write to log
        End Try

    End Sub

    Public Sub LogWebExeption(ByVal mx As System.Net.WebException)
        Dim execeptionstring As String = mx.Message & vbCrLf & vbCrLf & mx.GetType.ToString & vbCrLf & vbCrLf & "Stack Trace:" & vbCrLf & mx.StackTrace

        Try
            ' Writes to the same file as Logexeption, in the same format.
            Dim fWrite As IO.StreamWriter = IO.File.AppendText(Execeptions)
            fWrite.WriteLine(vbCrLf & vbCrLf & Now & vbCrLf)
            fWrite.Write(execeptionstring)
            fWrite.Close()
        Catch ex As Exception
            ' Don't throw error if we can't write to log
        End Try

    End Sub


    Public Function IsInternetConnectionAvailable() As Boolean

        Dim w_request As Net.WebRequest
        Dim w_response As Net.WebResponse
        Dim url As Uri = New Uri("http://www.google.com/") ' what do you want the 'webclient' to see at this url

        w_request = Net.WebRequest.Create(url)
        ' Four-second timeout, set here directly rather than from WEB_SERVICE_TIMEOUT.
        w_request.Timeout = 4000

        ' Any failure, including a timeout, a name lookup failure or an HTTP error status, returns
        ' False; only a received response counts as connected.
        Try
            w_response = w_request.GetResponse
            w_response.Close()
            w_request = Nothing
            Return True

        Catch ex As Exception
            w_request = Nothing
            ' The timestamp and the message are joined with no separator.
            WriteToLog(Now & "Unable to connect to the internet")
            Return False

        End Try

    End Function

    Public Sub LaunchURL(ByVal url As String)
        SOLROTIA.DataType.GlobalFunctions.LaunchURL(url)

    End Sub

    Public Sub EzbMsgBox(ByVal Prompt As String, Optional ByVal Buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal Title As String = Nothing)
        MsgBox(Prompt, Buttons, Title)
    End Sub
    ''' <summary>
    ''' Reads UserID from the registration subkey of the current license's product. There is no Try
    ''' here, so a missing subkey leaves reg as Nothing and the exception reaches the caller. The
    ''' key is opened writable, so the process needs write access even though it only reads.
    ''' </summary>
    Public Function GetRegistrationUserID() As String
        Dim reg As Microsoft.Win32.RegistryKey
        Dim userid As String
        Dim RegisterKey As String

        reg = Microsoft.Win32.Registry.LocalMachine
        RegisterKey = EZBACKUP_KEY
        ' Product types not listed keep the main product key assigned just above.
        Select Case LicenseSystem.ProductType

            Case SOLROTIA.DataType.Enums.ProductsType.ezBackup5
                RegisterKey = EZBACKUP_KEY
            Case SOLROTIA.DataType.Enums.ProductsType.EZDuplicarot
                RegisterKey = GlobalInfo.EZDuplicator_KEY
            Case SOLROTIA.DataType.Enums.ProductsType.HexEditor
                RegisterKey = GlobalInfo.EZDuplicator_KEY

            Case SOLROTIA.DataType.Enums.ProductsType.EzMigration
                RegisterKey = GlobalInfo.EzMigration_KEY
        End Select

        reg = reg.OpenSubKey(RegisterKey & EZREGISTRATION_VALUE, True)

        userid = reg.GetValue("UserID")
        reg.Close()

        Return userid
    End Function

#Region "License Info"
    ''' <summary>
    ''' Creates the license subkey on first use, then reopens it writable to store the value as a
    ''' string. Failures are swallowed, so callers get no signal when the write did not happen.
    ''' </summary>
    Public Sub SetLicenseInfo(ByVal Product As SOLROTIA.DataType.Enums.ProductsType, ByVal InfoType As String, ByVal value As String)
        Dim reg As Microsoft.Win32.RegistryKey
        Dim RegisterKey As String

        reg = Microsoft.Win32.Registry.LocalMachine
        RegisterKey = GlobalInfo.GetProductKey(Product)
        Try
            ' The read-only handle opened for this test is not kept; only whether it is Nothing
            ' matters.
            If reg.OpenSubKey(RegisterKey & LicenseInformation, False) Is Nothing Then
                reg.CreateSubKey(RegisterKey & GlobalInfo.LicenseInformation)
            End If
            reg = reg.OpenSubKey(RegisterKey & LicenseInformation, True)
            reg.SetValue(InfoType, value)
            reg.Close()
        Catch ex As Exception
            reg.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the stored value, or an empty string when anything fails. Trace: if the subkey is
    ''' missing, OpenSubKey returns Nothing, GetValue then throws, and the catch skips Close and
    ''' returns the empty string. If the subkey exists but the value name does not, GetValue returns
    ''' Nothing and that is returned instead.
    ''' </summary>
    Public Function GetLicenseInfo(ByVal Product As SOLROTIA.DataType.Enums.ProductsType, ByVal InfoType As String) As String
        Dim reg As Microsoft.Win32.RegistryKey
        Dim RegisterKey As String
        Dim value As String

        reg = Microsoft.Win32.Registry.LocalMachine
        RegisterKey = GlobalInfo.GetProductKey(Product)
        Try
            reg = reg.OpenSubKey(RegisterKey & LicenseInformation, True)
            value = reg.GetValue(InfoType)
            reg.Close()
            Return value

        Catch ex As Exception
            If reg IsNot Nothing Then
                reg.Close()
            End If
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Unlisted product types fall back to the main product key, so this never returns Nothing.
    ''' </summary>
    Public Function GetProductKey(ByVal Product As SOLROTIA.DataType.Enums.ProductsType) As String

        Select Case Product

            Case SOLROTIA.DataType.Enums.ProductsType.ezBackup5
                Return EZBACKUP_KEY

            Case SOLROTIA.DataType.Enums.ProductsType.PartitionEx
                Return PartitionEx_KEY

            Case SOLROTIA.DataType.Enums.ProductsType.EZDuplicarot
                Return EZDuplicator_KEY
            Case SOLROTIA.DataType.Enums.ProductsType.HexEditor
                Return HexEditor_KEY

            Case SOLROTIA.DataType.Enums.ProductsType.EzMigration
                Return EzMigration_KEY
            Case Else

                Return EZBACKUP_KEY

        End Select
    End Function
#End Region
    ''' <summary>
    ''' Writes the same value to four named entries, but only when the watcher's service key already
    ''' exists; otherwise it does nothing and creates no key.
    ''' </summary>
    Public Sub EzWatchSetting(ByVal value As String)
        Dim reg As Microsoft.Win32.RegistryKey
        Dim regwrite As Microsoft.Win32.RegistryKey

        regwrite = Microsoft.Win32.Registry.LocalMachine
        reg = Microsoft.Win32.Registry.LocalMachine
        ' Opened read-only only to test that the key exists, then closed before a writable handle
        ' is opened.
        Dim existing As Microsoft.Win32.RegistryKey = reg.OpenSubKey(EzWatchPath, False)
        If existing IsNot Nothing Then
            existing.Close()
            regwrite = reg.OpenSubKey(EzWatchPath, True)
            regwrite.SetValue("WatchFiles", value)
            regwrite.SetValue("DeleteFiles", value)
            regwrite.SetValue("MasterLogedFiles", value)
            regwrite.SetValue("RenamedFiles", value)
            regwrite.Close()
        End If
    End Sub
#End Region

End Module
