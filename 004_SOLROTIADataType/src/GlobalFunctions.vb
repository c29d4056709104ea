Imports System.IO
Imports Microsoft.Win32
Imports System.Security.Principal
Imports System.ComponentModel
Imports System.Net.Mail
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Threading
Imports EnterpriseDT.Net.Ftp
Imports System.Runtime.InteropServices

''' <summary>
''' Shared helpers that a backup application's forms and services call directly. They find free
''' drive letters from the logical drive list and net use output, read and write per-product values
''' under HKLM, and load binary-serialized schedule, coupon and task-log files. They also run
''' net.exe, format.com and label.exe. Email and FTP checks run on shared BackgroundWorkers while
''' the caller pumps Application.DoEvents, and the results come back through shared fields. A Forms
''' timer polls one registry value that PassMessage fills, and forwards the queued message. Most
''' helpers return an empty or default value when a key is missing and swallow errors, logging some
''' of them through WriteToLog.
''' </summary>
Public Class GlobalFunctions

#Region "Globel Varible"


    ''' <summary>
    ''' Path of the binary-serialized task log list. It is built once from AppPath by the shared
    ''' initializer, so AppPath is expected to end with a path separator.
    ''' </summary>
    Public Shared TaskLogsPath As String = GlobalModeul.AppPath & "TasksLog.dat"
    ''' <summary>
    ''' Registry path that GetCurrentLogFile reads and RegisterNewLogFile writes. It has no hive
    ''' prefix because both open it from Registry.LocalMachine.
    ''' </summary>
    Public Const ModifiedFilesPath As String = "System\CurrentControlSet\Services\EzWatch\"
    ''' <summary>
    ''' Frequency text that marks a schedule as triggered by the button. VerifySchedulesIntegrity
    ''' compares against it to keep at most one such schedule.
    ''' </summary>
    Public Const EzTouchButtonPressed As String = "EzTouch Button Pressed"
    Public Const EzBackupCouponsList As String = "AllowedFeaturs.dat"
    ''' <summary>
    ''' Shared across the application; no method in this class reads or changes it.
    ''' </summary>
    Public Shared mountedImages As New List(Of VhdFiles.ImageFile)
    ''' <summary>
    ''' Timer that drives PassMyMessageTick. As a Windows Forms timer, its Tick runs on the thread
    ''' that owns the message loop, so it only fires while that loop is pumping.
    ''' </summary>
    Public Shared MessagerTimer As New System.Windows.Forms.Timer
    Public Shared MessageToSend As String = ""
    ''' <summary>
    ''' Result slot for the last email send. The DoWork handler sets it on the worker thread, and
    ''' SendMyEmailNotification returns it once the worker is no longer busy.
    ''' </summary>
    Public Shared MailStatus As Boolean = False
    ''' <summary>
    ''' Result slot for the FTP check. VerifyConnection resets it and FTPConnect_DoWork sets it; it
    ''' carries the outcome back because the worker only receives the packet through e.Argument.
    ''' </summary>
    Public Shared ValidConnction As Boolean = False


#End Region

#Region "Flage"

    ''' <summary>
    ''' Worker that performs the SMTP send. The Handles clause on SendEmailNotification_DoWork
    ''' attaches to it, and with a single shared instance only one send can be in progress at a
    ''' time.
    ''' </summary>
    Shared WithEvents SendEmailNotification As New BackgroundWorker
