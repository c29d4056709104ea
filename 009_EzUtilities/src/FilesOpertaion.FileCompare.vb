' Compares folder trees and single files between two volumes, logs the outcome, and shows two
' files side by side as hex grids. The folder scan walks one tree and checks whether each path
' exists on the other volume. It builds the other path by swapping only the first three characters
' of each path, so the directory layout must match. StartFileCompare sorts a FileCompare status
' into log files, counters and a list box; each log helper opens its file, appends and closes it
' on every call. In the file-compare panel, loading either file configures that pane's
' VolumeInformation and draws it through LoadHexEditorData. Once both panes hold distinct existing
' files, the two panes share one results object and the comparison runs.
Imports SOLROTIA.Types
Imports SOLROTIA.Apps
Imports SOLROTIA.Classes
Imports System.IO
Imports Microsoft.Win32
Imports SOLROTIA.Win32.Win32
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports System.Text
Imports System.Windows.Forms
Imports SOLROTIA.DataType.DataTypes

Partial Public Class FilesOpertaion
    Inherits System.Windows.Forms.Form

#Region "File Operation"

#Region "Progrss Bar Dlg"

#End Region

#Region "File Compare Routine"

#Region "Variables"

#End Region

#Region "Find All Missing Files"

    ''' <summary>
    ''' Direction "Source" opens Task.SourceMissingFiles and "Target" opens Task.TargetMissingFiles;
    ''' no other value opens a log. Every missing path is appended to the chosen log under a
    ''' start-time header.
    ''' </summary>
    Private Sub GetListOfAllMissingFiles(ByRef Task As CompareTask, Direction As String)
        Dim LogFile As StreamWriter = Nothing

        Select Case Direction
            Case "Source"
                LogFile = File.AppendText(Task.SourceMissingFiles)
            Case "Target"
                LogFile = File.AppendText(Task.TargetMissingFiles)
        End Select

        Dim TargetFile As String = ""

        ' The header is written before the Try, so the Finally below closes the log on every path
        ' after this point.
        LogFile.WriteLine("File Search Start At -> " & Now & vbCrLf)
        Try

        'Get Files in Root Folder
        For Each CurrentFile As String In Directory.GetFiles(Task.Folder1)
            Task.TBActivty.Text = CurrentFile
            ' DoEvents lets the activity box repaint during a long scan, so the form can also take
            ' input while this method runs.
            Application.DoEvents()
            Try
                ' Only the drive root is swapped, for example "D:\Data\a.txt" with Folder2
                ' "E:\Backup" gives "E:\Data\a.txt". Replace changes every occurrence of those
                ' three characters, not just the leading one.
                TargetFile = CurrentFile.Replace(CurrentFile.Substring(0, 3), Task.Folder2.Substring(0, 3))
                If Not File.Exists(TargetFile) Then LogFile.WriteLine(TargetFile)
            Catch ex As Exception
                ' A failure on one file is logged with its message and the loop moves on to the
                ' next file.
                LogFile.WriteLine(TargetFile)
                LogFile.WriteLine(ex.Message)
            End Try
        Next

        ' Each top-level subdirectory gets its own Try, so an exception escaping the recursive
        ' walk is logged and the scan continues with the next branch.
        For Each subDirectory As String In System.IO.Directory.GetDirectories(Task.Folder1)
            Try
                SearchAllFilesInSubDirectories(subDirectory, Task.Folder2.Substring(0, 3), LogFile)

                'Search files in Each Folder
                For Each CurrentFile As String In Directory.GetFiles(subDirectory)
                    Task.TBActivty.Text = CurrentFile
                    Application.DoEvents()
                    TargetFile = CurrentFile.Replace(CurrentFile.Substring(0, 3), Task.Folder2.Substring(0, 3))
                Next

            Catch ex As Exception
                LogFile.WriteLine(TargetFile)
                LogFile.WriteLine(ex.Message)
            End Try
        Next

        ' Runs only when IsWow64 is set. The event is noted in the general log before the Win32
        ' call restores file-system redirection for the calling thread.
        If IsWow64 Then
            WriteToLog(Now & "System State ->  Wow64RevertWow64FsRedirection")
            Dim oldValue As Long
            Wow64RevertWow64FsRedirection(oldValue)
        End If

        Finally
            LogFile.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Recursive depth-first walk, one call per directory. A missing directory is logged, and its
    ''' files are still checked, so each file under it is logged as well.
    ''' </summary>
    Private Sub SearchAllFilesInSubDirectories(subDirectory As String, TargetVol As String, LogFile As StreamWriter)
        Dim SubDirectoryOnRootDrive As String = ""
        Dim TargetFile As String = ""
        ' Only the first three characters of TargetVol are used, so any folder part of the target
        ' path has no effect on the mapping.
        SubDirectoryOnRootDrive = subDirectory.Replace(subDirectory.Substring(0, 3), TargetVol.Substring(0, 3))
        If Not Directory.Exists(SubDirectoryOnRootDrive) Then
            LogFile.WriteLine(SubDirectoryOnRootDrive)
        End If

        ' GetFiles is outside any Try, so a listing failure goes up to the caller. At the top
        ' level it is logged; from nested levels it is dropped by the empty Catch below.
        For Each CurrentFile As String In Directory.GetFiles(subDirectory)
            Try
                TargetFile = CurrentFile.Replace(CurrentFile.Substring(0, 3), TargetVol.Substring(0, 3))
                If Not File.Exists(TargetFile) Then LogFile.WriteLine(TargetFile)
            Catch ex As Exception
                LogFile.WriteLine(TargetFile)
                LogFile.WriteLine(ex.Message)
            End Try
        Next

        For Each subDir As String In System.IO.Directory.GetDirectories(subDirectory)
            Try
                ' Failures in deeper levels are discarded without a log entry, and the remaining
                ' sibling directories are still walked.
                SearchAllFilesInSubDirectories(subDir, TargetVol, LogFile)
            Catch ex As Exception
            End Try
        Next
    End Sub

#End Region

#Region "Initialize Files"

    ''' <summary>
    ''' Checks that both copies exist, then runs FileCompare and routes its status. Missing files go
    ''' to the Task's missing-file logs, and access or in-use statuses go to the lock log. Status 38
    ''' goes to the end-of-file log, and every other nonzero status counts as a failed compare.
    ''' </summary>
    Private Sub StartFileCompare(ByRef Task As CompareTask, SourceFile As String, TargetVol As String)
        ' This is the form's own activity box, not Task.TBActivty used by the folder scan.
        TBActiviy.Text = SourceFile

        Dim Status As Integer
        Dim TargetFile As String = SourceFile.Replace(SourceFile.Substring(0, 3), TargetVol.Substring(0, 3))
        ' The counter rises before the existence checks, so missing files are counted too.
        TotalFilesCopied += 1
        Application.DoEvents()

        ' The source is checked first; when both copies are missing, only the source path is
        ' logged.
        If File.Exists(SourceFile) = False Then
            LogMissinfFiles(Task, "source", SourceFile)
            Exit Sub
        End If

        If File.Exists(TargetFile) = False Then
            LogMissinfFiles(Task, "target", TargetFile)
            Exit Sub
        End If

        Status = FileCompare(SourceFile, TargetFile)
        Select Case Status

            Case 0
                'normal end of file
            Case 5, 32 '5 -> Admin Access /1 -> System Access/32 -> File in use
                LogLockFile(Task, Status, SourceFile)

            ' Status 38 is logged with the file size and counted in TotalFilesToSmallToProcess,
            ' not in the failure counter.
            Case 38
                LogEndOfFile("Dupliaction ->" & "(" & Status & ")", SourceFile)
                TotalFilesToSmallToProcess += 1

            ' A failure lands in four places: the DuplicationErrors log, Task.MisMatch, the
            ' failure counter and the task's list box.
            Case Else
                LogResult("Volume Compare(Faild) -> " & "(" & Status & ")", SourceFile, 0)
                LogCompareErrors(Task, SourceFile)
                TotalFilesFailedToCompare += 1
                Task.ListBox.Items.Add("Failed Compare -> " & "(" & Status & ")" & " File Name: " & SourceFile)
        End Select
    End Sub

