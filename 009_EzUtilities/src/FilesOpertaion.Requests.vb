' Sets up the compare and duplicate screens of the form and runs a file-by-file comparison of two
' volumes, writing what it finds to log files. PerformCompareData and PerformDuplicationData take
' a request string. They bring the right group boxes to the front, fill the drive or disk combo
' boxes, and swap event handlers so that selecting an item runs the handler for that mode. For a
' volume compare, UBStart_Click builds a CompareTask and passes it to CompareVolumes, which
' creates the log files and calls ComapreAllFiles. That method walks the source volume recursively
' and compares each file against the target volume. CBFilesType.Tag holds the finished task, so
' the log viewer can later open the files it recorded.
Imports System.IO
Imports SOLROTIA.DataType.DataTypes
Imports SOLROTIA.DataType

Partial Public Class FilesOpertaion
    Inherits System.Windows.Forms.Form

#Region "Compare & Duplication Requests"

    Private Sub PerformCompareData(ByVal Request As String)
        ' Records the active request on the View menu item's Tag before the layout is switched, so
        ' the current mode can be read from that Tag afterwards.
        View_ToolStripMenuItem.Tag = Request
        Select Case Request

            '-----------------
            Case "Volume Compare(Files)"

                ' Start stays disabled at first; the volume combos' SelectedValueChanged handlers
                ' turn it on once source and backup hold different drives.
                OpenFirst.Visible = False
                RecentCompare.Visible = False
                UBStart.Enabled = False
                GlobalToolStrip.Enabled = False
                CBSourceVolume.Enabled = True
                CBBackupVolume.Enabled = True


                PanelViewReports.BringToFront()
                GBFilesCompare.Text = "Volumes Compare (File by File)"
                ' Both combos are cleared first, so calling this again does not list the same
                ' drive twice; only fixed drives are offered.
                CBSourceVolume.Items.Clear()
                CBBackupVolume.Items.Clear()
                Dim Drive As DriveInfo
                For Each Drive In DriveInfo.GetDrives()
                    If Drive.DriveType = DriveType.Fixed Then
                        CBSourceVolume.Items.Add(Drive.Name)
                        CBBackupVolume.Items.Add(Drive.Name)
                    End If
                Next

                UBStart.Text = "Start"

                ' Setting SelectedIndex raises SelectedValueChanged, which fills the volume
                ' information lists. With drives C:\ and D:\, source becomes C:\ and backup D:\,
                ' so Start is enabled. With a single drive both get index 0, the texts match, and
                ' Start stays off.
                If CBSourceVolume.Items.Count > 0 Then
                    CBSourceVolume.SelectedIndex = 0
                    If CBBackupVolume.Items.Count > 1 Then
                        CBBackupVolume.SelectedIndex = 1
                    Else
                        CBBackupVolume.SelectedIndex = 0
                    End If
                End If

                CBFilesType.SelectedIndex = 0
                GBFileDuplicator.BringToFront()



                '---------------------
            Case "Volume Compare(raw data)"

                ' Each BringToFront puts that box on top of the others, so the box brought forward
                ' last ends up topmost.
                GBFilesCompare.BringToFront()
                GBFile1Compare.BringToFront()
                GBFile2Compare.BringToFront()
                GBFilesCompare.Text = "Volumes Compare (Byte by Byte)"
                GBFile1Compare.Text = "Volume-1 General Information"
                GBFile2Compare.Text = "Volume-2 General Information"
                RecentCompare.Text = "Recent Volumes..."
                ListRecentFiles("Compared Volumes")

                ' The next and previous mismatch arrows start disabled because no comparison has
                ' run yet.
                File_ButtonGoToFirst_NotEqual.Enabled = False
                File_ButtonGoToPrevious_NotEqual.Enabled = False
                File_ButtonGoToNext_NotEqual.Enabled = False
                File_ButtonGoToLast_NotEqual.Enabled = False

                For Each Drive As DriveInfo In DriveInfo.GetDrives()
                    If Drive.DriveType = DriveType.Fixed Then
                        CBFile1.Items.Add(Drive.Name)
                        CBFile2.Items.Add(Drive.Name)
                    End If
                Next

                ' Detaches CBFile1_Click and CBFile2_Click so that clicking these combos while
                ' they list drives does not run the file-mode click handling.
                RemoveHandler CBFile1.Click, AddressOf CBFile1_Click
                RemoveHandler CBFile2.Click, AddressOf CBFile2_Click


                ' Items.Count is converted to Boolean, so any nonzero count is True. Both combos
                ' were filled in the same loop, so CBFile2 has an item at index 0 whenever CBFile1
                ' does.
                If CBFile1.Items.Count Then
                    CBFile1.SelectedIndex = 0
                    CBFile2.SelectedIndex = 0
                End If
                CBFilesType.SelectedIndex = 0

                '-------------------------
            Case "Compare Bit Map"
                OpenFirst.Visible = False
                RecentCompare.Visible = False
                GBFilesCompare.BringToFront()
                GBFile1Compare.BringToFront()
                GBFile2Compare.BringToFront()
                GBFilesCompare.Text = "Volumes Compare (Bit Map)"
                GBFile1Compare.Text = "Volume-1 General Information"
                GBFile2Compare.Text = "Volume-2 General Information"


                For Each Drive As DriveInfo In DriveInfo.GetDrives()
                    If Drive.DriveType = DriveType.Fixed Then
                        CBFile1.Items.Add(Drive.Name)
                        CBFile2.Items.Add(Drive.Name)
                    End If
                Next

                ' The file-mode selection handlers are removed before the bitmap ones are added,
                ' so a selection change runs only the bitmap handler and never both.
                RemoveHandler CBFile1.Click, AddressOf CBFile1_Click
                RemoveHandler CBFile2.Click, AddressOf CBFile2_Click

                RemoveHandler CBFile1.SelectedIndexChanged, AddressOf CBFile1_SelectedIndexChanged
                RemoveHandler CBFile2.SelectedIndexChanged, AddressOf CBFile2_SelectedIndexChanged

                AddHandler CBFile1.SelectedIndexChanged, AddressOf CBVolume1BitMap_SelectedIndexChanged
                AddHandler CBFile2.SelectedIndexChanged, AddressOf CBVolume2BitMap_SelectedIndexChanged

                ' These assignments come after AddHandler, so the bitmap handlers run straight
                ' away for the first drive.
                If CBFile1.Items.Count Then
                    CBFile1.SelectedIndex = 0
                    CBFile2.SelectedIndex = 0
                End If
                CBFilesType.SelectedIndex = 0

                '----------------------
            Case "Files Compare"
                OpenFirst.Visible = True
                RecentCompare.Visible = True
                FirstItemToLoad.Text = "First File"
                SecondItemToLoad.Text = "Second File"

                RecentCompare.Text = "Recent Files..."
                GBFilesCompare.Text = "Files Compare"
                OpenFirst.Image = My.Resources.Icon

                ListRecentFiles("Compared Files")

                GBFile1Compare.BringToFront()
                GBFile2Compare.BringToFront()
                GBFilesCompare.BringToFront()
                ' The open dialog only accepts an existing file and path, and its file name is
                ' cleared so the last pick is not offered again.
                OpenFileDialog1.CheckFileExists = True
                OpenFileDialog1.CheckPathExists = True
                OpenFileDialog1.FileName = ""
                OpenFileDialog1.Filter = "All files (*.*)|*.*"

                '-----------------------
            Case "Compare Folders"
                OpenFirst.Visible = True
                RecentCompare.Visible = True
                FirstItemToLoad.Text = "First Folder"
                SecondItemToLoad.Text = "Second Folder"
                RecentCompare.Text = "Recent Folders..."
                GBFilesCompare.Text = "Folders Compare"
                OpenFirst.Image = My.Resources.Folder
                CBReports.SelectedIndex = 0
                ListRecentFiles("Compared Folders")
                GBCompareFolders.BringToFront()
                ' The folder browser's path is cleared so it does not start in the last folder
                ' chosen.
                FolderBrowserDialog1.SelectedPath = ""
                '-----------------------
            Case "Compare Disks"
                grpDisk0.BringToFront()
                grpDisk1.BringToFront()
                GBFilesCompare.BringToFront()
                GBFile1Compare.BringToFront()
                GBFile2Compare.BringToFront()
                GBFilesCompare.Text = "Disk Compare"
                GBFile1Compare.Text = "Disk-1 General Information"
                GBFile2Compare.Text = "Disk-2 General Information"

                ' Shows the "Disk Manager" tab on both file panels and selects it, because this
                ' mode lists physical disks from drivesList rather than volume letters.
                UTControlFile1.Tabs("Disk Manager").Visible = True
                UTControlFile1.SelectedTab.Key = "Disk Manager"
                UTControlFile2.Tabs("Disk Manager").Visible = True
                UTControlFile2.SelectedTab.Key = "Disk Manager"


                Dim disk As DiskDrive
                For Each disk In drivesList
                    CBFile1.Items.Add(disk.ToString)
                    CBFile2.Items.Add(disk.ToString)
                Next


                RemoveHandler CBFile1.Click, AddressOf CBFile1_Click
                RemoveHandler CBFile2.Click, AddressOf CBFile2_Click

                ' Swaps the file-mode selection handlers for the disk handlers before any index is
                ' set, so the disk handlers fill in the details for each disk that gets selected.
                RemoveHandler CBFile1.SelectedIndexChanged, AddressOf CBFile1_SelectedIndexChanged
                RemoveHandler CBFile2.SelectedIndexChanged, AddressOf CBFile2_SelectedIndexChanged

                AddHandler CBFile1.SelectedIndexChanged, AddressOf CBDisk1_SelectedIndexChanged
                AddHandler CBFile2.SelectedIndexChanged, AddressOf CBDisk2_SelectedIndexChanged

                If CBFile1.Items.Count Then
                    CBFile1.SelectedIndex = 0
                    CBFile2.SelectedIndex = 0
                End If

                ' CBFile2 is first set to index 0 and then moved to the second disk when one
                ' exists, so its disk handler can run twice. With one disk, both combos point at
                ' the same disk.
                If CBFile2.Items.Count > 1 Then
                    CBFile2.SelectedIndex = 1
                End If


                CBFilesType.SelectedIndex = 0
        End Select

    End Sub

    Private Sub PerformDuplicationData(ByVal Request As String)

        Select Case Request

            'Duplicate File Uses All Controls And GB files compare...
            Case "Duplicate File"
                ' A duplication needs only a source, so the second-item menu and the View menu are
                ' hidden.
                SecondItemToLoad.Visible = False
                View_ToolStripMenuItem.Visible = False
                ListRecentFiles("Duplicate Files")
                FirstItemToLoad.Text = "Source File"
                GBDuplicateFile.BringToFront()
                GBDuplicatedFile.BringToFront()
                GBFilesCompare.BringToFront()
                RecentCompare.Text = "Recent Duplication"
                GBFilesCompare.Text = "Files Duplication"


                '*********************************************
                ' Volume_DuplicateFiles
                '********************************************
            Case "Duplicate Volumes (file by file)"
                GBFileDuplicator.BringToFront()
                ' The progress panel stays hidden and disabled until a duplication is actually
                ' running.
                PanelVolumeDuplicationProgress.Visible = False
                PanelVolumeDuplicationProgress.BringToFront()
                UBStart.BringToFront()
                GBReports.Text = "Progress..."
                LabelCurrentFunction.Text = "Duplicating File:"
                PanelVolumeDuplicationProgress.Enabled = False

                File_ButtonGoToFirst_NotEqual.Enabled = False
                File_ButtonGoToPrevious_NotEqual.Enabled = False
                File_ButtonGoToNext_NotEqual.Enabled = False
                File_ButtonGoToLast_NotEqual.Enabled = False

                ' Rewires the Start button so that clicking it runs the file-by-file volume
                ' duplication handler instead of the volume compare.
                RemoveHandler UBStart.Click, AddressOf UBStart_Click
                AddHandler UBStart.Click, AddressOf UBStartVolume_DuplicateFileByFileHandler

                For Each Drive As DriveInfo In DriveInfo.GetDrives()
                    If Drive.DriveType = DriveType.Fixed Then
                        CBSourceVolume.Items.Add(Drive.Name)
                        CBBackupVolume.Items.Add(Drive.Name)
                    End If
                Next

                ' Preselects the first fixed drive as the source and, when there are at least two,
                ' the second as the backup. With only one drive the backup stays unselected.
                If CBSourceVolume.Items.Count Then
                    CBSourceVolume.SelectedIndex = 0
                End If

                If CBBackupVolume.Items.Count > 1 Then
                    CBBackupVolume.SelectedIndex = 1
                End If

            Case "Duplicate Volumes (byte by byte)"

            Case "Duplicate Disks(File by File)"
                ' The Tag tells the shared disk-duplication screen which method was requested;
                ' both disk cases then run the same setup.
                UBDiskImage.Tag = "File By File"
                DuplicateDiskRequest()

            Case "Duplicate Disks(Image)"
                UBDiskImage.Tag = "Image"
                DuplicateDiskRequest()

        End Select
    End Sub

    Private Sub DuplicateDiskRequest()
        FileToolStripMenuItem.Visible = False
        ImageProgressBar.Value = 0
        lblImageStatus.Text = ""
        ' The navigation arrows are turned off and the progress bar and status text are reset
        ' before the disk lists are filled.
        EnableDisableNextArrows(False)
        GBDiskDuplication.BringToFront()

        Dim disk As DiskDrive
        For Each disk In drivesList
            CBDisk1.Items.Add(disk.ToString)
        Next

        ' The target list leaves out any disk flagged as the system disk, so that disk can be
        ' picked as a source but never as a target.
        For Each disk In drivesList
            If disk.IsSystemDisk = False Then
                CBDisk2.Items.Add(disk.ToString())
            End If
        Next

        ' The handlers are attached before the first index is set, so selecting index 0 runs them
        ' at once for the first source and target disks.
        AddHandler CBDisk1.SelectedIndexChanged, AddressOf CBImageDisk1_SelectedIndexChanged
        AddHandler CBDisk2.SelectedIndexChanged, AddressOf CBImageDisk2_SelectedIndexChanged

        If CBDisk1.Items.Count Then
            CBDisk1.SelectedIndex = 0
        End If

        If CBDisk2.Items.Count Then
            CBDisk2.SelectedIndex = 0
        End If

    End Sub


    Private Sub VolumesComapre()
    End Sub


