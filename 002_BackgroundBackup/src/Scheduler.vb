' The Scheduler form runs one saved schedule as a backup task. It maps the schedule's type text to
' a copy type, reloads the current configuration, builds a task numbered by the schedule's
' position in the shared Schedules list, and attaches its own progress label, bar and animation to
' that task. Depending on the backup mode, it checks the target volume and abandons the run if the
' check fails or throws. Otherwise it starts the task, copies the log status onto the schedule,
' rewrites the whole Schedules list to a binary file, and then tears down the task and the form.
' Shared tray members build the notify icon menu and update its tooltip, which the progress bar
' refreshes with the current percentage.
Imports System.IO
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.ExchangeImage
Imports Microsoft.VisualBasic.DateAndTime
Imports SOLROTIA.Library
Imports System.Security.Cryptography
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.Serialization
Class Scheduler

    Public Sub New()
        InitializeComponent()

    End Sub
    Private WithEvents DriveCloneWorker As New System.ComponentModel.BackgroundWorker
    Public EzImageOffsiteCopyStatus As Integer
    ''' <summary>
    ''' Status text and percent below are written by DriveCloning_ProgressChanged, which reads the
    ''' volume list of SourceDrive.
    ''' </summary>
    Public OffsiteCopyProgressStatus As String
    Public OffsiteCopyProgressPercent As Integer
    Public SourceDrive As DiskDrive
    Public TargetDrive As DiskDrive
    ''' <summary>
    ''' Schedule is passed ByRef, so the status values written here reach the caller's variable even
    ''' if Schedule is a value type.
    ''' </summary>
    Public Sub Run(ByRef Schedule As SOLROTIA.DataType.DataTypes.Schedule, _
                   ByVal CurrentEzBackupInfo As SOLROTIA.DataType.ConfigurationSetting.CurrentConfigurationInfo)
        Dim BackupTask As DataTypes.EzBackupTask = Nothing
        Dim TaskList As Collection = New Collection()
        Dim CopyType As SOLROTIA.DataType.DataTypes.CopyType
        Me.PanelTaskSchdule.BringToFront()
        Me.PicScanningFiles.BringToFront()
        Me.ACImageBackup.Stop()

        ' A type text matching none of these cases leaves CopyType at its enum default.
        Select Case Schedule.Type

            Case "New/Modified Files"
                CopyType = SOLROTIA.DataType.DataTypes.CopyType.NewAndModifiedFiles

            Case "Selected Files"
                CopyType = SOLROTIA.DataType.DataTypes.CopyType.SelectedFiles

            Case "Image Backup"
                CopyType = SOLROTIA.DataType.DataTypes.CopyType.DiskToDisk

            Case "Syncronize Data"
                CopyType = SOLROTIA.DataType.DataTypes.CopyType.Synchonizer
        End Select
        '-------------------------------------------
        '           Load Current EzBackup Info
        '-------------------------------------------
        SOLROTIA.DataType.ConfigurationSetting.Load(CurrentEzBackupInfo)

        '-------------------------------------------
        '           Create Backup Task
        '-------------------------------------------
        BackupTask = CreateBackupTask("Schedule", _
                                      CurrentEzBackupInfo.ImageType, _
                                      CopyType, _
                                      CurrentEzBackupInfo.SourceDrive, _
                                      CurrentEzBackupInfo.BackupDrive)

        ' ScheduleNumber is the 1-based position of this schedule's ID in Schedules, so the third
        ' saved schedule gives 3. If the ID isn't found, the loop runs to the end and the number
        ' becomes the list count plus one.
        BackupTask.ScheduleNumber = 1
        For Each SavedSchedule In Schedules

            If SavedSchedule.ID = Schedule.ID Then
                Exit For
            End If
            BackupTask.ScheduleNumber += 1
        Next

        '-------------------------------------------
        '           Update Backup Task Properties
        '-------------------------------------------
        BackupTask.TaskOwner = String.Format("Schedule - ({0})", BackupTask.ScheduleNumber)
        BackupTask.Description = Schedule.Notes
        BackupTask.SelectedFileList = Schedule.JobList
        BackupTask.lblHeader = Me.lblProgressStatus
        BackupTask.ProgressBar = Me.pgbrProgress
        With ScheduleAnimation
            .Location = New System.Drawing.Point(39, 31)
            .Size = New System.Drawing.Size(289, 105)
            .Tag = "Schedule"
        End With

        BackupTask.Animation = ScheduleAnimation
        ' The form's Tag holds the task's ID, which links this form to its task.
        Me.Tag = BackupTask.TaskId
        Me.Text = String.Format("Schedule # - {0} ({1})", BackupTask.ScheduleNumber.ToString, Schedule.Type)

        '-------------------------------------------
        '           Add The Scheduler to the Schedule
        '-------------------------------------------
        Schedule.Status = "Backup In progress"
        ' The form is hidden, not closed, while the task runs. Closing is cancelled in
        ' Scheduler_FormClosing, so Me.Dispose at the end of Run is what actually releases it.
        Me.Hide()

        BackupTask.TaskForm = Me
        BackupTask.Schedule = Schedule

        '-------------------------------------------
        '           Start BackUp Process
        '-------------------------------------------
        Select Case CurrentEzBackupInfo.BackupMode

            ' In hard disk mode the run goes ahead only if the incremental volume's label is
            ' exactly "EzBackup". On a mismatch or an exception, the task and form are disposed
            ' before anything starts, so the schedule keeps "Backup In progress" in memory and
            ' nothing is saved.
            Case SOLROTIA.DataType.GlobalModeul.BackupModes.BackupToHardDiskDrive
                Try
                    If FSys.GetDrive(BackupTask.IncrementalVolume).VolumeName <> "EzBackup" Then
                        DisposeTask(BackupTask)
                        Me.Dispose()
                        Exit Sub
                    End If

                Catch ex As Exception
                    WriteToLog(ex.Message)
                    DisposeTask(BackupTask)
                    Me.Dispose()
                    Exit Sub
                End Try

            ' In network mode the backup volume must still report the serial number stored with
            ' the schedule; only then does the task's location point at it. Any exception here
            ' abandons the run without writing to the log.
            Case SOLROTIA.DataType.GlobalModeul.BackupModes.BackupToNetworkLocation
                Try
                    If FSys.GetDrive(Schedule.BackupVolume).SerialNumber = Schedule.BackupVolumeSerialNember Then
                        BackupTask.BackupLocation = Schedule.BackupVolume

                    Else
                        DisposeTask(BackupTask)
                        Me.Dispose()
                        Exit Sub
                    End If
                Catch ex As Exception
                    DisposeTask(BackupTask)
                    Me.Dispose()
                    Exit Sub
                End Try

            ' Offsite copy runs the same start, save and cleanup steps inline and exits. The two
            ' checked modes fall through to the shared steps after End Select, and any other mode
            ' reaches them with no volume check.
            Case SOLROTIA.DataType.GlobalModeul.BackupModes.OffSiteCopy
                '-------------------------------------------
                '           Start BackUp Process
                '-------------------------------------------
                StartBackupTask(BackupTask)
                Schedule.Status = BackupTask.Log.Status
                SaveSchedulesRecords(Schedule)
                '--------------------------------------
                '       Dispose Task
                '--------------------------------------
                RemoveTaskFromRunningTasksList(BackupTask)
                DisposeTask(BackupTask)
                Me.Dispose()
                Exit Sub
        End Select
        '-------------------------------------------
        '           Start BackUp Process
        '-------------------------------------------
        StartBackupTask(BackupTask)
        ' The schedule takes the log's status as it stands once StartBackupTask returns, and it is
        ' saved before cleanup.
        Schedule.Status = BackupTask.Log.Status
        SaveSchedulesRecords(Schedule)
        '--------------------------------------
        '       Dispose Task
        '--------------------------------------
        RemoveTaskFromRunningTasksList(BackupTask)
        ' RemoveTaskFromRunningTasksList has already stopped and disposed the timer and updated
        ' the Schedules entry; DisposeTask then detaches the tick handler and frees the UI
        ' controls.
        DisposeTask(BackupTask)

        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Volume names are joined and stripped of backslashes, so {"C:\", "D:\"} shows as "C:, D:". A
    ''' target with no volumes falls back to its model number, and any Drive text other than
    ''' "Source" or "Target" changes nothing.
    ''' </summary>
    Public Sub SetDriveToolTimeInfo(ByVal Drive As String,
                                    ByVal Disk As DiskDrive)
        Select Case Drive

            Case "Source"
                ImageSourceDriveVolumeName.Text = String.Join(", ", Disk.Volumes).Replace("\", "")

            Case "Target"
                ImageTargetDrivName.Text = String.Join(", ", Disk.Volumes).Replace("\", "")
                If ImageTargetDrivName.Text = "" Then ImageTargetDrivName.Text = Disk.ModelNumber
        End Select
    End Sub
    Private Sub Scheduler_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
        e.Cancel = True
    End Sub
    Private Sub Scheduler_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ScheduleAnimation.Play()
    End Sub


    Public Sub OffsiteCopy(ByRef BackupTask As DataTypes.EzBackupTask)

    End Sub

    Public Function RefreshRotatedDisk(ByRef disk As DiskDrive,
                                       ByVal ImageType As String) As Integer

    End Function
    ''' <summary>
    ''' A total of zero partitions means sizing is still under way. A partition index inside
    ''' SourceDrive.Volumes names that volume, so index 1 of {"C:\", "D:\"} reports "D:\"; a higher
    ''' index gets the generic message. The percent is written only when it changes.
    ''' </summary>
    Private Sub DriveCloning_ProgressChanged(ByVal percent As Byte, _
                                             ByVal partition As Byte, _
                                             ByVal totalPartitions As Byte)
        If totalPartitions = 0 Then
            OffsiteCopyProgressStatus = "Calculating data size...."
        ElseIf partition < SourceDrive.Volumes.Length Then
            OffsiteCopyProgressStatus = String.Format("Creating Image copy of volume - ({0})", SourceDrive.Volumes(partition))
        Else
            OffsiteCopyProgressStatus = String.Format("Image copy in progress....")
        End If
        If OffsiteCopyProgressPercent <> percent Then OffsiteCopyProgressPercent = percent
    End Sub
#Region "Task List"


    ''' <summary>
    ''' The timer is disabled and its Tick handler removed before disposal, so no more progress
    ''' ticks reach a task being torn down. Tasks whose owner contains either wizard text return
    ''' early, leaving their label, bar and animation undisposed. A null owner goes on to dispose
    ''' them.
    ''' </summary>
    Public Sub DisposeTask(ByVal Task As DataTypes.EzBackupTask)
        Task.TaskTimer.Enabled = False
        RemoveHandler Task.TaskTimer.Tick, AddressOf FileCopyProgress_Tick
        RemoveFromRunningTaskList(Task.TaskId)
        Task.TaskTimer.Dispose()
        If Task.TaskOwner IsNot Nothing Then
            If Task.TaskOwner.Contains("Backup Wizard") Then Exit Sub
            If Task.TaskOwner.Contains("Configiration Wizard") Then Exit Sub
        End If

        ' If one control's disposal throws, the message is logged and the controls after it are
        ' left undisposed.
        Try
            Task.ProgressBar.Dispose()
            Task.lblHeader.Dispose()
            Task.Animation.Dispose()
        Catch ex As Exception
            WriteToLog(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only the first task with a matching ID is removed. The loop exits right after Remove, so
    ''' enumeration doesn't continue over the changed collection.
    ''' </summary>
    Public Sub RemoveFromRunningTaskList(ByVal TaskId As String)
        For Each Task In RunningTasks
            If Task.TaskId = TaskId Then
                RunningTasks.Remove(Task)

                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Index tracks the position so that the updated entry is written back into Schedules. That
    ''' write-back matters if Schedule is a structure, because the loop variable would then be a
    ''' copy.
    ''' </summary>
    Public Sub RemoveTaskFromRunningTasksList(ByRef BackupTask As DataTypes.EzBackupTask)
        Dim Index As Integer = 0
        BackupTask.TaskTimer.Enabled = False
        BackupTask.TaskTimer.Dispose()
        For Each Schedule In Schedules
            If Schedule.ID = BackupTask.Schedule.ID Then
                Schedule.Status = BackupTask.Log.Status
                Schedules(Index) = Schedule
                Exit For
            End If
            Index += 1
        Next
        RemoveFromRunningTaskList(BackupTask.TaskId)

    End Sub


#End Region
#Region "Schedule List"
    ''' <summary>
    ''' With Update set, the schedule either replaces the entry with the same ID or is appended, and
    ''' errors while merging are swallowed. The full list is then always serialized, and
    ''' FileMode.Create overwrites the previous file.
    ''' </summary>
    Public Sub SaveSchedulesRecords(ByVal Schedule As DataTypes.Schedule,
                                    Optional Update As Boolean = True,
                                    Optional LoadSchedules As Boolean = False)
        Try
            If Update Then
                Dim index As Integer = 0
                ' The schedule's own Update field serves as the found marker for this search, so
                ' its value after saving reflects whether an entry already existed.
                Schedule.Update = False
                For Each item In Schedules
                    If Schedule.ID = item.ID Then
                        Schedules(index) = Schedule
                        Schedule.Update = True
                        Exit For
                    End If
                    index += 1
                Next
                If Not CBool(Schedule.Update) Then Schedules.Add(Schedule)
            End If
        Catch ex As Exception

        End Try

        Dim fileName As String = AppPath & "EzBackupScheulesList.dat"
        Dim formatter As New BinaryFormatter
        Dim stream As New FileStream(fileName, FileMode.Create, FileAccess.Write)
        formatter.Serialize(stream, Schedules)
        stream.Close()
    End Sub

#End Region
#Region "System Tray"
    Private Shared WithEvents mobContextMenu As ContextMenu

    ''' <summary>
    ''' The tray menu has four entries: a toggle item, a "-" separator, About and Exit. The first
    ''' entry is marked as the default item, and the icon is shown only after the menu is attached.
    ''' Any failure is logged and leaves the tray as it was.
    ''' </summary>
    Public Shared Sub InitializeSystemTray()

        Dim MenuItem(3) As MenuItem

        UpdateSystemTryIcon("EzGuard", My.Resources.Scheduler)

        Try
            MenuItem(0) = New MenuItem("Hide EzBackup Application", New EventHandler(AddressOf ShowForm))
            MenuItem(1) = New MenuItem("-")
            MenuItem(2) = New MenuItem("About EzBackup...", New EventHandler(AddressOf AboutMonitor))
            MenuItem(3) = New MenuItem("Exit", New EventHandler(AddressOf ExitMonitor))
            mNotify.ContextMenu = New ContextMenu(MenuItem)
            mNotify.ContextMenu.MenuItems(0).DefaultItem = True
            mNotify.Visible = True

        Catch ex As Exception
            WriteToLog("InitializeSystemTray->  " & ex.Message)
        End Try

    End Sub

    Private Shared Sub ShowForm(ByVal sender As Object, ByVal e As EventArgs)

        ToggleMainWnd()

    End Sub
    Public Shared Sub ToggleMainWnd()

    End Sub
    ''' <summary>
    ''' The icon is replaced only when one is passed, so text-only calls such as progress updates
    ''' keep the current icon.
    ''' </summary>
    Public Shared Function UpdateSystemTryIcon(ByVal Text As String, Optional ByVal icon As Icon = Nothing)
        Try

            mNotify.Text = Text
            If icon IsNot Nothing Then mNotify.Icon = icon

        Catch ex As Exception
            WriteToLog("UpdateSystemTryIcon->  " & ex.Message)
        End Try

    End Function
    Private Shared Sub AboutMonitor(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Shared Sub ExitMonitor(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    ''' <summary>
    ''' Each change of the bar rewrites the tray tooltip on two lines, for example "EzGuard"
    ''' followed by "Backup in Progress 42%".
    ''' </summary>
    Private Sub pgbrProgress_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pgbrProgress.ValueChanged
        Dim Status As String = String.Format("Backup in Progress {0}%", pgbrProgress.Value)
        UpdateSystemTryIcon("EzGuard" & vbCrLf & Status)
    End Sub


#End Region

End Class