#End Region

#Region "Error Logs"

    Public Sub FileDuplication_Progress(ByVal percent As Byte)
    End Sub

    ''' <summary>
    ''' Opens, appends and closes DuplicationErrors on each call. ErrorType 0 leaves out the " Error
    ''' -&gt; " suffix, and the only call in this file passes 0. Any I/O error is silently ignored.
    ''' </summary>
    Private Sub LogResult(ByVal Fun As String, ByVal SourceFile As String, Optional ByVal ErrorType As Integer = 0)
        Try
            Dim logFile As StreamWriter = File.AppendText(DuplicationErrors)
            If ErrorType <> 0 Then
                logFile.Write(Fun & SourceFile & " Error -> " & ErrorType & vbCrLf)
            Else
                logFile.Write(Fun & SourceFile & vbCrLf)
            End If
            logFile.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LogHiddenFile(ByVal SourceFile As String)
        Try
            Dim logFile As StreamWriter = File.AppendText(HiddenFilesLog)
            logFile.Write(SourceFile & vbCrLf)
            logFile.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keys are lowercase "source" and "target". With any other value LogFile stays Nothing, and
    ''' the resulting exception is swallowed, so nothing is written.
    ''' </summary>
    Private Sub LogMissinfFiles(ByRef Task As CompareTask, path As String, FilePath As String)
        Dim LogFile As StreamWriter = Nothing
        Try
            Select Case path
                Case "source"
                    LogFile = File.AppendText(Task.SourceMissingFiles)
                Case "target"
                    LogFile = File.AppendText(Task.TargetMissingFiles)
            End Select
            LogFile.Write(FilePath & vbCrLf)
            LogFile.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LogCompareErrors(ByRef Task As CompareTask, ByVal FilePath As String)
        Try
            Dim logFile As StreamWriter = File.AppendText(Task.MisMatch)
            logFile.Write(FilePath & vbCrLf)
            logFile.Close()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub LogUnableToCopyFile(ByVal FilePath As String)
        Try
            Dim logFile As StreamWriter = File.AppendText(FailedCopy)
            logFile.Write(FilePath & vbCrLf)
            logFile.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' AppendText sits outside the Try, so a failure to open the lock log is not caught here and
    ''' goes up through StartFileCompare.
    ''' </summary>
    Private Sub LogLockFile(ByRef Task As CompareTask, status As Integer, SourceFile As String)
        Dim LogFile As StreamWriter = Nothing
        LogFile = File.AppendText(Task.LockFiles)
        Try
            LogFile.Write(SourceFile & " status:" & status & vbNewLine)
            LogFile.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' FileInfo does not touch the disk when built. Length is read inside the Try, so a file that
    ''' has vanished only skips the log entry.
    ''' </summary>
    Private Sub LogEndOfFile(Fun As String, ByVal SourceFile As String)
        Dim fi As New System.IO.FileInfo(SourceFile)
        Try
            Dim LogFile As StreamWriter = File.AppendText(ReachEndOfFileList)
            Dim FileSize As String
            If fi.Length < 1000 Then
                FileSize = CStr(fi.Length) & "B"
            Else
                ' The size is divided by 1000 as a floating value, for example 2500 bytes gives
                ' "2.5KB" and 999 bytes gives "999B".
                FileSize = CStr((fi.Length / 1000)) & "KB"
            End If
            LogFile.Write(Fun & SourceFile & "   File Size - " & FileSize & vbCrLf)
            LogFile.Close()
        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' This handler and the four below each open one form-level log path in Notepad; if Notepad
    ''' cannot be started, the error is ignored.
    ''' </summary>
    Private Sub FilesFailedToCompareToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            Process.Start("NotePad", CompareErrors)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LockedFilesToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            Process.Start("NotePad", Comapre_Lock_Files)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub HiddenFilesToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            Process.Start("NotePad", Hidden_Files)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub SouceVolumeToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            Process.Start("NotePad", SourceMissingFiles)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TargetVolumeToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            Process.Start("NotePad", TargetMissingFiles)
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Compare File"

    ''' <summary>
    ''' The toolbar is disabled before the dialog opens and stays disabled if the user cancels.
    ''' After a load, the view jumps to the first unequal position.
    ''' </summary>
    Private Sub CBFile1_Click(sender As Object, e As EventArgs)
        File_1_ToolStrip.Enabled = False
        ' FileName is not cleared here, unlike CBFile2_Click, so the dialog opens on the last
        ' chosen file.
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        LoadFirstFile(OpenFileDialog1.FileName)
        CBFile1.ForeColor = Color.Black
        File_ButtonGoToFirst_NotEqual_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The sender string, not an event sender, picks which controls are bound: "Compare" fills the
    ''' compare pane and "Duplicate" fills the duplicate panel. Every ViewInfo1 setting must be in
    ''' place before AssignBookMarks, UpdateFileInfo and ViewFileData read it.
    ''' </summary>
    Private Sub LoadFirstFile(ByVal FiletoLoad As String, Optional ByVal sender As String = "Compare")
        CBFile1.ForeColor = Color.Black

        If sender = "Compare" Then

            CBFile1.Text = FiletoLoad
            ViewInfo1.ListBox = LBDriveInfo_1
            ViewInfo1.BookMarkListBox = LBFile1BookMarks
            LBFile1BookMarks.Tag = ViewInfo1
        ElseIf sender = "Duplicate" Then
            CBFileToDuplicate.Text = FiletoLoad
            ViewInfo1.ListBox = LBFileInfo_3
        End If

        ViewInfo1.ugr = ugrFile1
        ViewInfo1.UDSHexData = UDSHexData_1
        ViewInfo1.ugrname = ugrFile1.Name
        ' DataSizeToView and DataSize both start at the menu's page size; ViewFileData may later
        ' shrink DataSizeToView near the end of the file.
        ViewInfo1.DataSizeToView = DataSizeToViewStripMenuItem.Tag
        ViewInfo1.DataType = ViewDataTypes.HDS_FILE
        ViewInfo1.MaxColumns = MaxColumns
        ViewInfo1.DataSize = DataSizeToViewStripMenuItem.Tag
        ViewInfo1.GridSize = 0
        ViewInfo1.OffsetDisplayMode = DisplayType.Hex
        ' The first pane reads into DiskDataBuffer_A and the second into DiskDataBuffer_B, so the
        ' two views keep separate bytes.
        ViewInfo1.buffer = DiskDataBuffer_A
        ViewInfo1.OffsetSize = 90       'value need to be set in order to calculate the Ascii offset
        ViewInfo1.AsciiDatatSize = 70   'Total number of columns in the table in order to set the Ascii column offset
        ' Bookmarks from a file loaded earlier are cleared before AssignBookMarks fills the list
        ' for this one.
        ViewInfo1.BookMarks.Clear()
        ugrFile1.Enabled = True
        ugrFile1.Visible = True
        File_1_ToolStrip.Enabled = True
        ViewInfo1.SymbolicName = FiletoLoad

        'Before showing the data
        AssignBookMarks(ViewInfo1)
        UpdateFileInfo(ViewInfo1)
        ViewFileData(ViewInfo1)
        PanelSourceFile.Visible = True

        ' A compare runs only when both boxes hold distinct existing paths and neither still shows
        ' the "Click Here to Load" prompt.
        If sender <> "Compare" Then Exit Sub
        If CBFile1.Text <> "" Then
            If CBFile2.Text = "" Then Exit Sub
            If CBFile1.Text.Contains("Click Here to Load") Then Exit Sub
            If CBFile2.Text.Contains("Click Here to Load") Then Exit Sub
            If File.Exists(CBFile1.Text) Then
                If File.Exists(CBFile2.Text) = False Then Exit Sub
                If CBFile1.Text = CBFile2.Text Then Exit Sub
                GlobalToolStrip.Enabled = True
                ' One results object is shared by both panes and RecentCompare.Tag, so differences
                ' found by the compare calls can be reached from any of the three.
                Dim mCompare As New ComapreResults
                mCompare.Comparelog = New List(Of Difference)
                ViewInfo1.Compare = mCompare
                ViewInfo2.Compare = mCompare
                RecentCompare.Tag = mCompare
                CompareFiles(ViewInfo1, ViewInfo2)
                CompareBuffers(ViewInfo1, ViewInfo2)

            End If
        End If
    End Sub

    Private Sub CBFile2_Click(sender As Object, e As EventArgs)
        File_2_ToolStrip.Enabled = False
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        LoadSecondFile(OpenFileDialog1.FileName)
        CBFile2.ForeColor = Color.Black
        File_ButtonGoToFirst_NotEqual_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Mirrors LoadFirstFile for the second pane. In "Duplicate" mode it neither sets CBFile2's
    ''' text nor binds a bookmark list.
    ''' </summary>
    Private Sub LoadSecondFile(ByVal FiletoLoad As String, Optional ByVal sender As String = "Compare")

        If sender = "Compare" Then
            CBFile2.Text = FiletoLoad
            ViewInfo2.ListBox = LBDriveInfo_2
            ViewInfo2.BookMarkListBox = LBFile2BookMarks
            LBFile2BookMarks.Tag = ViewInfo2
        ElseIf sender = "Duplicate" Then
            ViewInfo2.ListBox = LBFileInfo_4
        End If

        CBFile2.ForeColor = Color.Black
        ViewInfo2.ugr = ugrFile2
        ViewInfo2.UDSHexData = UDSHexData_2
        ViewInfo2.ugrname = ugrFile2.Name
        ViewInfo2.DataSizeToView = DataSizeToViewStripMenuItem.Tag
        ViewInfo2.DataType = ViewDataTypes.HDS_FILE
        ViewInfo2.DataSize = DataSizeToViewStripMenuItem.Tag
        ViewInfo2.MaxColumns = MaxColumns
        ViewInfo2.GridSize = 0
        ViewInfo2.OffsetDisplayMode = DisplayType.Hex
        ViewInfo2.buffer = DiskDataBuffer_B
        ViewInfo2.OffsetSize = 90       'value need to be set in order to calculate the ascii offset
        ViewInfo2.AsciiDatatSize = 70  'Total number of columns in the table in order to set the ascii column offset
        ViewInfo2.BookMarks.Clear()
        ugrFile2.Enabled = True
        ugrFile2.Visible = True
        File_2_ToolStrip.Enabled = True
        ViewInfo2.SymbolicName = FiletoLoad
        AssignBookMarks(ViewInfo2)
        UpdateFileInfo(ViewInfo2)
        ViewFileData(ViewInfo2)
        PanelTargetFile.Visible = True
        If sender <> "Compare" Then Exit Sub
        If CBFile1.Text <> "" Then
            If CBFile2.Text = "" Then Exit Sub
            If CBFile1.Text.Contains("Click Here to Load") Then Exit Sub
            If CBFile2.Text.Contains("Click Here to Load") Then Exit Sub
            If File.Exists(CBFile1.Text) Then
                If File.Exists(CBFile2.Text) = False Then Exit Sub
                If CBFile1.Text = CBFile2.Text Then Exit Sub
                GlobalToolStrip.Enabled = True
                Dim mCompare As New ComapreResults
                mCompare.Comparelog = New List(Of Difference)
                ViewInfo1.Compare = mCompare
                ViewInfo2.Compare = mCompare
                RecentCompare.Tag = mCompare
                CompareFiles(ViewInfo1, ViewInfo2)
                CompareBuffers(ViewInfo1, ViewInfo2)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the view window inside the data before drawing; for a file source, a path that no
    ''' longer exists skips drawing.
    ''' </summary>
    Private Sub ViewFileData(ByRef ViewInfo As VolumeInformation)

        Select Case ViewInfo.DataType
            Case ViewDataTypes.HDS_FILE
                If File.Exists(ViewInfo.SymbolicName) = False Then Exit Sub
        End Select

        View_ToolStripMenuItem.Enabled = True
        ' With MaxCapacity 1000, DataSize 512 and Offset 900, the tail 100 bytes are shown. An
        ' Offset above 1000 draws nothing.
        If ViewInfo.Offset + ViewInfo.DataSize > ViewInfo.MaxCapacity Then
            If ViewInfo.Offset > ViewInfo.MaxCapacity Then Exit Sub
            If ViewInfo.Offset < ViewInfo.MaxCapacity Then
                ViewInfo.DataSizeToView = ViewInfo.MaxCapacity - ViewInfo.Offset
            ElseIf ViewInfo.Offset >= ViewInfo.DataSize Then
                ViewInfo.Offset = ViewInfo.Offset - ViewInfo.DataSize
                ViewInfo.DataSizeToView = ViewInfo.DataSize
            Else
                ViewInfo.Offset = 0
                ViewInfo.DataSizeToView = ViewInfo.MaxCapacity
            End If
        Else
            ViewInfo.DataSizeToView = ViewInfo.DataSize
        End If

        ViewDeviceData(ViewInfo, Nothing)
    End Sub

    ''' <summary>
    ''' Any nonzero status counts as a failure; 0 means the files matched.
    ''' </summary>
    Private Sub UBCompareFiles_Click(sender As Object, e As EventArgs)
        Dim status As Integer = FileCompare(CBFile1.Text, CBFile2.Text)
        If status Then
            MsgBox("Comparing File Failed with Status -> " & status)
        Else
            MsgBox("Files Compareed OK")
        End If
    End Sub

    ''' <summary>
    ''' Fills the pane's data source with one row per 16 bytes: an offset label, hex cells grouped
    ''' by GridSize, and that row's printable text.
    ''' </summary>
    Public Sub LoadHexEditorData(ByRef Buffer As Byte(), offset As ULong, ByRef ViewInfo As VolumeInformation)
        Dim Datasize As Integer
        Dim ByteIndex As Integer
        Dim RowIndex As Integer
        Dim Value As ULong
        Dim Columns As Integer
        Dim TotalRows As Integer
        Dim UDS As UltraDataSource
        Dim UDR As UltraDataRow
        UDS = ViewInfo.UDSHexData
        Value = ViewInfo.Offset
        ' With DataSizeToView 512 this gives 32 rows. With 24 it gives 2 rows, the last one
        ' partial.
        Datasize = CInt(ViewInfo.DataSizeToView - 1)
        Columns = 16
        ' GridSize 0 to 3 gives 16 byte cells, 8 word cells, 4 dword cells or 2 qword cells per
        ' row.
        ViewInfo.Columns = Columns >> ViewInfo.GridSize
        ' Ceiling division by 16, so a last partial row is still added.
        TotalRows = (Datasize + Columns) \ Columns
        ViewInfo.AsciiData = ""
        UDS.Rows.Clear()
        For RowIndex = 0 To TotalRows - 1
            UDR = UDS.Rows.Add()
            ' The label starts at ViewInfo.Offset, but the buffer is read from index 0, so
            ' Buffer(0) is the byte shown at ViewInfo.Offset.
            Value = CULng(ViewInfo.Offset + (RowIndex * 16))
            Select Case ViewInfo.OffsetDisplayMode
                Case DisplayType.Decimal
                    UDR("Offset") = Format(Value, "000000000#")
                Case DisplayType.Hex
                    ' For example, Offset 512 on row 1 gives the label "0x0000000210".
                    UDR("Offset") = String.Format("0x{0}", Format(Value, "X10"))
            End Select

            ' Reset on each row, so the text column holds only that row's characters.
            ViewInfo.AsciiData = ""

            ByteIndex = 0
            For iColumns = 0 To ViewInfo.Columns - 1 ' For columns  0 - 3
                ' The offset parameter is overwritten here with the row's start in the buffer, so
                ' the value passed in is never read.
                offset = CULng(RowIndex * Columns)
                ' Stops before a cell that would run past the data. With DataSizeToView 24 and
                ' GridSize 2, row 1 starts at 16 and shows cells 0 and 1 (16+4, 16+8); cell 2
                ' would need 28.
                If offset + ((iColumns + 1) << ViewInfo.GridSize) > ViewInfo.DataSizeToView Then Exit For
                Select Case ViewInfo.GridSize
                    Case 0
                        ByteIndex = Buffer(offset + iColumns)
                        UDR(CStr(iColumns)) = GetHexNumber(ByteIndex)
                        ViewInfo.AsciiData &= Valid_Char(ByteIndex)
                    Case 1
                        'This is to be used for words (16 bits value)
                        ViewInfo.AsciiData &= Valid_Char(Buffer(offset + (iColumns * 2))) + Valid_Char(Buffer(offset + (iColumns * 2) + 1))
                        ' Little-endian word: bytes 0x34 then 0x12 give 0x1234.
                        ByteIndex = Buffer(offset + (iColumns * 2) + 1) * 256 + Buffer(offset + (iColumns * 2))
                        Dim s = Format(ByteIndex, "X4")
                        ' Cells use byte-position column keys, so words go to columns "0", "2",
                        ' "4" and so on.
                        UDR(CStr(iColumns * 2)) = s
                    Case 2
                        For I = 0 To 3       '0,1,2,3
                            ViewInfo.AsciiData &= Valid_Char(Buffer(offset + (iColumns * 4) + I))
                        Next
                        Dim value1 As UInt32 = ConvertToLong(Buffer(offset + (iColumns * 4)), Buffer(offset + (iColumns * 4) + 1), Buffer(offset + (iColumns * 4) + 2), Buffer(offset + (iColumns * 4) + 3))
                        Dim s = Format(value1, "X8")
                        UDR(CStr(iColumns * 4)) = s
                    Case 3
                        For I = 0 To 7                                                      '0,1,2,3,4,5,6,7
                            ViewInfo.AsciiData &= Valid_Char(Buffer(offset + (iColumns * 8) + I))
                        Next
                        ' The later four bytes form the high 32 bits and the first four the low 32
                        ' bits, so the qword reads as one little-endian value.
                        Dim value1 As UInt32 = ConvertToLong(Buffer(offset + (iColumns * 8) + 4), _
                                                             Buffer(offset + (iColumns * 8) + (5)), _
                                                             Buffer(offset + (iColumns * 8) + (6)), _
                                                             Buffer(offset + (iColumns * 8) + (7)))

                        Dim lvalue As ULong = CULng(value1)
                        lvalue <<= 32

                        value1 = ConvertToLong(Buffer(offset + (iColumns * 8)), _
                                                         Buffer(offset + (iColumns * 8) + 1), _
                                                         Buffer(offset + (iColumns * 8) + (2)), _
                                                         Buffer(offset + (iColumns * 8) + (3)))
                        lvalue += value1
                        Dim s = Format(lvalue, "X16")
                        UDR(CStr(iColumns * 8)) = s
                End Select
            Next
            UDR("AsciiData") = ViewInfo.AsciiData
        Next
        ' Runs once after all rows are filled.
        DisplayLineSeparator(ViewInfo)
    End Sub


#End Region

#End Region

End Class
