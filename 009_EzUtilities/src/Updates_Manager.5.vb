Imports System.IO
Imports Infragistics.Win.UltraWinTree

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
    ''' where its release set goes (CBNextVersion.Tag) and shows the new build's files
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
            CBNextVersion.Tag = String.Format("{0}Versions\{1}\Intermediate Files\", UpdatesPath, nextVersion)
            UTreeNextFiles.Tag = IntermidiatePath
        Else
            CBNextVersion.Tag = String.Format("{0}Versions\{1}\Modified Files\", UpdatesPath, nextVersion)
            UTreeNextFiles.Tag = LocalUpdatePath.Substring(0, LocalUpdatePath.Length - "EzBackup 5.0".Length)
        End If
        PopulateVestionPath(CStr(UTreeNextFiles.Tag), UTreeNextFiles)
    End Sub

End Class
