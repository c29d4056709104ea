' Cell-editing logic for the schedule grid ugrScheduls: it validates a schedule's backup type and
' frequency against the current backup mode, rebuilds the drop-down lists for each cell, and shows
' or hides dependent cells and panels as the user picks values. Each row can carry a lazily loaded
' file-system UltraTree whose Tag points back to the row, so the tree events can find their row
' again. Checking a node marks the row's "Job #" cell as unsaved. Grid events act only on the
' active row, and the value lists FrequencyValues and BackupTypes are shared by all rows and
' rebuilt on demand.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolTip
Imports System.Drawing
Imports System.IO
Imports EDT = EDT.EzUtilities.Helpers
Imports SOLROTIA.DataType.DataTypes ' Because there is a "Folder" type in both Infragistics.Win.UltraWinTree & SOLROTIA.DataType.DataTypes
Imports SOLROTIA.DataType.Enums
Imports SOLROTIA.DataType.ConfigurationSetting
Imports EDT.EzUtilities.Helpers
Imports edtFTPnet
Imports Scripting
Partial Public Class Scheduling_Manager
    Inherits System.Windows.Forms.Form

#Region "Deleaire  Liste box datasource"

    'These will be bound to the ultra drop down in the grid....

#End Region

#Region "check backup type & Frequency arepermitted to the current mode of the software."
    ''' <summary>
    ''' Returns False when the type is barred for the current GlobalModule.BackupMode, and also when
    ''' it is not one of the five type strings listed below; for example "Image Backup" passes in
    ''' Normal mode but fails in Network or Server mode.
    ''' </summary>
    Private Function IsBackupTypeCorrect(ByVal sch As Schedule) As Boolean
        Select Case GlobalModule.BackupMode
            Case SOLROTIA.DataType.GlobalModeul.BackupModes.Network
                If sch.Type = "Image Backup" OrElse sch.Type = "Syncronize" OrElse sch.Type = "Syncronize Data" Then Return False
            Case SOLROTIA.DataType.GlobalModeul.BackupModes.Select_Normall
                ' Just make sure all options are selected....
                If sch.Type = "Image Backup" OrElse (sch.Type = "Selected Files" AndAlso sch.BackupLocation = SOLROTIA.DataType.Enums.BackupLocations.Local) OrElse sch.Type = "New/Modified Files" Then Return False
            Case SOLROTIA.DataType.GlobalModeul.BackupModes.Normal
                If sch.Type = "New/Modified Files" OrElse (sch.Type = "Selected Files" AndAlso sch.BackupLocation = SOLROTIA.DataType.Enums.BackupLocations.Local) OrElse sch.Type = "Syncronize Data" Then Return False
            Case SOLROTIA.DataType.GlobalModeul.BackupModes.Server
                If sch.Type = "New/Modified Files" OrElse sch.Type = "Image Backup" OrElse sch.Type = "Syncronize Data" Then Return False
        End Select
        ' This check runs for every mode, including modes with no case above, so any unknown or
        ' misspelled type string is rejected.
        If (sch.Type <> "Image Backup") AndAlso (sch.Type <> "New/Modified Files") AndAlso (sch.Type <> "Selected Files") AndAlso (sch.Type <> "Syncronize Data") AndAlso (sch.Type <> "Exact Copy") Then
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Only Normal mode restricts frequency, by rejecting "System Shutdown"; every other frequency,
    ''' and every other mode, passes.
    ''' </summary>
    Private Function IsBackupFreqCorrect(ByVal sch As Schedule) As Boolean

        Select Case GlobalModule.BackupMode
            Case SOLROTIA.DataType.GlobalModeul.BackupModes.Normal
                If sch.Frequency = "System Shutdown" Then Return False
        End Select
        Return True
    End Function
#End Region

    ''' <summary>
    ''' Finds the current drive letter of a volume by its serial number, so a volume that is mounted
    ''' under a different letter is still found; for example, a serial now on "G:\" returns "G:\".
    ''' </summary>
    Private Function GetCurrentVolume(ByVal Volume As String, ByVal SerialNumber As String) As String
        For Each Drive As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives
            If Drive.DriveType <> IO.DriveType.CDRom Then
                ' Drives for which IsThatFloopy returns True are skipped before their serial
                ' number is read.
                If IsThatFloopy(Drive) Then Continue For
                ' A drive whose serial cannot be read, such as one that is not ready, throws; the
                ' exception is swallowed and the loop moves on to the next drive.
                Try
                    If Fsys.GetDrive(Drive.Name).SerialNumber = SerialNumber Then
                        Return Drive.Name
                    End If
                Catch ex As Exception

                End Try

            End If

        Next

        ' When no drive matches, the stored name is returned with "???" appended, so "F:\" becomes
        ' "F:\???", which marks the volume as not found.
        Return Volume & "???"
    End Function

    Private Sub UpdateToolBarImages()
        Me.CreateNewScheduleToolStripMenuItem.Image = My.Resources.Calendar
        Me.SaveAllToolStripMenuItem.Image = My.Resources.save3
        Me.DeleteAllSchedulesToolStripMenuItem.Image = My.Resources.Delete_16.ToBitmap
        Me.ExitToolStripMenuItem.Image = My.Resources.Exit_Door
    End Sub

    ''' <summary>
    ''' Builds a fresh file-system tree for a row and wires up its events; the tree's Tag holds the
    ''' row so the handlers can reach the grid cells without a lookup.
    ''' </summary>
    Private Function GetSelectedFilesList(ByVal row As Infragistics.Win.UltraWinGrid.UltraGridRow, ByVal Schedule As Schedule) As UltraTree
        'Reload the previous choices...
        Dim tree As New UltraTree
        tree.Name = "Selected Files"
        tree.Tag = row
        CreateFileSystemTreeView(tree, row)
        AddHandler tree.AfterCheck, AddressOf tree_AfterCheck
        AddHandler tree.AfterExpand, AddressOf tree_Afterexpand
        AddHandler tree.MouseEnterElement, AddressOf tree_MouseEnterElement


        ' Earlier choices are restored only when the schedule's job list file exists; otherwise
        ' the tree keeps the default state from CreateFileSystemTreeView.
        If IO.File.Exists(Schedule.JobList) Then
            LoadJobListToTreeView(Schedule.JobList, tree)
        End If

        ' Loading the saved choices counts as a clean state, so the unsaved marker (Tag False, no
        ' image) is cleared after the tree is filled.
        row.Cells("Job #").Tag = False

        row.Cells("Job #").Appearance.Image = Nothing
        Return tree

    End Function
    ''' <summary>
    ''' Any check change marks the owning row as unsaved by setting the "Job #" cell's Tag to True
    ''' and showing the save image; GetSelectedFilesList resets both.
    ''' </summary>
    Private Sub tree_AfterCheck(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.NodeEventArgs)
        Dim it As Type = sender.GetType
        Dim row As UltraGridRow
        Dim tree As UltraTree = DirectCast(sender, UltraTree)
        row = DirectCast(tree.Tag, Infragistics.Win.UltraWinGrid.UltraGridRow)

        row.Cells("Job #").Appearance.Image = My.Resources.save3
        row.Cells("Job #").Tag = True
        ' The handler is detached while SelectNode and CheckParentsForNode change other nodes'
        ' check states, so those changes do not fire this event again and recurse; it must be
        ' re-attached afterward.
        RemoveHandler tree.AfterCheck, AddressOf tree_AfterCheck
        SelectNode(e.TreeNode, e.TreeNode.CheckedState)
        CheckParentsForNode(e.TreeNode)
        AddHandler tree.AfterCheck, AddressOf tree_AfterCheck


    End Sub
    ''' <summary>
    ''' Child nodes are loaded lazily: an unexpanded folder holds a single placeholder child keyed
    ''' as the parent key plus "\FAKE_NODE".
    ''' </summary>
    Private Sub tree_Afterexpand(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.NodeEventArgs)
        Dim it As Type = sender.GetType
        Dim tree As UltraTree = DirectCast(sender, UltraTree)
        Dim Fake_NODE As UltraTreeNode
        Try
            ' When no placeholder exists, the indexer throws and the exception is caught, which
            ' leaves Fake_NODE as Nothing so the node is not reloaded.
            Fake_NODE = e.TreeNode.Nodes(e.TreeNode.Key & "\" & "FAKE_NODE")

        Catch ex As Exception

        End Try
        ' Make sure that this tree node has another node that is needed to be loaded or not. Because this event that concern with loaded treenode can not go to the loop
        If (Not Fake_NODE Is Nothing) Then
            ' The placeholder is removed and the real children are loaded from the path in the
            ' node's Key.
            e.TreeNode.Nodes.Clear()
            PopulateFileTreeNode(e.TreeNode.Key, e.TreeNode)
            e.TreeNode.Update()
        End If
        ' Children that were just loaded do not take on the parent's check automatically, so a
        ' checked parent is applied again to them with the AfterCheck handler detached.
        If e.TreeNode.CheckedState = CheckState.Checked Then
            RemoveHandler tree.AfterCheck, AddressOf tree_AfterCheck
            SelectNode(e.TreeNode, e.TreeNode.CheckedState)
            AddHandler tree.AfterCheck, AddressOf tree_AfterCheck
        End If


    End Sub

    ''' <summary>
    ''' Only "Daily" changes anything here: it switches the Days cell to a free-text editor. Every
    ''' other frequency leaves the cell unchanged.
    ''' </summary>
    Private Sub AdjustCellsValueLists(ByVal sch As Schedule, ByVal row As Integer)
        Select Case sch.Frequency

            Case "Daily"
                Me.ugrScheduls.Rows(row).Cells("Days").Style = ColumnStyle.Edit

        End Select
    End Sub

#Region "Tooltip display ...."
    ''' <summary>
    ''' Shows a tooltip listing the extensions of a "file types" entry while the mouse is over a
    ''' node's text, and clears the tooltip when it moves onto any other element.
    ''' </summary>
    Private Sub tree_MouseEnterElement(ByVal sender As Object, ByVal e As UIElementEventArgs)


        Dim it As Type = sender.GetType

        Dim tree As UltraTree = DirectCast(sender, UltraTree)

        If TypeOf e.Element Is NodeTextUIElement Then
            Dim RectforNode As Rectangle = e.Element.Rect

            Dim Point As New Point(RectforNode.X, e.Element.Rect.Y)
            ' The node is looked up from the left/top corner of the text element's rectangle, so
            ' it is the node whose text was entered.
            Dim nodeUnderMouse As UltraTreeNode = tree.GetNodeFromPoint(Point)
            Dim str As String = String.Empty

            If Not nodeUnderMouse Is Nothing Then
                If Not nodeUnderMouse.Parent Is Nothing Then
                    ' The node's position under its parent (Index) selects the row of
                    ' FileTypeExtensions.m_FileTypeExts, so the child order must match that
                    ' array's order.
                    If nodeUnderMouse.Parent.Text.ToLower.Contains("file types") Then
                        Try
                            For j = 0 To FileTypeExtensions.m_FileTypeExts(nodeUnderMouse.Index).Length - 1
                                str += FileTypeExtensions.m_FileTypeExts(nodeUnderMouse.Index)(j)
                                ' Layout example with six extensions a to f: j=0 to 3 each get ",
                                ' " plus a tab, j=4 ends the line, and j=5 is last with no
                                ' separator, so the first line holds five entries and later lines
                                ' hold four.
                                If j <> 0 AndAlso j Mod 4 = 0 Then
                                    str += vbCrLf
                                Else
                                    If j <> FileTypeExtensions.m_FileTypeExts(nodeUnderMouse.Index).Length - 1 Then
                                        str += ", " & vbTab
                                    End If
                                End If

                            Next
                            Dim tooltip As New UltraToolTipInfo(str, ToolTipImage.Default, "File Extensions", DefaultableBoolean.True)
                            Me.ToolTipManager.SetUltraToolTip(tree, tooltip)
                            Me.ToolTipManager.ShowToolTip(tree)
                        Catch ex As IndexOutOfRangeException
                        End Try
                    End If
                End If
            End If
        Else
            Try
                Me.ToolTipManager.SetUltraToolTip(tree, Nothing)
                Me.ToolTipManager.HideToolTip()
            Catch ex As Exception

            End Try
        End If
    End Sub
#End Region

#Region "Control Each fre vs next run Operation execution...."
    ''' <summary>
    ''' Fires after a cell value changes, and acts only when the change is in the active row, so
    ''' programmatic updates to other rows are ignored.
    ''' </summary>
    Private Sub ugrScheduls_AfterCellUpdate(ByVal sender As Object, ByVal e As CellEventArgs) Handles ugrScheduls.AfterCellUpdate

        Dim ActiveRow As UltraGridRow = Me.ugrScheduls.ActiveRow
        Dim ModifiedDate As DateTime
        If ActiveRow Is Nothing Then Return

        Dim r As UltraGridRow = e.Cell.Row
        If ActiveRow Is Nothing Then Return
        If r.Index <> ActiveRow.Index Then Return
        Select Case e.Cell.Column.Key
            Case "Frequency"
                ' Days and Next Run are first shown again, and then only the event-triggered
                ' frequencies hide them, so switching from an event back to a timed frequency
                ' brings the cells back.
                Me.NoneEventGroupsetting(r.Index, False)
                Select Case e.Cell.Text
                    Case "System Shutdown"
                        Me.NoneEventGroupsetting(r.Index, True)

                    Case "EzTouch Button Pressed"
                        ' For the EzTouch frequency, IsEzTouchPreferanceEnabled is called and Next
                        ' Run is switched to the plain editor style, even though the cell is
                        ' hidden on the line before.
                        IsEzTouchPreferanceEnabled()
                        Me.NoneEventGroupsetting(r.Index, True)
                        Me.ugrScheduls.Rows(r.Index).Cells("Next Run").Style = ColumnStyle.Edit

                    Case "Backup Drive Connection(USB)"
                        Me.NoneEventGroupsetting(r.Index, True)


                    Case "Hourly"
                        ' Each timed frequency gives Days its own editor and a default value:
                        ' Hourly uses the Hourly list with "Every 1 Hour", Daily uses free text
                        ' "Every Day", and Weekly uses the Days list with "Monday".
                        Me.ugrScheduls.Rows(r.Index).Cells("Days").Style = ColumnStyle.DropDownList
                        Me.ugrScheduls.Rows(r.Index).Cells("Days").ValueList = Me.Hourly
                        Me.ugrScheduls.Rows(r.Index).Cells("Days").Value = "Every 1 Hour"

                    Case "Daily"
                        Me.ugrScheduls.Rows(r.Index).Cells("Days").Style = ColumnStyle.Edit

                        Me.ugrScheduls.Rows(r.Index).Cells("Days").Value = "Every Day"
                    Case "Weekly"
                        Me.ugrScheduls.Rows(r.Index).Cells("Days").Style = ColumnStyle.DropDownList
                        Me.ugrScheduls.Rows(r.Index).Cells("Days").ValueList = Days
                        Me.ugrScheduls.Rows(r.Index).Cells("Days").Value = "Monday"
                    Case Else

                End Select
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' When setting is True, both the Days and Next Run cells of the row are hidden, because
    ''' event-triggered frequencies use neither cell.
    ''' </summary>
    Private Sub NoneEventGroupsetting(ByVal row As Integer, ByVal setting As Boolean)
        Me.ugrScheduls.Rows(row).Cells("Days").Hidden = setting
        Me.ugrScheduls.Rows(row).Cells("Next Run").Hidden = setting
    End Sub
#End Region


    ''' <summary>
    ''' Resets the CC and Save flags to False and clears WeekDay on the given schedule.
    ''' </summary>
    Private Sub GetCurrentScheduleDefualtSetting(ByVal CurrentSchedule As Schedule)
        CurrentSchedule.CC = False
        CurrentSchedule.Save = False
        CurrentSchedule.WeekDay = Nothing


    End Sub
    ' We Have to manage Frequuency list according to situation of other rows
    Private Sub ugrScheduls_BeforeCellListDropDown(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableCellEventArgs) Handles ugrScheduls.BeforeCellListDropDown
        ' Make Sure That frequency List which will be display is that OrginalDisplayList & Has a free setting for Curent Row 
        Dim ActiveRow As UltraGridRow = Me.ugrScheduls.ActiveRow

        ' FrequencyValues is rebuilt just before the Frequency list opens, because it is shared by
        ' all rows and its contents depend on the row being edited.
        If ActiveRow Is Nothing Then Return
        Dim r As UltraGridRow = e.Cell.Row
        Select Case e.Cell.Column.Key
            Case "Frequency"
                'make Sure that System Shutdown is not selected in next otherrows that are except Current Row
                ShouldweRemovedAnyEvnetOptionFromList(r)
        End Select
    End Sub

    ''' <summary>
    ''' Each event-triggered frequency ("System Shutdown", "EzTouch Button Pressed", "Backup Drive
    ''' Connection(USB)") may be used by only one row; an option is left out when any other row
    ''' already uses it. For example, if row 2 has "System Shutdown", rows 0 and 1 will not see it,
    ''' while row 2 still will.
    ''' </summary>
    Private Sub ShouldweRemovedAnyEvnetOptionFromList(ByVal Row As UltraGridRow)
        Dim Permision As String = "Add"

        Dim EzTouchRun As String = ("Add")
        Dim DriveConnectionRun As String = ("Add")
        Dim OrginalVelue As String
        ' The row's current frequency is saved so it can be written back after the shared list is
        ' cleared and refilled.
        OrginalVelue = Me.ugrScheduls.Rows(Row.Index).Cells("Frequency").Value
        ' make Sure that System Shutdown is not selected in next otherrows that are except Current Row

        Me.FrequencyValues.ValueListItems.Clear()
        Me.FrequencyValues.ValueListItems.Add("Hourly")
        Me.FrequencyValues.ValueListItems.Add("Daily")
        Me.FrequencyValues.ValueListItems.Add("Weekly")
        For i = 0 To Me.ugrScheduls.Rows.Count - 1
            If Me.ugrScheduls.Rows(i).Cells("Frequency").Value = "System Shutdown" AndAlso Row.Index <> i Then
                Permision = "Remove"
                Exit For
            End If
        Next
        For i = 0 To Me.ugrScheduls.Rows.Count - 1
            If Me.ugrScheduls.Rows(i).Cells("Frequency").Value = "EzTouch Button Pressed" AndAlso Row.Index <> i Then
                EzTouchRun = "Remove"
                Exit For
            End If
        Next
        For i = 0 To Me.ugrScheduls.Rows.Count - 1
            If Me.ugrScheduls.Rows(i).Cells("Frequency").Value = "Backup Drive Connection(USB)" AndAlso Row.Index <> i Then
                DriveConnectionRun = "Remove"
                Exit For
            End If
        Next
        ' "System Shutdown" is also withheld in Normal and ImageCloudBackup modes, whatever the
        ' other rows hold.
        If Permision = "Add" AndAlso GlobalModule.BackupMode <> SOLROTIA.DataType.GlobalModeul.BackupModes.Normal AndAlso GlobalModule.BackupMode <> SOLROTIA.DataType.GlobalModeul.BackupModes.ImageCloudBackup Then
            Me.FrequencyValues.ValueListItems.Add("System Shutdown")
        End If
        If EzTouchRun = "Add" Then
            Me.FrequencyValues.ValueListItems.Add("EzTouch Button Pressed")
        End If
        If DriveConnectionRun = "Add" Then
            Me.FrequencyValues.ValueListItems.Add("Backup Drive Connection(USB)")
        End If
        Me.ugrScheduls.Rows(Row.Index).Cells("Frequency").Value = OrginalVelue
    End Sub


    ''' <summary>
    ''' Runs when a cell's drop-down closes in the active row; it commits the picked value and then
    ''' changes dependent cells, panels and lists according to the column.
    ''' </summary>
    Private Sub ugrScheduls_AfterCellListCloseUp(ByVal sender As Object, ByVal e As CellEventArgs) Handles ugrScheduls.AfterCellListCloseUp
        Dim BackupLocation As SOLROTIA.DataType.Enums.BackupLocations
        Dim ActiveRow As UltraGridRow
        ' NextRun is a time-only editor, while NextRunDay takes a full date and time. Both set
        ' MinDate to the current moment, so a past time cannot be picked.
        Dim NextRun As New UltraDateTimeEditor
        Dim NextRunDay As New UltraDateTimeEditor
        ActiveRow = Me.ugrScheduls.ActiveRow

        NextRunDay.SpinWrap = True
        NextRunDay.MaskInput = "{LOC}mm/dd/yyyy hh:mm tt"
        NextRunDay.FormatString = "MMMM/dd/yyyy hh:mm tt"
        NextRunDay.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        NextRunDay.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always

        NextRunDay.MinDate = DateAndTime.Now()
        NextRun.MaskInput = "h:mm tt"
        NextRun.SpinWrap = True
        NextRun.SpinButtonDisplayStyle = ButtonDisplayStyle.Always
        NextRun.DropDownButtonDisplayStyle = ButtonDisplayStyle.Never
        NextRun.MinDate = DateAndTime.Now()


        If ActiveRow Is Nothing Then Return
        Dim r As UltraGridRow = e.Cell.Row
        If r.Index <> ActiveRow.Index Then Return

        ' The FTP panel is disabled first and enabled again only by the Remote or Ozio cases
        ' below, or by the final check on Backup To.
        Me.PanelCCFTP.Enabled = False
        Select Case e.Cell.Column.Key
            Case "Next Run"
            Case Else
                ' The displayed Text is copied into Value so the choice is committed at close-up;
                ' Next Run is skipped because its editor manages its own date value.
                r.Cells(e.Cell.Column.Key).Value = r.Cells(e.Cell.Column.Key).Text
        End Select
        ' If a different type of backup is selected, reload the tree view.


        Select Case e.Cell.Column.Key

            Case "Backup Type"
                Select Case e.Cell.Text

                    ' For "Selected Files", Backup To becomes a drop-down whose default depends on
                    ' CurrentConfiguration.BackupMode: Local for Server and Network, and Remote
                    ' (with the FTP panel enabled and the locations reloaded) for Normal and
                    ' Select_Normall.
                    Case "Selected Files"
                        r.Cells("Backup To..").Style = ColumnStyle.DropDownList
                        Select Case CurrentConfiguration.BackupMode
                            Case SOLROTIA.DataType.GlobalModeul.BackupModes.Server
                                r.Cells("Backup To..").Value = SOLROTIA.DataType.Enums.BackupLocations.Local.ToString
                            Case SOLROTIA.DataType.GlobalModeul.BackupModes.Normal
                                r.Cells("Backup To..").Value = SOLROTIA.DataType.Enums.BackupLocations.Remote.ToString
                                Me.PanelCCFTP.Enabled = True
                                Me.ReLoadBackupLocations(SOLROTIA.DataType.Enums.BackupLocations.Remote)
                            Case SOLROTIA.DataType.GlobalModeul.BackupModes.Network
                                r.Cells("Backup To..").Value = SOLROTIA.DataType.Enums.BackupLocations.Local.ToString
                                Me.PanelSelectFilesGroup.Size = New Size(654, 307)
                            Case SOLROTIA.DataType.GlobalModeul.BackupModes.Select_Normall
                                r.Cells("Backup To..").Value = SOLROTIA.DataType.Enums.BackupLocations.Remote.ToString
                                Me.PanelCCFTP.Enabled = True

                                Me.ReLoadBackupLocations(SOLROTIA.DataType.Enums.BackupLocations.Remote)
                            Case Else

                        End Select
                    Case Else


                        ' Every other backup type is fixed to Local, and the cell uses the plain
                        ' editor style.
                        r.Cells("Backup To..").Style = ColumnStyle.Edit
                        r.Cells("Backup To..").Value = SOLROTIA.DataType.Enums.BackupLocations.Local.ToString

                End Select

                ' The row's file tree is rebuilt whenever the backup type changes, whichever type
                ' was chosen.
                PopulateSchedulesSelectedFilesTree(r)
            Case "Frequency"
                Me.NoneEventGroupsetting(r.Index, False)
                Select Case e.Cell.Text
                    Case "System Shutdown"
                        Me.NoneEventGroupsetting(r.Index, True)
                    Case "EzTouch Button Pressed"
                        Me.NoneEventGroupsetting(r.Index, True)
                    Case "Backup Drive Connection(USB)"
                        Me.NoneEventGroupsetting(r.Index, True)

                    Case "Hourly"
                        Me.ugrScheduls.Rows(r.Index).Cells("Days").Style = ColumnStyle.DropDownList
                        Me.ugrScheduls.Rows(r.Index).Cells("Days").ValueList = Me.Hourly
                        Me.ugrScheduls.Rows(r.Index).Cells("Days").Value = "Every 1 Hour"
                        ' Unlike AfterCellUpdate, this path also assigns the date-and-time editor
                        ' to Next Run. The Weekly case here does not set a default day.
                        Me.ugrScheduls.Rows(r.Index).Cells("Next Run").EditorComponent = NextRunDay

                    Case "Daily"
                        Me.ugrScheduls.Rows(r.Index).Cells("Days").Style = ColumnStyle.Edit

                        Me.ugrScheduls.Rows(r.Index).Cells("Days").Value = "Every Day"
                        Me.ugrScheduls.Rows(r.Index).Cells("Next Run").EditorComponent = NextRunDay


                    Case "Weekly"
                        Me.ugrScheduls.Rows(r.Index).Cells("Days").Style = ColumnStyle.DropDownList
                        Me.ugrScheduls.Rows(r.Index).Cells("Days").ValueList = Days
                        Me.ugrScheduls.Rows(r.Index).Cells("Next Run").EditorComponent = NextRunDay
                    Case Else

                End Select
            Case "Backup To.."
                ' Remove the volume that is currently marked as backuped to from the list of guest volumes
                Me.RemoveCurrentBackupVolumeFromGuestVolume(DirectCast(Me.ugrScheduls.Rows(r.Index).Cells("Backup Type").Tag, UltraTree), r)

                ' The panel is narrow (289) for remote destinations; Local widens it to 654 and
                ' returns early, which skips AdjusteGuestVolumes, the location reload and the
                ' final FTP panel check.
                Me.PanelSelectFilesGroup.Size = New Size(289, 307)
                Select Case e.Cell.Text
                    Case SOLROTIA.DataType.Enums.BackupLocations.Local.ToString
                        Me.PanelSelectFilesGroup.Size = New Size(654, 307)
                        Return
                    Case SOLROTIA.DataType.Enums.BackupLocations.Remote.ToString
                        BackupLocation = SOLROTIA.DataType.Enums.BackupLocations.Remote
                        Me.PanelCCFTP.Enabled = True

                        Me.PanelLocalDevices.BringToFront()
                    Case SOLROTIA.DataType.Enums.BackupLocations.Ozio.ToString

                        BackupLocation = SOLROTIA.DataType.Enums.BackupLocations.Ozio
                        Me.PanelSites.BringToFront()
                        Me.PanelCCFTP.Enabled = True

                End Select
                ' Remove the users choice from the lis of guest volues.
                'Build new list, (we may need to add it back once the value changes back to local and is on this list)
                AdjusteGuestVolumes(r, BackupLocation)
                ' Here we are going to check the destination type combo box and show the correct combo box...
                Me.ReLoadBackupLocations(BackupLocation)


        End Select
        ' Run for every column after the cases above, so the FTP panel stays enabled whenever the
        ' row's destination is Remote or Ozio, even when another column was edited.
        If r.Cells("Backup To..").Text = SOLROTIA.DataType.Enums.BackupLocations.Remote.ToString OrElse ((r.Cells("Backup To..").Value = SOLROTIA.DataType.Enums.BackupLocations.Ozio.ToString)) Then
            Me.PanelCCFTP.Enabled = True
        End If

    End Sub

#Region "Load Backup Types for each backup mode"

    ''' <summary>
    ''' The shared BackupTypes list is rebuilt from CurrentConfiguration.BackupMode. "Selected
    ''' Files" is offered in Normal and Select_Normall only when AlllowCarbonCopy is True, and any
    ''' mode not listed here leaves the list empty.
    ''' </summary>
    Private Sub SetBackupTypes()
        Me.BackupTypes.ValueListItems.Clear()
        Select Case CurrentConfiguration.BackupMode
            Case SOLROTIA.DataType.GlobalModeul.BackupModes.Server
                Me.BackupTypes.ValueListItems.Add("Selected Files")
            Case SOLROTIA.DataType.GlobalModeul.BackupModes.Normal

                Me.BackupTypes.ValueListItems.Add("Image Backup")
                If Me.AlllowCarbonCopy Then
                    Me.BackupTypes.ValueListItems.Add("Selected Files")
                End If
            Case SOLROTIA.DataType.GlobalModeul.BackupModes.Network

                Me.BackupTypes.ValueListItems.Add("New/Modified Files")

                Me.BackupTypes.ValueListItems.Add("Selected Files")
            Case SOLROTIA.DataType.GlobalModeul.BackupModes.Select_Normall
                Me.BackupTypes.ValueListItems.Add("Syncronize Data")
                If Me.AlllowCarbonCopy Then
                    Me.BackupTypes.ValueListItems.Add("Selected Files")
                End If
        End Select

    End Sub

#End Region

End Class
