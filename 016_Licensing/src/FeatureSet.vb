' Builds and holds the program's current feature configuration: a module-level FeatureSet whose
' named Feature objects carry on/off flags, with extra members for backup source and destination,
' logging and the settings file path. Constructing a FeatureSet first creates every Feature, then
' runs a fixed BackupDrive pass, and finally applies the requested type. Each type assignment goes
' through the Type setter, which renames the set and enables the flags that type needs. The type
' logic only ever switches flags on, so later passes add to earlier ones. UpdateFeatureSet then
' switches the debug and background modes off on the shared instance.
Imports SOLROTIA.DataType.Enums

Module FeatureSets
    ''' <summary>
    ''' Current feature set which can be set to one of the types or Update mode
    ''' </summary>
    ''' <remarks></remarks>
    Public CurrentFeatureSet As New FeatureSet(FeatureSet.FeatureSetType.Not_Yet_Set)

    ''' <summary>
    ''' Type of application based on the feature set
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property AppName() As String
        Get
            ' Every FeatureSet returns the same fixed text here, so the application name does not
            ' change with the selected type.
            Return CurrentFeatureSet.AppTypeName
        End Get
    End Property

    ''' <summary>
    ''' Initializes the feature set to default values
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitializeFeatureSet()

        ' Initialization does nothing beyond the update pass, so both entry points leave the
        ' shared set in the same state.
        UpdateFeatureSet()

    End Sub

    ''' <summary>
    ''' Works on the already constructed shared set and only turns flags off; the type-based
    ''' enabling done by the constructor stays as it was, apart from the debug and background modes.
    ''' </summary>
    Public Sub UpdateFeatureSet()
        CurrentFeatureSet.Debug_Mode.IsEnabled = False
        CurrentFeatureSet.Run_In_Background.IsEnabled = False
        If CurrentFeatureSet.Debug_Mode.IsEnabled Then
            CurrentFeatureSet.Licensing.IsEnabled = False
        End If

    End Sub

    ''' <summary>
    ''' Named container for every Feature used here; within this class each public field is assigned
    ''' only by Initialize_Features, so references taken after construction stay current unless
    ''' outside code replaces them.
    ''' </summary>
    Public Class FeatureSet

        ''' <summary>
        ''' Backup_Feature adds source and destination kinds to the plain on/off flag, and the
        ''' Logging and Settings fields likewise use subclasses with extra members.
        ''' </summary>
        Public File_Backup As Backup_Feature
        Public File_Restore As Feature
        Public Schedules As Feature
        Public Logging As Logging_Feature
        Public Debug_Mode As Feature
        Public Run_In_Background As Feature
        Public Notification As Feature
        Public Licensing As Feature
        Public Initialize_Drive As Feature
        Public HiddenDriveTechnology As Feature
        Public SystemTrayIcon As Feature
        Public Settings As Settings_Feature

        ''' <summary>
        ''' Not_Yet_Set is pinned to -1, so the real kinds keep default numbering from zero, with
        ''' FileCopyOnly = 0 through Utility = 4.
        ''' </summary>
        Public Enum FeatureSetType
            FileCopyOnly
            BackupDrive
            DD3_Unit
            MIVEZO_Unit
            Utility


            Not_Yet_Set = -1
        End Enum

        Public ReadOnly Property AppTypeName() As String
            Get
                Return "EzBackup 5.0"
            End Get
        End Property

        ''' <summary>
        ''' Name and Description are read-only outside the class and are filled only by SetType, so
        ''' they describe the most recently assigned listed type.
        ''' </summary>
        Private m_Name As String
        Public ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property

        Private m_Description As String
        Public ReadOnly Property Description() As String
            Get
                Return m_Description
            End Get
        End Property

        ''' <summary>
        ''' Holds Not_Yet_Set before the constructor runs and is changed only through the Type
        ''' setter.
        ''' </summary>
        Private m_Type As FeatureSetType = FeatureSetType.Not_Yet_Set
        Public Property Type() As FeatureSetType
            Get
                Return m_Type
            End Get
            Set(ByVal value As FeatureSetType)
                ' Stores the value before calling SetType so the cascade works from the new kind;
                ' assigning the same kind again reruns the whole cascade.
                m_Type = value
                SetType(m_Type)
            End Set
        End Property

        ''' <summary>
        ''' Order matters: Initialize_Features must create the Feature objects before any type is
        ''' applied, because Set_Features_By_Type dereferences them. Trace for the default argument:
        ''' the features are created; SetFeatures applies BackupDrive (name "(full)", basic flags
        ''' on, source System_Drive, destination External_Drive, plus Notification, Licensing and
        ''' Initialize_Drive); then Type = Not_Yet_Set switches the name to the not-yet-set text and
        ''' an empty description, while every flag from the BackupDrive pass stays on.
        ''' </summary>
        Public Sub New(Optional ByVal feature_set_type As FeatureSetType = FeatureSetType.Not_Yet_Set)

            Initialize_Features()
            Type = feature_set_type

        End Sub

        ''' <summary>
        ''' Initializes all of the available features that can be written as True or False
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub Initialize_Features()

            ' Each Feature starts with IsEnabled False; Backup_Feature starts with source and
            ' destination at Not_Yet_Set, and Logging_Feature starts at level 5.
            File_Backup = New Backup_Feature("File Backup", "Backs up files")
            File_Restore = New Feature("File Restore", "Restores files from the backup to the source")
            Schedules = New Feature("Schedules", "Schedule one-time and recurring backups")
            Logging = New Logging_Feature("Logging", "Logs important information")
            Debug_Mode = New Feature("Debug Mode", "For debugging use only")
            Run_In_Background = New Feature("Run in Background", "Do not display any graphical interface")
            Notification = New Feature("Notification", "Sends notification messages after backup is complete")
            Licensing = New Feature("Licensing", "Provides trialware functionality")
            Initialize_Drive = New Feature("Initialize Drive", "Initializes the backup destination")
            HiddenDriveTechnology = New Feature("Hidden Drive Technology", "Hides the backup drive from the Operating System")
            SystemTrayIcon = New Feature("System Tray Icon", "Displays the application icon in the system tray with status information")
            Settings = New Settings_Feature("Settings", "Properties related to the settings file.")

            ' Called last so that every field it touches already exists.
            SetFeatures()

        End Sub

        Private Sub SetFeatures()
            ' Assigning Type here triggers SetType and the BackupDrive flags before the extra
            ' flags below are added; the constructor later overwrites the type but not these
            ' flags.
            Type = FeatureSetType.BackupDrive

            ' Notification, Licensing and Initialize_Drive are enabled only here and by no type
            ' case, so every FeatureSet built by the constructor has them on.
            Notification.IsEnabled = True
            Licensing.IsEnabled = True
            Initialize_Drive.IsEnabled = True
            Schedules.IsEnabled = True
            Logging.IsEnabled = True
        End Sub

        ''' <summary>
        ''' Sets the display name and description first, then delegates the flag changes. A value
        ''' outside the listed cases, such as a cast integer, leaves Name and Description unchanged
        ''' and is also ignored by Set_Features_By_Type.
        ''' </summary>
        Private Sub SetType(ByVal type As FeatureSetType)
            Select Case type
                Case FeatureSetType.Not_Yet_Set
                    m_Name = "Feature Set Type Not Yet Set"
                    m_Description = ""
                Case FeatureSetType.FileCopyOnly
                    m_Name = "File Copy"
                    m_Description = "Copies files from a source volume to the backup volume"
                Case FeatureSetType.BackupDrive
                    m_Name = "(full)"
                    m_Description = "Updates backup image by copying files from the source drive to the backup drive"
                Case FeatureSetType.DD3_Unit
                    m_Name = "DD3 RAID Unit"
                    m_Description = "Copies data from the source drive to the backup drive using DD3 technology"
                Case FeatureSetType.MIVEZO_Unit
                    m_Name = "MIVEZO RAID"
                    m_Description = "Copies data from the source drive to the backup drive using MIVEZO technology"

                Case FeatureSetType.Utility
                    m_Name = "Utility"
                    m_Description = "Tools"
            End Select

            Set_Features_By_Type(type)
        End Sub

        ''' <summary>
        ''' Sets the Feature Set based on the current type
        ''' </summary>
        ''' <param name="type"></param>
        ''' <remarks></remarks>
        Private Sub Set_Features_By_Type(ByVal type As FeatureSetType)
            ' Starts as False, so Utility, Not_Yet_Set and any unlisted value skip the shared
            ' block at the end.
            Dim set_basic_functionality As Boolean = False

            Select Case type
                Case FeatureSetType.FileCopyOnly
                    set_basic_functionality = True

                    ' Enable the Backup Source-Destination table
                    File_Backup.Source = Backup_Feature.Backup_Source.Local_Volume
                    ' Both ends are local volumes for a plain copy. The other backup kinds choose
                    ' different pairs below.
                    File_Backup.Destination = Backup_Feature.Backup_Destination.Local_Volume
                Case FeatureSetType.BackupDrive
                    set_basic_functionality = True

                    ' Enable the Backup Source-Destination table
                    File_Backup.Source = Backup_Feature.Backup_Source.System_Drive
                    File_Backup.Destination = Backup_Feature.Backup_Destination.External_Drive

                ' DD3 and MIVEZO share identical features. Only the name and description set in
                ' SetType differ.
                Case FeatureSetType.DD3_Unit, FeatureSetType.MIVEZO_Unit
                    set_basic_functionality = True

                    ' Enable the Backup Source-Destination table
                    File_Backup.Source = Backup_Feature.Backup_Source.Local_Drive
                    File_Backup.Destination = Backup_Feature.Backup_Destination.Local_Drive

                    ' Only the two RAID kinds turn this on. Flags are never reset, so a later
                    ' switch to another type keeps it enabled.
                    HiddenDriveTechnology.IsEnabled = True
                Case FeatureSetType.Utility
                    set_basic_functionality = False
                    ' Utility gets logging alone, without backup, restore, schedules or the tray
                    ' icon.
                    Logging.IsEnabled = True

                ' No flags change for this kind, so a set moved to Not_Yet_Set keeps whatever was
                ' enabled before.
                Case FeatureSetType.Not_Yet_Set
                    ' As features are added and removed from the software, the Update process sets the values according to the enabled features
            End Select

            ' Shared by FileCopyOnly, BackupDrive, DD3_Unit and MIVEZO_Unit; it sets flags to True
            ' and never to False.
            If set_basic_functionality Then
                File_Backup.IsEnabled = True
                File_Restore.IsEnabled = True
                Schedules.IsEnabled = True
                Logging.IsEnabled = True
                SystemTrayIcon.IsEnabled = True
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Base on/off feature: Name is fixed at construction, while Description and IsEnabled can be
    ''' changed later.
    ''' </summary>
    Public Class Feature

        Protected m_Name As String
        Protected m_Description As String
        ''' <summary>
        ''' The constructor does not set this, so it stays False until a FeatureSet or a caller
        ''' enables it.
        ''' </summary>
        Protected m_IsEnabled As Boolean

        Public ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property

        Public Property Description() As String
            Get
                Return m_Description
            End Get
            Set(ByVal value As String)
                m_Description = value
            End Set
        End Property

        Public Property IsEnabled() As Boolean
            Get
                Return m_IsEnabled
            End Get
            Set(ByVal value As Boolean)
                m_IsEnabled = value
            End Set
        End Property

        Public Sub New(ByVal name As String, ByVal desc As String)
            m_Name = name
            m_Description = desc
        End Sub
    End Class

    ''' <summary>
    ''' Feature that also records where backups are read from and written to; the two kinds are
    ''' independent values and are not checked against each other here.
    ''' </summary>
    Public Class Backup_Feature
        Inherits Feature

        Private m_Destination As Backup_Destination
        Public Property Destination() As Backup_Destination
            Get
                Return m_Destination
            End Get
            Set(ByVal value As Backup_Destination)
                m_Destination = value
            End Set
        End Property

        Private m_Source As Backup_Source
        Public Property Source() As Backup_Source
            Get
                Return m_Source
            End Get
            Set(ByVal value As Backup_Source)
                m_Source = value
            End Set
        End Property

        Public Enum Backup_Destination
            DupliDiskUnit
            LocalFolder
            Local_Volume
            External_Drive
            SA_Drive
            Internal_Drive
            Local_Drive
            Network_Folder
            ''' <summary>
            ''' The -1 keeps the listed kinds numbered from zero; it is the constructor's default
            ''' when no destination is passed.
            ''' </summary>
            Not_Yet_Set = -1
        End Enum

        Public Enum Backup_Source
            DupliDiskUnit
            LocalFolder
            Local_Volume
            System_Drive
            Local_Drive
            Not_Yet_Set = -1
        End Enum

        ''' <summary>
        ''' Source and destination default to Not_Yet_Set; FeatureSet sets them afterwards through
        ''' the properties when a backup type is applied.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal desc As String, Optional ByVal backup_source As Backup_Source = Backup_Source.Not_Yet_Set, Optional ByVal backup_dest As Backup_Destination = Backup_Destination.Not_Yet_Set)
            MyBase.New(name, desc)

            m_Source = backup_source
            m_Destination = backup_dest

        End Sub

    End Class

    ''' <summary>
    ''' Feature with a numeric level and a second flag, Enabled, which is separate from the
    ''' inherited IsEnabled; FeatureSet sets only IsEnabled.
    ''' </summary>
    Public Class Logging_Feature
        Inherits Feature

        Private m_Level As Int32

        ''' <summary>
        ''' Defaults to True, unlike the inherited IsEnabled, which starts as False.
        ''' </summary>
        Private m_Enabled As Boolean = True
        Public Property Level() As Int32
            Get
                Return m_Level
            End Get
            Set(ByVal value As Int32)
                m_Level = value
            End Set
        End Property
        Public Property Enabled() As Boolean
            Get
                Return m_Enabled
            End Get
            Set(ByVal value As Boolean)
                m_Enabled = value
            End Set
        End Property
        Public ReadOnly Property MainLog() As String
            Get
                ' AppPath already ends with a directory separator, so this yields a file in a Logs
                ' subfolder beside the executable; nothing here creates that folder.
                Return AppPath & "Logs\EzBackupLog.txt"
            End Get
        End Property

        ''' <summary>
        ''' Level defaults to 5 when none is given, and this class puts no range on it.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal desc As String, Optional ByVal log_level As Int32 = 5)
            MyBase.New(name, desc)

            m_Level = log_level

        End Sub

    End Class

    Public Class Settings_Feature
        Inherits Feature

        Private m_SettingsFile As String
        Public ReadOnly Property SettingsFile() As String
            Get
                ' Rebuilt from the startup folder on every read, so it points beside the
                ' executable.
                Return IO.Path.Combine(Application.StartupPath, "EzBackupSettings.txt")
            End Get
        End Property

        Public Sub New(ByVal name As String, ByVal desc As String)
            MyBase.New(name, desc)

        End Sub

    End Class

End Module