#End Region

#Region "Friend Subs"

    Private Sub CBSourceVolume_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBSourceVolume.SelectedValueChanged
        ' This is a case-sensitive text comparison: Start is enabled only when the source and
        ' backup volume texts differ.
        If (CBSourceVolume.Text = CBBackupVolume.Text) Then
            UBStart.Enabled = False
        Else
            UBStart.Enabled = True
        End If

        ' Finds the disk whose Volumes list contains the selected volume, ignoring case, and keeps
        ' that disk in the info list's Tag so FillVolumeInformation can read it. The found flag
        ' lets the outer loop stop too once the inner loop has matched.
        Dim found As Boolean = False
        For Each disk As DiskDrive In drivesList
            For Each vol As String In disk.Volumes
                If vol.ToLower = CBSourceVolume.Text.ToLower Then
                    LBVolume_1_Info.Tag = disk
                    found = True
                    Exit For
                End If
            Next
            If found Then Exit For
        Next
        GBVolume1.Text = String.Format("Volume ({0}) Information", CBSourceVolume.Text)
        FillVolumeInformation(LBVolume_1_Info, CBSourceVolume.Text)
    End Sub

    Private Sub CBBackupVolume_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBBackupVolume.SelectedValueChanged
        ' Mirrors the source-volume handler: Start is disabled while both combos show the same
        ' volume.
        If (CBSourceVolume.Text = CBBackupVolume.Text) Then
            UBStart.Enabled = False
        Else
            UBStart.Enabled = True
        End If

        ' The matched disk goes into LBVolume_2_Info.Tag; the flag ends the disk loop once a
        ' volume matches.
        Dim found As Boolean = False
        For Each disk As DiskDrive In drivesList
            For Each vol As String In disk.Volumes
                If vol.ToLower = CBBackupVolume.Text.ToLower Then
                    LBVolume_2_Info.Tag = disk
                    found = True
                    Exit For
                End If
            Next
            If found Then Exit For
        Next

        GBVolume2.Text = String.Format("Volume ({0}) Information", CBBackupVolume.Text)
        FillVolumeInformation(LBVolume_2_Info, CBBackupVolume.Text)
    End Sub

    Private Sub FillVolumeInformation(ByVal control As ListBox, ByVal Volume As String)
        Dim disk As DiskDrive, indx As Integer = 0, vol As String
        ' Reads the disk stored in the list's Tag by the selection handler. Nothing is shown when
        ' no disk has been attached yet.
        disk = CType(control.Tag, DiskDrive)
        If disk Is Nothing Then Exit Sub

        ' indx becomes the position of the volume in disk.Volumes, and the same position indexes
        ' each DeviceLayOut array. For example, if Volumes is {"C:\", "D:\"} and Volume is "D:\",
        ' indx ends at 1. This match is case-sensitive, unlike the lookup in the selection
        ' handlers.
        For Each vol In disk.Volumes
            If vol = Volume Then
                Exit For
            End If
            indx += 1
        Next
        control.Items.Clear()
        ' The list is rebuilt from scratch with one tab-separated label and value line per
        ' property. Bytes per sector comes from the disk itself, and every other value comes from
        ' the volume's entry in the layout.
        control.Items.Add(String.Format("Serial Number:{0}{1}", vbTab, disk.DeviceLayOut.SerialNumber(indx)))
        control.Items.Add(String.Format("Start LBA:{0}{1}", vbTab, disk.DeviceLayOut.StartLBA(indx)))
        control.Items.Add(String.Format("Name:{0}{0}{1}", vbTab, disk.DeviceLayOut.VolumeName(indx)))
        control.Items.Add(String.Format("Byte Per Sector:{0}{1}", vbTab, disk.BytesPerSector))
        control.Items.Add(String.Format("Sector Per Cluster:{0}{1}", vbTab, disk.DeviceLayOut.SectorsPerCluster(indx)))
        control.Items.Add(String.Format("FAT Type:{0}{1}", vbTab, disk.DeviceLayOut.SystemID(indx)))
        control.Items.Add(String.Format("Size:{0}{0}{1}", vbTab, disk.DeviceLayOut.Size(indx)))
        control.Items.Add(String.Format("Used Bytes:{0}{1}", vbTab, disk.DeviceLayOut.TotalUsedSpace(indx)))
        control.Items.Add(String.Format("Free Bytes:{0}{1}", vbTab, disk.DeviceLayOut.TotalFreeSpace(indx)))
    End Sub

    Private Sub CBFilesType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBFilesType.SelectedIndexChanged
        ' Reads the CompareTask that CompareVolumes stored in CBFilesType.Tag and picks the log
        ' file that matches the selected report type. A type not listed leaves fileName empty.
        Dim SR As StreamReader = Nothing, fileName As String, Task As CompareTask = CType(CBFilesType.Tag, CompareTask)
        fileName = ""
        Select Case CBFilesType.Text
            Case "Files Failed To Compare"
                fileName = Task.MisMatch
            Case "Locked Files"
                fileName = Task.LockFiles
            Case "HiddeFile"
                fileName = Task.HiddenFiles
            Case "Missing Files In the Source Volume"
                fileName = Task.SourceMissingFiles
            Case "Missing Files In the Target Volume"
                fileName = Task.TargetMissingFiles

        End Select

        ' The count is reset to zero before reading and updated after each line, so the box keeps
        ' showing how many lines have loaded so far.
        ListBoxLogs.Items.Clear()
        TBCountOfFiles.Text = ListBoxLogs.Items.Count
        ' A missing or unreadable log leaves the list empty, because the exception is swallowed.
        ' Finally closes the reader only if it was opened.
        Try
            SR = File.OpenText(fileName)
            While SR.Peek <> -1
                ListBoxLogs.Items.Add(SR.ReadLine)
                TBCountOfFiles.Text = ListBoxLogs.Items.Count
            End While

        Catch ex As Exception

        Finally
            If SR IsNot Nothing Then SR.Close()
        End Try
    End Sub

    Private Sub UBStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Task As CompareTask
        ' Only the "Start" caption starts a run. The compare runs on the UI thread, and the report
        ' selector is disabled until it returns so the logs cannot be switched in mid-run.
        Select Case UBStart.Text
            Case "Start"
                Task = New CompareTask
                Task.Folder1 = CBSourceVolume.Text
                Task.Folder2 = CBBackupVolume.Text
                CBFilesType.Enabled = False
                CompareVolumes(Task)
                CBFilesType.Enabled = True
        End Select


    End Sub
