' Manages a form's list of drive rotations (weekday, frequency, drive model, serial, reminder
' time, notes) and the hardware swap display that goes with it. AddRotation_Click passes a
' candidate drive through IsCurrentRotationSettingValid, which checks capacity against the source
' drive and then rejects a drive already assigned to another rotation. InitializeRotationList
' loads the saved list, moves expired reminders forward, puts each rotation on the schedule
' calendar as an appointment and saves the list back. Grid edits go through
' UpdateDriveRotationList, which saves only after CheckForRotationConflicts passes. The shared
' RotationDrivesList, the "#" cell Tag used as a per-row unsaved flag and
' SaveRotationListButton.Tag used as a count of unsaved rows tie these handlers together.
Imports System.ServiceProcess
Imports System.IO.Ports
Imports System.Threading
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.GlobalModeul
Imports SOLROTIA.DataType.Enums
Imports SOLROTIA.DevCon.clsDeviceController
Imports EzMsgBox
Imports EzMsgBox.frmEzbMsgBox

Partial Public Class EzBackupSwap
    Inherits System.Windows.Forms.Form

#Region "RotationDrives"

    ''' <summary>
    ''' The menu item's Tag holds the grid row, and row.Index is used directly as an index into
    ''' RotationDrivesList, so grid order must match list order. The edited entry is written back by
    ''' index before the list is posted.
    ''' </summary>
    Private Sub AddRotation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ctlMensaje As ToolStripItem = CType(sender, ToolStripItem)
        Dim row = CType(ctlMensaje.Tag, Infragistics.Win.UltraWinGrid.UltraGridRow)
        Dim drive As DiskDrive = CType(Me.ugrRotationDrives.Tag, DiskDrive)
        Dim CurrentRotation = RotationDrivesList(row.Index)
        If IsCurrentRotationSettingValid(drive) Then
            CurrentRotation.ModelNumber = drive.DD4DeviceInformation.DriveModelNumber
            CurrentRotation.SerialNumber = drive.DD4DeviceInformation.DriveSerialNimber
            CurrentRotation.IsValid = True
            CurrentRotation.Modified = True
            ' The tick count gives the rotation its ID. GetRotationByID, UpdateDriveRotationList
            ' and the grid's "ID" column all find rotations by this string.
            CurrentRotation.ID = Now.Ticks.ToString
            CurrentRotation.Notes = ""
            ' Either placeholder text counts as no notes. NewRotationButton_Click puts "Enter your
            ' notes here" into the box, so an untouched box stores an empty string.
            If TBRottionNotes.Text <> "Type here your notes" AndAlso TBRottionNotes.Text <> "Enter your notes here" Then CurrentRotation.Notes = TBRottionNotes.Text
            RotationDrivesList(row.Index) = CurrentRotation
            PostRotationList(RotationDrivesList)
            btnDiskManagerNext.Enabled = True
            btnDiskManagerCancle.Enabled = True
            Return
        End If
    End Sub

    ''' <summary>
    ''' Capacity is checked first, then the drive is checked for a duplicate model and serial. Every
    ''' rejection returns False, including the "No" answer that hands the drive to
    ''' AddNewRotaionDoNotVerify, so the caller updates its row only when this returns True.
    ''' </summary>
    Private Function IsCurrentRotationSettingValid(ByVal drive As DiskDrive) As Boolean
        If IsRotationDriveCapacityIsSufficent(drive) = False Then
            ' Only these three modes have an explanation message. Any other mode that fails the
            ' capacity check goes straight to the yes/no prompt.
            Select Case CurrentEzBackupInfo_A.BackupMode
                Case BackupModes.Image
                    ShowEzbMsgBox("Your EzBackup configuration set for Image Backup mode." & vbCrLf & " The new rotation drive capacity should be at equal to or larger then your source drive", frmEzbMsgBox.EzbMsgBoxButtons.Okey, "Rotation Editor", Me)
                Case BackupModes.Incremental
                    ShowEzbMsgBox("Your EzBackup configuration set for Incremental mode." & vbCrLf & " The new rotation drive capacity should be at least 15% larger then your source drive", frmEzbMsgBox.EzbMsgBoxButtons.Okey, "Rotation Editor", Me)
                Case BackupModes.Mirror
                    ShowEzbMsgBox("Your EzBackup configuration set for mirroring mode." & vbCrLf & " The new rotation drive capacity should be at equal to or larger then your source drive", frmEzbMsgBox.EzbMsgBoxButtons.Okey, "Rotation Editor", Me)
            End Select
            ' Whichever button is pressed, the result is False. "Yes" only brings the setup panel
            ' to the front.
            Dim Msgresult As DialogResult = ShowEzbMsgBox("Would you like to load another drive?", frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Drive Rotation", Me)
            If Msgresult = Windows.Forms.DialogResult.Yes Then
                PanelRotationSetup.BringToFront()
            End If
            Return False
        End If
        For Each Rotation In RotationDrivesList
            Dim MsgResult As DialogResult
            ' When the drive has no device information, every pass of the loop is skipped and the
            ' function returns True.
            If IsNothing(drive.DD4DeviceInformation) = True Then Continue For
            With drive.DD4DeviceInformation
                ' A drive counts as already assigned only when both model number and serial number
                ' match an existing rotation.
                If .DriveModelNumber = Rotation.ModelNumber Then
                    If drive.DD4DeviceInformation.DriveSerialNimber = Rotation.SerialNumber Then
                        MsgResult = ShowEzbMsgBox("Current Drive has been designated for " & Rotation.WeekDay & vbCrLf &
                                                                             "Would you like to reload another drive?", _
                                                                             frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Drive rotation", Me)
                        Select Case MsgResult
                            Case Windows.Forms.DialogResult.Yes
                                ' SetRotateDrivesInfo chooses its label text from this Tag, so the
                                ' Tag must be set before the call.
                                Me.PanelRotateDrives.Tag = "ReLoad"
                                SetRotateDrivesInfo()
                                Me.PanelRotateDrives.BringToFront()
                                Return False
                            Case Windows.Forms.DialogResult.No
                                Me.AddNewRotaionDoNotVerify(drive)
                                Return False
                        End Select
                    End If
                End If
            End With
        Next
        Return True
    End Function

    ''' <summary>
    ''' Image and Mirror need at least the source capacity. Incremental needs the source capacity
    ''' plus 15%. For example, a 100000 MB source needs 100000 MB for Image or Mirror and 115000 MB
    ''' for Incremental. ApplicationBackup always passes.
    ''' </summary>
    Private Function IsRotationDriveCapacityIsSufficent(ByVal drive As DiskDrive) As Boolean
        Dim drive_size As Long
        Dim sourceDrive = CurrentEzBackupInfo_A.SourceDrive
        ' Dividing with "/" gives a Double, and storing it in a Long rounds it. For 100001 MB the
        ' result is 15000.15, which is stored as 15000.
        Dim max_delta As Long = sourceDrive.Capacity_MB * 15 / 100
        Dim min_delta As Long = sourceDrive.Capacity_MB * 1 / 100
        drive_size = sourceDrive.Capacity_MB
        Select Case CurrentEzBackupInfo_A.BackupMode
            Case BackupModes.Image
                If drive.Capacity_MB >= drive_size Then Return True
            Case BackupModes.Mirror
                If drive.Capacity_MB >= drive_size Then Return True
            Case BackupModes.Incremental
                drive_size = sourceDrive.Capacity_MB + max_delta
                If drive.Capacity_MB < drive_size Then Return False
                Return True
            Case BackupModes.ApplicationBackup
                Return True
        End Select
        ' Reached when an Image or Mirror drive is too small, or when the mode matches none of the
        ' cases.
        Return False
    End Function

#End Region

#Region "Initilaization"

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub ReconnectigArrow_Green_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        StartDrivConnection()
    End Sub

    ''' <summary>
    ''' A valid rotation whose reminder is still in the future is shown unchanged. A past one is
    ''' moved 7 days ("Weekly") or one month (any other frequency) ahead of now, not ahead of its
    ''' old time. So a weekly 09:00 reminder found at 14:00 becomes 14:00 a week later. The calendar
    ''' is cleared once, before this loop.
    ''' </summary>
    Public Sub InitializeRotationList()
        Dim DriveRotationList As New List(Of DayDriveRotation)
        Dim RotationCalendar As New List(Of DayDriveRotation)
        DiskDrive.ReadRotationList(DriveRotationList)
        Me.UltraCalendarRotation.Appointments.Clear()
        For Each Rotation In DriveRotationList
            If Rotation.IsValid Then
                If Now < Rotation.ReminderTime Then
                    LoadRotationAppointments(Rotation)
                Else

                    Dim CurrentRotation = Rotation
                    If Rotation.Frequency = "Weekly" Then
                        CurrentRotation.ReminderTime = Now.AddDays(7)
                    Else
                        CurrentRotation.ReminderTime = Now.AddMonths(1)
                    End If
                    LoadRotationAppointments(CurrentRotation)
                    RotationCalendar.Add(CurrentRotation)
                End If
            End If
        Next
        For Each Rotation In RotationCalendar
            ' A moved rotation whose ID gives -1 keeps its old reminder in the saved list, though
            ' the calendar shows the moved time.
            Dim index As Integer = GetRotationIndexByID(Rotation.ID)
            If index > -1 Then DriveRotationList(index) = Rotation
        Next
        ' The list is saved on every call, even when no reminder was moved.
        DiskDrive.SaveDriveRotationList(DriveRotationList)
    End Sub

    ''' <summary>
    ''' Looks up the rotation whose ID matches the row's "ID" cell, counting its position in idx. If
    ''' none matches, the values become a new entry that is appended. Nothing is changed or saved
    ''' unless CheckForRotationConflicts returns True.
    ''' </summary>
    Private Sub UpdateDriveRotationList(ByVal arow As Infragistics.Win.UltraWinGrid.UltraGridRow, Optional ByVal SaveNow As Boolean = True)
        Dim NewRotaion As New DayDriveRotation
        Dim Index = arow.Index
        Dim idx As Integer = 0
        Dim Add As Boolean = True
        For Each Rotation In RotationDrivesList
            If Rotation.ID = ugrRotationDrives.Rows(Index).Cells("ID").Value Then
                NewRotaion = Rotation
                Add = False
                Exit For
            End If
            idx += 1
        Next
        NewRotaion.Frequency = ugrRotationDrives.Rows(Index).Cells("Frequency").Value
        NewRotaion.WeekDay = ugrRotationDrives.Rows(Index).Cells("Week Day").Value
        NewRotaion.ModelNumber = ugrRotationDrives.Rows(Index).Cells("Drive Model Number").Value
        NewRotaion.SerialNumber = ugrRotationDrives.Rows(Index).Cells("Serial #").Value
        NewRotaion.ReminderTime = ugrRotationDrives.Rows(Index).Cells("Time").Value
        NewRotaion.Notes = TBRottionNotes.Text
        NewRotaion.ID = ugrRotationDrives.Rows(Index).Cells("ID").Value
        ' IsValid is set only for configured rows. For a "not configured" row it keeps the value
        ' of the matched entry, or the default of a new one.
        If ugrRotationDrives.Rows(Index).Cells("Drive Model Number").Value <> "not configured" Then NewRotaion.IsValid = True
        If CheckForRotationConflicts(NewRotaion) = True Then
            If Add Then
                RotationDrivesList.Add(NewRotaion)
            Else
                RotationDrivesList(idx) = NewRotaion
            End If
            DiskDrive.SaveDriveRotationList(RotationDrivesList)
            Me.ugrRotationDrives.Rows(arow.Index).Cells("#").Appearance.Image = ""
            Me.ugrRotationDrives.Rows(arow.Index).Cells("#").Tag = False
            ' The button's Tag counts rows with unsaved notes (incremented in
            ' TBRottionNotes_TextChanged). The button is disabled once that count drops to zero.
            If SaveRotationListButton.Tag > 0 Then
                SaveRotationListButton.Tag -= 1
                If SaveRotationListButton.Tag = 0 Then SaveRotationListButton.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The list is emptied before the rows are scanned. The save question is asked once per row
    ''' whose "#" Tag is True, so three marked rows can bring up three prompts.
    ''' </summary>
    Private Sub RegenarteRotaionList()
        RotationDrivesList.Clear()
        For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In Me.ugrRotationDrives.Rows
            If row.Cells("#").Tag = True Then
                If ShowEzbMsgBox("Would you like to save changes?", frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Rotaion Editor", Me) = frmEzbMsgBox.EzbMsgBoxResult.Yes Then
                    SaveAllRotationDrives()
                End If
            End If
        Next
    End Sub

    Private Sub ModifyDriveRotationList(ByVal Rotation As DayDriveRotation, ByVal arow As Infragistics.Win.UltraWinGrid.UltraGridRow)
        RotationDrivesList.Add(Rotation)
    End Sub

    ''' <summary>
    ''' Each call adds one five-minute appointment starting at the rotation's ReminderTime, under an
    ''' owner keyed by the weekday. SetUpNewRotationAppointment stores the rotation on the
    ''' appointment's Tag for the reminder handler.
    ''' </summary>
    Public Sub LoadRotationAppointments(ByVal Rotation As DayDriveRotation)
        Dim appointment As Infragistics.Win.UltraWinSchedule.Appointment
        Dim owner As Infragistics.Win.UltraWinSchedule.Owner
        ' Appointments are cleared once in InitializeRotationList, so each call adds to those
        ' already on the calendar.

        owner = Me.UltraCalendarRotation.Owners.Add(Rotation.WeekDay)
        ' create a basic appointment
        appointment = New Infragistics.Win.UltraWinSchedule.Appointment(Rotation.ReminderTime, Rotation.ReminderTime.AddMinutes(5))

        ' create a recurrence rule
        Dim rec As New Infragistics.Win.UltraWinSchedule.AppointmentRecurrence()
        SetUpNewRotationAppointment(appointment, Rotation)
        ' A failed add is ignored, which leaves this rotation without an appointment.
        Try
            Me.UltraCalendarRotation.Appointments.Add(appointment)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The rotation placed on Tag is what UltraCalendarScheduler_BeforeDisplayReminderDialog later
    ''' passes to ReminderWizard. The weekday in the subject is the only other link back to the
    ''' rotation.
    ''' </summary>
    Public Sub SetUpNewRotationAppointment(ByRef appointment As Infragistics.Win.UltraWinSchedule.Appointment, ByVal Rotation As DayDriveRotation)
        appointment.Reminder.Enabled = True
        appointment.Reminder.DisplayInterval = 0
        appointment.Reminder.Snoozed = True

        ' set the background image

        appointment.Appearance.ImageBackground = My.Resources.computer
        appointment.Subject = Rotation.WeekDay & " Drive Rotation"
        appointment.Tag = Rotation

    End Sub
    ''' <summary>
    ''' Cancels the calendar's own reminder dialog and shows ReminderWizard with the rotation taken
    ''' from the appointment's Tag.
    ''' </summary>
    Private Sub UltraCalendarScheduler_BeforeDisplayReminderDialog(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinSchedule.CancelableAppointmentEventArgs) Handles UltraCalendarRotation.BeforeDisplayReminderDialog
        Dim appointment As Infragistics.Win.UltraWinSchedule.Appointment = e.Appointment
        Dim Day() As String = (e.Appointment.Subject.Split(" "))
        Dim RemindWiz As New ReminderWizard
        RemindWiz.ShowReminder(appointment.Tag)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Setting TBRottionNotes.Text here fires TBRottionNotes_TextChanged. That handler compares the
    ''' text with the stored notes, so loading a row's notes does not mark it unsaved. The disk
    ''' layout is shown only when both model and serial match the drive held in SwapExplorerBar.Tag.
    ''' </summary>
    Private Sub ugrRotationDrives_AfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugrRotationDrives.AfterRowActivate
        Dim drive As DiskDrive = CType(Me.SwapExplorerBar.Tag, DiskDrive)
        Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow = Me.ugrRotationDrives.ActiveRow
        If row Is Nothing Then Return
        Dim CurrentRotation = GetRotationByID(row.Cells("ID").Value)
        TBRottionNotes.Text = CurrentRotation.Notes
        If row.Cells("Drive Model Number").Value = drive.DD4DeviceInformation.DriveModelNumber Then
            If row.Cells("Serial #").Value = drive.DD4DeviceInformation.DriveSerialNimber Then
                Me.LoadDiskLayOtInformation(drive)
                Return
            End If
        End If
        Me.ClearDiskLayOtInformation()
    End Sub

    ''' <summary>
    ''' Relies on the child order inside grpDisk0: Controls(0) is the panel, and within it
    ''' Controls(0) is the picture box and Controls(1) the layout panel. Changing that order breaks
    ''' the casts. A new context menu replaces the old one on each call.
    ''' </summary>
    Private Sub LoadDiskLayOtInformation(ByVal drive As DiskDrive)
        Dim DiskGroup As New DataTypes.DiskGroupBox
        Dim DiskTools As New EzUtilities.DiskManagerWizard
        Me.grpDisk0.ContextMenuStrip = New ContextMenuStrip
        Me.grpDisk0.ContextMenuStrip.Items.Clear()
        Me.grpDisk0.ContextMenuStrip.Items.Add("Properites", Nothing, AddressOf DiskTools.ShowDiskProperties).Tag = drive
        DiskGroup.GroupBox = Me.grpDisk0
        DiskGroup.GroupBox.Text = drive.ModelNumber & " (" & drive.BusType & ")"
        DiskGroup.GroupBox.Expanded = True
        DiskGroup.Container = CType(Me.grpDisk0.Controls(0), Infragistics.Win.Misc.UltraExpandableGroupBoxPanel)
        DiskGroup.DriveImage = CType(DiskGroup.Container.Controls(0), Infragistics.Win.UltraWinEditors.UltraPictureBox)
        DiskGroup.DiskLayout = CType(DiskGroup.Container.Controls(1), Panel)
        DiskGroup.OriginalLocation = Me.grpDisk0.Location
        DiskGroup.DriveImage.DefaultImage = My.Resources.DiskDrive
        DiskTools.ClearDiskLayout(DiskGroup.DiskLayout)
        Dim vol As New EzUtilities.Utilities.Volume
        For k As Integer = 0 To drive.DeviceLayOut.Units - 1
            vol.DevicePath = drive.DeviceLayOut.SymbolicName(k)
            vol.DriveLetter = drive.DeviceLayOut.DriveLetter(k)
            vol.FormatStyle = drive.DeviceLayOut.SystemID(k)
            ' The size is divided by 1024 twice, so 2097152 becomes 2.
            vol.SizeGB = drive.DeviceLayOut.Size(k) / 1024 / 1024
            DiskTools.AddVolumeToDiskLayout(vol, DiskGroup.DiskLayout)
        Next
        DiskTools.AdjustVolumeLabels(DiskGroup.DiskLayout)
    End Sub

    Private Sub ClearDiskLayOtInformation()

    End Sub

    ''' <summary>
    ''' Returns the first rotation with a matching ID. Otherwise it returns the shared
    ''' DefualtRotation after setting that field's ID, so callers always get a rotation carrying the
    ''' requested ID.
    ''' </summary>
    Public Function GetRotationByID(ByVal ID As String) As DayDriveRotation
        For Each Rotation In RotationDrivesList
            If Rotation.ID = ID Then Return Rotation
        Next
        DefualtRotation.ID = ID
        Return DefualtRotation
    End Function

    ''' <summary>
    ''' The text turns blue on every change. A row is marked unsaved and counted only once: a row
    ''' already marked is skipped, and so is text equal to the stored notes.
    ''' </summary>
    Private Sub TBRottionNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBRottionNotes.TextChanged
        Me.TBRottionNotes.ForeColor = Drawing.Color.Blue
        Dim row = Me.ugrRotationDrives.ActiveRow
        If row Is Nothing Then Return
        If ugrRotationDrives.Rows(row.Index).Cells("#").Tag = True Then Return
        If IsCurrentRotationNotesHasBeenChange(CStr(row.Cells("ID").Value)) = False Then Return
        Me.ugrRotationDrives.Rows(row.Index).Cells("#").Appearance.Image = My.Resources.save3
        Me.ugrRotationDrives.Rows(row.Index).Cells("#").Tag = True
        SaveRotationListButton.Enabled = True
        ' Each row adds one to this count, matching the decrement in UpdateDriveRotationList.
        SaveRotationListButton.Tag += 1
    End Sub

    ''' <summary>
    ''' Returns False for an ID that isn't in RotationDrivesList, so notes typed for such a row
    ''' never mark it unsaved.
    ''' </summary>
    Private Function IsCurrentRotationNotesHasBeenChange(ByVal ID As String) As Boolean
        For Each rot In RotationDrivesList
            If rot.ID = ID Then
                If TBRottionNotes.Text = rot.Notes Then Return False
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub ugrRotationDrives_BeforeRowsDeleted(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowsDeletedEventArgs) Handles ugrRotationDrives.BeforeRowsDeleted
        ' Turns off the grid's built-in delete confirmation prompt.
        e.DisplayPromptMsg = False
    End Sub

    Private Sub SwapExplorerBar_SelectedGroupChanging(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.CancelableGroupEventArgs)
        ShouldweSaveAnyRotationChanges()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Assigning the placeholder text fires TBRottionNotes_TextChanged, which sets the text blue.
    ''' The red colour is set afterwards, so the placeholder shows in red.
    ''' </summary>
    Private Sub NewRotationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewRotationButton.Click
        Dim NewDrive As DiskDrive = Me.SwapExplorerBar.Tag
        AddNewRotaion(NewDrive)
        Me.TBDriveRotationInfo.Text = ""
        Me.TBDriveRotationInfo.ForeColor = Color.Blue
        Me.TBRottionNotes.Text = "Enter your notes here"
        Me.TBRottionNotes.ForeColor = Color.Red
    End Sub
    Private Sub SaveRotationListButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveRotationListButton.Click
        SaveAllRotationDrives()
        Me.SaveRotationListButton.Enabled = False
    End Sub

    ''' <summary>
    ''' "Eject" and "ReLoad" set the label, the button layout and the button panel visibility. Any
    ''' other Tag value changes only the label and leaves PanelButtons as it was.
    ''' </summary>
    Private Sub SetRotateDrivesInfo()
        Me.TBRotationSteps.Text = ""
        Select Case Me.PanelRotateDrives.Tag
            Case "Eject"
                Me.LbRotation_Disconnect.Text = "Click Next to start eject process..."
                SetButtonPositions(False, True, False, "Ejecting Drive")
                Me.PanelButtons.Visible = True
            Case "ReLoad"
                Me.LbRotation_Disconnect.Text = "Click Next to start drive reloading process..."
                SetButtonPositions(False, True, False, "Reloading Drive")
                PanelButtons.Visible = True
            Case Else
                Me.LbRotation_Disconnect.Text = "Click Next to start drive roration process..."
        End Select
    End Sub

    ''' <summary>
    ''' A weekly rotation conflicts with another weekly rotation on the same weekday with a
    ''' different ID when their reminder times are less than 2 hours apart in either direction. For
    ''' example, 09:00 against 10:30 is rejected, while 09:00 against 11:00 passes.
    ''' </summary>
    Private Function CheckForRotationConflicts(ByVal Rotation As DayDriveRotation) As Boolean
        Dim max As Integer = 1
        Select Case Rotation.Frequency
            Case "Weekly"
                For Each rot In RotationDrivesList
                    If rot.Frequency = "Weekly" AndAlso rot.ID <> Rotation.ID Then
                        If rot.WeekDay = Rotation.WeekDay Then
                            Dim span As TimeSpan
                            If rot.ReminderTime < Rotation.ReminderTime Then
                                span = Rotation.ReminderTime - rot.ReminderTime
                            Else
                                span = rot.ReminderTime - Rotation.ReminderTime
                            End If
                            ' TotalHours is the whole span, so reminders 25 hours apart pass.
                            If span.TotalHours < 2 Then
                                ShowEzbMsgBox("Rotation Number " & 1 & " run time should be at least 2 hour later than Rotation Number " & 2 & ".", frmEzbMsgBox.EzbMsgBoxButtons.Okey, "Rotation Editor", Me)
                                Return False
                            End If
                        End If
                    End If
                Next
            ' Monthly rotations are compared with every monthly entry on the same weekday in the
            ' list, without an ID test. Other frequencies always pass.
            Case "Monthly"
                For Each rot In RotationDrivesList
                    If rot.Frequency = "Monthly" Then
                        If rot.WeekDay = Rotation.WeekDay Then
                            Dim span As TimeSpan
                            If rot.ReminderTime < Rotation.ReminderTime Then
                                span = Rotation.ReminderTime - rot.ReminderTime
                            Else
                                span = rot.ReminderTime - Rotation.ReminderTime
                            End If
                            If span.TotalHours < 2 Then
                                ShowEzbMsgBox("Rotation Number " & 1 & " run time should be at least 2 hour later than Rotation Number " & 2 & ".", frmEzbMsgBox.EzbMsgBoxButtons.Okey, "Rotation Editor", Me)
                                Return False
                            End If
                        End If
                    End If
                Next
        End Select

        Return True
    End Function

    ''' <summary>
    ''' The menu is rebuilt on every opening, based on whether the drive reports as mounted. Both
    ''' items call EjectDrive_Click, and their Tag ("Eject" or "Load") tells the two apart. An
    ''' exception after the clear leaves the menu with no items.
    ''' </summary>
    Private Sub PBRotationeditor_Openning(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim drive As DiskDrive = CType(SwapExplorerBar.Tag, DiskDrive)
        Try
            Me.PBRotationeditor.ContextMenuStrip.Items.Clear()
            If EzBackupSwapCommand(drive, "Is Mounted") = True Then
                Me.PBRotationeditor.ContextMenuStrip.Items.Add("Eject Drive", My.Resources.Eject, AddressOf EjectDrive_Click).Tag = "Eject"
            Else
                Me.PBRotationeditor.ContextMenuStrip.Items.Add("Load Drive", My.Resources.Eject, AddressOf EjectDrive_Click).Tag = "Load"

            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Swap Monitor"

    ''' <summary>
    ''' The timer is stopped while MonitorDriveReplacment runs, so a slow check can't be entered
    ''' again by the next tick. It is started again only if that call returns normally.
    ''' </summary>
    Public Sub SwapMonitor_Tick(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.SwapMonitor.Enabled = False
        Dim drive As DiskDrive = Me.SwapExplorerBar.Tag
        MonitorDriveReplacment(drive)
        Me.SwapMonitor.Enabled = True

    End Sub

    ''' <summary>
    ''' Connection and key-lock values other than 0 and 1, and LED values not in SwapLedValues,
    ''' leave their labels unchanged. The LED label shows the enum member's name.
    ''' </summary>
    Private Sub DisplaySwapValues(ByVal RotaionPhase As Byte, ByVal KeyLockPosition As Byte, ByVal DriveConnection As Byte, ByVal LedColor As Byte)

        Select Case DriveConnection
            Case 0
                LabelDriveStatus.Text = "Loaded"
            Case 1
                LabelDriveStatus.Text = "Ejected"
        End Select

        Select Case KeyLockPosition
            Case 0
                LabelKeLock.Text = "Open"
            Case 1
                LabelKeLock.Text = "Close"
        End Select

        Select Case LedColor
            Case SwapLedValues.RgbGreen
                LabelLed.Text = SwapLedValues.RgbGreen.ToString
            Case SwapLedValues.RgbYellow
                LabelLed.Text = SwapLedValues.RgbYellow.ToString
            Case SwapLedValues.RgbRed
                LabelLed.Text = SwapLedValues.RgbRed.ToString
            Case SwapLedValues.RgbBlue
                LabelLed.Text = SwapLedValues.RgbBlue.ToString
            Case SwapLedValues.RgbWhite
                LabelLed.Text = SwapLedValues.RgbWhite.ToString
            Case SwapLedValues.RgbOff
                LabelLed.Text = SwapLedValues.RgbOff.ToString
        End Select

    End Sub

    ''' <summary>
    ''' BackgroundWorker.RunWorkerAsync throws when the worker is busy, so each wait loop must
    ''' finish before the next run starts. DoEvents keeps the form responding during the wait, so
    ''' other handlers can run. AllowFormClsing stays False for the whole disable, pause and enable
    ''' sequence.
    ''' </summary>
    Private Sub ReCycleHardwarePort()
        AllowFormClsing = False

        Me.SwapWorker.RunWorkerAsync("Disable")
        While SwapWorker.IsBusy
            Thread.Sleep(100)
            Application.DoEvents()
        End While
        Thread.Sleep(500)
        Me.SwapWorker.RunWorkerAsync("Enable")
        While SwapWorker.IsBusy
            Thread.Sleep(100)
            Application.DoEvents()
        End While
        AllowFormClsing = True
    End Sub

#End Region

End Class
