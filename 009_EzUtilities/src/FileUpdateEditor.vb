' Lets a user edit the ModifiedFilesList of an EzUpdatesInfo in a modal dialog. ViewFiles loads
' the file names into LBUdateFileList, keeps the list in CurrentList and in the list box Tag, and
' shows the form. A right-click menu is rebuilt for the selected name each time it opens, and it
' either adds a picked file, with its version, size, times and a derived install folder, or
' removes an entry. Selecting a name shows its fields in a tree. Any edit sets result to Yes,
' which ViewFiles returns and FormClosing copies to DialogResult.
Imports System.IO
Public Class FileUpdateEditor
    Public CurrentList As New SOLROTIA.DataType.DataTypes.EzUpdatesInfo
    Public UpdatePath As String
    Public result As System.Windows.Forms.DialogResult = Windows.Forms.DialogResult.Cancel

    Public Function ViewFiles(ByRef List As SOLROTIA.DataType.DataTypes.EzUpdatesInfo, ByRef Save As Boolean, ByVal Path As String) As System.Windows.Forms.DialogResult
        ' A new strip is made on every call, so the Opening handler is attached once per strip.
        ' The placeholder item keeps the strip from being empty, and the handler replaces it
        ' before the menu shows.
        LBUdateFileList.ContextMenuStrip = New ContextMenuStrip
        LBUdateFileList.ContextMenuStrip.Items.Clear()
        LBUdateFileList.ContextMenuStrip.Items.Add("Dammy")
        AddHandler LBUdateFileList.ContextMenuStrip.Opening, AddressOf LBUdateFileList_Openning
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        LBUdateFileList.Items.Clear()
        CurrentList = List
        ' GetRelativePath takes the drive root from the first three characters of this value and
        ' strips the value from picked file paths, so it must start with a drive root such as
        ' "C:\".
        UpdatePath = Path & "\" & "EzBackup 5.0"
        LBUdateFileList.Tag = List
        ' List box rows are added in ModifiedFilesList order, and the detail view maps a selected
        ' row index straight to the same list index, so the two must stay in step.
        For Each current In List.ModifiedFilesList
            LBUdateFileList.Items.Add(current.Name)
        Next
        ' Blocks until the form closes; result starts as Cancel and becomes Yes after an add or
        ' remove.
        Me.ShowDialog()
        Return result
    End Function

    Private Sub LBUdateFileList_Openning(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        sender.GetType()
        ' VB string comparison treats Nothing as equal to "", so with no selected item the menu is
        ' cancelled and does not open.
        If LBUdateFileList.SelectedItem = "" Then
            e.Cancel = True
            Exit Sub
        End If
            
        LBUdateFileList.ContextMenuStrip.Items.Clear()
        ' Each item's Tag carries the action and the selected name as "Action@Name", which
        ' FileUpdateEditor_Click splits; the "-" entry is turned into a separator by the item
        ' collection.
        LBUdateFileList.ContextMenuStrip.Items.Add("Add New File", Nothing, AddressOf FileUpdateEditor_Click).Tag = String.Format("Add@{0}", LBUdateFileList.SelectedItem)
        LBUdateFileList.ContextMenuStrip.Items.Add("-")
        LBUdateFileList.ContextMenuStrip.Items.Add("Remove File", Nothing, AddressOf FileUpdateEditor_Click).Tag = String.Format("Remove@{0}", LBUdateFileList.SelectedItem)

    End Sub

    Private Sub FileUpdateEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim TSItem As ToolStripMenuItem
        TSItem = CType(sender, ToolStripMenuItem)
        Dim Args() As String
        Args = TSItem.Tag.ToString.Split(New Char() {"@"c}, 2)
        Dim List As SOLROTIA.DataType.DataTypes.EzUpdatesInfo
        List = LBUdateFileList.Tag
        Select Case Args(0)
            Case "Add"
                Dim dlg As New OpenFileDialog

                dlg.FileName = ""
                dlg.Filter = "All files (*.*)|*.*"
                dlg.ShowDialog()
                ' A cancelled dialog leaves FileName empty, so nothing is added.
                If dlg.Filename <> "" Then
                    Dim fileVersion As System.Diagnostics.FileVersionInfo
                    fileVersion = System.Diagnostics.FileVersionInfo.GetVersionInfo(dlg.Filename)

                    Dim fileinfo As New IO.FileInfo(dlg.Filename)
                    Dim v As New SOLROTIA.DataType.DataTypes.EzFilesVersions
                    v.Name = System.IO.Path.GetFileName(dlg.Filename)
                    v.Version = fileVersion.FileVersion
                    ' Derived from where the picked file sits under UpdatePath; see
                    ' GetRelativePath.
                    v.RelativeInstallPath = GetRelativePath(dlg.Filename)

                    v.CurrentFilePath = System.IO.Path.GetDirectoryName(dlg.FileName)
                    v.LastWriteTime = System.IO.File.GetLastWriteTime(dlg.FileName)
                    v.LastWriteTimeUtc = System.IO.File.GetLastWriteTimeUtc(dlg.FileName)
                    v.Description = fileVersion.FileDescription
                    v.Size = fileinfo.Length
                    ' Appending to both the list and the list box keeps their indexes aligned for
                    ' the detail view.
                    List.ModifiedFilesList.Add(v)
                    LBUdateFileList.Items.Add(System.IO.Path.GetFileName(dlg.FileName))
                    result = Windows.Forms.DialogResult.Yes

                End If
            Case "Replace"
                Exit Sub
            Case "Remove"
                ' Matches by name and stops at the first hit, so only one entry is removed even if
                ' names repeat, and the loop does not go on over a collection it has just changed.
                ' Items.Remove likewise drops only the first row with that text.
                For Each current In CurrentList.ModifiedFilesList
                    If current.Name = Args(1) Then
                        List.ModifiedFilesList.Remove(current)
                        LBUdateFileList.Items.Remove(Args(1))


                        result = Windows.Forms.DialogResult.Yes
                        Exit Sub
                    End If
                Next

        End Select
    End Sub
    Private Sub LBUdateFileList_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LBUdateFileList.SelectedValueChanged
        UTreeUpdateFilesDetails.Nodes.Clear()
        ' SelectedIndex is -1 when the list is empty or nothing is selected, so the tree stays
        ' cleared.
        If LBUdateFileList.SelectedIndex < 0 Then
            Exit Sub
        End If
        Dim Upd As SOLROTIA.DataType.DataTypes.EzFilesVersions = CurrentList.ModifiedFilesList(LBUdateFileList.SelectedIndex)

        Dim VNodeVersion As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim VNodeSize As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim VNodeLastmodify As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim VNodeInstaller As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim VNodeDescription As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim VNodeRelativePath As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim VNodeCurrantPath As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim VNodePhysicalPath As Infragistics.Win.UltraWinTree.UltraTreeNode

        ' Each field becomes a top-level caption node with its value as the single child, and
        ' ExpandAll at the end shows every value.
        VNodeVersion = UTreeUpdateFilesDetails.Nodes.Add("Version")
        VNodeVersion.Nodes.Add(Upd.Version)
        VNodeSize = UTreeUpdateFilesDetails.Nodes.Add("Size")

        VNodeSize.Nodes.Add(Upd.Size)
        VNodeLastmodify = UTreeUpdateFilesDetails.Nodes.Add("LastModified")
        VNodeLastmodify.Nodes.Add(Upd.LastWriteTime.ToString)
        VNodeInstaller = UTreeUpdateFilesDetails.Nodes.Add("InstallerRequired")
        VNodeInstaller.Nodes.Add(Upd.InstallerRequired)
        VNodeDescription = UTreeUpdateFilesDetails.Nodes.Add("Description")
        VNodeDescription.Nodes.Add(Upd.Description)
        VNodeRelativePath = UTreeUpdateFilesDetails.Nodes.Add("RelativeInstallPath")
        VNodeRelativePath.Nodes.Add(Upd.RelativeInstallPath)
        VNodeCurrantPath = UTreeUpdateFilesDetails.Nodes.Add("CurrentFilePath")

        Try
            VNodeCurrantPath.Nodes.Add(Upd.CurrentFilePath)
        Catch ex As Exception
            VNodeCurrantPath.Nodes.Add(Upd.CurrentFilePath & "_")
        End Try

        VNodePhysicalPath = UTreeUpdateFilesDetails.Nodes.Add("PhysicalPath")
        VNodePhysicalPath.Nodes.Add(Upd.PhysicalPath)
        UTreeUpdateFilesDetails.ExpandAll()
    End Sub
    ''' <summary>
    ''' Maps a file under UpdatePath to its install folder on the same drive. For example,
    ''' UpdatePath "D:\Pkg" and FilePath "D:\Pkg\bin\a.dll" give "D:\Program Files\SOLROTIA\EzBackup
    ''' 5.0\bin". UpdatePath must be at least 3 characters long.
    ''' </summary>
    Private Function GetRelativePath(ByVal FilePath As String) As String
        Dim ORiginalAppLocalpath As String
        Dim CurrentAppLocalpath As String = ""
        ORiginalAppLocalpath = UpdatePath.Substring(0, 3) & "WebServices\EzBackupUpdates\EzBackup 5.0\Updates\Versions\5.0.5.5\Intermediate Files\Files\EzBackup 5.0"
        ' Every occurrence of UpdatePath in FilePath is removed, not only a leading one. With
        ' UpdatePath "C:\Up\EzBackup 5.0" and FilePath "C:\Up\EzBackup 5.0\a.dll", this gives
        ' "C:\Program Files\SOLROTIA\EzBackup 5.0\a.dll", and GetDirectoryName then trims it to
        ' "C:\Program Files\SOLROTIA\EzBackup 5.0".
        CurrentAppLocalpath = String.Format("{0}{1}{2}", UpdatePath.Substring(0, 3), "Program Files\SOLROTIA\EzBackup 5.0", FilePath.Replace(UpdatePath, ""))
        CurrentAppLocalpath = Path.GetDirectoryName(CurrentAppLocalpath)


        GetRelativePath = CurrentAppLocalpath

    End Function
    Private Function GetNewFilePath(ByVal FilePath As String) As String
        Return ""

    End Function
    Private Sub FileUpdateEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Makes ShowDialog end with Yes after any edit, whichever way the form is closed, and with
        ' Cancel otherwise.
        Me.DialogResult = result
    End Sub


End Class
