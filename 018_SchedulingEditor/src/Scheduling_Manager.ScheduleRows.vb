' Drives the schedule grid of the scheduling form: activating a row restyles its cells and shows
' the file tree, frequency list and backup-location panels that fit its backup type. Each grid
' row's Tag holds a schedule ID, which GetScheduleByID resolves against the Schedules list,
' falling back to DefualtSchedule. Each row's own file-selection UltraTree is kept in the Tag of
' its "Backup Type" cell, and the job-list path is kept in the Tag of its "Frequency" cell.
' AddNewSchedule fills both Tags before making the row active, so row activation can find them.
' Registry preference reads and tick-based schedule IDs support these steps.
Imports System.IO
Imports System.Threading
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.Misc
Imports Microsoft.Win32
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.DataTypes
Imports SOLROTIA.DataType.Enums

Partial Public Class Scheduling_Manager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each activation first restores default styles and lists, then lets the backup-type branch
    ''' below override them, so state left from the previously active row does not carry over.
    ''' </summary>
    Private Sub ugrScheduls_AfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugrScheduls.AfterRowActivate
        Dim row As UltraGridRow = ugrScheduls.ActiveRow
        If row Is Nothing = True Then Exit Sub
        'format selected row
        row.Cells("Backup Type").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList 'set to combo 
        ' If the ID is not in Schedules, this yields DefualtSchedule stamped with the row's ID,
        ' which is the case for rows added by AddNewSchedule and not yet saved.
        Dim Schedule As Schedule = GetScheduleByID(row.Tag)

        ' Exceptions in these default resets are swallowed, so the type-specific setup below still
        ' runs if one of them fails.
        Try
            'set frequecy intervall list 
            ugrScheduls.DisplayLayout.Bands(0).Columns("Frequency").ValueList = FrequencyValues
            row.Cells("Backup To..").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Edit
            GBCCLocation.Text = "Backup Locations"
            UTreeSites.Nodes.Clear() 'clear tree  
        Catch ex As Exception

        End Try

        Select Case row.Cells("Backup Type").Value
            Case "Exact Copy"
                Try
                    ' For "Exact Copy" the type cell loses its dropdown, and the frequency choices
                    ' narrow to ExactCopyFreqValues in place of the FrequencyValues set above.
                    row.Cells("Backup Type").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Edit  'set DON't to combo 
                    ugrScheduls.DisplayLayout.Bands(0).Columns("Frequency").ValueList = ExactCopyFreqValues
                Catch ex As Exception

                End Try

            Case "Selected Files"
                Try
                    'if all ok let's show the tree this can invlove users to select all media and files in the tree                      
                    row.Cells("Frequency").Tag = Schedule.JobList
                    row.Cells("Backup To..").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                    PopulateSchedulesSelectedFilesTree(row)
                    PanelCCFTP.Enabled = False
                    ' 289x307 is the narrow layout. Only local/removable media widens it to
                    ' 654x307 and leaves through Exit Try, which skips enabling GBCCLocation and
                    ' PanelCCFTP and skips the site-tree selection.
                    PanelSelectFilesGroup.Size = New Size(289, 307)
                    'enable and show next level only imidiate
                    Select Case row.Cells("Backup To..").Text
                        Case SOLROTIA.DataType.Enums.BackupLocations.LocalAndRemovedableMedia.ToString
                            PanelSelectFilesGroup.Size = New Size(654, 307)
                            Exit Try
                        Case SOLROTIA.DataType.Enums.BackupLocations.LocalDevices.ToString
                            ReLoadBackupLocations(SOLROTIA.DataType.Enums.BackupLocations.LocalDevices)
                            PanelLocalDevices.BringToFront()
                        Case SOLROTIA.DataType.Enums.BackupLocations.CommandCenter.ToString
                            ReLoadBackupLocations(SOLROTIA.DataType.Enums.BackupLocations.CommandCenter)
                            PanelSites.BringToFront()
                    End Select
                    GBCCLocation.Enabled = True
                    PanelCCFTP.Enabled = True
                    ' This runs only for local devices or CommandCenter locations, after
                    ' ReLoadBackupLocations has refilled the locations for that choice.
                    If IntializeMyCCLocation(Schedule) = False Then Exit Sub
                Catch ex As Exception

                End Try


            Case Else
                Try
                    PanelCCFTP.Enabled = False
                    ' Types other than "Exact Copy" and "Selected Files" get their location forced
                    ' to local/removable media. The tree call then disables and collapses the file
                    ' tree, because the type is not "Selected Files".
                    row.Cells("Backup To..").Value = SOLROTIA.DataType.Enums.BackupLocations.LocalAndRemovedableMedia.ToString 'force to local media for image files , the ava other list are to few 
                    PopulateSchedulesSelectedFilesTree(row)
                Catch ex As Exception

                End Try

        End Select
        ' This runs for every branch, including the fallback schedule, whose Notes then come from
        ' DefualtSchedule.
        TbScheduleDescription.Text = Schedule.Notes
    End Sub
    'this  won't be called for changes but once on selecting the row
    Private Function IntializeMyCCLocation(ByVal Schedule As Schedule) As Boolean
        'this mean that the account it CC and we may use it but we may not have the licensei 
        Try
            ''select tree by going throw the whole files if exisit with one to one key match 
            If Schedule.FTPAccount.SiteID Is Nothing Then 'the schedule type us the CC user allready 
                ' A schedule with no site ID selects the first top-level node. With an empty tree
                ' the index fails and the exception is swallowed.
                UTreeSites.ActiveNode = UTreeSites.Nodes(0)
                UTreeSites.ActiveNode.Selected = True
                Exit Try
            End If

            ' Walks region nodes, then their site nodes, and stops at the first site whose Key
            ' equals the SiteName of a CCAccount that has the schedule's SiteID. For example,
            ' SiteID "7" matching an account named "East" selects the site node keyed "East".
            For Each Reg As UltraTreeNode In UTreeSites.Nodes
                For Each Site As UltraTreeNode In Reg.Nodes 'this leave us with leave rule we have CC site selected 
                    For Each CCAccount As SOLROTIA.DataType.DataTypes.CCAccount In CCAccounts
                        If CCAccount.SiteID = Schedule.FTPAccount.SiteID AndAlso Site.Key = CCAccount.SiteName Then 'multiple iD @ key
                            UTreeSites.ActiveNode = Site
                            UTreeSites.ActiveNode.Selected = True
                            Exit Try
                        End If
                    Next
                Next
            Next
        Catch ex As Exception
        End Try
        ' True is returned whether a site was matched, nothing matched, or an exception was
        ' swallowed.
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the job-list picker. Entry 0 is the "Create.." placeholder, which GetTaskListFile
    ''' uses as its not-found answer. The remaining entries are the *.ezbjoblist names without
    ''' extension, so "Weekly.ezbjoblist" becomes "Weekly". The folder is created if missing.
    ''' </summary>
    Private Sub GetTaskListFiles()
        Try
            TaskFilesList.DataSource = Nothing
            TaskFilesList.Items.Clear()
            TaskFilesList.Items.Add("Create..")
            If Directory.Exists(m_ListFilesDir) = False Then Directory.CreateDirectory(m_ListFilesDir)
            Dim LisTDir As New DirectoryInfo(m_ListFilesDir)
            For Each ListFile As FileInfo In LisTDir.GetFiles("*.ezbjoblist")
                TaskFilesList.Items.Add(ListFile.Name.Replace(ListFile.Extension, String.Empty))
            Next
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Rows whose "Backup Type" Tag holds no tree are left untouched. Only rows built by
    ''' AddNewSchedule carry one.
    ''' </summary>
    Private Sub PopulateSchedulesSelectedFilesTree(ByVal arow As UltraGridRow)
        'list the seleccted tasks file for this schelue with the select 
        If arow.Cells("Backup Type").Tag Is Nothing Then Exit Sub 'no tree 
        Dim SelectedtvTree As UltraTree = arow.Cells("Backup Type").Tag
        Dim items As String = ""

        UBSelectedFiles.Enabled = False
        ' The row's own tree takes the place and anchoring of tvJobListFiles, which is hidden so
        ' that only the per-row tree shows.
        SelectedtvTree.Location = tvJobListFiles.Location
        SelectedtvTree.Size = tvJobListFiles.Size
        SelectedtvTree.Anchor = tvJobListFiles.Anchor
        tvJobListFiles.Visible = False
        SelectedtvTree.Name = "Selected Files"

        Try
            ' Every per-row tree is given the same name, so this removal drops the previously
            ' shown row's tree before this one is added. The group box then holds one row tree at
            ' a time.
            UBSelectedFiles.Controls.RemoveByKey("Selected Files")
        Catch
        End Try

        UBSelectedFiles.Controls.Add(SelectedtvTree)
        Select Case arow.Cells("Backup Type").Text
            Case "Selected Files"
                Try
                    ' Index 0 ("Create..") is chosen when the stored job list is Nothing or has no
                    ' matching entry.
                    TaskFilesList.SelectedIndex = GetTaskListFile(arow.Cells("Frequency").Tag)
                Catch
                End Try
                UBSelectedFiles.Enabled = True
                ' This expects the row's tree to have a node keyed "Selected Files".
                SelectedtvTree.Nodes("Selected Files").Expanded = True  'make it toplevel node
            Case Else
                UBSelectedFiles.Enabled = False
                SelectedtvTree.CollapseAll()
        End Select
    End Sub

    ''' <summary>
    ''' Starts at the second level (site nodes) and recurses down. The top-level nodes themselves
    ''' keep their expanded state.
    ''' </summary>
    Public Sub ExpendAllCheckedNodes(ByVal tree As UltraTree)
        For Each regNode As UltraTreeNode In tree.Nodes
            For Each SiteNode As UltraTreeNode In regNode.Nodes
                IsParentNodeCheced(SiteNode)
                'rix the node to be expanded if its parent is checked  if its parent not checked then collapse 
            Next
        Next
    End Sub

    Private Function IsParentNodeCheced(ByVal node As UltraTreeNode) As Boolean
        ' A node is expanded when any direct child is checked or indeterminate, and collapsed
        ' otherwise. Each descendant is then handled the same way.
        node.Expanded = AnyChildNodes(node)
        For Each Childnode As UltraTreeNode In node.Nodes
            IsParentNodeCheced(Childnode)
        Next
    End Function

    Private Function AnyChildNodes(ByVal node As UltraTreeNode) As Boolean
        Dim res As Boolean = False
        ' A node with no children counts as True, so leaves get Expanded set. Otherwise one
        ' checked or indeterminate child is enough: children Unchecked and Indeterminate give
        ' True.
        If node.Nodes.Count = 0 Then Return True
        For Each Childnode As UltraTreeNode In node.Nodes
            If Childnode.CheckedState = Windows.Forms.CheckState.Checked OrElse Childnode.CheckedState = Windows.Forms.CheckState.Indeterminate Then
                res = True
                Exit For
            End If

        Next
        Return res
    End Function

    'brignt Schedule by giving 
    Public Function GetScheduleByID(ByVal ID As String) As SOLROTIA.DataType.DataTypes.Schedule
        ' This is a linear match on ID. The fallback overwrites DefualtSchedule's ID each time, so
        ' the schedule object returned is not Nothing.
        For Each Schedule As SOLROTIA.DataType.DataTypes.Schedule In Schedules
            If Schedule.ID = ID Then
                Return Schedule
            End If
        Next
        DefualtSchedule.ID = ID
        Return DefualtSchedule
    End Function

    ''' <summary>
    ''' The index counter tracks the For Each position so the matching slot can be replaced in
    ''' place. An ID not found is not appended to Schedules; it becomes the new DefualtSchedule.
    ''' </summary>
    Private Sub UpdateScheduleList(ByVal Schedule As Schedule)

        Dim index As Integer = 0
        For Each aschedule As Schedule In Schedules
            If aschedule.ID = Schedule.ID Then
                Schedules(index) = Schedule
                Exit Sub
            End If
            index += 1
        Next
        DefualtSchedule = Schedule

    End Sub
    'mean task file do not exist
    Private Function GetTaskListFile(ByVal TaskFile As String) As Integer
        ' Compares case-insensitively against the file name without folder or extension. For
        ' example, "C:\Lists\Weekly.ezbjoblist" matches item "weekly" at index 2 and returns 2.
        If TaskFile Is Nothing Then Return 0
        Dim index As Integer = 0
        For Each item As Object In TaskFilesList.Items
            If CStr(item).ToLower = Path.GetFileNameWithoutExtension(TaskFile).ToLower Then
                Return index
            End If
            index += 1
        Next
        Return 0
    End Function

    Private Sub ugrScheduls_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugrScheduls.DoubleClickRow
        Dim Row As UltraGridRow = e.Row
        ' Index -1 marks a row that is not bound to a data row. Double-clicking it is how a new
        ' schedule gets added.
        If Row.Index = -1 Then
            AddNewSchedule()
        End If
    End Sub

    Private Sub AddNewSchedule()
        Dim aschedule As Schedule
        ' The new schedule gets only an ID and status here. It is not added to Schedules, so later
        ' lookups return DefualtSchedule carrying this ID.
        aschedule.ID = GenerateScheduleID()
        aschedule.Status = "Should be saved"
        Dim drow As Infragistics.Win.UltraWinDataSource.UltraDataRow = Nothing
        drow = UDScheduls.Rows.Add
        Call SetBackupTypes() 'settypes 
        ' BackupMode picks the initial type. Every mode except plain Backup also turns the type
        ' cell into plain Edit, and Selected Files mode additionally preselects the first backup
        ' location.
        Select Case BackupMode
            Case SOLROTIA.DataType.DataTypes.BackupModes.Backup
                drow("Backup Type") = "New/Modified Files"
            Case SOLROTIA.DataType.DataTypes.BackupModes.SeclectedFilesBackupOnly
                drow("Backup Type") = "Selected Files"
                ' The new grid row is reached as the last row, Rows.Count - 1, which relies on the
                ' grid listing rows in data-source order.
                ugrScheduls.Rows(UDScheduls.Rows.Count - 1).Cells("Backup Type").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Edit
                drow("Backup To..") = BackupLocations.ValueListItems(0).DisplayText
            Case SOLROTIA.DataType.DataTypes.BackupModes.Image
                ugrScheduls.Rows(UDScheduls.Rows.Count - 1).Cells("Backup Type").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Edit
                drow("Backup Type") = "Image Backup"
            Case SOLROTIA.DataType.DataTypes.BackupModes.Syncronize
                ugrScheduls.Rows(UDScheduls.Rows.Count - 1).Cells("Backup Type").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Edit
                drow("Backup Type") = "Syncronize Data"
        End Select
        drow("Frequency") = "Daily"
        ' The job number is the grid's row count after the add, so a third row gets 3.
        drow("Job #") = ugrScheduls.Rows.Count
        drow("Details") = "Should be saved"
        drow("Days") = "Every Day"
        drow("Next Run") = CalulateNextRun("Daily", Now)
        drow("Last Run") = ""
        ugrScheduls.Rows(UDScheduls.Rows.Count - 1).Cells("Job #").Appearance.Image = My.Resources.save3 'override old if another row was deleted
        'set has a change 
        ugrScheduls.Rows(UDScheduls.Rows.Count - 1).Cells("Details").Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        ugrScheduls.Rows(UDScheduls.Rows.Count - 1).Cells("Details").Appearance.ForeColor = Color.Red
        'set days style
        ugrScheduls.Rows(UDScheduls.Rows.Count - 1).Cells("Days").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Edit
        ' This Tag, together with the red bold Details text, marks the row as unsaved. The row Tag
        ' carries the ID that row activation resolves through GetScheduleByID.
        ugrScheduls.Rows(UDScheduls.Rows.Count - 1).Cells("Job #").Tag = True
        ugrScheduls.Rows(UDScheduls.Rows.Count - 1).Tag = aschedule.ID
        ''set files treeview
        Dim tree As New UltraTree
        AddHandler tree.AfterCheck, AddressOf tree_AfterCheck
        AddHandler tree.AfterExpand, AddressOf tree_Afterexpand
        AddHandler tree.MouseEnterElement, AddressOf tree_MouseEnterElement
        tree.Tag = ugrScheduls.Rows(UDScheduls.Rows.Count - 1)
        CreateFileSystemTreeView(tree, ugrScheduls.Rows(UDScheduls.Rows.Count - 1))
        ugrScheduls.Rows(UDScheduls.Rows.Count - 1).Cells("Backup Type").Tag = tree

        'this should enable buttons 
        ugrScheduls.ActiveRow = ugrScheduls.Rows(UDScheduls.Rows.Count - 1)

        ' Setting ActiveRow above raises AfterRowActivate for the new row first. Afterwards the
        ' name box shows the new-list name in red, and index 0 selects "Create..".
        TBJobListName.Text = NewTaskListName
        TBJobListName.ForeColor = Color.Red
        TaskFilesList.SelectedIndex = 0 'force to create
        UGBNotes.Enabled = True
    End Sub

    Public Function GetCurrentPrefernceValue(ByVal Prefernce As String) As Boolean
        ' Only the exact string "Yes" counts as True. A missing key, subkey or value comes back as
        ' "" and reads as False.
        Dim res As String = GetRegistryValue(EZBACKUP_KEY, "Preferences", Prefernce) 'gets information extensions
        If res = "Yes" Then Return True
        Return False
    End Function

    Public Function GetRegistryValue(ByVal regkey As String, ByVal SubKey As String, ByVal value As String) As String
        ' The key is opened read-only under HKEY_LOCAL_MACHINE. The empty string stands for a
        ' missing key, subkey or value, and for any exception while reading.
        Dim RegKey1 As RegistryKey = Registry.LocalMachine
        Dim SubRegKey As RegistryKey = Registry.LocalMachine
        ' The key is opened read-only because it is only read.
        RegKey1 = RegKey1.OpenSubKey(regkey, False) 'this the application preferences 
        If RegKey1 Is Nothing Then Return "" 'enter for first time
        Try
            'access to the directory opened by this user 
            SubRegKey = RegKey1.OpenSubKey(SubKey)
            If SubRegKey Is Nothing Then 'this mean that this user defualts was not set for first time 
                RegKey1.Close()
                Return ""
            End If
            ' GetValue returns Object, which is converted to String on assignment. A missing value
            ' gives Nothing, which is replaced by "".
            Dim regvalue As String = SubRegKey.GetValue(value)
            If regvalue Is Nothing Then regvalue = ""
            SubRegKey.Close()
            RegKey1.Close()
            Return regvalue
        Catch ex As Exception
            SubRegKey.Close()
            RegKey1.Close()
            Return ""
        End Try
    End Function

    Public Function GenerateScheduleID() As String
        ' IDs are tick counts in 100-nanosecond units. On a clash the code sleeps 10 ms, which
        ' moves the count by roughly 100,000, and takes one new reading.
        Dim NEWID As String = Now.Ticks.ToString
        For Each Schedule As Schedule In Schedules
            If Schedule.ID = NEWID Then
                Thread.Sleep(10)
                NEWID = Now.Ticks.ToString
                Exit For
            End If
        Next
        For Each Schedule As Schedule In Schedules
            If Schedule.ID = NEWID Then
                'if on reboot of program updata not release , at least won't be one of mine
            End If
        Next
        Return NEWID
    End Function

    ''' <summary>
    ''' update grid and tree 
    ''' </summary>
    ''' <param name="Schedule"></param>
    ''' <remarks></remarks>
    Public Sub UpdateCurrentScheduleEditorRow(ByVal Schedule As Schedule)
        ' Event schedules are skipped. Otherwise the first row whose Tag equals the ID gets its
        ' Next Run and Details refreshed from the schedule.
        If Schedule.Evnent = True Then Exit Sub
        For Each Row As UltraGridRow In ugrScheduls.Rows
            If Row.Tag = Schedule.ID Then
                Row.Cells("Next Run").Value = Schedule.NextRun
                Row.Cells("Details").Value = Schedule.Status
                Exit For
            End If
        Next
    End Sub
End Class
