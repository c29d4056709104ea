' Backs up the files chosen on guest volumes, copying only those that are new or changed since
' their latest backup. BackupAllGuestVolumes runs three steps that share one Collection. First it
' reads the selection from the task's list file, then it expands each path into files that pass
' the change test, and finally it copies them under the guest volumes path into a folder named per
' drive. The shared FSys object supplies drive serial numbers and file checks, and DoEvents calls
' keep the form responsive during the work.
Imports System.IO
Imports System.Windows.Forms
Imports SOLROTIA.DataType
Public Module GuestVolumes

    Public FSys As Scripting.FileSystemObject = New Scripting.FileSystemObjectClass
    Public Sub BackupAllGuestVolumes(ByRef Task As DataTypes.EzBackupTask)
        Dim FilesList As New Collection 
        Task.lblHeader.Text = "Collecting all Guest Volumes Files..."  
        Application.DoEvents()
        GetAllSelectedGuestFiles(FilesList,Task)
        Application.DoEvents()
        GetFilesForAllSelectGuestVolumesPaths(FilesList,Task)
        Task.lblHeader.Text = "Backup Guest Volumes files in progress..." 
        Application.DoEvents()
        BackupGuestFileList(FilesList,Task)
        ' The count is taken after copying, so it includes files whose copy failed and was logged
        ' as an error.
        Task.ToatalFilesBackutup = FilesList.Count 
    
    End Sub
    ''' <summary>
    ''' Keeps only the lines strictly between the start and end markers. If there is no end marker,
    ''' reading goes on to the end of the file. Because Contains is used, any line that includes the
    ''' marker text counts as a marker.
    ''' </summary>
    Private  Sub GetAllSelectedGuestFiles(ByRef FilesList As Collection, ByRef BackupTask As DataTypes.EzBackupTask)
        Dim line As String = ""
        Dim Started As Boolean = False
        FilesList.Clear()
        BackupTask.SpecificExtentionList = new Collection
        BackupTask.SpecificExtentionList.Clear()
        Dim sr As StreamReader
        BackupTask.Phase =  DataTypes.BackupTaslPhases.Guests
        sr = System.IO.File.OpenText(BackupTask.SelectedFileList)
        Do While sr.Peek() <> -1
            line = sr.ReadLine
            If line.Contains("*--GuestVolumes Start:") Then
                Started = True
            ElseIf line.Contains ("*--GuestVolumes End:") Then
                Exit Do
            Else
                If Started = True Then ' We have one line
                    FilesList.Add(line) 
                    Application.DoEvents()
                End If
            End If

        Loop
        sr.Close()
    End Sub


    ''' <summary>
    ''' A directory entry is expanded recursively, and any other entry is kept only if it is new or
    ''' modified. An entry that throws is skipped silently. The surviving file paths then replace
    ''' FilesList, so the copy step sees only files.
    ''' </summary>
    Private Sub GetFilesForAllSelectGuestVolumesPaths (ByRef FilesList As Collection, ByRef BackupTask As DataTypes.EzBackupTask)
        Dim iCount As Integer = 0
        Dim Path As String
        Dim tmpFilesList As New Collection
        tmpFilesList.Clear()
        For Each Path In FilesList
            Try
                Dim onePath As String = Path
                If System.IO.Directory.Exists(onePath) Then
                    GetAllFilesInSubDirectories(onePath, tmpFilesList,BackupTask)
                Else
                    If IsNewOrModified(onePath, BackupTask) Then
                        tmpFilesList.Add(path)
                    End If
                End If

            Catch ex As Exception

            End Try
        Next Path
        FilesList.Clear()
        For Each file As Object In tmpFilesList
            FilesList.Add (file)
        Next file
    End Sub
    ''' <summary>
    ''' NewFolder is reset before each subfolder and set to True when that subfolder was created
    ''' after LastBackupDate, so its final value reflects only the last folder checked. A subfolder
    ''' that fails is skipped by the Try, but a failure listing subDirectory itself reaches the
    ''' caller.
    ''' </summary>
    Public Sub GetAllFilesInSubDirectories(ByVal subDirectory As String, FilesList As Collection, ByRef BackupTask As DataTypes.EzBackupTask)
        BackupTask.NewFolder = False
        Application.DoEvents()
        For Each FileName As String In System.IO.Directory.GetFiles(subDirectory)
            Try
                If IsNewOrModified(FileName, BackupTask) Then
                    FilesList.Add(FileName)
                End If

            Catch ex As Exception

            End Try
        Next
        For Each DirectoryName As String In System.IO.Directory.GetDirectories(subDirectory)
            BackupTask.NewFolder = False
            If DateTime.Compare(System.IO.Directory.GetCreationTime(DirectoryName), BackupTask.LastBackupDate) > 0 Then
                BackupTask.NewFolder = True
            End If
            Try
                GetAllFilesInSubDirectories(DirectoryName, FilesList, BackupTask)
            Catch ex As Exception

            End Try
        Next
    End Sub

    ''' <summary>
    ''' A file is changed when it has no backup copy, when it was written later than the copy, or
    ''' when its ReadOnly or Hidden bits differ from the copy's. For example, a ReadOnly source with
    ''' a non-ReadOnly copy returns True.
    ''' </summary>
    Private Function IsNewOrModified(ByVal SourcePath As String, ByVal BackupTask As DataTypes.EzBackupTask) As Boolean
        Dim DestFilePath As String
        Dim bModified As Boolean = False
        DestFilePath = GetLatestGuestVolumeBackupOfFile(SourcePath, BackupTask)
        If Not FSys.FileExists(DestFilePath) Then
            bModified = True
        ElseIf DateTime.Compare(System.IO.File.GetLastWriteTime(SourcePath), System.IO.File.GetLastWriteTime(DestFilePath)) > 0 Then
            bModified = True
        Else
            Dim flags As FileAttributes
            flags = (FileAttributes.ReadOnly Or FileAttributes.Hidden)
            If (System.IO.File.GetAttributes(SourcePath) And flags) <> (System.IO.File.GetAttributes(DestFilePath) And flags) Then
                bModified = True
            End If
        End If
        Return bModified
    End Function


    '*****************************************************************************
    ' Purpose: Get the latest backup of given file
    '
    ' Inputs:  SourceFile - e.g. "d:\foo\bar.txt"
    '          BackupTask - holds the restore points and the guest volumes path
    '
    ' Returns: The first existing backup of the given file, otherwise its path
    '          in the current restore point
    '*****************************************************************************
    Public Function GetLatestGuestVolumeBackupOfFile(ByVal SourceFile As String, ByRef BackupTask As DataTypes.EzBackupTask) As String
        Dim CurrentPath As String = ""
        Dim BackupPath As String = ""
        Dim Parse() As String
        ' With no restore points the loop never runs, and the empty CurrentPath is returned.
        For index As Integer = 1 To BackupTask.RestorePointsList.Count
            Dim lineStr As String = BackupTask.RestorePointsList(index - 1).ToString
            Dim line() As String = lineStr.Split(vbTab)
            Try
                ' The restore point name (the first tab field) replaces every occurrence of the
                ' fourth backslash part of GuestVolumesPath, and '*' becomes the drive letter, a
                ' dash and the serial. For example, 'e:\b\c\rp1\*\' with 'rp0' maps
                ' 'd:\foo\bar.txt' to 'e:\b\c\rp0\d-<serial>\foo\bar.txt'.
                Parse = BackupTask.GuestVolumesPath.Split("\")
                BackupPath = String.Format(BackupTask.GuestVolumesPath.Replace(Parse(3), line(0)))   
                BackupPath = BackupPath.Replace("*", SourceFile.Substring(0, 1) & "-" & FSys.GetDrive(SourceFile.Substring(0, 3)).SerialNumber)
                BackupPath += SourceFile.Remove(0, 3)
                CurrentPath = BackupPath.Replace(line(0), BackupTask.CurrentRestorPoint.Replace("\", ""))
            Catch ex As Exception
                Return "" ' Invalid restore point
            End Try
            If FSys.FileExists(BackupPath) Then ' We have one to use
                Return BackupPath
            End If
        Next
        Return CurrentPath ' No more backups found
    End Function


    
    Private Sub BackupGuestFileList (FilesList As Collection, Task As DataTypes.EzBackupTask)
        Dim Dest As String
        Dim destPath As String = Task.GuestVolumesPath
        
        Dim guestFile As StreamWriter
        ' The log in the working directory is recreated on each run, so it lists only this run's
        ' files.
        If File.Exists("GestFileList.txt") Then
            File.Delete("GestFileList.txt")
        End If
        guestFile = File.AppendText("GestFileList.txt")
        Try
        For Each Path As String In FilesList
            ' GetDrive sits outside the inner Try, so a drive error ends the loop, though Finally
            ' still closes the log; a failed copy is only logged.
            Dest = destPath.Replace ("*" ,Path.Substring (0,1)   & "-" & fSys.GetDrive (Path.Substring (0,3)).SerialNumber) 
            guestFile.WriteLine (Path & vbCrlf)
            Dest = Dest  & System.IO.Path.GetDirectoryName (Path).Remove(0,3)  & "\" 
            Try
                Directory.CreateDirectory (Dest)
                File.Copy (Path ,dest & System.IO.Path.GetFileName(path),True)
            Catch ex As Exception
                 guestFile.WriteLine ("Error : " & Path & vbCrlf)
            End Try
            Application.DoEvents()
        Next
        Finally
        guestFile.Close
        End Try
    End Sub

End Module