#End Region

#Region "Files View"

#Region "Compare Volume's Files"

    Private Sub CompareVolumes(ByRef Task As CompareTask)

        Dim Vol1 As String, Vol2 As String, sw As StreamWriter, fileName As String
        Vol1 = Task.Folder1
        Vol2 = Task.Folder2


        ' Turns the current time into a text usable as a folder name by replacing "/" with "-" and
        ' ":" with a space; each run gets its own log folder.
        Dim date_ As String = Now.ToString.Replace("/", "-")
        date_ = date_.Replace(":", " ")
        CBSourceVolume.Enabled = False
        CBBackupVolume.Enabled = False
        UBStart.Enabled = False


        ' The per-run counters are reset before any file is compared.
        TotalLockedFiles = 0
        TotalFilesToSmallToProcess = 0
        TotalFilesFailedToCompare = 0



        CBSourceVolume.Enabled = False
        CBBackupVolume.Enabled = False
        MenuStrip1.Enabled = False

        ' Hands the activity box, status label and log list to the task, so the walk can report
        ' progress to the form without touching these controls directly.
        Task.TBActivty = TBActiviy
        Task.TBActivty.Text = ""

        Task.label = LabelCurrentFunction

        Task.ListBox = ListBoxLogs
        Task.ListBox.Items.Clear()

        ' A run starts only when both volume texts are non-empty. The controls are turned back on
        ' after this block either way.
        If Vol1 <> "" AndAlso Vol2 <> "" Then

            ' Creates the mismatch log, writing a header line with the two volumes and the start
            ' time, and keeps its path in the task for the report viewer.
            fileName = String.Format("{0}\logs\compare\Volumes\{1}\CompareErrors.txt", AppPath, date_)
            Directory.CreateDirectory(Path.GetDirectoryName(fileName))
            sw = File.CreateText(fileName)
            Task.MisMatch = fileName
            sw.WriteLine(String.Format("Compare Volumes: {0} and {1} Startint time: {2}", Task.Folder1, Task.Folder2, date_))
            sw.Close()


            fileName = String.Format("{0}\logs\compare\Volumes\{1}\Lock_Files.txt", AppPath, date_)
            Directory.CreateDirectory(Path.GetDirectoryName(fileName))
            sw = File.CreateText(fileName)
            Task.LockFiles = fileName
            sw.WriteLine(String.Format("Compare Volumes: {0} and {1} (Lock Files/folders Report) Startint time: {2}", Task.Folder1, Task.Folder2, date_))
            sw.Close()

            ' The missing-file logs are named after the first character of each folder. For a
            ' source of "C:\" the file is MissinginVolume_C.txt. These logs and the hidden-file
            ' log start empty, with no header.
            fileName = String.Format("{0}\logs\compare\Volumes\{1}\MissinginVolume_{2}.txt", AppPath, date_, Task.Folder1.Substring(0, 1))
            Directory.CreateDirectory(Path.GetDirectoryName(fileName))
            sw = File.CreateText(fileName)
            sw.Close()
            Task.SourceMissingFiles = fileName



            fileName = String.Format("{0}\logs\compare\Volumes\{1}\MissingFilesInVolume_{2}.txt", AppPath, date_, Task.Folder2.Substring(0, 1))
            Directory.CreateDirectory(Path.GetDirectoryName(fileName))
            sw = File.CreateText(fileName)
            sw.Close()
            Task.TargetMissingFiles = fileName

            fileName = String.Format("{0}\logs\compare\Volumes\{1}\HiddenFiles.txt", AppPath, date_)

            Directory.CreateDirectory(Path.GetDirectoryName(fileName))
            sw = File.CreateText(fileName)
            sw.Close()
            Task.HiddenFiles = fileName

            ' The task is stored before the walk starts, so the report selector can open its log
            ' files after the run.
            CBFilesType.Tag = Task
            ComapreAllFiles(Task)
            MsgBox("Volumes Compare Completed", MsgBoxStyle.OkOnly)

        End If
        UBStart.Enabled = True
        CBSourceVolume.Enabled = True
        CBBackupVolume.Enabled = True
        MenuStrip1.Enabled = True


    End Sub
