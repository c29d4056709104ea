' Provides shared helpers for a backup application: it finds free drive letters, reads and writes
' values under the product's registry key in HKEY_LOCAL_MACHINE, loads lists saved with
' BinaryFormatter, and maps network shares with net.exe. Mail sending and FTP connection checks
' run on BackgroundWorker instances, while the calling thread pumps Windows messages until each
' worker finishes. Results come back through the shared fields MailStatus and ValidConnction. A
' one-slot message mailbox lives in the registry value "Message": PassMessage writes
' "requester@text", and the timer started by StartMessagerTimer reads it, clears it and dispatches
' it. Task records live in registry subkeys. SetNewTask must create a task before
' AddTaskParameter, SetTaskValue or GetListOfFeatures can address it.
Imports System.IO
Imports System.Windows.Forms
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Collections.Generic
Imports SOLROTIA.DataType.DataTypes
Imports System.Net.Mail

Public Class GlobalFunctions

    ''' <summary>
    ''' Registry path relative to HKEY_LOCAL_MACHINE. GetCurrentLogFile and RegisterNewLogFile keep
    ''' one value here per file type, named by the FileType argument.
    ''' </summary>
    Public Const ModifiedFilesPath = "System\CurrentControlSet\Services\EzWatch\"
    ''' <summary>
    ''' Evaluated once when the class is first touched, so it uses whatever GlobalModeul.AppPath
    ''' holds at that moment. ClearTaskInfoLogs overwrites this file.
    ''' </summary>
    Public Shared TaskLogsPath As String = GlobalModeul.AppPath + "TasksLog.dat"
    Public Const EzTouchButtonPressed = "EzTouch Button Pressed"
    Public Const EzBackupCouponsList As String = "AllowedFeaturs.dat"
    Public Shared mountedImages As New List(Of VhdFiles.ImageFile)
    ''' <summary>
    ''' A Windows Forms timer, so its Tick runs on the UI thread and only while a message loop is
    ''' running.
    ''' </summary>
    Public Shared MessagerTimer As New Timer
    Public Shared MessageToSend As String = ""
    ''' <summary>
    ''' Set on the mail worker thread and read by SendMyEmailNotification after the worker stops. It
    ''' holds the outcome of the most recent send attempt.
    ''' </summary>
    Public Shared MailStatus As Boolean = False
    ''' <summary>
    ''' Reset to False by VerifyConnection before each check and set by FTPConnect_DoWork. It
    ''' carries the result from the worker thread back to the waiting caller.
    ''' </summary>
    Public Shared ValidConnction As Boolean = False


    ''' <summary>
    ''' 180000 ms gives a poll every three minutes. Each call adds another Tick handler, so this
    ''' should run once per process; two calls would make every tick dispatch the mailbox handler
    ''' twice.
    ''' </summary>
    Public Shared Sub StartMessagerTimer()
        MessagerTimer.Interval = 180000
        AddHandler MessagerTimer.Tick, AddressOf PassMyMessageTick
        MessagerTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Walks D:\ to Z:\ in order and returns the first letter that is neither a logical drive nor
    ''' listed by net use. If every letter is taken, it returns "". A, B and C are never offered.
    ''' Example: logical drives C:\ and D:\, with net use listing E:, gives "F:\".
    ''' </summary>
    Public Shared Function Get_NextAvailableDriveLetter() As String
        Dim DriveLetters() = New Object() {"D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", "K:\", "L:\", "M:\", "N:\", "O:\", "P:\", "Q:\", "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", "Y:\", "Z:\"}
        Dim NetUseDrives As New ArrayList
        Dim NewLetter As String = ""
        'New letter to set
        Dim FoundOne As Boolean = False
        Dim Letter As String
        ' GetLogicalDrives returns strings shaped like "C:\", the same form as the candidate list,
        ' so Array.IndexOf can match them exactly.
        Dim ActiveDrives As Object = System.IO.Directory.GetLogicalDrives

        ' Letters that net use reports are treated as taken even when they are absent from the
        ' logical drive list.
        GetAllNetUsedDrives(NetUseDrives)

        For Each Letter In DriveLetters
            If Array.IndexOf(ActiveDrives, Letter) < 0 Then
                If Not NetUseDrives.Contains(Letter) Then
                    NewLetter = Letter
                    Exit For
                End If
            End If
        Next
        Return NewLetter
    End Function

    ''' <summary>
    ''' Same scan as Get_NextAvailableDriveLetter, but it gathers every free letter in D-to-Z order
    ''' instead of stopping at the first. Example: with C:\, D:\ and a net use entry for Z:, it
    ''' returns E:\ through Y:\. The list is empty when nothing is free.
    ''' </summary>
    Public Shared Function Get_AllAvailableDriveLetter() As ArrayList
        Dim DriveLetters() = New Object() {"D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", "K:\", "L:\", "M:\", "N:\", "O:\", "P:\", "Q:\", "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", "Y:\", "Z:\"}
        Dim FreeDrives As New ArrayList
        Dim NetUseDrives As New ArrayList
        Dim NewLetter As String = ""
        'New letter to set
        Dim FoundOne As Boolean = False
        Dim Letter As String
        Dim ActiveDrives As Object = System.IO.Directory.GetLogicalDrives

        GetAllNetUsedDrives(NetUseDrives)

        For Each Letter In DriveLetters
            If Array.IndexOf(ActiveDrives, Letter) < 0 Then
                If Not NetUseDrives.Contains(Letter) Then
                    FreeDrives.Add(Letter)
                End If
            End If
        Next
        Return FreeDrives
    End Function

    ''' <summary>
    ''' Runs "net use" hidden and adds one "X:\" entry to the caller's list for each output line
    ''' containing a colon. The list is appended to, not cleared. Any exception, including a failure
    ''' to start net.exe, ends the work silently and keeps whatever entries were already added.
    ''' </summary>
    Public Shared Sub GetAllNetUsedDrives(ByRef NetUseDrives As ArrayList)
        ' Instanciates the process.
        Dim p As New Process
        ' Defines the starting info of the process.
        p.StartInfo.Arguments = String.Format("use")
        p.StartInfo.FileName = "net.exe"
        ' Sets the info so the process creates no errors or notifications.
        p.StartInfo.UseShellExecute = False
        p.StartInfo.Verb = "runas"
        p.StartInfo.CreateNoWindow = True
        p.StartInfo.RedirectStandardInput = False
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.WorkingDirectory = AppPath
        p.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        ' Starts the process.
        Try
            p.Start()
            ' The output is read only after the process has exited, so the loop drains text that
            ' is already buffered.
            p.WaitForExit()
            Dim output As String
            While p.StandardOutput.Peek <> -1
                output = p.StandardOutput.ReadLine
                If output.Contains(":") Then
                    ' Takes the character before the first colon plus the colon itself. For
                    ' example, a line "OK   Z:   <share>" yields "Z:", which becomes "Z:\" to
                    ' match the logical-drive format.
                    Dim Drive As String = output.Substring(output.IndexOf(":") - 1, 2)
                    NetUseDrives.Add(Drive + "\")
                End If
            End While
            p.Close()
            p.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' True only for a removable drive whose root is A:\ or B:\. Any other removable drive, such as
    ''' a USB stick on E:\, returns False.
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
    ''' Returns the value named FileType under ModifiedFilesPath. It returns "" when the key does
    ''' not exist and Nothing when the key exists but lacks that value. The key is opened writable
    ''' even though it is only read.
    ''' </summary>
    Public Shared Function GetCurrentLogFile(ByVal FileType As String) As String
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        Dim temp(32) As Byte
        Dim LogFile As String = ""

        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine

        ' A read-only open used purely as an existence probe. The key is closed at once and
        ' reopened below.
        Dim checkKey As Microsoft.Win32.RegistryKey = reg.OpenSubKey(ModifiedFilesPath, False)
        If checkKey Is Nothing Then
            Return ""
        End If
        checkKey.Close()
        addreg = reg.OpenSubKey(ModifiedFilesPath, True)
        LogFile = addreg.GetValue(FileType)
        addreg.Close()
        Return LogFile
    End Function

    ''' <summary>
    ''' Writes the value that GetCurrentLogFile reads back. If the key is missing, it does nothing
    ''' and does not create the key.
    ''' </summary>
    Public Shared Sub RegisterNewLogFile(ByVal FileType As String, ByVal NextLogFile As String)
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        Dim temp(32) As Byte

        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine
        Dim String1 As String = ""

        If reg.OpenSubKey(ModifiedFilesPath, False) Is Nothing Then
            Exit Sub
        End If
        addreg = reg.OpenSubKey(ModifiedFilesPath, True)
        addreg.SetValue(FileType, NextLogFile)
        addreg.Close()
    End Sub

    ''' <summary>
    ''' Clears the caller's list first, so the caller gets an empty list when the data file is
    ''' absent or fails to load. When the file exists, the list is deserialized and then pruned of
    ''' duplicate trigger schedules.
    ''' </summary>
    Public Shared Sub LoadAllScheduls(ByRef Schedules As List(Of DataTypes.Schedule))
        Schedules.Clear()
        Dim IntallDir As String = GetIntallDir()

        ' The file name is appended directly to the install directory, so the registry value must
        ' end with a path separator. If the product key is missing, GetIntallDir returns "" and
        ' the name resolves against the current working directory.
        If File.Exists(IntallDir + "EzBackupScheulesList.dat") Then
            GlobalFunctions.LoadSchedulesRecords(Schedules)
            GlobalFunctions.VerifySchedulesIntegrity(Schedules)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the caller's list reference with the deserialized one. On any failure (an
    ''' unreadable file, a wrong type or a partial data stream), the file is closed and deleted. The
    ''' bad data is then discarded for good, and the caller keeps the list it passed in.
    ''' </summary>
    Public Shared Sub LoadSchedulesRecords(ByRef Schedules As List(Of DataTypes.Schedule))
        Dim datafileStruc As String = GetIntallDir() + "EzBackupScheulesList.dat"
        Dim bf As BinaryFormatter
        Dim fs As FileStream = Nothing
        Try
            bf = New BinaryFormatter
            fs = New FileStream(datafileStruc, FileMode.Open, FileAccess.ReadWrite)
            ' Deserialize returns Object, and assigning it to the list performs a late-bound cast.
            ' A file holding any other type throws here and takes the delete path.
            Schedules = bf.Deserialize(fs)
            fs.Close()
        Catch ex As Exception
            If fs IsNot Nothing Then fs.Close()
            If File.Exists(datafileStruc) Then
                File.Delete(datafileStruc)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Keeps at most one schedule for each of three trigger kinds: button press, USB backup drive
    ''' connection and system shutdown. In image-backup mode it removes every shutdown schedule.
    ''' Because counts drop as entries are marked, the last matching entry in list order survives.
    ''' </summary>
    Public Shared Sub VerifySchedulesIntegrity(ByRef Schedules As List(Of DataTypes.Schedule))
        Dim CurrSchduleInfo As New ConfigurationSetting.CurrentConfigurationInfo
        Dim RrTouchCount As Integer = 0
        Dim ShutdownScheduleCount As Integer = 0
        Dim BackupUSBCount As Integer = 0
        Dim RemovelsList As New List(Of Schedule)
        For Each Sched As Schedule In Schedules
            Select Case Sched.Frequency
                Case EzTouchButtonPressed
                    RrTouchCount += 1
                Case "Backup Drive Connection(USB)"
                    BackupUSBCount += 1
                Case "System Shutdown"
                    ShutdownScheduleCount += 1
            End Select
        Next
        ' Example: button-press schedules at positions 0, 2 and 5 give a count of 3. Positions 0
        ' and 2 are marked and the count falls to 1, so position 5 is kept.
        For Each Sched As Schedule In Schedules
            If RrTouchCount > 1 Then
                If Sched.Frequency = EzTouchButtonPressed Then
                    RemovelsList.Add(Sched)
                    RrTouchCount -= 1
                End If
            End If
        Next
        For Each Sched As Schedule In Schedules
            If BackupUSBCount > 1 Then
                If Sched.Frequency = "Backup Drive Connection(USB)" Then
                    RemovelsList.Add(Sched)
                    BackupUSBCount -= 1
                End If
            End If
        Next
        For Each Sched As Schedule In Schedules
            ' In image-backup mode this condition holds whatever the count is, so every "System
            ' Shutdown" entry is marked. The count may go to zero or below, which nothing else
            ' reads.
            If ShutdownScheduleCount > 1 OrElse CurrSchduleInfo.BackupMode = GlobalModeul.BackupModes.ImageBackup Then
                If Sched.Frequency = "System Shutdown" Then
                    RemovelsList.Add(Sched)
                    ShutdownScheduleCount -= 1
                End If
            End If
        Next
        ' Removal happens in a separate pass because changing Schedules inside its own For Each
        ' loops would throw.
        For Each CurrSchd As Schedule In RemovelsList
            Schedules.Remove(CurrSchd)
        Next
    End Sub

    ''' <summary>
    ''' Reads InstallDir from the product key. It returns "" if the key is missing and Nothing if
    ''' the value is missing. The first OpenSubKey only probes for the key; the second opens it for
    ''' reading.
    ''' </summary>
    Public Shared Function GetIntallDir() As String
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        Dim tempName As String = ""

        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine

        If reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False) Is Nothing Then
            Return ""
        End If
        addreg = addreg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False)
        If addreg Is Nothing Then
            Return ""
        End If
        tempName = addreg.GetValue("InstallDir")
        addreg.Close()
        Return tempName
    End Function

    ''' <summary>
    ''' Stores the path that GetConfigurationPath returns. If the product key is missing, it does
    ''' nothing and does not create the key.
    ''' </summary>
    Public Shared Sub SaveConfigurationPath(ByVal Path As String)
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        Dim tempName As String = ""

        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine

        If reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False) Is Nothing Then
            Exit Sub
        End If
        addreg = addreg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", True)
        addreg.SetValue("Configuration Path", Path)
        addreg.Close()
    End Sub
    ''' <summary>
    ''' Returns the "Configuration Path" value. It returns "" if the product key is missing and
    ''' Nothing if the value is missing.
    ''' </summary>
    Public Shared Function GetConfigurationPath() As String
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        Dim tempName As String = ""

        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine

        If reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False) Is Nothing Then
            Return ""
        End If
        addreg = addreg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False)
        If addreg Is Nothing Then
            Return ""
        End If
        tempName = addreg.GetValue("Configuration Path")
        addreg.Close()
        Return tempName
    End Function

    ''' <summary>
    ''' Writes the single "Message" slot, overwriting any earlier unread message. Registry errors
    ''' are shown to the user in a message box rather than raised.
    ''' </summary>
    Public Shared Sub SaveEzBackupMessage(ByVal Message As String)
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        Dim tempName As String = ""

        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine
        Try
            If reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False) Is Nothing Then
                Exit Sub
            End If
            addreg = addreg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", True)
            If addreg Is Nothing Then
                Exit Sub
            End If
            addreg.SetValue("Message", Message)
            addreg.Close()
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' Returns the "Message" slot. It returns "" if the key is missing or any error occurs, and
    ''' Nothing if the value is missing. Because VB treats Nothing and "" as equal in string
    ''' comparison, PassMyMessageTick sees both as an empty mailbox.
    ''' </summary>
    Public Shared Function GetEzBackupMessage() As String
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        Dim tempName As String = ""

        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine

        Try
            If reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False) Is Nothing Then
                Return tempName
            End If
            addreg = addreg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False)
            If addreg Is Nothing Then
                Return tempName
            End If
            tempName = addreg.GetValue("Message")
            addreg.Close()
            Return tempName
        Catch ex As Exception
        End Try
        Return tempName
    End Function

    ''' <summary>
    ''' Returns True only when the "Upgrade" value is exactly "Yes". In every other case, including
    ''' a missing key, a missing value or a swallowed exception, the function keeps its default
    ''' result of False.
    ''' </summary>
    Public Shared Function IsThatUpgarde() As Boolean
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        Dim tempName As String = ""

        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine

        Try
            If reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False) Is Nothing Then
                Return False
            End If
            addreg = addreg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False)
            If addreg Is Nothing Then
                Return False
            End If
            tempName = addreg.GetValue("Upgrade")
            If tempName = "Yes" Then
                IsThatUpgarde = True
            End If
            addreg.Close()
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns the "Service Pack" value. It returns "" when the product key is missing and Nothing
    ''' when the value is missing. Exceptions are caught and the key is closed in the handler.
    ''' </summary>
    Public Shared Function GetServicePackVersion() As String
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        Dim tempName As String = ""

        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine

        Try
            If reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False) Is Nothing Then
                Return tempName
            End If
            addreg = addreg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", False)
            If addreg Is Nothing Then
                Return False
            End If
            tempName = addreg.GetValue("Service Pack")
            addreg.Close()
        Catch ex As Exception
            addreg.Close()
        End Try
        Return tempName
    End Function

    ''' <summary>
    ''' Combines the IsWow64Process API with a check for the SysWOW64 folder.
    ''' </summary>
    Public Shared Function AreWeRunningWindows64Bit() As Boolean
        '  Blindly assume OS is 32-bit.
        Dim running64Bit As Boolean = False
        Try
            ' Use the IsWow64Process API to determine if OS is 64-bit.     
            If (Not (GlobalModeul.IsWow64Process(GlobalModeul.GetCurrentProcess, running64Bit))) Then

                running64Bit = False

                '  We may be running on an older 32-bit Windows OS that doesn't have the 
                '  IsWow64Process API, so check for the SysWOW64 directory name. If it's found,
                '  then we're running on an x64 system, else, we're running on a 32-bit system.
                If (Directory.Exists("C:\Windows\SysWOW64")) Then

                    running64Bit = True

                End If

            End If

        Catch
            ' An Exception probably will be raised on Win95, so we'll just return False.
            running64Bit = False
        End Try
        ' This check runs after the API path and overrides it, so any machine with a
        ' C:\Windows\SysWOW64 folder reports True. Example: a 64-bit process on 64-bit Windows
        ' gets False from IsWow64Process, but the folder exists and the result becomes True.
        If Directory.Exists("C:\Windows\SysWOW64") Then
            running64Bit = True
        End If
        Return running64Bit
    End Function

    ''' <summary>
    ''' If the file exists and deserializes, the caller's list is replaced by the stored one. If the
    ''' file is missing or fails to load, the caller's list is left as it was. Unlike the schedule
    ''' loader, this leaves a bad file on disk.
    ''' </summary>
    Public Shared Sub LoadCouponsValue(ByVal Path As String, ByRef Coupons As List(Of DataTypes.Coupons))
        Dim binaryserial As New BinaryFormatter
        Dim fileStream As FileStream = Nothing
        Dim coupArr As New Collection
        If File.Exists(Path) Then
            Try
                fileStream = New FileStream(Path, FileMode.Open, FileAccess.ReadWrite)
                Coupons = binaryserial.Deserialize(fileStream)
                fileStream.Close()
                Exit Sub
            Catch ex As Exception
                If fileStream IsNot Nothing Then fileStream.Close()

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds one text line with the main executable's file version. Only when GetEzImageVersion
    ''' returns SUCCESS does it append five "name - version" pairs, each separated by two spaces.
    ''' FileVersionInfo.GetVersionInfo throws if the executable is not in AppPath.
    ''' </summary>
    Public Shared Function GetComponenetVersions() As String
        Dim ModuleVersions As New List(Of GlobalModeul.ModuleVersion)
        Dim dllFile As String = AppPath & "EzBackup.exe"
        ' Get the version information.
        Dim Myfvi As FileVersionInfo
        Myfvi = FileVersionInfo.GetVersionInfo(dllFile)

        Dim Version As String = "EzBackup.exe - " & Myfvi.FileVersion

        Dim ImageVersions As GlobalModeul.EzImageVersions
        With ImageVersions
            If GetEzImageVersion(ImageVersions) = ReturnCodes.SUCCESS Then
                Version = Version & "  EzImage.dll - " & ImageVersions.Dll.Version
                Version = Version & "  EzImage.sys - " & ImageVersions.Sys.Version
                Version = Version & "  EzSnap.sys  - " & ImageVersions.Snap.Version
                Version = Version & "  EzMount.sys - " & ImageVersions.Mount.Version
                Version = Version & "  EzWatch.dll - " & ImageVersions.Spy.Version
            End If
        End With
        Return Version
    End Function

    ''' <summary>
    ''' Maps a product to its registry path relative to HKEY_LOCAL_MACHINE. Every path ends with a
    ''' backslash because callers append subkey names such as "EzRegistration" directly. Unknown
    ''' enum values fall back to the first product's path.
    ''' </summary>
    Public Shared Function GetProductKey(ByVal Product As Enums.ProductsType) As String
        Select Case Product
            Case Enums.ProductsType.EzBackup50
                Return "Software\SOLROTIA\EzBackup 5.0\"
            Case Enums.ProductsType.PartitionExpress
                Return "Software\SOLROTIA\PartitionEx\"
            Case Enums.ProductsType.EzDuplicator
                Return "Software\SOLROTIA\EzDuplicator\"
            Case Else
                Return "Software\SOLROTIA\EzBackup 5.0\"
        End Select
    End Function

    ''' <summary>
    ''' Reads one named value from the product's registration subkey. It returns "" when the subkey
    ''' or value is missing or when an error occurs, so callers never receive Nothing.
    ''' </summary>
    Public Shared Function GetRegistrationInfo(ByVal Product As Enums.ProductsType, ByVal InfoTitle As String) As String
        Dim keyvalue As String = ""
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine
        Dim ProductKey As String = GetProductKey(Product)
        Try
            If reg.OpenSubKey(ProductKey + "EzRegistration", False) Is Nothing Then
            Else
                addreg = addreg.OpenSubKey(ProductKey + "EzRegistration", False)
                keyvalue = addreg.GetValue(InfoTitle)
                addreg.Close()
            End If
        Catch ex As Exception
            keyvalue = ""
        End Try
        ' VB compares a Nothing string as equal to "", so this turns a missing registry value into
        ' "".
        If keyvalue = Nothing Then
            keyvalue = ""
        End If
        Return keyvalue
    End Function

    ''' <summary>
    ''' Writes one named value into the product's registration subkey, but only if that subkey
    ''' already exists. Errors are swallowed. The Object result is never assigned, so callers always
    ''' receive Nothing.
    ''' </summary>
    Public Shared Function SetRegistrationInfo(ByVal Product As Enums.ProductsType, ByVal InfoTitle As String, ByVal value As String) As Object
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine
        Dim ProductKey As String = GetProductKey(Product)
        Try
            If reg.OpenSubKey(ProductKey + "EzRegistration", False) Is Nothing Then
            Else
                addreg = addreg.OpenSubKey(ProductKey + "EzRegistration", True)
                addreg.SetValue(InfoTitle, value)
                addreg.Close()
            End If
        Catch ex As Exception
        End Try


    End Function

    ''' <summary>
    ''' A message counts as received when a subkey named after its ID exists under the Messages key.
    ''' The values inside that subkey are not checked. Any registry error reads as not received.
    ''' </summary>
    Public Shared Function IsMessageWasRecived(ByVal MessageID As String) As Boolean
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine
        Dim keyvalue As String = ""

        Try
            If Not reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Messages\" + MessageID, False) Is Nothing Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Records a message by creating a subkey named with its ID under Messages and storing the name
    ''' of its type enum as "Type". Nothing is written if the Messages key is missing. CreateSubKey
    ''' opens an existing key, so registering the same ID again just rewrites Type. MessageSechduler
    ''' depends on this subkey existing.
    ''' </summary>
    Public Shared Sub RegisterMessage(ByVal Message As DataTypes.WebMessages)
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine
        Try
            If Not reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Messages\", False) Is Nothing Then
                addreg = addreg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Messages\", True)
                addreg.CreateSubKey(Message.MessageID)
                addreg.Close()
                addreg = reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Messages\" + Message.MessageID, True)
                addreg.SetValue("Type", Message.MessageType.ToString)
                addreg.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads "UserID" from the product's registration subkey. It returns "" if the subkey is
    ''' missing or an error occurs, but Nothing if only the value is missing. Unlike
    ''' GetRegistrationInfo, it opens the key writable.
    ''' </summary>
    Public Shared Function GetUserID(ByVal Product As Enums.ProductsType) As String
        Dim keyvalue As String = ""
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine
        Dim ProductKey As String = GetProductKey(Product)
        Try
            If reg.OpenSubKey(ProductKey + "EzRegistration", False) Is Nothing Then
            Else
                addreg = addreg.OpenSubKey(ProductKey + "EzRegistration", True)
                keyvalue = addreg.GetValue("UserID")
                addreg.Close()
            End If
        Catch ex As Exception

        End Try
        Return keyvalue
    End Function

    ''' <summary>
    ''' Rewrites the task log file as a serialized empty List(Of TaskLog) instead of deleting it, so
    ''' later readers still deserialize a valid list. It does nothing if the file is absent, and
    ''' write errors are ignored.
    ''' </summary>
    Public Shared Sub ClearTaskInfoLogs()
        Dim FileName As String = TaskLogsPath
        Dim binaryserial As New BinaryFormatter
        Dim fileStream As FileStream
        Dim taskLogList As New List(Of TaskLog)
        If File.Exists(FileName) Then
            taskLogList.Clear()
            Try
                fileStream = New FileStream(FileName, FileMode.Create, FileAccess.Write)
                binaryserial.Serialize(fileStream, taskLogList)
                fileStream.Close()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stamps a registered message with when to run it and sets its "Status" to "Pendding". The
    ''' message's subkey must already exist, which RegisterMessage ensures. Startup and closing are
    ''' stored as text labels, and SchduleIt stores Message.Time. Any other execution value gets
    ''' only the status.
    ''' </summary>
    Public Shared Sub MessageSechduler(ByVal Message As DataTypes.WebMessages)
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine
        Dim TimeStmp As String
        Dim scheduler As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        TimeStmp = Now.Ticks
        addreg = addreg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Messages\" + Message.MessageID, True)
        scheduler = addreg


        Select Case Message.EcxectionTime
            Case DataTypes.EcxecutionSchedules.ApplicationStartup
                scheduler.SetValue("Exceution Time", "Application Startup")
            Case DataTypes.EcxecutionSchedules.ApplicationClosing
                scheduler.SetValue("Exceution Time", "Application Closing")
            Case DataTypes.EcxecutionSchedules.SchduleIt
                scheduler = addreg
                scheduler.SetValue("Exceution Time", Message.Time)
        End Select

        scheduler.SetValue("Status", "Pendding")
        scheduler.Close()
        addreg.Close()
    End Sub

    ''' <summary>
    ''' On the first call on a machine, stores the current Windows user name in "Shared User Name".
    ''' Every later call returns that stored name, even when another user runs it. The method needs
    ''' write access to the product key in HKEY_LOCAL_MACHINE.
    ''' </summary>
    Public Shared Function GetSharedUserName() As String
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine
        Dim UserName As String = Environment.UserName
        Dim scheduler As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        scheduler = scheduler.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", True)
        If scheduler.GetValue("Shared User Name") Is Nothing Then
            scheduler.SetValue("Shared User Name", UserName)
        End If
        scheduler.Close()
        Try
            addreg = addreg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\")
            UserName = addreg.GetValue("Shared User Name")
            addreg.Close()
        Catch ex As Exception
            scheduler = scheduler.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", True)
            scheduler.SetValue("Shared User Name", UserName)
            scheduler.Close()
        End Try
        Return UserName
    End Function

    ''' <summary>
    ''' Overwrites the name that GetSharedUserName returns. It needs the product key to exist with
    ''' write access.
    ''' </summary>
    Public Shared Sub UpdateSahredUserName(ByVal SharedUserName As String)
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine

        Dim scheduler As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        scheduler = scheduler.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", True)
        scheduler.SetValue("Shared User Name", SharedUserName)
        scheduler.Close()
    End Sub

    ''' <summary>
    ''' Checks only when the OS major version is 6. Any other major version returns False without
    ''' reading the registry. An absent EnableLUA value converts to 0 and also gives False.
    ''' </summary>
    Public Shared Function IsUACEnabed() As Boolean
        If Not windowsVersion.Major = 6 Then Return False
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = reg.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System", False)
        Dim UACE As Long = addreg.GetValue("EnableLUA")
        addreg.Close()
        If UACE = 1 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Creates the Tasks key and the task's subkey when they are missing, then stores "Reminder
    ''' Time" and a fresh "Task ID". Calling again with the same task name overwrites both values.
    ''' RegistryKey.SetValue stores the Date as text via ToString, so its format follows the current
    ''' culture.
    ''' </summary>
    Public Shared Sub SetNewTask(ByVal Task As String, ByVal ReminderTime As Date)
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine
        Dim TimeStmp As String
        Dim scheduler As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        ' DateTime ticks count 100-nanosecond intervals, so two calls within the same tick would
        ' get the same ID. The ID is stored as a decimal string.
        TimeStmp = Now.Ticks.ToString
        If reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Tasks", False) Is Nothing Then
            reg = reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\", True)
            reg.CreateSubKey("Tasks")
            reg.Close()
        End If
        addreg = addreg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Tasks", True)
        If addreg.OpenSubKey(Task, True) Is Nothing Then
            addreg.CreateSubKey(Task)
        End If
        scheduler = addreg.OpenSubKey(Task, True)
        scheduler.SetValue("Reminder Time", ReminderTime)
        scheduler.SetValue("Task ID", TimeStmp)
        scheduler.Close()
        addreg.Close()
    End Sub

    ''' <summary>
    ''' Sets an arbitrary value on an existing task subkey. It returns quietly if the Tasks key is
    ''' missing, but throws if the named task does not exist.
    ''' </summary>
    Private Shared Sub SetTaskValue(ByVal Task As String, ByVal keyvalue As String, ByVal value As Object)
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine
        Dim TimeStmp As String
        Dim scheduler As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        TimeStmp = Now.Ticks.ToString
        If reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Tasks", False) Is Nothing Then
            Exit Sub
        End If
        addreg = reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Tasks", True)
        scheduler = addreg.OpenSubKey(Task, True)
        scheduler.SetValue(keyvalue, value)
        scheduler.Close()
        addreg.Close()
    End Sub

    ''' <summary>
    ''' Creates a subkey named Type under the task and adds a value whose name is the parameter,
    ''' with data "Yes". The parameters therefore act as a set: adding the same name twice leaves a
    ''' single entry. Failures, such as a missing task, are written to the log.
    ''' </summary>
    Public Shared Sub AddTaskParameter(ByVal Task As String, ByVal Type As String, ByVal value As String)
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine
        Dim scheduler As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Try
            addreg = reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Tasks", True)
            scheduler = addreg.OpenSubKey(Task, True)
            scheduler.CreateSubKey(Type)
            subKey = scheduler.OpenSubKey(Type, True)
            subKey.SetValue(value, "Yes")
            scheduler.Close()
            addreg.Close()
            subKey.Close()
        Catch ex As Exception
            WriteToLog(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads back what AddTaskParameter stored. Each value name under Task\Type is appended to
    ''' Features, which is not cleared first. Example: adding "a.txt" and "b.txt" under ("T",
    ''' "Files") yields both names in registry enumeration order. A missing task or type is logged
    ''' and adds nothing.
    ''' </summary>
    Public Shared Sub GetListOfFeatures(ByVal Task As String, ByVal Type As String, ByRef Features As List(Of String))
        Dim reg, addreg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        addreg = Microsoft.Win32.Registry.LocalMachine
        Dim scheduler As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Try
            addreg = reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Tasks", True)
            scheduler = addreg.OpenSubKey(Task, True)
            subKey = scheduler.OpenSubKey(Type, True)
            Dim ss As String
            For Each ss In subKey.GetValueNames
                Features.Add(ss)
            Next
            scheduler.Close()
            addreg.Close()
            subKey.Close()
        Catch ex As Exception
            WriteToLog(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Tries a recursive delete first. If that fails, it clears the ReadOnly attribute on files
    ''' directly in the folder, not in its subfolders, and tries once more. A second failure is
    ''' logged. If clearing the attributes fails, the message box shows the first delete's error.
    ''' </summary>
    Public Shared Sub MasterDirectoryDelete(ByVal folder As String)
        Try
            Directory.Delete(folder, True)
        Catch ex As Exception
            Try
                For Each f As String In IO.Directory.GetFiles(folder)
                    ' set the attributes of each file:            
                    File.SetAttributes(f, IO.File.GetAttributes(f) And Not IO.FileAttributes.ReadOnly)
                Next
            Catch ex1 As Exception
                MsgBox(ex.Message)
            End Try
            Try
                Directory.Delete(folder, True)
            Catch ex2 As Exception
                GlobalFunctions.WriteToLog("MasterDirectoryDelete(1) -> Path " + folder + "   " + ex2.Message)
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Reads one value from the main product's registration subkey. It returns "" when the read
    ''' throws and Nothing when the value is missing. The key is opened writable.
    ''' </summary>
    Public Shared Function GetRedistrationInfo(ByVal key As String) As String
        Dim reg As Microsoft.Win32.RegistryKey
        Dim trColor As String = ""
        reg = Microsoft.Win32.Registry.LocalMachine
        Try
            reg = reg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\EzRegistration", True)
            trColor = reg.GetValue(key)
            reg.Close()
        Catch ex As Exception
        End Try
        Return trColor
    End Function

    'Sendmail Message

    Private Shared WithEvents SendEmailNotification As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Runs the send on the worker and pumps UI messages with DoEvents until it finishes. To the
    ''' caller the call looks synchronous, while the window stays responsive. If RunWorkerAsync
    ''' throws, for example because a send is already running, the error is ignored and whatever
    ''' MailStatus holds is returned.
    ''' </summary>
    Public Shared Function SendMyEmailNotification(ByVal EmailMsg As EmailMsg) As Boolean
        Try
            SendEmailNotification.RunWorkerAsync(EmailMsg)
            While SendEmailNotification.IsBusy
                Application.DoEvents()
            End While
        Catch ex As Exception
        End Try
        Return MailStatus
    End Function

    ''' <summary>
    ''' Runs on a thread-pool thread. The EmailMsg argument supplies a ready-made MailMessage and
    ''' SmtpClient. Any send failure is logged and reported through MailStatus as False.
    ''' </summary>
    Private Shared Sub SendEmailNotification_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SendEmailNotification.DoWork
        Dim EmailMsg As EmailMsg = e.Argument
        Dim msg As MailMessage = EmailMsg.msg
        Dim smtpClint As SmtpClient = EmailMsg.smtpClint
        Try
            smtpClint.Send(msg)
            MailStatus = True
        Catch ex As Exception
            GlobalFunctions.WriteToLog("SendEmailNotification -> " + ex.Message)
            MailStatus = False
        End Try


    End Sub

    ''' <summary>
    ''' Packs the requester and text into the single mailbox slot as "requester@text". A second call
    ''' before the timer fires replaces the first message.
    ''' </summary>
    Public Shared Sub PassMessage(ByVal Requester As String, ByVal Message As String)
        SaveEzBackupMessage(Requester + "@" + Message)
    End Sub

    ''' <summary>
    ''' Runs on each timer tick. It reads the mailbox, returns if it is empty, clears it, then
    ''' splits on '@' and passes the first two parts to Notification. Example: "Scheduler@Backup
    ''' done" dispatches ("Scheduler", "Backup done"). With "a@b@c", the text passed on is only "b".
    ''' </summary>
    Private Shared Sub PassMyMessageTick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tempMessage As String = ""
        Try
            tempMessage = GetEzBackupMessage()
        Catch ex As Exception
        End Try
        If tempMessage = "" Then
            Exit Sub
        End If
        ' The slot is cleared before dispatch, so a message is handled at most once even if
        ' dispatching it throws.
        SaveEzBackupMessage("")
        Dim Parts() As String
        Parts = tempMessage.Split("@"c)
        Dim Notify As New Notification
        Notify.SendEzBackupMessage(Parts(0), Parts(1))
    End Sub

    Public Shared Function GetOemName() As String
        Return GlobalModeul.LicenseSystem.OemName
    End Function

    ''' <summary>
    ''' Finds the system disk whose symbolic name matches DevicePath, ignoring case, and returns
    ''' that disk's IsDD4Device flag. If no disk matches, it returns False.
    ''' </summary>
    Public Shared Function IsThatEzBackupSwap(ByVal DevicePath As String) As Boolean
        Dim disk As DiskDrive
        For Each disk In GlobalModeul.SystemDisks
            If disk.SymbolicName.ToLower = DevicePath.ToLower Then
                Return disk.IsDD4Device
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Appends the text followed by an extra CRLF, so WriteLine leaves a blank line after each
    ''' entry. Under WOW64, file-system redirection is switched off around the write so a System32
    ''' path reaches the real folder. Redirection is restored afterwards. Write errors are ignored.
    ''' </summary>
    Public Shared Sub WriteToLog(ByVal sText As String)
        Dim ts As StreamWriter
        Dim oldValue As Long
        If IsWow64 Then Wow64DisableWow64FsRedirection(oldValue)
        If Not System.IO.Directory.Exists(Path.GetDirectoryName(DataTypeLogPath)) Then
            Directory.CreateDirectory(Path.GetDirectoryName(DataTypeLogPath))
        End If
        Try
            ts = File.AppendText(DataTypeLogPath)
            ts.WriteLine(sText & vbCrLf)
            ts.Close()
        Catch ex As Exception
        End Try
        If IsWow64 Then Wow64RevertWow64FsRedirection(oldValue)
    End Sub

    Private Shared WithEvents FTPConnect As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Resets the shared flag, runs the connection attempt on the worker and pumps UI messages
    ''' until it ends. It then copies the result into Packet. The outcome travels through
    ''' ValidConnction rather than through the worker's argument.
    ''' </summary>
    Public Shared Sub VerifyConnection(ByRef Packet As FTPPacket)
        ValidConnction = False
        FTPConnect.RunWorkerAsync(Packet)
        While FTPConnect.IsBusy
            Application.DoEvents()
        End While
        Packet.ValidConnection = ValidConnction
    End Sub

    ''' <summary>
    ''' Connects and then closes the connection, so the check leaves no session open. If Close
    ''' throws, ValidConnction has already been set from the connect result.
    ''' </summary>
    Private Shared Sub FTPConnect_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles FTPConnect.DoWork
        Dim Packet As FTPPacket = e.Argument
        Try
            GetFtpConnection(Packet)
            ValidConnction = Packet.ValidConnection
            Packet.FtpConnection.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies the credentials, binary transfer mode, a timeout of 5000 and the server address to
    ''' the packet's FTP client, then connects. ValidConnection becomes True only if Connect returns
    ''' without throwing.
    ''' </summary>
    Private Shared Sub GetFtpConnection(ByRef Packet As FTPPacket)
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

    ''' <summary>
    ''' Makes the account's shared volume reachable through a drive letter. A three-character path
    ''' such as "E:\" is treated as local, and a null path also exits. An existing drive with the
    ''' same share name and serial number is reused. Otherwise, if the stored letter is already in
    ''' use, a free letter is chosen and the share is mapped with net use.
    ''' </summary>
    Public Shared Sub IsTargetVolumeNeedToBeConnected(ByRef CCAcount As CCAccount)
        Try
            If CCAcount.SharedVolumePath.Length = 3 Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        Dim Drive As String
        For Each Drive In Directory.GetLogicalDrives
            Try
                ' Drives that are not ready or have no share name throw here and are skipped, so
                ' the search continues.
                If FSys.GetDrive(Drive).ShareName = CCAcount.SharedVolumePath AndAlso CCAcount.VolumeSerialNumber = FSys.GetDrive(Drive).SerialNumber Then
                    CCAcount.Volume = Drive
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Next
        Try
            ' If the stored Volume is empty or invalid, GetDrive throws and the method exits
            ' without mapping. The empty-letter check below therefore catches only the case where
            ' no free letter was left.
            If GlobalModeul.FSys.GetDrive(CCAcount.Volume).IsReady Then
                CCAcount.Volume = Get_NextAvailableDriveLetter()
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If CCAcount.Volume = String.Empty Then
            Exit Sub
        End If
        Dim netDrivs As New NetDrive
        ' net use expects "F:" rather than "F:\", so the trailing backslash is removed.
        Dim drivLetter = CCAcount.Volume.Replace("\", "")
        Dim p As New Process
        p.StartInfo.Arguments = String.Format("use {0} {1} /user:{2} {3}", drivLetter, QuoteArgument(CCAcount.SharedVolumePath), QuoteArgument(CCAcount.UserName), QuoteArgument(CCAcount.Password))
        ' VB's AndAlso binds tighter than OrElse, so credentials are omitted when the account is
        ' anonymous or when both the user name and password are empty.
        If CCAcount.anonyoums OrElse CCAcount.UserName = "" AndAlso CCAcount.Password = "" Then
            p.StartInfo.Arguments = String.Format("use {0} {1}", drivLetter, QuoteArgument(CCAcount.SharedVolumePath))
        End If
        p.StartInfo.FileName = "net.exe"
        p.StartInfo.UseShellExecute = False
        p.StartInfo.Verb = "runas"
        p.StartInfo.CreateNoWindow = True
        p.StartInfo.RedirectStandardInput = False
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.WorkingDirectory = AppPath
        p.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Try
            p.Start()
            p.WaitForExit()
            p.Close()
            p.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Wraps a value in double quotes for a command line. Inner quotes are escaped with a
    ''' backslash, and a trailing backslash is doubled so it cannot escape the closing quote.
    ''' Examples: a"b becomes "a\"b", C:\dir\ becomes "C:\dir\\", and Nothing becomes "".
    ''' </summary>
    Private Shared Function QuoteArgument(ByVal value As String) As String
        Dim text As String = If(value, "").Replace("""", "\""")
        If text.EndsWith("\") Then text = text & "\"
        Return """" & text & """"
    End Function

    Public Shared Sub AddCCAccount(ByVal Acct As CCAccount)

    End Sub
End Class
