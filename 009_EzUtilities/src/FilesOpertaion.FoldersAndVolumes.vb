' Drives the form's file-duplication, folder-comparison, folder-duplication and volume or disk
' loading actions, feeding two side-by-side views held in ViewInfo1 and ViewInfo2. Each handler
' first binds one view to its own grid, data source, buffer and list boxes, then loads data into
' it. A comparison runs only once the other view already has a buffer. Single-file duplication
' flows from choosing a source, to a derived target kept in SaveFileDialog1.FileName, to
' UBDuplicate_Click. Folder comparison needs two distinct folders and writes its logs under a
' timestamped folder beneath AppPath before ComapreAllFiles runs.
Imports SOLROTIA.DataType.DataTypes
Imports Infragistics.Win.UltraWinGrid
Imports SOLROTIA.DataType
Imports Microsoft.Win32
Imports Microsoft.Win32.SafeHandles
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports SOLROTIA.Win32.FileExt
Imports SOLROTIA.Win32.GenericFunc
Imports SOLROTIA.Win32.DeviceControl
Imports SOLROTIA.Win32.Structures
Imports SOLROTIA.Win32.Apis
Imports System.Management
Imports System.Threading
Imports Infragistics.Win.UltraWinTree
Imports System.Math
Imports System.Security.Permissions

Partial Public Class FilesOpertaion
    Inherits System.Windows.Forms.Form

