Imports System.IO
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinTree
Imports SOLROTIA.DataType

Partial Public Class Updates_Manager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills a tree with the folders and files directly under FolderPath (which ends in a
    ''' separator); each folder gets a placeholder child so that expanding it loads its content
    ''' (Tree_AfterExpand). Node texts are names, so Tag &amp; node.FullPath is the item's path.
    ''' </summary>
    Public Sub PopulateVestionPath(ByVal FolderPath As String, ByVal Tree As UltraTree)
        Tree.Nodes.Clear()
        If Not Directory.Exists(FolderPath) Then Exit Sub
        AddFolderContent(FolderPath, Tree.Nodes)
    End Sub

    Private Sub AddFolderContent(ByVal FolderPath As String, ByVal Nodes As UltraTreeNodesCollection)
        For Each folder As String In Directory.GetDirectories(FolderPath)
            Dim node As UltraTreeNode = Nodes.Add(folder, Path.GetFileName(folder))
            node.Nodes.Add(folder & "*", "")
        Next
        For Each fileName As String In Directory.GetFiles(FolderPath)
            Nodes.Add(fileName, Path.GetFileName(fileName))
        Next
    End Sub

    ''' <summary>Loads the content of an expanded folder node the first time it is expanded.</summary>
    Private Sub Tree_AfterExpand(ByVal sender As Object, ByVal e As NodeEventArgs)
        Dim node As UltraTreeNode = e.TreeNode
        If node.Nodes.Count <> 1 OrElse node.Nodes(0).Text <> "" Then Exit Sub
        node.Nodes.Clear()
        AddFolderContent(CStr(CType(sender, UltraTree).Tag) & node.FullPath & "\", node.Nodes)
    End Sub

    ''' <summary>
    ''' Names the version that follows the newest one under UpdatesPath (last number plus one), sets
    ''' where Create puts its changed files (CBNextVersion.Tag, the folder BtnCreate fills, so that
    ''' SaveModifiedFilesList finds each file's path below it) and shows the new build's files
    ''' (UTreeNextFiles.Tag holds the folder that contains "EzBackup 5.0\").
    ''' </summary>
    Private Sub SerachNewVersion()
        Dim last As New ReleaseVersions
        For Each ver As ReleaseVersions In Versions
            If ver.VersionNumber >= last.VersionNumber Then last = ver
        Next
        Dim parts As String() = If(last.Version, "0").Split("."c)
        parts(parts.Length - 1) = CStr(CInt(parts(parts.Length - 1)) + 1)
        Dim nextVersion As String = String.Join(".", parts)

        CBNextVersion.Items.Clear()
        CBNextVersion.Items.Add(nextVersion)
        CBNextVersion.SelectedIndex = 0
        If CStr(CBUpdatesPath.Tag) = "Intermediate" Then
            CBNextVersion.Tag = String.Format("{0}Versions\{1}\Intermediate Files\Files\", UpdatesPath, nextVersion)
            UTreeNextFiles.Tag = IntermidiatePath
        Else
            CBNextVersion.Tag = String.Format("{0}Versions\{1}\Modified Files\Files\", UpdatesPath, nextVersion)
            UTreeNextFiles.Tag = LocalUpdatePath.Substring(0, LocalUpdatePath.Length - "EzBackup 5.0".Length)
        End If
        PopulateVestionPath(CStr(UTreeNextFiles.Tag), UTreeNextFiles)
    End Sub

    ''' <summary>
    ''' Lists the updates roots (the configured one and each drive's EzBackupUpdates tree that holds
    ''' versions) and loads the exclusion lists the compare skips.
    ''' </summary>
    Private Sub Updates_Manager_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Using lists As New ExcludedFiles
            lists.LoadExclutionDataList(ExcludesDirectoriesList, DirectoriesExclutionList)
            lists.LoadExclutionDataList(ExcludesSpecificFilesList, FilesExclutionList)
            lists.LoadExclutionDataList(ExcludesFilesExtension, FilesExtentionExclutionList)
        End Using
        CBUpdatesPath.Items.Clear()
        Dim roots As New List(Of String) From {UpdatesPath}
        For Each drive As DriveInfo In DriveInfo.GetDrives()
            roots.Add(drive.Name & "EzBackupUpdates\EzBackup 5.0\Updates\")
        Next
        For Each root As String In roots
            If Directory.Exists(root & "Versions") AndAlso Not CBUpdatesPath.Items.Contains(root) Then CBUpdatesPath.Items.Add(root)
        Next
        If CBUpdatesPath.Items.Count > 0 Then CBUpdatesPath.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Shows the chosen earlier release: its released files (the tree and the Tag that the compare
    ''' and BtnUpdate read), its date, its setup files and the build of its modified list.
    ''' </summary>
    Private Sub CBPriviousVersions_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CBPriviousVersions.SelectedIndexChanged
        If CBPriviousVersions.SelectedIndex = -1 Then Exit Sub
        Dim versionFolder As String = String.Format("{0}Versions\{1}\", UpdatesPath, CBPriviousVersions.Text)
        Dim releasedPath As String = versionFolder & "Released Files\"
        CBPriviousVersions.Tag = releasedPath
        UTreePriviousFiles.Tag = releasedPath

        Dim software As String = releasedPath & "EzBackup 5.0\EzBackup.exe"
        TBPriviousVersionDate.Text = If(File.Exists(software), File.GetLastWriteTime(software).ToString(), "")

        CBPriviousSetupFile.Items.Clear()
        If Directory.Exists(versionFolder) Then
            For Each setupFile As String In Directory.GetFiles(versionFolder)
                CBPriviousSetupFile.Items.Add(Path.GetFileName(setupFile))
            Next
        End If
        If CBPriviousSetupFile.Items.Count > 0 Then CBPriviousSetupFile.SelectedIndex = 0

        Dim modified As New DataTypes.EzUpdatesInfo
        ReadModifiedFilesList(versionFolder & "Modified Files\", modified)
        TBPrviousBuild.Text = modified.CurrentVer.Build

        PopulateVestionPath(releasedPath, UTreePriviousFiles)
    End Sub

    Private Sub UTreeNextFiles_AfterExpand(ByVal sender As Object, ByVal e As NodeEventArgs) Handles UTreeNextFiles.AfterExpand, UTreePriviousFiles.AfterExpand
        Tree_AfterExpand(sender, e)
    End Sub

    ''' <summary>Shows the selected file's size, dates and version as the tree's tooltip.</summary>
    Private Sub UTreeNextFiles_AfterSelect(ByVal sender As Object, ByVal e As SelectEventArgs) Handles UTreeNextFiles.AfterSelect, UTreePriviousFiles.AfterSelect
        Dim tree As UltraTree = CType(sender, UltraTree)
        If e.NewSelections.Count = 0 Then Exit Sub
        Dim filePath As String = CStr(tree.Tag) & e.NewSelections(0).FullPath
        If Not File.Exists(filePath) Then Exit Sub
        Dim info As New FileInfo(filePath)
        SetToolTip(tree, String.Format("{0}{1}Size: {2:0.00} MB{1}Created: {3}{1}Modified: {4}{1}Version: {5}", info.Name, vbCrLf, info.Length / 1024 / 1024, info.CreationTime, info.LastWriteTime, FileVersionInfo.GetVersionInfo(filePath).FileVersion))
    End Sub

    ''' <summary>
    ''' Compares the new build (UTreeNextFiles.Tag) with the earlier release, filling the lists
    ''' BtnCreate turns into the release set.
    ''' </summary>
    Private Sub btnBuild_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuild.Click
        ActivityIndicator.Enabled = True
        btnBuild.Enabled = False
        NextVersionMissingFiles.Clear()
        PriviousVersionMissingFiles.Clear()
        UnMatchedversionFiles.Clear()
        UnMatchedSizeFiles.Clear()
        UnMatchedCreationtimeStampFiles.Clear()
        UnMatchedModifiedTimeStampFiles.Clear()
        LBVersionConfilcte.Items.Clear()
        TBProcess.Text = ""
        CollectAllFiles(CStr(UTreeNextFiles.Tag) & "EzBackup 5.0\")
        btnBuild.Enabled = True
        BtnCreate.Enabled = True
        ActivityIndicator.Enabled = False
    End Sub

    ''' <summary>Uploads one file to the updates FTP site; the argument is "local@remote".</summary>
    Public Shared Sub UpLoadFile_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles UpLoadFile.DoWork
        Dim args() As String = e.Argument.ToString.Split("@"c)
        Dim connection As EnterpriseDT.Net.Ftp.FTPConnection = Nothing
        e.Result = SOLROTIA.Updates_Upgardes.FTPSupport.FTP_UpLoad(args(1), args(0), connection)
    End Sub

End Class
