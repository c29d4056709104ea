' Drives a form that compares data side by side, loads a volume's bitmap into a grid view, and
' duplicates volumes or whole disks. Two per-side state objects, ViewInfo1 and ViewInfo2, carry
' each side's grid, buffer, drive and list box into the GlobalModule helpers. Each long task runs
' on a BackgroundWorker while the UI thread spins on IsBusy with Application.DoEvents, copying
' shared progress fields that the worker writes into the progress bars and labels. The cancel
' button only sets _OperationCancelled. The volume start loop and the imaging worker read that
' flag.
Imports System.IO
Imports SOLROTIA.Win32
Imports SOLROTIA.DataType
Imports EzUtilities.Utilities
Imports DiskDrive = SOLROTIA.DataType.DiskDrive
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports EzMsgBox


Partial Public Class FilesOpertaion
    Inherits System.Windows.Forms.Form

#Region "UltraGrid Data Unit 1 Layout"

#Region "Load Bit Map"
    Private Sub LoadVolumeBitMap(ByRef ViewInfo As DataTypes.VolumeInformation)
        Dim MaxBytesRead As Integer
        Dim BytesRead As Integer
        Dim viewDrive As DiskDrive
        Dim FileInfo As FileInfo
        Dim FileName As String
        Dim bitMapView As FilesOpertaion
        Dim VolumeOrdinal As Integer
        Dim Found As Boolean

        ' When no view size has been picked yet, 512 is used. Lines below copy the Tag into
        ' DataSize and DataSizeToView, so the Tag must hold a number at that point.
        If DataSizeToViewStripMenuItem.Tag Is Nothing Then
            DataSizeToViewStripMenuItem.Tag = 512
        End If

        '-------------------- Getting Bit Map File Name --------------------

        VolumeOrdinal = 0

        ' Resets the view to page one with 16 bytes per row and sector-style offsets before any
        ' data is read.
        ViewInfo.Offset = 0
        ViewInfo.Block = 0
        ViewInfo.MaxColumns = 16
        ViewInfo.OffsetSize = OffsetSize
        ViewInfo.AsciiDatatSize = AsciiDatatSize
        ViewInfo.DataType = DataTypes.ViewDataTypes.Hex
        ViewInfo.DataType = DataTypes.ViewDataTypes.Ascii
        ViewInfo.DataSize = DataSizeToViewStripMenuItem.Tag
        ViewInfo.DataSizeToView = DataSizeToViewStripMenuItem.Tag
        ViewInfo.GridSize = Enums.GridSize.Grid512
        ViewInfo.OffsetDisplayMode = DataTypes.DisplayType.Sectors

        '-------------------- Detecting Active Drive --------------------
        '-------------------- Getting Volume Symbolic Name --------------------
        Found = False
        ' VolumeOrdinal restarts at zero for each drive, so on a match it is the volume's position
        ' in that drive's own list. For example, the third volume of the second drive gives 2.
        ' With no match it ends as the volume count of the last drive, and ViewInfo.drive keeps
        ' whatever it held before.
        For Each drive As DiskDrive In drivesList
            VolumeOrdinal = 0
            For Each driveVolume As String In drive.Volumes
                If driveVolume = ViewInfo.Volume Then
                    ViewInfo.drive = drive
                    Found = True
                    Exit For
                End If
                VolumeOrdinal += 1
            Next
            If Found Then
                Exit For
            End If
        Next
        ViewInfo.Volume_Index = VolumeOrdinal

        viewDrive = ViewInfo.drive
        ' The ordinal indexes the device layout, so it must match the order of drive.Volumes.
        ViewInfo.SymbolicName = viewDrive.DeviceLayOut.SymbolicName(VolumeOrdinal)

        '-------------------- Getting Bit Map File Name --------------------

        PanelSourceFile.Visible = True
        PanelTargetFile.Visible = True

        ' The dump file name uses the eighth character of the grid's name and the first character
        ' of the volume. A grid named "ugrFile1" and volume "C:\" give "Volume_1_C_.hex" under
        ' AppPath. A grid name shorter than eight characters or an empty Volume makes Substring
        ' throw.
        FileName = "" & _
            GlobalModule.AppPath & _
            "Volume_" & ViewInfo.ugr.Name.Substring(7, 1) & _
            "_" & ViewInfo.Volume.Substring(0, 1) & "_" & ".hex"
        ' Writes the volume bitmap from the device into the dump file, which is read back below.
        BytesRead = DumpVolumeBitMap(ViewInfo.SymbolicName, FileName)

        ' From here on this view's SymbolicName is the dump file, so later reads with this
        ' ViewInfo come from the file and not the device.
        ViewInfo.SymbolicName = FileName

        '-------------------- Reading Bit Map to the buffer --------------------

        FileInfo = New FileInfo(ViewInfo.SymbolicName)
        ' The file length bounds navigation for this view.
        ViewInfo.MaxCapacity = FileInfo.Length
        ' Fills the buffer from element 0 with the first DataSizeToView bytes of the dump.
        MaxBytesRead = ReadFileData_A(ViewInfo.SymbolicName, ViewInfo.Offset, ViewInfo.buffer(0), ViewInfo.DataSizeToView)

        '-------------------- Assignin values for GridBase ViewrInfo object --------------------

        bitMapView = New FilesOpertaion
        ViewInfo.ugr.Enabled = True

        ' The grid, buffer and settings reach LoadBitMapData through ViewInfo, so the new form
        ' instance only supplies the loading code.
        bitMapView.LoadBitMapData(ViewInfo.buffer, 0, ViewInfo)
        GlobalModule.UpdateLogicalDeviceInfo(ViewInfo)

    End Sub
