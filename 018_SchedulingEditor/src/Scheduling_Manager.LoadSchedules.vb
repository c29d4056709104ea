' Configures the schedule grid on the Scheduling_Manager form and fills it from the saved schedule
' list. The InitializeLayout handler sets columns, editors, value lists and the context menu when
' the grid builds its layout. LoadSchedulesEditor clears the grid's data rows, calls
' LoadAllScheduls to reload and prune the shared Schedules list, then adds a row for each schedule
' that passes the type and frequency checks. VerifySchedulesIntegrity also rebuilds the
' BackupTypes value list that the grid's Backup Type column uses. Each row's cells are written
' through the last grid row right after a data row is added, so the grid must already show that
' new row.
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.Enums
Imports SOLROTIA.DataType.DataTypes

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors

Imports System.IO

Partial Public Class Scheduling_Manager
    Inherits System.Windows.Forms.Form

#Region ".  Variables  ."

#Region ".  Controls  ."

#End Region

#Region ".  Accounts  ."

#End Region

#Region ".  Value Lists  ."


#End Region

#End Region

#Region ".  Methods  ."

#Region ".  Shcedules  ."

    ''' <summary>
    ''' Columns are looked up by caption key, so the data source must define "Job #", "Backup Type",
    ''' "Frequency", "Days", "Next Run", "Last Run", "Details" and "Backup To.." or these lookups
    ''' throw.
    ''' </summary>
    Private Sub ugrScheduls_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugrScheduls.InitializeLayout

        Dim NextRunEditor As New UltraDateTimeEditor
        Dim LastRunEditor As New UltraDateTimeEditor

        AccountLoaders(Nothing)

        ' Descending sort indicators go on every listed column except "Backup To..".
        e.Layout.Bands(0).Columns("Job #").SortIndicator = UltraWinGrid.SortIndicator.Descending

        e.Layout.Bands(0).Columns("Backup Type").SortIndicator = UltraWinGrid.SortIndicator.Descending

        e.Layout.Bands(0).Columns("Frequency").SortIndicator = UltraWinGrid.SortIndicator.Descending


        e.Layout.Bands(0).Columns("Next Run").SortIndicator = UltraWinGrid.SortIndicator.Descending

        e.Layout.Bands(0).Columns("Last Run").SortIndicator = UltraWinGrid.SortIndicator.Descending

        e.Layout.Bands(0).Columns("Days").SortIndicator = UltraWinGrid.SortIndicator.Descending

        e.Layout.Bands(0).Columns("Details").SortIndicator = UltraWinGrid.SortIndicator.Descending

        ' With column selection off, clicking a header cannot select a whole column.
        e.Layout.Bands(0).Override.SelectTypeCol = UltraWinGrid.SelectType.None

        ' Next Run is editable, with spin wrap and visible spin and drop-down buttons. Last Run
        ' below uses the same mask with no buttons, so it only displays. {LOC} makes the mask use
        ' the locale's separators, and the display format spells out the month name.
        NextRunEditor.SpinWrap = True
        NextRunEditor.MaskInput = "{LOC}mm/dd/yyyy hh:mm tt"
        NextRunEditor.FormatString = "MMMM/dd/yyyy hh:mm tt"
        NextRunEditor.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        NextRunEditor.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always

        e.Layout.Bands(0).Columns("Next Run").Width = 150


        LastRunEditor.SpinWrap = False
        LastRunEditor.MaskInput = "{LOC}mm/dd/yyyy hh:mm tt"
        LastRunEditor.FormatString = "MMMM/dd/yyyy hh:mm tt"
        LastRunEditor.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never
        LastRunEditor.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never

        e.Layout.Bands(0).Columns("Last Run").Width = 130


        ' The placeholder item keeps the strip from being empty, because WinForms cancels the
        ' opening of an empty strip. ugrScheduls_Openning is then attached to its Opening event.
        ugrScheduls.ContextMenuStrip = New ContextMenuStrip

        ugrScheduls.ContextMenuStrip.Items.Clear()

        ugrScheduls.ContextMenuStrip.Items.Add("Dammy")

        AddHandler ugrScheduls.ContextMenuStrip.Opening, AddressOf ugrScheduls_Openning

        e.Layout.Bands(0).Columns("Job #").MaxWidth = 50

        e.Layout.Bands(0).Columns("Job #").Width = 50


        e.Layout.Bands(0).Override.CellClickAction = CellClickAction.CellSelect


        e.Layout.Bands(0).Override.AllowColMoving = AllowColMoving.NotAllowed
        e.Layout.Bands(0).Override.AllowColSwapping = AllowColSwapping.NotAllowed


        ' Buttons on these columns appear only on the active row, not on every row.
        ugrScheduls.DisplayLayout.Bands(0).Columns("Backup Type").ButtonDisplayStyle = UltraWinGrid.ButtonDisplayStyle.OnRowActivate

        e.Layout.Bands(0).Columns("Backup Type").Width = 120

        ugrScheduls.DisplayLayout.Bands(0).Columns("Frequency").ButtonDisplayStyle = UltraWinGrid.ButtonDisplayStyle.OnRowActivate

        e.Layout.Bands(0).Columns("Frequency").Width = 120

        ugrScheduls.DisplayLayout.Bands(0).Columns("Days").ButtonDisplayStyle = UltraWinGrid.ButtonDisplayStyle.OnRowActivate

        e.Layout.Bands(0).Columns("Days").Width = 80


        ugrScheduls.DisplayLayout.Bands(0).Columns("Next Run").ButtonDisplayStyle = UltraWinGrid.ButtonDisplayStyle.OnRowActivate
        ' Clicking a Next Run cell enters edit mode and selects its text, so typing replaces the
        ' value.
        ugrScheduls.DisplayLayout.Bands(0).Columns("Next Run").CellClickAction = CellClickAction.EditAndSelectText

        e.Layout.Bands(0).Columns("Next Run").Width = 150

        ugrScheduls.DisplayLayout.Bands(0).Columns("Backup Type").Style = ColumnStyle.DropDownList

        ugrScheduls.DisplayLayout.Bands(0).Columns("Days").Style = ColumnStyle.DropDownList

        ugrScheduls.DisplayLayout.Bands(0).Columns("Backup To..").Style = ColumnStyle.DropDownList


        ugrScheduls.DisplayLayout.Bands(0).Columns("Next Run").EditorComponent = NextRunEditor

        ugrScheduls.DisplayLayout.Bands(0).Columns("Last Run").EditorComponent = LastRunEditor

        e.Layout.Bands(0).Columns("Last Run").Width = 130

        ugrScheduls.DisplayLayout.Bands(0).Columns("Frequency").Style = ColumnStyle.Edit


        ugrScheduls.DisplayLayout.Bands(0).Columns("Details").CellAppearance.TextHAlign = HAlign.Center

        ugrScheduls.DisplayLayout.Bands(0).Columns("Details").Header.Caption = "Status"

        e.Layout.Bands(0).Columns("Details").CellAppearance.ForeColor = Color.Black


        ugrScheduls.DisplayLayout.Bands(0).Columns("Job #").CellAppearance.ImageHAlign = HAlign.Right
        ugrScheduls.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor = Color.SkyBlue

        ugrScheduls.DisplayLayout.Bands(0).Columns("Job #").Header.Tag = 3
        ugrScheduls.DisplayLayout.Bands(0).Columns("Backup Type").Header.Tag = 20
        ugrScheduls.DisplayLayout.Bands(0).Columns("Frequency").Header.Tag = 15
        ugrScheduls.DisplayLayout.Bands(0).Columns("Days").Header.Tag = 10
        ugrScheduls.DisplayLayout.Bands(0).Columns("Next Run").Header.Tag = 20
        ugrScheduls.DisplayLayout.Bands(0).Columns("Last Run").Header.Tag = 20
        ugrScheduls.DisplayLayout.Bands(0).Columns("Details").Header.Tag = 15


        ' These two items are only the initial list; VerifySchedulesIntegrity clears BackupTypes
        ' and refills it according to BackupMode.
        BackupTypes.ValueListItems.Add("New/Modified Files")
        BackupTypes.ValueListItems.Add("Selected Files")


        Days.ValueListItems.Add("Monday")
        Days.ValueListItems.Add("Tuesday")
        Days.ValueListItems.Add("Wednesday")
        Days.ValueListItems.Add("Thursday")
        Days.ValueListItems.Add("Friday")
        Days.ValueListItems.Add("Saturday")
        Days.ValueListItems.Add("Sunday")

        ' Hourly is not bound to a column here; LoadSchedulesEditor attaches it to individual Days
        ' cells of hourly schedules.
        Hourly.ValueListItems.Add("Every 1 Hour")
        Hourly.ValueListItems.Add("Every 3 Hours")
        Hourly.ValueListItems.Add("Every 6 Hours")
        Hourly.ValueListItems.Add("Every 12 Hours")

        ExactCopyFreqValues.ValueListItems.Add("Hourly")
        ExactCopyFreqValues.ValueListItems.Add("Daily")
        ExactCopyFreqValues.ValueListItems.Add("Weekly")


        ugrScheduls.DisplayLayout.Bands(0).Columns("Backup Type").ValueList = BackupTypes

        ' FrequencyValues gets no items in this method.
        ugrScheduls.DisplayLayout.Bands(0).Columns("Frequency").ValueList = FrequencyValues

        ugrScheduls.DisplayLayout.Bands(0).Columns("Days").ValueList = Days


        ' Last Run is hidden, but LoadSchedulesEditor still fills it for every row.
        ugrScheduls.DisplayLayout.Bands(0).Columns("Last Run").Hidden = True

        ' This overrides the DropDownList style set earlier, so the final style depends only on
        ' the preference check below.
        ugrScheduls.DisplayLayout.Bands(0).Columns("Backup To..").Style = UltraWinGrid.ColumnStyle.Edit
        ugrScheduls.DisplayLayout.Bands(0).Columns("Backup To..").ButtonDisplayStyle = UltraWinGrid.ButtonDisplayStyle.OnRowActivate


        If Not GetCurrentPrefernceValue("Allow Backup to other locations as well as the Backup Device") Then
            ugrScheduls.DisplayLayout.Bands(0).Columns("Backup To..").Style = UltraWinGrid.ColumnStyle.DropDownList
        End If


    End Sub

    ''' <summary>
    ''' Schedules is cleared first, so a missing file leaves it empty. appPath is joined by plain
    ''' concatenation, so it must end with a path separator.
    ''' </summary>
    Public Sub LoadAllScheduls()

        Schedules.Clear()

        tvJobListFiles.Visible = False

        If File.Exists(appPath + "EzBackupScheulesList.dat") Then
            LoadSchedulesRecords()
            VerifySchedulesIntegrity()
        End If

    End Sub

    ''' <summary>
    ''' Schedules to drop are collected in SchList and removed only after the loops end, because
    ''' removing items during a For Each over the same list throws.
    ''' </summary>
    Public Sub VerifySchedulesIntegrity()



        Dim Schedul As Schedule

        ' These counters count schedules for each of the three event triggers, so that only one
        ' schedule per trigger is kept.
        Dim EzTouchCounter As Integer = 0
        Dim ShutdownCounter As Integer = 0
        Dim USBCounter As Integer = 0

        Dim SchList As New List(Of Schedule)

        For Each Schedul In Schedules

            Select Case Schedul.Frequency

                Case "EzTouch Button Pressed" : EzTouchCounter += 1

                Case "Backup Drive Connection(USB)" : USBCounter += 1

                Case "System Shutdown" : ShutdownCounter += 1
            End Select

        Next

        ' While a counter is above 1, each matching schedule is marked for removal, so the last
        ' one in list order survives. Example: shutdown schedules A, B, C give a counter of 3; A
        ' is marked (2), B is marked (1), and C is kept.
        For Each Schedul In Schedules
            If EzTouchCounter > 1 AndAlso Schedul.Frequency = "EzTouch Button Pressed" Then
                SchList.Add(Schedul)
                EzTouchCounter -= 1
            End If
        Next

        For Each Schedul In Schedules
            If USBCounter > 1 AndAlso Schedul.Frequency = "Backup Drive Connection(USB)" Then
                SchList.Add(Schedul)
                USBCounter -= 1
            End If
        Next

        For Each Schedul In Schedules
            If ShutdownCounter > 1 AndAlso Schedul.Frequency = "System Shutdown" Then
                SchList.Add(Schedul)
                ShutdownCounter -= 1
            End If
        Next


        ' The Select Case has no Case Else, so a BackupMode that matches none of these cases
        ' leaves BackupTypes empty and removes no schedules by type.
        BackupTypes.ValueListItems.Clear()

        Select Case BackupMode

            ' In ExactCopy_Sync mode no schedule is removed on the basis of its type.
            Case SOLROTIA.DataType.GlobalModeul.BackupModes.ExactCopy_Sync : BackupTypes.ValueListItems.Add("New/Modified Files")
                BackupTypes.ValueListItems.Add("Selected Files")

            Case SOLROTIA.DataType.GlobalModeul.BackupModes.Synchronization : BackupTypes.ValueListItems.Add("Syncronize Data")
                If AlllowCarbonCopy Then
                    BackupTypes.ValueListItems.Add("Selected Files")
                End If

                ' Synchronization mode drops "New/Modified Files" schedules and "Selected Files"
                ' schedules that target the backup device. "Selected Files" schedules to other
                ' locations stay even when AlllowCarbonCopy is false.
                For Each Schedul In Schedules

                    If Schedul.Type = "New/Modified Files" OrElse (Schedul.Type = "Selected Files" AndAlso Schedul.BackupLocation = SOLROTIA.DataType.Enums.BackupLocations.BackupDevice) Then
                        SchList.Add(Schedul)
                    End If

                Next

            Case SOLROTIA.DataType.GlobalModeul.BackupModes.ImageBackup
                BackupTypes.ValueListItems.Add("Image Backup")
                If AlllowCarbonCopy Then
                    BackupTypes.ValueListItems.Add("Selected Files")
                End If

                For Each Schedul In Schedules
                    If Schedul.Type = "New/Modified Files" OrElse (Schedul.Type = "Selected Files" AndAlso Schedul.BackupLocation = SOLROTIA.DataType.Enums.BackupLocations.BackupDevice) Then
                        SchList.Add(Schedul)
                    End If
                Next

            ' A duplicate shutdown schedule can already be in SchList from the pass above, so it
            ' is added to SchList twice here.
            Case SOLROTIA.DataType.GlobalModeul.BackupModes.ImageCloudBackup
                BackupTypes.ValueListItems.Add("Selected Files")

                For Each Schedul In Schedules
                    If Schedul.Frequency = "System Shutdown" Then
                        SchList.Add(Schedul)
                    End If
                Next
        End Select

        For Each sc In SchList
            Schedules.Remove(sc)
        Next

        'CCAccounts
        Dim RemoveFTPItems As New List(Of Schedule)

        ' Device-targeted schedules need no account and are skipped. Any other schedule is kept
        ' only if some CCAccounts entry has the same SiteID as its FTPAccount. The test reads
        ' FTPAccount.AccoutType, not BackupLocation.
        For Each Sch In Schedules
            If Sch.FTPAccount.AccoutType = SOLROTIA.DataType.Enums.BackupLocations.BackupDevice Then Continue For
            Dim AccountFound As Boolean = False
            For Each Acc In CCAccounts
                If Acc.SiteID = Sch.FTPAccount.SiteID Then
                    AccountFound = True
                    Exit For
                End If
            Next
            If Not AccountFound Then RemoveFTPItems.Add(Sch)
        Next

        ' Schedules without a matching account are removed and then re-added at the end as
        ' disabled, so they stay in the list but change position. Example: [A, B, C] with B
        ' unmatched becomes [A, C, B].
        For Each r In RemoveFTPItems
            Schedules.Remove(r)
        Next

        For Each r In RemoveFTPItems
            r.IsEnabled = False
            r.Status = "Disabled"
            Schedules.Add(r)
        Next

    End Sub

    ''' <summary>
    ''' Index names the grid row to activate after loading; -1 starts a new schedule instead.
    ''' </summary>
    Public Sub LoadSchedulesEditor(Optional ByVal Index As Integer = 0)

        Dim SRow As UltraDataRow

        UpdateToolBarImages()

        PanelCCFTP.Enabled = False

        ' The data source rows are cleared before LoadAllScheduls refills Schedules, so rows are
        ' never appended on top of old ones.
        UDScheduls.Rows.Clear()
        LoadAllScheduls()
        GetTaskListFiles()

        For Each Sch In Schedules

            ' A schedule that fails these checks stays in Schedules but gets no grid row. Grid row
            ' positions can therefore differ from list positions, which is why the data row's Tag
            ' stores Sch.Index.
            If Not IsBackupTypeCorrect(Sch) Then
                Continue For
            End If

            If Not IsBackupFreqCorrect(Sch) Then Continue For

            SRow = Nothing
            SRow = UDScheduls.Rows.Add
            SRow.Tag = Sch.Index

            ' Job # is a 1-based display counter, not a stored ID: when the third row is added,
            ' Rows.Count is 3.
            ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Job #").Value = ugrScheduls.Rows.Count

            ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Backup Type").Value = Sch.Type
            ' The Backup Type cell's Tag holds the result of GetSelectedFilesList for this row and
            ' schedule.
            ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Backup Type").Tag = GetSelectedFilesList(ugrScheduls.Rows(ugrScheduls.Rows.Count - 1), Sch)


            ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Frequency").Value = Sch.Frequency

            ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Backup To..").Value = Sch.BackupLocation.ToString

            ' The Days cell depends on the frequency. Daily shows fixed text, while Weekly and
            ' Hourly get a drop-down of days or intervals holding Sch.WeekDay. Any other frequency
            ' keeps the column defaults.
            Select Case Sch.Frequency

                Case "Daily"

                    ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Days").Style = ColumnStyle.Edit
                    ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Days").Value = "Every Day"

                Case "Weekly"

                    ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Days").Style = ColumnStyle.DropDownList
                    ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Days").ValueList = Days
                    ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Days").Value = Sch.WeekDay

                Case "Hourly"

                    ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Days").Style = ColumnStyle.DropDownList
                    ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Days").ValueList = Hourly
                    ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Days").Value = Sch.WeekDay

            End Select

            ' This sets the status on the schedule object itself, not only in the cell.
            If Sch.IsEnabled = False Then Sch.Status = "Disabled"
            ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Details").Value = Sch.Status

            ' Event-triggered schedules have no run time, so Next Run becomes plain text and is
            ' blanked.
            If Sch.Evnent = False Then
                ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Next Run").Value = Sch.NextRun
                ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Last Run").Value = Sch.LastRun
            Else
                ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Next Run").Style = ColumnStyle.Edit
                ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Next Run").Value = ""
            End If

            ' LastRun is compared with the default Date. When it is set, the cell shows the
            ' month-day pattern, then ", yyyy ", then the long time string, which replaces the
            ' value written above.
            If Sch.LastRun <> Nothing Then
                ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Last Run").Value = String.Format(Sch.LastRun.ToString("M") + Sch.LastRun.ToString(", yyyy ") + Sch.LastRun.ToLongTimeString)
            Else
                ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Cells("Last Run").Value = ""
            End If

            ' The grid row's Tag gets Sch.ID, while its data row's Tag holds Sch.Index; these are
            ' separate keys.
            ugrScheduls.Rows(ugrScheduls.Rows.Count - 1).Tag = Sch.ID

            ' NoneEventGroupsetting is called only for the three time-based frequencies, with the
            ' new row's index and False.
            If (Sch.Frequency = "Hourly") OrElse (Sch.Frequency = "Daily") OrElse (Sch.Frequency = "Weekly") Then
                NoneEventGroupsetting(ugrScheduls.Rows.Count - 1, False)
            End If

            AdjustCellsValueLists(Sch, ugrScheduls.Rows.Count - 1)
        Next

        ' Rows being present enables these controls; nothing here disables them when the grid is
        ' empty.
        If ugrScheduls.Rows.Count <> 0 Then
            UBSelectedFiles.Enabled = True
            UGBNotes.Enabled = True
        End If

        ' Errors are swallowed here, for example when Index is past the last row or the grid is
        ' empty with the default Index of 0. In that case no row is activated.
        Try

            If Index = -1 Then

                AddNewSchedule()

            Else
                ugrScheduls.ActiveRow = ugrScheduls.Rows(Index)
            End If
        Catch ex As Exception
        End Try


    End Sub

#End Region


#End Region

End Class
