Imports System.IO
Imports System.Runtime.InteropServices
Partial Public Class Updates_Manager
    Inherits System.Windows.Forms.Form

#Region "Global Variables"

#End Region

    ''' <summary>
    ''' These controls are declared WithEvents so the Handles clauses below can bind their events.
    ''' They cover the loader panel, the comparison panel and the modified-files panel.
    ''' </summary>
    Friend WithEvents PanelUpdateProgress As System.Windows.Forms.Panel
    Friend WithEvents BtnStart As Infragistics.Win.Misc.UltraButton
    Friend WithEvents CBFTPUpdates As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' UTree_Compare_FTP shows the source side of a comparison and UTree_Compare_Local the target
    ''' side. Each tree's Tag holds the root folder that BtnCompare_Click reads back when it maps
    ''' source files to target files.
    ''' </summary>
    Friend WithEvents UTree_Compare_FTP As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents LabelTarget As System.Windows.Forms.Label
    Friend WithEvents UTree_Compare_Local As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents CB_Compare_UpdateType As System.Windows.Forms.ComboBox
    Friend WithEvents CB_Comapre_Versions As System.Windows.Forms.ComboBox
    Friend WithEvents CB_Compare_SourceLocation As System.Windows.Forms.ComboBox
    Friend WithEvents TBUnComparedFiles As System.Windows.Forms.TextBox
    Friend WithEvents BtnCompare As Infragistics.Win.Misc.UltraButton
    Friend WithEvents TBScanning As System.Windows.Forms.TextBox
    Friend WithEvents CB_Compare_TargetLocation As System.Windows.Forms.ComboBox
    Friend WithEvents CBLoderFrom As System.Windows.Forms.ComboBox
    Friend WithEvents CBLoaderType As System.Windows.Forms.ComboBox
    Friend WithEvents CBLoaderVersions As System.Windows.Forms.ComboBox
    Friend WithEvents CBupgradeFile As System.Windows.Forms.ComboBox
    Friend WithEvents GBUpdates As System.Windows.Forms.GroupBox
    Friend WithEvents UTreeFilesToUploads As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents LBVersionConfilcte As System.Windows.Forms.ListBox
    Friend WithEvents ToolTipManager As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents GBModifiedFilesList As System.Windows.Forms.GroupBox
    Friend WithEvents UTreeModifiedList As Infragistics.Win.UltraWinTree.UltraTree

    ''' <summary>
    ''' Resolves the chosen target location to a root folder. It probes each drive in the order
    ''' DriveInfo.GetDrives returns them and stores the first existing match in the combo's Tag. It
    ''' then rebuilds the target tree for the selected version and update type. Example: choosing
    ''' "Local" on a machine whose fixed drive C:\ holds the webservices updates folder sets Tag to
    ''' that C:\ path. The tree path then becomes Tag &amp; "Versions\&lt;version&gt;\&lt;type&gt;
    ''' Files".
    ''' </summary>
    Private Sub CB_Compare_TargetLocation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Compare_TargetLocation.SelectedIndexChanged
        Dim target As String = Me.CB_Compare_TargetLocation.Text
        ' "FTP" probes every drive whatever its type. "Local" and "Server" only accept fixed and
        ' network drives.
        If target = "FTP" Then
            For Each drive As DriveInfo In DriveInfo.GetDrives
                UpdatesPath = drive.Name & "EzBackupUpdates\EzBackup 5.0\"
                If Directory.Exists(UpdatesPath) = True Then
                    Me.CB_Compare_TargetLocation.Tag = UpdatesPath
                    Exit For
                End If
            Next

        ElseIf target = "Local" Then
            For Each drive As DriveInfo In DriveInfo.GetDrives
                UpdatesPath = drive.Name & "webservices\EzBackupUpdates\EzBackup 5.0\Updates\"
                If drive.DriveType = DriveType.Fixed Then
                    If Directory.Exists(UpdatesPath) = True Then
                        Me.CB_Compare_TargetLocation.Tag = UpdatesPath
                        Exit For
                    End If
                End If
            Next
        ElseIf target = "Server" Then
            For Each drive As DriveInfo In DriveInfo.GetDrives
                UpdatesPath = drive.Name & "webservices\EzBackupUpdates\EzBackup 5.0\Updates\"
                If drive.DriveType = DriveType.Network Then
                    If Directory.Exists(UpdatesPath) = True Then
                        Me.CB_Compare_TargetLocation.Tag = UpdatesPath
                        Exit For
                    End If
                End If
            Next

        End If
        ' UpdatesPath is state shared across the form. If the last probed path does not exist, it
        ' falls back to the text of CBUpdatesPath. The combo's Tag is not touched by this
        ' fallback, so the tree path below still uses whatever Tag held before.
        If Directory.Exists(UpdatesPath) = False Then UpdatesPath = Me.CBUpdatesPath.Text
        ' With no version selected there is no folder to show, so the label and the tree keep
        ' their previous content.
        If Me.CB_Comapre_Versions.SelectedIndex = -1 Then
            Exit Sub
        End If
        Me.LabelTarget.Text = $"{Me.CB_Compare_TargetLocation.Text} Files"
        ' Although named sourcePath, this is built from the target combo's Tag. It becomes the
        ' Local tree's Tag, which BtnCompare_Click uses as the target root.
        Dim sourcePath As String = $"{Me.CB_Compare_TargetLocation.Tag}Versions\{Me.CB_Comapre_Versions.Text}\{Me.CB_Compare_UpdateType.Text} Files"
        Me.UTree_Compare_Local.Tag = sourcePath
        PopulateVestionPath(sourcePath, Me.UTree_Compare_Local)
    End Sub

    ''' <summary>
    ''' A new update type rebuilds both trees under the same version and "&lt;type&gt; Files"
    ''' folder. The source side is built from CB_Compare_SourceLocation.Tag and the target side from
    ''' CB_Compare_TargetLocation.Tag.
    ''' </summary>
    Private Sub CB_Compare_UpdateType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Compare_UpdateType.SelectedIndexChanged
        If Me.CB_Comapre_Versions.SelectedIndex = -1 Then
            Exit Sub
        End If
        Dim sourcePath As String = $"{Me.CB_Compare_SourceLocation.Tag}Versions\{Me.CB_Comapre_Versions.Text}\{Me.CB_Compare_UpdateType.Text} Files"
        Dim localPath As String = $"{Me.CB_Compare_TargetLocation.Tag}Versions\{Me.CB_Comapre_Versions.Text}\{Me.CB_Compare_UpdateType.Text} Files"
        ' The Tags must equal the populated paths. BtnCompare_Click uses the source Tag as the
        ' text that String.Replace swaps for the target Tag.
        Me.UTree_Compare_FTP.Tag = sourcePath
        Me.UTree_Compare_Local.Tag = localPath
        PopulateVestionPath(sourcePath, Me.UTree_Compare_FTP)
        PopulateVestionPath(localPath, Me.UTree_Compare_Local)
    End Sub
    ''' <summary>
    ''' Both comparison trees route expansion to the shared Tree_AfterExpand, so either side expands
    ''' the same way.
    ''' </summary>
    Private Sub UTree_Compare_FTP_AfterExpand(sender As Object, e As Infragistics.Win.UltraWinTree.NodeEventArgs) Handles UTree_Compare_FTP.AfterExpand
        Tree_AfterExpand(sender, e)
    End Sub
    Private Sub UTree_Compare_Local_AfterExpand(sender As Object, e As Infragistics.Win.UltraWinTree.NodeEventArgs) Handles UTree_Compare_Local.AfterExpand
        Tree_AfterExpand(sender, e)
    End Sub

    ''' <summary>
    ''' Locks the menu and button and empties every result list and the output box. It then scans
    ''' each top-level node of the source tree through CollectAllFiles_A, using the roots held in
    ''' the two trees' Tags. The controls are re-enabled only after the whole walk returns.
    ''' </summary>
    Private Sub BtnCompare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCompare.Click
        Me.ActivityIndicator.Enabled = True
        Me.MenuStrip1.Enabled = False
        Me.BtnCompare.Enabled = False
        ' Clearing the lists first keeps results from an earlier comparison from mixing with this
        ' run.
        Me.NextVersionMissingFiles.Clear()
        Me.PriviousVersionMissingFiles.Clear()
        Me.TBUnComparedFiles.Clear()

        Me.UnMatchedversionFiles.Clear()
        Me.UnMatchedSizeFiles.Clear()
        Me.UnMatchedCreationtimeStampFiles.Clear()
        Me.UnMatchedModifiedTimeStampFiles.Clear()

        Dim FTPPath As String = Me.UTree_Compare_FTP.Tag
        Dim LocalPath As String = Me.UTree_Compare_Local.Tag
        Dim NewPath As String = ""
        Dim LocalSource As String = ""
        Dim node As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim nodes As Infragistics.Win.UltraWinTree.UltraTreeNodesCollection
        Dim FilesPath As String
        NewPath = UTree_Compare_FTP.Tag
        LocalSource = Me.UTree_Compare_Local.Tag
        nodes = UTree_Compare_FTP.Nodes
        ' Each top-level node's Key is passed on as a folder path to enumerate. Those keys must
        ' therefore be existing directories that lie under the source root.
        For Each node In nodes
            FilesPath = node.Key
            CollectAllFiles_A(FilesPath, NewPath, LocalSource)
        Next
        Me.ActivityIndicator.Enabled = False
        Me.BtnCompare.Enabled = True
        Me.MenuStrip1.Enabled = True
    End Sub

    ''' <summary>
    ''' Scans one folder's entries. Subfolders go to the recursive
    ''' GetLisOfAllFilesInCurrrentDirectory_A. Each file is mapped to its counterpart by replacing
    ''' the source root with the target root in its path. Per file, only the first difference is
    ''' recorded, checked in the order version, last write time, size. Example: with source "D:\A\"
    ''' and target "C:\B\", the file "D:\A\x\f.dll" maps to "C:\B\x\f.dll".
    ''' </summary>
    Private Sub CollectAllFiles_A(ByVal FilesPath As String, ByVal SourcePath As String, ByVal TargetPath As String)
        Dim OldFilePath As String = ""
        Dim NewFilePath As String = ""
        ' GetFileSystemEntries returns files and folders together, and Directory.Exists tells them
        ' apart. The file exclusion test runs on both kinds before that split.
        For Each fileName As String In Directory.GetFileSystemEntries(FilesPath)
            If ShouldweExcludeThisFile(fileName) Then Continue For
            If Directory.Exists(fileName) Then
                GetLisOfAllFilesInCurrrentDirectory_A(fileName, SourcePath, TargetPath)
            Else
                Me.TBScanning.Text = Path.GetFileName(fileName)
                ' DoEvents lets the scanning box repaint and keeps the window responsive during
                ' this synchronous walk. It also lets other queued UI events run between files.
                Application.DoEvents()
                OldFilePath = fileName
                NewFilePath = fileName.Replace(SourcePath, TargetPath)
                If File.Exists(NewFilePath) Then
                    ' Both comparison helpers receive the target path first and the source path
                    ' second.
                    If Not IsSameVersion(NewFilePath, OldFilePath) Then
                        Me.UnMatchedversionFiles.Add(OldFilePath)
                        Me.TBUnComparedFiles.Text += $"Version -> {OldFilePath}" & vbNewLine
                    ElseIf Not IsSameProperty(NewFilePath, OldFilePath, "Last Write") Then
                        Me.UnMatchedModifiedTimeStampFiles.Add(OldFilePath)
                        Me.TBUnComparedFiles.Text += $"Last Write -> {OldFilePath}" & vbNewLine
                    ElseIf Not IsSameProperty(NewFilePath, OldFilePath, "Size") Then
                        Me.UnMatchedSizeFiles.Add(OldFilePath)
                        Me.TBUnComparedFiles.Text += $"Size -> {OldFilePath}" & vbNewLine
                    End If
                Else
                    ' For a missing counterpart, the list stores the expected target path, while
                    ' the output line shows the source path.
                    Me.PriviousVersionMissingFiles.Add(NewFilePath)
                    Me.TBUnComparedFiles.Text += $"Privious -> Missing File -> {OldFilePath}" & vbNewLine
                End If

            End If
        Next
    End Sub
    ''' <summary>
    ''' Recursive form of the same per-file classification. The folder exclusion is checked first,
    ''' so an excluded folder skips its whole subtree. The recursion depth follows the folder
    ''' nesting depth.
    ''' </summary>
    Private Sub GetLisOfAllFilesInCurrrentDirectory_A(ByVal folder As String, ByVal SourcePath As String, ByVal TargetPath As String)
        If ShouldweExcludeThisFolder(folder) Then Exit Sub
        Dim OldFilePath As String
        Dim NewFilePath As String
        For Each fileName As String In Directory.GetFileSystemEntries(folder)
            If ShouldweExcludeThisFile(fileName) Then Continue For
            If Directory.Exists(fileName) Then
                GetLisOfAllFilesInCurrrentDirectory_A(fileName, SourcePath, TargetPath)
            Else
                Me.TBScanning.Text = Path.GetFileName(fileName)
                OldFilePath = fileName
                Application.DoEvents()
                NewFilePath = fileName.Replace(SourcePath, TargetPath)
                If File.Exists(NewFilePath) Then
                    If Not IsSameVersion(NewFilePath, OldFilePath) Then
                        Me.UnMatchedversionFiles.Add(OldFilePath)
                        Me.TBUnComparedFiles.Text += $"Version -> {OldFilePath}" & vbNewLine
                    ElseIf Not IsSameProperty(NewFilePath, OldFilePath, "Last Write") Then
                        Me.UnMatchedModifiedTimeStampFiles.Add(OldFilePath)
                        Me.TBUnComparedFiles.Text += $"Last Write -> {OldFilePath}" & vbNewLine
                    ElseIf Not IsSameProperty(NewFilePath, OldFilePath, "Size") Then
                        Me.UnMatchedSizeFiles.Add(OldFilePath)
                        Me.TBUnComparedFiles.Text += $"Size -> {OldFilePath}" & vbNewLine
                    End If
                Else
                    Me.PriviousVersionMissingFiles.Add(NewFilePath)
                    Me.TBUnComparedFiles.Text += $"Privious -> Missing File -> {OldFilePath}" & vbNewLine
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the target tree, then the source tree, for the chosen version. Each Tag is set even
    ''' when its folder is absent, but population happens only when the folder exists. A later
    ''' comparison therefore uses the new path even if the tree still shows older content.
    ''' </summary>
    Private Sub CB_Comapre_Versions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Comapre_Versions.SelectedIndexChanged
        If Me.CB_Comapre_Versions.SelectedIndex = -1 Then
            Exit Sub
        End If
        Dim localPath As String = $"{Me.CB_Compare_TargetLocation.Tag}Versions\{Me.CB_Comapre_Versions.Text}\{Me.CB_Compare_UpdateType.Text} Files"
        Me.UTree_Compare_Local.Tag = localPath
        If Directory.Exists(localPath) = True Then
            PopulateVestionPath(localPath, Me.UTree_Compare_Local)
        End If


        Dim sourcePath As String = $"{Me.CB_Compare_SourceLocation.Tag}Versions\{Me.CB_Comapre_Versions.Text}\{Me.CB_Compare_UpdateType.Text} Files"
        Me.UTree_Compare_FTP.Tag = sourcePath
        If Directory.Exists(sourcePath) = True Then
            PopulateVestionPath(sourcePath, Me.UTree_Compare_FTP)
        End If

    End Sub

    ''' <summary>
    ''' This handler has no Handles clause and an empty body, so nothing here runs it.
    ''' </summary>
    Private Sub LoadUpdateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Setting the type index to -1 and then back to 0 makes CBLoaderType raise
    ''' SelectedIndexChanged even when index 0 was already selected. That reloads the upload tree
    ''' for the new version. The -1 pass exits early in that handler.
    ''' </summary>
    Private Sub CBLoaderVersions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBLoaderVersions.SelectedIndexChanged
        If Me.CBLoaderVersions.SelectedIndex = -1 Then
            Exit Sub
        End If
        Me.CBLoaderType.SelectedIndex = -1
        Me.CBLoaderType.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Finds the updates root for the loader by probing fixed drives ("Local") or network drives
    ''' ("Server") and stores it in CBLoderFrom.Tag. It then lists each folder under that root's
    ''' Versions directory in CBLoaderVersions. Any other choice exits right after clearing the
    ''' version list.
    ''' </summary>
    Private Sub CBLoderFrom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBLoderFrom.SelectedIndexChanged
        Dim FTPUpdates As String = ""
        Me.CBLoaderVersions.Items.Clear()
        If Me.CBLoderFrom.SelectedIndex = -1 Then
            Exit Sub
        End If

        Dim target As String = Me.CBLoderFrom.Text

        If target = "Local" Then
            For Each drive As DriveInfo In DriveInfo.GetDrives
                If drive.DriveType = DriveType.Fixed Then
                    UpdatesPath = drive.Name & "webservices\EzBackupUpdates\EzBackup 5.0\Updates\"
                    If Directory.Exists(UpdatesPath) = True Then
                        Me.CBLoderFrom.Tag = UpdatesPath
                        Exit For
                    End If
                    ' A miss on a drive of the wanted type resets UpdatesPath to empty. After the
                    ' loop, an empty value therefore means the last matching-type drive probed had
                    ' no folder. With no drive of that type at all, UpdatesPath keeps its earlier
                    ' value.
                    UpdatesPath = ""
                End If
            Next

        ElseIf target = "Server" Then
            For Each drive As DriveInfo In DriveInfo.GetDrives
                If drive.DriveType = DriveType.Network Then
                    UpdatesPath = drive.Name & "webservices\EzBackupUpdates\EzBackup 5.0\Updates\"
                    If Directory.Exists(UpdatesPath) = True Then
                        Me.CBLoderFrom.Tag = UpdatesPath
                        Exit For
                    End If
                    UpdatesPath = ""
                End If
            Next
        Else
            Exit Sub
        End If

        ' The colon puts two statements on the If line, so both the fallback assignment and Exit
        ' Sub run only when no root was found. The version list then stays empty.
        If UpdatesPath = "" Then UpdatesPath = Me.CBUpdatesPath.Text : Exit Sub
        FTPUpdates = $"{UpdatesPath}Versions\"
        Dim versionFolder As String
        ' This assignment may run the type handler before any version is listed. That handler
        ' builds its path from whatever version text the combo holds at that moment.
        Me.CBLoaderType.SelectedIndex = 0
        For Each versionFolder In Directory.GetDirectories(FTPUpdates)
            CBLoaderVersions.Items.Add(Path.GetFileName(versionFolder))
            ' Selecting a version raises CBLoaderVersions_SelectedIndexChanged, which resets the
            ' type and reloads the upload tree for that version.
            Me.CBLoaderVersions.SelectedIndex = 0
        Next
    End Sub

    ''' <summary>
    ''' Builds the loader path from root, version and type. Only when that folder exists is the
    ''' upload tree populated and the path stored in BtnStart.Tag. A missing folder leaves the
    ''' previous tree and Tag in place.
    ''' </summary>
    Private Sub CBLoaderType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBLoaderType.SelectedIndexChanged
        If Me.CBLoaderType.SelectedIndex = -1 Then
            Exit Sub
        End If

        Dim LocalPath As String = $"{Me.CBLoderFrom.Tag}Versions\{Me.CBLoaderVersions.Text}\{Me.CBLoaderType.Text} Files"
        If Directory.Exists(LocalPath) = True Then
            Me.PopulateVestionPath(LocalPath, Me.UTreeFilesToUploads)
            Me.BtnStart.Tag = LocalPath
        End If
    End Sub

    ''' <summary>
    ''' Prepares the loader for updates: the update group is enabled and the upgrade-file combo
    ''' disabled. It lists each drive whose updates folder exists and whose format reads "NDFS".
    ''' Every match overwrites the Tag, so the Tag ends on the last match while the selection stays
    ''' on the first item.
    ''' </summary>
    Private Sub UpdatesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdatesToolStripMenuItem.Click
        Me.CBLoderFrom.SelectedIndex = 0
        Dim path As String = 0
        Me.PanelUpdateProgress.Enabled = False
        Me.CBupgradeFile.Enabled = False
        Me.GBUpdates.Enabled = True
        Me.CBFTPUpdates.Items.Clear()
        Me.GBLoader.BringToFront()

        For Each drive As DriveInfo In DriveInfo.GetDrives()
            path = drive.Name + "EzBackupUpdates\EzBackup 5.0"
            ' AndAlso short-circuits, so DriveFormat is read only on drives that report ready.
            ' Reading it on a drive that is not ready raises an IOException.
            If drive.IsReady = True AndAlso drive.DriveFormat = "NDFS" AndAlso Directory.Exists(path) = True Then
                Me.CBFTPUpdates.Items.Add(path)
                Me.CBFTPUpdates.Tag = path
                Me.CBFTPUpdates.SelectedIndex = 0
            End If
        Next
    End Sub
    ''' <summary>
    ''' Upgrade variant of the loader setup: the upgrade-file combo is enabled and the update group
    ''' disabled. Any drive where the folder exists is accepted, with no readiness or format test.
    ''' The stored path ends with a backslash.
    ''' </summary>
    Private Sub UpgradesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpgradesToolStripMenuItem.Click
        Me.CBLoderFrom.SelectedIndex = 0
        Dim path As String = 0
        Me.PanelUpdateProgress.Enabled = False

        Me.CBupgradeFile.Enabled = True
        Me.GBUpdates.Enabled = False
        Me.CBFTPUpdates.Items.Clear()
        Me.GBLoader.BringToFront()

        For Each drive As DriveInfo In DriveInfo.GetDrives()
            path = drive.Name + "EzBackupUpdates\EzBackup 5.0\"
            If Directory.Exists(path) = True Then
                Me.CBFTPUpdates.Items.Add(path)
                Me.CBFTPUpdates.Tag = path
                Me.CBFTPUpdates.SelectedIndex = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each selection in the conflict list searches the next-files tree for a matching node. The
    ''' list's tooltip then shows the selected text, so a long entry can be read in full.
    ''' </summary>
    Private Sub LBVersionConfilcte_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBVersionConfilcte.SelectedValueChanged
        Dim nodes As Infragistics.Win.UltraWinTree.UltraTreeNodesCollection = Me.UTreeNextFiles.Nodes
        For Each node As Infragistics.Win.UltraWinTree.UltraTreeNode In nodes
            IsThatTheSelectedFile(node)
        Next
        SetToolTip(Me.LBVersionConfilcte, Me.LBVersionConfilcte.Text)
    End Sub

    ''' <summary>
    ''' Depth-first, case-insensitive substring search. A child whose text contains the selected
    ''' text is selected and the loop at that level stops; otherwise the child's own children are
    ''' searched. Exit Sub leaves only the current level, so the caller keeps looking at later
    ''' siblings. Top-level nodes are never tested, only their descendants.
    ''' </summary>
    Private Sub IsThatTheSelectedFile(ByVal node As Infragistics.Win.UltraWinTree.UltraTreeNode)
        Dim subnodes As Infragistics.Win.UltraWinTree.UltraTreeNodesCollection = node.Nodes
        For Each subnode As Infragistics.Win.UltraWinTree.UltraTreeNode In subnodes
            If subnode.Text.ToLower.Contains(Me.LBVersionConfilcte.Text.ToLower) Then
                subnode.Selected = True
                Exit Sub
            Else
                IsThatTheSelectedFile(subnode)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Attaches an info-icon tooltip with the given text to the control through the form's
    ''' ToolTipManager. The ByRef parameter is never reassigned here.
    ''' </summary>
    Public Sub SetToolTip(ByRef ctrl As Control, ByVal text As String)
        Me.ToolTipManager.SetUltraToolTip(ctrl, New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(text, Infragistics.Win.ToolTipImage.Info, Nothing, Infragistics.Win.DefaultableBoolean.[True]))
    End Sub

    Private Sub UTreeModifiedList_AfterExpand(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.NodeEventArgs) Handles UTreeModifiedList.AfterExpand
        Tree_AfterExpand(sender, e)
    End Sub
    ''' <summary>
    ''' Has no Handles clause; sender must be a ToolStripMenuItem whose text is the version name.
    ''' After an executable is picked, it creates "Versions\&lt;version&gt;" under UpgradePath and
    ''' writes there a pointer file holding the executable's name. It then copies the executable
    ''' into UpgradePath itself, overwriting any file of the same name.
    ''' </summary>
    Private Sub CreateVersionUpgrade(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim SelectedMenu As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim Version As String = SelectedMenu.Text
        Me.OpenFileDialog1.FileName = ""
        Me.CBNextSetupFile.Tag = $""
        Me.OpenFileDialog1.Filter = "EzBackup Upgrades files (*.exe)|*.exe"
        Me.OpenFileDialog1.ShowDialog()
        ' FileName was cleared before the dialog opened, so an empty value here means no file was
        ' chosen.
        If Me.OpenFileDialog1.FileName <> "" Then
            Dim _Path As String = $"{UpgradePath}Versions\{Version}"
            Directory.CreateDirectory(_Path)
            Dim VersionFile As StreamWriter
            ' Replace swaps every case-sensitive occurrence of "Version" in the pointer name for
            ' the version text. For example, a pointer name of "Version.txt" with version "5.2"
            ' would give "5.2.txt".
            Dim _FilePointer As String = $"{_Path}\{Me.UpgradeFilePointer.Replace("Version", Version)}"
            VersionFile = File.CreateText(_FilePointer)
            VersionFile.WriteLine(Path.GetFileName(Me.OpenFileDialog1.FileName))
            VersionFile.Close()
            File.Copy(Me.OpenFileDialog1.FileName, $"{UpgradePath}{Path.GetFileName(Me.OpenFileDialog1.FileName)}", True)
        End If
    End Sub

    ''' <summary>
    ''' Lists the available upgrades. Each folder under UpgradePath &amp; "Versions" becomes a root
    ''' node with one child: the first line of that folder's pointer file, which holds the
    ''' executable name written by CreateVersionUpgrade. If a folder lacks its pointer file,
    ''' File.OpenText throws and the listing stops there.
    ''' </summary>
    Private Sub UpgradesToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpgradesToolStripMenuItem1.Click
        Me.GBLoader.BringToFront()
        Me.GBLoader.Enabled = False


        Me.GBModifiedFilesList.BringToFront()
        Me.GBModifiedFilesList.Text = "Avalible Upgrades"
        Me.UTreeModifiedList.Nodes.Clear()
        Dim _FilePointer As String
        Dim _File As StreamReader
        Dim IntermediateFile As String
        Dim mainnode As Infragistics.Win.UltraWinTree.UltraTreeNode
        ' "Versions" is appended with no separator, so UpgradePath must already end with one.
        For Each IntermediateFile In Directory.GetDirectories(Me.UpgradePath & "Versions")
            mainnode = UTreeModifiedList.Nodes.Add(Path.GetFileName(IntermediateFile))
            _FilePointer = $"{IntermediateFile}\{UpgradeFilePointer.Replace("Version", Path.GetFileName(IntermediateFile))}"
            _File = File.OpenText(_FilePointer)

            mainnode.Nodes.Add(_File.ReadLine)
            _File.Close()
        Next
    End Sub

    ''' <summary>
    ''' Reads an update history .dat file with BinaryFormatter. The DataFileBinder set on the
    ''' formatter is constructed with the UpdateHistory type. A deserialization failure is reported
    ''' in a message box instead of being passed to the caller.
    ''' </summary>
    Private Sub ViewToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewToolStripMenuItem1.Click
        Dim path As String
        Dim updateHistoryFile As SOLROTIA.DataType.DataTypes.UpdateHistory
        Dim serializer As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim InStream As System.IO.FileStream
        updateHistoryFile = New SOLROTIA.DataType.DataTypes.UpdateHistory
        serializer = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        serializer.Binder = New SOLROTIA.DataType.DataFileBinder(GetType(SOLROTIA.DataType.DataTypes.UpdateHistory))
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.Filter = "Dat Files (*.dat)|*.dat"
        Me.OpenFileDialog1.ShowDialog()

        If Me.OpenFileDialog1.FileName <> "" Then
            path = Me.OpenFileDialog1.FileName
            If File.Exists(path) = False Then Exit Sub
            InStream = New FileStream(path, FileMode.Open, FileAccess.Read)
            Try
                updateHistoryFile = CType(serializer.Deserialize(InStream), SOLROTIA.DataType.DataTypes.UpdateHistory)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Update History", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' The Catch does not rethrow, so the stream is closed after both a successful read and
            ' a reported failure.
            InStream.Close()

        End If
    End Sub

    ''' <summary>
    ''' Loads the modified-files list from the folder of the picked file and opens it in a
    ''' FileUpdateEditor in editable mode. The first three characters of the picked path, such as
    ''' "C:\" for a local file, are passed along.
    ''' </summary>
    Private Sub IntermediateVersionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IntermediateVersionToolStripMenuItem.Click

        Dim PreviousVerion As SOLROTIA.DataType.DataTypes.EzUpdatesInfo

        Me.GBPriviousVersion.Enabled = False
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.Filter = "All files (*.*)|*.*"
        Me.OpenFileDialog1.ShowDialog()

        If Me.OpenFileDialog1.FileName <> "" Then
            PreviousVerion = New SOLROTIA.DataType.DataTypes.EzUpdatesInfo
            ' A backslash is appended so LoadModifiedFilesList receives a folder path ending in a
            ' separator.
            LoadModifiedFilesList(Path.GetDirectoryName(Me.OpenFileDialog1.FileName) & "\", PreviousVerion)
            Dim TestUpdate As New FileUpdateEditor
            Dim ReadOnlyMode As Boolean = False
            TestUpdate.ViewFiles(PreviousVerion, ReadOnlyMode, Me.OpenFileDialog1.FileName.Substring(0, 3))
            Me.GBModifiedFilesList.BringToFront()
            Me.GBModifiedFilesList.Text = "Modified Files List"
        End If
    End Sub

    ''' <summary>
    ''' Marked Serializable so instances can pass through a formatter. It pairs a version label with
    ''' a version number.
    ''' </summary>
    <Serializable()> _
    Public Structure ReleaseVersions
        Public Version As String
        Public VersionNumber As Integer
    End Structure

#Region " getFileDetail API "

''' <summary>
''' Sequential layout keeps the fields in declaration order, which native code that fills this
''' structure relies on.
''' </summary>
<StructLayoutAttribute(LayoutKind.Sequential)> _
Public Structure SHFileInfo
        Public hIcon As IntPtr ' handle to the icon that represents the file
        Public iIcon As IntPtr ' index of the icon within the system image list
        Public dwAttributes As UInteger
        ''' <summary>
        ''' ByValTStr with SizeConst 260 marshals the name as a fixed inline buffer of 260
        ''' characters, the Windows MAX_PATH. The type name below uses a fixed buffer of 80.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> _
        Public szDisplayName As String ' file name according to Windows
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> _
        Public szTypeName As String ' file type name
    End Structure
#End Region

End Class
