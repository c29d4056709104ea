Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win

Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.DataTypes
Imports SOLROTIA.Updates_Upgardes



Partial Public Class Updates_Manager
    Inherits System.Windows.Forms.Form

    Private Shared CopyFilesFailed As Boolean



#Region "Updates"
    Private Sub UTreeUpdateFiles_AfterSelect(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.SelectEventArgs) Handles UTreeUpdateFiles.AfterSelect
        Dim CurrentNode As UltraTreeNode
        Dim StrFilePath As String
        Dim Fi As FileInfo


        Try

            CurrentNode = e.NewSelections(0)
            StrFilePath = UTreeUpdateFiles.Tag & CurrentNode.FullPath

            If File.Exists(StrFilePath) Then

                GBUpdateVersionFolders.Visible = True

                Fi = New FileInfo(StrFilePath)
                Dim vi As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(StrFilePath)

                LblUpdateFolderFilePropetiySize.Text = (Fi.Length / 1024) / 1024
                LblUpdateFolderFilePropetiyCtreation.Text = Fi.CreationTime.ToString
                LblUpdateFolderFilePropetiyModified.Text = Fi.LastWriteTime.ToString
                LblUpdateFolderFilePropetiyVersion.Text = vi.FileVersion

            End If

        Catch ex As Exception
            'Remove the error : First change folder tab 
        End Try


    End Sub

    Private Sub BtnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpdate.Click
        'Create Version Update Table : 
        BtnUpdate.Enabled = False
        ActivityIndicator.Enabled = True

        Try
        Dim VersionFolder As String
        Dim VersionName As String
        Dim ModifiedFilesFile As String
        Dim UpdatesCollection As New UpgradeWizard
        Dim EzUpdateInfo As New EzUpdatesInfo

        ModifiedFilesFile = CBPriviousVersions.Tag
        VersionFolder = CBUpdateVersion.Tag


        Dim LastModifyFilesPath As String

        LastModifyFilesPath = String.Format(ModifiedFilesFile.Replace("Released", "Modified"))

        VersionName = Path.GetFileName(Path.GetDirectoryName(Path.GetDirectoryName(ModifiedFilesFile)))


        UpdatesCollection.CollectModifiedFile(ModifiedFilesFile, VersionFolder, EzUpdateInfo)

        EzUpdateInfo.CurrentVer.ReleasedDate = Convert.ToDateTime(TBPriviousVersionDate.Text)
        EzUpdateInfo.CurrentVer.Build = CBPriviousVersions.Text
        EzUpdateInfo.CurrentVer.SetupFile = CBPriviousSetupFile.Text

        EzUpdateInfo.PreviosVer.ReleasedDate = Convert.ToDateTime(TBUpdateReleaseDate.Text)
        EzUpdateInfo.PreviosVer.Build = CBUpdateVersion.Text
        EzUpdateInfo.PreviosVer.SetupFile = CBUpdateSetupFiles.Text

        EzUpdateInfo.UpdateType = Enums.UpdateType.Modified

        If Directory.Exists(LastModifyFilesPath) Then
            Dim result As DialogResult = MsgBox(String.Format("Delete current Modified Files folder?{0}({1})", vbNewLine, LastModifyFilesPath), MsgBoxStyle.YesNo)
            If result = Windows.Forms.DialogResult.Yes Then
                Try
                    Directory.Delete(LastModifyFilesPath, True)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                Directory.CreateDirectory((LastModifyFilesPath + "Files"))
            End If
        End If


        SaveModifiedFilesList(LastModifyFilesPath, EzUpdateInfo)

        MsgBox(String.Format("Modified Files for version {0} was succesfully updated", VersionName))
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
        BtnUpdate.Enabled = True
        ActivityIndicator.Enabled = False
        End Try

    End Sub





#End Region

