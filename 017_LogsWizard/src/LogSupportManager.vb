' Builds a zip of diagnostic reports, logs and settings from the application folder and submits it
' to a support web service. SendLogsToSupport drives the whole run. It checks the caller-set
' UserInformation, has the Generate helpers write small report files into the Logs folder, adds
' those and other files to a ZipForge archive, closes it, then passes the zip path to
' SendLogSupportPackage, which deposits the file and requests a notification email. Progress is
' shown only through fields a caller can poll: _Status changes at each stage, _ProgressUntrackable
' is raised while a report file is written, and _InProgress covers the run.
Imports SOLROTIA.DataType.WebServicesDataTypes
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.ConfigurationSetting
Imports ComponentAce.Compression.ZipForge
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports SOLROTIA.DataType.Enums

Public Class LogSupportManager

    ''' <summary>
    ''' Outgoing package for SendLogSupportPackage. It owns its own UserInfo created in the
    ''' constructor, and SendLogsToSupport copies the caller's fields into it before each send.
    ''' </summary>
    Private _LogSupportPackage As LogSupportPackage
    Private _InProgress As Boolean
    ''' <summary>
    ''' Each report generator raises this for the length of its file write and lowers it afterwards,
    ''' so a caller polling it sees true only while an unmeasurable step is running.
    ''' </summary>
    Private _ProgressUntrackable As Boolean
    ''' <summary>
    ''' Polled by the DoEvents loop in SendLogsToSupport and cleared at the end of
    ''' SendLogSupportPackage.
    ''' </summary>
    Private _SendInProgress As Boolean
    Private _Progress As Integer
    ''' <summary>
    ''' Overwritten at each stage of SendLogsToSupport and exposed through Status for a caller to
    ''' display.
    ''' </summary>
    Private _Status As String
    Private _UserInformation As SOLROTIA.DataType.WebServicesDataTypes.UserInfo
    Private _ProblemDescription As String
    Private _LogStream As FileStream
    Private _LogReader As StreamReader

    ''' <summary>
    ''' Startup folder with a trailing separator, so every path below is built by plain
    ''' concatenation. APPDATAPATH and LOGS_FOLDER both resolve to its Logs subfolder, where every
    ''' generated report is written.
    ''' </summary>
    Public AppPath As String = Application.StartupPath & Path.DirectorySeparatorChar
    Private APPDATAPATH As String = AppPath & "Logs\"
    Public LOGS_FOLDER As String = APPDATAPATH

    ''' <summary>
    ''' Relative to AppPath. Each exclusion file is zipped only when it exists.
    ''' </summary>
    Public Const ExcludesDirectoriesList As String = "Exclude\Directoies.dat"
    Public Const ExcludesSpecificFilesList As String = "Exclude\Specific_Files.dat"
    Public Const ExcludesFilesExtension As String = "Exclude\Files_Extension.dat"

    Public Const ModifiedFilePath As String = "Logs\Modified Files\"

    Public AppName As String = "EzBackup 5.0"

    ''' <summary>
    ''' Stamps the zip name. Hyphens separate the time fields because colons are not allowed in
    ''' Windows file names.
    ''' </summary>
    Const BACKUP_LOG_DATETIME_FORMAT As String = "yyyy-MM-dd HH-mm-ss"

    ''' <summary>
    ''' Wildcard shaped like BACKUP_LOG_DATETIME_FORMAT followed by .log, used to pick the
    ''' timestamped logs out of LOGS_FOLDER.
    ''' </summary>
    Public Const BACKUP_LOG_SEARCH_PATTERN As String = "????-??-?? ??-??-??.log"

    Private ReadOnly MSINFO32_REPORT As String = APPDATAPATH & "SystemInformationReport.txt"
    ''' <summary>
    ''' The embedded quotes keep this path, which contains spaces, together as one file name when
    ''' the process is started.
    ''' </summary>
    Private Const MSINFO32_PROCESS As String = """C:\Program Files\Common Files\Microsoft Shared\MSInfo\MSINFO32.EXE"""
    ''' <summary>
    ''' Tells msinfo32 to write a text report, limited by the /categories string, to MSINFO32_REPORT
    ''' inside the Logs folder.
    ''' </summary>
    Private ReadOnly MSINFO32_ARGUMENTS As String = "/report " & MSINFO32_REPORT & " /categories " & "+SystemSummary-all+ComponentsStorage"

    Private ReadOnly USERLICENSE_REPORT As String = APPDATAPATH & "UserLicenseInformation.txt"
    Private ReadOnly USERGeneral_REPORT As String = APPDATAPATH & "UserGeneralInformation.txt"

    Private ReadOnly DrivesList_REPORT As String = APPDATAPATH & "DrivesList.dat"
    Private ReadOnly EzBackup_Components_Versions_REPORT As String = APPDATAPATH & "VersionsInformation.txt"

    Private ReadOnly DupliDiskInfo_REPORT As String = APPDATAPATH & "DupliDiskInfo.txt"

    Const EZIMAGE_LOG As String = "EzImage.log"

    Const FTP_COMMAND As String = "ftp"
    Const FTP_DOWNLOAD_SITE As String = "ftp2.vendor.example"
    Const FTP_UPDATE_USER As String = "webservices"
    Const FTP_PASSWORD As String = "FTP_PASSWORD_PLACEHOLDER"
    ReadOnly FTP_BEGIN As String = FTP_UPDATE_USER & System.Environment.NewLine & FTP_PASSWORD
    Const FTP_BINARY_MODE_ON As String = "binary"
    Const FTP_PUT As String = "put "
    Const FTP_PUT_PATH As String = "/LogSupport"
    Const FTP_END As String = "quit"
    Const FTP_CD As String = "cd "

    Private Delegate Sub EndSendLogSupportPackageDelegate(ar As IAsyncResult)
    Private Delegate Function StartSendLogSupportPackageDelegate(logSupportPackage As LogSupportPackage, zipFileName As String) As Boolean

    Public ReadOnly Property InProgress() As Boolean
        Get
            Return _InProgress
        End Get
    End Property

    Public ReadOnly Property ProgressUntrackable() As Boolean
        Get
            Return _ProgressUntrackable
        End Get
    End Property

    Public ReadOnly Property Progress() As Integer
        Get
            Return _Progress
        End Get
    End Property

    Public ReadOnly Property Status() As String
        Get
            Return _Status
        End Get
    End Property

    ''' <summary>
    ''' First name, last name, phone and email must all be non-empty before SendLogsToSupport, which
    ''' throws otherwise. The two name parts also go into the zip file name.
    ''' </summary>
    Public Property UserInformation() As SOLROTIA.DataType.WebServicesDataTypes.UserInfo
        Get
            Return _UserInformation
        End Get
        Set(ByVal value As SOLROTIA.DataType.WebServicesDataTypes.UserInfo)
            _UserInformation = value
        End Set
    End Property

    Public Property ProblemDescription() As String
        Get
            Return _ProblemDescription
        End Get
        Set(ByVal value As String)
            _ProblemDescription = value
        End Set
    End Property

    ''' <summary>
    ''' The package and the public UserInformation hold distinct UserInfo objects, so edits to
    ''' UserInformation reach the package only through the field copy in SendLogsToSupport.
    ''' </summary>
    Public Sub New()
        _LogSupportPackage = New LogSupportPackage()
        _LogSupportPackage.UserInformation = New SOLROTIA.DataType.WebServicesDataTypes.UserInfo()
        _UserInformation = New SOLROTIA.DataType.WebServicesDataTypes.UserInfo()
        _InProgress = False
    End Sub


    ''' <summary>
    ''' Collects and sends synchronously on the calling thread. When CollectData is false the
    ''' archive is still created, closed and sent, but it has no entries.
    ''' </summary>
    Public Sub SendLogsToSupport(Optional ByVal Product As ProductsType = ProductsType.EzBackup, _
                                 Optional ByVal CollectData As Boolean = True)
        Dim RegKey As String = ""
        ' Sets AppName, which is used in status text, the package and the version report, and the
        ' key path passed to GetRedistrationInfo. An unlisted product leaves AppName at its
        ' previous value and the key path empty.
        Select Case Product
            Case ProductsType.EzBackup
                AppName = "EzBackup 5.0"
                RegKey = "Software\SOLROTIA\EzBackup 5.0\"
            Case SOLROTIA.DataType.Enums.ProductsType.EzMigration
                AppName = "EzMigration"
                RegKey = "Software\SOLROTIA\EzMigration\"
            Case SOLROTIA.DataType.Enums.ProductsType.EzDuplicator
                AppName = "EzDuplicator"
                RegKey = "Software\SOLROTIA\EzDuplicator\"
            Case SOLROTIA.DataType.Enums.ProductsType.DupliDisk5
                AppName = "DupliDisk-5"
                RegKey = "Software\SOLROTIA\DupliDisk-5\"
            Case Else
        End Select


        ' Checked before anything is created on disk, so a rejected call leaves no zip behind and
        ' _InProgress still false.
        If UserInformation.FirstName.Equals("") OrElse UserInformation.LastName.Equals("") OrElse _
        UserInformation.PhoneNumber.Equals("") OrElse UserInformation.EmailAddress.Equals("") Then
            Throw New ArgumentException("Please complete all required fields to proceed.")
        End If

        _InProgress = True
        Dim zipFileName As String

        ' The zip and every report are written here, so the folder must exist before OpenArchive.
        If Not Directory.Exists(LOGS_FOLDER) Then
            Directory.CreateDirectory(LOGS_FOLDER)
        End If

        Dim datetimeStr As String = DateTime.Now.ToString(BACKUP_LOG_DATETIME_FORMAT)
        ' Example: first name J:R and last name Doe give Logs_J_R Doe_, then the timestamp in
        ' yyyy-MM-dd HH-mm-ss form, then .zip. SafeFileNamePart stops the user's text from adding
        ' separators or invalid characters to the path.
        zipFileName = LOGS_FOLDER & "Logs_" & SafeFileNamePart(UserInformation.FirstName) & " " & SafeFileNamePart(UserInformation.LastName) & "_" & datetimeStr & ".zip"

        Dim zip As New ZipForge()
        ' Records whether CloseArchive has already run, so the Finally block does not close the
        ' archive a second time.
        Dim archiveClosed As Boolean = False
        zip.FileName = zipFileName
        zip.OpenArchive(System.IO.FileMode.Create)
        ' While BaseDir is AppPath, entries are stored relative to the application folder, so
        ' files from Logs, Boot and Exclude keep those folder names inside the zip.
        zip.BaseDir = AppPath

        ' Copied field by field because the package's UserInfo is a separate object from
        ' UserInformation.
        _LogSupportPackage.UserInformation.FirstName = UserInformation.FirstName
        _LogSupportPackage.UserInformation.LastName = UserInformation.LastName
        _LogSupportPackage.UserInformation.PhoneNumber = UserInformation.PhoneNumber
        _LogSupportPackage.UserInformation.EmailAddress = UserInformation.EmailAddress
        _LogSupportPackage.ProductName = AppName
        _LogSupportPackage.ProblemDescription = _ProblemDescription
        Try
            If CollectData = True Then

                ' Resets Logs to a one-element array whose only slot is Nothing.
                ReDim _LogSupportPackage.Logs(0)


                _Status = "Collecting non-personal system information..."

                _Status = "Getting license information..."
                ' Each report is regenerated at a fixed path in the Logs folder and added right
                ' after it is written, so the zip carries this run's contents.
                GenerateUserLicenseInformationReport()
                zip.AddFiles(USERLICENSE_REPORT)

                ' RegKey is empty when the product was unlisted.
                GenerateUserGeneralInformationReport(RegKey, _ProblemDescription)
                zip.AddFiles(USERGeneral_REPORT)

                ' The drives report ignores its own errors, so this AddFiles works on whatever
                ' DrivesList.dat exists at this point.
                GenerateIstOfDrivesReport()
                zip.AddFiles(DrivesList_REPORT)

                GenerateComponentsVersionReport(Product)
                zip.AddFiles(EzBackup_Components_Versions_REPORT)

                'Attcahed all file in the log Folder
                AttcahedAllfilesInTheLogDirectory(zip)

                ' If the Boot folder is absent, GetFiles throws DirectoryNotFoundException, which
                ' is an IOException, so the handler below shows the message and rethrows.
                For Each file As String In System.IO.Directory.GetFiles(AppPath & "Boot\")
                    zip.AddFiles(file)
                Next

                If System.IO.File.Exists(AppPath & "BackupBcdData.txt") Then

                    zip.AddFiles(AppPath & "BackupBcdData.txt")
                End If
                If System.IO.File.Exists(AppPath & "ChangeVistaBootSettings.bat") Then
                    zip.AddFiles(AppPath & "ChangeVistaBootSettings.bat")
                End If

                ' Takes only files whose extension compares equal to .log, case-sensitively.
                ' AttcahedAllfilesInTheLogDirectory instead matches .log anywhere in the path.
                For Each logfile As String In System.IO.Directory.GetFiles(AppPath & "Logs\")
                    If System.IO.Path.GetExtension(logfile) = ".log" Then
                        zip.AddFiles(logfile)
                    End If
                Next

                ' Only the default product adds its schedule list, exclusion lists and current
                ' configuration file. Each of these is skipped when absent.
                Select Case Product
                    Case ProductsType.EzBackup
                        GenerateComponentsVersionReport(Product)
                        zip.AddFiles(EzBackup_Components_Versions_REPORT)

                        If System.IO.File.Exists(AppPath & "EzBackupScheulesList.dat") Then

                            zip.AddFiles(AppPath & "EzBackupScheulesList.dat")
                        End If
                        If System.IO.File.Exists(AppPath & ExcludesDirectoriesList) Then
                            zip.AddFiles(AppPath & ExcludesDirectoriesList)
                        End If
                        If System.IO.File.Exists(AppPath & ExcludesSpecificFilesList) Then
                            zip.AddFiles(AppPath & ExcludesSpecificFilesList)
                        End If
                        If System.IO.File.Exists(AppPath & ExcludesFilesExtension) Then
                            zip.AddFiles(AppPath & ExcludesFilesExtension)
                        End If

                        Dim configInfo As New SOLROTIA.DataType.ConfigurationSetting.CurrentConfigurationInfo

                        Load(configInfo)

                        ' The configuration path is read from configInfo after Load, and the file
                        ' is added only if it exists there.
                        If System.IO.File.Exists(configInfo.CurrentConfigurationPath) Then

                            zip.AddFiles(configInfo.CurrentConfigurationPath)
                        End If
                End Select

                _Status = "Compiling " & AppName & " logs..."

                Dim totLogs As Integer = Directory.GetFiles(LOGS_FOLDER, BACKUP_LOG_SEARCH_PATTERN).Length
                Dim nLogs As Integer = 0
                ' Switching BaseDir makes the bare file names added below resolve against
                ' LOGS_FOLDER. They are then stored at the archive root rather than under Logs.
                zip.BaseDir = LOGS_FOLDER
                For Each fileNameWithPath As String In Directory.GetFiles(LOGS_FOLDER, BACKUP_LOG_SEARCH_PATTERN)
                    zip.AddFiles(System.IO.Path.GetFileName(fileNameWithPath))
                    nLogs += 1
                Next fileNameWithPath
            End If

            ' Closing before the send finalizes the archive on disk, since SendLogSupportPackage
            ' deposits the file by its path.
            zip.CloseArchive()
            archiveClosed = True

            _Status = "Sending " & AppName & " logs to SOLROTIA..."
            SendLogSupportPackage(_LogSupportPackage, zipFileName)

            ' Pumps window messages while _SendInProgress is set, so the UI keeps responding until
            ' SendLogSupportPackage clears the flag.
            Do While _SendInProgress
                Application.DoEvents()
            Loop

            _Status = "Send complete."
            _InProgress = False
        Catch exception As IOException
            MsgBox(exception.Message)
            Throw exception
        Finally
            If Not archiveClosed Then
                zip.CloseArchive()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Deposits the zip, then asks the support web service to send a notification describing it.
    ''' Both paths use the product name and the zip's file name. For product P and zip Logs_A
    ''' B_x.zip they are \LogSupport\P\Logs_A B_x.zip and webservices/LogSupport/P/Logs_A B_x.zip.
    ''' </summary>
    Private Sub SendLogSupportPackage(logSupportPackage As LogSupportPackage, zipFileName As String)
        Dim supp As New Support
        Dim remoteFile As String

        remoteFile = ""
        remoteFile = String.Format("\LogSupport\{0}\{1}", logSupportPackage.ProductName, System.IO.Path.GetFileName(zipFileName))
        ' This call sits outside the Try, so a deposit failure propagates to SendLogsToSupport and
        ' skips both the notification and the clearing of _SendInProgress.
        supp.NewDepositFile(zipFileName, remoteFile)


        Try
            Dim supportService As New LogsWizard.WebServices.EzSupport.Support

            Dim sp As New LogsWizard.WebServices.EzSupport.UserInfo()
            sp.Process = "Logs"
            sp.FirstName = logSupportPackage.UserInformation.FirstName
            sp.LastName = logSupportPackage.UserInformation.LastName
            sp.PhoneNumber = logSupportPackage.UserInformation.PhoneNumber
            sp.EmailAddress = logSupportPackage.UserInformation.EmailAddress
            sp.Attachement = String.Format("webservices/LogSupport/{0}/{1}", logSupportPackage.ProductName, System.IO.Path.GetFileName(zipFileName))
            ' Lists the contact fields one per line. Then comes a blank line, a heading, another
            ' blank line and the user's problem description.
            sp.Boddy = "User Contact Information:" + Microsoft.VisualBasic.vbCrLf + "First Name    - " + sp.FirstName _
             + Microsoft.VisualBasic.vbCrLf + "Last Name     - " + sp.LastName _
             + Microsoft.VisualBasic.vbCrLf + "Phone Number  - " + sp.PhoneNumber _
             + Microsoft.VisualBasic.vbCrLf + "Email Address - " + sp.EmailAddress _
             + Microsoft.VisualBasic.vbCrLf + "File Name     - " + sp.Attachement _
             + Microsoft.VisualBasic.vbCrLf + Microsoft.VisualBasic.vbCrLf + "Brief Description of the Problem:" + Microsoft.VisualBasic.vbCrLf + Microsoft.VisualBasic.vbCrLf + logSupportPackage.ProblemDescription
            sp.Subject = String.Format("{0} Log Support from {1} {2} ", logSupportPackage.ProductName, sp.FirstName, sp.LastName)
            sp.From = String.Format("{0} Log Support", logSupportPackage.ProductName)
            Dim sent = supportService.SendNotifyEmailToSOLROTIA(sp)
            ' A false result is turned into an exception so the handler below reports it the same
            ' way as any other error.
            If Not sent Then
                Throw New System.Exception(AppName & " was unable to send the application logs to SOLROTIA. Please try again later or contact SOLROTIA.")
            End If
        Catch ex As Exception
            ' Service errors are shown and swallowed. SendLogsToSupport then carries on and sets
            ' the status to send complete.
            MsgBox(ex.Message & vbNewLine & If(ex.InnerException IsNot Nothing, ex.InnerException.ToString, ""), , "Error")
        End Try
        _SendInProgress = False
    End Sub

    ''' <summary>
    ''' Adds every file in the Logs folder whose full path contains .log anywhere, so a name such as
    ''' x.log.bak also matches.
    ''' </summary>
    Private Sub AttcahedAllfilesInTheLogDirectory(ByVal zipForge As ZipForge)
        For Each file As String In System.IO.Directory.GetFiles(APPDATAPATH)
            If file.Contains(".log") Then
                zipForge.AddFiles(file)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs msinfo32 in a visible window, blocks until it exits, then trims the report. A failure
    ''' to start or wait is ignored, and the trim then works on whatever report file exists.
    ''' </summary>
    Private Sub GenerateSystemInformationReport()
        Dim proc As New Process
        proc.StartInfo.WorkingDirectory = AppPath
        proc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        proc.StartInfo.CreateNoWindow = False
        proc.StartInfo.UseShellExecute = False
        proc.StartInfo.FileName = MSINFO32_PROCESS
        proc.StartInfo.Arguments = MSINFO32_ARGUMENTS

        _ProgressUntrackable = True

        Try
            proc.Start()
            proc.WaitForExit()
        Catch ex As Exception
        End Try

        TrimSystemInformationReport()

        _ProgressUntrackable = False
    End Sub

    ''' <summary>
    ''' Only runs on OS major version 6 or later; earlier versions keep the full report.
    ''' </summary>
    Private Sub TrimSystemInformationReport()
        If Environment.OSVersion.Version.Major < 6 Then
            Exit Sub
        End If

        Dim repStream As New FileStream(MSINFO32_REPORT, FileMode.Open, FileAccess.ReadWrite)
        Dim repReader As New StreamReader(repStream)
        Dim strReport As String = repReader.ReadToEnd()

        repReader.Close()

        ' Each cut runs from one section header up to the next kept header, with positions
        ' recomputed on the already shortened text. With [Hardware Resources] at 100 and
        ' [Components] at 500, Remove(100, 400) drops that block and leaves [Components] at 100. A
        ' missing header makes IndexOf return -1, and Remove then throws
        ' ArgumentOutOfRangeException.
        strReport = strReport.Remove(strReport.IndexOf("[Hardware Resources]"), strReport.IndexOf("[Components]") - strReport.IndexOf("[Hardware Resources]"))
        strReport = strReport.Remove(strReport.IndexOf("[Multimedia]"), strReport.IndexOf("[Storage]") - strReport.IndexOf("[Multimedia]"))
        ' Drops everything from [Printing] to the end of the report.
        strReport = strReport.Remove(strReport.IndexOf("[Printing]"), strReport.Length - strReport.IndexOf("[Printing]"))

        ' FileMode.Create truncates the file, so the shorter text fully replaces the original.
        repStream = New FileStream(MSINFO32_REPORT, FileMode.Create)
        Dim repWriter As New StreamWriter(repStream)

        repWriter.Write(strReport)
        repWriter.Flush()
        repWriter.Close()
    End Sub
    ''' <summary>
    ''' Writes the license code and the scheme name from LicenseSystem into the license report,
    ''' replacing any earlier file.
    ''' </summary>
    Private Sub GenerateUserLicenseInformationReport()
        _ProgressUntrackable = True

        Dim repStream As New FileStream(USERLICENSE_REPORT, FileMode.Create)
        Dim repWriter As New StreamWriter(repStream)

        repWriter.WriteLine("License Code: " & LicenseSystem.LicenseCode)
        repWriter.WriteLine("License Type: " & LicenseSystem.Scheme.ToString)

        repWriter.Flush()
        repWriter.Close()

        _ProgressUntrackable = False
    End Sub

    ''' <summary>
    ''' Writes the user ID, machine name and activation date that GetRedistrationInfo returns for
    ''' productkey, then the OS version. After that comes a Description heading framed by blank
    ''' lines and the description text. Errors are shown in a message box and not rethrown, so the
    ''' caller zips whatever file exists.
    ''' </summary>
    Private Sub GenerateUserGeneralInformationReport(ByVal productkey As String, Optional ByVal description As String = "")
        _ProgressUntrackable = True


        Try
            Dim repStream As New FileStream(USERGeneral_REPORT, FileMode.Create)
            Dim repWriter As New StreamWriter(repStream)

            repWriter.WriteLine(String.Format("USER ID: {0}", GetRedistrationInfo("UserID", productkey)))
            repWriter.WriteLine(String.Format("Machine Name: {0}", GetRedistrationInfo("Machine Name", productkey)))
            repWriter.WriteLine(String.Format("Windows Version: {0}", Environment.OSVersion.ToString))
            repWriter.WriteLine(String.Format("Activation Date: {0}", GetRedistrationInfo("Activation Date", productkey)))
            repWriter.WriteLine(String.Format("{0}Description{0}", vbNewLine))
            repWriter.WriteLine(description)

            repWriter.Flush()
            repWriter.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        _ProgressUntrackable = False
    End Sub

    ''' <summary>
    ''' Deletes the previous drives file, then serializes SystemDisks into a new one with
    ''' BinaryFormatter. Every error is ignored, so afterwards the file can be missing or
    ''' incomplete.
    ''' </summary>
    Private Sub GenerateIstOfDrivesReport()
        _ProgressUntrackable = True

        Dim bf As New BinaryFormatter
        Dim DrivesListFileName As String = ""

        Try
            DrivesListFileName = DrivesList_REPORT
            If File.Exists(DrivesListFileName) Then
                File.Delete(DrivesListFileName)
            End If
            Dim fs As New FileStream(DrivesListFileName, FileMode.Create, FileAccess.Write)

            bf.Serialize(fs, SystemDisks)

            fs.Close()

        Catch ex As Exception
        End Try

        _ProgressUntrackable = False
    End Sub

    Private Sub GenerateComponentsVersionReport(ByVal Product As SOLROTIA.DataType.Enums.ProductsType)
        Dim ver As New SOLROTIA.DataType.GlobalModeul.EzImageVersions
        Dim EzBackup_Build As String
        Dim EzBackup_Components_Versions_StreamReport As New FileStream(EzBackup_Components_Versions_REPORT, FileMode.Create)
        Dim EzBackup_Components_Versions_StreamWriter As New StreamWriter(EzBackup_Components_Versions_StreamReport)

        EzBackup_Build = String.Format("{0} Build({1})", System.Reflection.Assembly.GetEntryAssembly.GetName.Version.ToString(), GetEzMigrationBuildNumber(Product))
        EzBackup_Components_Versions_StreamWriter.WriteLine(String.Format("{0}: {1}", Product, EzBackup_Build))

        If GetEzImageVersion(ver) = ReturnCodes.SUCCESS Then
            EzBackup_Components_Versions_StreamWriter.WriteLine(String.Format("EzImage.dll: {0} ", ver.Dll.Version))
            EzBackup_Components_Versions_StreamWriter.WriteLine(String.Format("EzImage.sys: {0}", ver.Sys.Version))
            EzBackup_Components_Versions_StreamWriter.WriteLine(String.Format("EzSnap.sys:  {0}", ver.Snap.Version))
            EzBackup_Components_Versions_StreamWriter.WriteLine(String.Format("EzMount.sys: {0}", ver.Mount.Version))
            EzBackup_Components_Versions_StreamWriter.WriteLine(String.Format("EzSpy.sys:   {0}", ver.Spy.Version))
        End If

        EzBackup_Components_Versions_StreamWriter.Flush()
        EzBackup_Components_Versions_StreamWriter.Close()
    End Sub

    ''' <summary>
    ''' Only the two listed products map to an executable. Any other product returns an empty
    ''' build number.
    ''' </summary>
    Private Function GetEzMigrationBuildNumber(ByVal Product As SOLROTIA.DataType.Enums.ProductsType) As String
        Dim file As String = ""

        Select Case Product
            Case SOLROTIA.DataType.Enums.ProductsType.EzBackup
                file = "EzBackup.exe"
            Case SOLROTIA.DataType.Enums.ProductsType.EzMigration
                file = "EzMigration.exe"
            Case Else
        End Select

        If file = "" Then
            Return String.Empty
        End If

        ' GetVersionInfo throws FileNotFoundException when the executable is not in the
        ' application folder.
        Dim CurrentFileVersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(AppPath & file)
        Return CurrentFileVersionInfo.FileVersion
    End Function

    ''' <summary>
    ''' Replaces each character from Path.GetInvalidFileNameChars, including path separators, with
    ''' an underscore, so J:R becomes J_R. An empty value stays empty.
    ''' </summary>
    Private Function SafeFileNamePart(ByVal value As String) As String
        For Each c As Char In Path.GetInvalidFileNameChars()
            value = value.Replace(c, "_"c)
        Next
        Return value
    End Function

    ''' <summary>
    ''' Implicit numbering makes SUCCESS 0, FAILURE 1 and Cancled 2. GetEzImageVersion casts the
    ''' native result into this enum, so only a raw 0 counts as success.
    ''' </summary>
    Public Enum ReturnCodes
        SUCCESS
        FAILURE
        Cancled
    End Enum

    ''' <summary>
    ''' Pack 1 removes padding. With the default ANSI character set, each entry is one status byte
    ''' followed by an inline 11-byte string, 12 bytes in all.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure EzImageVersion
        Private Const StringLen As Integer = 11
        Dim Status As Byte
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=StringLen)> _
          Dim Version As String
    End Structure

    ''' <summary>
    ''' Laid out in declaration order without padding: a byte, a 4-byte integer, then five 12-byte
    ''' entries, 65 bytes in total.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure EzImageVersions
        Dim Units As Byte
        Dim Size As Integer
        Dim Dll As EzImageVersion
        Dim Sys As EzImageVersion
        Dim Snap As EzImageVersion
        Dim Mount As EzImageVersion
        Dim Spy As EzImageVersion
    End Structure


    ''' <summary>
    ''' On success, any component whose Status byte is not &amp;HA5 has its Version replaced with
    ''' Not Installed, so the version report prints that text instead of the raw field. On any other
    ''' result, ver is returned as the native call left it.
    ''' </summary>
    Public Function GetEzImageVersion(ByRef ver As SOLROTIA.DataType.GlobalModeul.EzImageVersions) As ReturnCodes
        Dim logFileName As IntPtr
        Dim ret As ReturnCodes = CType(SOLROTIA.DataType.GlobalModeul.GetEzImageVersion(ver), ReturnCodes)
        If ret = ReturnCodes.SUCCESS Then
            If ver.Dll.Status <> &HA5 Then
                ver.Dll.Version = "Not Installed"
            End If

            If ver.Sys.Status <> &HA5 Then
                ver.Sys.Version = "Not Installed"
            End If

            If ver.Snap.Status <> &HA5 Then
                ver.Snap.Version = "Not Installed"
            End If

            If ver.Mount.Status <> &HA5 Then
                ver.Mount.Version = "Not Installed"
            End If

            If ver.Spy.Status <> &HA5 Then
                ver.Spy.Version = "Not Installed"
            End If
        End If

        Marshal.FreeCoTaskMem(logFileName)
        GetEzImageVersion = ret

    End Function

End Class
