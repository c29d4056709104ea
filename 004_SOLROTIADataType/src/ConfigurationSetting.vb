Imports System.Windows.Forms

''' <summary>
''' Shared helpers that create, save, find and reload the backup configuration, along with the
''' serializable structures they pass around. Every class-level method is Shared, so the class keeps
''' no instance state. Instead it uses globals such as SystemDisks, AppPath and
''' Current_Configuration.
''' </summary>
Public Class ConfigurationSetting

#Region "Structures Defintions"

    Public Structure ConfigVersions
        Dim Ver1026 As ConfigurationInfo_1026
    End Structure

    ''' <summary>
    ''' Holds an array of EzConfiguration records; the array stays Nothing until something assigns
    ''' it.
    ''' </summary>
    <Serializable()> _
    Structure EzBackupConfiguration

        Dim Configurations() As EzConfiguration
    End Structure

    ''' <summary>
    ''' This is the record that Save and SaveRecovredConfiguration write with BinaryFormatter, and
    ''' that Load, Read and ReadSpecificConfigurationFile read back. BinaryFormatter stores fields
    ''' by name, so renaming or removing a field changes what existing EzConfiguration.dat files
    ''' deserialize into.
    ''' </summary>
    <Serializable()> _
        Structure EzConfiguration

        ''' <summary>
        ''' Set True by Create, or by AnyValidSignature when both signature drives are found. Load
        ''' treats False as the cue to rebuild the record from a signature file.
        ''' </summary>
        Dim IsValidConfiguration As Boolean
        Dim Version As String
        Dim User As String
        Dim User_Computer_ID As String
        Dim ProductType As DataTypes.EzBackupProductType
        Dim License As LicenseInfo
        Dim Initialization_Date As Date
        Dim BackupMode As BackupModes
        ''' <summary>
        ''' Selects where Save writes its second copy. DedicatedDrive means the backup drive root;
        ''' SharedDrive means a per-user folder under SharedVolume.
        ''' </summary>
        Dim ImageType As Enums.DedicationModes
        Dim ContainsValidImage As Boolean

        Dim LastImage_BackupDate As DateTime
        Dim LastBackupUpdateDate As DateTime


        Dim LastImage_BytesTransferred_MB As ULong
        Dim LastImage_TimeTaken_Mins As ULong


        Dim LastImage_RestoreDate_IsValid As Boolean
        Dim LastImage_RestoreDate As Date


        'Images Information
        Dim SourceDrive As DiskDrive
        ''' <summary>
        ''' Like SourceDrive above, this is a DiskDrive snapshot taken when the record was saved.
        ''' Load matches it to a live disk by SymbolicName and compares the partition layouts.
        ''' </summary>
        Dim BackupDrive As DiskDrive
        'Previos Drives Information
        Dim PreviosSourceDrive As DiskDrive
        Dim PreviosBackupDrive As DiskDrive

        ''' <summary>
        ''' Filled in by Load. It is True only when the unit count matches the live disk and, for
        ''' each unit, SystemID and StartLBA match, and Size also matches unless the stored unit is
        ''' unallocated.
        ''' </summary>
        Dim SourceDriveIsConsistent As Boolean 'Source Drive Information hasn't been changed
        Dim BackupDriveIsConsistent As Boolean


        ''' <summary>
        ''' These names are the keys Load and ReloadCurrentConfiguration use, ignoring case, to find
        ''' the live disk. They are still stored when the DiskDrive itself cannot be matched.
        ''' </summary>
        Dim SourceDriveSymbolicName As String
        Dim BackupDriveSymbolicName As String

        ''' <summary>
        ''' ReloadCurrentConfiguration matches its SerialNumber against the backup drive's units to
        ''' recover the volume's current DriveLetter.
        ''' </summary>
        Dim IncrementalVolume As IncrementalVolume
        Dim ConfigurationFilePath As String
        Dim SharedVolume As String
        Dim SharedVolumeSerialNumber As String
        Dim SharedVolumeUserName As String
        Dim SharedVolumePassword As String

        Dim WindoswsVersion As Win32.WindowsVersions
        Dim ExactCopy As ExactCopyInfo

        Dim EzBackupPackage As String

        'System drive Uniqu volume GUID 
        Dim BootDriveGuid As String

        ''' <summary>
        ''' Maps a field name to one of the four DiskDrive fields, and any unmatched string falls
        ''' back to SourceDrive. For example, Drive("BackupDrive") returns BackupDrive, while
        ''' Drive("Backup") returns SourceDrive.
        ''' </summary>
        Function Drive(ByVal Unit As String) As DiskDrive
            Select Case Unit
                Case "SourceDrive"
                    Return SourceDrive
                Case "BackupDrive"
                    Return BackupDrive
                Case "PreviosSourceDrive"
                    Return PreviosSourceDrive
                Case "PreviosBackupDrive"
                    Return PreviosBackupDrive
                Case Else
                    Return SourceDrive
            End Select
        End Function

    End Structure

    ''' <summary>
    ''' To be used in case of performing Exact Copy Operation
    ''' </summary>
#Region "ExactCopyInfo Enum and structure"
    ''' <summary>
    ''' Names the ExactCopyInfo fields in declaration order; SharedVolume has no member here.
    ''' </summary>
    Enum ExactCopyInfo_Enum
        SourceDrive
        BackupDrive
        Frequency
        DayOfDayWeek
        ImageType

    End Enum
    ''' <summary>
    ''' Serialized inside EzConfiguration.ExactCopy, so its field names follow the same
    ''' BinaryFormatter naming rule as the outer record.
    ''' </summary>
    <Serializable()> _
    Structure ExactCopyInfo

        Dim SourceDrive As DiskDrive
        Dim BackupDrive As DiskDrive
        Dim Frequency As String 'Daily, Weekly, Monthly
        Dim DayOfDayWeek As String 'Day number (28th) or day in week (Sunday) 
        Dim ImageType As Enums.DedicationModes
        Dim SharedVolume As String
    End Structure
