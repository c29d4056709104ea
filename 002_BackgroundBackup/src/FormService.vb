Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports SOLROTIA.DataType
Imports Infragistics.Win.UltraWinSchedule

''' <summary>
''' The background backup service: it loads the saved schedules (EzBackupScheulesList.dat, written
''' by the Scheduling Editor), keeps one calendar appointment per timed schedule, and when one falls
''' due runs it through a new Scheduler. It also holds the backup engine that Scheduler calls: the
''' task list, task creation and the file-level backup of a task's job list.
''' </summary>
Public Module FormService

    Public Schedules As New List(Of DataTypes.Schedule)
    Public RunningTasks As New List(Of DataTypes.EzBackupTask)
    Public CurrentConfiguration As ConfigurationSetting.CurrentConfigurationInfo
    Private WithEvents ScheduleCalendar As UltraCalendarInfo

#Region "Service"

    ''' <summary>Reads the disk list (cached unless ReScan) and the current configuration.</summary>
    Public Sub InitializeHardware(ByVal ReScan As Boolean)
        DiskDrive.GetDiskDrives(Enums.ProductsType.EzBackup50, ReScan)
        ConfigurationSetting.Load(CurrentConfiguration)
        GlobalModeul.Current_Configuration = CurrentConfiguration
    End Sub

    ''' <summary>The tray icon whose tooltip shows the progress of the running schedule.</summary>
    Public Sub InitializeSystemTray()
        If Scheduler.mNotify Is Nothing Then Scheduler.mNotify = New NotifyIcon
        Scheduler.InitializeSystemTray()
    End Sub

    ''' <summary>Loads the schedules and sets one reminder at the next run of each timed schedule.</summary>
    Public Sub LoadSchedulesAppointments()
        Dim FileName As String = AppPath & "EzBackupScheulesList.dat"
        Schedules.Clear()
        If File.Exists(FileName) Then
            Using stream As New FileStream(FileName, FileMode.Open, FileAccess.Read)
                Schedules = CType(New BinaryFormatter().Deserialize(stream), List(Of DataTypes.Schedule))
            End Using
            GlobalFunctions.VerifySchedulesIntegrity(Schedules)
        End If
        If ScheduleCalendar Is Nothing Then ScheduleCalendar = New UltraCalendarInfo
        ScheduleCalendar.Appointments.Clear()
        For Each Schedule In Schedules
            AddAppointment(Schedule)
        Next
    End Sub

    Private Sub AddAppointment(ByVal Schedule As DataTypes.Schedule)
        ' Event schedules (button, shutdown, drive connection) have no time to wait for.
        If Not Schedule.Valid OrElse Not Schedule.IsEnabled OrElse Schedule.Evnent OrElse Schedule.NextRun = Nothing Then Return
        Dim Appointment As New Appointment(Schedule.NextRun, Schedule.NextRun.AddMinutes(5))
        Appointment.Subject = String.Format("{0} ({1})", Schedule.Type, Schedule.Frequency)
        Appointment.Tag = Schedule.ID
        Appointment.Reminder.Enabled = True
        Appointment.Reminder.DisplayInterval = 0
        ScheduleCalendar.Appointments.Add(Appointment)
    End Sub

    ''' <summary>A due schedule runs instead of showing the reminder, then waits for its next run.</summary>
    Private Sub ScheduleCalendar_BeforeDisplayReminderDialog(ByVal sender As Object, ByVal e As CancelableAppointmentEventArgs) Handles ScheduleCalendar.BeforeDisplayReminderDialog
        e.Cancel = True
        ScheduleCalendar.Appointments.Remove(e.Appointment)
        Dim Index As Integer = Schedules.FindIndex(Function(s) s.ID = CStr(e.Appointment.Tag))
        If Index < 0 Then Return
        Dim Schedule As DataTypes.Schedule = Schedules(Index)
        Schedule.LastRun = Now
        Schedule.NextRun = NextRun(Schedule)
        Call New Scheduler().Run(Schedule, CurrentConfiguration)
        AddAppointment(Schedule)
    End Sub

    ''' <summary>The first run after now that the schedule's frequency gives; Nothing for a one-off.</summary>
    Public Function NextRun(ByVal Schedule As DataTypes.Schedule) As Date
        Dim RunTime As Date = Schedule.NextRun
        Do While RunTime <= Now
            Select Case Schedule.Frequency
                Case "Hourly" : RunTime = RunTime.AddHours(Math.Max(1, Schedule.Hours))
                Case "Daily" : RunTime = RunTime.AddDays(1)
                Case "Weekly" : RunTime = RunTime.AddDays(7)
                Case Else : Return Nothing
            End Select
        Loop
        Return RunTime
    End Function

#End Region

#Region "Backup engine"

    Public Function CreateBackupTask(ByVal Owner As String,
                                     ByVal ImageType As Enums.DedicationModes,
                                     ByVal CopyType As DataTypes.CopyType,
                                     ByVal SourceDrive As DiskDrive,
                                     ByVal BackupDrive As DiskDrive) As DataTypes.EzBackupTask
        Dim Task As New DataTypes.EzBackupTask
        Task.TaskId = Guid.NewGuid().ToString()
        Task.TaskOwner = Owner
        Task.ImageBackupType = ImageType
        Task.BackupType = CopyType
        Task.Source = SourceDrive
        Task.Target = BackupDrive
        If BackupDrive IsNot Nothing Then Task.IncrementalVolume = BackupDrive.FirstDriveLetter
        Task.BackupLocation = Task.IncrementalVolume
        Task.RestorePointsList = New ArrayList
        Task.Log.ID = Task.TaskId
        Task.Log.Status = "Ready"
        Task.TaskTimer = New Timer With {.Interval = 500}
        AddHandler Task.TaskTimer.Tick, AddressOf FileCopyProgress_Tick
        RunningTasks.Add(Task)
        Return Task
    End Function

    ''' <summary>
    ''' Copies the job list's files into the backup location, keeping each file's path below its
    ''' root. New/Modified and Synchronize copy only files that are missing or older there; the
    ''' guest-volume section goes to GuestVolumes.BackupAllGuestVolumes.
    ''' </summary>
    Public Sub StartBackupTask(ByRef Task As DataTypes.EzBackupTask)
        Dim Files As New List(Of String)
        Dim HasGuestVolumes As Boolean = False
        Dim Copied As Integer = 0
        Task.Log.StartTime = Now
        Task.Log.Type = Task.Schedule.Type
        Task.Log.JobList = Task.SelectedFileList
        Task.Log.BackupLocation = Task.BackupLocation
        Task.Log.Status = "Running"
        Task.TaskTimer.Start()
        Try
            If Task.BackupType = DataTypes.CopyType.DiskToDisk Then Throw New NotSupportedException("Image backups run through EzImage, not the file backup")
            If String.IsNullOrEmpty(Task.BackupLocation) Then Throw New DirectoryNotFoundException("No backup location")
            If Not File.Exists(Task.SelectedFileList) Then Throw New FileNotFoundException("Job list not found", Task.SelectedFileList)
            Task.Phase = DataTypes.BackupTaslPhases.Scanning
            For Each Line As String In File.ReadAllLines(Task.SelectedFileList)
                If Line.Contains("*--GuestVolumes Start:") Then HasGuestVolumes = True
                If HasGuestVolumes OrElse Line.Trim = "" Then Continue For
                If Line.StartsWith("*--") Then
                    AddFilesOfType(Line.Substring(3), Task, Files)
                ElseIf Directory.Exists(Line) Then
                    Files.AddRange(Directory.GetFiles(Line, "*", SearchOption.AllDirectories))
                ElseIf File.Exists(Line) Then
                    Files.Add(Line)
                End If
            Next

            Task.Phase = DataTypes.BackupTaslPhases.FileCopy
            For i As Integer = 0 To Files.Count - 1
                Dim Dest As String = Path.GetFullPath(Path.Combine(Task.BackupLocation, Files(i).Substring(Path.GetPathRoot(Files(i)).Length)))
                If Task.BackupType = DataTypes.CopyType.SelectedFiles OrElse Not File.Exists(Dest) OrElse File.GetLastWriteTime(Files(i)) > File.GetLastWriteTime(Dest) Then
                    Directory.CreateDirectory(Path.GetDirectoryName(Dest))
                    File.Copy(Files(i), Dest, True)
                    Copied += 1
                End If
                Task.ProgressPercent = (i + 1) * 100 \ Files.Count
                Task.ProgressStatus = "Backup in progress: " & Path.GetFileName(Files(i))
                UpdateRunningTask(Task)
                Application.DoEvents()
            Next

            If HasGuestVolumes Then
                Task.GuestVolumesPath = Task.BackupLocation.TrimEnd("\"c, "/"c) & "\EzBackup\Guest Volumes\Current\*\"
                Task.CurrentRestorPoint = "Current\"
                Task.RestorePointsList.Add("Current")
                GuestVolumes.BackupAllGuestVolumes(Task)
                Copied += Task.ToatalFilesBackutup
            End If
            Task.ProgressPercent = 100
            Task.ProgressStatus = "Backup completed"
            Task.Log.Status = "Success"
        Catch ex As Exception
            WriteToLog("StartBackupTask -> " & ex.Message)
            Task.ProgressStatus = ex.Message
            Task.Log.Status = "Failed"
        End Try
        Task.TaskTimer.Stop()
        Task.Log.CopiedFiles = Copied
        Task.Log.EndTime = Now
        UpdateRunningTask(Task)
        FileCopyProgress_Tick(Task.TaskTimer, EventArgs.Empty)
    End Sub

    Private Sub UpdateRunningTask(ByVal Task As DataTypes.EzBackupTask)
        Dim Index As Integer = RunningTasks.FindIndex(Function(t) t.TaskId = Task.TaskId)
        If Index >= 0 Then RunningTasks(Index) = Task
    End Sub

    ''' <summary>A "*--Documents"-style line: every file of that type on the source drive's volumes.</summary>
    Private Sub AddFilesOfType(ByVal FileType As String, ByVal Task As DataTypes.EzBackupTask, ByVal Files As List(Of String))
        Dim Index As Integer = Array.IndexOf({"Documents", "Images", "Music", "Videos"}, FileType)
        If Index < 0 OrElse Task.Source Is Nothing Then Return
        Dim Extensions() As String = m_FileTypeExts(Index)
        For Each Volume As String In Task.Source.Volumes
            Dim Folders As New Stack(Of String)({Volume})
            Do While Folders.Count > 0
                Dim Folder As String = Folders.Pop()
                Try
                    For Each Name As String In Directory.GetFiles(Folder)
                        If Array.IndexOf(Extensions, Path.GetExtension(Name).ToLower) >= 0 Then Files.Add(Name)
                    Next
                    For Each SubFolder As String In Directory.GetDirectories(Folder)
                        Folders.Push(SubFolder)
                    Next
                Catch ex As Exception
                    ' A folder that cannot be read is skipped.
                End Try
            Loop
        Next
    End Sub

    ''' <summary>The task timer: shows the task's progress on its progress bar and header.</summary>
    Public Sub FileCopyProgress_Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each Task In RunningTasks
            If Task.TaskTimer Is sender Then
                If Task.ProgressBar IsNot Nothing Then Task.ProgressBar.Value = Task.ProgressPercent
                If Task.lblHeader IsNot Nothing Then Task.lblHeader.Text = Task.ProgressStatus
                Exit For
            End If
        Next
    End Sub

#End Region

End Module
