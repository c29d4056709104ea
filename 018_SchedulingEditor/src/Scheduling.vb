Imports System.IO
Imports SOLROTIA.DataType.Enums
Imports SOLROTIA.DataType.DataTypes

Module ScheduleTypes


    Public Const DriveMountedEvent As String = "d"
    Public Const ButtonPressedEvent As String = "b"
    Public Const SystemShutdownEvent = "System ShutDown Request"
    Public Const ShutdownOnIdleAction As String = "ezb_shutdown"


    Public Structure EzBackup_Schedule
        Friend Const Num_Elements As Integer = 14   'Number of elements in the schedule
        Public IsValidData As Boolean
        Public IsEnabled As Boolean
        Public Type As ScheduleBackupType
        Public Frequency As ScheduleFrequency
        Public RunTime As Date
        Public Days As ScheduleDays
        Public Events As DetectEvents
        Public JobList As String
        Public NextRun As Date
        Public LastRun As Date
        Public Status As ScheduleStatus
        Public UserDescription As String
        Public SelectedEmailConfiguration As Integer
        Public SelectedFTPConfiguration As Integer
        Public Overrides Function ToString() As String
            Return (Schedule2String(Me))
        End Function
    End Structure
    Public Enum ScheduleBackupType
        NewModifiedFiles ' Data Files and User Settings
        SelectedFiles ' Selected files
        ImageCopy
        AllFiles ' Most files, Entire C: drive except OS
        OffsiteEmail
        ImageSnapshot ' New Image Backup
        offsiteFTP
    End Enum

    Public Enum ScheduleFrequency
        Daily
        Weekly
        Monthly
        OnEvent
        OneTime
        Hourly
    End Enum

    <Flags()> Public Enum ScheduleDays
        Monday = 1
        Tuesday = 2
        Wednesday = 4
        Thursday = 8
        Friday = 16
        Saturday = 32
        Sunday = 64
    End Enum

    <Flags()> Public Enum DetectEvents
        NoEvent = 0
        DriveMounted = &H1
        ButtonPressed = &H2
        SystemShutdown = &H4
    End Enum

    Public Enum ScheduleStatus
        Ready
        Running
        Success
        Failed
        Canceled
        Disabled
        Missed
    End Enum
    ''' <summary>
    ''' Convert a schedule to a string seperated with tabs.
    ''' </summary>
    Private Function Schedule2String(ByVal sched As EzBackup_Schedule) As String
        Dim schedStr As String
        For i As Integer = 0 To EzBackup_Schedule.Num_Elements - 1
            If (i <> 0) Then
                schedStr &= ControlChars.Tab
            End If
            Select Case i
                Case 0
                    If Not sched.IsValidData Then
                        Return String.Empty
                    End If
                    schedStr &= sched.IsValidData.ToString
                Case 1
                    schedStr &= sched.IsEnabled.ToString
                Case 2
                    schedStr &= sched.Type.ToString("g")
                Case 3
                    schedStr &= sched.Frequency.ToString("g")
                Case 4
                    schedStr &= sched.RunTime.ToString
                Case 5
                    schedStr &= sched.Days.ToString("g")
                Case 6
                    schedStr &= sched.Events.ToString("g")
                Case 7
                    schedStr &= sched.JobList
                Case 8
                    schedStr &= sched.NextRun.ToString
                Case 9
                    schedStr &= sched.LastRun.ToString
                Case 10
                    schedStr &= sched.Status.ToString("g")
                Case 11
                    schedStr &= sched.UserDescription
                Case 12
                    schedStr &= sched.SelectedEmailConfiguration
            End Select
        Next
        Return schedStr
    End Function

    Public ReadOnly Property DefaultFileCopySchedule() As EzBackup_Schedule
        Get
            'default schedule for copying mailing files.
            Dim sched As EzBackup_Schedule

            sched.IsValidData = True
            sched.IsEnabled = True
            sched.Type = ScheduleBackupType.NewModifiedFiles
            sched.Frequency = ScheduleFrequency.Daily
            sched.RunTime = Today.AddHours(16)
            sched.NextRun = sched.RunTime
            If sched.RunTime < Now Then
                sched.NextRun = sched.RunTime.AddDays(1)
            End If
            sched.Status = ScheduleStatus.Ready
            sched.UserDescription = "File Backup"
            sched.SelectedEmailConfiguration = -1
            Return sched
        End Get
    End Property

    Public ReadOnly Property DefaultEventSchedule() As EzBackup_Schedule
        Get
            'default schedule for acpII/Push Button event
            Dim sched As EzBackup_Schedule

            sched.IsValidData = True
            sched.IsEnabled = True
            sched.Type = ScheduleBackupType.NewModifiedFiles
            sched.Frequency = ScheduleFrequency.OnEvent
            sched.Events = DetectEvents.ButtonPressed
            sched.RunTime = Today '"00:00 am"
            sched.Status = ScheduleStatus.Ready
            sched.UserDescription = "File Backup"
            sched.SelectedEmailConfiguration = -1
            Return sched
        End Get
    End Property

    Public ReadOnly Property DefaultSnapshotSchedule() As EzBackup_Schedule
        Get
            'default schedule for next image snapshot, set for every maunal acpII run
            Dim sched As EzBackup_Schedule

            sched.IsValidData = True
            sched.IsEnabled = True
            sched.Type = ScheduleBackupType.ImageSnapshot
            sched.Frequency = ScheduleFrequency.Hourly
            sched.RunTime = Now()
            sched.Status = ScheduleStatus.Ready
            sched.UserDescription = "Image Backup"
            sched.SelectedEmailConfiguration = -1
            Return sched
        End Get
    End Property

    Public ReadOnly Property DefaultSchedule() As EzBackup_Schedule()
        Get
            'default schedules
            Dim sched(2) As EzBackup_Schedule
            '0-will be current day, it is only used to hold the user selected schedule.
            '1-default schedule for copying mailing files.
            '2-default schedule for acpII/Push Button event
            sched(1) = DefaultFileCopySchedule
            sched(2) = DefaultEventSchedule
            Return sched
        End Get
    End Property
End Module
Module Scheduling


    'Variables for schedules
    Public m_SchedulesFile As String 'File name which stores schedule information.
    Const SchedulesFile As String = "EzBackupSchedules1.txt"

    Const MAX_NUM_SCHEDULES As Integer = 8
    Public ScheduleList(MAX_NUM_SCHEDULES) As EzBackup_Schedule   'List of scheduled files
    Private Scheduling_Manager As New Scheduling_Manager
    Public m_ScheduleSelected As Integer
    Public m_GoToSchedule As Boolean
    Public m_ScheduleBackupType As ScheduleBackupType
    Public m_ScheduleFreq As ScheduleFrequency
    Public m_ScheduleDays As ScheduleDays
    Public m_DetectEvents As DetectEvents
    Public m_ScheduleRunTime As Date
    Public m_LoadedSchedule As String
    Public m_ScheduleAction As ScheduleAction
    Public m_SetUpDefaultSchedule As Boolean

    Const SET_UP_DEFAULT_SCHEDULE As String = "SetUpDefaultSchedule"
    Public Const DEFAULT_SCHEDULE As Integer = 1

    Public Enum ScheduleAction
        acpCreateNew
        acpViewExisting
        acpViewDefault
    End Enum
    Public Sub SetDefualtSchedules()
        Dim newSched As New Schedule

        Schedules.Clear()
        If Not System.IO.File.Exists(appPath & "EzBackupScheulesList.dat") Then
            newSched = New Schedule
            newSched.Evnent = False
            newSched.IsEnabled = True
            newSched.Valid = True
            newSched.Save = False
            newSched.Type = "New/Modified Files"
            newSched.Frequency = "Daily"
            newSched.Time = Today.AddHours(16)
            newSched.CC = False
            newSched.FTPAccount = Nothing
            newSched.Status = "Ready"
            newSched.WeekDay = "Every Day"
            newSched.NextRun = Today.AddHours(16) 'run in fute
            If newSched.NextRun < Now Then  'run next day
                newSched.NextRun = newSched.NextRun.AddDays(1)
                newSched.Time = newSched.Time.AddDays(1)
            End If
            newSched.LastRun = Nothing
            newSched.JobList = ""
            newSched.Index = 1 'store default if no error
            newSched.ID = Scheduling_Manager.GenerateScheduleID
            newSched.Notes = "Default Schedule setup by EzBackup"
            Schedules.Add(newSched)

            newSched = New Schedule
            newSched.Evnent = True
            newSched.IsEnabled = True
            newSched.Valid = True
            newSched.Save = False
            newSched.Type = "New/Modified Files"
            newSched.Frequency = "EzTouch Button Pressed"
            newSched.CC = False
            newSched.FTPAccount = Nothing
            newSched.Status = "Ready"
            newSched.NextRun = Nothing
            newSched.LastRun = Nothing
            newSched.Index = 2 'store default if no error
            newSched.ID = Scheduling_Manager.GenerateScheduleID
            newSched.Notes = "Default Schedule setup by EzBackup"
            Schedules.Add(newSched)

            Scheduling_Manager.UpdateScheduleList()
        End If
    End Sub
    Public Sub InitializeSchedules()
        Scheduling_Manager.LoadAllScheduls()
    End Sub
    Public Sub ReadSchedules(ByVal File As String)
        Dim stream As FileStream
        Dim reader As StreamReader
        Dim s As String
        Dim i As Integer


        Try
            stream = New FileStream(File, FileMode.Open, FileAccess.Read, FileShare.Read)
            reader = New StreamReader(stream)


            'First schedule is always reserved for the current edit schedule 
            'or to add a new schedule. The second schedule in list is the defualt schedule for email.
            'read schedules from file
            For i = 1 To ScheduleList.Length - 1
                s = reader.ReadLine()
                If s Is Nothing Then
                    Exit For
                End If
                ParseSchedule(i, s)
            Next
            reader.Close()
        Catch ex As Exception
            EzbMsgBox("Error reading schedule file: " & ex.Message, MessageBoxButtons.OK, Nothing)
        End Try
    End Sub
    Private Sub ParseSchedule(ByVal i As Integer, ByVal schedLine As String)
        Dim columns() As String
        Dim col As Integer
        Dim ColString As String

        'Check for valid schedule data
        columns = schedLine.Split(New Char() {ControlChars.Tab, ControlChars.Cr})
        If columns.Length <> EzBackup_Schedule.Num_Elements Then
            ScheduleList(i).IsValidData = False
            Exit Sub
        End If

        With ScheduleList(i)
            For col = 0 To EzBackup_Schedule.Num_Elements - 1
                ColString = Trim(columns(col))

                Select Case col
                    'IsValidData
                    Case 0
                        'If the first element on the schedule line is a null string then
                        'throw out the whole schedule line.
                        If ColString = String.Empty Then
                            .IsValidData = False
                            Exit Sub
                        Else
                            .IsValidData = Boolean.Parse(ColString)
                        End If

                        'IsEnabled - if null string then schedule line is disabled.
                    Case 1
                        If ColString = String.Empty Then
                            .IsEnabled = False
                        Else
                            .IsEnabled = Boolean.Parse(ColString)
                        End If

                        'Type
                    Case 2
                        If ColString = String.Empty Then
                            .Type = ScheduleBackupType.NewModifiedFiles
                        Else
                            .Type = CType([Enum].Parse(GetType(ScheduleBackupType), ColString), ScheduleBackupType)
                        End If

                        'Frequency
                    Case 3
                        If ColString = String.Empty Then
                            .Frequency = ScheduleFrequency.OneTime
                        Else
                            .Frequency = CType([Enum].Parse(GetType(ScheduleFrequency), ColString), ScheduleFrequency)
                        End If

                        'RunTime
                    Case 4
                        If ColString = String.Empty Then
                            .RunTime = Date.MinValue
                        Else
                            .RunTime = Date.Parse(ColString)
                        End If

                        'Days
                    Case 5
                        If ColString = String.Empty Then
                            .Days = ScheduleDays.Monday
                        Else
                            .Days = CType([Enum].Parse(GetType(ScheduleDays), ColString), ScheduleDays)
                        End If

                        'Events
                    Case 6
                        If ColString = String.Empty Then
                            .Events = DetectEvents.ButtonPressed
                        Else
                            .Events = CType([Enum].Parse(GetType(DetectEvents), ColString), DetectEvents)
                        End If

                        'JobList
                    Case 7
                        If ColString = String.Empty Then
                            .JobList = ""
                        Else
                            .JobList = ColString
                        End If

                        'NextRun
                    Case 8
                        If ColString = String.Empty Then
                            .NextRun = Date.MinValue
                        Else
                            .NextRun = Date.Parse(ColString)
                        End If

                        'LastRun
                    Case 9
                        If ColString = String.Empty Then
                            .LastRun = Date.MinValue
                        Else
                            .LastRun = Date.Parse(ColString)
                        End If

                        'Status
                    Case 10
                        If ColString = String.Empty Then
                            .Status = ScheduleStatus.Ready
                        Else
                            .Status = CType([Enum].Parse(GetType(ScheduleStatus), ColString), ScheduleStatus)
                        End If

                        'UserDescription
                    Case 11
                        If ColString = String.Empty Then
                            .UserDescription = "File Backup"
                        Else
                            .UserDescription = ColString
                        End If

                        'SelectedEmailConfiguration
                    Case 12
                        If ColString = String.Empty Then
                            .SelectedEmailConfiguration = -1
                        Else
                            .SelectedEmailConfiguration = Convert.ToInt32(ColString)
                        End If
                End Select
            Next
        End With
    End Sub

    Public Function NextRunTime(ByVal Schedule As Schedule, ByVal timeStamp As Date) As Date
        If Schedule.Time = Nothing Then
            Return Nothing
        End If

        Dim timeOfDay As TimeSpan
        Dim currentTime As Date
        Dim nextTime As Date

        If timeStamp <> Nothing Then
            currentTime = timeStamp
        Else
            currentTime = Now
        End If

        timeOfDay = Schedule.Time.TimeOfDay
        nextTime = currentTime.Date.Add(timeOfDay)

        Select Case Schedule.Frequency
            Case "Hourly"
                Return nextTime.AddHours(1)

            Case "Daily"
                If nextTime >= currentTime Then
                    Return nextTime
                Else
                    Return nextTime.AddDays(1)
                End If

            Case "Weekly"
                Return nextTime.AddDays(7)
        End Select
    End Function

    Private Sub SetUpDefaultSchedule()
        If (SetUpDefaultScheduleFile() = ReturnCodes.Success) Then
        End If
    End Sub
    Private Function SetUpDefaultScheduleFile() As ReturnCodes
    End Function

    Public Function CheckForPushButtonEventSchedule() As SOLROTIA.DataType.DataTypes.Schedule
        Return CheckForEventSchedule(DetectEvents.ButtonPressed)
    End Function
    Public Function CheckForEventSchedule(ByVal detectEvent As DetectEvents) As SOLROTIA.DataType.DataTypes.Schedule
        Dim jobType As String
        Dim notFound As New Schedule

        Select Case detectEvent
            Case DetectEvents.SystemShutdown
                jobType = "System Shutdown"
            Case DetectEvents.ButtonPressed
                jobType = "EzTouch Button Pressed"
            Case DetectEvents.DriveMounted
                jobType = "Backup Drive Connection(USB)"
        End Select

        For Each sched As Schedule In Schedules
            If sched.Valid AndAlso sched.IsEnabled AndAlso sched.Frequency = jobType Then
                Return sched
            End If
        Next

        notFound.ID = Nothing
        Return notFound
    End Function

    Private Sub AdjustNextRunScheule(ByVal Schedule As Integer)
        With ScheduleList(Schedule)
            Select Case .Frequency
                Case ScheduleFrequency.Daily
                    .NextRun = .NextRun.AddDays(1)
                Case ScheduleFrequency.Weekly
                    .NextRun = .NextRun.AddDays(7)
                Case ScheduleFrequency.Monthly
                    .NextRun = .NextRun.AddMonths(1)
            End Select
        End With
    End Sub

End Module