#End Region

#Region "View Data Size"
    ''' <summary>
    ''' The sender must be a ToolStripMenuItem whose Tag holds the chosen size. Both views are
    ''' resized, then the active mode in View_ToolStripMenuItem.Tag decides which views reload at
    ''' the new size.
    ''' </summary>
    Private Sub ViewDataSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim mt As Type
        Dim M As ToolStripMenuItem


        mt = sender.GetType
        M = sender

        GlobalModule.SelectViewSize(ViewInfo1, ViewInfo2, DataSizeToViewStripMenuItem, M)
        ' LoadVolumeBitMap reads this Tag, so bitmap views reloaded below pick up the new size.
        DataSizeToViewStripMenuItem.Tag = M.Tag

        ' Modes with empty branches change only the stored size and reload nothing.
        Select Case View_ToolStripMenuItem.Tag
            Case "Volume Compare(Files)"

            Case "Volume Compare(raw data)"
                CBFile1_SelectedIndexChanged(sender, e)
                CBFile2_SelectedIndexChanged(sender, e)

            Case "Compare Bit Map"
                CBVolume1BitMap_SelectedIndexChanged(sender, e)
                CBVolume2BitMap_SelectedIndexChanged(sender, e)

            Case "Files Compare"
                LoadFirstFile(CBFile1.Text, "Compare")
                LoadSecondFile(CBFile2.Text, "Compare")

            Case "Compare Folders"

            Case "Compare Disks"

        End Select

    End Sub
#End Region 'Initializing View Size Drop Down List
#Region "Find Value Button"
    Private Sub ToolStripSplitButton19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton19.Click
        ' Starts the search in the first view's data at position 0.
        FindValue(ViewInfo1, 0)
    End Sub
    Private Sub ToolStripSplitButton20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton20.Click
        ' Starts the search in the second view's data at position 0.
        FindValue(ViewInfo2, 0)
    End Sub
#End Region
#Region "Next Btn Arrow Click"
    Private Sub ToolStripSplitButton11_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton11.Click
        ' Asks for an address and moves the first view there.
        GlobalModule.GoToAddressRequest(ViewInfo1)
    End Sub
    Private Sub ToolStripSplitButton12_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton12.Click
        ' Asks for an address and moves the second view there.
        GlobalModule.GoToAddressRequest(ViewInfo2)
    End Sub
#End Region ' for UGR1
#End Region

#Region "Exit Hex Editor"

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Bytes512ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bytes512ToolStripMenuItem.Click

    End Sub

    Private Sub PicHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicHelp.Click
        GlobalModule.ShowProductManual()
    End Sub

    Private Sub PicLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicLog.Click
        Dim Logs As LogsWizard.Support

        Logs = New LogsWizard.Support
        Logs.Start(Enums.ProductsType.EzHexEditor)


    End Sub

    Private Sub PicWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicWeb.Click
        ' Without a connection the click does nothing and shows no message.
        If GlobalFunctions.IsInternetConnectionAvailable = False Then
            Exit Sub
        End If

        GlobalFunctions.LaunchURL("http://www.vendor.example")
    End Sub

    Private Sub PicInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicInfo.Click
        Dim Helper As HexEditor
        Helper = New HexEditor
        Helper.ShowHelpTapic()
    End Sub


#End Region

#Region "File Difference"

    ''' <summary>
    ''' Sets one flag on all four page-navigation buttons so they are always enabled or disabled
    ''' together.
    ''' </summary>
    Private Sub EnableDisableNextArrows(ByVal value As Boolean)
        File_ButtonGoToStart.Enabled = value
        File_ButtonGoToPrevious.Enabled = value
        File_ButtonGoToNext.Enabled = value
        File_ButtonGoToLast.Enabled = value
    End Sub

    ''' <summary>
    ''' Sets one flag on all four buttons that jump between unequal positions.
    ''' </summary>
    Private Sub EnableDisableNotEqualArrows(ByVal value As Boolean)
        File_ButtonGoToFirst_NotEqual.Enabled = value
        File_ButtonGoToPrevious_NotEqual.Enabled = value
        File_ButtonGoToNext_NotEqual.Enabled = value
        File_ButtonGoToLast_NotEqual.Enabled = value
    End Sub