#End Region


    Sub ComapreAllFiles(ByRef Task As CompareTask)

        Dim wow As Long
        Dim dirltd As String = Task.Folder1
        ' The first three characters give the target's root, such as "D:\", which is passed as the
        ' volume to compare each source file against.
        Dim vol As String = Task.Folder2.Substring(0, 3)


        ' In a 32-bit process on 64-bit Windows, file-system redirection is turned off for the
        ' walk so system folders are read from their real locations. The previous state is kept in
        ' wow and restored at the end.
        If IsWow64 Then
            WriteToLog(Now & "System State ->  Wow64DisableWow64FsRedirection")
            Wow64DisableWow64FsRedirection(wow)
        End If
        ' DoEvents lets the label repaint before the long, blocking search for missing files
        ' starts.
        Task.label.Text = "Seraching:"
        Application.DoEvents()
        ' Missing files are listed for both sides first; only then does the file-by-file compare
        ' of the source tree begin.
        GetListOfAllMissingFiles(Task, "Source")
        GetListOfAllMissingFiles(Task, "Target")
        Task.label.Text = "Comapring File:"

        ' Top-level files of the source are compared first, then each subdirectory recursively.
        ' Any failure on a single file or folder is swallowed, so one bad item does not stop the
        ' whole run.
        For Each file As String In Directory.GetFiles(Task.Folder1)
            Try
                Task.TBActivty.Text = file
                StartFileCompare(Task, file, vol)
            Catch ex As Exception

            End Try

        Next


        For Each subDir As String In Directory.GetDirectories(Task.Folder1)

            Try
                CompareAllFilesInSubDirectories(Task, subDir, Task.Folder2.Substring(0, 3), "Compare")
            Catch ex As Exception

            End Try

        Next
        If IsWow64 Then
            WriteToLog(Now & "System State ->  Wow64RevertWow64FsRedirection")
            Wow64RevertWow64FsRedirection(wow)
        End If


    End Sub
    Private Sub CompareAllFilesInSubDirectories(ByRef Task As CompareTask, ByVal subDirectory As String, ByVal TargetVol As String, ByVal Fun As String)
        ' A depth-first walk: every file in this directory is handled before the method recurses
        ' into each subdirectory, with the same target root passed down unchanged. In "Compare"
        ' mode each file goes to StartFileCompare; "Duplication" does nothing per file.
        For Each file As String In Directory.GetFiles(subDirectory)
            Try
                Select Case Fun

                    Case "Compare"
                        TBCurrentFile.Text = file
                        StartFileCompare(Task, file, TargetVol)
                    Case "Duplication"
                End Select

            Catch ex As Exception
                ' A per-file error is logged, and the walk moves on to the next file.
                WriteToLog("GetAllFilesInSubDirectories(1): " & ex.Message)
            End Try
        Next

        For Each subDir As String In Directory.GetDirectories(subDirectory)
            Try
                CompareAllFilesInSubDirectories(Task, subDir, TargetVol, Fun)
            Catch ex As Exception
                ' A subdirectory that cannot be walked is logged and skipped, and the remaining
                ' ones are still processed.
                WriteToLog("GetAllFilesInSubDirectories(2): " & ex.Message)
            End Try

        Next

    End Sub


#End Region

End Class
