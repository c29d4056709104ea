' Manages drive-rotation schedules for a swappable backup drive: entries live in
' RotationDrivesList, are shown and edited in the ugrRotationDrives grid, and are persisted
' through DiskDrive.SaveDriveRotationList. A new drive is accepted only after a capacity check
' against the configured backup mode and a model/serial duplicate check. Weekly and monthly
' entries are checked for reminders closer than two hours apart. Each valid entry becomes a
' five-minute reminder appointment on UltraCalendarRotation whose Tag carries the rotation back to
' the reminder handler. Unsaved edits are tracked by the grid's "#" cell Tag per row and counted
' in SaveRotationListButton.Tag; a timer and a background worker handle drive monitoring and port
' cycling.
Imports SOLROTIA.DataType
Imports AutoPlay
Imports SOLROTIA.DataType.Enums
Imports SOLROTIA.DataType.GlobalModeul
Imports EzUtilities
Imports GlobalUtilities
Imports EzMsgBox
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.UltraWinGrid

Partial Public Class EzBackupSwap
    Inherits System.Windows.Forms.Form

#Region "Swap Rotator"


    ''' <summary>
    ''' The menu item's Tag carries the grid row, whose Index selects the entry in
    ''' RotationDrivesList. The drive being added comes from ugrRotationDrives.Tag.
    ''' </summary>
    Private Sub AddRotation_Click(ByVal sender As Object, ByVal e As System.EventArgs)


        Dim MnuItem As ToolStripItem = sender
        Dim Ugrow As UltraGridRow = MnuItem.Tag

        Dim drive As DiskDrive = ugrRotationDrives.Tag
        Dim Rotation As DataTypes.DayDriveRotation = RotationDrivesList.Item(Ugrow.Index)

        If IsCurrentRotationSettingValid(drive) = True Then

            ' Model and serial are taken from the drive's device information, so the duplicate
            ' check in IsCurrentRotationSettingValid can later match on exactly these two values.
            Rotation.ModelNumber = drive.DD4DeviceInformation.DriveModelNumber
            Rotation.SerialNumber = drive.DD4DeviceInformation.DriveSerialNimber
            Rotation.IsValid = True
            Rotation.Modified = True
            ' The ID is the current tick count as text; GetRotationByID, UpdateDriveRotationList
            ' and the notes check all find entries by this value.
            Rotation.ID = (Now.Ticks).ToString
            Rotation.Notes = ""
            ' The placeholder text is not kept as notes, so an untouched notes box stores an empty
            ' string.
            If TBRottionNotes.Text <> "Type here your notes" Then
                Rotation.Notes = TBRottionNotes.Text
            End If

            ' Assigning the entry back at the row's index makes the list hold the edited values
            ' however Item returned them.
            RotationDrivesList.Item(Ugrow.Index) = Rotation
            PostRotationList(RotationDrivesList)
            ' Next and Cancel become usable only once a drive has passed validation and been
            ' written into the list.
            btnDiskManagerNext.Enabled = True
            btnDiskManagerCancle.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the drive is large enough and no duplicate of its model and serial
    ''' is found. Every False path has already shown a dialog.
    ''' </summary>
    Private Function IsCurrentRotationSettingValid(ByVal drive As DiskDrive) As Boolean

        ' Check new rotation drive capacity
        If Not IsRotationDriveCapacityIsSufficent(drive) Then
            ' Modes without a case here, such as SmartIncremental, show no explanation;
            ' SmartIncremental never reaches this point because the capacity check always passes
            ' it.
            Select Case CurrentEzBackupInfo_A.BackupMode

                Case GlobalModeul.BackupModes.ImageBackup

                    frmEzbMsgBox.ShowEzbMsgBox( _
                    String.Format("Your EzBackup configuration set for Image Backup mode.{0} The new rotation drive capacity should be at equal to or larger then your source drive", ControlChars.NewLine), _
                    frmEzbMsgBox.EzbMsgBoxButtons.OK, "Rotation Editor", Me)

                Case GlobalModeul.BackupModes.Incremental

                    frmEzbMsgBox.ShowEzbMsgBox( _
                                       String.Format("Your EzBackup configuration set for Incremental mode.{0} The new rotation drive capacity should be at least 15% larger then your source drive", ControlChars.NewLine), _
                                       frmEzbMsgBox.EzbMsgBoxButtons.OK, "Rotation Editor", Me)

                Case GlobalModeul.BackupModes.Mirroring

                    frmEzbMsgBox.ShowEzbMsgBox( _
                                       String.Format("Your EzBackup configuration set for mirroring mode.{0} The new rotation drive capacity should be at equal to or larger then your source drive", ControlChars.NewLine), _
                                       frmEzbMsgBox.EzbMsgBoxButtons.OK, "Rotation Editor", Me)

            End Select

            Dim res As DialogResult = frmEzbMsgBox.ShowEzbMsgBox("Would you like to load another drive?", frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Drive Rotation", Me)

            ' The drive is too small, so either answer abandons its add; any answer other than Yes
            ' also returns to the setup panel.
            If res <> Windows.Forms.DialogResult.Yes Then
                PanelRotationSetup.BringToFront()
            End If
            Return False

        End If

        ' A drive is a duplicate only when both model number and serial number match the same
        ' existing entry.
        For Each item In RotationDrivesList

            ' Check the new rotation drive doesn't match any of the rotation drives 
            Dim devInfo As DataTypes.DD4Device = drive.DD4DeviceInformation
            If devInfo.DriveModelNumber = item.ModelNumber Then
                If drive.DD4DeviceInformation.DriveSerialNimber = item.SerialNumber Then

                    Dim res As DialogResult = _
                    frmEzbMsgBox.ShowEzbMsgBox(String.Format("Current Drive has been designated for {0}{1}Would you like to reload another drive?", item.WeekDay, ControlChars.NewLine), frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Drive rotation", Me)

                    ' Only Yes and No are handled; any other result falls through and the loop
                    ' goes on to the next entry, so the function can still return True.
                    Select Case res
                        Case Windows.Forms.DialogResult.No

                            ' On No the drive goes to AddNewRotaionDoNotVerify and False is still
                            ' returned, so AddRotation_Click does not write the entry itself.
                            AddNewRotaionDoNotVerify(drive)
                            Return False
                        Case Windows.Forms.DialogResult.Yes

                            ' The Tag must be set before SetRotateDrivesInfo, which picks its
                            ' prompt and button layout from this value.
                            PanelRotateDrives.Tag = "ReLoad"
                            SetRotateDrivesInfo()
                            PanelRotateDrives.BringToFront()
                            Return False
                    End Select

                End If
            End If

        Next

        Return True

    End Function

    ''' <summary>
    ''' Required space depends on the backup mode. Image and Mirroring need at least the source
    ''' capacity; Incremental needs the source plus MIN_PERCENT_FREE_SPACE_FOR_INCREMENTAL_BACKUP
    ''' percent of it; SmartIncremental always passes; any other mode fails. Example: a 1,000,000 MB
    ''' source with a percent of 15 needs 1,150,000 MB for Incremental.
    ''' </summary>
    Private Function IsRotationDriveCapacityIsSufficent(ByVal drive As DiskDrive) As Boolean

        Dim RequiredCapacity As Long
        Dim source As DiskDrive = CurrentEzBackupInfo_A.SourceDrive
        ' The multiplication and division by 100 give a Double that is rounded to the nearest Long
        ' when stored, e.g. 1001 MB at 15 percent gives 150.15, stored as 150.
        Dim IncrementalCapacity As Long = source.Capacity_MB * MIN_PERCENT_FREE_SPACE_FOR_INCREMENTAL_BACKUP / 100
        Dim MirroringCapacity As Long = source.Capacity_MB * 1 / 100

        RequiredCapacity = source.Capacity_MB

        Select Case CurrentEzBackupInfo_A.BackupMode

            Case GlobalModeul.BackupModes.ImageBackup

                If drive.Capacity_MB >= RequiredCapacity Then
                    Return True
                Else
                    Return False
                End If

            Case GlobalModeul.BackupModes.Mirroring

                If drive.Capacity_MB >= RequiredCapacity Then
                    Return True
                Else
                    Return False
                End If

            Case GlobalModeul.BackupModes.Incremental

                ' Only Incremental raises the requirement above the plain source capacity.
                RequiredCapacity = source.Capacity_MB + IncrementalCapacity

                If drive.Capacity_MB >= RequiredCapacity Then
                    Return True
                Else
                    Return False
                End If

            Case GlobalModeul.BackupModes.SmartIncremental
                Return True
        End Select

        Return False

    End Function

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

#Region "Swap Options"


    Private Sub ReconnectigArrow_Green_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StartDrivConnection()
    End Sub

    ''' <summary>
    ''' Reloads the calendar from the stored rotation list. Entries with IsValid False are neither
    ''' shown nor rescheduled. A future reminder is shown as stored; a past one is moved forward
    ''' from the current time and the list is written back.
    ''' </summary>
    Public Sub InitializeRotationList()

        Dim RotationList As New List(Of DataTypes.DayDriveRotation)
        Dim TempRotationList As New List(Of DataTypes.DayDriveRotation)

        DiskDrive.ReadRotationList(RotationList)

        UltraCalendarRotation.Appointments.Clear()
        For Each item In RotationList

            If item.IsValid = True Then


                ' The comparison uses full date and time, so a reminder earlier today counts as
                ' past.
                If Now < item.ReminderTime Then

                    LoadRotationAppointments(item)
                Else

                    Dim newItem As DataTypes.DayDriveRotation = item

                    If item.Frequency = "Weekly" Then
                        ' The new time is counted from now, not from the old reminder: a weekly
                        ' reminder set for Monday 09:00 and found on Thursday at 14:00 moves to
                        ' the next Thursday at 14:00. Any frequency other than "Weekly", including
                        ' "Monthly", gets one month.
                        newItem.ReminderTime = Now.AddDays(7)
                    Else
                        newItem.ReminderTime = Now.AddMonths(1)
                    End If

                    LoadRotationAppointments(newItem)

                    TempRotationList.Add(newItem)

                End If

            End If

        Next

        For Each item In TempRotationList

            ' Rescheduled entries are placed into RotationList at the index returned for their ID;
            ' -1 leaves the stored entry unchanged.
            Dim Index As Integer = GetRotationIndexByID(item.ID)

            If Index > -1 Then
                RotationList(Index) = item
            End If

        Next

        ' The list is saved even when no entry was rescheduled.
        DiskDrive.SaveDriveRotationList(RotationList)

    End Sub

    ''' <summary>
    ''' Copies the grid row's cells into a rotation entry, checks it for time conflicts, and either
    ''' replaces the entry with the same ID or appends a new one, then saves the whole list and
    ''' clears the row's unsaved flag.
    ''' </summary>
    Private Sub UpdateDriveRotationList(ByVal arow As UltraGridRow, Optional ByVal SaveNow As Boolean = True)

        Dim item As DataTypes.DayDriveRotation
        Dim index As Integer = arow.Index
        Dim DriveRotationIndex As Integer = 0
        Dim NewRotation As Boolean = True

        ' DriveRotationIndex counts the entries passed before the match, so on a match it is the
        ' matching entry's position in RotationDrivesList.
        For Each aitem In RotationDrivesList
            If aitem.ID = ugrRotationDrives.Rows(index).Cells("ID").Value Then
                item = aitem
                NewRotation = False
                Exit For
            End If
            DriveRotationIndex += 1
        Next

        ' Cells are read by their column captions, so these names must match the grid's layout.
        item.Frequency = ugrRotationDrives.Rows(index).Cells("Frequency").Value
        item.WeekDay = ugrRotationDrives.Rows(index).Cells("Week Day").Value
        item.ModelNumber = ugrRotationDrives.Rows(index).Cells("Drive Model Number").Value
        item.SerialNumber = ugrRotationDrives.Rows(index).Cells("Serial #").Value
        item.ReminderTime = ugrRotationDrives.Rows(index).Cells("Time").Value
        item.Notes = TBRottionNotes.Text
        item.ID = ugrRotationDrives.Rows(index).Cells("ID").Value

        ' IsValid is only ever set to True here; a "not configured" row keeps whatever IsValid the
        ' entry already had.
        If ugrRotationDrives.Rows(index).Cells("Drive Model Number").Value <> "not configured" Then item.IsValid = True


        ' On a conflict nothing is saved and the row keeps its save icon and its place in the
        ' unsaved-row count.
        If Not CheckForRotationConflicts(item) Then Exit Sub


        If NewRotation Then
            RotationDrivesList.Add(item)
        Else
            RotationDrivesList(DriveRotationIndex) = item
        End If

        DiskDrive.SaveDriveRotationList(RotationDrivesList)


        ' Clearing the icon and flag undoes the marking done in TBRottionNotes_TextChanged for
        ' this row.
        ugrRotationDrives.Rows(arow.Index).Cells("#").Appearance.Image = ""
        ugrRotationDrives.Rows(arow.Index).Cells("#").Tag = False

        ' The button's Tag counts flagged rows; the button is disabled once the last one has been
        ' saved.
        If SaveRotationListButton.Tag > 0 Then
            SaveRotationListButton.Tag -= 1
            If SaveRotationListButton.Tag = 0 Then
                SaveRotationListButton.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' The list is emptied before the rows are checked, and each row still flagged as unsaved asks
    ''' separately, so several Yes answers call SaveAllRotationDrives several times.
    ''' </summary>
    Private Sub RegenarteRotaionList()

        'Update  rotation drives list
        RotationDrivesList.Clear()

        For Each row As UltraGridRow In ugrRotationDrives.Rows
            If row.Cells("#").Tag = True Then
                If frmEzbMsgBox.ShowEzbMsgBox("Would you like to save changes?", frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Rotaion Editor", Me) = frmEzbMsgBox.EzbMsgBoxResult.Yes Then

                    SaveAllRotationDrives()
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Appends the entry to the end of RotationDrivesList with no duplicate or conflict check.
    ''' </summary>
    Private Sub ModifyDriveRotationList(ByVal Rotation As DataTypes.DayDriveRotation, ByVal arow As UltraGridRow)

        RotationDrivesList.Add(Rotation)

    End Sub

    ''' <summary>
    ''' Adds a calendar owner named after the rotation's WeekDay and a five-minute appointment
    ''' starting at the rotation's ReminderTime.
    ''' </summary>
    Public Sub LoadRotationAppointments(ByVal Rotation As DataTypes.DayDriveRotation)

        Dim owner As Owner = UltraCalendarRotation.Owners.Add(Rotation.WeekDay)
        Dim newApt As Appointment = New Appointment(Rotation.ReminderTime, Rotation.ReminderTime.AddMinutes(5))
        Dim newRurrcurrance As AppointmentRecurrence = New AppointmentRecurrence()

        SetUpNewRotationAppointment(newApt, Rotation)

        ' Add the appointment to the appointments collection.            
        Try
            ' A failed add is ignored, which leaves this rotation off the calendar.
            Me.UltraCalendarRotation.Appointments.Add(newApt)
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Turns on the reminder with no lead time and stores the rotation in the appointment's Tag,
    ''' which UltraCalendarScheduler_BeforeDisplayReminderDialog later passes to the reminder
    ''' wizard.
    ''' </summary>
    Public Sub SetUpNewRotationAppointment(ByRef appointment As Appointment, ByVal Rotation As DataTypes.DayDriveRotation)

        ' make sure reminder is enabled.
        appointment.Reminder.Enabled = True

        ' Set reminder interval to none and enabled snoozing 
        appointment.Reminder.DisplayInterval = 0
        appointment.Reminder.Snoozed = True

        ' Set icon for appointment.
        appointment.Appearance.ImageBackground = My.Resources.Resources.computer

        ' The subject reads, for example, "Monday Drive Rotation" when WeekDay is "Monday".
        appointment.Subject = String.Format("{0} Drive Rotation", Rotation.WeekDay)
        appointment.Tag = Rotation

    End Sub

    ''' <summary>
    ''' Replaces the calendar's own reminder dialog with a ReminderWizard that receives the rotation
    ''' stored in the appointment's Tag.
    ''' </summary>
    Private Sub UltraCalendarScheduler_BeforeDisplayReminderDialog( _
    ByVal sender As Object, _
    ByVal e As Infragistics.Win.UltraWinSchedule.CancelableAppointmentEventArgs _
) Handles UltraCalendarRotation.BeforeDisplayReminderDialog
        Dim Apt As Appointment = e.Appointment

        Dim Words() As String
        Dim AptTitle As String
        Dim wizard As ReminderWizard

        AptTitle = e.Appointment.Subject
        Words = AptTitle.Split(New Char() {" "c})
        wizard = New ReminderWizard

        With wizard
            .ShowReminder(Apt.Tag)
        End With

        ' Setting this property to true will prevent 
        ' the default behavior which is to display 
        ' a message box for this appointment.
        e.Cancel = True

    End Sub

    ''' <summary>
    ''' Fills the notes box for the newly active row and shows the disk layout only when the row's
    ''' model and serial match the drive held in SwapExplorerBar.Tag.
    ''' </summary>
    Private Sub ugrRotationDrives_AfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugrRotationDrives.AfterRowActivate

        Dim drive As DiskDrive = SwapExplorerBar.Tag
        Dim ugrow As UltraGridRow = ugrRotationDrives.ActiveRow
        If ugrow Is Nothing Then
            Exit Sub
        End If

        ' An ID with no entry yields the default rotation, so the notes box shows that default's
        ' notes.
        Dim Rotation As DataTypes.DayDriveRotation = GetRotationByID(ugrow.Cells("ID").Value)
        Me.TBRottionNotes.Text = Rotation.Notes
        If ugrow.Cells("Drive Model Number").Value = drive.DD4DeviceInformation.DriveModelNumber AndAlso _
           ugrow.Cells("Serial #").Value = drive.DD4DeviceInformation.DriveSerialNimber Then
            LoadDiskLayOtInformation(drive)
        Else
            ClearDiskLayOtInformation()
        End If

    End Sub

    ''' <summary>
    ''' Builds the disk layout view in grpDisk0 for the given drive. It depends on grpDisk0's first
    ''' child holding the drive image at index 0 and the layout control at index 1.
    ''' </summary>
    Private Sub LoadDiskLayOtInformation(ByVal drive As DiskDrive)
        Dim disk As DataTypes.DiskGroupBox = New DataTypes.DiskGroupBox
        Dim diskmanager As DiskManagerWizard = New DiskManagerWizard

        grpDisk0.ContextMenuStrip = New ContextMenuStrip
        grpDisk0.ContextMenuStrip.Items.Clear()

        ' The context menu is replaced on each call; its single item carries the drive in its Tag
        ' for the disk manager's properties handler.
        grpDisk0.ContextMenuStrip.Items.Add("Properites", Nothing, AddressOf diskmanager.ShowDiskProperties).Tag = drive

        disk.GroupBox = grpDisk0
        disk.GroupBox.Text = drive.ModelNumber & " " & "(" & drive.BusType & ")"
        disk.GroupBox.Expanded = True
        disk.Container = grpDisk0.Controls.Item(0)
        disk.DriveImage = disk.Container.Controls.Item(0)
        disk.DiskLayout = disk.Container.Controls.Item(1)
        disk.OriginalLocation = grpDisk0.Location


        disk.DriveImage.DefaultImage = My.Resources.Resources.DiskDrive

        diskmanager.ClearDiskLayout(disk.DiskLayout)

        ' One Volume object is refilled for each partition unit before being handed to
        ' AddVolumeToDiskLayout.
        Dim vol As Utilities.Volume = New Utilities.Volume

        ' A layout with zero units adds no volumes and leaves the layout cleared.
        For i As Integer = 0 To drive.DeviceLayOut.Units - 1
            vol.DevicePath = drive.DeviceLayOut.SymbolicName(i)
            vol.DriveLetter = drive.DeviceLayOut.DriveLetter(i)
            vol.FormatStyle = drive.DeviceLayOut.SystemID(i)
            ' Dividing by 1024 twice scales the size down, e.g. 524288000 becomes 500.
            vol.SizeGB = drive.DeviceLayOut.Size(i) / 1024 / 1024

            diskmanager.AddVolumeToDiskLayout(vol, disk.DiskLayout)
        Next

        diskmanager.AdjustVolumeLabels(disk.DiskLayout)

    End Sub

    Private Sub ClearDiskLayOtInformation()

    End Sub

    ''' <summary>
    ''' Returns the first entry with the given ID. With no match, the shared DefualtRotation field
    ''' gets that ID and is returned, so callers always receive an entry carrying the ID they asked
    ''' for.
    ''' </summary>
    Public Function GetRotationByID(ByVal ID As String) As DataTypes.DayDriveRotation

        For Each item In RotationDrivesList
            If item.ID = ID Then
                Return item
            End If
        Next

        DefualtRotation.ID = ID
        Return DefualtRotation

    End Function

    ''' <summary>
    ''' Marks the active row as unsaved once its notes differ from the stored ones. A row already
    ''' flagged exits early, so each row adds one to the counter at most once.
    ''' </summary>
    Private Sub TBRottionNotes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBRottionNotes.TextChanged

        TBRottionNotes.ForeColor = Color.Blue
        Dim AcRow As UltraGridRow = Me.ugrRotationDrives.ActiveRow
        If AcRow Is Nothing Then
            Exit Sub
        End If

        If ugrRotationDrives.Rows(AcRow.Index).Cells("#").Tag = True Then
            Exit Sub
        End If

        ' An ID with no entry in RotationDrivesList counts as unchanged.
        If IsCurrentRotationNotesHasBeenChange(AcRow.Cells("ID").Value) Then
            ugrRotationDrives.Rows(AcRow.Index).Cells("#").Appearance.Image = My.Resources.Resources.save3
            ugrRotationDrives.Rows(AcRow.Index).Cells("#").Tag = True
            SaveRotationListButton.Enabled = True
            SaveRotationListButton.Tag += 1
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the notes box differs from the stored notes of the entry with this ID.
    ''' Returning Nothing from a Boolean function yields False, so an unknown ID reads as unchanged.
    ''' </summary>
    Private Function IsCurrentRotationNotesHasBeenChange(ByVal ID As String) As Boolean

        For Each item As DataTypes.DayDriveRotation In RotationDrivesList

            If item.ID = ID Then
                If TBRottionNotes.Text = item.Notes Then
                    Return False
                Else
                    Return True
                End If
            End If

        Next

        Return Nothing

    End Function

    Private Sub ugrRotationDrives_BeforeRowsDeleted(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowsDeletedEventArgs) Handles ugrRotationDrives.BeforeRowsDeleted
        ' The grid's own delete confirmation is turned off.
        e.DisplayPromptMsg = False
    End Sub

    Private Sub SwapExplorerBar_SelectedGroupChanging(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.CancelableGroupEventArgs) Handles SwapExplorerBar.SelectedGroupChanging
        ' Switching explorer-bar groups first runs the save prompt; the group change is never
        ' cancelled here.
        ShouldweSaveAnyRotationChanges()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a new rotation for the drive held in SwapExplorerBar.Tag and resets both text boxes,
    ''' showing the notes placeholder in red.
    ''' </summary>
    Private Sub NewRotationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewRotationButton.Click

        Dim disk As DiskDrive = SwapExplorerBar.Tag

        AddNewRotaion(disk)
        TBDriveRotationInfo.Text = ""
        TBDriveRotationInfo.ForeColor = Color.Blue
        TBRottionNotes.Text = "Enter your notes here"
        TBRottionNotes.ForeColor = Color.Red


    End Sub

    Private Sub SaveRotationListButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveRotationListButton.Click

        ' Saves every rotation and disables the button; the row counter in its Tag is not reset
        ' here.
        SaveAllRotationDrives()
        SaveRotationListButton.Enabled = False

    End Sub

    ''' <summary>
    ''' PanelRotateDrives.Tag chooses the prompt: "Eject" and "ReLoad" also set the buttons and show
    ''' PanelButtons, while any other value only changes the label.
    ''' </summary>
    Private Sub SetRotateDrivesInfo()

        TBRotationSteps.Text = ""

        Select Case PanelRotateDrives.Tag

            Case "Eject"

                LbRotation_Disconnect.Text = "Click Next to start eject process..."
                SetButtonPositions(False, True, False, "Ejecting Drive")
                PanelButtons.Visible = True

            Case "ReLoad"

                LbRotation_Disconnect.Text = "Click Next to start drive reloading process..."
                SetButtonPositions(False, True, False, "Reloading Drive")
                PanelButtons.Visible = True

            Case Else

                LbRotation_Disconnect.Text = "Click Next to start drive roration process..."

        End Select

    End Sub

    ''' <summary>
    ''' A rotation conflicts with another of the same frequency on the same WeekDay whose reminder
    ''' time is less than two hours from it. Only "Weekly" and "Monthly" are checked; other
    ''' frequencies always pass. A weekly rotation's own saved entry (same non-empty ID) is skipped.
    ''' </summary>
    Private Function CheckForRotationConflicts(ByVal Rotation As DataTypes.DayDriveRotation) As Boolean

        'Check if there ia a conflict between different rotations
        Dim Rotationnumber As Integer = 1

        Select Case Rotation.Frequency
            Case "Weekly"

                'Check for time span between weekly rotation
                For Each item In RotationDrivesList


                    If item.Frequency = "Weekly" AndAlso (item.ID = "" OrElse item.ID <> Rotation.ID) Then

                        If item.WeekDay = Rotation.WeekDay Then

                            Dim TimeApart As TimeSpan
                            'Check the time difference between 
                            If item.ReminderTime < Rotation.ReminderTime Then
                                TimeApart = Rotation.ReminderTime - item.ReminderTime
                            Else
                                TimeApart = item.ReminderTime - Rotation.ReminderTime
                            End If

                            If TimeApart.TotalHours < 2 Then

                                frmEzbMsgBox.ShowEzbMsgBox(String.Format("Rotation Number {0} run time should be at least 2 hour later than Rotation Number {1}.", 1, 2), frmEzbMsgBox.EzbMsgBoxButtons.OK, "Rotation Editor", Me)
                                Return False

                            End If
                        End If

                    End If

                Next

            Case "Monthly"


                'Check for time span between monthly rotation
                For Each item In RotationDrivesList

                    If item.Frequency = "Monthly" Then
                        If item.WeekDay = Rotation.WeekDay Then

                            Dim TimeApart As TimeSpan
                            'Check the time difference between 
                            If item.ReminderTime < Rotation.ReminderTime Then
                                TimeApart = Rotation.ReminderTime - item.ReminderTime
                            Else
                                TimeApart = item.ReminderTime - Rotation.ReminderTime
                            End If

                            If TimeApart.TotalHours < 2 Then

                                frmEzbMsgBox.ShowEzbMsgBox(String.Format("Rotation Number {0} run time should be at least 2 hour later than Rotation Number {1}.", 1, 2), frmEzbMsgBox.EzbMsgBoxButtons.OK, "Rotation Editor", Me)
                                Return False

                            End If
                        End If

                    End If

                Next

        End Select

        Return True

    End Function

    ''' <summary>
    ''' Rebuilds the rotation editor's context menu each time it opens: a mounted drive offers
    ''' Eject, any other drive offers Load, and both items go to EjectDrive_Click with the Tag
    ''' telling which was chosen.
    ''' </summary>
    Private Sub PBRotationeditor_Openning(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim drive As DiskDrive = SwapExplorerBar.Tag

        Try

            PBRotationeditor.ContextMenuStrip.Items.Clear()

            ' Any exception while building the menu is swallowed, which can leave the menu empty.
            If EzBackupSwapCommand(drive, "Is Mounted") Then
                PBRotationeditor.ContextMenuStrip.Items.Add("Eject Drive", My.Resources.Eject, AddressOf Me.EjectDrive_Click).Tag = "Eject"
            Else
                PBRotationeditor.ContextMenuStrip.Items.Add("Load Drive", My.Resources.Eject, AddressOf Me.EjectDrive_Click).Tag = "Load"
            End If

        Catch ex As Exception


        End Try

    End Sub

#End Region


    ''' <summary>
    ''' The timer is stopped while MonitorDriveReplacment runs so a slow check cannot start another
    ''' tick on top of it, then restarted.
    ''' </summary>
    Public Sub SwapMonitor_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        SwapMonitor.Enabled = False
        Dim disk As DiskDrive = SwapExplorerBar.Tag

        MonitorDriveReplacment(disk)
        SwapMonitor.Enabled = True

    End Sub

    ''' <summary>
    ''' Maps the raw byte values onto status labels; a value matching no case leaves that label's
    ''' previous text. LED text is the enum member's own name.
    ''' </summary>
    Private Sub DisplaySwapValues(ByVal RotaionPhase As Byte, ByVal KeyLockPosition As Byte, ByVal DriveConnection As Byte, ByVal LedColor As Byte)
        Dim MyRotationPhase As Byte = RotaionPhase

        Select Case DriveConnection

            Case SwapDriveConnection.Loaded
                LabelDriveStatus.Text = "Loaded"
            Case SwapDriveConnection.Ejected
                LabelDriveStatus.Text = "Ejected"

        End Select


        Select Case KeyLockPosition

            Case SwapkeyLockCloseOpen.Open
                LabelKeLock.Text = "Open"
            Case SwapkeyLockCloseOpen.Close
                LabelKeLock.Text = "Close"
        End Select


        Select Case LedColor
            Case SwapLedValues.Fast_Blinking
                LabelLed.Text = SwapLedValues.Fast_Blinking.ToString
            Case SwapLedValues.Slow_Blinking
                LabelLed.Text = (SwapLedValues.Slow_Blinking.ToString)
            Case SwapLedValues.Solid_Green
                LabelLed.Text = (SwapLedValues.Solid_Green.ToString)
            Case SwapLedValues.Solid_Red
                LabelLed.Text = (SwapLedValues.Solid_Red.ToString)
            Case SwapLedValues.Rotation_Solid_Red_Yellow_Green
                LabelLed.Text = (SwapLedValues.Rotation_Solid_Red_Yellow_Green.ToString)
            Case SwapLedValues.Rotation_Solid_Yellow_red_Green
                LabelLed.Text = (SwapLedValues.Rotation_Solid_Yellow_red_Green.ToString)
        End Select


    End Sub
    ''' <summary>
    ''' Sends "Disable" and then "Enable" to the background worker with a half-second pause between.
    ''' Each wait sleeps in 100 ms steps and pumps messages so the form stays responsive. The worker
    ''' must be idle before the second RunWorkerAsync, which throws if called while it is busy. Form
    ''' closing is blocked for the whole cycle.
    ''' </summary>
    Private Sub ReCycleHardwarePort()
        AllowFormClsing = False
        SwapWorker.RunWorkerAsync("Disable")
        While SwapWorker.IsBusy
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        End While
        Threading.Thread.Sleep(500)
        SwapWorker.RunWorkerAsync("Enable")
        While SwapWorker.IsBusy
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        End While
        AllowFormClsing = True
    End Sub

#End Region


End Class
