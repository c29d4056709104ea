Imports SOLROTIA.DataType
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class General
    Inherits System.Windows.Forms.Form

    Private Sub UBCompare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBCompare.Click
        UBCompare.Enabled = False
        TotalLockedFiles = 0
        TotalFilesToSmallToProcess = 0
        TotalFilesFailedToCompare = 0
        CBSourceVolume.Enabled = False
        CBBackupVolume.Enabled = False
        MenuStrip1.Enabled = False
        ListBoxFailedFiles.Items.Clear()
        If CBSourceVolume.Text <> "" AndAlso CBBackupVolume.Text <> "" Then
            Dim fs As StreamWriter
            fs = File.CreateText(CompareErrors)
            fs.WriteLine("File Comapre Start At -> " & Now & vbCrLf)
            fs.Close()
            fs = File.CreateText(Comapre_Lock_Files)
            fs.WriteLine("File Comapre (Lock Files Resport) At -> " & Now & vbCrLf)
            fs.Close()

            fs = File.CreateText(ReachEndOfFileList)
            fs.WriteLine("Files Reached end of file started At -> " & Now & vbCrLf)
            fs.Close()

            ComapreAllFiles(CBSourceVolume.Text, CBBackupVolume.Text)
            MsgBox("Files Comapre Completed")
        End If
        UBCompare.Enabled = True
        CBSourceVolume.Enabled = True
        CBBackupVolume.Enabled = True
        MenuStrip1.Enabled = True

    End Sub 'UBCompare_Click

    Private Sub VolumeCompareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolumeCompareToolStripMenuItem.Click
        Dim driveI As DriveInfo
        UBCompare.Enabled = True
        CBSourceVolume.Enabled = True
        CBBackupVolume.Enabled = True

        CBSourceVolume.Items.Clear()
        CBBackupVolume.Items.Clear()
        For Each driveI In DriveInfo.GetDrives
            If driveI.DriveType = DriveType.Fixed Then
                CBSourceVolume.Items.Add(driveI)
                CBBackupVolume.Items.Add(driveI)
            End If
        Next
        UBDuplicate.Enabled = False
        LabelCurrentFunction.Text = "Comparing File ->"
        CBSourceVolume.SelectedIndex = 0
        CBBackupVolume.SelectedIndex = 0
        GBFileDuplicator.BringToFront()

    End Sub 'VolumeCompareToolStripMenuItem_Click

    Private Sub ListBoxFailedFiles_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxFailedFiles.SelectedValueChanged

    End Sub 'ListBoxFailedFiles_SelectedValueChanged

    Private Sub ViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewToolStripMenuItem.Click
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "all files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Process.Start("NotePad", OpenFileDialog1.FileName)

    End Sub 'ViewToolStripMenuItem_Click

    Private Sub CBConfigurationFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBConfigurationFile.Click
        Dim binFormatter As New BinaryFormatter
        binFormatter.Binder = New SOLROTIA.DataType.DataFileBinder(GetType(ConfigurationSetting.EzConfiguration))
        Dim fs As FileStream = Nothing
        Dim config As ConfigurationSetting.EzConfiguration
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "DAT files (*.dat)|*.dat"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        CBConfigurationFile.Items.Clear()
        CBConfigurationFile.Items.Add(OpenFileDialog1.FileName)
        CBConfigurationFile.SelectedIndex = 0
        config = New ConfigurationSetting.EzConfiguration
        Try
            fs = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.ReadWrite)
            config = binFormatter.Deserialize(fs)

        Catch ex As Exception
            MsgBox("Error Reading Configuration File -> " & ex.Message)
            Exit Sub
        Finally
            If fs IsNot Nothing Then fs.Close()
        End Try

        LBConfigurationItems.Items.Clear()
        LBConfigurationItems.Items.Add("User Name->" & config.User)
        LBConfigurationItems.Items.Add("Computer ID->" & config.User_Computer_ID)
        LBConfigurationItems.Items.Add("Intialization date->" & config.Initialization_Date)
        LBConfigurationItems.Items.Add("Last Image Date->" & config.LastImage_BackupDate)
        LBConfigurationItems.Items.Add("Contain Valid Image->" & config.ContainsValidImage.ToString)
        LBConfigurationItems.Items.Add("Image Type ->" & config.ImageType.ToString)
        LBConfigurationDrive.Items.Clear()
        LBConfigurationDrive.Items.Add("LayOut Units ->" & config.BackupDrive.DeviceLayOut.Units)
        LBConfigurationDrive.Items.Add("Unit -> " & config.BackupDrive.DeviceLayOut.Units & " Drive Letter - >" & config.BackupDrive.DeviceLayOut.DriveLetter(0))
        LBConfigurationDrive.Items.Add("Unit -> " & config.BackupDrive.DeviceLayOut.Units & " Device Name - >" & config.BackupDrive.DeviceLayOut.DeviceName(0))
        LBConfigurationDrive.Items.Add("Unit -> " & config.BackupDrive.DeviceLayOut.Units & " Symbolic Name - >" & config.BackupDrive.DeviceLayOut.SymbolicName(0))
        LBConfigurationDrive.Items.Add("Unit -> " & config.BackupDrive.DeviceLayOut.Units & " Serial Number - >" & config.BackupDrive.DeviceLayOut.SerialNumber(0))

    End Sub 'CBConfigurationFile_Click

    Private Sub ConfigurationFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurationFileToolStripMenuItem.Click
        LBConfigurationItems.Items.Clear()
        GBConfigurationFile.BringToFront()

    End Sub 'ConfigurationFileToolStripMenuItem_Click

    Private Sub VolumeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolumeToolStripMenuItem.Click
        Dim driveI As DriveInfo
        UBCompare.Enabled = True
        CBSourceVolume.Enabled = True
        CBBackupVolume.Enabled = True

        CBSourceVolume.Items.Clear()
        CBBackupVolume.Items.Clear()
        For Each driveI In DriveInfo.GetDrives
            If driveI.DriveType = DriveType.Fixed Then
                CBSourceVolume.Items.Add(driveI)
                CBBackupVolume.Items.Add(driveI)
            End If
        Next
        UBDuplicate.Enabled = False
        LabelCurrentFunction.Text = "Comparing File ->"
        CBSourceVolume.SelectedIndex = 0
        CBBackupVolume.SelectedIndex = 0
        GBFileDuplicator.BringToFront()

    End Sub 'VolumeToolStripMenuItem_Click

    Private Sub FilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilesToolStripMenuItem.Click
        CBFile1.Enabled = True
        CBFile2.Enabled = True
        LabelFile1.Text = "File-1"
        LabelFile2.Text = "File-2"
        CBFile2.BringToFront()
        LabelFile2.BringToFront()
        GBFilesCompare.BringToFront()
        Application.DoEvents()

    End Sub

    Private Sub CBFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBFile1.Click
        Dim chooseDrive As DriveInfo
        CBFile1.Items.Clear()
        Select Case LabelFile1.Text
            Case "File-1"
                OpenFileDialog1.CheckFileExists = True
                OpenFileDialog1.CheckPathExists = True
                OpenFileDialog1.FileName = ""
                OpenFileDialog1.Filter = "All files (*.*)|*.*"
                If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                CBFile1.Items.Add(OpenFileDialog1.FileName)

            Case "Folder Path"
                If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                CBFile1.Items.Add(FolderBrowserDialog1.SelectedPath)
                CBTargetVolume.Items.Clear()
                For Each chooseDrive In DriveInfo.GetDrives
                    If chooseDrive.DriveType = DriveType.Fixed Then
                        If chooseDrive.Name <> FolderBrowserDialog1.SelectedPath.Substring(0, 3) Then
                            CBTargetVolume.Items.Add(chooseDrive)
                            CBTargetVolume.SelectedIndex = 0
                        End If
                    End If
                Next
            Case "Folder-1"

                If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                CBFile1.Items.Add(FolderBrowserDialog1.SelectedPath)
        End Select
        CBFile1.SelectedIndex = 0

    End Sub 'CBFile1_Click

    Private Sub CBFile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBFile2.Click
        CBFile2.Items.Clear()
        Select Case LabelFile2.Text
            Case "File - 2", "File-2"
                OpenFileDialog1.CheckFileExists = True
                OpenFileDialog1.CheckPathExists = True
                OpenFileDialog1.FileName = ""
                OpenFileDialog1.Filter = "All files (*.*)|*.*"
                If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                CBFile2.Items.Add(OpenFileDialog1.FileName)
                CBFile2.SelectedIndex = 0
            Case "Copy To"
                If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                CBFile2.Items.Add(FolderBrowserDialog1.SelectedPath)
                CBFile2.SelectedIndex = 0
            Case "Folder-2"

                If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                CBFile2.Items.Add(FolderBrowserDialog1.SelectedPath)
                CBFile2.SelectedIndex = 0
        End Select

    End Sub 'CBFile2_Click

    Private Sub UBCompareFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBCompareFiles.Click
        Dim status As Integer

        If LabelFile1.Text = "Folder Path" Then
            CompareFolders()
            Exit Sub
        End If
        If LabelFile2.Text = "Copy To" Then
            DuplicatFile()
            Exit Sub
        End If
        If LabelFile2.Text = "Folder-2" Then
            DuplicatFolder()
            Exit Sub
        End If

        If CBFile1.Text = "" Then
            MsgBox("No drive was selected for as file1")
            Exit Sub
        End If
        If CBFile2.Text = "" Then
            MsgBox("No drive was selected for as file2")
            Exit Sub
        End If
        status = FileCompare(CBFile1.Text, CBFile2.Text)
        If status <> 0 Then
            MsgBox("Comparing File Failed with Status -> " & status)
            Exit Sub
        Else
            MsgBox("Files Compareed OK")
            Exit Sub
        End If


    End Sub

    Private Sub CompareFolders()
        UBCompareFiles.Enabled = False

        TotalLockedFiles = 0
        TotalFilesToSmallToProcess = 0
        TotalFilesFailedToCompare = 0
        CBFile1.Enabled = False
        CBTargetVolume.Enabled = False
        MenuStrip1.Enabled = False
        Dim fs As StreamWriter
        Dim Source As String = CBFile1.Text
        Dim target As String
        ListBoxFailedFiles.Items.Clear()
        If CBFile1.Text <> "" Then
            target = CBFile1.Text.Replace(CBFile1.Text.Substring(0, 3), CBTargetVolume.Text)
            If IO.Directory.Exists(CBFile1.Text) = True Then
                If IO.Directory.Exists(target) Then
                    fs = File.CreateText(CompareErrors)
                    fs.WriteLine("File Comapre Start At -> " & Now & vbCrLf)
                    fs.Close()
                    fs = File.CreateText(Comapre_Lock_Files)
                    fs.WriteLine("File Comapre (Lock Files Resport) At -> " & Now & vbCrLf)
                    fs.Close()

                    fs = File.CreateText(ReachEndOfFileList)
                    fs.WriteLine("Files Reached end of file started At -> " & Now & vbCrLf)
                    fs.Close()

                    ComapreAllFiles(Source, target)
                    MsgBox("Files Comapre Completed")

                End If 'If IO.Directory.Exists(target) Then
            End If ' If IO.Directory.Exists(CBFile1.Text) = True Then
        End If 'If CBFile1.Text <> "" Then
        UBCompareFiles.Enabled = True
        CBFile1.Enabled = True
        CBTargetVolume.Enabled = True
        MenuStrip1.Enabled = True


    End Sub
    Private Sub DuplicatFile()
        Dim Source As String
        Dim Target As String
        Dim status As Integer
        Source = CBFile1.Text
        Target = CBFile2.Text & "\" & Path.GetFileName(Source)
        status = DuplicateFile(Source, Target, AddressOf FileDuplication_Progress)

        Select Case status
            Case 0
            Case Else
                MsgBox("Error Duplicating -> " & status)
        End Select

    End Sub ' DuplicatFile()

    Private Sub DirectoryPathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirectoryPathToolStripMenuItem.Click
        CBFile1.Enabled = True
        CBFile2.Enabled = True
        CBTargetVolume.Enabled = True
        LabelFile1.Text = "Folder Path"
        LabelFile2.Text = "Volume"
        CBTargetVolume.BringToFront()
        CBTargetVolume.Items.Clear()
        GBFilesCompare.BringToFront()
        Application.DoEvents()

    End Sub 'DirectoryPathToolStripMenuItem_Click


    Public Sub ComapreCurrentFolder(ByVal SourcePath As String, ByVal TargetPath As String)
        Dim targetVol As String
        Dim OldState As Long

        TotalFilesCopied = 0
        targetVol = TargetPath.Substring(0, 3)
        If IsWow64 Then
            WriteToLog(Now & "System State ->  Wow64DisableWow64FsRedirection")
            Wow64DisableWow64FsRedirection(OldState)
        End If
        LabelPhaseNumber.Text = "1"

        GetListOfAllMissingFiles("Source", SourcePath, targetVol)
        LabelPhaseNumber.Text = "2"

        GetListOfAllMissingFiles("Target", targetVol, SourcePath)
        LabelPhaseNumber.Text = "3"
        For Each FileI As String In Directory.GetFiles(SourcePath)
            Try
                StartFileCompare_(FileI, targetVol)
            Catch ex As Exception

            End Try
        Next 'For Each FileI As String In Directory.GetFiles(SourcePath)

        For Each DirI As String In Directory.GetDirectories(SourcePath)
            Try
                GetAllFilesInSubDirectories(DirI, targetVol, "Compare")
                For Each FileI As String In Directory.GetFiles(DirI)
                    Try
                        StartFileCompare_(FileI, targetVol)

                    Catch ex As Exception

                    End Try

                Next 'For Each FileI As String In Directory.GetFiles(DirI)


            Catch ex As Exception

            End Try

        Next 'For Each DirI As String In Directory.GetDirectories(SourcePath)
        If IsWow64 Then
            WriteToLog(Now & "System State ->  Wow64RevertWow64FsRedirection")
            Wow64RevertWow64FsRedirection(OldState)
        End If

    End Sub

    Private Sub StartFileCompare_(ByVal SourceFile As String, ByVal TargetVol As String)
        Dim status_ As Integer
        Dim TargetFile As String = SourceFile.Replace(SourceFile.Substring(0, 3), TargetVol)

        TotalFilesCopied = TotalFilesCopied + 1
        LabelTotalFiles_.Text = TotalFilesCopied


        LabelFileName_.Text = SourceFile
        LabelTragetFile_.Text = TargetFile
        Application.DoEvents()
        If SourceFile.Contains("pagefile.sys") Then
            If Not CBPageFile_.Checked Then
                Exit Sub
            End If
        End If

        If File.Exists(SourceFile) = False Then
            LogMissinfFiles(String.Format("Missing File -> " & SourceFile))
            Exit Sub
        End If 'If File.Exists(SourceFile) = False Then
        If File.Exists(TargetFile) = False Then
            LogMissinfFiles(String.Format("Missing File -> " & TargetFile))
            Exit Sub
        End If
        status_ = FileCompare(SourceFile, TargetFile)
        Select Case status_
            Case 0
                Exit Sub

            Case 5
                LogLockFile(String.Format("Compare -> ({0})", status_), SourceFile)

                LabelTotalLockedFiles_.Text = TotalLockedFiles + 1

            Case 32
                LogLockFile(String.Format("Compare -> ({0})", status_), SourceFile)

                LabelTotalLockedFiles_.Text = TotalLockedFiles + 1

            Case 38
                LogEndOfFile(String.Format("Dupliaction ->({0})", status_), SourceFile)
                TotalFilesToSmallToProcess = TotalFilesToSmallToProcess + 1
                LabelToSmallToProcess_.Text = TotalFilesToSmallToProcess

            Case Else

                LogResult(String.Format("Failed Compare -> ({0})", status_), SourceFile, 0)
                LogCompareErrors(SourceFile)

                TotalFilesFailedToCompare = TotalFilesFailedToCompare + 1
                LabelTotalFailedToCompare_.Text = TotalFilesFailedToCompare
                ListBoxFailedFiles_.Items.Add(String.Format("Failed Compare -> ({0}) File Name: {1}", status_, SourceFile))


        End Select
    End Sub 'StartFileCompare

    Private Sub FileToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem1.Click
        CBFile1.Enabled = True
        CBFile2.Enabled = True
        LabelFile1.Text = "File-1"
        LabelFile2.Text = "Copy To"
        UBCompareFiles.Text = "Duplicate"
        CBFile2.BringToFront()
        LabelFile2.BringToFront()
        GBFilesCompare.BringToFront()
        Application.DoEvents()
    End Sub 'FileToolStripMenuItem1_Click

    Private Sub FolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderToolStripMenuItem.Click
        CBFile1.Enabled = True
        CBFile2.Enabled = True
        LabelFile1.Text = "Folder-1"
        LabelFile2.Text = "Folder-2"

        UBCompareFiles.Text = "Duplicate"
        CBFile2.BringToFront()
        LabelFile2.BringToFront()
        GBFilesCompare.BringToFront()
        Application.DoEvents()

    End Sub 'FolderToolStripMenuItem_Click
    Private Sub DuplicatFolder()
        Dim filename As String
        Dim Source As String
        Dim Target As String
        Dim Status As Integer
        Dim PathSouce As String
        Source = CBFile1.Text
        Target = CBFile2.Text
        ListBoxFailedFiles_.Items.Clear()
        If Source = "" OrElse Target = "" Then
            MsgBox("Missing Source or Target Folder")
            Exit Sub
        End If

        filename = Path.GetFileName(Source)
        PathSouce = Source.Substring(0, Source.Length - filename.Length)

        For Each fileI As String In Directory.GetFiles(Source)
            Dim fileT As String = fileI.Replace(PathSouce, Target.TrimEnd("\"c) & "\")
            Directory.CreateDirectory(Path.GetDirectoryName(fileT))

            Status = DuplicateFile(fileI, fileT, AddressOf FileDuplication_Progress)
            If Status <> 0 Then ListBoxFailedFiles_.Items.Add(fileT)
        Next

        For Each FolderI As String In Directory.GetDirectories(Source)

            DulicateCurrentFolder(FolderI, Target, PathSouce)
        Next

    End Sub


    Private Sub DulicateCurrentFolder(ByVal SourceFolder As String, ByVal TargetFolder As String, ByVal DisposePath As String)

        Dim TargetFolder_ As String = SourceFolder.Replace(DisposePath, TargetFolder.TrimEnd("\"c) & "\")


        If Directory.Exists(TargetFolder_) = False Then
            Directory.CreateDirectory(TargetFolder_)
            ListBoxFailedFiles_.Items.Add("(Directory)  " & TargetFolder_)

        End If

        Dim Status As Integer

        For Each File As String In Directory.GetFiles(SourceFolder)
            Dim copTo As String = File.Replace(DisposePath, TargetFolder.TrimEnd("\"c) & "\")
            Directory.CreateDirectory(Path.GetDirectoryName(copTo))

            Status = DuplicateFile(File, copTo, AddressOf FileDuplication_Progress)
            If Status <> 0 Then ListBoxFailedFiles_.Items.Add(copTo)


        Next

        For Each FolderL As String In Directory.GetDirectories(SourceFolder)

            DulicateCurrentFolder(FolderL, TargetFolder, DisposePath)
        Next

    End Sub 'DulicateCurrentFolder
    Private Sub ListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListToolStripMenuItem.Click
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "All files (*.txt)|*.txt"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        RestoreListToNewRestoredDrive(OpenFileDialog1.FileName)

        MsgBox("Copy is Completed")
    End Sub 'ListToolStripMenuItem_Click


    Private Function RestoreListToNewRestoredDrive(ByVal List As String) As Integer
        Dim counter As Integer = 0
        Dim ListDirectories As String

        ListDirectories = AppPath & "logs\RestoreList.txt"

        Dim Skip As Boolean
        Dim slach As String
        Dim LogFile As String = AppPath & "logs\FileRestored.txt"
        slach = ""
        Skip = False
        Dim status As Integer
        Dim copyStatus As Integer

        Dim source As String
        Dim target As String

        Dim AllNames() As String
        Dim strs As StreamReader
        Dim Line As String
        Dim ix As Integer = 0
        strs = File.OpenText(List)
        Try
            While strs.Peek <> -1

                Line = strs.ReadLine.ToString()
                AllNames = Line.Split("@"c)
                If AllNames.Length < 2 Then Continue While
                source = AllNames(0)
                target = AllNames(1)
                If Path.GetFileName(source) = "TaskInfo.dat" Then Continue While

                If Path.GetFileName(source) = "ModifiedFileList.txt" Then Continue While

                If Path.GetFileName(source) = "SkippedFileList.txt" Then Continue While

                If Path.GetFileName(source) = "MissingFileList.txt" Then Continue While

                If Path.GetFileName(source) = "EzConfiguration.dat" Then Continue While

                If Path.GetFileName(source) = "DeleteFilesList.log" Then Continue While

                If Path.GetFileName(source) = "Notes.txt" Then Continue While
                Try
                    If Directory.Exists(source) Then
                        Directory.CreateDirectory(target)
                    Else
                        Directory.CreateDirectory(Path.GetDirectoryName(target))
                        Try
                            IO.File.Copy(source, target, True)
                        Catch ex As Exception
                            WriteToLog(ex.Message)

                            copyStatus = DuplicateFile(source, target, AddressOf FileDuplication_Progress)
                            Select Case copyStatus

                                Case 0
                                Case Else
                                    WriteToLog(Now & "   " & ex.Message)

                            End Select

                        End Try ' Try IO.File.Copy(source, target, True)

                        ix = ix + 1

                    End If ' If Directory.Exists(source) Then

                Catch ex As Exception

                End Try ' Try If Directory.Exists(source) Then

            End While 'While strs.Peek <> -1
        Catch ex As Exception

        End Try ' Try While strs.Peek <> -1

        strs.Close()
        Return status

    End Function ' RestoreListToNewRestoredDrive

End Class