#End Region


    ''' <summary>
    ''' Sets a 180000 ms interval and attaches PassMyMessageTick before enabling the timer, so the
    ''' first tick comes one full interval after this call.
    ''' </summary>
    Public Shared Sub StartMessagerTimer()
        MessagerTimer.Interval = 180000
        AddHandler MessagerTimer.Tick, AddressOf PassMyMessageTick
        MessagerTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns the first letter from D:\ to Z:\ that is neither a current logical drive nor listed
    ''' by net use, or "" when all 23 are taken. A and B are never offered, and C is skipped because
    ''' the list starts at D. Example: logical drives C:\, D:\ and E:\ plus a net use mapping on F:
    ''' give G:\.
    ''' </summary>
    Public Shared Function Get_NextAvailableDriveLetter() As String

        'Note :Why do we need this function ? Becuase we are expecting this scenario
        'what is EzWatch drive letter is different
        'the drive (A,B) is attched but there is no attacched media
        Dim NexAvailableDriveLetter As String = ""
        Dim AllDrivayLettersList As Object()
        Dim runningDrives As Object()
        Dim mappedDrives As New ArrayList

        Dim IsUsed As Boolean = False
        AllDrivayLettersList = {"D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", "K:\", "L:\", "M:\", "N:\", "O:\", _
                                "P:\", "Q:\", "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", "Y:\", "Z:\"}
        ' GetLogicalDrives returns roots in the same "X:\" form as the candidate list, so
        ' Array.IndexOf can match them as whole strings.
        runningDrives = Directory.GetLogicalDrives
        ' Mappings that net use still lists can be absent from the logical drive list, so both
        ' sources are checked before a letter counts as free.
        GetAllNetUsedDrives(mappedDrives)

        For Each aChar As String In AllDrivayLettersList

            If Array.IndexOf(runningDrives, aChar) >= 0 Then

            Else
                If mappedDrives.Contains(aChar) Then

                Else
                    NexAvailableDriveLetter = aChar
                    Exit For
                End If

            End If

        Next

        Return NexAvailableDriveLetter
    End Function
    ''' <summary>
    ''' Same filter as Get_NextAvailableDriveLetter, but it collects every free letter in
    ''' alphabetical order instead of stopping at the first. An empty ArrayList means none are free.
    ''' </summary>
    Public Shared Function Get_AllAvailableDriveLetter() As ArrayList
        Dim AvailableDrives As New ArrayList

        Dim NexAvailableDriveLetter As String = ""
        Dim AllDrivayLettersList As Object()
        Dim runningDrives As Object()
        Dim mappedDrives As New ArrayList

        Dim IsUsed As Boolean = False
        AllDrivayLettersList = {"D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", "K:\", "L:\", "M:\", "N:\", "O:\", _
                                "P:\", "Q:\", "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", "Y:\", "Z:\"}
        runningDrives = Directory.GetLogicalDrives
        GetAllNetUsedDrives(mappedDrives)

        For Each aChar As String In AllDrivayLettersList

            If Array.IndexOf(runningDrives, aChar) >= 0 Then

            Else

                'IS there any mapped drivers  Like Shared folder 
                If mappedDrives.Contains(aChar) Then

                Else
                    AvailableDrives.Add(aChar)

                End If

            End If

        Next

        Return AvailableDrives
    End Function
    ''' <summary>
    ''' Runs net use with no window, waits for it to exit, then scans its redirected output. Each
    ''' line containing a colon adds the character before its first colon plus ":\"; a line whose
    ''' drive column reads Z: adds "Z:\". Entries are appended to the caller's list, which is not
    ''' cleared first. Any exception, such as a colon at the very start of a line, ends the scan
    ''' quietly and keeps what was already added.
    ''' </summary>
    Public Shared Sub GetAllNetUsedDrives(ByRef NetUseDrives As ArrayList)

        'This module was developed to read your Network drives shared

        Dim myProcess As New Process()

        myProcess.StartInfo.Arguments = String.Format("use")
        myProcess.StartInfo.FileName = "net.exe"
        myProcess.StartInfo.UseShellExecute = False
        myProcess.StartInfo.Verb = "runas"
        myProcess.StartInfo.CreateNoWindow = True
        myProcess.StartInfo.RedirectStandardInput = False
        myProcess.StartInfo.RedirectStandardOutput = True
        myProcess.StartInfo.WorkingDirectory = GlobalModeul.AppPath
        myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

        Try

            myProcess.Start()
            ' WaitForExit runs before the read loop, so the loop sees the complete output, and
            ' Peek returns -1 once it is exhausted.
            myProcess.WaitForExit()

            Do While myProcess.StandardOutput.Peek <> -1
                Dim ln As String = myProcess.StandardOutput.ReadLine()

                If ln.Contains(":") Then

                    'retrive the drive letter
                    Dim driveLetter As String = ln.Substring(ln.IndexOf(":") - 1, 2)
                    ' The two characters taken start one before the colon, which gives the letter
                    ' and the colon; the backslash makes the entry comparable with the "X:\"
                    ' candidates.
                    NetUseDrives.Add(driveLetter & "\")

                End If

            Loop

            myProcess.Close()
            myProcess.Dispose()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' True only for a removable drive mounted at A:\ or B:\. A removable drive on any other
    ''' letter, or a non-removable drive at A:\, returns False.
    ''' </summary>
    Public Shared Function IsThatFloppy(ByVal drive As DriveInfo) As Boolean

        If drive.DriveType = DriveType.Removable Then

            If drive.Name = "A:\" OrElse drive.Name = "B:\" Then
                Return True
            End If

        End If

        Return False

    End Function

    ''' <summary>
    ''' Reads value FileType from the log-file key. The key is first opened read-only just to test
    ''' for it, then reopened writable for the read, so the caller needs write access to that key.
    ''' Returns "" when the key is missing.
    ''' </summary>
    Public Shared Function GetCurrentLogFile(ByVal FileType As String) As String

        Dim RegResult As RegistryKey = Registry.LocalMachine
        Dim file As Byte() = New Byte(32) {}
        Dim Regkey As RegistryKey
        Dim FileName As String = ""
        Regkey = RegResult.OpenSubKey(ModifiedFilesPath, False)
        If (Regkey Is Nothing) Then
            Return ""
        Else
            Regkey.Close()
            Regkey = RegResult.OpenSubKey(ModifiedFilesPath, True)
            FileName = CStr(Regkey.GetValue(FileType))
            Regkey.Close()

            Return FileName

        End If

    End Function

    ''' <summary>
    ''' Writes NextLogFile under value name FileType in the same key that GetCurrentLogFile reads.
    ''' It does nothing when the key does not exist and never creates it.
    ''' </summary>
    Public Shared Sub RegisterNewLogFile(ByVal FileType As String, ByVal NextLogFile As String)
        Dim RegResult As RegistryKey = Registry.LocalMachine
        Dim file As Byte() = New Byte(32) {}
        Dim Regkey As RegistryKey
        Dim FileName As String = ""
        Regkey = Registry.LocalMachine

        If (RegResult.OpenSubKey(ModifiedFilesPath, False) Is Nothing) Then
            Return
        End If

        Regkey = RegResult.OpenSubKey(ModifiedFilesPath, True)
        Regkey.SetValue(FileType, NextLogFile)
        Regkey.Close()

    End Sub

#Region "Ez Backup Schedules"

    ''' <summary>
    ''' Clears the caller's list, then loads and de-duplicates it only if the schedule file exists
    ''' in the install directory; with no file the list stays empty. GetIntallDir must return a
    ''' directory ending in a separator, because the file name is appended directly.
    ''' </summary>
    Public Shared Sub LoadAllScheduls(ByRef Schedules As List(Of DataTypes.Schedule))

        Schedules.Clear()

        Dim appdir As String = GetIntallDir()

        If File.Exists(appdir & "EzBackupScheulesList.dat") Then

            LoadSchedulesRecords(Schedules)
            VerifySchedulesIntegrity(Schedules)

        End If

    End Sub

    ''' <summary>
    ''' Replaces the caller's list with the one that BinaryFormatter deserializes. On any failure,
    ''' such as an unreadable file or a different stored type, the file is deleted and the list is
    ''' left as it was. After LoadAllScheduls that list is empty, and the damaged file is not read
    ''' again.
    ''' </summary>
    Public Shared Sub LoadSchedulesRecords(ByRef Schedules As List(Of DataTypes.Schedule))

        Dim sFile As String

        Dim appdir As String = GetIntallDir()

        sFile = appdir & "EzBackupScheulesList.dat"


        Dim fStream As FileStream = Nothing
        Try
            Dim binFormatter As New BinaryFormatter
            fStream = New FileStream(sFile, FileMode.Open, FileAccess.ReadWrite)
            Schedules = CType(binFormatter.Deserialize(fStream), List(Of DataTypes.Schedule))
            fStream.Close()

        Catch ex As System.Exception
            If fStream IsNot Nothing Then fStream.Close()
            If File.Exists(sFile) Then
                File.Delete(sFile)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Keeps at most one schedule each for the button, the USB backup drive connection and system
    ''' shutdown. Each later loop queues matches while its counter is above 1, so the last
    ''' occurrence survives: three button schedules give a count of 3, the first two are queued as
    ''' the count drops to 1, and the third is kept. In image backup mode every shutdown schedule is
    ''' queued regardless of count.
    ''' </summary>
    Public Shared Sub VerifySchedulesIntegrity(ByRef Schedules As List(Of DataTypes.Schedule))

        Dim iCurrentConfiguration As ConfigurationSetting.CurrentConfigurationInfo = Current_Configuration

        Dim EzTouchbuttonCount As Integer = 0
        Dim itemsToDelete As New List(Of DataTypes.Schedule)
        Dim ShutdownSchedule As Integer = 0
        Dim BackupDeviceSchedule As Integer = 0


        'File Backup COnfigurations
        For Each schedule As DataTypes.Schedule In Schedules

            Select Case schedule.Frequency

                Case EzTouchButtonPressed
                    EzTouchbuttonCount += 1

                Case "Backup Drive Connection(USB)"
                    BackupDeviceSchedule += 1

                Case "System Shutdown"
                    ShutdownSchedule += 1


            End Select

        Next

        'If we find duplicated eztouch button mapped, just delete them 
        For Each schedule As DataTypes.Schedule In Schedules
            If EzTouchbuttonCount > 1 Then
                If schedule.Frequency = EzTouchButtonPressed Then
                    itemsToDelete.Add(schedule)
                    EzTouchbuttonCount -= 1
                End If
            End If
        Next

        For Each schedule As DataTypes.Schedule In Schedules
            If BackupDeviceSchedule > 1 Then
                If schedule.Frequency = "Backup Drive Connection(USB)" Then
                    itemsToDelete.Add(schedule)
                    BackupDeviceSchedule -= 1
                End If
            End If
        Next

        For Each schedule As DataTypes.Schedule In Schedules
            If ShutdownSchedule > 1 OrElse iCurrentConfiguration.BackupMode = GlobalModeul.BackupModes.ImageBackup Then
                If schedule.Frequency = "System Shutdown" Then
                    itemsToDelete.Add(schedule)
                    ShutdownSchedule -= 1
                End If
            End If
        Next

        ' Removal runs in a separate pass because a List cannot be changed while For Each walks
        ' it.
        For Each item As DataTypes.Schedule In itemsToDelete

            Schedules.Remove(item)

        Next

    End Sub

#End Region

    ''' <summary>
    ''' Reads InstallDir from HKLM under the given key, which defaults to the backup product key.
    ''' Returns "" when the key is missing. The key is tested once and then opened again for the
    ''' read.
    ''' </summary>
    Public Shared Function GetIntallDir(Optional ByVal Application_key As String = "Software\SOLROTIA\EzBackup 5.0\") As String

        Dim IntallDir As String = ""
        Dim OSversionsel As RegistryKey
        Dim Regkey As RegistryKey

        OSversionsel = Registry.LocalMachine
        Regkey = Registry.LocalMachine

        If (OSversionsel.OpenSubKey(Application_key, False) Is Nothing) Then
            Return ""
        Else


            Regkey = Regkey.OpenSubKey(Application_key, False)

            If Regkey Is Nothing Then
                Return ""
            Else

                IntallDir = CStr(Regkey.GetValue("InstallDir"))
                Regkey.Close()

            End If
        End If

        Return IntallDir

    End Function
    ''' <summary>
    ''' Stores the path as value "Configuration Path", which GetConfigurationPath reads back. It
    ''' does nothing when the product key is absent.
    ''' </summary>
    Public Shared Sub SaveConfigurationPath(ByVal Path As String)

        Dim IntallDir As String = ""
        Dim OSversionsel As RegistryKey
        Dim Regkey As RegistryKey

        OSversionsel = Registry.LocalMachine
        Regkey = Registry.LocalMachine

        If (OSversionsel.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False) Is Nothing) Then
            Return
        End If


        Regkey = Regkey.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", True)

        Regkey.SetValue("Configuration Path", Path)
        Regkey.Close()

    End Sub
    Public Shared Function GetConfigurationPath() As String

        Dim IntallDir As String = ""
        Dim OSversionsel As RegistryKey
        Dim Regkey As RegistryKey

        OSversionsel = Registry.LocalMachine
        Regkey = Registry.LocalMachine

        If (OSversionsel.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False) Is Nothing) Then
            Return ""
        End If


        Regkey = Regkey.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False)

        If Regkey Is Nothing Then
            Return ""
        Else

            'CONFIGURATION PATH
            IntallDir = CStr(Regkey.GetValue("Configuration Path"))
            Regkey.Close()

        End If

        Return IntallDir

    End Function
    ''' <summary>
    ''' Holds one pending message in value "Message". PassMessage writes "Requester@Message" here,
    ''' and the timer tick reads it and clears it by saving "". Errors appear in a modal message
    ''' box.
    ''' </summary>
    Public Shared Sub SaveEzBackupMessage(ByVal Message As String)

        Dim intall As String = ""
        Dim k As RegistryKey
        Dim RegPath As RegistryKey
        k = Registry.LocalMachine
        RegPath = Registry.LocalMachine
        Try
            If (k.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False) Is Nothing) Then
                Return
            Else

                RegPath = RegPath.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", True)

                If RegPath Is Nothing Then
                    Return
                Else

                    RegPath.SetValue("Message", Message)
                    RegPath.Close()
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Returns "" when the key is missing or the read fails. Exceptions are swallowed, so
    ''' PassMyMessageTick cannot tell an error from an empty queue.
    ''' </summary>
    Public Shared Function GetEzBackupMessage() As String

        Dim Message As String = ""

        Dim k As RegistryKey
        Dim RegPath As RegistryKey
        k = Registry.LocalMachine
        RegPath = Registry.LocalMachine
        Try
            If (k.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False) Is Nothing) Then
                Return Message
            Else

                RegPath = RegPath.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False)

                If RegPath Is Nothing Then
                    Return Message
                Else


                    Message = CStr(RegPath.GetValue("Message"))
                    RegPath.Close()

                End If

            End If
        Catch ex As Exception

        End Try

        Return Message
    End Function
    ''' <summary>
    ''' True only when value "Upgrade" holds exactly "Yes". Any other value, a missing key or an
    ''' exception leaves the function-name return variable at False.
    ''' </summary>
    Public Shared Function IsThatUpgarde() As Boolean

        Dim upgrdaeState As String = ""
        Dim k As RegistryKey
        Dim RegPath As RegistryKey
        k = Registry.LocalMachine
        RegPath = Registry.LocalMachine

        IsThatUpgarde = False
        Try
            If (k.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False) Is Nothing) Then
                IsThatUpgarde = False
                Return IsThatUpgarde
            Else

                RegPath = RegPath.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False)

                If RegPath Is Nothing Then
                    Return False
                Else

                    upgrdaeState = CStr(RegPath.GetValue("Upgrade"))
                    If upgrdaeState = "Yes" Then
                        IsThatUpgarde = True
                    End If

                    RegPath.Close()

                End If

            End If
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Returns value "Service Pack" from the product key, or "" when the key is missing or an
    ''' exception occurs.
    ''' </summary>
    Public Shared Function GetServicePackVersion() As String

        Dim ServicePack As String = ""

        Dim k As RegistryKey
        Dim RegPath As RegistryKey
        k = Registry.LocalMachine
        RegPath = Registry.LocalMachine

        Dim IsEbackupInstance As Boolean = False

        Try
            If (k.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False) Is Nothing) Then
                IsEbackupInstance = False
                Exit Try
            Else

                RegPath = RegPath.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False)

                If RegPath Is Nothing Then
                    Return CStr(False)
                Else
                    ServicePack = CStr(RegPath.GetValue("Service Pack"))
                    RegPath.Close()

                End If

            End If
        Catch ex As Exception
            RegPath.Close()
        End Try

        Return ServicePack

    End Function
    ''' <summary>
    ''' The final check overrides the API result, so Result is True whenever C:\Windows\SysWOW64
    ''' exists. Otherwise it is what IsWow64Process reported, or False when that call fails or
    ''' throws.
    ''' </summary>
    Public Shared Function AreWeRunningWindows64Bit() As Boolean

        Dim Result As Boolean = False
        Try
            If Not GlobalModeul.IsWow64Process(GlobalModeul.GetCurrentProcess, Result) Then ' Returns False on failure
                Result = False
                If Directory.Exists("C:\Windows\SysWOW64") Then
                    Result = True
                End If
            End If
        Catch ex As Exception
            Result = False
        End Try

        If Directory.Exists("C:\Windows\SysWOW64") Then
            Result = True
        End If

        Return Result  ' True = 64bit - False= 32bit 
    End Function

    ''' <summary>
    ''' Loads the coupon list only when the file exists. On a read or type failure the stream is
    ''' closed and Coupons keeps its incoming value; unlike the schedule loader, the file is not
    ''' deleted.
    ''' </summary>
    Public Shared Sub LoadCouponsValue(ByVal Path As String, ByRef Coupons As List(Of DataTypes.Coupons))


        Dim binFormatter As New BinaryFormatter
        Dim fStream As FileStream = Nothing
        Dim restoredFeatureList As New Collection
        If File.Exists(Path) Then
            Try
                fStream = New FileStream(Path, FileMode.Open, FileAccess.ReadWrite)
                Coupons = CType(binFormatter.Deserialize(fStream), List(Of DataTypes.Coupons))
                fStream.Close()
            Catch ex As Exception
                If fStream IsNot Nothing Then fStream.Close()
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Builds one line of versions: first the main executable's FileVersion from AppPath, then the
    ''' five driver and library versions, but only when GetEzImageVersion reports SUCCESS. Otherwise
    ''' only the executable part is returned. A missing executable makes GetVersionInfo throw to the
    ''' caller.
    ''' </summary>
    Public Shared Function GetComponenetVersions() As String
        Dim ebkFileVer As String
        Dim fileVersionInfo As System.Diagnostics.FileVersionInfo
        Dim FVersion As GlobalModeul.EzImageVersions
        Dim mlist As New List(Of GlobalModeul.ModuleVersion)
        ebkFileVer = GlobalModeul.AppPath & "EzBackup.exe"
        fileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(ebkFileVer)
        Dim ver As String = "EzBackup.exe - " & fileVersionInfo.FileVersion

        If GlobalModeul.GetEzImageVersion(FVersion) = GlobalModeul.ReturnCodes.SUCCESS Then
            ver &= "  EzImage.dll - " & FVersion.Dll.Version
            ver &= "  EzImage.sys - " & FVersion.Sys.Version
            ver &= "  EzSnap.sys  - " & FVersion.Snap.Version
            ver &= "  EzMount.sys - " & FVersion.Mount.Version
            ver &= "  EzWatch.dll - " & FVersion.Spy.Version
        End If

        Return ver

    End Function
    ''' <summary>
    ''' Maps a product type to its HKLM key path. Each path ends with a backslash, so callers append
    ''' a subkey name such as "EzRegistration" directly. Any type not named in a Case falls to the
    ''' Else key.
    ''' </summary>
    Public Shared Function GetProductKey(ByVal Product As Enums.ProductsType) As String

        Select Case Product

            Case Enums.ProductsType.EzMigration
                Return "Software\SOLROTIA\EzMigration\"
            Case Enums.ProductsType.EzBackup50
                Return "Software\SOLROTIA\EzBackup 5.0\"
            Case Enums.ProductsType.PartitionExpress
                Return "Software\SOLROTIA\PartitionEx\"
            Case Enums.ProductsType.EzDuplicator
                Return "Software\SOLROTIA\EzDuplicator\"
            Case Else
                Return "Software\SOLROTIA\DupliDisk-5\"
        End Select

    End Function
    ''' <summary>
    ''' Reads InfoTitle from the product's EzRegistration subkey. The final comparison with Nothing
    ''' also turns a missing value into "", so callers always get a non-null string.
    ''' </summary>
    Public Shared Function GetRegistrationInfo(ByVal Product As Enums.ProductsType, ByVal InfoTitle As String) As String

        Dim Nname As String = ""
        Dim OSversionsel As RegistryKey
        Dim Regkey As RegistryKey
        OSversionsel = Registry.LocalMachine
        Regkey = Registry.LocalMachine
        Dim Productkey As String = GetProductKey(Product)

        Try
            If OSversionsel.OpenSubKey(Productkey & "EzRegistration", False) Is Nothing Then
            Else

                Regkey = Regkey.OpenSubKey(Productkey & "EzRegistration", False)
                Nname = CStr(Regkey.GetValue(InfoTitle))
                Regkey.Close()

            End If

        Catch ex As Exception
            Nname = ""
        End Try

        If Nname = Nothing Then
            Nname = ""
        End If
        Return Nname

    End Function
    ''' <summary>
    ''' Writes InfoTitle = value only when the product's EzRegistration subkey already exists. It
    ''' never creates the subkey and swallows any error.
    ''' </summary>
    Public Shared Function SetRegistrationInfo(ByVal Product As Enums.ProductsType, ByVal InfoTitle As String, ByVal value As String)

        Dim OSversionsel As RegistryKey
        Dim Regkey As RegistryKey
        OSversionsel = Registry.LocalMachine
        Regkey = Registry.LocalMachine
        Dim Productkey As String = GetProductKey(Product)

        Try
            If OSversionsel.OpenSubKey(Productkey & "EzRegistration", False) Is Nothing Then
            Else

                Regkey = Regkey.OpenSubKey(Productkey & "EzRegistration", True)
                Regkey.SetValue(InfoTitle, value)
                Regkey.Close()

            End If

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' A message counts as received when a subkey named by its ID exists under Messages;
    ''' RegisterMessage creates that subkey. Errors report False.
    ''' </summary>
    Public Shared Function IsMessageWasRecived(ByVal MessageID As String) As Boolean

        Dim OSversionsel As RegistryKey
        Dim Regkey As RegistryKey
        OSversionsel = Registry.LocalMachine
        Regkey = Registry.LocalMachine
        Dim Productkey As String = ""

        Try
            If OSversionsel.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Messages\" & MessageID, False) Is Nothing Then

                Return False
            Else

                Return True

            End If

        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Creates the message's subkey and stores its type name, but only when the Messages key
    ''' already exists. CreateSubKey opens an existing subkey rather than failing, so registering
    ''' the same ID twice just rewrites Type.
    ''' </summary>
    Public Shared Sub RegisterMessage(ByVal Message As DataTypes.WebMessages)

        Dim OSversionsel As RegistryKey
        Dim Regkey As RegistryKey
        OSversionsel = Registry.LocalMachine
        Regkey = Registry.LocalMachine

        Try
            If OSversionsel.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Messages\", False) IsNot Nothing Then
                Regkey = Regkey.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Messages\", True)
                Regkey.CreateSubKey(Message.MessageID)
                Regkey.Close()
                Regkey = OSversionsel.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Messages\" & Message.MessageID, True)
                Regkey.SetValue("Type", Message.MessageType.ToString)
                Regkey.Close()

            End If

        Catch ex As Exception
        End Try

    End Sub
    Public Shared Function GetUserID(ByVal Product As Enums.ProductsType) As String
        Dim Productkey As String = GetProductKey(Product)

        Dim ID As String = ""
        Dim OSversionsel As RegistryKey
        Dim Regkey As RegistryKey
        OSversionsel = Registry.LocalMachine
        Regkey = Registry.LocalMachine

        Try
            If OSversionsel.OpenSubKey(Productkey & "EzRegistration", False) Is Nothing Then
            Else

                Regkey = Regkey.OpenSubKey(Productkey & "EzRegistration", True)
                ID = CStr(Regkey.GetValue("UserID"))
                Regkey.Close()

            End If

        Catch ex As Exception

        End Try
        Return ID

    End Function
    Public Shared Function GetUserName(ByVal Product As Enums.ProductsType) As String
        Dim Nname As String = ""
        Dim OSversionsel As RegistryKey
        Dim Regkey As RegistryKey
        OSversionsel = Registry.LocalMachine
        Regkey = Registry.LocalMachine
        Dim Productkey As String = GetProductKey(Product)

        Try
            If OSversionsel.OpenSubKey(Productkey & "EzRegistration", False) Is Nothing Then
            Else

                Regkey = Regkey.OpenSubKey(Productkey & "EzRegistration", True)
                Nname = CStr(Regkey.GetValue("Name"))
                Regkey.Close()

            End If

        Catch ex As Exception

        End Try

        Return Nname

    End Function
    Public Shared Sub ClearTaskInfoLogs()

        Dim binFormatter As New BinaryFormatter
        Dim fStream As FileStream
        Dim TaskLogsPath As String = GlobalFunctions.TaskLogsPath
        Dim TasksLogs As New List(Of DataTypes.TaskLog)
        If File.Exists(TaskLogsPath) Then
            TasksLogs.Clear()
            Try
                fStream = New FileStream(TaskLogsPath, FileMode.Create, FileAccess.Write)
                binFormatter.Serialize(fStream, TasksLogs)
                fStream.Close()
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Must follow RegisterMessage for the same ID, because it opens that subkey without creating
    ''' it. It stores when to run the message: "Application Startup", "Application Closing", or the
    ''' message's own Time for a scheduled one. It then marks the message "Pendding".
    ''' </summary>
    Public Shared Sub MessageSechduler(ByVal Message As DataTypes.WebMessages)

        Dim OSversionsel As RegistryKey
        Dim Regkey As RegistryKey
        OSversionsel = Registry.LocalMachine
        Regkey = Registry.LocalMachine
        Dim RegKey2 As RegistryKey = Registry.LocalMachine
        Dim T As String = Now.Ticks
        Regkey = Regkey.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Messages\" & Message.MessageID, True)
        RegKey2 = Regkey
        Select Case Message.EcxectionTime
            Case DataTypes.EcxecutionSchedules.ApplicationStartup
                RegKey2.SetValue("Exceution Time", "Application Startup")
            Case DataTypes.EcxecutionSchedules.ApplicationClosing
                RegKey2.SetValue("Exceution Time", "Application Closing")
            Case DataTypes.EcxecutionSchedules.SchduleIt
                RegKey2.SetValue("Exceution Time", Message.Time)
        End Select

        RegKey2.SetValue("Status", "Pendding")
        RegKey2.Close()
        Regkey.Close()

    End Sub
    ''' <summary>
    ''' Seeds "Shared User Name" with the current Windows user name the first time, then reads it
    ''' back. Later calls return the stored name even when another user runs the program. If the
    ''' read fails, the current user name is written and returned.
    ''' </summary>
    Public Shared Function GetSharedUserName() As String

        Dim RegResult As RegistryKey
        Dim RegPath As RegistryKey
        RegResult = Registry.LocalMachine
        RegPath = Registry.LocalMachine

        'get the full user name

        Dim uName As String = System.Environment.UserName
        RegResult = RegResult.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", True)
        If RegResult.GetValue("Shared User Name") Is Nothing Then
            RegResult.SetValue("Shared User Name", uName)
        End If
        RegResult.Close()
        Try


            RegPath = RegPath.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\")

            uName = CStr(RegPath.GetValue("Shared User Name"))
            RegPath.Close()
        Catch ex As Exception
            RegResult = RegResult.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", True)
            RegResult.SetValue("Shared User Name", uName)
            RegResult.Close()
        End Try

        Return uName

    End Function
    ''' <summary>
    ''' Overwrites the stored shared user name unconditionally; GetSharedUserName then returns this
    ''' value.
    ''' </summary>
    Public Shared Sub UpdateSahredUserName(ByVal SharedUserName As String)

        Dim RegResult As RegistryKey
        Dim RegPath As RegistryKey
        RegResult = Registry.LocalMachine
        RegPath = Registry.LocalMachine

        RegResult = RegResult.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", True)
        RegResult.SetValue("Shared User Name", SharedUserName)
        RegResult.Close()


    End Sub
    ''' <summary>
    ''' Checks only when the Windows major version is 6; every other major version returns False
    ''' without reading the registry. Otherwise the result is True only when EnableLUA under the
    ''' system policies key equals 1.
    ''' </summary>
    Public Shared Function IsUACEnabed() As Boolean

        If Not GlobalModeul.windowsVersion.Major = 6 Then
            Return False
        End If

        Dim RegPath As RegistryKey
        RegPath = Registry.LocalMachine

        RegPath = RegPath.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System", False)

        Dim uacvalue As Long = CType(RegPath.GetValue("EnableLUA"), Long)
        RegPath.Close()

        If uacvalue = 1 Then
            Return True
        End If

        Return False
    End Function
    ''' <summary>
    ''' Creates the Tasks key and a subkey named after the task if needed. It then stores the
    ''' reminder time, which RegistryKey.SetValue writes as the DateTime's string form, and a Task
    ''' ID taken from DateTime.Now.Ticks. Calling it again for the same task keeps the subkey but
    ''' replaces both values, so the ID changes.
    ''' </summary>
    Public Shared Sub SetNewTask(ByVal Task As String, ByVal ReminderTime As DateTime)

        Dim RegResult As RegistryKey
        Dim RegPath As RegistryKey
        RegResult = Registry.LocalMachine
        RegPath = Registry.LocalMachine

        Dim strCurTickCount As String = Now.Ticks.ToString
        If RegResult.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Tasks", False) Is Nothing Then
            RegPath = RegPath.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", True)
            RegPath.CreateSubKey("Tasks")
            RegPath.Close()
        End If

        RegResult = RegResult.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Tasks", True)
        If RegResult.OpenSubKey(Task, True) Is Nothing Then
            RegResult.CreateSubKey(Task)
        End If

        RegPath = RegResult.OpenSubKey(Task, True)
        RegPath.SetValue("Reminder Time", ReminderTime)
        RegPath.SetValue("Task ID", strCurTickCount)
        RegPath.Close()

        RegResult.Close()

    End Sub
    ''' <summary>
    ''' Sets one value on a task subkey. It returns quietly when the Tasks key is missing, but
    ''' expects the task's own subkey to exist.
    ''' </summary>
    Private Shared Sub SetTaskValue(ByVal Task As String, ByVal keyvalue As String, ByVal value As Object)

        Dim RegResult As RegistryKey
        Dim RegPath As RegistryKey
        RegResult = Registry.LocalMachine
        RegPath = Registry.LocalMachine

        Dim strCurTickCount As String = Now.Ticks.ToString
        If RegResult.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Tasks", False) Is Nothing Then
            Return
        End If

        RegResult = RegResult.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Tasks", True)

        RegPath = RegResult.OpenSubKey(Task, True)
        RegPath.SetValue(keyvalue, value)
        RegPath.Close()

        RegResult.Close()

    End Sub
    ''' <summary>
    ''' Records value as a value name with data "Yes" under subkey Type of the task, so a task's
    ''' parameters form a set of names and adding the same value twice leaves one entry. The Tasks
    ''' key and task subkey must already exist, as SetNewTask creates them. Failures are logged.
    ''' </summary>
    Public Shared Sub AddTaskParameter(ByVal Task As String, ByVal Type As String, ByVal value As String)

        Dim RegResult As RegistryKey
        Dim RegPath As RegistryKey

        RegResult = Registry.LocalMachine
        RegPath = Registry.LocalMachine

        Dim EndProduct As RegistryKey = Registry.LocalMachine
        Dim EndProduct2 As RegistryKey = Registry.LocalMachine

        Try

            RegResult = RegResult.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Tasks", True)
            RegPath = RegResult.OpenSubKey(Task, True)
            RegPath.CreateSubKey(Type)
            EndProduct = RegPath.OpenSubKey(Type, True)
            EndProduct.SetValue(value, "Yes")

            RegPath.Close()
            RegResult.Close()
            EndProduct.Close()

        Catch ex As Exception
            WriteToLog(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads back what AddTaskParameter wrote by listing the value names of subkey Type and
    ''' appending them to Features, which is not cleared first. A missing subkey is logged and
    ''' leaves Features as it was.
    ''' </summary>
    Public Shared Sub GetListOfFeatures(ByVal Task As String, ByVal Type As String, ByRef Features As List(Of String))

        Dim RegResult As RegistryKey
        Dim RegPath As RegistryKey

        RegResult = Registry.LocalMachine
        RegPath = Registry.LocalMachine

        Dim EndProduct As RegistryKey = Registry.LocalMachine
        Dim EndProduct2 As RegistryKey = Registry.LocalMachine

        Try

            RegResult = RegResult.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Tasks", True)
            RegPath = RegResult.OpenSubKey(Task, True)
            EndProduct = RegPath.OpenSubKey(Type, True)
            For Each val As String In EndProduct.GetValueNames()
                Features.Add(val)
            Next
            RegPath.Close()
            RegResult.Close()
            EndProduct.Close()

        Catch ex As Exception
            WriteToLog(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Tries a recursive delete first. If that fails, it clears the read-only flag on files
    ''' directly in the folder (not in subfolders) and tries once more, logging a second failure.
    ''' </summary>
    Public Shared Sub MasterDirectoryDelete(ByVal folder As String)
        'Set all file attribute to normal
        Try
            Directory.Delete(folder, True)
        Catch ex As System.Exception
            Dim File As String
            Try
                For Each File In Directory.GetFiles(folder)
                    System.IO.File.SetAttributes(File, System.IO.File.GetAttributes(File) And Not IO.FileAttributes.ReadOnly)
                Next
            Catch ex2 As Exception
                ' The message box shows the first delete error, not the attribute error.
                MsgBox(ex.Message)
            End Try
            'Now Delete
            Try
                Directory.Delete(folder, True)
            Catch ex2 As Exception
                WriteToLog("MasterDirectoryDelete(1) -> Path " & folder & "   " & ex2.Message)

            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Reads key from EzRegistration under a raw key path rather than a product type. A missing
    ''' subkey leaves Regkey as Nothing, the next call throws, and the error is swallowed, which
    ''' gives "".
    ''' </summary>
    Public Shared Function GetRedistrationInfo(ByVal key As String, Optional ByVal productkey As String = "Software\SOLROTIA\EzBackup 5.0\") As String

        Dim Info As String = ""

        Dim Regkey As RegistryKey
        Regkey = Registry.LocalMachine
        Try

            Regkey = Regkey.OpenSubKey(productkey & "EzRegistration", False)
            Info = CStr(Regkey.GetValue(key))
            Regkey.Close()

        Catch ex As Exception

        End Try

        Return Info

    End Function

#Region "Message Sender"

    '  Message=Requester@Message


    Public Shared Function SendMyEmailNotification(ByVal EmailMsg As DataTypes.EmailMsg) As Boolean

        Try


            ' Starts the shared worker with the message and SMTP client, then pumps
            ' Application.DoEvents until it is idle, so the call blocks while the UI keeps
            ' processing messages. The returned value is MailStatus as the DoWork handler left it.
            ' If the worker is already busy, RunWorkerAsync throws, the error is swallowed, and
            ' the previous MailStatus is returned.
            SendEmailNotification.RunWorkerAsync(EmailMsg)
            'Wait until the thread run complete
            While SendEmailNotification.IsBusy
                Application.DoEvents()
            End While

        Catch ex As Exception
        End Try

        Return MailStatus

    End Function

    ''' <summary>
    ''' Runs on a thread-pool thread. SmtpClient.Send is synchronous, so MailStatus is final before
    ''' IsBusy turns False. Failures are logged with the prefix "SendEmailNotification -&gt;".
    ''' </summary>
    Private Shared Sub SendEmailNotification_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SendEmailNotification.DoWork

        Dim Msg As DataTypes.EmailMsg = CType(e.Argument, DataTypes.EmailMsg)
        Dim Email As MailMessage = Msg.msg
        Dim smtpclint As SmtpClient = Msg.smtpClint
        Try
            ' Send the message
            smtpclint.Send(Email)
            MailStatus = True
        Catch ex As Exception
            WriteToLog("SendEmailNotification -> " & ex.Message)
            MailStatus = False
        End Try

    End Sub

    ''' <summary>
    ''' Queues a message by writing "Requester@Message" to the single registry slot. A second call
    ''' before the next timer tick replaces the first, since only one value is kept.
    ''' </summary>
    Public Shared Sub PassMessage(ByVal Requester As String, ByVal Message As String)

        SaveEzBackupMessage(Requester & "@" & Message)

    End Sub
    ''' <summary>
    ''' Forwards at most one queued message per tick.
    ''' </summary>
    Private Shared Sub PassMyMessageTick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Read Message every 3 minutes , if there is any one then send it

        Dim PassMyMessage As String()
        Dim Message As String = ""

        Try
            Message = GetEzBackupMessage()
        Catch ex As Exception
        End Try

        If Message = "" Then
            Return
        End If

        'delete the message  after pass it
        SaveEzBackupMessage("")
        ' The first field becomes the requester and the second the message; text after a further
        ' "@" is not passed on.
        PassMyMessage = Message.Split(CChar("@"))
        Dim PassMsg As New Notification

        PassMsg.SendEzBackupMessage(PassMyMessage(0), PassMyMessage(1))

    End Sub

#End Region

    Public Shared Function GetOemName() As String

        Return GlobalModeul.LicenseSystem.OemName

    End Function
    ''' <summary>
    ''' Looks up the device among GlobalModeul.SystemDisks by symbolic name, ignoring case, and
    ''' returns the first match's IsDD4Device flag. An unknown path returns False.
    ''' </summary>
    Public Shared Function IsThatEzBackupSwap(ByVal DevicePath As String) As Boolean

        'check the physical memory see if it is an EzSwap
        For Each _disk As DiskDrive In GlobalModeul.SystemDisks

            If _disk.SymbolicName.ToLower = DevicePath.ToLower Then
                Return _disk.IsDD4Device
            End If

        Next
        Return False

    End Function
    ''' <summary>
    ''' Appends a line to the data type log. Write errors are ignored, but a failure creating the
    ''' directory reaches the caller.
    ''' </summary>
    Public Shared Sub WriteToLog(ByVal sText As String)

        Dim val As Long

        ' On WOW64, file-system redirection is turned off around the write so a 32-bit process
        ' reaches the real system folder. val holds the state that the revert needs.
        If GlobalModeul.IsWow64 Then GlobalModeul.Wow64DisableWow64FsRedirection(val)

        If Not Directory.Exists(Path.GetDirectoryName(GlobalModeul.DataTypeLogPath)) Then
            Directory.CreateDirectory(Path.GetDirectoryName(GlobalModeul.DataTypeLogPath))
        End If

        Try
            Dim objWriter As StreamWriter
            objWriter = File.AppendText(GlobalModeul.DataTypeLogPath)
            ' WriteLine adds its own line end after vbCrLf, so log entries are separated by a
            ' blank line.
            objWriter.WriteLine(sText & vbCrLf)
            objWriter.Close()

        Catch ex As Exception

        End Try

        If GlobalModeul.IsWow64 Then GlobalModeul.Wow64RevertWow64FsRedirection(val)
    End Sub

#Region "FTP"

    ''' <summary>
    ''' Worker for the FTP check, wired to FTPConnect_DoWork through Handles. Like the email worker,
    ''' the single shared instance allows only one check at a time.
    ''' </summary>
    Shared WithEvents FTPConnect As New BackgroundWorker

    ''' <summary>
    ''' Blocks while the worker connects, pumping DoEvents, then copies the shared flag into the
    ''' caller's packet. ValidConnction is reset first, so a worker that fails before setting it
    ''' reports False.
    ''' </summary>
    Public Shared Sub VerifyConnection(ByRef Packet As DataTypes.FTPPacket)

        ValidConnction = False

        FTPConnect.RunWorkerAsync(Packet)
        While FTPConnect.IsBusy
            Application.DoEvents()
        End While

        Packet.ValidConnection = ValidConnction


    End Sub
    ''' <summary>
    ''' Tries the connection, publishes the outcome to ValidConnction, then closes the connection.
    ''' Errors, including any from Close, are swallowed after the flag is set.
    ''' </summary>
    Private Shared Sub FTPConnect_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles FTPConnect.DoWork

        Dim Packet As DataTypes.FTPPacket = CType(e.Argument, DataTypes.FTPPacket)

        Try
            GetFtpConnection(Packet)
            ValidConnction = Packet.ValidConnection
            Packet.FtpConnection.Close()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Sets the credentials, binary transfer type and a 5000 ms timeout on the packet's connection
    ''' object, then connects. ValidConnection becomes True only if Connect returns without an
    ''' exception.
    ''' </summary>
    Private Shared Sub GetFtpConnection(ByRef Packet As DataTypes.FTPPacket)

        Packet.ValidConnection = False

        Try

            Packet.FtpConnection.Password = Packet.Password
            Packet.FtpConnection.UserName = Packet.UserName
            Packet.FtpConnection.TransferType = EnterpriseDT.Net.Ftp.FTPTransferType.BINARY
            Packet.FtpConnection.Timeout = 5000

            Packet.FtpConnection.ServerAddress = Packet.Site
            Packet.FtpConnection.Connect()
            Packet.ValidConnection = True


        Catch ex As Exception
        End Try


    End Sub

#End Region

    ''' <summary>
    ''' Makes sure the account's network share is mapped to a drive letter. A SharedVolumePath of
    ''' length 3, such as "E:\", is a local root that needs no mapping; a Nothing path throws and
    ''' also returns.
    ''' </summary>
    Public Shared Sub IsTargetVolumeNeedToBeConnected(ByRef CCAcount As DataTypes.CCAccount)

        Try
            If CCAcount.SharedVolumePath.Length = 3 Then
                Return
            End If
        Catch ex As Exception
            Return
        End Try


        For Each driver As String In Directory.GetLogicalDrives



            Try
                ' A drive already showing the same share name and volume serial number is the
                ' account's share, so its root becomes Volume and net use is not run.
                If GlobalModeul.FSys.GetDrive(driver).ShareName = CCAcount.SharedVolumePath AndAlso CCAcount.VolumeSerialNumber = GlobalModeul.FSys.GetDrive(driver).SerialNumber Then
                    'Cloud closet-1 is already connected !!
                    CCAcount.Volume = driver
                    Return
                End If


            Catch ex As Exception

            End Try

        Next


        'Check if the volume is in use 
        'a different shared drive can be attahced to the same letter
        Try
            ' If the remembered letter is in use, for example by a CD drive or another share, a
            ' new free letter is chosen. An exception here ends the method.
            If GlobalModeul.FSys.GetDrive(CCAcount.Volume).IsReady Then
                'the letter is in use,  can be CDRom or different shared drive
                'Get a new letter 
                CCAcount.Volume = Get_NextAvailableDriveLetter()
            End If

        Catch ex As Exception
            Return
        End Try

        ' An empty letter means no free letter was found, so nothing is mapped.
        If CCAcount.Volume = String.Empty Then
            Return
        End If


        'Connect the shared drive
        Dim localVolume As New NetDrive
        ' "Z:\" becomes "Z:" because net use takes a drive name without the backslash. The command
        ' is then use Z: followed by the quoted share path, /user: with the quoted name, and the
        ' quoted password.
        Dim LocalDrive As String = CCAcount.Volume.Replace("\", "")

        '------re connect the shared drive
        Dim myProcess As New Process()

        myProcess.StartInfo.Arguments = String.Format("use {0} {1} /user:{2} {3}",
                LocalDrive, QuoteNetArgument(CCAcount.SharedVolumePath), QuoteNetArgument(CCAcount.UserName), QuoteNetArgument(CCAcount.Password))

        ' Anonymous accounts, and accounts whose name and password are both empty, are mapped
        ' without the /user: part.
        If CCAcount.anonyoums OrElse (CCAcount.UserName = "" AndAlso CCAcount.Password = "") Then
            myProcess.StartInfo.Arguments = String.Format("use {0} {1}", LocalDrive, QuoteNetArgument(CCAcount.SharedVolumePath))
        End If

        myProcess.StartInfo.FileName = "net.exe"
        myProcess.StartInfo.UseShellExecute = False
        myProcess.StartInfo.Verb = "runas"
        myProcess.StartInfo.CreateNoWindow = True
        myProcess.StartInfo.RedirectStandardInput = False
        myProcess.StartInfo.RedirectStandardOutput = True
        myProcess.StartInfo.WorkingDirectory = GlobalModeul.AppPath
        myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        ' The exit code and output are not examined, and start failures are swallowed.
        Try
            myProcess.Start()
            myProcess.WaitForExit()
            myProcess.Close()
            myProcess.Dispose()
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Removes any double quotes from the value and wraps it in quotes, so a path or password with
    ''' spaces stays one argument. Example: my "pass" becomes "my pass", and Nothing becomes "".
    ''' </summary>
    Private Shared Function QuoteNetArgument(ByVal value As String) As String

        'keep each value a single argument of net.exe
        If value Is Nothing Then
            value = ""
        End If
        Return """" & value.Replace("""", "") & """"

    End Function
    ''' <summary>
    ''' Wraps a value in double quotes for a command line. Embedded quotes become \" and one
    ''' backslash is added after a trailing backslash so the closing quote is not escaped. For
    ''' example, a"b becomes "a\"b" and \\srv\share\ becomes "\\srv\share\\". A Nothing value
    ''' becomes "".
    ''' </summary>
    Private Shared Function QuoteArgument(ByVal value As String) As String
        Dim text As String = If(value, "").Replace("""", "\""")
        If text.EndsWith("\") Then text = text & "\"
        Return """" & text & """"
    End Function
    Public Shared Sub AddCCAccount(ByVal Acct As DataTypes.CCAccount)


    End Sub

    ''' <summary>
    ''' Requests a fixed public web page with a 4000 ms timeout. Any response counts as connected.
    ''' Any exception, such as a name lookup failure, a timeout or an HTTP error status, is logged
    ''' and reported as no connection.
    ''' </summary>
    Public Shared Function IsInternetConnectionAvailable() As Boolean

        Dim Request As System.Net.WebRequest
        Dim Response As System.Net.WebResponse
        Dim Url As New Uri("http://www.google.com/")
        'Create a webrequest for google
        Request = System.Net.WebRequest.Create(Url)
        Request.Timeout = 4000

        Try
            'Recieve the WebResponse
            Response = Request.GetResponse
            Response.Close()
            Request = Nothing

            Return True
        Catch ex As Exception
            Request = Nothing
            WriteToLog(Now & "Unable to connect to the internet")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Starts IExplore with the URL, waits until it is idle, and brings its main window forward.
    ''' </summary>
    Public Shared Sub LaunchURL(ByVal url As String)
        Dim cProcess As Process

        cProcess = Process.Start("IExplore", url)
        ' Process.Start can return Nothing when no new process is started. WaitForInputIdle throws
        ' InvalidOperationException for a process with no GUI or one that has exited. In both
        ' cases the method just returns.
        If cProcess Is Nothing Then Exit Sub
        Try
            cProcess.WaitForInputIdle()
            cProcess.Refresh()
            GlobalModeul.ActivateWindow(cProcess.MainWindowHandle)
        Catch ex As InvalidOperationException
        End Try

    End Sub
    ''' <summary>
    ''' Checks only that HKCR has a .pdf class entry, meaning some program is registered for PDF
    ''' files; it does not check which program.
    ''' </summary>
    Public Shared Function ReaderIsInstalled() As Boolean
        ' it is registry key for Acrobat
        Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(".pdf")
        If key Is Nothing Then Return False

        Return True

    End Function
    ''' <summary>
    ''' True when the reader's fixed key exists under HKLM\Software.
    ''' </summary>
    Public Shared Function AcroBatReaderIsInstalled() As Boolean
        ' it is registry key for Acrobat
        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Adobe\Acrobat Reader")
        If key Is Nothing Then Return False
        Return True

    End Function
    ''' <summary>
    ''' Creates a new tooltip manager on each call and attaches an info-icon tooltip to the control.
    ''' Empty text forces State to False, so the tooltip is disabled.
    ''' </summary>
    Public Shared Sub SetToolTip(ByRef ctrl As Windows.Forms.Control, ByVal text As String, Optional ByVal State As Infragistics.Win.DefaultableBoolean = Infragistics.Win.DefaultableBoolean.True)

        'Setting tooltip 
        Dim objToolTip As New Infragistics.Win.UltraWinToolTip.UltraToolTipManager
        If text = "" Then
            State = Infragistics.Win.DefaultableBoolean.False
        End If

        objToolTip.SetUltraToolTip(ctrl, New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(text, Infragistics.Win.ToolTipImage.Info, Nothing, State))

    End Sub

    ''' <summary>
    ''' Counts every file and folder below Folder, recursively. Both counters are reset, then each
    ''' level adds its own direct files and subfolders. Example: a root with 2 files and one
    ''' subfolder holding 3 files gives FilesCount 5 and FoldersCount 1. If the root cannot be
    ''' listed, the loop's GetDirectories throws to the caller.
    ''' </summary>
    Public Shared Sub GetTotalFilesAndFolders(ByVal Folder As String, ByRef FoldersCount As Integer, ByRef FilesCount As Integer)

        FoldersCount = 0
        FilesCount = 0

        Try
            FilesCount += Directory.GetFiles(Folder).Length
            FoldersCount += Directory.GetDirectories(Folder).Length
        Catch ex As Exception

        End Try

        For Each _folder As String In Directory.GetDirectories(Folder)
            Try
                GetTotalFilesCountInSubDirectories(_folder, FoldersCount, FilesCount)
            Catch ex As Exception
            End Try


        Next

    End Sub

    ''' <summary>
    ''' Adds the direct children of folder, then recurses into each subfolder. DoEvents keeps the UI
    ''' responsive during long scans. Errors at any level are skipped, so the counts leave out
    ''' whatever cannot be listed.
    ''' </summary>
    Private Shared Sub GetTotalFilesCountInSubDirectories(ByVal folder As String, ByRef FoldersCount As Integer, ByRef FilesCount As Integer)

        Try
            FilesCount += Directory.GetFiles(folder).Length
            FoldersCount += Directory.GetDirectories(folder).Length
        Catch ex As Exception

        End Try

        Try
            For Each subfolder As String In Directory.GetDirectories(folder)
                Application.DoEvents()
                GetTotalFilesCountInSubDirectories(subfolder, FoldersCount, FilesCount)
            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Callback that FormatNewVolume calls with the percentage of the volume formatted so far.
    ''' </summary>
    Public Delegate Sub UpdateFormatProgressDlgt(ByVal percentDone As Integer)

    ''' <summary>
    ''' Runs a quick format of vol with format.com and returns SUCCESS only when the output contains
    ''' "Format complete.". A TotalSize of 0, meaning the size could not be read, disables progress
    ''' reports.
    ''' </summary>
    Public Shared Function FormatNewVolume(ByVal vol As String, _
                                            ByVal FileSystem As String, ByVal VolumeName As String, _
                                            ByVal progressCallback As UpdateFormatProgressDlgt) As GlobalModeul.ReturnCodes
        Dim details As New System.Diagnostics.Process


        Dim TotalSize As Long
        Dim PercentDone As Integer = 0
        Dim PercentDoneMB As Long
        Dim Lines As String = ""
        Dim linepart2 As String = ""

        Try
            TotalSize = (New DriveInfo(vol)).TotalSize  'this is for win2000
        Catch ex As IOException
            TotalSize = 0
        End Try

        Dim UseInputargument As Boolean = False
        ' Windows 2000 reports version 5.0. There the /Y switch is not added, and the confirmation
        ' is typed as "y" on redirected input instead.
        If Environment.OSVersion.Version.ToString(2).StartsWith("5.0") Then
            UseInputargument = True
        End If


        ' The trailing backslash is dropped: "E:\" with NTFS gives E: /FS:NTFS /Q.
        details.StartInfo.Arguments = String.Format("{0} /FS:{1} /Q", vol.TrimEnd(CChar("\")), FileSystem)
        'format.com vol1 /fs:fat32 /A:32K /Q /v:myvolname 
        details.StartInfo.CreateNoWindow = True
        details.StartInfo.FileName = "format.com"
        details.StartInfo.RedirectStandardOutput = True
        details.StartInfo.UseShellExecute = False
        details.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

        If UseInputargument Then
            details.StartInfo.RedirectStandardInput = True
        Else
            details.StartInfo.Arguments += " /Y"
        End If

        details.Start()

        If UseInputargument Then
            details.StandardInput.WriteLine("y")
            details.StandardInput.Close()
        End If

        PercentDone = 0
        While details.HasExited = False
            Lines &= linepart2
            ' A line "QuickFormatting 512M" on a 1073741824-byte volume gives 512 * 1048576 * 100
            ' / 1073741824 = 50 percent.
            If TotalSize > 0 AndAlso linepart2.IndexOf("QuickFormatting ") >= 0 Then
                Dim MBdone As String = linepart2.Remove(0, "QuickFormatting ".Length)
                PercentDoneMB = CLng(MBdone.TrimEnd(CChar("M")))

                PercentDone = CInt((PercentDoneMB * 1024 * 1024 * 100) / TotalSize)
                progressCallback(PercentDone)
            End If
            ' Polls every 100 ms until format exits; the output is then read in a single call.
            Thread.Sleep(100)
        End While

        Lines &= details.StandardOutput.ReadToEnd
        'Set the volumeName here
        If VolumeName <> "" Then
            AssaignLabel(vol, VolumeName)
        End If

        If Lines.IndexOf("Format complete.") >= 0 Then
            Return GlobalModeul.ReturnCodes.SUCCESS
        End If

        Return GlobalModeul.ReturnCodes.FAILURE

    End Function
    ''' <summary>
    ''' Runs label.exe with the volume (trailing backslash dropped) followed by the label, for
    ''' example E: Backup, and waits by polling every 100 ms until it exits. On version 5.0 input is
    ''' redirected, but nothing is written to it.
    ''' </summary>
    Public Shared Function AssaignLabel(ByVal vol As String, ByVal labletoassign As String) As GlobalModeul.ReturnCodes
        Dim Result As GlobalModeul.ReturnCodes
        Dim details As New System.Diagnostics.Process

        Dim percentinlines As Integer
        Dim lines As String = ""
        Dim linepart2 As String = ""

        Dim UseInputargument As Boolean = False
        If Environment.OSVersion.Version.ToString(2).StartsWith("5.0") Then
            UseInputargument = True
        End If


        details.StartInfo.Arguments = String.Format("{0} {1}", vol.TrimEnd(CChar("\")), labletoassign)
        details.StartInfo.CreateNoWindow = True
        details.StartInfo.FileName = "label.exe"
        details.StartInfo.RedirectStandardOutput = True
        details.StartInfo.UseShellExecute = False
        details.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

        If UseInputargument Then
            details.StartInfo.RedirectStandardInput = True
        End If

        details.Start()
        percentinlines = 0

        While details.HasExited = False

            Thread.Sleep(100)
        End While

        Return Result
    End Function

#Region "Currently Not Used Functions"


    ''' <summary>
    ''' Like Get_NextAvailableDriveLetter, but it skips letters already recorded in the given disk's
    ''' DriveLetters instead of net use mappings.
    ''' </summary>
    Public Shared Function Get_NextAvailableDriveLetter_A(ByVal drive As DiskDrive) As String

        'Note :Generate Available drive letters which are not define by th drive or by others
        Dim NexAvailableDriveLetter As String = ""
        Dim AllDrivayLettersList As String()
        Dim runningDrives As String()

        Dim IsUsed As Boolean = False
        AllDrivayLettersList = {"D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", "K:\", "L:\", "M:\", "N:\", "O:\", _
                                "P:\", "Q:\", "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", "Y:\", "Z:\"}
        runningDrives = Directory.GetLogicalDrives

        For Each acchar As String In AllDrivayLettersList

            If Array.IndexOf(runningDrives, acchar) >= 0 Then

            Else
                ' if the drive letter is assinged to the other drives or not, skip it, try next letter

                If Array.IndexOf(drive.DriveLetters, acchar) >= 0 Then

                Else
                    Get_NextAvailableDriveLetter_A = acchar
                    Exit For
                End If

            End If

        Next

    End Function
    ''' <summary>
    ''' Removes "EzImage" from the UpperFilters multi-string of the device class key named by the
    ''' GUID. The removal is skipped when the other product named in the Select is installed. It
    ''' returns when the class key or the entry is missing.
    ''' </summary>
    Public Shared Sub UnInstallMyEzImage(ByVal Application As String)

        ''2.2.3	Request to Uninstall the EzImage Filter Driver and Remove from Filter Stack
        Dim RegPath As RegistryKey
        Dim regKey As RegistryKey
        Dim regKey2 As RegistryKey

        RegPath = Registry.LocalMachine
        regKey = Registry.LocalMachine
        regKey2 = Registry.LocalMachine
        Dim Ready As Boolean = True
        Dim totale As Integer = 1
        Select Case Application
            Case "EzMigration"
                If IsEzBackupInstalled() Then
                    Exit Sub
                End If
            Case "EzBackup"
                If IsEzMigrationInstalled() Then
                    Exit Sub
                End If
        End Select

        Try
            If RegPath.OpenSubKey("SYSTEM\CurrentControlSet\Control\Class\{4D36E967-E325-11CE-BFC1-08002BE10318}") Is Nothing Then
                Exit Sub
            End If
            regKey = RegPath.OpenSubKey("SYSTEM\CurrentControlSet\Control\Class\{4D36E967-E325-11CE-BFC1-08002BE10318}", True)
            Dim OldINdex() As String = CType(regKey.GetValue("UpperFilters"), String())
            'Check if the EzImage exisit 
            For i As Integer = 1 To OldINdex.Length
                If OldINdex(i - 1) = "EzImage" Then
                    GoTo GOn
                End If
            Next
            Exit Sub
GOn:
            ' what if the UpperFilter contains Maxtor driver (removable devices ), they need to stay in order to 
            'get access to the USB drives
            'What if the EzImage is  the first
            ' if it is not only one than get rid of it 
            'Replace all Old Indexes
            Dim prevIndex() As String = CType(regKey.GetValue("UpperFilters"), String())
            ' The new array is one element shorter than the old one. Remaining entries are copied
            ' in their original order, so {"A","EzImage","B"} becomes {"A","B"}.
            Dim NewIndex(prevIndex.Length - 2) As String

            For r As Integer = 1 To NewIndex.Length
                NewIndex(r - 1) = ""
            Next

            totale = 1
            For i As Integer = 1 To prevIndex.Length
                If prevIndex(i - 1) <> "EzImage" Then
                    NewIndex(totale - 1) = prevIndex(i - 1)
                    'Clear Previouse indexer
                    totale += 1
                End If

            Next

            regKey.SetValue("UpperFilters", NewIndex, RegistryValueKind.MultiString)
            regKey.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' True only when the product's registry key names an install directory containing its
    ''' executable. The directory must end with a separator, because the file name is appended
    ''' directly.
    ''' </summary>
    Private Shared Function IsEzMigrationInstalled() As Boolean

        Dim INstallDir As String = GetApplicationPath("Software\SOLROTIA\EzMigration\")

        If INstallDir = "" Then
            Return False

        End If

        If System.IO.File.Exists(INstallDir & "EzMigration.exe") Then
            Return True
        End If

        Return False

    End Function
    Private Shared Function IsEzBackupInstalled() As Boolean
        Dim INstallDir As String = GetApplicationPath("Software\SOLROTIA\EzBackup 5.0\")

        If INstallDir = "" Then
            Return False

        End If

        If System.IO.File.Exists(INstallDir & "EzBackup.exe") Then
            Return True
        End If

        Return False

    End Function
    ''' <summary>
    ''' Registry value names are case-insensitive, so INSTALLDIR reads the same value as
    ''' GetIntallDir's InstallDir. A missing key makes GetValue throw, the error is swallowed, and
    ''' the result is "".
    ''' </summary>
    Public Shared Function GetApplicationPath(ByVal Key As String) As String

        Dim RegResult As RegistryKey = Registry.LocalMachine
        Dim IntallDir As String = ""
        Try


            RegResult = RegResult.OpenSubKey(Key, False)

            IntallDir = CStr(RegResult.GetValue("INSTALLDIR"))
        Catch ex As Exception

        End Try


        Return IntallDir

    End Function
    ''' <summary>
    ''' Maps a product name string to its product type; unknown names map to the same type as
    ''' "EzMigration". With no declared return type, the result is returned as Object.
    ''' </summary>
    Public Shared Function GetProductCode(ByVal application As String)

        Select Case application

            Case "EzMigration"
                Return Enums.ProductsType.EzMigration

            Case "EzBackup 5.0"
                Return Enums.ProductsType.EzBackup50

            Case "EzDuplicator"
                Return Enums.ProductsType.EzDuplicator

            Case "EzEraser"
                Return Enums.ProductsType.EzEraser

            Case "HexEditor"
                Return Enums.ProductsType.HexEditor

            Case "DupliDisk-5"
                Return Enums.ProductsType.DupliDisk5

            Case Else
                Return Enums.ProductsType.EzMigration
        End Select

    End Function
    ''' <summary>
    ''' Stores device -&gt; deviceguide under product_key\Devices, creating Devices when needed. It
    ''' returns when the product key is missing, and errors are swallowed.
    ''' </summary>
    Public Shared Sub RegisterDevice(ByVal device As String, ByVal product_key As String, ByVal deviceguide As String)

        Dim RegResult As RegistryKey = Registry.LocalMachine
        Dim RegPath As RegistryKey = Registry.LocalMachine


        Try
            If RegResult.OpenSubKey(product_key, False) Is Nothing Then
                Return
            End If

            If RegResult.OpenSubKey(product_key & "\Devices", False) Is Nothing Then

                RegPath = RegPath.OpenSubKey(product_key, True)
                RegPath.CreateSubKey("Devices")
                RegPath.Close()

            End If
            RegPath = RegResult.OpenSubKey(product_key & "\Devices", True)
            RegPath.SetValue(device, deviceguide)
            RegPath.Close()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns the stored guide for device, or "" when the Devices key or the value is not found or
    ''' an error occurs.
    ''' </summary>
    Public Shared Function GetRegisterDeviceGuide(ByVal product_key As String, ByVal device As String) As String

        Dim RegResult As RegistryKey = Registry.LocalMachine
        Dim RegPath As RegistryKey = Registry.LocalMachine
        Dim deviceguide As String = ""

        Try

            If RegResult.OpenSubKey(product_key & "Devices", False) Is Nothing Then
                Exit Try

            Else

                RegPath = RegResult.OpenSubKey(product_key & "\Devices", True)
                deviceguide = CStr(RegPath.GetValue(device))
                RegPath.Close()

            End If

        Catch ex As Exception

        End Try

        Return deviceguide

    End Function
    ''' <summary>
    ''' Chooses the key from the startup folder path. A path containing "EzMigration", or neither
    ''' name, selects the first key; one containing "EzBackup" selects the second. EzMigration is
    ''' tested first, so a path containing both names selects the first key.
    ''' </summary>
    Public Shared Function GetProduct_registry_Key() As String

        Dim AppName As String = CStr(3)

        'app is migration
        If Application.StartupPath.Contains("EzMigration") Then
            AppName = CStr(3)
        ElseIf Application.StartupPath.Contains("EzBackup") Then
            AppName = CStr(4)
        End If

        Select Case AppName

            Case CStr(3)
                Return "Software\SOLROTIA\EzMigration\"

            Case CStr(4)
                Return "Software\SOLROTIA\EzBackup 5.0\"

            Case CStr(6)
                Return "Software\SOLROTIA\EzDuplicator\"

            Case CStr(9)
                Return "Software\SOLROTIA\DupliDisk-5\"

            Case Else
                Return "Software\SOLROTIA\EzMigration\"
        End Select

    End Function

#End Region


#Region "GPT Partition Style Functions"

    ''' <summary>
    ''' Scans the disk layout's partition entries and returns the 1-based position of the first
    ''' whose type string equals the EFI system partition constant, or 0 when none matches. Each
    ''' entry examined before a match is logged.
    ''' </summary>
    Public Shared Function GetEFIIndexPartition(ByVal Disk As DiskDrive) As Integer

        WriteToLog("total units .... " & Disk.DeviceLayOut.Units)
        For PartitionIndex As Integer = 1 To Disk.DeviceLayOut.Units
            WriteToLog(String.Format("unit - {0} guid - {1}", PartitionIndex, Disk.DeviceLayOut.PartitionType(PartitionIndex - 1).ToString))
            If Disk.DeviceLayOut.PartitionType(PartitionIndex - 1).ToString = Enums.PARTITION_SYSTEM_EFI_GUID Then
                Return PartitionIndex
            End If
        Next

        Return 0

    End Function

#End Region


End Class
