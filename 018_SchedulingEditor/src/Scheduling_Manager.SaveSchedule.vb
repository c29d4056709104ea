' Handles the scheduling grid of the editor form: it marks edited rows, saves a row back into its
' Schedule record, and fills the backup-location tree. A cell edit in the active row flags its
' "Job #" cell. A click on that flagged cell runs SaveCurrentSchedule. That method copies the grid
' cells into the Schedule, writes the job list for "Selected Files" jobs, and moves the next run
' time forward. It then rejects the save if runs clash in time or the backup location is bad, and
' otherwise persists the record. The location tree lists the accounts of one location type under
' one root node, which is held in MasterNode.
Imports System.ComponentModel
Imports System.IO
Imports System.IO.File
Imports SOLROTIA.DataType
Imports Scripting

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinGrid
Imports SOLROTIA.DataType.DataTypes

Partial Public Class Scheduling_Manager
    Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region

    ''' <summary>
    ''' Rebuilds UTreeSites so it lists only the accounts whose type equals AccountType, each under
    ''' a single root whose caption matches the type. The group box title and the edit button text
    ''' follow the result.
    ''' </summary>
    Private Sub ReLoadBackupLocations(ByVal AccountType As Enums.BackupLocations)

        ' For Not_Selected no new root is added, so MasterNode is set to Nothing.
        UTreeSites.Nodes.Clear()
        Try

            ' Each branch sets MasterNode and the group box caption together. The account loop
            ' below adds its children to whatever root is chosen here.
            Select Case AccountType
                Case Enums.BackupLocations.Not_Selected
                    MasterNode = Nothing
                    GBCCLocation.Text = "Backup Locations"
                Case Enums.BackupLocations.Local_Volume
                    MasterNode = UTreeSites.Nodes.Add("Local Devices")
                    GBCCLocation.Text = "Local Backup Locations"
                Case Enums.BackupLocations.Offsite_Account
                    MasterNode = UTreeSites.Nodes.Add("Sites")
                    GBCCLocation.Text = "Offsite Backup Locations"
            End Select

        Catch ex As Exception
            MsgBox("ReLoadBackupLocations (1)  " & ex.Message)
        End Try
        Try
            Dim accont As CCAccount

            For Each accont In Me.CCAccounts

                ' Selecting on the account's type against the parameter keeps only the accounts of
                ' the requested location type.
                Select Case accont.AccoutType

                    Case AccountType

                        Dim child As UltraTreeNode
                        child = New UltraTreeNode
                        Try
                            ' An account with no site name is still listed, labelled "Error - "
                            ' plus its SiteID, so it stays visible and selectable.
                            If accont.SiteName Is Nothing Then
                                child = MasterNode.Nodes.Add("Error - " & accont.SiteID)
                            Else
                                child = MasterNode.Nodes.Add(accont.SiteName)
                            End If
                        Catch ex As Exception
                            child = MasterNode.Nodes.Add("Error - " & accont.SiteID)
                        End Try


                        ' The node Tag holds the SiteID. This is the same kind of value that
                        ' SaveCurrentSchedule and CheckForBackupLocation match against
                        ' UTreeSites.Tag when looking up the chosen account.
                        child.Tag = accont.SiteID

                End Select
            Next


        Catch ex As Exception
            MsgBox("ReLoadBackupLocations (2)  " & ex.Message)
        End Try

        If MasterNode IsNot Nothing Then MasterNode.Expanded = True
        Try
            ' Activates and selects the first child so that a location is chosen by default. The
            ' FullPath comparison matches the first child on the first pass.
            If MasterNode IsNot Nothing AndAlso MasterNode.Nodes.Count > 0 Then
                Dim Node As UltraTreeNode
                For Each Node In MasterNode.Nodes
                    If Node.FullPath = MasterNode.Nodes(0).FullPath Then
                        Me.UTreeSites.ActiveNode = Node
                        ' DoEvents lets the tree process the activation before the node is marked
                        ' selected.
                        Application.DoEvents()
                        Try
                            Me.UTreeSites.ActiveNode.Selected = True
                            Exit For
                        Catch ex As Exception

                        End Try
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("ReLoadBackupLocations (4)  " & ex.Message)
        End Try

        Me.BtnEdit.Text = "Edit"
        ' With no root or no child nodes there is nothing to edit, so the button offers to create
        ' a location instead.
        If MasterNode Is Nothing OrElse MasterNode.Nodes.Count = 0 Then Me.BtnEdit.Text = "New Location"
    End Sub

    ''' <summary>
    ''' Finds the "Guest Volumes" node under the top-level node keyed "Selected Files" and refills
    ''' it from LoadAllPosibleGuestVolumes for the given row. It stops after the first match.
    ''' </summary>
    Private Sub RemoveCurrentBackupVolumeFromGuestVolume(ByVal tree As UltraTree, ByVal arow As UltraGridRow)
        For Each node As UltraTreeNode In tree.Nodes
            If node.Key = "Selected Files" Then
                For Each chield As UltraTreeNode In node.Nodes
                    If chield.Text = "Guest Volumes" Then
                        chield.Nodes.Clear()
                        LoadAllPosibleGuestVolumes(chield, arow)
                        chield.Expanded = True
                        Return
                    End If
                Next
            End If
        Next
    End Sub


#Region " Schedule Functions "

    ''' <summary>
    ''' Builds the next run time from Time for the three known frequencies. Any other frequency
    ''' leaves runtime at the Date default. The value is formatted as month-day, year and long time,
    ''' then parsed back, so fractional seconds are dropped: 14:30:15.750 comes back as 14:30:15.
    ''' Formatting and parsing both use the current culture.
    ''' </summary>
    Public Function CalulateNextRun(ByVal Frequency As String, ByVal Time As Date) As Date
        Dim runtime As Date
        Select Case Frequency
            Case "Hourly"
                runtime = Time
            Case "Daily"
                runtime = Time
            Case "Weekly"
                runtime = Time
        End Select
        Return CDate(String.Format(runtime.ToString("M") & runtime.ToString(", yyyy ") & runtime.ToLongTimeString))
    End Function

#End Region

    ''' <summary>
    ''' Marks the active row as having unsaved edits. Edits arriving for any other row are ignored.
    ''' </summary>
    Private Sub ugrScheduls_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugrScheduls.CellChange
        Dim thisrow As UltraGridRow
        thisrow = Me.ugrScheduls.ActiveRow
        If thisrow Is Nothing Then Return
        Dim aRow As UltraGridRow = e.Cell.Row
        aRow = e.Cell.Row
        If aRow.Index <> thisrow.Index Then Return
        Dim colKey As String
        colKey = e.Cell.Column.Key
        ' The save icon and a True Tag on the "Job #" cell are the dirty flag that
        ' ugrScheduls_ClickCell checks before saving. A successful save clears both.
        ugrScheduls.Rows(aRow.Index).Cells("Job #").Appearance.Image = My.Resources.save3
        ugrScheduls.Rows(aRow.Index).Cells("Job #").Tag = True
    End Sub


    ''' <summary>
    ''' Routes clicks in the active row: a flagged "Job #" cell saves the schedule, and a "Details"
    ''' cell shows the form stored in its Tag.
    ''' </summary>
    Private Sub ugrScheduls_ClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles ugrScheduls.ClickCell

        Dim p As Point = Me.ugrScheduls.PointToClient(Control.MousePosition)

        Dim thisrow As UltraGridRow
        thisrow = Me.ugrScheduls.ActiveRow
        If thisrow Is Nothing Then Return
        Dim aRow As UltraGridRow
        aRow = e.Cell.Row
        ' SaveCurrentSchedule paints the row LightGray while it runs, so clicks on a row that is
        ' being saved are ignored.
        If aRow.Appearance.BackColor = Color.LightGray Then Return
        If aRow.Index <> thisrow.Index Then Exit Sub

        Dim colKey As String
        colKey = e.Cell.Column.Key

        Select Case colKey
            Case "Job #"
                If e.Cell.Tag = True Then
                    If Me.SaveCurrentSchedule(aRow, True) = False Then Return
                    ' After a successful save the active row moves to the first row and back, with
                    ' DoEvents between the moves, so that aRow is activated afresh.
                    Me.ugrScheduls.ActiveRow = Me.ugrScheduls.Rows(0)
                    Application.DoEvents()
                    Me.ugrScheduls.ActiveRow = aRow
                End If

            Case "Details"

                Try
                    Dim fMsgBox As Form
                    ' The Details cell Tag is expected to hold a Form. If it holds nothing or
                    ' something else, the exception is swallowed and nothing is shown.
                    fMsgBox = e.Cell.Tag
                    fMsgBox.Show()

                Catch ex As Exception

                End Try

        End Select
    End Sub

    ''' <summary>
    ''' Copies one grid row into its Schedule record and persists it when every check passes.
    ''' Returns True when saved, and also when the user declines the save prompt. The row is grey
    ''' for the whole call and its colour is restored in Finally, including on the early Return
    ''' False.
    ''' </summary>
    Private Function SaveCurrentSchedule(ByVal row As UltraGridRow, Optional ByVal Message As Boolean = True) As Boolean
        Dim Schedule As Schedule
        ' row.Tag holds the schedule ID. After a save it is rewritten with Schedule.ID, so a newly
        ' generated ID is found on the next save.
        Schedule = GetScheduleByID(row.Tag)
        Dim ScheduleSaved As Boolean


        Dim row_index As Integer = row.Index
        ScheduleSaved = False
        Dim OrglColor As Color
        OrglColor = row.Appearance.BackColor
        row.Appearance.BackColor = Color.LightGray
        Try
        If row.Cells("Details").Value = "Should be saved" Then
            Schedule.Status = "Ready"
        End If
        If Schedule.ID Is Nothing Then
            Schedule.ID = GenerateScheduleID()
        End If
        Schedule.Type = Me.ugrScheduls.Rows(row_index).Cells("Backup Type").Value
        Schedule.Frequency = Me.ugrScheduls.Rows(row_index).Cells("Frequency").Value
        Schedule.Evnent = Me.IsThatEventSchedule(Schedule.Frequency)
        Schedule.WeekDay = Me.ugrScheduls.Rows(row_index).Cells("Days").Value
        ' The "Backup To.." text is compared with the enum member names. For the local and offsite
        ' cases, the first account whose SiteID equals UTreeSites.Tag becomes the schedule's
        ' account. If none matches, the previous account is kept.
        Select Case Me.ugrScheduls.Rows(row_index).Cells("Backup To..").Text

            Case Enums.BackupLocations.Not_Selected.ToString
                Schedule.BackupLocation = Enums.BackupLocations.Not_Selected
                Schedule.BackupVolume = CurrentConfiguration.SharedVolume

            Case Enums.BackupLocations.Local_Volume.ToString
                Schedule.BackupLocation = Enums.BackupLocations.Local_Volume
                Dim Account As CCAccount
                For Each Account In Me.CCAccounts
                    If Account.SiteID = Me.UTreeSites.Tag Then
                        Schedule.FTPAccount = Account
                        Exit For
                    End If
                Next

            Case Enums.BackupLocations.Offsite_Account.ToString
                Schedule.BackupLocation = Enums.BackupLocations.Offsite_Account
                Dim Account As CCAccount
                For Each Account In Me.CCAccounts
                    If Account.SiteID = Me.UTreeSites.Tag Then
                        Schedule.FTPAccount = Account
                        Exit For
                    End If
                Next

        End Select
        Schedule.Notes = Me.TbScheduleDescription.Text
        Schedule.Index = row_index

        ' The drive serial number is read only when a volume is set. If the lookup fails, the old
        ' serial is left unchanged.
        If Schedule.BackupVolume <> "" Then
            Try
                Schedule.BackupVolumeSerialNember = Fsys.GetDrive(Schedule.BackupVolume).SerialNumber
            Catch ex As Exception

            End Try
        End If


        ' The checks are tried in order and the first one that applies decides the outcome.
        ' Answering No returns True without persisting anything. A "Selected Files" job must have
        ' a task list name that differs from NewTaskListName. The job list must also be written
        ' and must be non-empty.
        If Message AndAlso MsgBox("Would you like to Save the Schedule # " & (row_index + 1), MsgBoxStyle.YesNo, "Scheduling Editor") = MsgBoxResult.No Then
            ScheduleSaved = True
        ElseIf Schedule.Type = "Selected Files" AndAlso Me.TBJobListName.Text = NewTaskListName Then
            MsgBox("Please enter Task list name")
            ScheduleSaved = False
        ElseIf SaveAllSelectedFilesIfNeeded(row, Schedule) = False Then
            ScheduleSaved = False
        Else

            Me.ugrScheduls.Rows(row_index).Cells("Details").Appearance.FontData.Bold = DefaultableBoolean.False
            Me.ugrScheduls.Rows(row_index).Cells("Details").Appearance.ForeColor = Color.Black
            ' The Details cell shows "Ready" from this point even if a later conflict or location
            ' check rejects the save.
            Me.ugrScheduls.Rows(row_index).Cells("Details").Value = "Ready"
            ' Any error while reading or adjusting the Next Run cell is reported and the schedule
            ' is not saved.
            Try

                ' Event-triggered schedules keep their current NextRun, and the grid value is used
                ' only for timed ones. A past Daily run moves forward one day, once: a run 1 hour
                ' ago becomes 23 hours ahead. A run 2 days ago stays in the past and is then
                ' pulled up by the five-minute rule below. Any other frequency restarts from Now.
                If Schedule.Evnent = False Then
                    Schedule.NextRun = Me.ugrScheduls.Rows(row_index).Cells("Next Run").Value
                    If Schedule.NextRun < Now Then


                        Select Case Schedule.Frequency
                            Case "Daily"
                                Schedule.NextRun = Schedule.NextRun.AddDays(1)

                            Case Else
                                Schedule.NextRun = Now
                        End Select

                    End If
                End If
                Select Case Me.ugrScheduls.Rows(row_index).Cells("Frequency").Value

                    Case "Hourly"

                        ' The interval comes from the "Days" cell text through GetNextHour. For
                        ' example, with "Every 3 Hours" and NextRun reset to Now at 10:00, the gap
                        ' is 0, so the next run becomes 13:00.
                        Schedule.Hours = Me.GetNextHour(ugrScheduls.Rows(row_index).Cells("Days").Value)
                        Dim ts As TimeSpan
                        ts = Schedule.NextRun - Now
                        ' TotalHours is the whole gap. Any negative gap is also below 1, so the
                        ' interval is added whenever the next run is less than an hour ahead.
                        If ts.TotalHours < 1 Then
                            Schedule.NextRun = Schedule.NextRun.AddHours(Schedule.Hours)

                        End If
                        Me.ugrScheduls.Rows(row_index).Cells("Next Run").Value = Schedule.NextRun


                    Case "Daily"
                        ' Daily and weekly runs are placed at least five minutes in the future,
                        ' and the grid is updated to show the adjusted time.
                        If Schedule.NextRun < (Now.AddMinutes(5)) Then
                            Schedule.NextRun = Now.AddMinutes(5)
                            Me.ugrScheduls.Rows(row_index).Cells("Next Run").Value = Schedule.NextRun


                        End If

                    Case "Weekly"
                        If Schedule.NextRun < (Now.AddMinutes(5)) Then
                            Schedule.NextRun = Now.AddMinutes(5)
                            Me.ugrScheduls.Rows(row_index).Cells("Next Run").Value = Schedule.NextRun
                        End If
                End Select


            Catch ex As Exception
                MsgBox("SaveCurrentSchedule  " & ex.Message)
                Return False
            End Try

            ' Only schedules of the same type are checked against each other, so a "New/Modified
            ' Files" run may fall within an hour of an "Image Backup" run. CheckForBackupLocation
            ' returns True when the location is unusable.
            If CheckForScheduleConflicts(Schedule, "New/Modified Files") Then
                ScheduleSaved = False
            ElseIf CheckForScheduleConflicts(Schedule, "Image Backup") Then
                ScheduleSaved = False
            ElseIf CheckForBackupLocation(row) Then
                ScheduleSaved = False
            Else
                ' Time is copied from the final NextRun before the record is marked valid and
                ' enabled and passed to SaveSchedulesRecords.
                Schedule.Time = Schedule.NextRun

                Schedule.Valid = True
                Schedule.IsEnabled = True
                Me.SaveSchedulesRecords(Schedule, True, False)
                row.Tag = Schedule.ID
                ' Reloads the task list files and selects the entry for this schedule's job list,
                ' so the list reflects a job list that may have just been written.
                Me.GetTaskListFiles()
                Me.TaskFilesList.SelectedIndex = Me.GetTaskListFile(Schedule.JobList)
                Me.ugrScheduls.Rows(row_index).Cells("Details").Value = "Ready"
                Me.ugrScheduls.Rows(row_index).Cells("Job #").Appearance.Image = Nothing
                Me.ugrScheduls.Rows(row_index).Cells("Job #").Tag = False
                Me.ugrScheduls.Focus()
                ScheduleSaved = True
            End If
        End If

        Finally
        row.Appearance.BackColor = OrglColor
        End Try
        Return ScheduleSaved
    End Function

    ''' <summary>
    ''' Reports whether a timed "New/Modified Files" schedule runs too close to any other schedule
    ''' of that type in GlobalModule.Schedules. It returns False for other types and for event
    ''' schedules.
    ''' </summary>
    Private Function CheckForNewModifiedConflicts(ByVal Schedule As Schedule) As Boolean
        Dim conflict As Boolean = False
        Dim i As Integer = 1
        Select Case Schedule.Type
            Case "New/Modified Files"
                If Schedule.Evnent = False Then
                    Dim schedul As Schedule
                    For Each schedul In GlobalModule.Schedules
                        If schedul.Type = "New/Modified Files" Then
                            If Schedule.ID <> schedul.ID Then

                                Dim TimeApart As TimeSpan
                                If Schedule.NextRun < schedul.NextRun Then
                                    TimeApart = schedul.NextRun - Schedule.NextRun
                                Else
                                    TimeApart = Schedule.NextRun - schedul.NextRun
                                End If

                                If TimeApart.Hours < 1 Then


                                    ' i is the 1-based position of the other schedule in
                                    ' GlobalModule.Schedules. Schedule.Index + 1.0 is the 1-based
                                    ' grid row of the schedule being saved.
                                    Dim msg As String = String.Format("Schedule Number {0} time should be at least 1 hour later than Schedule Number {1}.", Schedule.Index + 1.0, i)
                                    MsgBox(msg)
                                    conflict = True
                                    Exit For

                                End If
                            End If
                        End If

                        ' i advances for every entry, including skipped ones and the schedule
                        ' itself, so it stays equal to the list position.
                        i += 1
                    Next
                End If
            Case Else
                Return False
        End Select

        Return conflict
    End Function

    ''' <summary>
    ''' Reports True and shows a message when a timed schedule of type BackupType runs within an
    ''' hour of another schedule of the same type. Only the first clash found is reported. Schedules
    ''' of other types and event schedules always pass.
    ''' </summary>
    Private Function CheckForScheduleConflicts(ByVal Schedule As Schedule, ByVal BackupType As String) As Boolean
        Dim conflict As Boolean = False
        Dim i As Integer = 1
        Select Case Schedule.Type
            Case BackupType
                If Schedule.Evnent = False Then
                    Dim schedul As Schedule
                    For Each schedul In GlobalModule.Schedules
                        ' The schedule is skipped when compared with itself by ID, so re-saving an
                        ' existing schedule does not clash with its own stored copy.
                        If Schedule.ID <> schedul.ID Then
                            If schedul.Type = BackupType Then
                                Dim TimeApart As TimeSpan
                                ' The earlier time is subtracted from the later one, so TimeApart
                                ' is never negative.
                                If Schedule.NextRun < schedul.NextRun Then
                                    TimeApart = schedul.NextRun - Schedule.NextRun
                                Else
                                    TimeApart = Schedule.NextRun - schedul.NextRun

                                End If

                                ' TotalHours is the whole gap, so two runs 40 minutes apart
                                ' conflict, while runs 24 h 20 min apart do not. Runs exactly
                                ' one hour apart pass.
                                If TimeApart.TotalHours < 1 Then


                                    Dim msg As String = String.Format("Schedule Number {0} run time should be at least 1 hour later than Schedule Number {1}.", Schedule.Index + 1.0, i)
                                    MsgBox(msg)
                                    conflict = True
                                    Exit For

                                End If
                            End If
                        End If

                        i += 1
                    Next
                End If
            Case Else
                Return False
        End Select

        Return conflict
    End Function


    ''' <summary>
    ''' Returns True when the chosen backup location cannot be used, which blocks the save. It
    ''' checks only when AlllowCarbonCopy is on and the row is a "Selected Files" job with a
    ''' location type chosen.
    ''' </summary>
    Private Function CheckForBackupLocation(ByVal row As Infragistics.Win.UltraWinGrid.UltraGridRow) As Boolean
        If AlllowCarbonCopy = False Then Return False

        If row.Cells("Backup Type").Text = "Selected Files" Then
            If row.Cells("Backup To..").Text <> Enums.BackupLocations.Not_Selected.ToString Then
                ' An empty UTreeSites.Tag means no site is chosen, so the user is told to pick one
                ' of the selected type.
                If Me.UTreeSites.Tag = "" Then
                    Select Case row.Cells("Backup To..").Text

                        Case Enums.BackupLocations.Local_Volume.ToString
                            REM Select a local volume backup location
                            EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Please select a local volume backup location", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "EzBackup", Nothing)
                            Return True

                        Case Enums.BackupLocations.Offsite_Account.ToString
                            REM Select a offsite backup location
                            EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Please select an offsite backup location", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "EzBackup", Nothing)
                            Return True

                    End Select
                End If

                Select Case row.Cells("Backup To..").Text

                    ' A local location is usable only if the drive of the matching account reports
                    ' ready. An exception from GetDrive is treated the same as not ready. If no
                    ' account matches the Tag, the method falls through to False.
                    Case Enums.BackupLocations.Local_Volume.ToString
                        Dim Account As CCAccount
                        For Each Account In Me.CCAccounts
                            If Account.SiteID = Me.UTreeSites.Tag Then
                                Try
                                    If Me.Fsys.GetDrive(Account.Volume).IsReady Then
                                        Return False
                                    Else
                                        REM  The Backup volume is invalid, or may not be ready
                                        EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("The Backup Volume is invalid or may not be ready", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "EzBackup", Nothing)
                                        Return True
                                    End If
                                Catch ex As Exception
                                    REM The Backup volume is invalid, or may not be ready
                                    EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("The Backup Volume is invalid or may not be ready", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "EzBackup", Nothing)
                                    Return True
                                End Try
                            End If
                        Next

                    Case Enums.BackupLocations.Offsite_Account.ToString
                        Dim Account As CCAccount
                        For Each Account In Me.CCAccounts
                            If Account.SiteID = Me.UTreeSites.Tag Then
                                ' Offsite accounts are checked by a live connection attempt with
                                ' the account's site, user name and password. VerifyConnection
                                ' reports the outcome through packet.ValidConnection.
                                Dim packet As FTPPacket
                                packet = New FTPPacket
                                packet.Site = Account.SiteIP
                                packet.UserName = Account.UserName
                                packet.Password = Account.Password
                                packet.FtpConnection = New EnterpriseDT.Net.Ftp.FTPConnection
                                SOLROTIA.DataType.GlobalFunctions.VerifyConnection(packet)
                                If packet.ValidConnection Then
                                    Return False
                                Else
                                    EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Invalid Offsite account", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "EzBackup", Nothing)
                                    Return True
                                End If
                            End If
                        Next

                End Select

            End If
        End If

        Return False

    End Function

    ''' <summary>
    ''' Converts the hourly choice text into a number of hours. Unrecognised text gives 1.
    ''' </summary>
    Private Function GetNextHour(ByVal Hours As String) As Integer
        Select Case Hours
            Case "Every 1 Hour"
                Return 1
            Case "Every 3 Hours"
                Return 3
            Case "Every 6 Hours"
                Return 6
            Case "Every 12 Hours"
                Return 12
        End Select
        Return 1
    End Function

    ''' <summary>
    ''' These three trigger names mark a schedule as event-driven. Event schedules skip the next-run
    ''' adjustment and the time-conflict checks.
    ''' </summary>
    Private Function IsThatEventSchedule(ByVal Frequency As String) As Boolean
        Select Case Frequency
            Case "System Shutdown", "EzTouch Button Pressed", "Backup Drive Connection(USB)"
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' For "Selected Files" jobs, writes the file tree stored in the row's "Backup Type" cell Tag
    ''' to the job list path named by TBJobListName. It returns False when the written file has no
    ''' lines. Other job types pass without writing anything.
    ''' </summary>
    Private Function SaveAllSelectedFilesIfNeeded(ByVal arow As UltraGridRow, ByRef Schedule As Schedule) As Boolean

        Dim tree As UltraTree = arow.Cells("Backup Type").Tag
        If Schedule.Type = "Selected Files" Then
            ' The path is appPath plus "JobLists\", the task list name, and the ".ezbjoblist"
            ' extension. Both the binary tree save and GenerateJobListFile target this same path.
            Dim JobListPath As String = appPath & "JobLists\" & TBJobListName.Text & ".ezbjoblist"
            tree.SaveAsBinary(JobListPath)
            GenerateJobListFile(tree, JobListPath)
            ' JobList is set before the empty-file check, so the ByRef Schedule carries the path
            ' even when False is returned.
            Schedule.JobList = JobListPath

            Dim Joblistfile() As String
            Joblistfile = System.IO.File.ReadAllLines(JobListPath)
            If Joblistfile.Length = 0 Then
                MsgBox("No Files where selected")
                Return False
            End If
        End If
        Return True
    End Function

End Class
