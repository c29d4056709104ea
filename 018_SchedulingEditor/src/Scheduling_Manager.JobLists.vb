' Job-list part of the scheduling form. It filters what is typed as a job-list name, deletes a job
' list together with the grid schedules that use it, and writes the checked items of the source
' tree to a job-list file. It also keeps tri-state checkboxes in that tree consistent and supplies
' a grid draw filter that keeps custom cell text colors on selected cells. GenerateJobListFile
' relies on CheckParentsForNode having marked partly selected parents Indeterminate:
' RecordJobListItemsFromNode only goes down into those parents, and AnySelectedNode looks only at
' a node's own state. DeleteCurrentJobList finds dependent schedules by matching each grid row's
' schedule job-list file name, then removes the file and each schedule through DeleteSchedule.
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.DataTypes
Imports SOLROTIA.DataType.Enums
Imports System.IO

Partial Public Class Scheduling_Manager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True only when the row's "Backup To.." cell text equals the SharedVolume enum name and Vol
    ''' equals the text now shown in cmbCCopyVolumes. The row is looked up again by index in
    ''' ugrScheduls, so arow must come from that grid.
    ''' </summary>
    Private Function IsThatSharedVolume(ByVal arow As Infragistics.Win.UltraWinGrid.UltraGridRow, ByVal Vol As String) As Boolean
        Dim BackupTo As String = ugrScheduls.Rows(arow.Index).Cells("Backup To..").Text
        If BackupTo = SOLROTIA.DataType.Enums.BackupLocations.SharedVolume.ToString() AndAlso Vol = cmbCCopyVolumes.Text Then
            Return True
        End If
        Return False
    End Function

    Private Sub TBJobListName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBJobListName.TextChanged
        Dim p As New Point ' Declare p to 0,0 point.

        Try
            ' Runs only while the box has focus, so text set by code while focus is elsewhere does
            ' not mark the row as changed.
            If Me.TBJobListName.Focused Then
                If ContainsInvalidFileNameChars(TBJobListName.Text) Then
                    ' Splitting on every invalid character and joining the pieces removes those
                    ' characters, e.g. "a/b" becomes "ab". Setting Text raises this handler again,
                    ' and that second pass finds nothing to strip. The caret is then put back at
                    ' the end.
                    TBJobListName.Text = String.Concat(TBJobListName.Text.Split(IO.Path.GetInvalidFileNameChars()))
                    TBJobListName.SelectionStart = TBJobListName.TextLength
                End If

                ' Only the last character is removed, but each assignment to Text re-enters this
                ' handler while the box still has focus. Pasted text of 103 characters is
                ' therefore cut to 102, then 101, then 100.
                If (Me.TBJobListName.Text.Length > 100) Then
                    TBJobListName.Text = TBJobListName.Text.Remove(TBJobListName.Text.Length - 1, 1)
                    TBJobListName.SelectionStart = TBJobListName.TextLength
                End If

                ' Puts the save icon on the active row's "Job #" cell and sets its Tag to True to
                ' flag the edit. If there is no active row, the exception is caught by the empty
                ' Catch and nothing is marked.
                Me.ugrScheduls.ActiveRow.Cells("Job #").Appearance.Image = My.Resources.save3
                Me.ugrScheduls.ActiveRow.Cells("Job #").Tag = True

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ContextMenuJobList_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuJobList.Opening
        ' The first list entry cannot be deleted or renamed, so the menu is not shown for it.
        If TaskFilesList.SelectedIndex = 0 Then
            e.Cancel = True
            Exit Sub
        End If

        ' Items are rebuilt each time the menu opens, so each Tag holds the job-list name selected
        ' at that moment.
        ContextMenuJobList.Items.Clear()

        ContextMenuJobList.Items.Add("Delete", Nothing, AddressOf DeleteCurrentJobList).Tag = TaskFilesList.Text
        ContextMenuJobList.Items.Add("-")
        ContextMenuJobList.Items.Add("Rename", Nothing, AddressOf RenameCurrentJobList).Tag = TaskFilesList.Text

    End Sub

    Private Sub RenameCurrentJobList()

    End Sub

    ''' <summary>
    ''' Deletes the job list selected in TaskFilesList. If any grid schedule uses it, a single
    ''' Yes/No prompt lists those schedules, and Yes deletes the file and those schedules. If none
    ''' uses it, a plain confirmation is asked and only the file is deleted.
    ''' </summary>
    Private Sub DeleteCurrentJobList()
        Dim FileName As String = TaskFilesList.Text
        Dim tempSchedule As New DataTypes.Schedule
        Dim delList As New ArrayList
        Dim jobsIndexString As String = ""

        ' Matches on the schedule's job-list file name without its folder or extension and records
        ' 1-based grid positions. For example, matches on rows 0 and 2 build "1,3,", and the
        ' trailing comma is trimmed below to "1,3".
        For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In ugrScheduls.Rows
            tempSchedule = GetScheduleByID(row.Tag)
            If Path.GetFileNameWithoutExtension(tempSchedule.JobList) = FileName Then
                jobsIndexString = jobsIndexString + CStr(row.Index + 1) + ","
                delList.Add(tempSchedule)
            End If
        Next

        Dim result As DialogResult
        If jobsIndexString <> "" Then
            jobsIndexString = jobsIndexString.Remove(jobsIndexString.Length - 1, 1)
            Dim msg1 As String
            msg1 = String.Format("Joblist - '" + FileName + "' is been used by schedules ({0}) " + vbCrLf + "schedule ({0}) will be deleted if you continue." + vbCrLf + "Would you like to continue?", jobsIndexString)
            result = EzbMsgBox(msg1, MessageBoxButtons.YesNo)

            ' No leaves both the file and the schedules untouched.
            If result = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            If result = Windows.Forms.DialogResult.Yes Then
                Try
                    ' The name is built from m_ListFilesDir, the list name and the same text as
                    ' JOB_LIST_EXT. File.Delete raises no error when the file is already gone.
                    File.Delete(m_ListFilesDir & FileName & ".ezbjoblist")
                    ' Schedules are deleted only after the file delete succeeds. If File.Delete
                    ' throws, no schedule is removed.
                    For Each a_Schedule In delList
                        Dim Sch As DataTypes.Schedule = a_Schedule
                        DeleteSchedule(Sch)
                    Next

                    UpdateScheduleList()
                    LoadAllScheduls()
                    LoadSchedulesEditor(0)
                    ' Success returns here. If anything in the Try throws, the error is shown,
                    ' the grid is reloaded from the saved file and the sub returns.
                    Exit Sub
                Catch ex As Exception
                    EzbMsgBox("Could not delete joblist '" + FileName + "'." + vbCrLf + ex.Message, MessageBoxButtons.OK)
                    LoadSchedulesEditor(0)
                    Exit Sub
                End Try

            End If
        End If


        ' Reached only when no schedule in the grid uses this job list.
        Dim msg As String = "Do you want to delete joblist '" + FileName + "'?"
        result = EzbMsgBox(msg, MessageBoxButtons.YesNo)
        If result = Windows.Forms.DialogResult.Yes Then
            Try
                File.Delete(m_ListFilesDir & FileName & ".ezbjoblist")
            Catch ex As Exception
                EzbMsgBox("Could not delete joblist '" + FileName + "'." + vbCrLf + ex.Message, MessageBoxButtons.OK)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Finds the first grid row whose schedule ID equals Sch.ID, deletes that row and removes Sch
    ''' from the global Schedules list. Leaving the loop right after the delete means Rows is not
    ''' enumerated further once it has changed. List.Remove matches by the type's equality, so it
    ''' removes this object, not every schedule with the same ID.
    ''' </summary>
    Private Sub DeleteSchedule(ByVal Sch As DataTypes.Schedule)
        Dim tempSchedules As New Schedule
        Dim delList As New ArrayList

        Dim i = 0
        For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In ugrScheduls.Rows
            tempSchedules = GetScheduleByID(row.Tag)
            If tempSchedules.ID = Sch.ID Then
                ugrScheduls.Rows(row.Index).Delete()
                Try
                    Schedules.Remove(Sch)
                Catch ex As Exception

                End Try

                Exit For
            End If
            i = i + 1
        Next


    End Sub

    ''' <summary>
    ''' Scales fonts for the current DPI, sets the source tree style and the BtnEdit tooltip, and
    ''' loads the current configuration when the form was not opened through Start.
    ''' </summary>
    Private Sub Scheduling_Manager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Set font to match current DPI settings
        Dim SystemDPI As New SystemDPI
        Call SystemDPI.FontAdjustSize(Me)

        ' Display Source Tree 
        UTreeSites.ViewStyle = Infragistics.Win.UltraWinTree.ViewStyle.Standard
        UTreeSites.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.Default
        UTreeSites.Override.ShowExpansionIndicator = Infragistics.Win.UltraWinTree.ShowExpansionIndicator.Default


        ToolTipManager.SetUltraToolTip(BtnEdit, New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Click here to Create, Edit or Delete a Backup Location", Infragistics.Win.ToolTipImage.Info, Nothing, Infragistics.Win.DefaultableBoolean.True))

        ' Opened with New and ShowDialog instead of Start: the editor loads the current configuration.
        If Not Started Then
            Dim Configuration As New ConfigurationSetting.CurrentConfigurationInfo
            ConfigurationSetting.Load(Configuration)
            ' Missing drives are replaced with empty DiskDrive objects, so UseConfiguration gets a
            ' non-Nothing source drive and backup drive.
            If Configuration.SourceDrive Is Nothing Then Configuration.SourceDrive = New DiskDrive
            If Configuration.BackupDrive Is Nothing Then Configuration.BackupDrive = New DiskDrive
            UseConfiguration(Configuration, False)
        End If

    End Sub

#Region "Job List Functions"

    ''' <summary>
    ''' Writes one node key per line for the checked parts of four branches under "Selected Files",
    ''' in this order: specific file types, the My Documents node (keyed by the full Personal folder
    ''' path), the source device, and then the guest volumes. The tree must contain all four keyed
    ''' nodes. File.CreateText replaces any existing file at path.
    ''' </summary>
    Public Sub GenerateJobListFile(ByRef tree As Infragistics.Win.UltraWinTree.UltraTree, path As String)
        Dim specificFileTypeNode = tree.Nodes("Selected Files").Nodes("Specific File Types")
        Dim defaultNode = tree.Nodes("Selected Files").Nodes("My Documents Folder").Nodes(System.Environment.GetFolderPath(Environment.SpecialFolder.Personal))
        Dim sourceDeviceNode = tree.Nodes("Selected Files").Nodes("Source Device")
        Dim guestVolumeNode = tree.Nodes("Selected Files").Nodes("Selected Files Guest Volumes")
        Dim listStream As StreamWriter = File.CreateText(path)
        Dim hasSelectedGVNode As Boolean

        For Each node In specificFileTypeNode.Nodes
            RecordJobListItemsFromNode(listStream, node)
        Next
        For Each node In defaultNode.Nodes
            RecordJobListItemsFromNode(listStream, node)
        Next
        For Each node In sourceDeviceNode.Nodes
            RecordJobListItemsFromNode(listStream, node)
        Next


        ' Stops at the first guest volume that is checked or partly checked. If there are none,
        ' the flag stays False and no guest-volume block is written.
        For Each node In guestVolumeNode.Nodes
            hasSelectedGVNode = AnySelectedNode(node)
            If hasSelectedGVNode = True Then
                Exit For
            End If
        Next

        If hasSelectedGVNode = True Then
            ' Guest-volume keys are written between "*--" marker lines, and only when at least one
            ' guest volume is selected.
            listStream.WriteLine("*--GuestVolumes Start:")
            For Each node In guestVolumeNode.Nodes
                RecordJobListItemsFromNode(listStream, node)
            Next
            listStream.WriteLine("*--GuestVolumes End:")

        End If
        listStream.Flush()
        listStream.Close()

    End Sub

    ''' <summary>
    ''' A checked node writes its own key and its children are skipped, so a fully checked folder
    ''' takes one line. An Indeterminate node writes nothing itself and recurses. For example,
    ''' folder A with child B checked and child C unchecked writes only B's key.
    ''' </summary>
    Private Sub RecordJobListItemsFromNode(ByRef listStream As StreamWriter, ByRef node As Infragistics.Win.UltraWinTree.UltraTreeNode)
        If node.CheckedState = CheckState.Checked Then
            listStream.WriteLine(node.Key)
        ElseIf node.CheckedState = CheckState.Indeterminate Then
            For Each child In node.Nodes
                RecordJobListItemsFromNode(listStream, child)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Looks only at the node's own state. A selection deeper in the tree is seen only when its
    ''' ancestors have been set to Indeterminate.
    ''' </summary>
    Private Function AnySelectedNode(ByRef node As Infragistics.Win.UltraWinTree.UltraTreeNode) As Boolean
        If node.CheckedState = CheckState.Checked OrElse node.CheckedState = CheckState.Indeterminate Then
            Return True
        End If
        Return False
    End Function

#End Region

#Region "Source Tree TreeNode Functions"

    ''' <summary>
    ''' Any state other than Checked, Indeterminate included, clears the node and its whole subtree.
    ''' Ancestors are not updated here; CheckParentsForNode does that.
    ''' </summary>
    Private Sub SelectNode(ByVal node As Infragistics.Win.UltraWinTree.UltraTreeNode, ByVal checked As CheckState)
        If checked = CheckState.Checked Then
            node.CheckedState = CheckState.Checked
        Else
            node.CheckedState = CheckState.Unchecked
        End If

        For Each child As Infragistics.Win.UltraWinTree.UltraTreeNode In node.Nodes
            SelectNode(child, checked)
        Next
    End Sub

    ''' <summary>
    ''' skipNode is compared only on the top call, because the recursive call passes none. If
    ''' skipNode is node itself, node keeps its state and every descendant is cleared.
    ''' </summary>
    Private Sub ClearTreeNode(ByRef node As Infragistics.Win.UltraWinTree.UltraTreeNode, Optional ByRef skipNode As Infragistics.Win.UltraWinTree.UltraTreeNode = Nothing)
        If skipNode Is Nothing OrElse skipNode.Key.Equals(node.Key) = False Then
            node.CheckedState = CheckState.Unchecked
        End If

        For Each child As Infragistics.Win.UltraWinTree.UltraTreeNode In node.Nodes
            ClearTreeNode(child)
        Next
    End Sub

    ''' <summary>
    ''' Recomputes each ancestor's state from its children, from the nearest parent up to the
    ''' top-level node: all children Checked gives Checked, any child Checked or Indeterminate gives
    ''' Indeterminate, and otherwise Unchecked. With three children of which two are checked, the
    ''' parent becomes Indeterminate.
    ''' </summary>
    Private Sub CheckParentsForNode(ByVal node As Infragistics.Win.UltraWinTree.UltraTreeNode)
        If IsNothing(node.Parent) = False Then
            If HasAllChildNodesChecked(node.Parent) = True Then
                node.Parent.CheckedState = CheckState.Checked
            ElseIf HasCheckedChildNodes(node.Parent) = True Then
                node.Parent.CheckedState = CheckState.Indeterminate
            Else
                node.Parent.CheckedState = CheckState.Unchecked
            End If
            If IsNothing(node.Parent.Parent) = False Then
                CheckParentsForNode(node.Parent)
            End If

        End If
    End Sub

    Private Function HasCheckedChildNodes(ByVal node As Infragistics.Win.UltraWinTree.UltraTreeNode) As Boolean
        Dim hasCheckedChildNode As Boolean = False

        ' A node without children counts as having a checked child.
        If node.Nodes.Count = 0 Then Return True

        For Each child As Infragistics.Win.UltraWinTree.UltraTreeNode In node.Nodes
            ' Indeterminate children count as checked, so partial selections spread up the tree.
            If child.CheckedState = CheckState.Checked OrElse child.CheckedState = CheckState.Indeterminate Then
                hasCheckedChildNode = True
                Exit For
            End If
        Next

        Return hasCheckedChildNode
    End Function

    ''' <summary>
    ''' An Indeterminate child makes this False. A node with no children returns True.
    ''' </summary>
    Private Function HasAllChildNodesChecked(ByVal node As Infragistics.Win.UltraWinTree.UltraTreeNode) As Boolean
        If node.Nodes.Count = 0 Then Return True

        For Each child As Infragistics.Win.UltraWinTree.UltraTreeNode In node.Nodes
            If child.CheckedState <> CheckState.Checked Then
                Return False
            End If
        Next

        Return True
    End Function