#Region "Update Information"
    Private Sub CreateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreateToolStripMenuItem.Click
        Dim releaseVersion As Updates_Manager.ReleaseVersions
        Dim PreviousVersionDetials As EzUpdatesInfo
        Dim pathToModified As String = ""
        Dim VersionPrefix As String = UpdatesPath + "Versions\"

        Dim upHistory As New SOLROTIA.DataType.DataTypes.UpdateHistory
        upHistory.Releases = New List(Of EzUpdatesInfo)


        Try



            For Each releaseVersion In Versions
                pathToModified = String.Format(UpdatesPath + "Versions\{0}\Modified Files\", releaseVersion.Version)
                PreviousVersionDetials = New EzUpdatesInfo
                upHistory.CurrentRelease = releaseVersion.VersionNumber
                LoadModifiedFilesList(pathToModified, PreviousVersionDetials)
                upHistory.Releases.Add(PreviousVersionDetials)
            Next


            SaveGlobalFilesList(UpdatesPath + "Versions\", upHistory)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub LoadModifiedFilesList(ByVal AppPath As String, ByRef FilesList As EzUpdatesInfo)
        Dim IsOK As Boolean = False
        Dim filename As String = AppPath + "ModifiedList.dat"
        Dim formatter As New BinaryFormatter
        formatter.Binder = New SOLROTIA.DataType.DataFileBinder(GetType(EzUpdatesInfo))
        Dim dataStream As FileStream


        'Load the list of Files from storge 
        If File.Exists(filename) = False Then Return
        dataStream = New FileStream(filename, FileMode.Open, FileAccess.Read)

        Try
            FilesList = formatter.Deserialize(dataStream)
        Catch ex As Exception
            dataStream.Close()
            Throw
        End Try


        dataStream.Close()

    End Sub
    Private Sub SaveGlobalFilesList(ByVal AppPath As String, ByVal GlobalVersions As SOLROTIA.DataType.DataTypes.UpdateHistory)

        Dim IsOK As Boolean = False
        Dim filename As String = AppPath + "GlobalModifiedList.dat"
        Dim formatter As New BinaryFormatter
        Dim dataStream As FileStream

        dataStream = New FileStream(filename, FileMode.Create, FileAccess.Write)
        formatter.Serialize(dataStream, GlobalVersions)
        dataStream.Close()
    End Sub

    Private Sub ModifiedFilesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModifiedFilesToolStripMenuItem.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            Dim FilesList As New EzUpdatesInfo
            Try
                LoadModifiedFilesList(Path.GetDirectoryName(OpenFileDialog1.FileName) + "\", FilesList)
            Catch ex As Exception
                MsgBox(ex.Message)
                Return
            End Try
            Dim fileUpdateEditor As New FileUpdateEditor
            Dim MoveFilesToUpdateFolder As Boolean = False
            Dim SaveMode As DialogResult
            SaveMode = fileUpdateEditor.ViewFiles(FilesList, MoveFilesToUpdateFolder, Path.GetDirectoryName(OpenFileDialog1.FileName))

            If SaveMode = Windows.Forms.DialogResult.Yes Then
                Dim result As MsgBoxResult

                result = MsgBox("Would you like to save the changes?", MsgBoxStyle.YesNo)

                If result = MsgBoxResult.Yes Then
                    SaveModifiedFilesListChanges(OpenFileDialog1.FileName, FilesList)
                End If
            End If

            GBModifiedFilesList.BringToFront()
            GBModifiedFilesList.Text = "Modified Files List"
        End If
    End Sub
    Private Sub SaveModifiedFilesListChanges(ByVal filePath As String, ByVal FilesList As EzUpdatesInfo)
        Dim formatter As New BinaryFormatter
        Dim dataStream As FileStream
        dataStream = New FileStream(filePath, FileMode.Create, FileAccess.Write)
        formatter.Serialize(dataStream, FilesList)
        dataStream.Close()
    End Sub
#End Region

#Region "File Loader"
    Private Sub ugrModifiedItems_ClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles ugrModifiedItems.ClickCell
        Select Case e.Cell.Column.Key
            Case "Status"
                e.Cell.Value = Not e.Cell.Value
        End Select
    End Sub
    Private Sub ugrModifiedItems_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugrModifiedItems.InitializeLayout
        e.Layout.Bands(0).Columns("Status").Width = 50
        e.Layout.Bands(0).Columns("#").Width = 50
        e.Layout.Bands(0).Columns("#").MaxWidth = 50
        e.Layout.Bands(0).Columns("#").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        e.Layout.Bands(0).Columns("Status").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        e.Layout.Bands(0).Columns("Description").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled

        e.Layout.Bands(0).Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        e.Layout.Bands(0).Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        e.Layout.Bands(0).Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText


        e.Layout.Bands(0).Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
    End Sub
    Private Sub LoadModifiedItemsList()
        UDSModifiedItems.Rows.Clear()

        Try
            Dim dt As UltraWinDataSource.UltraDataRow = Nothing
            dt = UDSModifiedItems.Rows.Add
            dt.Item("#") = UDSModifiedItems.Rows.Count
            dt.Item("Status") = False
            dt.Item("Description") = "Registry"

            dt = Nothing
            dt = UDSModifiedItems.Rows.Add
            dt.Item("#") = UDSModifiedItems.Rows.Count
            dt.Item("Status") = False
            dt.Item("Description") = "Configurtion Staucture"


            dt = Nothing
            dt = UDSModifiedItems.Rows.Add
            dt.Item("#") = UDSModifiedItems.Rows.Count
            dt.Item("Status") = False
            dt.Item("Description") = "Menu Item"

        Catch ex As Exception

        End Try

    End Sub
    Private Sub CollectAllModidfiedItems(ByRef UpdateInfo As EzUpdatesInfo)
        Dim ModifiedItem As SOLROTIA.DataType.DataTypes.Feature
        UpdateInfo.ModifiedItems.Clear()

        For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In ugrModifiedItems.Rows
            Try
                ModifiedItem = New SOLROTIA.DataType.DataTypes.Feature
                ModifiedItem.status = row.Cells("Status").Text
                ModifiedItem.Name = row.Cells("Description").Value
                UpdateInfo.ModifiedItems.Add(ModifiedItem)
            Catch ex As Exception

            End Try
        Next

    End Sub

    Private Sub FTPLoaderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GBLoader.BringToFront()
    End Sub
    Private Sub BtnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStart.Click
        Dim FilesToUpLoad As New Collection
        Dim LastModifyFilesPath As String = CBFTPUpdates.Tag

        LblUpdateFile.Visible = True
        ActivityIndicator.Enabled = True
        Dim index As Integer

        Dim CheckDeleteFolder As DialogResult

        Dim root As String
        Dim subdirectory As String

        Dim sourceFile As String
        Dim destinationPath As String
        Dim UpdateType As Boolean
        'Collect the files 

        root = BtnStart.Tag
        UpdateType = CBupgradeFile.Enabled
        If UpdateType = True Then
            Uploadeupgrade()
            Exit Sub
        End If

        For Each sourceFile In Directory.GetFiles(root)
            FilesToUpLoad.Add(sourceFile)
        Next

        For Each subdirectory In Directory.GetDirectories(root)
            CollectFiles(subdirectory, FilesToUpLoad)
        Next


        If Directory.Exists(LastModifyFilesPath) Then

            CheckDeleteFolder = MsgBox(String.Format("Delete current Modified Files folder?{0}({1})", vbNewLine, LastModifyFilesPath), MsgBoxStyle.YesNo)
            If CheckDeleteFolder = Windows.Forms.DialogResult.Yes Then
                DeleteFiles.RunWorkerAsync(LastModifyFilesPath)

                While (DeleteFiles.IsBusy)
                    Application.DoEvents()
                End While
            End If
        End If

        index = 0
        CopyFilesFailed = False
        PanelUpdateProgress.Enabled = True
        UltraProgressBar1.Minimum = 0
        UltraProgressBar1.Maximum = 100
        UltraProgressBar1.Value = 0
        For Each sourceFile In FilesToUpLoad
            destinationPath = sourceFile.Replace(sourceFile.Substring(0, 16), CBFTPUpdates.Text)
            LblUpdateFile.Text = destinationPath
            Directory.CreateDirectory(Path.GetDirectoryName(destinationPath))
            CopyFiles.RunWorkerAsync(String.Format("{0}@{1}", sourceFile, destinationPath))
            While (CopyFiles.IsBusy)
                Application.DoEvents()
            End While
            If CopyFilesFailed Then Exit For

            index += 1
            UltraProgressBar1.Value = (index * 100) / FilesToUpLoad.Count
        Next

        LblUpdateFile.Text = "Updating your Tree view....Please wait"

        CBFTPUpdates.Tag = String.Format("{0}{1}Versions\{2}\{3} Files\", CBFTPUpdates.Text, "Updates\", CBLoaderVersions.Text, CBLoaderType.Text)
        PopulateVestionPath(CBFTPUpdates.Text, UTreeFTPUpdates)
        If Not CopyFilesFailed Then MsgBox(String.Format("Uploade of {0} Version {1} completed succesfully.)", CBLoaderType.Text, CBLoaderVersions.Text))

        LblUpdateFile.Visible = False
        ActivityIndicator.Enabled = False
        PanelUpdateProgress.Enabled = False


    End Sub
    ''' <summary>
    ''' Uploads the upgrade file named in CBupgradeFile (a path, or a name in UpgradePath) to the
    ''' updates site's Upgrades folder.
    ''' </summary>
    Private Sub Uploadeupgrade()
        Dim upgradeFile As String = CBupgradeFile.Text
        If Not File.Exists(upgradeFile) Then upgradeFile = UpgradePath & CBupgradeFile.Text
        If Not File.Exists(upgradeFile) Then
            MsgBox("Select the upgrade file to upload.")
            Exit Sub
        End If
        LblUpdateFile.Text = upgradeFile
        UpLoadFile.RunWorkerAsync(String.Format("{0}@Upgrades/{1}", upgradeFile, Path.GetFileName(upgradeFile)))
        While (UpLoadFile.IsBusy)
            Application.DoEvents()
        End While
        LblUpdateFile.Visible = False
        ActivityIndicator.Enabled = False
    End Sub
    Public Shared Sub DeleteFiles_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles DeleteFiles.DoWork
        Dim LastModifyFilesPath As String = e.Argument

        Try
            Directory.Delete(LastModifyFilesPath, True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    Public Shared Sub CopyFiles_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles CopyFiles.DoWork
        Dim args() As String

        args = e.Argument.ToString.Split("@")

        Try
            File.Copy(args(0), args(1), True)
        Catch ex As Exception
            CopyFilesFailed = True
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub CollectFiles(ByVal folder As String, ByRef FilesToUpLoad As Collection)
        Dim sourceFile As String
        Dim subdirectory As String

        For Each sourceFile In Directory.GetFiles(folder)
            FilesToUpLoad.Add(sourceFile)
        Next

        For Each subdirectory In Directory.GetDirectories(folder)
            CollectFiles(subdirectory, FilesToUpLoad)
        Next
    End Sub
    Private Sub UTreeFilesToUploads_AfterExpand(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.NodeEventArgs) Handles UTreeFilesToUploads.AfterExpand
        Tree_AfterExpand(sender, e)
    End Sub

    Private Sub CBFTPUpdates_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBFTPUpdates.SelectedIndexChanged

        CBFTPUpdates.Tag = String.Format("{0}\{1}Versions\{2}\{3} Files\", CBFTPUpdates.Text, "Updates\", CBLoaderVersions.Text, CBLoaderType.Text)
        PopulateVestionPath(CBFTPUpdates.Tag, UTreeFTPUpdates)

    End Sub

    Private Sub UTreeFTPUpdates_AfterExpand(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.NodeEventArgs) Handles UTreeFTPUpdates.AfterExpand
        Tree_AfterExpand(sender, e)
    End Sub

    Private Sub ShowFTPUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowFTPUpdatesToolStripMenuItem.Click

        CBFTPUpdates.Items.Clear()
        Dim updatesFolder As String
        For Each drive As DriveInfo In DriveInfo.GetDrives()
            updatesFolder = drive.Name + "EzBackupUpdates\EzBackup 5.0\"
            If Directory.Exists(updatesFolder) Then
                'add to the dropdwon 
                CBFTPUpdates.Items.Add(updatesFolder)
                CBFTPUpdates.SelectedIndex = 0
            End If
        Next

        GBLoader.BringToFront()
    End Sub


    Private Sub UpdateToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click

        CBUpdateVersion.Items.Clear()

        For i As Integer = 1 To Versions.Count
            CBUpdateVersion.Items.Add(Versions(Versions.Count - i).Version)
            CBUpdateVersion.SelectedIndex = 0
        Next
        GBUpdateVersion.BringToFront()

        CBUpdatesPath.Tag = "Update"
        BtnUpdate.Enabled = True
        Dim selected As Integer = CBPriviousVersions.SelectedIndex
        CBPriviousVersions.SelectedIndex = -1
        Application.DoEvents()
        CBPriviousVersions.SelectedIndex = selected
        GBPriviousVersion.Text = "Privious Releases"
        GBCreator.BringToFront()
        Application.DoEvents()

    End Sub
    Private Sub NewToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click

        GBCreateNewVersion.Enabled = True
        CBUpdatesPath.Tag = "New"
        CBNextSetupFile.ForeColor = Color.Red
        CBNextSetupFile.Text = "Select Setup File"
        SerachNewVersion()
        CBPriviousVersions.SelectedIndex = 0
        GBPriviousVersion.Text = "Last Version"
        GBPriviousVersion.Enabled = False
        GBCreateNewVersion.BringToFront()
        BtnUpdate.Enabled = False
        GBButons.Enabled = True
        GBCreator.BringToFront()
        GBVersionConflict.BringToFront()
    End Sub
    Private Sub IntermidiedateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntermidiedateToolStripMenuItem.Click

        GBCreateNewVersion.Enabled = True
        CBUpdatesPath.Tag = "Intermediate"
        SerachNewVersion()
        CBPriviousVersions.SelectedIndex = 0
        GBPriviousVersion.Text = "Last Version"
        GBCreateNewVersion.Text = "Intermidate Version"
        GBPriviousVersion.Enabled = False
        GBCreateNewVersion.BringToFront()

        BtnUpdate.Enabled = False
        GBButons.Enabled = True
        GBCreator.BringToFront()

    End Sub
    Private Sub CompareVersionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompareVersionsToolStripMenuItem.Click

        CBUpdatesPath.Tag = "Compare"
        BtnUpdate.Enabled = False
        GBPriviousVersion.Text = "Privious Releases"
        GBButons.Enabled = False
        GBCompare.BringToFront()

        GBCompare.Enabled = False
        Application.DoEvents()

        CB_Compare_SourceLocation.SelectedIndex = -1
        CB_Compare_SourceLocation.SelectedIndex = 0

        CB_Compare_TargetLocation.SelectedIndex = 2
        CB_Comapre_Versions.SelectedIndex = -1
        CB_Compare_UpdateType.SelectedIndex = 0
        CB_Comapre_Versions.Items.Clear()


        For Each SubFolder As String In Directory.GetDirectories(UpdatesPath + "Versions\")
            CB_Comapre_Versions.Items.Add(Path.GetFileName(SubFolder))
            CB_Comapre_Versions.SelectedIndex = 0
        Next
        GBCompare.Enabled = True
    End Sub

    Private Sub CB_Compare_SourceLocation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Compare_SourceLocation.SelectedIndexChanged
        Dim PerfixPath As String = ""
        Dim SourcePath As String = ""
        Dim TargetPath As String = ""

        If CB_Compare_SourceLocation.SelectedIndex = -1 Then Exit Sub

        Select Case CB_Compare_SourceLocation.Text
            Case "FTP"
                For Each Drive As DriveInfo In DriveInfo.GetDrives()
                    SourcePath = Drive.Name + "EzBackupUpdates\EzBackup 5.0\"
                    If Directory.Exists(SourcePath) Then
                        CB_Compare_SourceLocation.Tag = SourcePath + "Updates\"

                        Exit For
                    End If
                Next
                PerfixPath = String.Format("{0}Updates\Versions\", SourcePath)
            Case "Local"

                For Each Drive As DriveInfo In DriveInfo.GetDrives()
                    SourcePath = Drive.Name + "webservices\EzBackupUpdates\EzBackup 5.0\Updates\"
                    If Drive.DriveType = DriveType.Fixed AndAlso Directory.Exists(SourcePath) Then
                        CB_Compare_SourceLocation.Tag = SourcePath

                        Exit For
                    End If
                Next
                PerfixPath = String.Format("{0}Versions\", SourcePath)

            Case "Server"
                For Each Drive As DriveInfo In DriveInfo.GetDrives()
                    SourcePath = Drive.Name + "webservices\EzBackupUpdates\EzBackup 5.0\Updates\"
                    If Drive.DriveType = DriveType.Network AndAlso Directory.Exists(SourcePath) Then
                        CB_Compare_SourceLocation.Tag = SourcePath
                        Exit For
                    End If
                Next
                PerfixPath = String.Format("{0}Versions\", SourcePath)

            Case Else
                Exit Sub

        End Select


        If CB_Comapre_Versions.SelectedIndex = -1 Then Exit Sub

        LabelSource.Text = String.Format("{0} Files", CB_Compare_SourceLocation.Text)
        TargetPath = String.Format("{0}{1}\{2} Files", PerfixPath, CB_Comapre_Versions.Text, CB_Compare_UpdateType.Text)
        Application.DoEvents()

        'populate the FTP tree 
        UTree_Compare_FTP.Tag = TargetPath
        PopulateVestionPath(TargetPath, UTree_Compare_FTP)

    End Sub

#End Region


End Class
