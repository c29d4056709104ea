' Compares or copies the files of one volume against another and reports each outcome on the form
' and in append-only log files. A full compare runs three phases in order. Two walks write lists
' of paths that are absent on each side. A recursive walk then maps each source path onto the
' target drive by swapping its three-character root, and checks the pair with FileCompare. The
' same walk can run DuplicateFile per file, check each copy, and sort failures by status code into
' counters, labels, logs and the failed-files list. The other handlers compare or copy single
' chosen files, or replay a saved missing-files list onto another drive.
Imports System.Windows.Forms.Control
Imports Microsoft.Win32
Imports System.IO
Imports SOLROTIA.Win32.CAPI.FILEIO
Imports SOLROTIA.Win32.CAPI
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class General
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One tooltip serves the failed-files list. Its text is replaced on every selection change, so
    ''' long entries can be read in full.
    ''' </summary>
    Private FailedFilesToolTip As New ToolTip()

    ''' <summary>
    ''' Runs the three phases in order. TotalFilesCopied is reset first because StartFileCompare
    ''' adds one per file visited, so after the run it counts compared files. An exception from a
    ''' root file or a top-level directory is logged, and the loop moves on.
    ''' </summary>
    Public Sub ComapreAllFiles(ByVal SourceVol As String, ByVal TargetVol As String)

        TotalFilesCopied = 0
        ' Receives the previous redirection state from the disable call, and is handed back
        ' unchanged to the revert call at the end.
        Dim wow64 As Long

        ' For a 32-bit process on 64-bit Windows, file system redirection would show SysWOW64 in
        ' place of System32. It is turned off for the whole walk so the real files on both volumes
        ' are seen.
        If IsWow64 = True Then
            WriteToLog(Now & "System State ->  Wow64DisableWow64FsRedirection")
            Wow64DisableWow64FsRedirection(wow64)
        End If


        ' Phase 1 lists source paths absent on the target and phase 2 does the reverse. Each phase
        ' rewrites its own list file.
        LabelPhaseNumber.Text = "1"
        GetListOfAllMissingFiles("Source", SourceVol, TargetVol)


        LabelPhaseNumber.Text = "2"
        GetListOfAllMissingFiles("Target", TargetVol, SourceVol)


        LabelPhaseNumber.Text = "3"
        Dim s As String
        ' Only files directly in the root are handled here. Subdirectories go through the
        ' recursive helper below in "Compare" mode.
        For Each s In Directory.GetFiles(SourceVol)

            Try
                StartFileCompare(s, TargetVol)

            Catch ex As Exception
                WriteToLog("ComapreAllFiles(1): " & ex.Message)
            End Try

        Next s

        Dim d As String
        For Each d In Directory.GetDirectories(SourceVol)
            Try

                GetAllFilesInSubDirectories(d, TargetVol, "Compare")

            Catch ex As Exception
                WriteToLog("ComapreAllFiles(2): " & ex.Message)
            End Try
        Next d

        ' Restores the redirection state saved in wow64.
        If IsWow64 = True Then
            WriteToLog(Now & "System State ->  Wow64RevertWow64FsRedirection")
            Wow64RevertWow64FsRedirection(wow64)
        End If


    End Sub

    ''' <summary>
    ''' Walks depth-first: files of the current directory first, then each subdirectory recursively.
    ''' Fun selects the per-file action, and any other value visits files without acting on them. A
    ''' failure on one file or one branch is logged and skipped, so one unreadable directory does
    ''' not stop the walk.
    ''' </summary>
    Private Sub GetAllFilesInSubDirectories(ByVal subDirectory As String, ByVal TargetVol As String, ByVal Fun As String)


        Dim filename As String
        For Each filename In Directory.GetFiles(subDirectory)
            Try
                Select Case Fun
                    Case "Compare"
                        StartFileCompare(filename, TargetVol)

                    Case "Duplication"
                        StartFileDuplication(filename, TargetVol)

                End Select


            Catch ex As Exception
                WriteToLog("GetAllFilesInSubDirectories(1): " & ex.Message)
            End Try

        Next

        Dim d As String
        For Each d In Directory.GetDirectories(subDirectory)
            Try

                GetAllFilesInSubDirectories(d, TargetVol, Fun)


            Catch ex As Exception
                WriteToLog("GetAllFilesInSubDirectories(2): " & ex.Message)
            End Try
        Next d

    End Sub

    ''' <summary>
    ''' Direction selects the output: "Source" writes paths absent on the target to
    ''' TargetMissingFiles, and "Target" writes the reverse to SourceMissingFiles. CreateText
    ''' truncates, so each run starts a fresh list.
    ''' </summary>
    Private Sub GetListOfAllMissingFiles(ByVal Direction As String, ByVal SourceVol As String, ByVal TargetVol As String)
        Dim sw As StreamWriter = Nothing

        Dim TargetFileName As String = ""

        Select Case Direction
            Case "Source"
                sw = System.IO.File.CreateText(TargetMissingFiles)

            Case "Target"
                sw = System.IO.File.CreateText(SourceMissingFiles)
        End Select


        Try
        ''-----------------------------------
        '' Wrtes the start time of the file search
        sw.WriteLine("File Search Start At -> " & Now() & vbNewLine)


        'Compare all source files that are in the root directroy
        Dim s As String
        For Each s In Directory.GetFiles(SourceVol)
            Try
                ' Maps the path onto the other drive by replacing its three-character root. For
                ' example, "D:\a.txt" with TargetVol "E:\backup" gives "E:\a.txt", because only
                ' the root of TargetVol is used.
                TargetFileName = s.Replace(s.Substring(0, 3), TargetVol.Substring(0, 3))

                If System.IO.File.Exists(TargetFileName) = False Then
                    sw.WriteLine(TargetFileName)
                End If
            Catch ex As Exception
                ' Both the name and the exception message are written, so the list can also carry
                ' lines that are not paths; CBFilePath_Click later loads these too.
                sw.WriteLine(TargetFileName)
                sw.WriteLine(ex.Message)
            End Try

        Next s

        Dim d As String
        For Each d In Directory.GetDirectories(SourceVol)
            Try
                SearchAllFilesInSubDirectories(d, TargetVol, sw)

            Catch ex As Exception
                sw.WriteLine(TargetFileName)
                sw.WriteLine(ex.Message)
            End Try
        Next d

        Finally
            ' Closing in Finally flushes the list even when a directory walk throws.
            sw.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Recursive counterpart of the root scan, sharing the caller's open writer. A directory absent
    ''' on the target is listed itself, and its files are still checked and listed one by one. A
    ''' failing subdirectory writes its source path and the message, then the walk continues with
    ''' its siblings.
    ''' </summary>
    Private Sub SearchAllFilesInSubDirectories(ByVal subDirectory As String, ByVal TargetVol As String, ByVal LogFile As StreamWriter)

        Dim TargetFileName As String = ""
        Dim TargetDirectoryName As String = ""

        ' Applies the same root swap as for files, e.g. "D:\logs\old" becomes "E:\logs\old".
        TargetDirectoryName = subDirectory.Replace(subDirectory.Substring(0, 3), TargetVol.Substring(0, 3))

        If System.IO.Directory.Exists(TargetDirectoryName) = False Then
            LogFile.WriteLine(TargetDirectoryName)
        End If


        'Compare all source files that are in the root directroy
        Dim s As String
        For Each s In Directory.GetFiles(subDirectory)
            Try
                TargetFileName = s.Replace(s.Substring(0, 3), TargetVol.Substring(0, 3))

                If System.IO.File.Exists(TargetFileName) = False Then
                    LogFile.WriteLine(TargetFileName)
                End If
            Catch ex As Exception
                LogFile.WriteLine(TargetFileName)
                LogFile.WriteLine(ex.Message)
            End Try

        Next s

        Dim d As String
        For Each d In Directory.GetDirectories(subDirectory)
            Try
                SearchAllFilesInSubDirectories(d, TargetVol, LogFile)
            Catch ex As Exception
                LogFile.WriteLine(d)
                LogFile.WriteLine(ex.Message)
            End Try
        Next d

    End Sub

    ''' <summary>
    ''' Copies one file to the same relative path on TargetVol via DuplicateFile, then checks the
    ''' copy with FileCompare. The outcome is sorted by status code into counters, labels, log files
    ''' and the failed-files list.
    ''' </summary>
    Private Sub StartFileDuplication(ByVal SorceFile As String, ByVal TargetVol As String)

        Dim Status As Integer

        Dim TargetFile As String

        ' Unlike the compare path, the whole TargetVol replaces the root, so it must itself be a
        ' root such as "E:\". With that value, "C:\a\b.txt" becomes "E:\a\b.txt".
        TargetFile = SorceFile.Replace(SorceFile.Substring(0, 3), TargetVol)

        TotalFilesCopied += 1
        LabelTotalFiles.Text = TotalFilesCopied
        LabelFileName.Text = SorceFile
        labelTragetFile.Text = TargetFile
        ' Pumps messages so the labels repaint and the form stays responsive during the long
        ' synchronous walk.
        Application.DoEvents()

        ' Creates the target folder chain first; CreateDirectory does nothing for folders that
        ' already exist.
        Directory.CreateDirectory(Path.GetDirectoryName(TargetFile))


        Try
            If Directory.Exists(SorceFile) = True Then
                Dim di As DirectoryInfo
                di = New DirectoryInfo(SorceFile)

                If (di.Attributes And FileAttributes.Hidden) <> 0 Then
                    LogHiddenFile(SorceFile)
                    TotalHiddenFiles += 1
                    LabelHiddenFiles.Text = TotalHiddenFiles
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

        ' A hidden source is copied like any other file, but is also recorded in its own log and
        ' counter.
        Try
            If (File.GetAttributes(SorceFile) And FileAttributes.Hidden) = FileAttributes.Hidden Then
                LogHiddenFile(SorceFile)
                TotalHiddenFiles += 1
                LabelHiddenFiles.Text = TotalHiddenFiles
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try


        ' DuplicateFile returns 0 on success and a nonzero status otherwise. Its progress callback
        ' is the empty handler below.
        Status = DuplicateFile(SorceFile, TargetFile, AddressOf FileDuplication_Progress)

        Select Case Status
            Case 0
                ' A successful copy is compared back against the source. Statuses 5 and 32 count
                ' as locked files, and any other nonzero status counts as a failed compare.
                Status = FileCompare(SorceFile, TargetFile)

                Select Case Status
                    Case 0

                    Case 5
                        LogLockFile("Compare -> " & String.Format("({0})", Status), SorceFile)

                        TotalLockedFiles += 1
                        LabelTotalLockedFiles.Text = TotalLockedFiles

                    Case 32
                        LogLockFile("Compare -> " & String.Format("({0})", Status), SorceFile)

                        TotalLockedFiles += 1
                        LabelTotalLockedFiles.Text = TotalLockedFiles

                    Case Else
                        LogResult("Failed Compare -> " & String.Format("({0})", Status), SorceFile)

                        TotalFilesFailedToCompare += 1
                        LabelTotalFailedToCompare.Text = TotalFilesFailedToCompare
                        ListBoxFailedFiles.Items.Add(String.Format("Failed Compare -> ({0}) File Name: {1}", Status, SorceFile))
                End Select

            ' For status 38 a plain managed copy with overwrite is tried instead. Only if that
            ' also throws is the file logged, with its size, as too small to process.
            Case 38
                Try
                    System.IO.File.Copy(SorceFile, TargetFile, True)
                Catch ex As Exception
                    LogEndOfFile("Dupliaction ->" & String.Format("({0})", Status), SorceFile)
                    TotalFilesToSmallToProcess += 1
                    LabelToSmallToProcess.Text = TotalFilesToSmallToProcess
                End Try

            ' Statuses 83, 84 and 85 get their own log text naming a compressed, encrypted or
            ' sparse source. Otherwise they are counted like any other failed duplication.
            Case 83
                LogResult(String.Format("Dupliaction Failed ->File attribuate Compress"), SorceFile)
                TotalFilesFailedToDuplicate += 1
                LabelTotalFailedToDuplicate.Text = TotalFilesFailedToDuplicate
                ListBoxFailedFiles.Items.Add(String.Format("Failed Dupliaction -> ({0}) File Name:{1}", Status, SorceFile))

            Case 84
                LogResult(String.Format("Dupliaction Failed ->File attribuate Encrypred"), SorceFile)
                TotalFilesFailedToDuplicate += 1
                LabelTotalFailedToDuplicate.Text = TotalFilesFailedToDuplicate
                ListBoxFailedFiles.Items.Add(String.Format("Failed Dupliaction -> ({0}) File Name:{1}", Status, SorceFile))

            Case 85
                LogResult(String.Format("Dupliaction Failed ->File attribuate SPARSE File"), SorceFile)
                TotalFilesFailedToDuplicate += 1
                LabelTotalFailedToDuplicate.Text = TotalFilesFailedToDuplicate
                ListBoxFailedFiles.Items.Add(String.Format("Failed Dupliaction -> ({0}) File Name:{1}", Status, SorceFile))

            Case Else
                LogResult(String.Format("Dupliaction Failed ->({0})", Status), SorceFile)
                TotalFilesFailedToDuplicate += 1
                LabelTotalFailedToDuplicate.Text = TotalFilesFailedToDuplicate
                ListBoxFailedFiles.Items.Add(String.Format("Failed Dupliaction -> ({0}) File Name:{1}", Status, SorceFile))

        End Select

    End Sub

    ''' <summary>
    ''' Compares one source file with its mapped counterpart on the target drive. A file absent on
    ''' either side is only logged, while locked files, status 38 and other failures each feed their
    ''' own counter and log.
    ''' </summary>
    Private Sub StartFileCompare(ByVal SourceFile As String, ByVal TargetVol As String)

        Dim Status As Integer

        Dim TargetFile As String
        TargetFile = SourceFile.Replace(SourceFile.Substring(0, 3), TargetVol.Substring(0, 3))

        ' Counted before the page file and missing-file checks, so skipped files are included in
        ' the total shown.
        TotalFilesCopied += 1

        LabelTotalFiles.Text = TotalFilesCopied
        LabelFileName.Text = SourceFile
        labelTragetFile.Text = TargetFile

        Application.DoEvents()

        ' The page file is skipped unless CBPageFile is checked. The test matches the name
        ' anywhere in the path.
        If SourceFile.Contains("pagefile.sys") = True AndAlso Me.CBPageFile.Checked = False Then Exit Sub

        If System.IO.File.Exists(SourceFile) = False Then
            LogMissinfFiles("Missing File -> " & SourceFile)
            Exit Sub
        End If

        If System.IO.File.Exists(TargetFile) = False Then
            LogMissinfFiles("Missing File -> " & TargetFile)
            Exit Sub
        End If

        Status = FileCompare(SourceFile, TargetFile)

        Select Case Status
            Case 0

            Case 5
                LogLockFile("Compare -> " & String.Format("({0})", Status), SourceFile)

                TotalLockedFiles += 1
                LabelTotalLockedFiles.Text = TotalLockedFiles

            Case 32
                LogLockFile("Compare -> " & String.Format("({0})", Status), SourceFile)

                TotalLockedFiles += 1
                LabelTotalLockedFiles.Text = TotalLockedFiles

            Case 38
                LogEndOfFile("Dupliaction ->" & String.Format("({0})", Status), SourceFile)
                TotalFilesToSmallToProcess += 1
                LabelToSmallToProcess.Text = TotalFilesToSmallToProcess

            Case Else

                LogResult("Volume Compare(Faild) -> " & String.Format("({0})", Status), SourceFile)
                LogCompareErrors(SourceFile)

                TotalFilesFailedToCompare += 1
                LabelTotalFailedToCompare.Text = TotalFilesFailedToCompare
                ListBoxFailedFiles.Items.Add(String.Format("Failed Compare -> ({0}) File Name: {1}", Status, SourceFile))

                ' With CBOverWrite checked, the user is asked about each mismatched file. Yes
                ' copies the source over the target, and a failed copy goes to the FailedCopy log.
                If CBOverWrite.Checked = True Then
                    Try
                        If MsgBox("Overwrite File -> " & TargetFile, vbYesNo) = vbYes Then System.IO.File.Copy(SourceFile, TargetFile, True)
                    Catch ex As Exception
                        LogUnableToCopyFile(TargetFile)
                    End Try
                End If

        End Select

    End Sub


    ''' <summary>
    ''' Progress callback handed to DuplicateFile; percent is ignored.
    ''' </summary>
    Sub FileDuplication_Progress(ByVal percent As Byte)

    End Sub

    ''' <summary>
    ''' Opens, appends one line and closes on each call, so entries already written stay on disk if
    ''' the run is stopped. Any error, including a locked log file, is swallowed. ErrorType is added
    ''' as " Error -&gt; n" only when nonzero.
    ''' </summary>
    Private Sub LogResult(ByVal Fun As String, ByVal SourceFile As String, Optional ByVal ErrorType As Integer = 0)
        Dim st As StreamWriter


        Try
            st = File.AppendText(DuplicationErrors)
            If ErrorType <> 0 Then
                st.Write(Fun & SourceFile & " Error -> " & ErrorType & vbNewLine)
            Else
                st.Write(Fun & SourceFile & vbNewLine)
            End If

            st.Close()

        Catch e As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Appends one hidden source path per call and ignores errors.
    ''' </summary>
    Private Sub LogHiddenFile(ByVal SourceFile As String)
        Try
            Dim st As StreamWriter = File.AppendText(HiddenFilesLog)

            st.Write(SourceFile & vbNewLine)
            st.Close()

        Catch e As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Appends one line per call; FilePath arrives already prefixed with "Missing File -&gt; ".
    ''' </summary>
    Private Sub LogMissinfFiles(ByVal FilePath As String)

        Try

            Dim st As StreamWriter = File.AppendText(MissinfFiles)

            st.Write(FilePath & vbNewLine)

            st.Close()
        Catch e As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Records only the path of each failed compare. The status goes to DuplicationErrors via
    ''' LogResult.
    ''' </summary>
    Private Sub LogCompareErrors(ByVal FilePath As String)
        Try
            Dim st As StreamWriter = File.AppendText(CompareErrors)

            st.Write(FilePath & vbNewLine)
            st.Close()

        Catch e As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Records target paths that the overwrite copy could not write.
    ''' </summary>
    Private Sub LogUnableToCopyFile(ByVal FilePath As String)
        Try
            Dim st As StreamWriter = File.AppendText(FailedCopy)

            st.Write(FilePath & vbNewLine)
            st.Close()

        Catch e As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Unlike the other writers, opening the log happens outside the Try, so a failure to open
    ''' reaches the caller. In the walks, that caller's per-file Catch logs it.
    ''' </summary>
    Private Sub LogLockFile(ByVal Fun As String, ByVal SourceFile As String)


        Dim sw As StreamWriter = Nothing

        sw = File.AppendText(Duplication_Lock_Files)

        Try

            sw.Write(Fun & SourceFile & vbNewLine)
            sw.Close()

        Catch e As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sizes use decimal units: 800 bytes gives "800B" and 2500 gives "2.5KB". Length is read
    ''' inside the Try, so a file that no longer exists simply leaves no entry.
    ''' </summary>
    Private Sub LogEndOfFile(ByVal Fun As String, ByVal SourceFile As String)
        Dim fi As New System.IO.FileInfo(SourceFile)
        Dim FileSizeFormated As String

        Try

            Dim st As StreamWriter = File.AppendText(ReachEndOfFileList)

            If fi.Length < 1000 Then
                FileSizeFormated = fi.Length & "B"
            Else
                FileSizeFormated = fi.Length / 1000 & "KB"
            End If
            st.Write(Fun & SourceFile & "   File Size - " & FileSizeFormated & vbNewLine)
            st.Close()
        Catch e As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Asks for two files in turn, source then target, and compares them directly. Cancelling
    ''' either dialog aborts, and status 0 means the files match.
    ''' </summary>
    Private Sub FilesCompareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilesCompareToolStripMenuItem.Click
        Dim Status As Integer
        Dim SourceFileName As String
        Dim TargetFileName As String

        GBFileDuplicator.BringToFront()
        Application.DoEvents()

        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "All files (*.*)|*.*"

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        SourceFileName = OpenFileDialog1.FileName

        ' Cleared so the second dialog does not preselect the first file.
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        TargetFileName = OpenFileDialog1.FileName

        Status = FileCompare(SourceFileName, TargetFileName)

        If Status <> 0 Then
            MsgBox("Comparing File Failed with Status -> " & Status)
            Exit Sub
        End If

        MsgBox("Files Compareed OK")
    End Sub

    Private Sub ListBoxFailedFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxFailedFiles.SelectedIndexChanged
        Dim FileName As String

        FileName = ListBoxFailedFiles.SelectedItem

        FailedFilesToolTip.SetToolTip(Me.ListBoxFailedFiles, FileName)

    End Sub

    ''' <summary>
    ''' Clicking the group box picks the single file to duplicate. Setting SelectedIndex raises
    ''' CBFileToDuplicate_SelectedIndexChanged, which proposes the new name.
    ''' </summary>
    Private Sub GBFileDuplicator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GBFileDuplicator.Click
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "All files (*.*)|*.*"

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        CBFileToDuplicate.Items.Clear()
        CBFileToDuplicate.Items.Add(OpenFileDialog1.FileName)
        CBFileToDuplicate.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Proposes the target name by appending an underscore: "C:\a.txt" gives "C:\a.txt_".
    ''' </summary>
    Private Sub CBFileToDuplicate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBFileToDuplicate.SelectedIndexChanged
        CbNewFileName.Items.Clear()
        CbNewFileName.Items.Add(CBFileToDuplicate.Text & "_")
        CbNewFileName.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Duplicates the chosen file to the name in CbNewFileName. The compare afterwards runs only
    ''' when CBCompare is checked, and any nonzero status stops the handler with its code shown.
    ''' </summary>
    Private Sub UBStartCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBStartCopy.Click

        Dim Status As Integer
        Dim SourceFile As String
        Dim TargetFile As String

        SourceFile = Me.CBFileToDuplicate.Text
        TargetFile = Me.CbNewFileName.Text

        Status = DuplicateFile(SourceFile, TargetFile, AddressOf FileDuplication_Progress)

        Select Case Status
            Case 0
                If CBCompare.CheckState = CheckState.Checked Then
                    Status = FileCompare(SourceFile, TargetFile)

                    If Status = 0 Then
                    Else
                        MsgBox("Compared Failed with Error Code -> " & Status)
                        Exit Sub
                    End If

                End If

            Case Else
                MsgBox("Duplication Failed with Error Code -> " & Status)
                Exit Sub
        End Select

        MsgBox("Duplication Completed Successfully")

    End Sub


    ''' <summary>
    ''' Shows the panel for replaying a saved missing-files list.
    ''' </summary>
    Private Sub SkipedFilesEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkipedFilesEditorToolStripMenuItem.Click
        LabeOldPath.Text = ""
        GBSkipedFilesEditor.BringToFront()

    End Sub

    ''' <summary>
    ''' Loads a list written by GetListOfAllMissingFiles and remaps each entry onto the drive of the
    ''' chosen list file. Every drive that is neither a CD-ROM nor removable is then offered as the
    ''' new location.
    ''' </summary>
    Private Sub CBFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBFilePath.Click
        Dim tr As StreamReader

        Dim TargetFileName As String
        Dim di As System.IO.DriveInfo


        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "TEXT files (*.txt)|*.txt"

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        CBFilePath.Items.Add(OpenFileDialog1.FileName)
        ' Index 0 is the first path ever added to this combo, so CBFilePath.Text is the newly
        ' chosen file only on the first load.
        CBFilePath.SelectedIndex = 0

        'Open the file to read from.
        tr = File.OpenText(OpenFileDialog1.FileName)
        Try
        LBSkippedFiles.Items.Clear()

        Do While tr.Peek <> -1
            TargetFileName = tr.ReadLine
            ' Skips the header line, and the blank line after it fails the length test. Every
            ' other line of three or more characters, including logged exception messages, gets
            ' its first three characters replaced by the list file's root. For example, "E:\a.txt"
            ' read from "D:\lists\m.txt" becomes "D:\a.txt".
            If TargetFileName.Length >= 3 AndAlso Not TargetFileName.StartsWith("File Search Start At -> ") Then
                LBSkippedFiles.Items.Add(TargetFileName.Replace(TargetFileName.Substring(0, 3), CBFilePath.Text.Substring(0, 3)))
            End If
        Loop

        Finally
            tr.Close()
        End Try

        If LBSkippedFiles.Items.Count = 0 Then Exit Sub

        ' Shows the root of the first entry as the old location.
        LabeOldPath.Text = LBSkippedFiles.Items(0).ToString.Substring(0, 3)

        CBNewPath.Items.Clear()

        For Each di In System.IO.DriveInfo.GetDrives

            ' Each DriveInfo item displays its root name, such as "C:\", and
            ' UBSyncronizeFiles_Click uses that text as the new root.
            If di.DriveType <> System.IO.DriveType.CDRom AndAlso di.DriveType <> System.IO.DriveType.Removable Then
                CBNewPath.Items.Add(di)
                CBNewPath.SelectedIndex = 0
            End If
        Next


    End Sub

    ''' <summary>
    ''' Copies each listed file from its own root to the same path under the drive chosen in
    ''' CBNewPath, asking before each one and overwriting existing files. The menu is disabled
    ''' during the run. Errors are shown per file and the loop continues, so the closing message
    ''' appears even if some copies failed.
    ''' </summary>
    Private Sub UBSyncronizeFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBSyncronizeFiles.Click
        Dim NewFile As String
        Dim OldFile As String
        Dim TargetVol As String

        TargetVol = CBNewPath.Text

        MenuStrip1.Enabled = False

        For i As Integer = 1 To LBSkippedFiles.Items.Count
            OldFile = LBSkippedFiles.Items(i - 1).ToString
            TargetVol = OldFile.Substring(0, 3)
            ' For example, "D:\data\x.txt" with "F:\" selected becomes "F:\data\x.txt". The prompt
            ' shows only the new root.
            NewFile = OldFile.Replace(TargetVol, CBNewPath.Text)
            Try
                If MsgBox(String.Concat("Copy ", OldFile, " to ", NewFile.Substring(0, 3), "?"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    LabelFileToCopy.Text = NewFile
                    File.Copy(OldFile, NewFile, True)
                End If

            Catch ex As Exception
                MsgBox("UBSyncronizeFiles: " & ex.Message)
            End Try

        Next

        MsgBox("Syncrozition Completed Succesfully")
        MenuStrip1.Enabled = True

    End Sub


End Class