#End Region
#Region "Configuration Setting Enums/Structuers"
    ''' <summary>
    ''' Configuration Information
    ''' </summary>
    <Serializable()> _
    Public Structure ConfigurationInfo
        ''' <summary>
        ''' Hard/Incremental/Mirroring/FileBackup/ExactCopy
        ''' </summary>
        Dim BackupMode As BackupModes
        Dim ImageType As Enums.DedicationModes 'Dedicated/Shared Drive 
        ''' <summary>
        ''' Create reads Source.SymbolicName, Source.FirstDriveLetter and Backup.SymbolicName
        ''' directly, so both drives must be non-Nothing DiskDrive objects.
        ''' </summary>
        Dim Source As DiskDrive
        Dim Backup As DiskDrive
        Dim SharedVolume As String
        Dim SharedVolumeSerialNumber As String
        Dim SharedVolumeUserName As String
        Dim SharedVolumePassword As String
    End Structure
    ''' <summary>
    ''' Configuration information pre version 1026
    ''' </summary>
    ''' <remarks> 
    ''' 1. Incremental Vol Information
    ''' 2. Source Drive Not Consistant
    ''' 3. Backup Drive Not the same one because Source and backup connected at once
    ''' </remarks>
    <Serializable()> _
        Structure ConfigurationInfo_1026
        ''' <summary>
        ''' Has the same fields as CurrentConfigurationInfo except the shared-volume user name and
        ''' password. It is kept as a separate serializable type and is reachable through
        ''' ConfigVersions.Ver1026.
        ''' </summary>
        Dim IsValid As Boolean
        Dim IsSourceVolumesValid As Boolean 'One or more of volumes might been changed
        Dim Version As String
        Dim IntilizationDate As Date
        Dim ContainsValidImage As Boolean
        Dim SourceDrive As DiskDrive
        Dim BackupDrive As DiskDrive

        Dim PreviosSourceDrive As DiskDrive
        Dim PreviosBackupDrive As DiskDrive


        Dim SourceDriveSymbolicName As String
        Dim BackupDriveSymbolicName As String
        Dim LastImage_BackupDate As DateTime
        Dim LastBackupUpdateDate As DateTime
        Dim IncrementalVolume As IncrementalVolume
        Dim ImageType As Enums.DedicationModes
        'SystemsError msgs
        Dim Suspned As Boolean
        Dim BackupMode As BackupModes
        Dim User As String
        Dim User_Computer_ID As String
        Dim CurrentConfigurationPath As String
        Dim SharedVolume As String
        Dim SharedVolumeSerialNumber As String
        Dim SkipMessagesOnError As Boolean
        Dim SystemSusspendMode As Boolean 'Might be related to DTS, System Powe saving 
        Dim SourceDriveIsConsistent As Boolean 'Source Drive Information hasn't been changed
        Dim BackupDriveIsConsistent As Boolean
        Dim ConfigurationFilePath As String

        Dim WindoswsVersion As Win32.WindowsVersions
        Dim ExactCopy As ExactCopyInfo

        Dim EzBackupPackage As String

        'System drive Uniqu volume GUID 
        Dim BootDriveGuid As String
    End Structure

    ''' <summary>
    ''' The in-memory view passed around by the methods below. ReloadCurrentConfiguration fills it
    ''' from an EzConfiguration, and Update turns it back into one for Save, so a new field reaches
    ''' disk only if both methods copy it.
    ''' </summary>
    <Serializable()> _
    Structure CurrentConfigurationInfo
        ''' <summary>
        ''' ReloadCurrentConfiguration leaves this False unless both SourceDrive and BackupDrive
        ''' resolved; only then does it take the record's IsValidConfiguration.
        ''' </summary>
        Dim IsValid As Boolean
        Dim IsSourceVolumesValid As Boolean 'One or more of volumes might been changed
        Dim Version As String
        Dim IntilizationDate As Date
        Dim ContainsValidImage As Boolean
        Dim SourceDrive As DiskDrive
        Dim BackupDrive As DiskDrive

        ''' <summary>
        ''' Load sets both fields to the drives read from the file, before live matching.
        ''' ReloadCurrentConfiguration can then fill the symbolic names even when a disk is not
        ''' connected.
        ''' </summary>
        Dim PreviosSourceDrive As DiskDrive
        Dim PreviosBackupDrive As DiskDrive


        Dim SourceDriveSymbolicName As String
        Dim BackupDriveSymbolicName As String
        Dim LastImage_BackupDate As DateTime 'LastUpdate
        Dim LastBackupUpdateDate As DateTime
        Dim IncrementalVolume As IncrementalVolume
        Dim ImageType As Enums.DedicationModes
        'SystemsError msgs
        Dim Suspned As Boolean
        Dim BackupMode As BackupModes
        Dim User As String
        Dim User_Computer_ID As String
        Dim CurrentConfigurationPath As String
        Dim SharedVolume As String
        Dim SharedVolumeSerialNumber As String
        Dim SharedVolumeUserName As String
        Dim SharedVolumePassword As String
        Dim SkipMessagesOnError As Boolean
        Dim SystemSusspendMode As Boolean 'Might be related to DTS, System Powe saving 
        Dim SourceDriveIsConsistent As Boolean 'Source Drive Information hasn't been changed
        Dim BackupDriveIsConsistent As Boolean
        Dim ConfigurationFilePath As String

        Dim WindoswsVersion As Win32.WindowsVersions
        Dim ExactCopy As ExactCopyInfo

        Dim EzBackupPackage As String

        'System drive Uniqu volume GUID 
        Dim BootDriveGuid As String
    End Structure

#End Region

    ''' <summary>
    ''' Define incremental volume
    ''' </summary>
#Region "IncrementalVolume enum and Structure"
    ''' <summary>
    ''' Names the IncrementalVolume fields in declaration order.
    ''' </summary>
    Enum IncrementalVolume_Enum
        IsValid
        DriveLetter
        SerialNumber
        SymbolicName
        DeviceName
        SharedPath
        ImagePath
    End Enum
    ''' <summary>
    ''' Only SerialNumber and DriveLetter are used in this class. DriveLetter is re-derived on each
    ''' reload from the backup drive unit whose serial number matches.
    ''' </summary>
    <Serializable()> _
    Structure IncrementalVolume
        Dim IsValid As Boolean
        Dim DriveLetter As String
        Dim SerialNumber As String
        Dim SymbolicName As String
        Dim DeviceName As String
        Dim SharedPath As String
        Dim ImagePath As String
    End Structure
#End Region


#Region "EzConfiguration Enum and structure"
    ''' <summary>
    ''' Names the EzConfiguration fields in declaration order through ExactCopy.
    ''' SharedVolumeUserName, SharedVolumePassword, EzBackupPackage and BootDriveGuid have no member
    ''' here.
    ''' </summary>
    Enum EzConfiguration_Enum
        IsValidConfiguration
        Version
        User
        User_Computer_ID
        ProductType
        License
        Initialization_Date
        BackupMode
        ImageType
        ContainsValidImage
        LastImage_BackupDate
        LastBackupUpdateDate
        LastImage_BytesTransferred_MB
        LastImage_TimeTaken_Mins
        LastImage_RestoreDate_IsValid
        LastImage_RestoreDate

        SourceDrive
        BackupDrive

        PreviosSourceDrive
        PreviosBackupDrive

        SourceDriveIsConsistent 'Source Drive Information hasn't been changed
        BackupDriveIsConsistent

        SourceDriveSymbolicName
        BackupDriveSymbolicName
        IncrementalVolume
        ConfigurationFilePath
        SharedVolume
        SharedVolumeSerialNumber
        WindoswsVersion
        ExactCopy
    End Enum