#Region " Files Duplication/Comparison Events and scripts "

    ''' <summary>
    ''' Both hex grids are cleared and the source is loaded into the first view. A sibling target is
    ''' then proposed by inserting "_Duplicated_" before the extension, so C:\data\report.bin
    ''' becomes C:\data\report_Duplicated_.bin. That path is stored in SaveFileDialog1.FileName,
    ''' which UBDuplicate_Click later reads as the target.
    ''' </summary>
    Private Sub CBFileToDuplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBFileToDuplicate.Click
        ' The toolstrip is disabled before the dialog opens, so it stays disabled if the user
        ' cancels.
        File_1_ToolStrip.Enabled = False
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Return

        If ViewInfo1.UDSHexData IsNot Nothing Then ViewInfo1.UDSHexData.Rows.Clear()
        If ViewInfo2.UDSHexData IsNot Nothing Then ViewInfo2.UDSHexData.Rows.Clear()
        LoadFirstFile(OpenFileDialog1.FileName, "Duplicate")
        ' The path is read back from CBFileToDuplicate rather than from the dialog; if that text
        ' is not an existing file, no target is proposed and UBDuplicate is not shown.
        Dim SourceFile As String = CBFileToDuplicate.Text
        If Not File.Exists(SourceFile) Then Return
        Dim SourceDirectory As String = Path.GetDirectoryName(SourceFile)
        Dim SourceFileName As String = Path.GetFileNameWithoutExtension(SourceFile)
        Dim SourceExtension As String = Path.GetExtension(SourceFile)
        Dim TargetFile As String = Path.Combine(SourceDirectory, String.Format("{0}{1}{2}", SourceFileName, "_Duplicated_", SourceExtension))
        SaveFileDialog1.FileName = TargetFile
        CBDuplicatedFile.Text = TargetFile
        UBDuplicate.Visible = True
        UBDuplicate.Enabled = True
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The dialog is seeded with only the derived file name, without the source directory. The
    ''' chosen path replaces the target that UBDuplicate_Click will use.
    ''' </summary>
    Private Sub CBDuplicatedFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBDuplicatedFile.Click
        Dim SourceFile As String = CBFileToDuplicate.Text
        Dim SourceFileName As String = Path.GetFileNameWithoutExtension(SourceFile)
        Dim SourceExtension As String = Path.GetExtension(SourceFile)
        Dim TargetFile As String = String.Format("{0}{1}{2}", SourceFileName, "_Duplicated_", SourceExtension)
        Dim PreviousTargetFile As String = SaveFileDialog1.FileName
        SaveFileDialog1.FileName = TargetFile
        ' On cancel the earlier target is put back, so a later duplicate still writes to the
        ' previous choice.
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            SaveFileDialog1.FileName = PreviousTargetFile
            Return
        End If
        CBDuplicatedFile.Text = SaveFileDialog1.FileName
        Application.DoEvents()
        Dim TargetFileExists As Boolean = File.Exists(SaveFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' The target comes from SaveFileDialog1.FileName, not from the CBDuplicatedFile text. An
    ''' existing target needs a Yes before it is overwritten. Status 0 loads the copy into the
    ''' second view, 38 falls back to a plain overwrite copy, and any other value is shown.
    ''' </summary>
    Private Sub UBDuplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBDuplicate.Click
        Dim SourceFile As String = CBFileToDuplicate.Text
        Dim Result As Integer
        Dim TargetFile As String
        TargetFile = SaveFileDialog1.FileName
        If File.Exists(TargetFile) Then
            If EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox(String.Format("Overwrite: {0}", TargetFile), EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "File Duplication", Nothing) = EzMsgBox.frmEzbMsgBox.EzbMsgBoxResult.No Then Return
        End If
        Result = DuplicateFile(SourceFile, TargetFile, AddressOf FileDuplication_Progress)
        ' Logging happens before the status is checked, so failed attempts are also recorded as
        ' recent files.
        LogAsRecentFiles(SourceFile, TargetFile, "Duplicate Files")
        Select Case Result
            Case 0
                LoadSecondFile(TargetFile, "Duplicate")
            Case 38
                ' In this fallback branch the copy is not loaded into the second view.
                File.Copy(SourceFile, TargetFile, True)
            Case Else
                MsgBox("Error Duplicating -> " & Result)
        End Select

    End Sub

    ''' <summary>
    ''' Compare stays disabled if the dialog is cancelled, until LoadFirstFolder re-enables it.
    ''' </summary>
    Private Sub CBFolder1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBFolder1.Click
        UBCompareFolders.Enabled = False

        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Return
        LoadFirstFolder(FolderBrowserDialog1.SelectedPath, "Compare")

    End Sub
    ''' <summary>
    ''' The sender picks which list box the first view reports into. The folder is then always
    ''' written to CBFolder1, in every mode, and becomes the view's SymbolicName. Compare is enabled
    ''' only when CBFolder2 no longer shows its "Click Here to" prompt and differs from CBFolder1.
    ''' </summary>
    Private Sub LoadFirstFolder(ByVal FoldertoLoad As String, Optional ByVal sender As String = "Compare")
        CBFolder1.ForeColor = System.Drawing.Color.Black

        Select Case sender
            Case "Compare"
                CBFolder1.Text = FoldertoLoad
                ViewInfo1.ListBox = LBFolder1
            ' In "Duplicate" mode the folder also becomes the duplicate source and its details go
            ' to LBFileInfo_3.
            Case "Duplicate"
                CBFileToDuplicate.Text = FoldertoLoad
                ViewInfo1.ListBox = LBFileInfo_3
        End Select
        CBFolder1.Text = FoldertoLoad
        CBFolder1.ForeColor = System.Drawing.Color.Black
        ViewInfo1.SymbolicName = CBFolder1.Text
        ViewInfo1.TextBox = TBCurrentFile
        UpdateFolderInfo(ViewInfo1)
        If CBFolder2.Text.Contains("Click Here to") Then Exit Sub
        ' This is an exact string comparison, so the same folder is caught only when both texts
        ' match character for character.
        If CBFolder1.Text = CBFolder2.Text Then Exit Sub

        UBCompareFolders.Enabled = True

    End Sub
    Private Sub CBFolder2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBFolder2.Click
        UBCompareFolders.Enabled = False

        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Return
        LoadSecondFolder(FolderBrowserDialog1.SelectedPath, "Compare")
    End Sub

    ''' <summary>
    ''' Mirrors LoadFirstFolder for the second side. The enabling check reads the first side's
    ''' prompt, and the view's SymbolicName is taken from CBFolder2.Text.
    ''' </summary>
    Private Sub LoadSecondFolder(ByVal FoldertoLoad As String, Optional ByVal sender As String = "Compare")

        CBFolder2.ForeColor = System.Drawing.Color.Black
        Select Case sender
            Case "Compare"
                CBFolder2.Text = FoldertoLoad
                ViewInfo2.ListBox = LBFolder2
            Case "Duplicate"
                CBFileToDuplicate.Text = FoldertoLoad
                ViewInfo1.ListBox = LBFileInfo_3
        End Select

        CBFolder2.ForeColor = System.Drawing.Color.Black
        ViewInfo2.SymbolicName = CBFolder2.Text
        ViewInfo2.TextBox = TBCurrentFile
        UpdateFolderInfo(ViewInfo2)
        If CBFolder1.Text.Contains("Click Here to") Then Exit Sub
        If CBFolder1.Text = CBFolder2.Text Then Exit Sub

        UBCompareFolders.Enabled = True
    End Sub



    ''' <summary>
    ''' Recent-file logging runs before validation, so a rejected pair is still recorded. The button
    ''' and both folder groups stay disabled while the comparison runs on the UI thread. GBResult
    ''' follows the button through UBCompareFolders_EnabledChanged.
    ''' </summary>
    Private Sub UBCompareFolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBCompareFolders.Click
        Call LogAsRecentFiles(ViewInfo1.SymbolicName, ViewInfo2.SymbolicName, "Compared Folders")
        Dim Folder1 As String = CBFolder1.Text
        Dim Folder2 As String = CBFolder2.Text
        If Folder1 = "" OrElse Folder2 = "" OrElse Folder1 = Folder2 Then
            MsgBox("Missing Source or Target Folder")
        Else

            UBCompareFolders.Enabled = False
            GBFolder1Info.Enabled = False
            GBFolder2Info.Enabled = False

            ' Controls are re-enabled only after a normal return; if CompareFolders throws, they
            ' stay disabled.
            CompareFolders(Folder1, Folder2)
            UBCompareFolders.Enabled = True
            GBFolder1Info.Enabled = True
            GBFolder2Info.Enabled = True

        End If

    End Sub
    ''' <summary>
    ''' Resets the lock, too-small and failed counters, then builds a CompareTask that holds four
    ''' log paths. All four sit in one folder under AppPath\logs\compare\folders named after the
    ''' current time. Nothing is created or compared unless both folders exist.
    ''' </summary>
    Private Sub CompareFolders(ByVal SourceFolder As String, ByVal TargetFolder As String)
        TotalLockedFiles = 0
        TotalFilesToSmallToProcess = 0
        Me.TotalFilesFailedToCompare = 0
        MenuStrip1.Enabled = False
        Dim Comparetask As New CompareTask
        Comparetask.Folder1 = SourceFolder
        Comparetask.Folder2 = TargetFolder
        Dim LogFiles As String
        Dim LockFiles As String
        Dim MissingFilesLogSource As String
        Dim MissingFilesLogTarget As String
        Dim CompareLogFiles As StreamWriter
        ' Now.ToString follows the current culture; "/" becomes "-" and ":" becomes a space
        ' because Windows folder names cannot contain those characters.
        Dim name As String = Now.ToString.Replace("/", "-")
        name = name.Replace(":", " ")
        If Directory.Exists(SourceFolder) AndAlso Directory.Exists(TargetFolder) Then
            LogFiles = String.Format("{0}\logs\compare\folders\{1}\CompareErrors.txt", AppPath, name)
            Directory.CreateDirectory(Path.GetDirectoryName(LogFiles))
            ' Each log is created, or truncated, and closed here; the task carries only its path.
            ' The two header logs open with both folder names and the start stamp.
            CompareLogFiles = File.CreateText(LogFiles)
            Comparetask.MisMatch = LogFiles
            CompareLogFiles.WriteLine("Compare Folders:{0}{1}{2} Startint time: {3}", SourceFolder, vbNewLine, TargetFolder, name)
            CompareLogFiles.Close()

            LockFiles = String.Format("{0}\logs\compare\folders\{1}\Lock_Files.txt", AppPath, name)
            Directory.CreateDirectory(Path.GetDirectoryName(LockFiles))
            CompareLogFiles = File.CreateText(LockFiles)

            Comparetask.LockFiles = LockFiles
            CompareLogFiles.WriteLine("Compare Folders (Lock Files/folders Resport) :{0}{1}{2} Startint time: {3}", SourceFolder, vbNewLine, TargetFolder, name)
            CompareLogFiles.Close()

            ' The two missing-file logs are created empty.
            MissingFilesLogSource = String.Format("{0}\logs\compare\folders\{1}\MissingFilesInFoler_1.txt", AppPath, name)
            Directory.CreateDirectory(Path.GetDirectoryName(MissingFilesLogSource))
            CompareLogFiles = File.CreateText(MissingFilesLogSource)
            CompareLogFiles.Close()
            Comparetask.SourceMissingFiles = MissingFilesLogSource

            MissingFilesLogTarget = String.Format("{0}\logs\compare\folders\{1}\MissingFilesInFoler_2.txt", AppPath, name)
            Directory.CreateDirectory(Path.GetDirectoryName(MissingFilesLogTarget))
            CompareLogFiles = File.CreateText(MissingFilesLogTarget)
            CompareLogFiles.Close()
            Comparetask.TargetMissingFiles = MissingFilesLogTarget
            ' This call is synchronous, so the completion message appears only after every file
            ' has been processed.
            Call ComapreAllFiles(Comparetask)
            MsgBox("Files Comapre Completed")

        End If
    End Sub

    ''' <summary>
    ''' Each target path replaces DisposePath with the first three characters of TargetFolder, its
    ''' drive root, so only that drive is used. With source C:\Data\Proj, DisposePath is C:\Data\,
    ''' and target E:\Backup gives root E:\, so C:\Data\Proj\a.txt goes to E:\Proj\a.txt. If
    ''' SourceFolder ends with a separator, GetFileName returns an empty string and DisposePath is
    ''' the whole source path.
    ''' </summary>
    Private Sub DuplicatFolder(ByVal SourceFolder As String, ByVal TargetFolder As String)
        Dim folder As String = Path.GetFileName(SourceFolder)
        Dim DisposePath As String = SourceFolder.Substring(0, SourceFolder.Length - folder.Length)
        Dim SourceFile As String
        Dim TargetFile As String
        Dim subFolders() As String


        For Each file As String In Directory.GetFiles(SourceFolder)
            SourceFile = file
            TargetFile = file.Replace(DisposePath, TargetFolder.Substring(0, 3))
            Directory.CreateDirectory(Path.GetDirectoryName(TargetFile))
            DuplicateFolderFile(SourceFile, TargetFile)
        Next
        ' Subfolders get the same DisposePath, so each depth keeps its path relative to the
        ' source's parent.
        subFolders = Directory.GetDirectories(SourceFolder)
        For Each folder In subFolders
            DulicateCurrentFolder(folder, TargetFolder, DisposePath)

        Next

    End Sub
    ''' <summary>
    ''' Recurses once per directory level. The mirrored folder is created even when it holds no
    ''' files, so empty folders are reproduced.
    ''' </summary>
    Private Sub DulicateCurrentFolder(ByVal SourceFolder As String, ByVal TargetFolder As String, ByVal DisposePath As String)
        Dim currentfolder As String = SourceFolder.Replace(DisposePath, TargetFolder.Substring(0, 3))
        If Not Directory.Exists(currentfolder) Then Directory.CreateDirectory(currentfolder)
        Dim SourceFile As String
        Dim TargetFile As String
        Dim subFolders() As String


        For Each file As String In Directory.GetFiles(SourceFolder)
            SourceFile = file
            TargetFile = file.Replace(DisposePath, TargetFolder.Substring(0, 3))
            Directory.CreateDirectory(Path.GetDirectoryName(TargetFile))
            DuplicateFolderFile(SourceFile, TargetFile)
        Next
        subFolders = Directory.GetDirectories(SourceFolder)
        For Each folder As String In subFolders
            DulicateCurrentFolder(folder, TargetFolder, DisposePath)

        Next

    End Sub
    ''' <summary>
    ''' Copies one file of a folder duplication through the engine. Status 38 falls back to a
    ''' plain copy; any other non-zero status is shown.
    ''' </summary>
    Private Sub DuplicateFolderFile(ByVal SourceFile As String, ByVal TargetFile As String)
        Dim duplicateStatus As Integer = DuplicateFile(SourceFile, TargetFile, AddressOf FileDuplication_Progress)
        If duplicateStatus = 38 Then
            System.IO.File.Copy(SourceFile, TargetFile, True)
        ElseIf duplicateStatus <> 0 Then
            MsgBox("Error Duplicating -> " & SourceFile & " -> " & duplicateStatus)
        End If
    End Sub

    ''' <summary>
    ''' Dispatch depends on the menu item's current text, which must match a case exactly; any other
    ''' text does nothing.
    ''' </summary>
    Private Sub FileToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstItemToLoad.Click
        Select Case FirstItemToLoad.Text
            Case "First File"
                CBFile1_Click(sender, e)
            Case "First Folder"
                CBFolder1_Click(sender, e)
            Case "Source File"
                CBFileToDuplicate_Click(sender, e)
        End Select

    End Sub

    ''' <summary>
    ''' This menu has no source-file entry, unlike the first-item menu.
    ''' </summary>
    Private Sub SecondFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondItemToLoad.Click

        Select Case SecondItemToLoad.Text
            Case "Second File"
                CBFile2_Click(sender, e)
            Case "Second Folder"
                CBFolder2_Click(sender, e)
        End Select

    End Sub

    Private Sub UBCompareFolders_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBCompareFolders.EnabledChanged
        GBResult.Enabled = UBCompareFolders.Enabled

    End Sub


#End Region

#Region " Volume Load Events and Scripts "


    ''' <summary>
    ''' Exits early when the first view has no bookmark list, which is read before anything is
    ''' bound. Otherwise it binds the first view's controls, clears its bookmarks and loads the
    ''' volume. The buffers are compared only after loading, and only when the second view already
    ''' has a buffer.
    ''' </summary>
    Private Sub CBFile1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ViewInfo1.BookMarks Is Nothing Then Exit Sub
        ViewInfo1.ugr = ugrFile1
        ViewInfo1.UDSHexData = UDSHexData_1
        ViewInfo1.buffer = DiskDataBuffer_A
        ViewInfo1.ListBox = LBDriveInfo_1
        ViewInfo1.Volume = CBFile1.Text
        ViewInfo1.BookMarkListBox = LBFile1BookMarks
        File_1_ToolStrip.Enabled = True

        ViewInfo1.BookMarks.Clear()

        Call LoadVolume(ViewInfo1)
        If ViewInfo2.buffer IsNot Nothing Then
            GlobalToolStrip.Enabled = True
            CompareBuffers(ViewInfo1, ViewInfo2)
        End If
    End Sub

    Private Sub CBFile2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ViewInfo2.BookMarks Is Nothing Then Exit Sub
        ViewInfo2.ugr = ugrFile2
        ViewInfo2.UDSHexData = UDSHexData_2
        ViewInfo2.buffer = DiskDataBuffer_B
        ViewInfo2.ListBox = LBDriveInfo_2
        ViewInfo2.BookMarkListBox = LBFile2BookMarks
        ViewInfo2.Volume = CBFile2.Text
        File_2_ToolStrip.Enabled = True


        ViewInfo2.BookMarks.Clear()


        LoadVolume(ViewInfo2)
        If ViewInfo1.buffer IsNot Nothing Then
            GlobalToolStrip.Enabled = True
            CompareBuffers(ViewInfo1, ViewInfo2)
        End If
    End Sub
    ''' <summary>
    ''' Resets the position to the start and copies the current display settings into the view. It
    ''' then finds the drive whose Volumes list holds the selected volume. PartitionIndex is the
    ''' volume's position within that drive: for volumes C:\ and D:\, selecting D:\ gives 1. GoTo
    ''' leaves both loops at the first match. With no match, drive keeps its earlier value and the
    ''' index equals the last drive's volume count.
    ''' </summary>
    Private Sub LoadVolume(ByRef ViewInfo As VolumeInformation)
        Dim PartitionIndex As Integer = 0
        ViewInfo.Offset = 0
        ViewInfo.Block = 0
        ' The view size defaults to 512 when unset. The Tag is an Object, converted when assigned
        ' to DataSize and DataSizeToView.
        If DataSizeToViewStripMenuItem.Tag Is Nothing Then DataSizeToViewStripMenuItem.Tag = 512
        ViewInfo.MaxColumns = MaxColumns
        ViewInfo.OffsetSize = OffsetSize
        ViewInfo.AsciiDatatSize = AsciiDatatSize
        ViewInfo.DataType = ViewDataTypes.Volume '0 = Disk ; 1 = Volume
        ViewInfo.DataSize = DataSizeToViewStripMenuItem.Tag
        ViewInfo.DataSizeToView = DataSizeToViewStripMenuItem.Tag
        Dim drive As DiskDrive
        Dim Volume As String
        For Each drive In drivesList
            PartitionIndex = 0
            For Each Volume In drive.Volumes
                If Volume = ViewInfo.Volume Then
                    ViewInfo.drive = drive
                    GoTo VolumeFound
                End If
                PartitionIndex += 1
            Next
        Next
VolumeFound:
        ViewInfo.Volume_Index = PartitionIndex

        ViewLogicalVolumeData(ViewInfo)

        PanelSourceFile.Visible = True
        PanelTargetFile.Visible = True
    End Sub
    ''' <summary>
    ''' Binds and loads the first disk, then draws its layout into grpDisk0 through
    ''' DiskManagerWizard. A boot-record erase item is added to the disk picture's menu only for
    ''' non-system disks; its Tag carries the drive for WipeBootSector_Click. Volume labels then
    ''' lose their context menus.
    ''' </summary>
    Private Sub CBDisk1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ViewInfo1.ugr = ugrFile1
        ViewInfo1.UDSHexData = UDSHexData_1
        ViewInfo1.buffer = DiskDataBuffer_A
        ViewInfo1.ListBox = LBDriveInfo_1
        File_1_ToolStrip.Enabled = True
        ViewInfo1.BookMarkListBox = LBFile1BookMarks

        Call LoadDisk1(ViewInfo1)


        Dim disk As New DiskManagerWizard
        disk.PopulateSelectedDisk_1(ViewInfo1.drive, grpDisk0, "Disk0", 10, SOLROTIA.DataType.DupliDisk5.ProductCategories.Standard)
        If ViewInfo1.drive.IsSystemDisk = False Then grpDisk0.Controls("grpContainerDisk0").Controls("picDisk0").ContextMenuStrip.Items.Add("Erease Boot Record", Nothing, AddressOf WipeBootSector_Click).Tag = ViewInfo1.drive
        RemoveContextMenuStrip(grpDisk0)

        If ViewInfo2.buffer IsNot Nothing Then
            GlobalToolStrip.Enabled = True
            CompareBuffers(ViewInfo1, ViewInfo2)
        End If
    End Sub
    ''' <summary>
    ''' Same sequence as CBDisk1_SelectedIndexChanged, but uses the second view, grpDisk1 and the
    ''' "Disk1" control names.
    ''' </summary>
    Private Sub CBDisk2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ViewInfo2.ugr = ugrFile2
        ViewInfo2.UDSHexData = UDSHexData_2
        ViewInfo2.buffer = DiskDataBuffer_B
        ViewInfo2.ListBox = LBDriveInfo_2
        ViewInfo2.BookMarkListBox = LBFile2BookMarks
        File_2_ToolStrip.Enabled = True
        Dim disk As New DiskManagerWizard
        Call LoadDisk2(ViewInfo2)

        disk.PopulateSelectedDisk_1(ViewInfo2.drive, grpDisk1, "Disk1", 10, SOLROTIA.DataType.DupliDisk5.ProductCategories.Standard)
        If ViewInfo2.drive.IsSystemDisk = False Then grpDisk1.Controls("grpContainerDisk1").Controls("picDisk1").ContextMenuStrip.Items.Add("Erease Boot Record", Nothing, AddressOf WipeBootSector_Click).Tag = ViewInfo2.drive
        RemoveContextMenuStrip(grpDisk1)

        If ViewInfo1.buffer IsNot Nothing Then
            GlobalToolStrip.Enabled = True
            CompareBuffers(ViewInfo1, ViewInfo2)
        End If

    End Sub
    ''' <summary>
    ''' Matches the drive by drive.ToString against CBFile1.Text and keeps the first match. With no
    ''' match, ViewInfo.drive keeps its previous value; if that is Nothing, reading Capacity throws
    ''' a NullReferenceException.
    ''' </summary>
    Private Sub LoadDisk1(ByRef ViewInfo As VolumeInformation)
        Dim PartitionIndex As Integer = 0
        If DataSizeToViewStripMenuItem.Tag Is Nothing Then DataSizeToViewStripMenuItem.Tag = 512
        ViewInfo.Offset = 0
        ViewInfo.Block = 0
        ViewInfo.MaxColumns = MaxColumns
        ViewInfo.OffsetSize = OffsetSize
        ViewInfo.AsciiDatatSize = AsciiDatatSize
        ViewInfo.DataType = ViewDataTypes.DiskDrive '0 = Disk ; 1 = Volume
        ViewInfo.DataSize = DataSizeToViewStripMenuItem.Tag
        ViewInfo.DataSizeToView = DataSizeToViewStripMenuItem.Tag
        Dim drive As DiskDrive

        For Each drive In drivesList

            If drive.ToString = CBFile1.Text Then
                ViewInfo.drive = drive
                Exit For
            End If
        Next
        ViewInfo.MaxCapacity = ViewInfo.drive.Capacity
        ViewPhysicalDeviceData(ViewInfo)

        PanelSourceFile.Visible = True
        PanelTargetFile.Visible = True
    End Sub

    ''' <summary>
    ''' Identical to LoadDisk1 except that the drive is matched against CBFile2.Text.
    ''' </summary>
    Private Sub LoadDisk2(ByRef ViewInfo As VolumeInformation)
        Dim PartitionIndex As Integer = 0
        If DataSizeToViewStripMenuItem.Tag Is Nothing Then DataSizeToViewStripMenuItem.Tag = 512
        ViewInfo.Offset = 0
        ViewInfo.Block = 0
        ViewInfo.MaxColumns = MaxColumns
        ViewInfo.OffsetSize = OffsetSize
        ViewInfo.AsciiDatatSize = AsciiDatatSize
        ViewInfo.DataType = ViewDataTypes.DiskDrive '0 = Disk ; 1 = Volume
        ViewInfo.DataSize = DataSizeToViewStripMenuItem.Tag
        ViewInfo.DataSizeToView = DataSizeToViewStripMenuItem.Tag
        Dim drive As DiskDrive

        For Each drive In drivesList

            If drive.ToString = CBFile2.Text Then
                ViewInfo.drive = drive
                Exit For
            End If
        Next
        ViewInfo.MaxCapacity = ViewInfo.drive.Capacity
        ViewPhysicalDeviceData(ViewInfo)

        PanelSourceFile.Visible = True
        PanelTargetFile.Visible = True
    End Sub

    ''' <summary>
    ''' Walks exactly three levels below grpDisk. Any control there whose name contains "lblVolume"
    ''' loses its context menu; deeper controls are not visited.
    ''' </summary>
    Private Sub RemoveContextMenuStrip(ByRef grpDisk As System.Windows.Forms.Control)
        Dim ctrl As System.Windows.Forms.Control
        Dim ctrlCheck As System.Windows.Forms.Control
        Dim ctrlInner As System.Windows.Forms.Control

        For Each ctrl In grpDisk.Controls
            For Each ctrlCheck In ctrl.Controls
                For Each ctrlInner In ctrlCheck.Controls
                    If ctrlInner.Name.Contains("lblVolume") Then ctrlInner.ContextMenuStrip = Nothing
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Loads the volume bitmap and its bookmarks into the first view. When the second view is
    ''' loaded, it compares both views, refreshes the buffer comparison and jumps to the first
    ''' difference.
    ''' </summary>
    Private Sub CBVolume1BitMap_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ViewInfo1.ugr = ugrFile1
        ViewInfo1.UDSHexData = UDSHexData_1
        ViewInfo1.buffer = DiskDataBuffer_A
        ViewInfo1.ListBox = LBDriveInfo_1
        ViewInfo1.Volume = CBFile1.Text
        ViewInfo1.BookMarkListBox = LBFile1BookMarks
        File_1_ToolStrip.Enabled = True

        ViewInfo1.BookMarks.Clear()


        Call LoadVolumeBitMap(ViewInfo1)
        AssignBookMarks(ViewInfo1)

        If ViewInfo2.buffer IsNot Nothing Then
            ' One ComapreResults object is created on the first comparison and shared by both
            ' views and RecentCompare.Tag; later selections reuse it while the Tag is set.
            If RecentCompare.Tag Is Nothing Then
                Dim Compare As New ComapreResults
                Compare.Comparelog = New List(Of Difference)
                ViewInfo1.Compare = Compare
                ViewInfo2.Compare = Compare
                RecentCompare.Tag = Compare
            End If

            CompareFiles(ViewInfo1, ViewInfo2)

            GlobalToolStrip.Enabled = True
            CompareBuffers(ViewInfo1, ViewInfo2)
            ' Called last, after both comparisons, with this handler's own sender and event args.
            File_ButtonGoToFirst_NotEqual_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Mirror of CBVolume1BitMap_SelectedIndexChanged for the second view; both handlers create or
    ''' reuse the same shared comparison object.
    ''' </summary>
    Private Sub CBVolume2BitMap_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ViewInfo2.ugr = ugrFile2

        ViewInfo2.UDSHexData = UDSHexData_2
        ViewInfo2.buffer = DiskDataBuffer_B
        ViewInfo2.ListBox = LBDriveInfo_2

        ViewInfo2.Volume = CBFile2.Text
        File_2_ToolStrip.Enabled = True
        ViewInfo2.BookMarkListBox = LBFile2BookMarks
        ViewInfo2.BookMarks.Clear()
        LoadVolumeBitMap(ViewInfo2)
        AssignBookMarks(ViewInfo2)

        If ViewInfo1.buffer IsNot Nothing Then

            If RecentCompare.Tag Is Nothing Then
                Dim Compare As New ComapreResults
                Compare.Comparelog = New List(Of Difference)
                ViewInfo1.Compare = Compare
                ViewInfo2.Compare = Compare
                RecentCompare.Tag = Compare
            End If
            CompareFiles(ViewInfo1, ViewInfo2)
            GlobalToolStrip.Enabled = True
            CompareBuffers(ViewInfo1, ViewInfo2)
            File_ButtonGoToFirst_NotEqual_Click(sender, e)


        End If
    End Sub


#End Region


End Class
