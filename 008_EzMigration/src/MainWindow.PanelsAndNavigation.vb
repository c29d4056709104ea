Imports Microsoft.Win32
Imports EzMigration.Utilities
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinExplorerBar

''' <summary>
''' The members of MainWindow that its other files call and none defines: start-up, panel
''' switching, the navigation buttons and their handlers, the Copy Drive panel with its disk tiles
''' and drop slots, the drive copy itself, the popup menu, the run-once entries and the exception
''' hooks.
''' </summary>
Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>Run-once entry that starts the program after the next Windows start.</summary>
    Private Const RUNONCE_KEY As String = "Software\Microsoft\Windows\CurrentVersion\RunOnce"
    Private Const RUNONCE_VALUE As String = "EzMigration"
    Private Const DISK_TILE_SIZE As Integer = 96

    Public Sub New()
        InitializeComponent()

        _ButtonStateHelper = New ButtonStateHelper
        _DragControlCopy = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        EzFileCopy = New System.ComponentModel.BackgroundWorker
        AdVideoTimer = New System.Windows.Forms.Timer(Me.components)
    End Sub

#Region " Start-up "

    Private Sub MainWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormSize = Me.Size
        LoadPanel(PanelHomeScreen)
        InitializeEzMigration()
        MessageQueueTimer.Start()
    End Sub

    Private Sub UnhandledExceptionHandler(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        ThreadExceptionHandler.Application_ThreadException(sender, New System.Threading.ThreadExceptionEventArgs(CType(e.ExceptionObject, Exception)))
    End Sub

    Private Sub UnhandledGuiExceptionHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        ThreadExceptionHandler.Application_ThreadException(sender, e)
    End Sub

    ''' <summary>
    ''' True: the program starts after the next Windows start with the argument 0, which shows the
    ''' "manage partitions now?" prompt. False: that entry is taken away again.
    ''' </summary>
    Private Sub PromptAtStartup(ByVal prompt As Boolean)
        Dim runOnce As RegistryKey = Registry.LocalMachine.CreateSubKey(RUNONCE_KEY)
        If prompt Then
            runOnce.SetValue(RUNONCE_VALUE, """" & Application.ExecutablePath & """ " & CInt(CommandLineArguments.DisplayPrompt))
        Else
            runOnce.DeleteValue(RUNONCE_VALUE, False)
        End If
        runOnce.Close()
    End Sub

    ''' <summary>The program starts again, with no argument, after the reboot that loads its disk driver.</summary>
    Private Sub SetEzMigrationToRunOnceAfterIntialReboot()
        Dim runOnce As RegistryKey = Registry.LocalMachine.CreateSubKey(RUNONCE_KEY)
        runOnce.SetValue(RUNONCE_VALUE, """" & Application.ExecutablePath & """")
        runOnce.Close()
    End Sub

#End Region

#Region " Panels and navigation "

    Private Sub LoadPanel(ByVal panel As Panel)
        If panel Is PanelHomeScreen Then
            LoadPanelHomeScreen()
        ElseIf panel Is PanelCopyDrive Then
            LoadPanelCopyDrive()
        ElseIf panel Is PanelManagePartitions Then
            LoadPanelManagePartitions()
        ElseIf panel Is PanelHelp Then
            LoadPanelHelp()
        Else
            SetCurrentScreen(panel)
        End If
    End Sub

    ''' <summary>Shows one screen, hides the others and opens the explorer bar group keyed by its name.</summary>
    Private Sub SetCurrentScreen(ByVal panel As Panel)
        For Each screen As Panel In New Panel() {PanelHomeScreen, PanelCopyDrive, PanelManagePartitions, PanelHelp, PanelProgress}
            screen.Visible = screen Is panel
        Next
        panel.BringToFront()
        _CurrentPanel = panel

        For Each group As UltraExplorerBarGroup In ebExplorer.Groups
            If group.Key = panel.Name Then ebExplorer.SelectedGroup = group
        Next
    End Sub

    Private Function GetNavButton(ByVal button As NavButtons) As UltraButton
        Select Case button
            Case NavButtons.Back
                Return btnBack
            Case NavButtons.Cancel
                Return btnCancel
            Case Else
                Return btnForward
        End Select
    End Function

    Private Sub EnableNavButton(ByVal button As NavButtons)
        _ButtonStateHelper.SetButtonState(GetNavButton(button), ButtonStates.Enabled)
    End Sub

    Private Sub DisableNavButton(ByVal button As NavButtons)
        _ButtonStateHelper.SetButtonState(GetNavButton(button), ButtonStates.Disabled)
    End Sub

    Private Sub FocusNavButton(ByVal button As NavButtons)
        _ButtonStateHelper.SetButtonState(GetNavButton(button), ButtonStates.Focused)
    End Sub

    Private Sub SetNavButtonToolTip(ByVal button As NavButtons, ByVal text As String)
        SetToolTip(GetNavButton(button), text)
    End Sub

    Public Sub SetToolTip(ByVal ctrl As Control, ByVal text As String)
        ToolTipManager.SetUltraToolTip(ctrl, New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(text, Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.True))
    End Sub

    Private Sub SetExplorerBar(ByVal enabled As Boolean)
        ebExplorer.Enabled = enabled
    End Sub

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        If _CurrentPanel Is PanelHelp Then
            PanelHelp_Back()
        ElseIf _CurrentPanel Is PanelManagePartitions Then
            PanelManagePartitions_Back()
        ElseIf _CurrentPanel Is PanelCopyDrive Then
            LoadPanel(PanelHomeScreen)
        End If
    End Sub

    Private Sub btnForward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnForward.Click
        If _CurrentPanel Is PanelManagePartitions Then
            PanelManagePartitions_Forward()
        ElseIf _CurrentPanel Is PanelCopyDrive Then
            PanelCopyDrive_ShowConfirmation(True)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If _CurrentPanel Is PanelProgress Then
            PanelProgress_Cancel()
        ElseIf _CurrentPanel Is PanelManagePartitions Then
            PanelManagePartitions_Cancel()
        End If
    End Sub

    ''' <summary>A group opens the screen its key names; "View Tutorial" has no screen and opens the tutorial.</summary>
    Private Sub ebExplorer_GroupClick(ByVal sender As Object, ByVal e As GroupEventArgs) Handles ebExplorer.GroupClick
        Dim screens() As Control = Me.Controls.Find(e.Group.Key, False)
        If screens.Length > 0 AndAlso TypeOf screens(0) Is Panel Then
            LoadPanel(CType(screens(0), Panel))
        Else
            Try
                System.Diagnostics.Process.Start("IExplore", GetEzMigrationInstalledPath() & "Tutorial")
            Catch ex As Exception
                WriteToLog("View Tutorial -> " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub MessageQueueTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MessageQueueTimer.Tick
        WebServices.MessageQueue.CheckForMessages()
    End Sub

    Private Sub BtnBootEditor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBootEditor.Click
        Dim editor As New BCDEdit
        editor.ShowDialog(Me)
    End Sub

    Private Sub DisplayPopup(ByVal popup As Control)
        PopupManager.PopupControl = popup
        PopupManager.Show()
    End Sub

    Private Sub ClosePopup()
        PopupManager.Close()
    End Sub

#End Region

#Region " Panel Copy Drive "

    ''' <summary>
    ''' Fills the disk list with one tile per fixed disk (drag a tile onto the Source or Target slot)
    ''' and empties both slots.
    ''' </summary>
    Private Sub LoadPanelCopyDrive()
        pnlDiskDrives.Controls.Clear()
        For Each disk As Utilities.DiskDrive In DiskManager.GetDisks()
            Dim tile As New UltraButton
            tile.Size = New Size(DISK_TILE_SIZE, DISK_TILE_SIZE)
            tile.Text = disk.Model
            tile.TextAlign = ContentAlignment.BottomCenter
            tile.ImageAlign = ContentAlignment.TopCenter
            If DiskManager.ContainsSystemVolume(disk) Then
                tile.Image = AppResources.Images.SystemDrive
            Else
                tile.Image = AppResources.Images.DiskDrive
            End If
            tile.Tag = disk
            SetToolTip(tile, disk.Model & " (" & disk.DiskType & ")" & vbNewLine & "Drag this drive to the Source Drive or Target Drive box.")
            AddHandler tile.MouseDown, AddressOf DiskTile_MouseDown
            pnlDiskDrives.Controls.Add(tile)
        Next

        For Each slot As UltraButton In New UltraButton() {btnSourceDisk, btnDestinationDisk}
            slot.Tag = Nothing
            slot.Text = String.Empty
            slot.Image = Nothing
        Next

        PanelCopyDrive_ShowConfirmation(False)
        SetCurrentScreen(PanelCopyDrive)

        EnableNavButton(NavButtons.Back)
        DisableNavButton(NavButtons.Cancel)
        DisableNavButton(NavButtons.Forward)
        SetNavButtonToolTip(NavButtons.Back, "Return to Overview")
        SetNavButtonToolTip(NavButtons.Forward, "Copy the source drive to the target drive")
    End Sub

    Private Sub DiskTile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso Not pnlCopyDriveConfirmation.Visible Then
            DragControl(sender)
        End If
    End Sub

    Private Sub DiskSlot_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles btnSourceDisk.DragEnter, btnDestinationDisk.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' The drop target of a disk tile: the disk goes into the slot's Tag and shows there. Forward
    ''' is enabled once both slots hold a disk.
    ''' </summary>
    Private Sub DiskSlot_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSourceDisk.MouseEnter, btnDestinationDisk.MouseEnter
        Dim tile As Control = Nothing
        Dim dropPoint As Point
        If Not IsDragAndDropOperation(tile, dropPoint) Then Return
        If Not TypeOf tile.Tag Is Utilities.DiskDrive Then Return

        Dim slot As UltraButton = CType(sender, UltraButton)
        Dim disk As Utilities.DiskDrive = CType(tile.Tag, Utilities.DiskDrive)
        slot.Tag = disk
        slot.Text = disk.Model
        slot.Image = CType(tile, UltraButton).Image

        If btnSourceDisk.Tag IsNot Nothing AndAlso btnDestinationDisk.Tag IsNot Nothing Then
            FocusNavButton(NavButtons.Forward)
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the "all data on the target will be replaced" question. While it shows, the
    ''' other ways out are closed.
    ''' </summary>
    Private Sub PanelCopyDrive_ShowConfirmation(ByVal show As Boolean)
        lblCopyDriveConfirmation.Text = AppResources.Messages.VerifyDataMigration
        pnlCopyDriveConfirmation.Visible = show
        SetExplorerBar(Not show)
        If show Then
            pnlCopyDriveConfirmation.BringToFront()
            DisableNavButton(NavButtons.Back)
            DisableNavButton(NavButtons.Forward)
        ElseIf _CurrentPanel Is PanelCopyDrive Then
            EnableNavButton(NavButtons.Back)
            If btnSourceDisk.Tag IsNot Nothing AndAlso btnDestinationDisk.Tag IsNot Nothing Then
                EnableNavButton(NavButtons.Forward)
            End If
        End If
    End Sub

    ''' <summary>Stops a running copy: the imaging callback hands the cancel code back, the file copy stops.</summary>
    Private Sub PanelCopyDrive_Cancel()
        CancelImageRequest = True
        If EzFileCopy.IsBusy Then EzFileCopy.CancelAsync()
        Try
            DiskManager.CancelCurrentOperation()
        Catch ex As Exception
            WriteToLog("PanelCopyDrive_Cancel -> " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the source disk onto the target through the imaging engine, reporting to
    ''' DriveCloning_ImagingProgress. A GPT copy gets a disk GUID of its own.
    ''' </summary>
    Private Function CloneDrive() As Integer
        Dim request As New EzUtilities.DiskImage.ImageRequestParameters
        request.FunctionType = SOLROTIA.DataType.Enums.RequestType.Backup
        request.BackupMode = SOLROTIA.DataType.Enums.BackupModes.ImageBackup
        request.RefreshDisk = 1
        Dim buffer() As Byte = request.GetByte()
        Dim progress As New ImagingProgressCallback(AddressOf DriveCloning_ImagingProgress)
        Dim result As Integer

        CancelImageRequest = False
        If SourceDrive.PartitinStyle = SOLROTIA.DataType.Enums.PartitionStyles.GPT Then
            result = DuplicateDiskData_B(buffer(0), progress, SourceDrive.SymbolicName, targetDrive.SymbolicName, Guid.NewGuid())
        Else
            result = DuplicateDiskData_A(buffer(0), progress, SourceDrive.SymbolicName, targetDrive.SymbolicName)
        End If
        GC.KeepAlive(progress)
        Return result
    End Function

#End Region

#Region " Panel Manage Partitions "

    ''' <summary>Places a generated disk box below the one before it and adds it to the disk map.</summary>
    Private Sub AddDiskGroupBoxToScreen(ByVal groupBox As DiskGroupBox)
        Dim index As Integer = CType(groupBox.GroupBox.Tag, Utilities.DiskDrive).DiskIndex
        Dim location As New Point(DISK_GROUPBOX_X, _DiskGroupBoxes(index - 1).GroupBox.Bounds.Bottom + DISK_GROUPBOX_SPACING)
        groupBox.GroupBox.Location = location
        _DiskGroupBoxes(index).OriginalLocation = location
        pnlDiskContainer.Controls.Add(groupBox.GroupBox)
    End Sub

#End Region

End Class
