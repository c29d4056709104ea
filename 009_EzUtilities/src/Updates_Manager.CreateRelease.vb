Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports SOLROTIA.DataType
Imports System.ComponentModel

Partial Public Class Updates_Manager
    Inherits System.Windows.Forms.Form

    Private Sub CollectAllFiles(ByVal FilesPath As String)

        Dim Persentage As String = ""
        Dim CurrentFile As String
        Dim PreviousVersionFile As String
        Dim CurrentDirectory As String
        Dim CurrentVersionpath As String = CType(UTreeNextFiles.Tag, String)
        Dim PreviousVersionPath As String = CType(UTreePriviousFiles.Tag, String)

        CurrentDirectory = CurrentVersionpath + Persentage

        For Each FilePath As String In Directory.GetFiles(FilesPath)
            If ShouldweExcludeThisFile(FilePath) Then Continue For

            CurrentFile = FilePath
            PreviousVersionFile = FilePath.Replace(CType(UTreeNextFiles.Tag, String), PreviousVersionPath)
            If File.Exists(PreviousVersionFile) Then
                If Not IsSameVersion(PreviousVersionFile, CurrentFile) Then
                    UnMatchedversionFiles.Add(CurrentFile)
                    TBProcess.Text = TBProcess.Text + "Version -> " + CurrentFile + vbCrLf
                ElseIf Not IsSameProperty(PreviousVersionFile, CurrentFile, "Last Write") Then
                    AnyVersionConflict(PreviousVersionFile, CurrentFile)
                    UnMatchedModifiedTimeStampFiles.Add(CurrentFile)
                    TBProcess.Text = TBProcess.Text + "Last Write -> " + CurrentFile + vbCrLf
                ElseIf Not IsSameProperty(PreviousVersionFile, CurrentFile, "Size") Then
                    AnyVersionConflict(PreviousVersionFile, CurrentFile)
                    UnMatchedSizeFiles.Add(CurrentFile)
                    TBProcess.Text = TBProcess.Text + "Size -> " + CurrentFile + vbCrLf

                End If
            Else
                PriviousVersionMissingFiles.Add(CurrentFile)
                TBProcess.Text = TBProcess.Text + "Privious -> Missing File -> " + CurrentFile + vbCrLf
            End If

        Next

        For Each RootDirectory As String In Directory.GetDirectories(CurrentVersionpath + "EzBackup 5.0\")
            GetLisOfAllFilesInCurrrentDirectory(RootDirectory, PreviousVersionPath)
        Next

    End Sub

    Private Sub GetLisOfAllFilesInCurrrentDirectory(ByVal folder As String, ByVal PriviousVersionPath As String)

        If ShouldweExcludeThisFolder(folder) Then
            Exit Sub
        End If

        Dim CurrentFile As String
        Dim PreviousFile As String

        For Each FilePath As String In Directory.GetFiles(folder)

            If ShouldweExcludeThisFile(FilePath) Then Continue For

            CurrentFile = FilePath
            PreviousFile = FilePath.Replace(CType(UTreeNextFiles.Tag, String), PriviousVersionPath)
            If File.Exists(PreviousFile) Then
                If Not IsSameVersion(PreviousFile, CurrentFile) Then
                    UnMatchedversionFiles.Add(CurrentFile)
                    TBProcess.Text = TBProcess.Text + "Version -> " + CurrentFile + vbCrLf
                ElseIf Not IsSameProperty(PreviousFile, CurrentFile, "Last Write") Then
                    AnyVersionConflict(PreviousFile, CurrentFile)
                    UnMatchedModifiedTimeStampFiles.Add(CurrentFile)
                    TBProcess.Text = TBProcess.Text + "Last Write -> " + CurrentFile + vbCrLf
                ElseIf Not IsSameProperty(PreviousFile, CurrentFile, "Size") Then
                    AnyVersionConflict(PreviousFile, CurrentFile)
                    UnMatchedSizeFiles.Add(CurrentFile)
                    TBProcess.Text = TBProcess.Text + "Size -> " + CurrentFile + vbCrLf

                End If
            Else
                PriviousVersionMissingFiles.Add(CurrentFile)
                TBProcess.Text = TBProcess.Text + "Privious -> Missing File -> " + CurrentFile + vbCrLf

            End If

        Next

        For Each Dir As String In Directory.GetDirectories(folder)
            folder = Dir
            GetLisOfAllFilesInCurrrentDirectory(folder, PriviousVersionPath)
        Next

    End Sub

    Private Sub AnyVersionConflict(ByVal PreviousFile As String, ByVal NextFilePath As String)


        If Not IsSameVersion(PreviousFile, NextFilePath) Then Exit Sub

        If FileVersionInfo.GetVersionInfo(NextFilePath).FileVersion <> "" Then
            If Not LBVersionConfilcte.Items.Contains(Path.GetFileName(NextFilePath)) Then
                LBVersionConfilcte.Items.Add(Path.GetFileName(NextFilePath))
            End If
        End If

    End Sub


    Private Function IsSameVersion(ByVal PreviousFile As String, ByVal NextFilePath As String) As Boolean

        Dim File1Version As String
        Dim File2Version As String


        File1Version = FileVersionInfo.GetVersionInfo(PreviousFile).FileVersion
        File2Version = FileVersionInfo.GetVersionInfo(NextFilePath).FileVersion
        If File1Version <> File2Version Then

            Return False
        End If


        Return True
    End Function

    Private Function IsSameProperty(ByVal PreviousFile As String, ByVal NextFilePath As String, ByVal ComparePropety As String) As Boolean

        Dim FileInfo1 As New IO.FileInfo(PreviousFile)
        Dim FileInfo2 As New IO.FileInfo(NextFilePath)

        Select Case ComparePropety
            Case "Size"
                If FileInfo1.Length <> FileInfo2.Length Then Return False
            Case "Last Write"
                If FileInfo1.LastWriteTimeUtc.Date <> FileInfo2.LastWriteTimeUtc.Date Then
                    If FileInfo1.LastWriteTime.Date <> FileInfo2.LastWriteTime.Date Then
                        Return False
                    End If
                End If
        End Select

        Return True
    End Function

    Private Function ShouldweExcludeThisFile(ByVal File As String) As Boolean
        Dim FilenName As String = Path.GetFileName(File)


        For Each vFileName As String In FilesExclutionList
            If vFileName.Contains(FilenName) Then
                If vFileName.Contains("System32") Then
                    Return False
                Else
                    Return True
                End If

            End If
        Next


        Return False
    End Function

    Private Function ShouldweExcludeThisFolder(ByVal Folder As String) As Boolean

        For Each vFolder As String In DirectoriesExclutionList
            If vFolder.Contains(Path.GetFileName(Folder)) Then
                Return True
            End If
        Next

        Return False

    End Function


#Region "Right Click Menus"
    Private Sub ExcludeFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcludeFilesToolStripMenuItem.Click
        Dim objFrm As New ExcludedFiles()
        objFrm.ShowDialog()
    End Sub

#End Region

    Private Sub BtnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCreate.Click

        If CBNextSetupFile.ForeColor = Color.Red Then
            MsgBox("Please select the " + CBNextVersion.Text + " setup file")
            Exit Sub
        End If

        Dim UpdateInfo As New DataTypes.EzUpdatesInfo
        Dim ModifiedFiles As New List(Of DataTypes.EzFilesVersions)
        Dim CurrentFile As String

        ActivityIndicator.Enabled = True
        btnBuild.Enabled = False
        BtnCreate.Enabled = False

        Directory.CreateDirectory(CStr(CBNextVersion.Tag))

        Dim streamWriter As StreamWriter = File.CreateText(CType(CBNextVersion.Tag, String) + "ModifiedFilesList.txt")
        Try
        streamWriter.WriteLine("Un Matched versions" + vbCrLf)
        For Each vFilePath As String In UnMatchedversionFiles
            Dim Version As FileVersionInfo = FileVersionInfo.GetVersionInfo(vFilePath)
            Dim FileInfoCurrent As New IO.FileInfo(vFilePath)
            Dim CurrentData As New DataTypes.EzFilesVersions
            Version = FileVersionInfo.GetVersionInfo(vFilePath)

            CurrentData.Name = IO.Path.GetFileName(vFilePath)
            CurrentData.Version = Version.FileVersion
            CurrentData.RelativeInstallPath = GetRelativePath(vFilePath)
            CurrentData.CurrentFilePath = GetNewFilePath(vFilePath)
            CurrentData.LastWriteTime = File.GetLastWriteTime(vFilePath)
            CurrentData.LastWriteTimeUtc = File.GetLastWriteTimeUtc(vFilePath)
            CurrentData.Description = Version.FileDescription
            CurrentData.Size = CType(FileInfoCurrent.Length, String)

            ModifiedFiles.Add(CurrentData)

            streamWriter.WriteLine(vFilePath)
        Next

        streamWriter.WriteLine("Un Matched Size" + vbCrLf)
        For Each vFilePath As String In UnMatchedSizeFiles
            Dim Version As FileVersionInfo = FileVersionInfo.GetVersionInfo(vFilePath)
            Dim FileInfoCurrent As New IO.FileInfo(vFilePath)
            Dim CurrentData As New DataTypes.EzFilesVersions
            Version = FileVersionInfo.GetVersionInfo(vFilePath)

            CurrentData.Name = IO.Path.GetFileName(vFilePath)
            CurrentData.Version = Version.FileVersion
            CurrentData.RelativeInstallPath = GetRelativePath(vFilePath)
            CurrentData.CurrentFilePath = GetNewFilePath(vFilePath)
            CurrentData.LastWriteTime = File.GetLastWriteTime(vFilePath)
            CurrentData.LastWriteTimeUtc = File.GetLastWriteTimeUtc(vFilePath)
            CurrentData.Description = Version.FileDescription
            CurrentData.Size = CType(FileInfoCurrent.Length, String)

            ModifiedFiles.Add(CurrentData)

            streamWriter.WriteLine(vFilePath)
        Next

        streamWriter.WriteLine("Un Matched Creationtime Stamp" + vbCrLf)
        For Each vFilePath As String In UnMatchedCreationtimeStampFiles
            Dim Version As FileVersionInfo = FileVersionInfo.GetVersionInfo(vFilePath)
            Dim FileInfoCurrent As New IO.FileInfo(vFilePath)
            Dim CurrentData As New DataTypes.EzFilesVersions
            Version = FileVersionInfo.GetVersionInfo(vFilePath)

            CurrentData.Name = IO.Path.GetFileName(vFilePath)
            CurrentData.Version = Version.FileVersion
            CurrentData.RelativeInstallPath = GetRelativePath(vFilePath)
            CurrentData.CurrentFilePath = GetNewFilePath(vFilePath)
            CurrentData.LastWriteTime = File.GetLastWriteTime(vFilePath)
            CurrentData.LastWriteTimeUtc = File.GetLastWriteTimeUtc(vFilePath)
            CurrentData.Description = Version.FileDescription
            CurrentData.Size = CType(FileInfoCurrent.Length, String)

            ModifiedFiles.Add(CurrentData)

            streamWriter.WriteLine(vFilePath)
        Next

        streamWriter.WriteLine("Un Matched Modified Stamp" + vbCrLf)
        For Each vFilePath As String In UnMatchedModifiedTimeStampFiles
            Dim Version As FileVersionInfo = FileVersionInfo.GetVersionInfo(vFilePath)
            Dim FileInfoCurrent As New IO.FileInfo(vFilePath)
            Dim CurrentData As New DataTypes.EzFilesVersions
            Version = FileVersionInfo.GetVersionInfo(vFilePath)

            CurrentData.Name = IO.Path.GetFileName(vFilePath)
            CurrentData.Version = Version.FileVersion
            CurrentData.RelativeInstallPath = GetRelativePath(vFilePath)
            CurrentData.CurrentFilePath = GetNewFilePath(vFilePath)
            CurrentData.LastWriteTime = File.GetLastWriteTime(vFilePath)
            CurrentData.LastWriteTimeUtc = File.GetLastWriteTimeUtc(vFilePath)
            CurrentData.Description = Version.FileDescription
            CurrentData.Size = CType(FileInfoCurrent.Length, String)

            ModifiedFiles.Add(CurrentData)

            streamWriter.WriteLine(vFilePath)
        Next

        streamWriter.WriteLine("Missing Files" + vbCrLf)
        For Each vFilePath As String In PriviousVersionMissingFiles
            Dim Version As FileVersionInfo = FileVersionInfo.GetVersionInfo(vFilePath)
            Dim FileInfoCurrent As New IO.FileInfo(vFilePath)
            Dim CurrentData As New DataTypes.EzFilesVersions
            Version = FileVersionInfo.GetVersionInfo(vFilePath)

            CurrentData.Name = IO.Path.GetFileName(vFilePath)
            CurrentData.Version = Version.FileVersion
            CurrentData.RelativeInstallPath = GetRelativePath(vFilePath)
            CurrentData.CurrentFilePath = GetNewFilePath(vFilePath)
            CurrentData.LastWriteTime = File.GetLastWriteTime(vFilePath)
            CurrentData.LastWriteTimeUtc = File.GetLastWriteTimeUtc(vFilePath)
            CurrentData.Description = Version.FileDescription
            CurrentData.Size = CType(FileInfoCurrent.Length, String)

            ModifiedFiles.Add(CurrentData)

            streamWriter.WriteLine(vFilePath)
        Next



        Finally
            streamWriter.Close()
        End Try

        UpdateInfo.CurrentVer.Assembly = CBNextVersion.Text
        UpdateInfo.CurrentVer.Build = TBBuildNumber.Text
        UpdateInfo.CurrentVer.SetupFile = CBNextSetupFile.Text
        UpdateInfo.ModifiedFilesList = ModifiedFiles

        UpdateInfo.ModifiedItems = New List(Of DataTypes.Feature)
        CollectAllModidfiedItems(UpdateInfo)

        Dim ReleasesPath As String = String.Format(UpdatesPath + "Versions\{0}\Released Files\EzBackup 5.0\", CBNextVersion.Text)

        Select Case CBUpdatesPath.Tag
            Case "Intermediate"
                CurrentFile = String.Format(UpdatesPath + "Versions\{0}\Intermediate Files\Files\EzBackup 5.0", CBNextVersion.Text)
            Case Else
                Directory.CreateDirectory(ReleasesPath)
                Copy_Folder.RunWorkerAsync(UTreeNextFiles.Tag & "EzBackup 5.0\@" & ReleasesPath)

                While (Copy_Folder.IsBusy())
                    Application.DoEvents()
                End While



                ''Modified Files folders 
                CurrentFile = String.Format(UpdatesPath + "Versions\{0}\Modified Files\Files", CBNextVersion.Text)
        End Select


        If Directory.Exists(CurrentFile) Then
            Dim vres As DialogResult = CType(MsgBox("Delete current Modified Files folder?" & vbCrLf & "(" & CurrentFile & ")", vbYesNo), DialogResult)
            If vres = Windows.Forms.DialogResult.Yes Then
                Try
                    Directory.Delete(CurrentFile, True)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        End If

        Directory.CreateDirectory(CurrentFile)
        TBModifiedFile.Text = ""
        TBProcess.Text = ""
        SaveModifiedFilesList(CurrentFile, UpdateInfo)


        '' The Update files after the release created.

        Dim CurrentRelease As New ReleaseVersions
        CurrentRelease.VersionNumber = Convert.ToInt16(Path.GetFileName(CBNextVersion.Text).Replace(".", ""))
        CurrentRelease.Version = Path.GetFileName(CBNextVersion.Text)
        Versions.Add(CurrentRelease)


        CBPriviousVersions.Items.Clear()

        For i As Integer = 1 To Versions.Count
            CBPriviousVersions.Items.Add(Versions(Versions.Count - i).Version)
        Next

        If (CBPriviousVersions.Items.Count <> 0) Then
            CBPriviousVersions.SelectedIndex = 0
        End If

        Select Case CBUpdatesPath.Tag
            Case "Intermediate"
            Case Else
                Dim CurrentSetupFilePath As String = String.Format(UpdatesPath + "Versions\{0}\{1}", CBNextVersion.Text, Path.GetFileName(CStr(CBNextSetupFile.Tag)))
                File.Copy(CStr(CBNextSetupFile.Tag), CurrentSetupFilePath, True)
        End Select

        ActivityIndicator.Enabled = False
        btnBuild.Enabled = True
        BtnCreate.Enabled = True
    End Sub

    Sub Copy_Folder_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Copy_Folder.DoWork
        Dim StrAll As String = e.Argument.ToString()
        Dim Arr(0) As Char
        Arr(0) = "@"c
        Dim strs() As String = StrAll.Split(Arr)
        CopyFolder(strs(0), strs(1))
    End Sub

    Private Function GetRelativePath(ByVal FilePath As String) As String
        Dim RealitivePath As String = ""


        Select Case CBUpdatesPath.Tag
            Case "Intermediate"
                RealitivePath = String.Format("{0}{1}{2}", UpdatesPath.Substring(0, 3), "Program Files\SOLROTIA\EzBackup 5.0", FilePath.Replace(UpdatesPath.Substring(0, 3) + "WebServices\EzBackupUpdates\Intermediate Files\Files\EzBackup 5.0", ""))
                RealitivePath = Path.GetDirectoryName(RealitivePath)
            Case Else
                RealitivePath = String.Format(Path.GetDirectoryName(FilePath))

        End Select


        Return RealitivePath
    End Function

    Private Function GetNewFilePath(ByVal FilePath As String) As String

        Dim MovedFilePath As String = ""


        Select Case CBUpdatesPath.Tag
            Case "Intermediate"
                MovedFilePath = IntermidiatePath.Replace(IntermidiatePath.Substring(0, 1), UpdatesPath.Substring(0, 1))
                MovedFilePath = CStr(CBNextVersion.Tag) + FilePath.Replace(MovedFilePath, "")
                MovedFilePath = Path.GetDirectoryName(MovedFilePath)
            Case Else

                MovedFilePath = LocalUpdatePath.Replace(LocalUpdatePath.Substring(0, 1), UpdatesPath.Substring(0, 1))
                MovedFilePath = CStr(CBNextVersion.Tag) + FilePath.Replace(MovedFilePath, "")
                MovedFilePath = Path.GetDirectoryName(MovedFilePath)

        End Select


        Return MovedFilePath
    End Function

    Private Sub CopyFolder(ByVal SourceFolder As String, ByVal TargetFolder As String)

        Dim TargetFile As String

        For Each FilePath As String In Directory.GetFiles(SourceFolder)
            TargetFile = FilePath
            TargetFile = TargetFile.Replace(LocalUpdatePath + "\", TargetFolder)

            If Not Directory.Exists(Path.GetDirectoryName(TargetFile)) Then
                Directory.CreateDirectory(Path.GetDirectoryName(TargetFile))
            End If

            File.Copy(FilePath, TargetFile, True)

        Next

        For Each RootVersionFile As String In Directory.GetDirectories(SourceFolder)
            CopyFolder(RootVersionFile, TargetFolder)
        Next

    End Sub

    Private Sub ReadModifiedFilesList(ByVal AppPath As String, ByRef FilesList As DataTypes.EzUpdatesInfo)

        Dim IsMatchedOrNot As Boolean = False
        Dim ModifiedFilesFileName As String = AppPath + "ModifiedList.dat"
        Dim binForm As New BinaryFormatter
        Dim readStream As FileStream = Nothing
        If File.Exists(ModifiedFilesFileName) Then
            Try
                readStream = New FileStream(ModifiedFilesFileName, FileMode.Open, FileAccess.ReadWrite)
                FilesList = CType(binForm.Deserialize(readStream), DataTypes.EzUpdatesInfo)
            Catch ex As Exception

            Finally
                If readStream IsNot Nothing Then readStream.Close()
            End Try
        End If
    End Sub


    Private Sub SaveModifiedFilesList(ByVal AppPath As String, ByVal FilesList As DataTypes.EzUpdatesInfo)

        Dim IsMatchedOrNot As Boolean = False
        Dim ModifiedFilesFileName As String = Path.GetDirectoryName(AppPath) + "\ModifiedList.dat"
        Dim binForm As New BinaryFormatter
        Dim writeStream As New FileStream(ModifiedFilesFileName, FileMode.Create, FileAccess.Write)

        Dim FileSrcPath As String = ""
        Dim FileDesPath As String

        binForm.Serialize(writeStream, FilesList)
        writeStream.Close()

        For Each vFile As DataTypes.EzFilesVersions In FilesList.ModifiedFilesList
            FileDesPath = vFile.CurrentFilePath + "\" + vFile.Name

            Select Case CBUpdatesPath.Tag
                Case "Intermediate"
                    FileSrcPath = CStr(UTreeNextFiles.Tag & "EzBackup 5.0" & FileDesPath.Replace(AppPath, ""))
                Case Else
                    FileSrcPath = CStr(UTreeNextFiles.Tag & "EzBackup 5.0" & FileDesPath.Replace(AppPath, ""))
            End Select

            If Not Directory.Exists(Path.GetDirectoryName(FileDesPath)) Then
                Directory.CreateDirectory(Path.GetDirectoryName(FileDesPath))
            End If

            If FileSrcPath.ToLower.Contains("system32\x86") AndAlso FileSrcPath.ToLower.Contains("_x86") Then
                FileDesPath = FileDesPath.Replace("_x86", "")
            ElseIf FileSrcPath.ToLower.Contains("system32\x64") AndAlso FileSrcPath.ToLower.Contains("_x64") Then
                FileDesPath = FileDesPath.Replace("_x64", "")
            End If

            File.Copy(FileSrcPath, FileDesPath, True)
            TBModifiedFile.Text = FileSrcPath
            TBProcess.Text = TBProcess.Text + FileSrcPath + vbCrLf
        Next

    End Sub
    Private Sub CBNextSetupFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBNextSetupFile.Click

        OpenFileDialog1.FileName = ""
        CBNextSetupFile.Tag = ""
        OpenFileDialog1.Filter = "Setup files (*.exe)|*.exe"
        OpenFileDialog1.ShowDialog()

        If OpenFileDialog1.FileName <> "" Then
            Dim fileinfo As New IO.FileInfo(OpenFileDialog1.FileName)
            CBNextSetupFile.Text = OpenFileDialog1.FileName
            TBNextDateRelease.Text = fileinfo.LastWriteTime.ToString
            CBNextSetupFile.Tag = OpenFileDialog1.FileName
            CBNextSetupFile.ForeColor = Color.Black
        End If

    End Sub

    Private Sub CBUpdatesPath_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBUpdatesPath.SelectedIndexChanged

        Versions.Clear()
        CBPriviousVersions.Items.Clear()

        Dim vReleaseVersions As ReleaseVersions
        For Each Ver As String In Directory.GetDirectories(CBUpdatesPath.Text + "Versions")

            vReleaseVersions = New ReleaseVersions
            vReleaseVersions.VersionNumber = Convert.ToInt16((Path.GetFileName(Ver).Replace(".", "")))
            vReleaseVersions.Version = Path.GetFileName(Ver)
            Versions.Add(vReleaseVersions)

        Next

        For i As Integer = 1 To Versions.Count
            CBPriviousVersions.Items.Add(Versions(Versions.Count - i).Version)
            CBPriviousVersions.SelectedIndex = 0
        Next

        UpdatesPath = CBUpdatesPath.Text
    End Sub

    Private Sub CBUpdateVer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBUpdateVersion.SelectedIndexChanged

        UTreeUpdateFiles.Nodes.Clear()

        Dim ReleasedFilesPath As String = String.Format(UpdatesPath + "Versions\{0}\Released Files\", CBUpdateVersion.Text)
        Dim ModifiedPath As String = String.Format(UpdatesPath + "Versions\{0}\Modified Files\", CBUpdateVersion.Text)
        Dim SetupFolderPath As String = String.Format(UpdatesPath + "Versions\{0}", CBUpdateVersion.Text)

        Dim SoftwarePath As String = String.Format(UpdatesPath + "Versions\{0}\Released Files\EzBackup 5.0\EzBackup.exe", CBUpdateVersion.Text)

        UTreeUpdateFiles.Tag = ReleasedFilesPath
        Dim vFilesList As New DataTypes.EzUpdatesInfo

        CBUpdateVersion.Tag = ReleasedFilesPath
        ReadModifiedFilesList(ModifiedPath, vFilesList)

        If File.Exists(SoftwarePath) Then
            TBUpdateReleaseDate.Text = File.GetLastWriteTime(SoftwarePath).ToString
        End If

        CBUpdateSetupFiles.Items.Clear()
        For Each SetupFiles As String In Directory.GetFiles(SetupFolderPath)
            CBUpdateSetupFiles.Items.Add(Path.GetFileName(SetupFiles))
            CBUpdateSetupFiles.SelectedIndex = 0
        Next

        PopulateVestionPath(String.Format(ReleasedFilesPath), UTreeUpdateFiles)
    End Sub


    Private Sub UTreeUpdateFiles_AfterExpand(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.NodeEventArgs) Handles UTreeUpdateFiles.AfterExpand
        Tree_AfterExpand(sender, e)
    End Sub


End Class
