' Backs the schedule grid's context menu, row and cell activation, deletion, enabling and
' disabling, and the binary file that stores GlobalModule.Schedules. Each grid row keeps its
' schedule ID in its Tag, and GetScheduleByID maps that ID to the stored schedule. The row's "Job
' #" cell Tag marks rows that exist only in UDScheduls, and its "Backup Type" cell Tag holds an
' UltraTree that must be unhooked and disposed with the row. Every change to the list ends with
' the whole list being serialized back to the same file under GlobalModule.appPath.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinGrid
Partial Public Class Scheduling_Manager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates a schedual grid context menu 
    ''' </summary>
    Private Sub ugrScheduls_Openning(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        sender.GetType()
        Dim currentCell As UltraGridCell
        ' The mouse position is turned into grid client coordinates so the element under the
        ' cursor can be found when the menu opens.
        Dim gridMousePos As System.Drawing.Point = ugrScheduls.PointToClient(Control.MousePosition)
        Dim uie As UltraGridUIElement = ugrScheduls.DisplayLayout.UIElement
        Dim element As Infragistics.Win.UIElement = uie.ElementFromPoint(New Point(gridMousePos.X, gridMousePos.Y))
        ' If no element is under the cursor, or the item there is not a cell, the assignment
        ' throws and the menu is cancelled.
        Try
            currentCell = element.SelectableItem
        Catch ex As Exception
            e.Cancel = True
        End Try
        Dim CurrentSchduleRow As UltraGridRow
        ' If currentCell is still Nothing, this line throws and the handler cancels and exits.
        Try
            CurrentSchduleRow = currentCell.Row
        Catch ex As Exception
            e.Cancel = True
            Exit Sub
        End Try

        If CurrentSchduleRow Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        ' Light gray rows are treated as locked, so they get no menu; BeforeCellActivate also
        ' blocks them.
        If CurrentSchduleRow.Appearance.BackColor = Color.LightGray Then
            e.Cancel = True
            Exit Sub
        End If

        ugrScheduls.ContextMenuStrip.Items.Clear()
        ' A row with Index -1 gets only a hint item and no schedule commands.
        If CurrentSchduleRow.Index = -1 Then
            ugrScheduls.ContextMenuStrip.Items.Add("Double click to start new schedule")

            Exit Sub
        End If
        ' The row Tag holds the schedule ID, and GetScheduleByID returns the matching stored
        ' schedule.
        Dim CurrentSchedule As SOLROTIA.DataType.DataTypes.Schedule = GetScheduleByID(CurrentSchduleRow.Tag)
        If CurrentScheduleRunning(CurrentSchedule) Then
            If CurrentSchduleRow.Cells("Details").Tag = "Running" Then
                Exit Sub

            End If

        End If
        ' Each command item keeps the grid row in its Tag, and the click handlers read the row
        ' back from it.
        ugrScheduls.ContextMenuStrip.Items.Add("Delete", My.Resources.Delete_16.ToBitmap, New EventHandler(AddressOf DeleteSchedule_Click)).Tag = CurrentSchduleRow
        Try
            ' A "Job #" Tag of True marks a row that exists only in the grid's data source, so it
            ' is offered Save instead of Enable or Disable.
            If CurrentSchduleRow.Cells("Job #").Tag = True Then
                ugrScheduls.ContextMenuStrip.Items.Add("-")
                ugrScheduls.ContextMenuStrip.Items.Add("Save", My.Resources.save3, New EventHandler(AddressOf SaveSchedule_Click)).Tag = CurrentSchduleRow
            Else
                ' The enabled state is read from the schedule that matches the row's ID tag.
                If CurrentSchedule.IsEnabled = True Then
                    ugrScheduls.ContextMenuStrip.Items.Add("-")
                    ugrScheduls.ContextMenuStrip.Items.Add("Disable", My.Resources.Disable, New EventHandler(AddressOf DisableSchedule_Click)).Tag = CurrentSchduleRow
                Else
                    ' Enable is offered only when the schedule's backup location passes
                    ' CurrentSchduleBackupLocationIsValid; otherwise only Delete is shown.
                    If CurrentSchduleBackupLocationIsValid(CurrentSchduleRow.Tag) Then
                        ugrScheduls.ContextMenuStrip.Items.Add("-")
                        ugrScheduls.ContextMenuStrip.Items.Add("Enable", My.Resources.GreenCheckmark, New EventHandler(AddressOf EnableSchedule_Click)).Tag = CurrentSchduleRow
                    End If
                End If
            End If
            ' The Help item is added only when the menu opens over the "Backup To.." column.
            If currentCell.Column.Key = "Backup To.." Then
                ugrScheduls.ContextMenuStrip.Items.Add("Help", My.Resources.HelpIcon, New EventHandler(AddressOf ShowHelpOfBackupTo_Click)).Tag = CurrentSchduleRow
                Exit Sub
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Function CurrentScheduleRunning(ByVal Schedule As SOLROTIA.DataType.DataTypes.Schedule)
        Return False

    End Function

    ''' <summary>
    ''' The row comes from the menu item's Tag set when the menu was built.
    ''' </summary>
    Private Sub SaveSchedule_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim tsmenu As ToolStripItem = sender
        Dim CurrentSchduleRow As UltraGridRow = tsmenu.Tag
        SaveCurrentSchedule(CurrentSchduleRow, True)
    End Sub
    Private Sub DeleteSchedule_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim tsmenu As ToolStripItem = sender
        Dim CurrentSchduleRow As UltraGridRow = tsmenu.Tag
        Dim CurrentSchdule As SOLROTIA.DataType.DataTypes.Schedule = GetScheduleByID(CurrentSchduleRow.Tag)

        Dim CurrentTree As UltraTree
        Dim RowsArray As New ArrayList
        ' A flagged row has no stored schedule, so it is removed from UDScheduls only, and neither
        ' the list nor the file is touched.
        If CurrentSchduleRow.Cells("Job #").Tag = True Then
            CurrentTree = CurrentSchduleRow.Cells("Backup Type").Tag
            ' The AfterCheck handler is removed before the tree is disposed, so the disposed tree
            ' is no longer wired to tree_AfterCheck.
            RemoveHandler CurrentTree.AfterCheck, AddressOf tree_AfterCheck
            ' Removal uses the grid row's Index, which depends on grid order matching UDScheduls
            ' order.
            UDScheduls.Rows.Remove(UDScheduls.Rows.Item(CurrentSchduleRow.Index))
            CurrentTree.Dispose()
        Else

            Dim Schdule As SOLROTIA.DataType.DataTypes.Schedule
            ' The matching grid row is found by schedule ID, and the confirmation shows its
            ' 1-based position; for example, Index 2 shows "Delete Schedule 3?".
            For Each SchduleRecord As UltraGridRow In ugrScheduls.Rows
                Schdule = GetScheduleByID(SchduleRecord.Tag)
                If Schdule.ID = CurrentSchdule.ID Then
                    If MsgBox(String.Format("Delete Schedule {0}?", SchduleRecord.Index + 1), MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                    CurrentTree = SchduleRecord.Cells("Backup Type").Tag
                    RemoveHandler CurrentTree.AfterCheck, AddressOf tree_AfterCheck
                    UDScheduls.Rows.Remove(UDScheduls.Rows.Item(SchduleRecord.Index))
                    CurrentTree.Dispose()
                    Try
                        ' Schdule is the stored schedule found by its ID, so the grid order does
                        ' not matter here.
                        GlobalModule.Schedules.Remove(Schdule)
                    Catch ex As Exception

                    End Try
                    Exit For
                End If
            Next

            ' FileMode.Create truncates the file, so the list as it stands after the removal
            ' replaces everything stored before.
            Dim FileName As String = GlobalModule.appPath & "EzBackupScheulesList.dat"
            Dim binfmt As New BinaryFormatter
            Dim fstrm As New FileStream(FileName, FileMode.Create, FileAccess.Write)
            binfmt.Serialize(fstrm, GlobalModule.Schedules)
            fstrm.Close()
            ' If any remaining row still has the "Job #" flag, the handler returns here, so
            ' SetJobNumbers runs only when no flagged row is left.
            For Each row As UltraGridRow In ugrScheduls.Rows
                If ugrScheduls.Rows(row.Index).Cells("Job #").Tag = True Then
                    RowsArray.Add(row)
                    Exit Sub
                End If
            Next
            SetJobNumbers()
        End If
    End Sub
    ''' <summary>
    ''' Job numbers are rebuilt from grid order as Index + 1, so rows at 0, 1 and 2 show 1, 2 and 3
    ''' after a deletion closes a gap.
    ''' </summary>
    Private Sub SetJobNumbers()
        For Each row As UltraGridRow In ugrScheduls.Rows
            ugrScheduls.Rows(row.Index).Cells("Job #").Value = row.Index + 1
        Next
    End Sub
    Private Sub DisableSchedule_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim tsmenu As ToolStripItem = sender
        Dim CurrentSchduleRow As UltraGridRow = tsmenu.Tag
        ' The schedule is found by ID, changed, written back to its position in the list, and the
        ' full list is saved.
        Dim CurrentSchdule As SOLROTIA.DataType.DataTypes.Schedule = GetScheduleByID(CurrentSchduleRow.Tag)
        CurrentSchdule.IsEnabled = False
        CurrentSchdule.Status = "Disabled"
        ' Counter tracks the list position of the matching ID; if no ID matches, nothing is
        ' replaced but the file is still rewritten.
        Dim Counter As Integer = 0
        For Each Sch As SOLROTIA.DataType.DataTypes.Schedule In GlobalModule.Schedules
            If CurrentSchdule.ID = Sch.ID Then
                GlobalModule.Schedules.Item(Counter) = CurrentSchdule
                Exit For
            End If
            Counter += 1
        Next
        SaveModifiedSedules()
        ' The Details cell is updated only after the save, so it shows the status that was
        ' written.
        CurrentSchduleRow.Cells("Details").Value = CurrentSchdule.Status


    End Sub
    ''' <summary>
    ''' Mirrors DisableSchedule_Click, but sets IsEnabled to True and the status to "Ready".
    ''' </summary>
    Private Sub EnableSchedule_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim tsmenu As ToolStripItem = sender
        Dim CurrentSchduleRow As UltraGridRow = tsmenu.Tag
        Dim CurrentSchdule As SOLROTIA.DataType.DataTypes.Schedule = GetScheduleByID(CurrentSchduleRow.Tag)
        CurrentSchdule.IsEnabled = True
        CurrentSchdule.Status = "Ready"
        Dim Counter As Integer = 0
        For Each Sch As SOLROTIA.DataType.DataTypes.Schedule In GlobalModule.Schedules
            If CurrentSchdule.ID = Sch.ID Then
                GlobalModule.Schedules.Item(Counter) = CurrentSchdule
                Exit For
            End If
            Counter += 1
        Next
        SaveModifiedSedules()
        CurrentSchduleRow.Cells("Details").Value = CurrentSchdule.Status


    End Sub

    ''' <summary>
    ''' Any other account type counts as valid only if an entry in CCAccounts has the same SiteID as
    ''' the schedule's FTP account.
    ''' </summary>
    Private Function CurrentSchduleBackupLocationIsValid(ByVal schid As String) As Boolean
        Dim cursch As SOLROTIA.DataType.DataTypes.Schedule = GetScheduleByID(schid)
        ' An account type of 0 is accepted even when CCAccounts is empty.
        If cursch.FTPAccount.AccoutType = 0 Then
            Return True

        End If
        For Each Account As SOLROTIA.DataType.DataTypes.CCAccount In CCAccounts
            If Account.SiteID = cursch.FTPAccount.SiteID Then
                Return True

            End If
        Next
        Return False
    End Function
    Private Sub ShowHelpOfBackupTo_Click(ByVal sender As Object, ByVal e As EventArgs)
        ShowHelpTopic("Backup Locations")
    End Sub

    ''' <summary>
    ''' A value that matches no case, such as a combined or out-of-range value, falls through to
    ''' "Monday".
    ''' </summary>
    Private Function GetWeekDay(ByVal Day As ScheduleTypes.ScheduleDays) As String
        Select Case Day
            Case ScheduleTypes.ScheduleDays.Friday
                Return "Friday"
            Case ScheduleTypes.ScheduleDays.Monday
                Return "Monday"
            Case ScheduleTypes.ScheduleDays.Saturday
                Return "Saturday"
            Case ScheduleTypes.ScheduleDays.Sunday
                Return "Sunday"
            Case ScheduleTypes.ScheduleDays.Thursday
                Return "Thursday"
            Case ScheduleTypes.ScheduleDays.Tuesday
                Return "Tuesday"
            Case ScheduleTypes.ScheduleDays.Wednesday
                Return "Wednesday"
        End Select
        Return "Monday"
    End Function

    ''' <summary>
    ''' A missing file leaves GlobalModule.Schedules as it is, and a read or deserialize failure is
    ''' swallowed with the list unchanged.
    ''' </summary>
    Public Sub LoadSchedulesRecords()
        Dim FileName As String = GlobalModule.appPath & "EzBackupScheulesList.dat"
        If Not File.Exists(FileName) Then

            Return
        End If
        Dim binfmt As New BinaryFormatter
        Try
            Using fstrm As New FileStream(FileName, FileMode.Open, FileAccess.ReadWrite)
                GlobalModule.Schedules = binfmt.Deserialize(fstrm)
            End Using
        Catch ex As System.Exception

        End Try


    End Sub


    ''' <summary>
    ''' The list is reloaded from disk first, so the check runs against the saved schedules and not
    ''' against unsaved edits.
    ''' </summary>
    Public Function IsAccountUsedBySchdule(ByVal acct As SOLROTIA.DataType.DataTypes.CCAccount) As Boolean
        LoadSchedulesRecords()
        Dim AccountSchedules As New List(Of SOLROTIA.DataType.DataTypes.Schedule)
        Dim Counter As Integer = 0
        For Each schd As SOLROTIA.DataType.DataTypes.Schedule In GlobalModule.Schedules
            If schd.FTPAccount.SiteID = acct.SiteID Then
                AccountSchedules.Add(schd)
            End If

        Next

        ' The message lists 1-based positions; schedules with Index 0 and 2 produce "1, 3, ".
        Dim SchedulesIndexs As String = ""
        For Each CurrentSchd As SOLROTIA.DataType.DataTypes.Schedule In AccountSchedules
            SchedulesIndexs &= CurrentSchd.Index + 1 & ", "
        Next
        ' No schedule uses the account, so the caller may go ahead without asking the user.
        If SchedulesIndexs = "" Then
            Return True
        End If
        Dim Msgbtn As DialogResult = MsgBox(String.Format("This Backup Location is used by Schdule(s) - {0} Do you like to disable the Schedule(s)?", SchedulesIndexs), MsgBoxStyle.YesNo)
        If Msgbtn = DialogResult.No Then
            ' False tells the caller that the user declined and the account stays in use.
            Return False
        End If
        Counter = 0
        ' Each matching schedule is removed and added again after being disabled, which moves it
        ' to the end of the list before the save.
        For Each CurrentSchd As SOLROTIA.DataType.DataTypes.Schedule In AccountSchedules
            If CurrentSchd.FTPAccount.SiteID = acct.SiteID Then
                GlobalModule.Schedules.Remove(CurrentSchd)
                CurrentSchd.IsEnabled = False
                CurrentSchd.Status = "Disabled"
                GlobalModule.Schedules.Add(CurrentSchd)
            End If

        Next
        SaveModifiedSedules()
        Return True

    End Function
    ''' <summary>
    ''' Clears the highlight on the Details cell of the row whose schedule ID matches, setting it
    ''' back to non-bold black text; only the first match is changed.
    ''' </summary>
    Private Sub UpdateStatusCellProperty(ByVal Schedule As SOLROTIA.DataType.DataTypes.Schedule, Optional ByVal Update As Boolean = True)
        Dim CurrentSchdule As SOLROTIA.DataType.DataTypes.Schedule
        For Each CurrentSchduleRow As UltraGridRow In ugrScheduls.Rows
            CurrentSchdule = GetScheduleByID(CurrentSchduleRow.Tag)
            If CurrentSchdule.ID = Schedule.ID Then
                CurrentSchduleRow.Cells("Details").Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
                CurrentSchduleRow.Cells("Details").Appearance.ForeColor = Color.Black
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Save Schedule record
    ''' </summary>
    ''' <param name="Schedule">The schedule to Save or Update </param>
    ''' <remarks></remarks>
    Public Sub SaveSchedulesRecords(ByVal Schedule As SOLROTIA.DataType.DataTypes.Schedule, Optional ByVal Update As Boolean = True, Optional ByVal LoadSchedules As Boolean = False)
        ' With Update set, the schedule replaces the entry with the same ID, or is appended if
        ' none matches; Schedule.Update ends True for a replacement and False for an append.
        Try
            If Update = True Then
                Dim Counter As Integer = 0
                Schedule.Update = False
                For Each Sch As SOLROTIA.DataType.DataTypes.Schedule In GlobalModule.Schedules
                    If Schedule.ID = Sch.ID Then
                        GlobalModule.Schedules.Item(Counter) = Schedule
                        Schedule.Update = True
                        Exit For
                    End If
                    Counter += 1
                Next
                If Schedule.Update = False Then
                    GlobalModule.Schedules.Add(Schedule)
                End If

            End If
        Catch ex As ExternalException

        End Try
        ' The file is rewritten even when Update is False, so callers can use this just to persist
        ' the current list.
        Dim FileName As String = GlobalModule.appPath & "EzBackupScheulesList.dat"
        Dim binfmt As New BinaryFormatter
        Dim fstrm As New FileStream(FileName, FileMode.Create, FileAccess.Write)
        binfmt.Serialize(fstrm, GlobalModule.Schedules)
        fstrm.Close()

    End Sub
    ''' <summary>
    ''' Save all Schedules
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveModifiedSedules()
        ' Serializes the whole GlobalModule.Schedules list over the existing file.
        Dim FileName As String = GlobalModule.appPath & "EzBackupScheulesList.dat"
        Dim binfmt As New BinaryFormatter
        Dim fstrm As New FileStream(FileName, FileMode.Create, FileAccess.Write)
        binfmt.Serialize(fstrm, GlobalModule.Schedules)
        fstrm.Close()

    End Sub

    Public Sub UpdateScheduleList()
        ' Writes the same file in the same way as SaveModifiedSedules.
        Dim FileName As String = GlobalModule.appPath & "EzBackupScheulesList.dat"
        Dim binfmt As New BinaryFormatter
        Dim fstrm As New FileStream(FileName, FileMode.Create, FileAccess.Write)
        binfmt.Serialize(fstrm, GlobalModule.Schedules)
        fstrm.Close()

    End Sub

    Private Sub ugrScheduls_BeforeCellActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableCellEventArgs) Handles ugrScheduls.BeforeCellActivate
        Dim SchduleRow As UltraGridRow = e.Cell.Row
        ' Locked light gray rows cannot have a cell activated.
        If SchduleRow.Appearance.BackColor = Color.LightGray Then
            e.Cancel = True
            Return
        End If
        Select Case e.Cell.Column.Key
            Case "Frequency"
                ' Before a Frequency cell is entered, the row is passed to
                ' ShouldweRemovedAnyEvnetOptionFromList.
                ShouldweRemovedAnyEvnetOptionFromList(SchduleRow)
        End Select
    End Sub

    Private Sub Scheduling_Manager_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Each flagged row is saved first; if one save returns False, closing is cancelled before
        ' anything is disposed.
        For Each SchduleRow As UltraGridRow In ugrScheduls.Rows
            If SchduleRow.Cells("Job #").Tag = True Then
                If Not SaveCurrentSchedule(SchduleRow, True) Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Next
        Dim CurrentTree As UltraTree
        ' Every row's "Backup Type" Tag is expected to hold an UltraTree, and each tree is
        ' disposed before the grid itself.
        For Each SchduleRow As UltraGridRow In ugrScheduls.Rows
            CurrentTree = SchduleRow.Cells("Backup Type").Tag
            CurrentTree.Dispose()
        Next

        ' The "Closing" message is sent before the grid and lists are torn down and the form is
        ' disposed.
        SendEzBackupMessage("Closing")
        ugrScheduls.Dispose()
        UDScheduls.Rows.Clear()
        TaskFilesList.DataSource = Nothing
        TaskFilesList.Items.Clear()
        Me.Dispose()
    End Sub

    Private Sub CreateNewScheduleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateNewScheduleToolStripMenuItem.Click
        AddNewSchedule()
    End Sub

    Private Sub ugrScheduls_BeforeRowActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles ugrScheduls.BeforeRowActivate
        ' A locked row keeps plain edit styles, so no drop-downs appear on it.
        If e.Row.Appearance.BackColor = Color.LightGray Then
            ugrScheduls.Rows(e.Row.Index).Cells("Frequency").Style = ColumnStyle.Edit
            ugrScheduls.Rows(e.Row.Index).Cells("Next Run").Style = ColumnStyle.Edit
            ugrScheduls.Rows(e.Row.Index).Cells("Backup Type").Style = ColumnStyle.Edit
        Else
            ' All rows are reset to plain edit styles first, so only the row being activated shows
            ' drop-downs.
            For Each sRow As UltraGridRow In ugrScheduls.Rows
                sRow.Cells("Backup Type").Style = ColumnStyle.Edit
                sRow.Cells("Frequency").Style = ColumnStyle.Edit
                sRow.Cells("Backup To..").Style = ColumnStyle.Edit
            Next
            ' The Backup Type drop-down is offered only in Differential backup mode.
            Select Case GlobalModule.BackupMode
                Case SOLROTIA.DataType.DataTypes.BackupModes.Differential
                    ugrScheduls.Rows(e.Row.Index).Cells("Backup Type").Style = ColumnStyle.DropDownList
            End Select

            ugrScheduls.Rows(e.Row.Index).Cells("Frequency").Style = ColumnStyle.DropDownList
            ' A row whose Backup Type reads "Exact Copy" keeps "Backup To.." as a plain cell.
            If ugrScheduls.Rows(e.Row.Index).Cells("Backup Type").Text <> "Exact Copy" Then
                ugrScheduls.Rows(e.Row.Index).Cells("Backup To..").Style = ColumnStyle.DropDownList
            End If

        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub DeleteAllSchedulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllSchedulesToolStripMenuItem.Click
        Dim tsmenu As ToolStripItem = sender
        Dim CurrentSchdule As SOLROTIA.DataType.DataTypes.Schedule = tsmenu.Tag
        Dim RowsArray As New ArrayList
        Dim Counter As Integer = 0

        ' On confirmation, the grid data, the in-memory list and the file are all cleared; an
        ' empty list is written to disk.
        If MsgBox("would you like to delete all schedules?", MsgBoxStyle.YesNo, "Schedule Manager") = MsgBoxResult.Yes Then
            UDScheduls.Rows.Clear()
            GlobalModule.Schedules.Clear()
            UpdateScheduleList()
            Try
                ' The Selected Files tree is cleared if it can be found, and any failure is
                ' ignored.
                Dim CurrentTree As UltraTree = Me.UBSelectedFiles.Controls("Selected Files")
                CurrentTree.Nodes.Clear()
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub SaveAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAllToolStripMenuItem.Click
        If MsgBox("Save all schedules?", MsgBoxStyle.YesNo, "Schedule Manager") = MsgBoxResult.Yes Then
            ' Only flagged rows are saved, and the result of each save is not checked.
            For Each SchduleRow As UltraGridRow In ugrScheduls.Rows
                If SchduleRow.Cells("Job #").Tag = True Then
                    SaveCurrentSchedule(SchduleRow, False)
                End If
            Next
        End If
    End Sub

    Private Sub TBJobListName_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TBJobListName.Click
        ' NewTaskListName acts as red placeholder text, and clicking clears it so the user can
        ' type.
        If TBJobListName.Text = NewTaskListName Then
            TBJobListName.ForeColor = Color.Black
            TBJobListName.Text = ""
        End If

    End Sub

    Private Sub TBJobListName_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TBJobListName.LostFocus

        ' Leaving the box empty puts the red placeholder back.
        If TBJobListName.Text = "" Then
            TBJobListName.Text = NewTaskListName
            TBJobListName.ForeColor = Color.Red

        End If

    End Sub
End Class