#End Region

#Region "License Info enum and structure"
    ''' <summary>
    ''' Names the LicenseInfo fields in declaration order.
    ''' </summary>
    Enum LicenseInfo_Enum
        IsValid
        LicenseType
    End Enum
#End Region

    <Serializable()> _
  Structure LicenseInfo
        Dim IsValid As Boolean
        Dim LicenseType As DataTypes.LicenseFlag
    End Structure

#End Region

#Region "Public Functions"

    ''' <summary>
    ''' Builds a fresh EzConfiguration from the caller's choices and the environment, then writes it
    ''' through Save with NewConfiguration True, which may prompt about earlier backups. After that
    ''' it hides the source-root file, keeps or removes the EzImage.dat copy, records the path,
    ''' registers the backup mode and clears the task logs. Only a cancel at Save's prompt returns
    ''' Cancled; otherwise no Return is reached and the result is the zero value of ReturnCodes.
    ''' </summary>
    Public Shared Function Create(ByVal ConfigurationInfo As ConfigurationSetting.ConfigurationInfo, ByRef CurrentConfiguration As CurrentConfigurationInfo) As ReturnCodes

        Dim NewConfiguration As New EzConfiguration
        '1. Set Current Configuration Information
        '2. Save Configuration file
        '3. Load in memory configuration 

        Win32.Windows.GetVersion()
        NewConfiguration.WindoswsVersion = GlobalModeul.windowsVersion.Major
        ' The stored Version is the running assembly's version string, so the record notes which
        ' build created it.
        NewConfiguration.Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
        NewConfiguration.SourceDrive = ConfigurationInfo.Source
        NewConfiguration.BackupDrive = ConfigurationInfo.Backup

        'Check Backup Drive if RCT or not
        DiskDrive.IsAnyRotationDriveIsConnected(ConfigurationInfo.Backup)

        NewConfiguration.ContainsValidImage = False
        NewConfiguration.Initialization_Date = Now()

        ' Assigning Nothing gives each Date its default value and resets every field of the
        ' IncrementalVolume structure, so a new configuration starts with no image history.
        NewConfiguration.LastImage_BackupDate = Nothing
        NewConfiguration.LastBackupUpdateDate = Nothing

        NewConfiguration.BackupMode = ConfigurationInfo.BackupMode
        NewConfiguration.ImageType = ConfigurationInfo.ImageType

        NewConfiguration.IncrementalVolume = Nothing
        ' User becomes the per-user folder name that Save creates under a shared volume;
        ' User_Computer_ID records this machine's name.
        NewConfiguration.User = GlobalFunctions.GetSharedUserName()
        NewConfiguration.User_Computer_ID = Environment.MachineName()
        NewConfiguration.IsValidConfiguration = True
        NewConfiguration.SourceDriveSymbolicName = ConfigurationInfo.Source.SymbolicName
        NewConfiguration.BackupDriveSymbolicName = ConfigurationInfo.Backup.SymbolicName

        NewConfiguration.SharedVolume = ConfigurationInfo.SharedVolume

        NewConfiguration.SharedVolumeSerialNumber = ConfigurationInfo.SharedVolumeSerialNumber


        NewConfiguration.SharedVolumeUserName = ConfigurationInfo.SharedVolumeUserName
        NewConfiguration.SharedVolumePassword = ConfigurationInfo.SharedVolumePassword

        NewConfiguration.EzBackupPackage = LicenseSystem.EzBackupBuild

        ' Resolves the Windows directory's root. For example, a SystemDirectory of
        ' "C:\Windows\system32" plus "\.." normalizes to "C:\Windows", whose path root is "C:\",
        ' and GetVolumeGuid then turns that root into a volume name.
        NewConfiguration.BootDriveGuid = GetVolumeGuid(IO.Path.GetPathRoot(IO.Path.GetFullPath(System.Environment.SystemDirectory & "\..")))


        'Remove unisall EzImage service
        If System.IO.File.Exists("System\CurrentControlSet\Services\EzImage\") Then
            System.IO.File.Delete("System\CurrentControlSet\Services\EzImage\")
        End If

        ' Save writes the record and reloads CurrentConfiguration. A Cancel at its prompt stops
        ' Create here: the source-root copy has already been written, but statistics, hiding and
        ' mode registration have not run.
        If Save(NewConfiguration, CurrentConfiguration, True) = ReturnCodes.Cancled Then Return ReturnCodes.Cancled

        Dim oStatistics As New Statistics()
        oStatistics.AddConfiguration(NewConfiguration)

        ' Any exception in this block is swallowed. A failure to hide the file therefore also
        ' skips the EzImage.dat handling and the path registration.
        Try
            Dim ConfigurationFilePath As String
            Dim ImageFilePath As String
            Dim fa As System.IO.FileAttributes

            ' Rebuilds the same source-root path Save wrote to; for example, a FirstDriveLetter of
            ' "D:\" gives "D:\EzConfiguration.dat".
            ConfigurationFilePath = NewConfiguration.SourceDrive.FirstDriveLetter & "EzConfiguration.dat"
            ImageFilePath = NewConfiguration.SourceDrive.FirstDriveLetter & "EzImage.dat"

            ' OR-ing in Hidden keeps the file's other attributes.
            fa = IO.File.GetAttributes(ConfigurationFilePath)
            System.IO.File.SetAttributes(ConfigurationFilePath, fa Or System.IO.FileAttributes.Hidden)

            ' Only ImageBackup and Mirroring keep a copy named EzImage.dat next to the
            ' configuration; any other mode deletes an existing one.
            If NewConfiguration.BackupMode = BackupModes.ImageBackup OrElse NewConfiguration.BackupMode = BackupModes.Mirroring Then
                System.IO.File.Copy(ConfigurationFilePath, ImageFilePath, True)
            Else
                If System.IO.File.Exists(ImageFilePath) Then
                    System.IO.File.Delete(ImageFilePath)
                End If
            End If

            ' Load tries this recorded path first, before it falls back to scanning drives.
            GlobalFunctions.SaveConfigurationPath(IO.Path.GetFullPath(ConfigurationFilePath))
        Catch ex As Exception
        End Try

        'Register this type of backup mode (Hard / Incre)
        GlobalModeul.RegisterBackupModeWithEzWatch(ConfigurationInfo.BackupMode)
        GlobalFunctions.ClearTaskInfoLogs()
    End Function

    ''' <summary>
    ''' Finds and deserializes the stored record. It tries the path from
    ''' GlobalFunctions.GetConfigurationPath first, otherwise the first fixed drive root holding
    ''' ConfigurationFile. An invalid record is rebuilt from a signature file; then the stored
    ''' drives are matched to live disks and everything goes to ReloadCurrentConfiguration. A read
    ''' or deserialize failure returns FAILURE; the other paths end without Return and yield the
    ''' zero value of ReturnCodes.
    ''' </summary>
    Public Shared Function Load(ByRef CurrentConfiguration As CurrentConfigurationInfo) As ReturnCodes

        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        ' Every method here that deserializes sets this binder, built from
        ' GetType(EzConfiguration), before calling Deserialize.
        bf.Binder = New DataFileBinder(GetType(EzConfiguration))
        Dim Configuration As New EzConfiguration

        Configuration = Nothing
        Configuration = New EzConfiguration

        Dim ConfigurationFilePath As String = GlobalFunctions.GetConfigurationPath()

        ' When neither the saved path nor any drive has the file, Configuration stays the fresh
        ' record whose IsValidConfiguration is False, so the signature fallback below is tried.
        If System.IO.File.Exists(ConfigurationFilePath) Then
            Try
                Dim stream As New System.IO.FileStream(ConfigurationFilePath, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite)
                Configuration = CType(bf.Deserialize(stream), EzConfiguration)
                Configuration.ConfigurationFilePath = ConfigurationFilePath
                stream.Close()
            Catch ex As Exception
                Return ReturnCodes.FAILURE
            End Try
            'Check if all Drives are not valid any more
        Else 'Scan all drvies

            For Each di As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()

                ' CD-ROM and removable drives are skipped. The first remaining drive in GetDrives
                ' order whose root holds the file is used, and the scan stops there.
                If di.DriveType <> System.IO.DriveType.CDRom AndAlso _
                    di.DriveType <> System.IO.DriveType.Removable AndAlso _
                    IO.File.Exists(di.Name & ConfigurationFile) Then

                    Try
                        Dim stream As New System.IO.FileStream(di.Name & ConfigurationFile, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite)

                        Configuration = CType(bf.Deserialize(stream), EzConfiguration)
                        Configuration.ConfigurationFilePath = di.Name & ConfigurationFile
                        stream.Close()
                    Catch ex As Exception
                        Return ReturnCodes.FAILURE
                    End Try

                    Exit For 'Found config file
                End If
            Next
        End If

        ' Assigning Nothing resets every field of the ByRef structure, so nothing from the
        ' caller's earlier value carries over.
        CurrentConfiguration = Nothing

        ' An invalid record is replaced from a signature file. If none qualifies, Load exits with
        ' CurrentConfiguration cleared. If one does, Save rewrites the file with NewConfiguration
        ' False, so no prompt appears, and its default ReLoad fills CurrentConfiguration before
        ' the matching below.
        If Not Configuration.IsValidConfiguration Then
            If Not AnyValidSignature(Configuration) Then
                Exit Function
            Else
                Save(Configuration, CurrentConfiguration, False)
            End If
        End If

        ' Matching compares SymbolicName ignoring case. Live disks without a symbolic name are
        ' skipped, but the stored drive's SymbolicName must not be Nothing.
        If Not Configuration.SourceDrive Is Nothing Then
            'Find diskinfo from system 
            For Each s As DiskDrive In GlobalModeul.SystemDisks
                If Not s.SymbolicName Is Nothing Then
                    If s.SymbolicName.ToLower() = Configuration.SourceDrive.SymbolicName.ToLower Then
                        'Setting configuraiton flag for volume information
                        Configuration.SourceDriveIsConsistent = IsConfigurationDriveHasbeenChanged(Configuration.SourceDrive, s)
                        CurrentConfiguration.SourceDrive = s
                        Exit For
                    End If
                End If
            Next
        End If


        If Not Configuration.BackupDrive Is Nothing Then
            For Each s As DiskDrive In GlobalModeul.SystemDisks
                If Not s.SymbolicName Is Nothing Then
                    If s.SymbolicName.ToLower() = Configuration.BackupDrive.SymbolicName.ToLower Then
                        '2.Setting configuraiton flag for volume information
                        CheckForDriveRotation(s)
                        ' Same layout comparison as for the source drive, stored in the backup
                        ' consistency flag.
                        Configuration.BackupDriveIsConsistent = IsConfigurationDriveHasbeenChanged(Configuration.BackupDrive, s)

                        CurrentConfiguration.BackupDrive = s
                        Exit For
                    End If
                End If
            Next
        End If

        'Migrate to current configuration setting
        '1.If drive is still connected load info otherwise ignor
        '2.Assignments 

        'Checkfor previos drves information 
        CurrentConfiguration.PreviosSourceDrive = Configuration.SourceDrive
        ' Both Previos fields keep the drives read from the file, so ReloadCurrentConfiguration
        ' can fall back to their symbolic names for a disk that was not found.
        CurrentConfiguration.PreviosBackupDrive = Configuration.BackupDrive

        ' A disk not found among SystemDisks is cleared in the record too.
        ' ReloadCurrentConfiguration then copies Nothing for it and leaves IsValid False, unless
        ' its second, name-based pass finds the disk.
        If CurrentConfiguration.SourceDrive Is Nothing Then
            Configuration.SourceDrive = Nothing
        End If

        If CurrentConfiguration.BackupDrive Is Nothing Then
            Configuration.BackupDrive = Nothing
        End If

        ReloadCurrentConfiguration(Configuration, CurrentConfiguration)
    End Function

    ''' <summary>
    ''' Deletes ConfigurationFile from the root of every drive that is neither CD-ROM nor removable.
    ''' Per-file errors are ignored, so one locked file does not stop the rest; copies in AppPath or
    ''' in shared-volume subfolders are left in place.
    ''' </summary>
    Public Shared Sub DeleteAll()

        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        Dim Configuration As New EzConfiguration

        Configuration = Nothing

        For Each di As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()

            If di.DriveType <> System.IO.DriveType.CDRom AndAlso _
                di.DriveType <> System.IO.DriveType.Removable AndAlso _
                IO.File.Exists(di.Name & ConfigurationFile) Then
                'Delete all EzConfiguration files
                Try
                    System.IO.File.Delete(di.Name & ConfigurationFile)
                Catch ex As Exception
                    'Skip probelm 
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Vol is joined directly with ConfigurationFile, the same way the other methods build root
    ''' paths, and any delete error is ignored.
    ''' </summary>
    Public Shared Sub Delete(ByVal Vol As String)
        'Delete all EzConfiguration files
        If System.IO.File.Exists(Vol & ConfigurationFile) Then
            Try
                System.IO.File.Delete(Vol & ConfigurationFile)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Swaps in the live DiskDrive from SystemDisks whose SymbolicName matches, ignoring case, and
    ''' leaves a drive unchanged when nothing matches. Both drives and every disk's SymbolicName
    ''' must be non-Nothing here, and no Return is reached.
    ''' </summary>
    Public Shared Function Refresh(ByRef CurrentConfiguration As CurrentConfigurationInfo) As ReturnCodes
        For Each sd As DiskDrive In SystemDisks
            If sd.SymbolicName.ToLower() = CurrentConfiguration.SourceDrive.SymbolicName.ToLower Then
                CurrentConfiguration.SourceDrive = sd
                Exit For
            End If
        Next

        For Each sd As DiskDrive In SystemDisks
            If sd.SymbolicName.ToLower() = CurrentConfiguration.BackupDrive.SymbolicName.ToLower Then
                CurrentConfiguration.BackupDrive = sd
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns True only when the live disk has the same unit count and every unit matches by
    ''' position. Two units stored against three live ones gives False at once. Any exception is
    ''' logged and the function ends with its default False, so the drive counts as not consistent.
    ''' </summary>
    Private Shared Function IsConfigurationDriveHasbeenChanged(ByVal ConfigurationDrive As DiskDrive, ByVal drive As DiskDrive) As Boolean
        Try
            If ConfigurationDrive.DeviceLayOut.Units <> drive.DeviceLayOut.Units Then Return False
            For i As Integer = 1 To ConfigurationDrive.DeviceLayOut.Units
                ' An unallocated stored unit may change size, for example free space growing from
                ' 10 to 12 GB, but its SystemID and StartLBA must still match.
                If Not ConfigurationDrive.DeviceLayOut.SystemID(i - 1).ToLower().Contains("unallocated") AndAlso ConfigurationDrive.DeviceLayOut.Size(i - 1) <> drive.DeviceLayOut.Size(i - 1) Then
                    Return False
                End If
                ' This comparison is case-sensitive, while the unallocated test above lowercases
                ' the stored SystemID.
                If ConfigurationDrive.DeviceLayOut.SystemID(i - 1) <> drive.DeviceLayOut.SystemID(i - 1) Then
                    Return False
                End If

                If ConfigurationDrive.DeviceLayOut.StartLBA(i - 1) <> drive.DeviceLayOut.StartLBA(i - 1) Then
                    Return False
                End If
            Next

            Return True

        Catch ex As Exception
            WriteToLog(ex.Message)
        End Try


    End Function

    Public Shared Sub CheckForDriveRotation(ByVal drive As DiskDrive)
    End Sub

    ''' <summary>
    ''' Copies the saved record into the in-memory view, then re-resolves both drives and the
    ''' incremental volume letter against the live system. Finally it publishes the result to the
    ''' global Current_Configuration. IsValid is turned on only when both drives resolved.
    ''' </summary>
    Public Shared Sub ReloadCurrentConfiguration(ByRef Configuration As EzConfiguration, ByRef CurrentConfiguration As CurrentConfigurationInfo)
        CurrentConfiguration.IsValid = False

        CurrentConfiguration.IntilizationDate = Configuration.Initialization_Date
        CurrentConfiguration.LastImage_BackupDate = Configuration.LastImage_BackupDate
        CurrentConfiguration.LastBackupUpdateDate = Configuration.LastBackupUpdateDate

        CurrentConfiguration.Version = Configuration.Version
        CurrentConfiguration.ImageType = Configuration.ImageType
        CurrentConfiguration.ContainsValidImage = Configuration.ContainsValidImage

        CurrentConfiguration.BackupMode = Configuration.BackupMode
        CurrentConfiguration.SourceDrive = Configuration.SourceDrive
        CurrentConfiguration.BackupDrive = Configuration.BackupDrive
        CurrentConfiguration.IncrementalVolume = Configuration.IncrementalVolume
        CurrentConfiguration.CurrentConfigurationPath = Configuration.ConfigurationFilePath
        CurrentConfiguration.SharedVolume = Configuration.SharedVolume
        CurrentConfiguration.SharedVolumeSerialNumber = Configuration.SharedVolumeSerialNumber

        CurrentConfiguration.SourceDriveIsConsistent = Configuration.SourceDriveIsConsistent
        CurrentConfiguration.BackupDriveIsConsistent = Configuration.BackupDriveIsConsistent
        CurrentConfiguration.BootDriveGuid = Configuration.BootDriveGuid


        ' The drives copied above are replaced by live SystemDisks entries that match the record's
        ' symbolic names, ignoring case. An exception, for example from a Nothing symbolic name in
        ' the record, is swallowed and keeps the copied drive.
        Try
            For Each sd As DiskDrive In SystemDisks
                If Not sd.SymbolicName Is Nothing AndAlso sd.SymbolicName.ToLower() = Configuration.SourceDriveSymbolicName.ToLower Then
                    CurrentConfiguration.SourceDrive = sd
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try

        Try
            For Each sd As DiskDrive In SystemDisks
                If Not sd.SymbolicName Is Nothing AndAlso sd.SymbolicName.ToLower() = Configuration.BackupDriveSymbolicName.ToLower Then
                    CurrentConfiguration.BackupDrive = sd
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try

        ' When the drive is missing, the name comes from PreviosSourceDrive, which Load sets
        ' before calling here. If that is Nothing, the exception is swallowed and the name keeps
        ' its earlier value.
        Try
            If Not CurrentConfiguration.SourceDrive Is Nothing Then
                CurrentConfiguration.SourceDriveSymbolicName = Configuration.SourceDriveSymbolicName
            Else
                CurrentConfiguration.SourceDriveSymbolicName = CurrentConfiguration.PreviosSourceDrive.SymbolicName
            End If
        Catch ex As Exception
        End Try

        Try
            If Not CurrentConfiguration.BackupDrive Is Nothing Then
                CurrentConfiguration.BackupDriveSymbolicName = Configuration.BackupDriveSymbolicName
            Else
                CurrentConfiguration.BackupDriveSymbolicName = CurrentConfiguration.PreviosBackupDrive.SymbolicName
            End If
        Catch ex As Exception
            WriteToLog(ex.Message)
        End Try

        'Get incremental volume mount point 
        Try
            ' Takes the DriveLetter of the first backup drive unit whose SerialNumber equals the
            ' stored one; a match on the second unit gives DriveLetter(1). With no match the
            ' letter is unchanged, and a missing backup drive throws and is ignored.
            For i As Integer = 1 To CurrentConfiguration.BackupDrive.DeviceLayOut.Units
                If CurrentConfiguration.BackupDrive.DeviceLayOut.SerialNumber(i - 1) = CurrentConfiguration.IncrementalVolume.SerialNumber Then
                    CurrentConfiguration.IncrementalVolume.DriveLetter = CurrentConfiguration.BackupDrive.DeviceLayOut.DriveLetter(i - 1)
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
        CurrentConfiguration.User = Configuration.User
        CurrentConfiguration.User_Computer_ID = Configuration.User_Computer_ID

        ' The global is assigned before the validity check, so it is updated even when a drive is
        ' missing. That is why IsValid is set on both copies below.
        Current_Configuration = CurrentConfiguration

        ' Without both drives the configuration stays invalid, whatever the record says.
        If CurrentConfiguration.SourceDrive Is Nothing OrElse CurrentConfiguration.BackupDrive Is Nothing Then Return

        CurrentConfiguration.IsValid = Configuration.IsValidConfiguration
        Current_Configuration.IsValid = Configuration.IsValidConfiguration
    End Sub

    ''' <summary>
    ''' Writes the record to the source drive root, which is then copied to C:\ and AppPath. It also
    ''' writes either the backup drive root (DedicatedDrive) or a per-user folder on SharedVolume
    ''' (SharedDrive). Each stage catches its own exceptions, so one failure does not stop the next.
    ''' Configuration is passed ByVal, so the ConfigurationFilePath set here changes only the local
    ''' copy, while its DiskDrive references are shared.
    ''' </summary>
    Public Shared Function Save(ByVal Configuration As EzConfiguration, ByRef CurrentConfiguration As CurrentConfigurationInfo, ByVal NewConfiguration As Boolean, Optional ByVal ReLoad As Boolean = True) As ReturnCodes
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        Dim ConfigurationFilePath As String = ""
        '1. Save in root of source drive
        Try
            ' The old file is deleted first because Create marks it Hidden, and Windows refuses
            ' FileMode.Create on an existing hidden file.
            ConfigurationFilePath = Configuration.SourceDrive.FirstDriveLetter & "EzConfiguration.dat"
            If IO.File.Exists(ConfigurationFilePath) Then
                System.IO.File.Delete(ConfigurationFilePath)
            End If
            Configuration.ConfigurationFilePath = ConfigurationFilePath
            Dim stream As New System.IO.FileStream(ConfigurationFilePath, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            bf.Serialize(stream, Configuration)
            stream.Close()
        Catch ex As Exception
            GlobalFunctions.WriteToLog("Configuration Setting.Save(1): " + ex.Message)
        End Try

        Try
            ' A second copy goes to C:\ unless the source root is already "C:\". The AppPath copy
            ' is replaced each time.
            If Configuration.SourceDrive.FirstDriveLetter <> "C:\" Then
                System.IO.File.Copy(ConfigurationFilePath, "C:\EzConfiguration.dat", True)
            End If

            If IO.File.Exists(AppPath & IO.Path.GetFileName(ConfigurationFilePath)) Then
                IO.File.Delete(AppPath & IO.Path.GetFileName(ConfigurationFilePath))
            End If

            IO.File.Copy(ConfigurationFilePath, AppPath & IO.Path.GetFileName(ConfigurationFilePath), True)
        Catch ex As Exception
            GlobalFunctions.WriteToLog("Configuration Setting.Save:(2) " & ex.Message)
        End Try

        '2. Save in shared drive
        Try
            Select Case Configuration.ImageType
                Case Enums.DedicationModes.DedicatedDrive
                    'Save in  backuper image drive root
                    ConfigurationFilePath = Configuration.BackupDrive.FirstDriveLetter & "EzConfiguration.dat"
                Case Enums.DedicationModes.SharedDrive
                    Select Case Configuration.BackupMode
                        Case BackupModes.FileBackup
                            ConfigurationFilePath = Configuration.SharedVolume & "EzBackup(SOLROTIA)\" & Configuration.User
                        Case Else
                            ConfigurationFilePath = Configuration.SharedVolume & "EzBackupImages\" & Configuration.User
                    End Select

                    ' The prompt appears only for a new configuration whose folder already exists.
                    ' Yes deletes the folder and ignores errors, No keeps it, and Cancel returns
                    ' before the second write and before the reload.
                    If NewConfiguration AndAlso System.IO.Directory.Exists(ConfigurationFilePath) Then
                        Dim Res As DialogResult = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would you like to delete all previous backups?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNoCancel, "Configuration", Nothing)
                        Select Case Res
                            Case Windows.Forms.DialogResult.No
                                'Do nothing
                            Case Windows.Forms.DialogResult.Yes
                                Try
                                    GlobalFunctions.MasterDirectoryDelete(ConfigurationFilePath)
                                Catch ex As Exception

                                End Try

                            Case Windows.Forms.DialogResult.Cancel
                                Return ReturnCodes.Cancled
                        End Select
                    End If

                    If Not System.IO.Directory.Exists(ConfigurationFilePath) Then
                        System.IO.Directory.CreateDirectory(ConfigurationFilePath)
                    End If

                    ConfigurationFilePath = ConfigurationFilePath & "\EzConfiguration.dat"
            End Select

        Catch ex As Exception
            GlobalFunctions.WriteToLog("Configuration Setting.Save:(3) " & ex.Message)
        End Try


        Try
            ' Errors writing the second copy are ignored without logging, unlike the stages above.
            Dim stream As New System.IO.FileStream(ConfigurationFilePath, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            bf.Serialize(stream, Configuration)
            stream.Close()
        Catch ex As Exception
        End Try


        If ReLoad Then
            ReloadCurrentConfiguration(Configuration, CurrentConfiguration)
        End If

        ' SUCCESS is returned whatever the write stages did, because their exceptions are caught
        ' above.
        Return ReturnCodes.SUCCESS
    End Function

    ''' <summary>
    ''' Turns CurrentConfiguration back into a record and saves it without prompting, then reloads
    ''' it. Only the fields assigned below carry over. ProductType, License, ExactCopy,
    ''' EzBackupPackage, the shared-volume user name and password, the transfer and restore
    ''' statistics and the Previos drives are saved with default values.
    ''' </summary>
    Public Shared Function Update(ByRef CurrentConfiguration As CurrentConfigurationInfo) As ReturnCodes
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()

        Dim Configuration As New EzConfiguration
        Configuration.Version = CurrentConfiguration.Version
        Configuration.SourceDrive = CurrentConfiguration.SourceDrive
        Configuration.BackupDrive = CurrentConfiguration.BackupDrive
        Configuration.SourceDriveSymbolicName = CurrentConfiguration.SourceDriveSymbolicName
        Configuration.BackupDriveSymbolicName = CurrentConfiguration.BackupDriveSymbolicName
        Configuration.ContainsValidImage = CurrentConfiguration.ContainsValidImage
        Configuration.Initialization_Date = CurrentConfiguration.IntilizationDate
        Configuration.LastImage_BackupDate = CurrentConfiguration.LastImage_BackupDate
        Configuration.LastBackupUpdateDate = CurrentConfiguration.LastBackupUpdateDate
        Configuration.BackupMode = CurrentConfiguration.BackupMode
        Configuration.ImageType = CurrentConfiguration.ImageType
        Configuration.IncrementalVolume = CurrentConfiguration.IncrementalVolume
        Configuration.User = CurrentConfiguration.User
        Configuration.User_Computer_ID = CurrentConfiguration.User_Computer_ID
        ' IsValid comes from ReloadCurrentConfiguration, so saving while a drive is disconnected
        ' stores IsValidConfiguration False. The next Load then tries the signature fallback.
        Configuration.IsValidConfiguration = CurrentConfiguration.IsValid

        Configuration.SharedVolume = CurrentConfiguration.SharedVolume
        Configuration.SharedVolumeSerialNumber = CurrentConfiguration.SharedVolumeSerialNumber
        Configuration.WindoswsVersion = CurrentConfiguration.WindoswsVersion

        Configuration.BootDriveGuid = CurrentConfiguration.BootDriveGuid

        Save(Configuration, CurrentConfiguration, False, True)
        Return ReturnCodes.SUCCESS
    End Function

    ''' <summary>
    ''' Reads the record from the first volume of the given disk that holds ConfigurationFile. On
    ''' FAILURE, Configuration is left with every field at its default, because assigning Nothing to
    ''' a structure resets it.
    ''' </summary>
    Public Shared Function Read(ByVal drive As DiskDrive, ByRef Configuration As EzConfiguration) As ReturnCodes
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        bf.Binder = New DataFileBinder(GetType(EzConfiguration))
        'Try to load from physical drive
        Configuration = Nothing
        Dim stream As System.IO.FileStream = Nothing
        Dim RC As ReturnCodes = ReturnCodes.FAILURE
        Dim AnyError As Boolean = False
        ' Empty volume entries are skipped. A volume whose file fails to deserialize is logged and
        ' the next one is tried, so SUCCESS means some volume in order parsed.
        For Each v As String In drive.Volumes
            If v = "" Then Continue For
            If System.IO.File.Exists(v & ConfigurationFile) Then
                Try
                    stream = New System.IO.FileStream(v & ConfigurationFile, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite)
                    Configuration = CType(bf.Deserialize(stream), EzConfiguration)
                    stream.Close()
                    RC = ReturnCodes.SUCCESS
                Catch ex As Exception
                    If Not stream Is Nothing Then
                        stream.Close()
                    End If
                    WriteToLog(ex.Message)
                    RC = ReturnCodes.FAILURE
                    Continue For
                End Try

                Exit For
            End If
        Next

        Return RC
    End Function

    ''' <summary>
    ''' Returns the full path on the first non-empty volume holding ConfigurationFile, or an empty
    ''' string when none does.
    ''' </summary>
    Public Shared Function GetConfigurationPath(ByVal drive As DiskDrive) As String
        For Each v As String In drive.Volumes
            If v = "" Then Continue For
            If System.IO.File.Exists(v & ConfigurationFile) Then
                Return v & ConfigurationFile
            End If
        Next

        Return ""
    End Function

    ''' <summary>
    ''' True as soon as any drive other than CD-ROM or removable holds ConfigurationFile at its
    ''' root; otherwise the loop ends and the function returns its default False.
    ''' </summary>
    Public Shared Function Exist() As Boolean
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        Dim Configuration As New EzConfiguration

        Configuration = Nothing
        Configuration = New EzConfiguration

        For Each di As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()
            If di.DriveType <> System.IO.DriveType.CDRom AndAlso di.DriveType <> System.IO.DriveType.Removable AndAlso IO.File.Exists(di.Name & ConfigurationFile) Then
                If IO.File.Exists(di.Name & ConfigurationFile) Then
                    Return True
                Else
                    Return True
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' The ConfigurationFile parameter here is a full path and hides the root-relative name the
    ''' other methods use. A missing or unreadable file gives FAILURE with Configuration reset to
    ''' defaults.
    ''' </summary>
    Public Shared Function ReadSpecificConfigurationFile(ByVal ConfigurationFile As String, ByRef Configuration As EzConfiguration) As ReturnCodes
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        bf.Binder = New DataFileBinder(GetType(EzConfiguration))
        'Try to load from physical drive
        Configuration = Nothing
        Dim RC As ReturnCodes = ReturnCodes.FAILURE
        If System.IO.File.Exists(ConfigurationFile) Then
            Try
                Dim stream As New System.IO.FileStream(ConfigurationFile, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite)
                Configuration = CType(bf.Deserialize(stream), EzConfiguration)
                stream.Close()
                RC = ReturnCodes.SUCCESS
            Catch ex As Exception
                RC = ReturnCodes.FAILURE
            End Try
        End If

        Return RC
    End Function

    Public Shared Sub AreWeUpgardingEzBackup()
    End Sub

    ''' <summary>
    ''' Fills the ByRef record from the first valid signature file, then looks for the signature's
    ''' source and backup disks among SystemDisks. It returns True only when both are found, setting
    ''' IsValidConfiguration. The signature fields are written into Configuration even when the
    ''' result is False.
    ''' </summary>
    Public Shared Function AnyValidSignature(ByRef Configuration As EzConfiguration) As Boolean 'ReturnCodes
        Dim Sig As New Signature.EzBackupSignature

        Sig = FindEzBackupSignatureFile()

        If Not Sig.Platform_Independent_Flags.IsValid() Then Return False

        Configuration.Initialization_Date = Sig.Initialization_Date
        Configuration.ImageType = Sig.ImageBackupType
        Configuration.User_Computer_ID = Sig.User_Computer_ID
        Configuration.User = Sig.UserName
        Configuration.BackupMode = Sig.BackupMode
        Configuration.ContainsValidImage = Sig.ContainsValidImage
        Configuration.LastImage_BackupDate = Sig.LastImage_BackupDate

        For Each s As DiskDrive In GlobalModeul.SystemDisks
            ' DiskID is compared as a string with the signature's value, and ProductID must also
            ' match, so a disk with the same ID but another product is skipped.
            If s.DiskID = Sig.SourceDrive_DiskID.ToString Then
                If s.ProductID = Sig.SourceDrive_ProductID Then
                    Configuration.SourceDrive = s 
                    Configuration.SourceDriveSymbolicName = s.SymbolicName
                    Exit For
                End If
            End If
        Next

        'Load Backup Disk Drive
        For Each s As DiskDrive In GlobalModeul.SystemDisks
            If s.DiskID = Sig.BackupDrive_DiskID.ToString Then
                If s.ProductID = Sig.BackupDrive_ProductID Then
                    Configuration.BackupDrive = s
                    Configuration.BackupDriveSymbolicName = s.SymbolicName
                    Exit For
                End If
            End If
        Next


        If Sig.Platform_Independent_Flags.IsValid Then
            If (Not Configuration.SourceDrive Is Nothing) AndAlso (Not Configuration.BackupDrive Is Nothing) Then
                Configuration.IsValidConfiguration = Sig.Platform_Independent_Flags.IsValid()
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Builds a record from the given signature. The backup drive is the live disk whose
    ''' SymbolicName equals disk.SymbolicName exactly, without the case folding used in Load. When
    ''' the signature is valid and that disk is found, the record is saved to the backup drive root
    ''' and True is returned.
    ''' </summary>
    Public Shared Function ConvertSignature(ByVal sig As Signature.EzBackupSignature, ByVal disk As DiskDrive) As Boolean
        Dim Configuration As New ConfigurationSetting.EzConfiguration
        Dim CurrentConfiguration As New ConfigurationSetting.CurrentConfigurationInfo
        Configuration = New EzConfiguration

        Dim sourceDrive As New DiskDrive
        Configuration.Initialization_Date = sig.Initialization_Date
        Configuration.ImageType = sig.ImageBackupType
        Configuration.User_Computer_ID = sig.User_Computer_ID
        Configuration.User = "Recoverd Signature"
        Configuration.BackupMode = sig.BackupMode
        Configuration.ContainsValidImage = sig.ContainsValidImage
        Configuration.LastImage_BackupDate = sig.LastImage_BackupDate

        For Each s As DiskDrive In GlobalModeul.SystemDisks
            If s.SymbolicName = disk.SymbolicName Then
                Configuration.BackupDrive = s
                ' The source is a new DiskDrive whose only field set here is ProductID, so no live
                ' disk is tied to it.
                sourceDrive.ProductID = "Recovred"
                Configuration.SourceDrive = sourceDrive
                Configuration.BackupDriveSymbolicName = s.SymbolicName
                Exit For
            End If
        Next


        If sig.Platform_Independent_Flags.IsValid Then
            If (Not Configuration.BackupDrive Is Nothing) Then
                Configuration.IsValidConfiguration = sig.Platform_Independent_Flags.IsValid()
                SaveRecovredConfiguration(Configuration)
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Writes the record only to the backup drive root, deleting any existing file first. It then
    ''' removes the AppPath copy rather than refreshing it. Errors are logged with the target path.
    ''' </summary>
    Private Shared Sub SaveRecovredConfiguration(ByVal Configuration As EzConfiguration)
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        Dim ConfigurationFilePath As String = ""
        '1. Save in root of source drive
        Try
            ConfigurationFilePath = Configuration.BackupDrive.FirstDriveLetter & "EzConfiguration.dat"

            If System.IO.File.Exists(ConfigurationFilePath) Then

                System.IO.File.Delete(ConfigurationFilePath)

            End If

            Configuration.ConfigurationFilePath = ConfigurationFilePath

            Dim stream As New System.IO.FileStream(ConfigurationFilePath, System.IO.FileMode.Create, System.IO.FileAccess.Write)

            bf.Serialize(stream, Configuration)
            stream.Close()

            If System.IO.File.Exists(AppPath & System.IO.Path.GetFileName(ConfigurationFilePath)) Then
                System.IO.File.Delete(AppPath & System.IO.Path.GetFileName(ConfigurationFilePath))
            End If

        Catch ex As Exception
            GlobalFunctions.WriteToLog("File Path -> " & ConfigurationFilePath & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the first signature that reads with status 0 from a fixed drive and has valid flags.
    ''' The same Sig is reused for every drive, so when nothing qualifies, the result holds whatever
    ''' the last read left. Callers must therefore check Platform_Independent_Flags.IsValid.
    ''' </summary>
    Public Shared Function FindEzBackupSignatureFile() As Signature.EzBackupSignature
        Dim Sig As New Signature.EzBackupSignature
        Dim Status As Integer = 1

        Sig = New Signature.EzBackupSignature

        For Each di As String In Environment.GetLogicalDrives()
            ' Only Fixed drives are read here, which is narrower than the DriveInfo filters above
            ' that skip just CD-ROM and removable drives.
            If FSys.GetDrive(di).DriveType <> Scripting.DriveTypeConst.Fixed Then
                Continue For
            End If
            Status = Sig.ReadFromDrive(di)
            If Status = 0 AndAlso Sig.Platform_Independent_Flags.IsValid Then
                Return Sig
            End If
        Next

        Return Sig
    End Function

    ''' <summary>
    ''' Returns the drive's unique volume name, rewritten, or an empty string when the drive is not
    ''' ready. For example, "\\?\Volume{abc}\" first becomes "\??\Volume{abc}\", because the leading
    ''' two backslashes turn into "\?", and then the trailing backslash after the brace is dropped.
    ''' </summary>
    Public Shared Function GetVolumeGuid(ByVal drive As String) As String
        Dim Guid As String = ""
        If FSys.GetDrive(drive).IsReady Then
            Guid = DiskDrive.GetVolumeUniqueName(drive)
            Guid = Guid.Replace("\\", "\?")
            Guid = Guid.Replace("}\", "}")
        End If
        Return Guid
    End Function
#End Region
End Class