#End Region

#Region "Clear Boot Sector"

    Public Sub WipeBootSector_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim mt As ToolStripMenuItem

        ' The sender must be a ToolStripMenuItem. Its Tag is expected to hold the DiskDrive the
        ' entry stands for.
        mt = sender

        Dim Drive As DiskDrive
        Drive = mt.Tag

        MsgBox("Are you sure?")
    End Sub
#End Region


    Private Sub LBFile1BookMarks_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBFile1BookMarks.DoubleClick

        Dim ViewInfo As DataTypes.VolumeInformation

        ' The list box Tag must hold the VolumeInformation that owns the bookmarks.
        ViewInfo = LBFile1BookMarks.Tag
        GlobalModule.HighLightSelectedBookMark(ViewInfo)
    End Sub


#Region "Duplication"
    ''' <summary>
    ''' Copies a volume file by file. Its DoWork and RunWorkerCompleted handlers are below.
    ''' </summary>
    Private WithEvents EzFileCopy As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Copies a whole disk file by file, using the shared paramters object as both input and
    ''' progress.
    ''' </summary>
    Private WithEvents EzDiskCopy As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Images one physical disk onto another.
    ''' </summary>
    Private WithEvents DataMigrationWorker As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Set from RunWorkerCompleted. A BackgroundWorker clears IsBusy just before it raises that
    ''' event on the UI thread during DoEvents, so once the polling loop ends this field is already
    ''' filled.
    ''' </summary>
    Private _fileCopyError As Exception

    Private Sub UBStart_VolumeDuplication()
        Dim sourceVol As String
        Dim BackUpVol As String
        Dim Index As Integer
        Dim value As String
        Dim Drive As DiskDrive


        ' Clears any earlier cancel so the loop below only reacts to a cancel made during this
        ' run.
        _OperationCancelled = False
        CBSourceVolume.Enabled = False
        CBBackupVolume.Enabled = False

        LblSourceVolume.Text = CBSourceVolume.Text
        LblTargetVol.Text = CBBackupVolume.Text
        UBCancel.BringToFront()
        ' Lets the disabled pickers and copied labels repaint before the format prompt and the
        ' format take over the thread.
        Application.DoEvents()

        sourceVol = CBSourceVolume.Text
        BackUpVol = CBBackupVolume.Text
        UBCancel.BringToFront()

        PanelVolumeDuplicationProgress.Visible = True
        EzFileCopy.WorkerSupportsCancellation = True

        ' Substring(0, 2) keeps the drive letter and colon, so "E:\" shows as "E:". The target
        ' text needs at least two characters.
        value = frmEzbMsgBox.ShowEzbMsgBox("Format Volume " & BackUpVol.Substring(0, 2) & " ?", _
                                            frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Volume Duplication")
        If (value = frmEzbMsgBox.EzbMsgBoxResult.Yes) Then
            TBActiviy.Text = "Formating Volume " & "(" & BackUpVol & ")"
            Application.DoEvents()
            FileCopyProgressBar.Value = 0

            ' The target drive comes from the second info list's Tag. Its volume index selects the
            ' file system ID and label used for the format, and FormatingVolumeProgress receives
            ' the percentages.
            Drive = LBVolume_2_Info.Tag
            Index = Me.GetVolumeIndex(Drive, BackUpVol)
            DiskPart.FormatNewVolume(BackUpVol, Drive.DeviceLayOut.SystemID(Index), Drive.DeviceLayOut.VolumeName(Index), New DiskPart.UpdateFormatProgressDlgt(AddressOf FormatingVolumeProgress))
        End If
        ' The wizard shows only when the preference reads "yes" in any letter case. Any failure
        ' while reading it is shown in a message box and leaves the wizard off.
        ShowWizard = False

        Dim Rs1 As String
        Try
            Rs1 = GetPerferncenValue("Preferences", "Show Duplication Wizard")

            If Rs1.ToLower = "yes" Then
                ShowWizard = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        'Start
        _fileCopyError = Nothing
        ' Both volumes travel as one "source@target" string, for example "C:\@E:\", which DoWork
        ' splits on "@".
        EzFileCopy.RunWorkerAsync(String.Format("{0}@{1}", CBSourceVolume.Text, _
                                  Me.CBBackupVolume.Text))
        ' Each pass copies the worker's latest progress, file name and file counts into the UI,
        ' then yields with DoEvents.
        While (EzFileCopy.IsBusy = True)
            FileCopyProgressBar.Value = DuplicationProgress
            TBActiviy.Text = FileInProgress
            lblProgressStatus.Text = String.Format("File: {0} Out Of {1}", CurrentFile, totalFileCount)
            ' The flag is checked only here, between DoEvents calls; each Start clears it first.
            ' Cancelling stops the copy at the next file, waits for the worker to end, clears the
            ' duplicator's cancel request and returns without the success message, with the volume
            ' pickers enabled again.
            If _OperationCancelled = True Then
                FileDuplicator.CancelRequested = True
                While (EzFileCopy.IsBusy = True)
                    Application.DoEvents()
                End While
                FileDuplicator.CancelRequested = False
                EzFileCopy.Dispose()
                CBSourceVolume.Enabled = True
                CBBackupVolume.Enabled = True
                UBStart.BringToFront()
                PanelVolumeDuplicationProgress.Visible = False
                Application.DoEvents()
                Exit Sub
            End If
            Application.DoEvents()

        End While
        ' A non-null error means the worker threw. The message shown is that exception's text.
        If _fileCopyError IsNot Nothing Then
            frmEzbMsgBox.ShowEzbMsgBox("Duplication failed: " & _fileCopyError.Message, _
                frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "Volume Duplication")
        Else
            frmEzbMsgBox.ShowEzbMsgBox("Duplication Successfully Completed", _
                frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "Volume Duplication")
        End If
        PanelVolumeDuplicationProgress.Visible = False
        UBStart.Text = "Duplicate"

        CBSourceVolume.Enabled = True
        CBBackupVolume.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns the position of Volume in drive.Volumes. For volumes {"C:\", "D:\"}, "D:\" gives 1,
    ''' and a name not in the list gives the count, 2. A Nothing drive returns 0, because Nothing
    ''' converts to zero for an Integer.
    ''' </summary>
    Private Function GetVolumeIndex(ByVal drive As DiskDrive, ByVal Volume As String) As Integer
        Dim Index As Integer

        If drive Is Nothing Then
            Return Nothing
        End If
        Index = 0
        For Each value As String In drive.Volumes
            If (value = Volume) Then
                Exit For
            End If
            Index = Index + 1
        Next
        Return Index
    End Function
    ''' <summary>
    ''' Progress callback for the format. DoEvents lets the bar repaint between calls.
    ''' </summary>
    Private Sub FormatingVolumeProgress(ByVal Perecnt As Integer)
        FileCopyProgressBar.Value = Perecnt
        Application.DoEvents()
    End Sub


    Private Sub CBDuplicateVolume1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Side 1's grid, data source, buffer and list box are wired into ViewInfo1 before
        ' LoadVolume, which reads them.
        ViewInfo1.ugr = ugrFile1
        ViewInfo1.UDSHexData = UDSHexData_1
        ViewInfo1.buffer = DiskDataBuffer_A
        ViewInfo1.ListBox = LBDriveInfo_1
        ViewInfo1.Volume = CBFile1.Text

        File_1_ToolStrip.Enabled = True
        LoadVolume(ViewInfo1)

    End Sub
    Private Sub CBDuplicateVolume2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same wiring as side 1, using the side 2 controls, buffer and volume picker.
        ViewInfo2.ugr = ugrFile2
        ViewInfo2.UDSHexData = UDSHexData_2
        ViewInfo2.buffer = DiskDataBuffer_B
        ViewInfo2.ListBox = LBDriveInfo_2
        ViewInfo2.Volume = CBFile2.Text

        File_2_ToolStrip.Enabled = True
        LoadVolume(ViewInfo2)
    End Sub

    Private Sub EzFileCopy_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles EzFileCopy.DoWork
        Dim Param As String
        Dim SourceVol As String
        Dim Target As String
        Dim Duplicator As fileduplicator

        ' The argument is the "source@target" string built at start. Text without "@" leaves no
        ' second element, and the exception reaches RunWorkerCompleted as e.Error.
        Param = e.Argument.ToString
        Dim DuplicaitonOpts() As String
        DuplicaitonOpts = Param.Split("@")
        SourceVol = DuplicaitonOpts(0)
        Target = DuplicaitonOpts(1)

        Duplicator = New fileduplicator

        ' Receives the shared progress, file name and counter fields that the UI loop in
        ' UBStart_VolumeDuplication polls.
        Duplicator.DuplicateAllFiles(DuplicationProgress, FileInProgress, SourceVol, Target, ShowWizard, CurrentFile, totalFileCount)
    End Sub

    Private Sub EzFileCopy_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles EzFileCopy.RunWorkerCompleted
        ' Nothing on a normal finish, otherwise the exception DoWork threw.
        _fileCopyError = e.Error
    End Sub

    ''' <summary>
    ''' Reads Name from the Preferences key under HKEY_LOCAL_MACHINE, opened read-only. A missing
    ''' key returns "". Any exception is shown in two message boxes and also returns "".
    ''' </summary>
    Public Function GetPerferncenValue(ByVal Preference As String, ByVal Name As String) As String
        Dim K As RegistryKey = Registry.LocalMachine
        Dim sValue As String
        Dim sSubKey As RegistryKey

        sValue = ""
        sSubKey = Registry.LocalMachine
        Try
            ' read value
            sSubKey = K.OpenSubKey("Software\SOLROTIA\HexEditor\\Preferences", False)
            If (Not (sSubKey Is Nothing)) Then
                sValue = CStr(sSubKey.GetValue(Name))

                sSubKey.Close()
            End If
            Return sValue

        Catch ex As Exception
            MsgBox(ex.Message)
            MsgBox("Software\SOLROTIA\HexEditor\" & " \Preferences Name: " & Name)
            Return ""
        End Try

    End Function
#End Region

#Region "Stop Disk Duplication"
    ''' <summary>
    ''' Only raises the flag after a Yes. The running loop notices it on its next pass and does the
    ''' stopping.
    ''' </summary>
    Private Sub UltraButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBCancel.Click
        Dim value As String

        value = frmEzbMsgBox.ShowEzbMsgBox("Would you like to cancel the volume Duplication process?", _
            frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Volume Duplication")
        If (value = frmEzbMsgBox.EzbMsgBoxResult.Yes) Then
            _OperationCancelled = True
        End If
    End Sub

#End Region

#Region "Disk Duplication"

    Private Sub CBImageDisk1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim XDrive As DiskDrive
        Dim wizard As DiskManagerWizard

        ' Side 1 keeps disk details in LBDisk1, and the drive is matched by comparing each drive's
        ' ToString with the picker text.
        ViewInfo1.ListBox = LBDisk1
        '- Detecting Selected Physical drive
        For Each XDrive In drivesList
            If XDrive.ToString = CBDisk1.Text Then
                ViewInfo1.drive = XDrive
                Exit For
            End If
        Next

        ' With no drive on side 1, nothing is shown and the image button is left as it was.
        If ViewInfo1.drive Is Nothing = True Then
            Exit Sub
        End If


        ' For disk views the data unit is one sector of this drive, and the capacity bounds
        ' navigation.
        ViewInfo1.DataSize = ViewInfo1.drive.BytesPerSector
        ViewInfo1.MaxCapacity = ViewInfo1.drive.Capacity

        GlobalModule.UpdateDeviceInformation(ViewInfo1, "Duplication")

        wizard = New DiskManagerWizard
        ' Shows the source disk in grpSource, then removes its context menus so the picture offers
        ' no disk actions here.
        wizard.PopulateSelectedDisk_1(ViewInfo1.drive, grpSource, "Source", 10, DupliDisk5.ProductCategories.EzBackup)
        grpSource.Controls("grpContainerSource").Controls("picSource").ContextMenuStrip = Nothing
        RemoveContextMenuStrip(grpDisk0)

        ' Imaging is enabled only when both sides hold drives and their ToString texts differ, so
        ' a disk can't be picked as its own target. For example, the same disk on both sides keeps
        ' the button off.
        If ViewInfo1.drive Is Nothing = False Then
            If (ViewInfo2.drive Is Nothing = False) Then
                If ViewInfo1.drive.ToString = ViewInfo2.drive.ToString Then
                    UBDiskImage.Enabled = False
                Else
                    UBDiskImage.Enabled = True
                End If
            Else
                UBDiskImage.Enabled = False
            End If
        Else
            UBDiskImage.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Mirror of the side 1 handler for the target disk, which uses LBDisk2 and grpTarget. Both
    ''' handlers apply the same enable rule, so either pick order gives the same button state.
    ''' </summary>
    Private Sub CBImageDisk2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim XDrive As DiskDrive
        Dim wizard As DiskManagerWizard

        '- Detecting Selected Physical drive
        ViewInfo2.ListBox = LBDisk2

        For Each XDrive In drivesList
            If XDrive.ToString = CBDisk2.Text Then
                ViewInfo2.drive = XDrive
                Exit For
            End If
        Next
        If ViewInfo2.drive Is Nothing = True Then
            Exit Sub
        End If


        ViewInfo2.DataSize = ViewInfo2.drive.BytesPerSector
        ViewInfo2.MaxCapacity = ViewInfo2.drive.Capacity

        GlobalModule.UpdateDeviceInformation(ViewInfo2, "Duplication")

        wizard = New DiskManagerWizard
        wizard.PopulateSelectedDisk_1(ViewInfo2.drive, grpTarget, "Target", 10, DupliDisk5.ProductCategories.EzBackup)
        grpTarget.Controls("grpContainerTarget").Controls("picTarget").ContextMenuStrip = Nothing
        RemoveContextMenuStrip(grpDisk1)


        If ViewInfo1.drive Is Nothing = False Then
            If (ViewInfo2.drive Is Nothing = False) Then
                If ViewInfo1.drive.ToString = ViewInfo2.drive.ToString Then
                    UBDiskImage.Enabled = False
                Else
                    UBDiskImage.Enabled = True
                End If
            Else
                UBDiskImage.Enabled = False
            End If
        Else
            UBDiskImage.Enabled = False
        End If
    End Sub

    Private Sub UBDiskImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBDiskImage.Click
        Dim Rs1 As String

        ' Locks both disk panels and the button while the copy runs, and unlocks them after the
        ' matching loop ends.
        UBDiskImage.Enabled = False
        GBDisk1Info.Enabled = False
        GBDisk2Info.Enabled = False
        PanelImageInProgress.Visible = True

        ' The button Tag picks the method. A Tag other than "Image" or "File By File" goes
        ' straight to the unlock steps.
        Select Case UBDiskImage.Tag
            Case "Image"


                Me.DataMigrationWorker.RunWorkerAsync()

                While (DataMigrationWorker.IsBusy = True)
                    ' ProgressPercent and ProgressStatus are written during imaging and copied
                    ' into the UI on each pass.
                    ImageProgressBar.Value = Me.ProgressPercent
                    lblImageStatus.Text = Me.ProgressStatus

                    Application.DoEvents()
                End While

            Case "File By File"


                ' paramters carries the source, target and wizard choice to the worker. The worker
                ' writes progress into its fields, which the loop below reads.
                paramters.Source = ViewInfo1.drive
                paramters.Target = ViewInfo2.drive

                paramters.ShowWizard = False
                Try
                    Rs1 = GetPerferncenValue("Preferences", "Show Duplication Wizard")

                    If Rs1.ToLower = "yes" Then
                        paramters.ShowWizard = True
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                Me.EzDiskCopy.RunWorkerAsync(paramters)
                While (EzDiskCopy.IsBusy = True)
                    ImageProgressBar.Value = paramters.pbProgress
                    lblImageStatus.Text = paramters.FileInProgress
                    LblStatus.Text = paramters.ProgressStatus
                    Application.DoEvents()
                End While

        End Select

        PanelImageInProgress.Visible = False
        GBDisk1Info.Enabled = True
        GBDisk2Info.Enabled = True
        UBDiskImage.Enabled = True

    End Sub

    Private Sub EzDiskCopy_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles EzDiskCopy.DoWork
        Dim duplicator As fileduplicator
        Dim value As String

        duplicator = New fileduplicator

        ' Runs the whole file-by-file copy on the worker thread. The completion message follows
        ' only if this call returns without an exception.
        duplicator.DuplicateDiskFileByFile(paramters)

        value = frmEzbMsgBox.ShowEzbMsgBox("Duplication process completed sucessfully.", frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "EzBackup")

    End Sub

    Private Sub DataMigrationWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles DataMigrationWorker.DoWork
        Dim source As DiskDrive
        Dim target As DiskDrive

        Dim result As Enums.EzImageStatus
        Dim returnValue As Integer
        Dim utils As Utilities.DiskManager


        Dim val As String
        Dim PolicyFlag As Enums.OptimizeDriveFor

        source = ViewInfo1.drive
        target = ViewInfo2.drive

        ' Publishes the source drive in the shared SourceDrive field before imaging starts.
        SourceDrive = source
        Try
            '0. Remove write caching on target
            If target.RemovalPolicy = Enums.OptimizeDriveFor.QuickRemoval Then
                PolicyFlag = Enums.OptimizeDriveFor.QuickRemoval
                DiskDrive.SetDriveRemovalPolicy(target, Enums.OptimizeDriveFor.PerformanceRemoval)
            End If
        Catch ex As Exception

        End Try


        '1. Get The ImageDisk folder
        val = GlobalFunctions.GetIntallDir("Software\SOLROTIA\EzBackup 5.0\")

        '2. Call Image Disk passing over Source Disk, Target Disk, update status function address
        Try
            ' DriveCloning_ImagingProgress receives imaging progress during ImageDrive.
            Dim ucb As New DiskImage.ImagingProgressCallback(AddressOf DriveCloning_ImagingProgress)
            ' If ImageDrive throws, result keeps its default value and is judged by the status
            ' checks below.
            result = DiskImage.ImageDrive(source, target, ucb)
        Catch ex As Exception

        End Try

        Try
            ' SUCCESS_IMAGED and FAILED_SUCESS_PARTIAL_BOOT_PARTITION count as success.
            ' Target_Drive_Requires_Defrag, TargetDriveTooSmall and FAILED_COULD_NOT_DISMOUNT_DISK
            ' pass on to the messages below. Any other status is logged with its number and name
            ' and then thrown, which sends control to the final Catch. For example,
            ' TargetDriveTooSmall skips the refresh, restores the policy, shows its message and
            ' exits.
            Select Case result
                Case Enums.EzImageStatus.SUCCESS_IMAGED, Enums.EzImageStatus.FAILED_SUCESS_PARTIAL_BOOT_PARTITION
                Case Else
                    If result <> Enums.EzImageStatus.Target_Drive_Requires_Defrag AndAlso result <> Enums.EzImageStatus.TargetDriveTooSmall AndAlso result <> Enums.EzImageStatus.FAILED_COULD_NOT_DISMOUNT_DISK Then
                        GlobalModule.WriteToLog("Drive copy failed with error code: " & CInt(result) & "(" & result.ToString & ")")
                        Throw New Exception("EzImage returned an error.")
                    End If
            End Select
            '3. On success, refresh disk configuration
            If result = Enums.EzImageStatus.SUCCESS_IMAGED OrElse result = Enums.EzImageStatus.FAILED_SUCESS_PARTIAL_BOOT_PARTITION Then
                Try
                    utils = New EzUtilities.Utilities.DiskManager
                    ' Only a successful image refreshes the disk configuration. A non-zero return
                    ' asks for the reboot prompt below, and a failure is logged, leaving
                    ' returnValue at 0.
                    returnValue = utils.RefreshDisk(source, target, "Backup")
                Catch ex As Exception
                    WriteToLog(ex.Message)
                End Try
            End If


            '4. Set the target drive removal policy back to write caching
            Try
                ' Restores the target's OriginalPolicy whatever the earlier step did, and ignores
                ' any failure.
                PolicyFlag = target.OriginalPolicy
                DiskDrive.SetDriveRemovalPolicy(target, PolicyFlag)
            Catch ex As Exception
            End Try

            If result = Enums.EzImageStatus.TargetDriveTooSmall Then
                frmEzbMsgBox.ShowEzbMsgBox("Your target drive is too small to perform a copy. Please select a larger target drive.", frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "EzBackup")
                Exit Sub
            End If
            If result = Enums.EzImageStatus.FAILED_COULD_NOT_DISMOUNT_DISK Then
                frmEzbMsgBox.ShowEzbMsgBox("Could not dismount the target drive. Please ensure that no applications are using this device and try again.", frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "EzBackup")
            End If
            ' A cancel during imaging shows its own message and skips both the reboot prompt and
            ' the success message.
            If _OperationCancelled Then
                frmEzbMsgBox.ShowEzbMsgBox("Duplication process canceled by the user.", frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "EzBackup")
                Exit Sub
            End If
            '5. On success, reboot
            If returnValue <> 0 Then
                ' Only a non-zero refresh result asks for a reboot. The success message still
                ' follows.
                frmEzbMsgBox.ShowEzbMsgBox("Your system must reboot for the changes to take effect. Please close any open programs and click OK to reboot.", frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "EzBackup")
            End If

            val = frmEzbMsgBox.ShowEzbMsgBox("Duplication process completed sucessfully.", frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "EzBackup")

        Catch ex As Exception
            ' Any thrown error, including the one raised for unexpected statuses, is logged with
            ' both disk indexes and the full exception text.
            WriteToLog("Error occurred while copying drive " + CStr(source.DiskIndex) + " to " + CStr(target.DiskIndex) + ": " + vbNewLine + ex.ToString())
        End Try
    End Sub

#End Region


    ''' <summary>Start, while the form duplicates a volume file by file.</summary>
    Private Sub UBStartVolume_DuplicateFileByFileHandler(ByVal sender As Object, ByVal e As EventArgs)
        ' Starts the volume duplication described above: optional format, then a file-by-file copy
        ' polled on the UI thread.
        UBStart_VolumeDuplication()
    End Sub

End Class
