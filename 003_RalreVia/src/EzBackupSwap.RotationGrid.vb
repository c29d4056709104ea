' Backs the rotation editor grid, which lists the drives the user swaps in and out on a weekly or
' monthly schedule. New rows are filled in the grid's data source and marked unsaved, and edits
' are confirmed through the "#" cell. A row-specific context menu offers eject, load,
' start-rotation and delete actions. Saved rotations are held in Globals.RotationDrivesList,
' matched to rows by the hidden ID column and persisted through SOLROTIA.DataType.DiskDrive. The
' form's Tag holds the current mode, and it decides what the shared cancel button does.
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports SOLROTIA.DataType.DataTypes.iStorDataTypes

Partial Public Class EzBackupSwap
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Dispatches on the form's Tag, which names the current mode. Only the firmware and eject
    ''' branches record a decision, and they do it in shared flags. In the ejecting and reloading
    ''' modes the button just hides the button panel.
    ''' </summary>
    Private Sub btnDiskManagerCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiskManagerCancle.Click
        Select Case Me.Tag
            Case "Rotation Editor"
                ' A Yes answer throws away the grid edits by reloading the stored list into
                ' Globals.RotationDrivesList and posting it back to the grid. A No answer leaves
                ' the grid as it is.
                If IsTheRotationListChanged() = True Then
                    Select EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would you like to ignore all changes?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Rotation Editor", Me)
                        Case Windows.Forms.DialogResult.Yes
                            SOLROTIA.DataType.DiskDrive.LoadRotationList(Globals.RotationDrivesList)
                            PostRotationList(Globals.RotationDrivesList)
                        Case Windows.Forms.DialogResult.No
                    End Select
                End If

            Case "Ejecting Drive" : PanelButtons.Visible = False
            Case "Reloading Drive" : PanelButtons.Visible = False

            Case "Firmware Download"
                Dim FirmwareUpgradeChoice = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would you like to Cancel the Upgarde?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Firmware Upgrade", Me)

                If FirmwareUpgradeChoice = Windows.Forms.DialogResult.Yes Then
                    ' Only sets the global abort flag. Cancelling here does not stop anything
                    ' directly.
                    Globals.AbortDownLoad = True
                End If
            Case "Rotation - Ejecting"
                Dim StopEject As Windows.Forms.DialogResult
                StopEject = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would like to stop the eject process?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Eject Process", Me)
                If StopEject = Windows.Forms.DialogResult.Yes Then
                    ' The button's own Tag holds the stop request, so it carries a Boolean here
                    ' instead of text.
                    btnDiskManagerCancle.Tag = True
                End If
        End Select

    End Sub
    ''' <summary>
    ''' After the Frequency drop-down closes on the active row, this swaps the row's editors. Weekly
    ''' shows a week-day list and the time-only editor. Monthly hides the week day and uses the
    ''' date-and-time editor, because a monthly rotation needs a full date. Both editors are the
    ''' shared Globals controls set up in ugrRotationDrives_InitializeLayout.
    ''' </summary>
    Private Sub ugrRotationDrives_AfterCellListCloseUp(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugrRotationDrives.AfterCellListCloseUp
        Dim ActiveRow = ugrRotationDrives.ActiveRow
        If ActiveRow Is Nothing Then Exit Sub

        Dim aRow As Infragistics.Win.UltraWinGrid.UltraGridRow = e.Cell.Row
        ' Edits reported for any row other than the active one are ignored.
        If aRow.Index <> ActiveRow.Index Then Exit Sub

        Dim Cell As Infragistics.Win.UltraWinGrid.UltraGridCell = e.Cell
        Select Case Cell.Column.Key
            Case "Frequency"
                Select Case Cell.Text
                    Case "Weekly"
                        ugrRotationDrives.Rows(aRow.Index).Cells("Week Day").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                        ugrRotationDrives.Rows(aRow.Index).Cells("Time").EditorComponent = Globals.TimeControl
                        aRow.Cells("Week Day").Hidden = False

                    Case "Monthly"
                        ugrRotationDrives.Rows(aRow.Index).Cells("Week Day").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Edit
                        ugrRotationDrives.Rows(aRow.Index).Cells("Time").EditorComponent = Globals.DateControl
                        aRow.Cells("Week Day").Hidden = True

                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Marks the active row as unsaved. The save icon and a True Tag on its "#" cell are what
    ''' ugrRotationDrives_ClickCell later checks to offer a save. The save button's Tag is bumped as
    ''' a running count of pending edits.
    ''' </summary>
    Private Sub ugrRotationDrives_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugrRotationDrives.CellChange
        Dim ActiveRow = ugrRotationDrives.ActiveRow
        If ActiveRow Is Nothing Then Exit Sub
        Dim aRow As Infragistics.Win.UltraWinGrid.UltraGridRow = e.Cell.Row
        If aRow.Index <> ActiveRow.Index Then Exit Sub
        ugrRotationDrives.Rows(aRow.Index).Cells("#").Appearance.Image = My.Resources.save3
        ugrRotationDrives.Rows(aRow.Index).Cells("#").Tag = True
        SaveRotationListButton.Enabled = True
        SaveRotationListButton.Tag += 1

    End Sub
    Private Sub ugrRotationDrives_ClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles ugrRotationDrives.ClickCell
        Dim aPoint As Point = ugrRotationDrives.PointToClient(Windows.Forms.Control.MousePosition)
        Dim ActiveRow = ugrRotationDrives.ActiveRow

        ' With no active row there is nothing to edit, so the info box prompts the user to add a
        ' row instead.
        If ActiveRow Is Nothing Then
            TBDriveRotationInfo.Text = "Double click on an empty row to add drive rotation"
            TBDriveRotationInfo.ForeColor = Color.Red
            Exit Sub
        End If

        Dim aRow As Infragistics.Win.UltraWinGrid.UltraGridRow = e.Cell.Row
        If aRow.Index <> ActiveRow.Index Then Exit Sub

        Dim Cell As Infragistics.Win.UltraWinGrid.UltraGridCell = e.Cell
        Select Case Cell.Column.Key
            Case "#"
                ' Saving is offered only on a row that was marked unsaved, and only after the
                ' notes box no longer holds the placeholder text that AddNewRotaion and the
                ' double-click handler put there.
                If Cell.Tag = True Then
                    If Me.TBRottionNotes.Text = "Type here your notes" Then
                        EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Please type some notes", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.Ok, "Rotation Editor", Me)
                        Exit Sub
                    End If
                    Dim choice = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would you like to save current rotation?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Rotation Editor", Me)

                    If choice = Windows.Forms.DialogResult.Yes Then
                        ' Hands the row to UpdateDriveRotationList only after the user confirms
                        ' with Yes.
                        UpdateDriveRotationList(aRow, True)


                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Only a row with index -1, the empty row the grid's hints refer to, starts a new rotation.
    ''' Double-clicking an existing row does nothing. The drive used is the one held in
    ''' SwapExplorerBar.Tag.
    ''' </summary>
    Private Sub ugrRotationDrives_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugrRotationDrives.DoubleClickRow
        Dim drive As SOLROTIA.DataType.DiskDrive = CType(SwapExplorerBar.Tag, SOLROTIA.DataType.DiskDrive)
        Dim aRow = e.Row
        If aRow.Index <> -1 Then Exit Sub
        AddNewRotaion(drive)
        ' The notes box is reset to red placeholder text, which blocks saving until real notes are
        ' typed.
        TBDriveRotationInfo.Text = ""
        TBDriveRotationInfo.ForeColor = Color.Blue
        TBRottionNotes.Text = "Type here your notes"
        TBRottionNotes.ForeColor = Color.Red

    End Sub
    ''' <summary>
    ''' Adds a rotation for the given drive only if IsCurrentRotationSettingValid accepts it. The
    ''' row defaults to Weekly, today's week day (for example "Monday") and the current time, and
    ''' takes the drive's model and serial number.
    ''' </summary>
    Private Sub AddNewRotaion(ByVal drive As SOLROTIA.DataType.DiskDrive)
        If IsCurrentRotationSettingValid(drive) = False Then
            Exit Sub
        End If
        Dim aRow As Infragistics.Win.UltraWinDataSource.UltraDataRow = Nothing
        ' The new row is added to the data source. The grid row to style is then taken as the last
        ' one, at Rows.Count - 1, which assumes grid rows follow data source order.
        aRow = UDSRotaionDrives.Rows.Add
        aRow("Frequency") = "Weekly"
        aRow("#") = ugrRotationDrives.Rows.Count
        aRow("Week Day") = Now.DayOfWeek.ToString
        aRow("Time") = Now
        aRow("Drive Model Number") = drive.DD4DeviceInformation.DriveModelNumber
        aRow("Serial #") = drive.DD4DeviceInformation.DriveSerialNimber
        aRow("ID") = GenerateRotationID()
        ' Marks the new row unsaved in the same way ugrRotationDrives_CellChange does, so the "#"
        ' cell offers a save.
        ugrRotationDrives.Rows(UDSRotaionDrives.Rows.Count - 1).Cells("#").Appearance.Image = My.Resources.save3
        ugrRotationDrives.Rows(UDSRotaionDrives.Rows.Count - 1).Cells("#").Tag = True
        SaveRotationListButton.Enabled = True
        SaveRotationListButton.Tag += 1

        ' Activating the new row lets the active-row checks in the click and change handlers
        ' accept it.
        ugrRotationDrives.ActiveRow = ugrRotationDrives.Rows(UDSRotaionDrives.Rows.Count - 1)

        TBRottionNotes.Text = "Type here your notes"

    End Sub

    ''' <summary>
    ''' Same as AddNewRotaion but without validation and without a drive. The model is set to "not
    ''' configured", which makes the context menu offer "Load Drive" and makes CollectAllRotation
    ''' leave IsValid False.
    ''' </summary>
    Private Sub AddNewRotaionDoNotVerify(ByVal drive As SOLROTIA.DataType.DiskDrive)

        Dim aRow As Infragistics.Win.UltraWinDataSource.UltraDataRow = Nothing
        aRow = UDSRotaionDrives.Rows.Add
        aRow("Frequency") = "Weekly"
        aRow("#") = ugrRotationDrives.Rows.Count
        aRow("Week Day") = Now.DayOfWeek.ToString
        aRow("Time") = Now
        aRow("Drive Model Number") = "not configured"
        aRow("Serial #") = ""
        aRow("ID") = GenerateRotationID()

        ugrRotationDrives.Rows(UDSRotaionDrives.Rows.Count - 1).Cells("#").Appearance.Image = My.Resources.save3
        ugrRotationDrives.Rows(UDSRotaionDrives.Rows.Count - 1).Cells("#").Tag = True
        SaveRotationListButton.Enabled = True
        SaveRotationListButton.Tag += 1

        ugrRotationDrives.ActiveRow = ugrRotationDrives.Rows(UDSRotaionDrives.Rows.Count - 1)

        TBRottionNotes.Text = "Type here your notes"


    End Sub

    ''' <summary>
    ''' Builds an ID from the current DateTime ticks, in 100-nanosecond units. It is compared only
    ''' against IDs already in Globals.RotationDrivesList, not against unsaved grid rows. On the
    ''' first clash it waits 10 ms, takes a fresh tick value and stops scanning, so the new value is
    ''' not compared again.
    ''' </summary>
    Public Function GenerateRotationID() As String
        GenerateRotationID = Now.Ticks.ToString
        For Each Rotation In Globals.RotationDrivesList
            If Rotation.ID = GenerateRotationID Then
                Thread.Sleep(10)
                GenerateRotationID = Now.Ticks.ToString
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Returns the zero-based position of the saved rotation with this ID in
    ''' Globals.RotationDrivesList, or -1 if none matches. With IDs "A", "B", "C", the ID "C" gives
    ''' 2.
    ''' </summary>
    Private Function GetRotationIndexByID(ByVal ID As String) As Integer
        Dim count As Integer = 0
        For Each Rotation In Globals.RotationDrivesList
            If Rotation.ID = ID Then
                Return count
            End If
            count += 1
        Next

        Return -1

    End Function


    Private Sub ugrRotationDrives_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugrRotationDrives.InitializeLayout


        ' The date and time editors are shared Globals objects, so these settings also apply
        ' wherever else they are used.
        Globals.DateControl.SpinWrap = True


        Globals.DateControl.MaskInput = "{LOC}mm/dd/yyyy hh:mm tt"
        Globals.DateControl.FormatString = "MMMM/dd/yyyy hh:mm tt"
        Globals.DateControl.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Globals.DateControl.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        ' MinDate is fixed to the moment the layout is built, so dates and times earlier than that
        ' cannot be chosen until the layout is built again.
        Globals.DateControl.MinDate = Now

        Globals.TimeControl.MaskInput = "h:mm tt"
        Globals.TimeControl.SpinWrap = True
        Globals.TimeControl.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Globals.TimeControl.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never
        Globals.TimeControl.MinDate = Now

        ' Time defaults to the time-only editor, matching the Weekly default of new rows.
        ' ugrRotationDrives_AfterCellListCloseUp swaps it per cell when the frequency changes.
        e.Layout.Bands(0).Columns("Time").EditorComponent = Globals.TimeControl

        ' Frequency can only be picked from the FrequencyValues list. Its button shows only once
        ' the cell is activated.
        ugrRotationDrives.DisplayLayout.Bands(0).Columns("Frequency").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
        ugrRotationDrives.DisplayLayout.Bands(0).Columns("Frequency").ValueList = FrequencyValues
        ugrRotationDrives.DisplayLayout.Bands(0).Columns("Frequency").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.OnCellActivate
        : e.Layout.Bands(0).Columns("#").MaxWidth = 80
        : e.Layout.Bands(0).Columns("#").Width = 80
        : e.Layout.Bands(0).Columns("#").LockedWidth = True
        : e.Layout.Bands(0).Columns("#").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        : e.Layout.Bands(0).Columns("Frequency").MaxWidth = 180
        : e.Layout.Bands(0).Columns("Frequency").Width = 180
        : e.Layout.Bands(0).Columns("Frequency").LockedWidth = True
        : e.Layout.Bands(0).Columns("Frequency").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled


        ' Week Day can only be picked from the Days list. Its values are compared to DayOfWeek
        ' names when the menu decides whether to offer Start Rotation.
        ugrRotationDrives.DisplayLayout.Bands(0).Columns("Week Day").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
        ugrRotationDrives.DisplayLayout.Bands(0).Columns("Week Day").ValueList = Days
        ugrRotationDrives.DisplayLayout.Bands(0).Columns("Week Day").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.OnCellActivate
        : e.Layout.Bands(0).Columns("Week Day").MaxWidth = 180
        : e.Layout.Bands(0).Columns("Week Day").Width = 180
        : e.Layout.Bands(0).Columns("Week Day").LockedWidth = True
        : e.Layout.Bands(0).Columns("Week Day").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled

        ' These columns stay in the data source for CollectAllRotation and the ID lookup, but are
        ' not shown.
        e.Layout.Bands(0).Columns("IsValid").Hidden = True
        e.Layout.Bands(0).Columns("Last Configured").Hidden = True
        e.Layout.Bands(0).Columns("Last Time Connected").Hidden = True
        e.Layout.Bands(0).Columns("Notes").Hidden = True
        e.Layout.Bands(0).Columns("ID").Hidden = True
        e.Layout.Bands(0).Columns("Drive Model Number").MaxWidth = 300
        e.Layout.Bands(0).Columns("Drive Model Number").Width = 300
        e.Layout.Bands(0).Columns("Drive Model Number").LockedWidth = True
        e.Layout.Bands(0).Columns("Drive Model Number").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        e.Layout.Bands(0).Columns("Drive Model Number").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Edit

        e.Layout.Bands(0).Columns("Serial #").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        e.Layout.Bands(0).Columns("Serial #").MaxWidth = 150
        e.Layout.Bands(0).Columns("Serial #").Width = 150
        e.Layout.Bands(0).Columns("Serial #").LockedWidth = True
        e.Layout.Bands(0).Columns("Serial #").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Edit


        ugrRotationDrives.DisplayLayout.Bands(0).Columns("Time").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.OnCellActivate
        ugrRotationDrives.DisplayLayout.Bands(0).Columns("Time").CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        e.Layout.Bands(0).Columns("Time").Width = 350

        ' Columns cannot be moved or swapped and rows cannot be deleted through the grid UI.
        ' Deleting goes through the context menu.
        e.Layout.Bands(0).Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        e.Layout.Bands(0).Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect


        e.Layout.Bands(0).Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        e.Layout.Bands(0).Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        ugrRotationDrives.DisplayLayout.Bands(0).Columns("#").CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Right


        ugrRotationDrives.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor = Color.SkyBlue
        ugrRotationDrives.DisplayLayout.Bands(0).Columns("Frequency").Header.ToolTipText = "How often to rotate?"
        ugrRotationDrives.DisplayLayout.Bands(0).Columns("Time").Header.ToolTipText = "Reminder Time"
        ugrRotationDrives.DisplayLayout.Bands(0).Columns("Week Day").Header.ToolTipText = "Day of the week"
        ugrRotationDrives.DisplayLayout.Bands(0).Columns("Drive Model Number").Header.ToolTipText = "Model of your drive"
        ugrRotationDrives.DisplayLayout.Bands(0).Columns("Serial #").Header.ToolTipText = "Drive Serial Number"
        ' Each layout pass creates a new menu strip and attaches a new Opening handler to it. The
        ' single placeholder item keeps the strip from being empty until the Opening handler
        ' rebuilds the items.
        ugrRotationDrives.ContextMenuStrip = New ContextMenuStrip
        ugrRotationDrives.ContextMenuStrip.Items.Clear()
        ugrRotationDrives.ContextMenuStrip.Items.Add("Dammy")
        AddHandler ugrRotationDrives.ContextMenuStrip.Opening, AddressOf ugrRotationDrives_Openning
    End Sub
    ''' <summary>
    ''' Rebuilds the menu for the row under the mouse. It hit-tests the pointer, takes the cell
    ''' there and adds only the actions that fit that row and the drive held in the grid's Tag. Each
    ''' action's Tag carries the row for its click handler.
    ''' </summary>
    Private Sub ugrRotationDrives_Openning(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim grid As Type = sender.GetType
        Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell
        Dim aRow As Infragistics.Win.UltraWinGrid.UltraGridRow

        Dim aPoint As Point = ugrRotationDrives.PointToClient(Windows.Forms.Control.MousePosition)
        Dim uiele As Infragistics.Win.UIElement
        Dim grelem As Infragistics.Win.UltraWinGrid.UltraGridUIElement
        grelem = ugrRotationDrives.DisplayLayout.UIElement
        uiele = grelem.ElementFromPoint(New Point(aPoint.X, aPoint.Y))

        Dim drive As SOLROTIA.DataType.DiskDrive = ugrRotationDrives.Tag


        Try
            ' If the element under the pointer is not a cell, for example a header, this
            ' assignment fails and the menu is cancelled.
            cell = uiele.SelectableItem
        Catch ex As Exception
            e.Cancel = True
        End Try
        Try
            aRow = cell.Row
        Catch ex As Exception
            e.Cancel = True
            Exit Sub
        End Try
        If aRow Is Nothing Then

            e.Cancel = True
            Exit Sub
        End If

        ' Rows painted light gray never get a menu.
        If aRow.Appearance.BackColor = Color.LightGray Then
            e.Cancel = True
            Exit Sub
        End If
        ugrRotationDrives.ContextMenuStrip.Items.Clear()

        ' The empty row only gets a hint item and no actions.
        If aRow.Index = -1 Then
            ugrRotationDrives.ContextMenuStrip.Items.Add("Double click an emptry row to add a drive to the rotation list")
            Exit Sub
        End If

        aRow.Tag = drive
        ' Any exception below, for example no drive in the grid's Tag, ends item building and is
        ' traced. The menu then shows the items added before it, plus Delete.
        Try
            ' Eject is offered only when the drive in the grid's Tag has the same model and serial
            ' number as this row.
            If drive.DD4DeviceInformation.DriveModelNumber = ugrRotationDrives.Rows(aRow.Index).Cells("Drive Model Number").Value Then 'Verify loaded drive is in the list
                If drive.DD4DeviceInformation.DriveSerialNimber = ugrRotationDrives.Rows(aRow.Index).Cells("Serial #").Value Then  'Verify loaded drive is in the list
                    ugrRotationDrives.ContextMenuStrip.Items.Add("Eject Drive", My.Resources.Eject, AddressOf EjectDrive_Click).Tag = aRow

                End If
            End If

            If aRow.Cells("Drive Model Number").Value = "not configured" Then
                ugrRotationDrives.ContextMenuStrip.Items.Add("Load Drive", Nothing, AddressOf LoadNewDrive_Click).Tag = aRow
            Else
                ' Start Rotation is offered for a configured row whose drive is not the one
                ' loaded, if it is monthly or if its week day equals today. The day comparison
                ' ignores case, so "Monday" matches "monday".
                If Not IfDriveLoaded(aRow, drive) Then
                    If aRow.Cells("Frequency").Value = "Monthly" OrElse aRow.Cells("Week Day").Value.ToString.ToLower = Now.DayOfWeek.ToString.ToLower Then

                        ugrRotationDrives.ContextMenuStrip.Items.Add("Start Rotation", Nothing, AddressOf StartRotationDrive_Click).Tag = aRow
                    End If
                End If
            End If


        Catch ex As Exception
            System.Diagnostics.Trace.WriteLine("Rotation menu: " & ex.Message)
        End Try

        ' Delete is added whenever the menu opens for a data row, even if building the items above
        ' failed.
        ugrRotationDrives.ContextMenuStrip.Items.Add("Delete Rotation Drive ", My.Resources.Delete_16, AddressOf DeleteRotationDrive_Click).Tag = aRow


    End Sub
    ''' <summary>
    ''' True only when both the model and the serial number equal the given drive's. A mismatch in
    ''' either returns False.
    ''' </summary>
    Private Function IfDriveLoaded(ByVal aRow As Infragistics.Win.UltraWinGrid.UltraGridRow, ByVal drive As SOLROTIA.DataType.DiskDrive) As Boolean
        IfDriveLoaded = True
        If aRow.Cells("Drive Model Number").Value <> drive.DD4DeviceInformation.DriveModelNumber Then Return False
        If aRow.Cells("Serial #").Value <> drive.DD4DeviceInformation.DriveSerialNimber Then Return False
    End Function

    Private Sub LoadNewDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Puts the rotate panel in "ReLoad" mode before filling it with SetRotateDrivesInfo and
        ' bringing it to the front.
        PanelRotateDrives.Tag = "ReLoad"
        SetRotateDrivesInfo()
        PanelRotateDrives.BringToFront()
    End Sub
    Private Sub StartRotationDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Mi As ToolStripItem = sender
        Dim aRow As Infragistics.Win.UltraWinGrid.UltraGridRow = Mi.Tag
        Dim drive As SOLROTIA.DataType.DiskDrive = ugrRotationDrives.Tag
        ' Finds the saved entry by the row's ID. New unsaved rows have no saved entry and leave
        ' Rotation as Nothing.
        Dim Rotation As SOLROTIA.DataType.DataTypes.DayDriveRotation = Nothing
        Dim RotationIndex As Integer = GetRotationIndexByID(CStr(aRow.Cells("ID").Value))
        If RotationIndex <> -1 Then Rotation = Globals.RotationDrivesList.Item(RotationIndex)
        ' Unlike LoadNewDrive_Click, this does not change PanelRotateDrives.Tag, so the panel
        ' keeps whatever mode was set last.
        SetRotateDrivesInfo()
        PanelRotateDrives.BringToFront()

    End Sub
    ''' <summary>
    ''' Removes the row, then rebuilds the whole saved list from every remaining grid row, saves it
    ''' and posts it back. Unsaved edits in other rows are therefore saved as well.
    ''' </summary>
    Private Sub DeleteRotationDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Mi As ToolStripItem = sender
        Dim aRow As Infragistics.Win.UltraWinGrid.UltraGridRow = Mi.Tag
        Dim drive As SOLROTIA.DataType.DiskDrive = ugrRotationDrives.Tag

        ugrRotationDrives.Rows(aRow.Index).Delete()

        TBRottionNotes.Text = ""
        ' CollectAllRotation only appends, so the list must be cleared first or every rotation
        ' would appear twice.
        Globals.RotationDrivesList.Clear()
        CollectAllRotation()
        SOLROTIA.DataType.DiskDrive.SaveDriveRotationList(Globals.RotationDrivesList)
        PostRotationList(Globals.RotationDrivesList)
    End Sub
    ''' <summary>
    ''' Turns every grid row into a DayDriveRotation and appends it to Globals.RotationDrivesList
    ''' without clearing it. A row counts as valid unless its model is the "not configured"
    ''' placeholder.
    ''' </summary>
    Private Sub CollectAllRotation()
        Dim aRotation As New SOLROTIA.DataType.DataTypes.DayDriveRotation
        Dim aRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        For Each aRow In ugrRotationDrives.Rows
            aRotation = New SOLROTIA.DataType.DataTypes.DayDriveRotation
            aRotation.Frequency = CStr(aRow.Cells("Frequency").Value)
            aRotation.WeekDay = CStr(aRow.Cells("Week Day").Value)
            ' CDate converts the Time cell. A value that cannot be read as a date raises an
            ' exception here.
            aRotation.ReminderTime = CDate(aRow.Cells("Time").Value)
            aRotation.ModelNumber = CStr(aRow.Cells("Drive Model Number").Value)
            aRotation.SerialNumber = CStr(aRow.Cells("Serial #").Value)
            aRotation.ID = CStr(aRow.Cells("ID").Value)
            aRotation.Notes = CStr(aRow.Cells("Notes").Value)
            If aRotation.ModelNumber <> "not configured" Then aRotation.IsValid = True
            Globals.RotationDrivesList.Add(aRotation)
        Next
    End Sub

    ''' <summary>
    ''' Takes the drive from SwapExplorerBar.Tag, not from the grid's Tag or the row. It sets the
    ''' rotate panel to "Eject" mode before sending the command.
    ''' </summary>
    Private Sub EjectDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim drive As SOLROTIA.DataType.DiskDrive = CType(SwapExplorerBar.Tag, SOLROTIA.DataType.DiskDrive)
        PanelRotateDrives.Tag = "Eject"
        EzBackupSwapCommand(drive, "Eject")
    End Sub
    Private Sub ReplaceRotationDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