#End Region

#Region "Utility Functions"

    ''' <summary>
    ''' Returns True as soon as any character from Path.GetInvalidFileNameChars is found, and False
    ''' for an empty string.
    ''' </summary>
    Function ContainsInvalidFileNameChars(ByVal text As String) As Boolean
        Dim invalidChars As Char() = IO.Path.GetInvalidFileNameChars()

        For c = 0 To invalidChars.Length - 1
            If text.Contains(invalidChars(c)) Then
                Return True
            End If
        Next

        Return False
    End Function

    Enum Align
        Left
        Right
        Center
    End Enum

#End Region

    Private Structure COPYDATASTRUCT
        Public dwData As Integer
        Public cbData As Integer
        Public lpData As String
    End Structure

    Public Structure SeletedFiles
        Public Tree As Infragistics.Win.UltraWinTree.UltraTree
    End Structure

    Private Enum SetUpCopyListMode
        Backup
        Restore
        ScheduledBackup
        IncrementalRestore
        IncrementalRestore_SingleFile
    End Enum

#Region "MyDrawFilter"

    ''' <summary>
    ''' Grid draw filter that keeps a cell's own text color when the cell, its row or its column
    ''' header is selected. Cell appearance is checked first, then row cell appearance, then column
    ''' cell appearance, and the first non-empty ForeColor is used. Progress-bar fill text is drawn
    ''' black.
    ''' </summary>
    Public Class MyDrawFilter
        Implements Infragistics.Win.IUIElementDrawFilter

        Public Function GetPhasesToFilter(ByRef drawParams As Infragistics.Win.UIElementDrawParams) As Infragistics.Win.DrawPhase Implements Infragistics.Win.IUIElementDrawFilter.GetPhasesToFilter

            ' Only text elements that belong to a grid cell are filtered, and only in the
            ' BeforeDrawForeground phase.
            If Not TypeOf drawParams.Element Is Infragistics.Win.TextUIElementBase Then
                Return Infragistics.Win.DrawPhase.None
            End If

            Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell = DirectCast(drawParams.Element.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridCell)), Infragistics.Win.UltraWinGrid.UltraGridCell)

            If Nothing Is cell Then
                Return Infragistics.Win.DrawPhase.None
            End If

            Return Infragistics.Win.DrawPhase.BeforeDrawForeground

        End Function

        Public Function DrawElement(ByVal drawPhase As Infragistics.Win.DrawPhase, ByRef drawParams As Infragistics.Win.UIElementDrawParams) As Boolean Implements Infragistics.Win.IUIElementDrawFilter.DrawElement

            If drawPhase = Infragistics.Win.DrawPhase.BeforeDrawForeground Then

                Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell = DirectCast(drawParams.Element.SelectableItem, Infragistics.Win.UltraWinGrid.UltraGridCell)

                If TypeOf drawParams.Element Is Infragistics.Win.UltraWinProgressBar.ProgressFillTextUIElement Then
                    drawParams.AppearanceData.ForeColor = Color.Black
                End If

                If cell.Selected = True OrElse cell.Row.Selected = True OrElse cell.Column.Header.Selected = True Then

                    If cell.HasAppearance Then

                        If cell.Appearance.ForeColor.IsEmpty = False Then

                            drawParams.AppearanceData.ForeColor = cell.Appearance.ForeColor

                            Return False

                        End If

                    End If

                    If cell.Row.HasCellAppearance Then

                        If cell.Row.CellAppearance.ForeColor.IsEmpty = False Then

                            drawParams.AppearanceData.ForeColor = cell.Row.CellAppearance.ForeColor

                            Return False

                        End If

                    End If

                    If cell.Column.HasCellAppearance Then

                        If cell.Column.CellAppearance.ForeColor.IsEmpty = False Then

                            drawParams.AppearanceData.ForeColor = cell.Column.CellAppearance.ForeColor

                            Return False

                        End If

                    End If

                End If

            End If

            ' False lets the default drawing go on, using the ForeColor set above.
            Return False

        End Function

    End Class

#End Region

End Class
