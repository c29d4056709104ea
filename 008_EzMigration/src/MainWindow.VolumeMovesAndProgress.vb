' Runs the partition-manager volume moves and the data-migration progress screen for the main
' window. For a move, one of the context-menu handlers adds zero-width scroll labels next to the
' chosen volume and its neighbour and puts the trackbar beside them. Later, a move routine sends
' the request to DiskManager, rescans the disk, and either reports the result or forces a reboot.
' The Yes/No confirmation buttons run or abandon the queued partition operation on a background
' worker. The progress screen shares _CurrentOperation and _OperationCancelled with the
' cancel-confirmation buttons, and an advertisement video plays in the progress box.
#Region " Imports "

Imports System.Runtime.InteropServices
Imports System.Threading
Imports EzMigration.Utilities
Imports System.IO
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Management
Imports System.Net.NetworkInformation
Imports Infragistics.Win.Misc

#End Region

Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

#Region " Helper Methods "

    ''' <summary>
    ''' Builds and runs a rightward move between the context-menu volume and the volume held by the
    ''' scroll label. It assumes BtnMoveVolumeToTheRight_Click ran first, so _ScrollVolumeLabel.Tag
    ''' holds the right-hand neighbour. Results go back to the caller through the three ByRef
    ''' arguments.
    ''' </summary>
    Private Sub MoveRequestedVolumeToTheRight(ByRef message As String, ByRef title As String, ByRef icon As MessageBoxIcon)
        Dim operation As Utilities.MoveVolumeOperation
        Dim returnCode As Utilities.DiskManagerCodes
        Dim TargetVolume As Volume
        Dim contextVolume As UltraLabel = CType(pnlPartitionManagerContextMenu.Tag, UltraLabel)

        ' _TempDisk must be set before the move, because CheckstatusAnsRescannDevice rescans this
        ' disk afterwards.
        _TempDisk = GetDiskForVolumeLabel(contextVolume)

        Dim srcVolume As Volume = CType(contextVolume.Tag, Volume)
        TargetVolume = CType(_ScrollVolumeLabel.Tag, Volume)

        operation = New Utilities.MoveVolumeOperation
        ' The neighbour's ID goes in Volume and the context volume's ID in Partition. Both are
        ' narrowed to Byte, so an ID above 255 throws OverflowException.
        operation.Volume = CType(TargetVolume.VolumeID, Byte)
        operation.Application = Utilities.DiskManagerApplication.VolumeManager
        operation.Device = TargetVolume.DiskIndex
        operation.Partition = CType(srcVolume.VolumeID, Byte)
        operation.CommandCode = 5
        operation.SubCommandCode = 2
        operation.NewLBALocation = 0
        ' The trackbar value is passed as the position and is also narrowed to Byte.
        operation.Position = CType(tbPartitionExpander.Value, Byte)
        operation.Direction = Utilities.DirectionType.Right

        ' Locks out the other disks' group boxes while this disk's move runs;
        ' MoveVolume_ProgressChanged receives progress during the call.
        DisableNonActiveDiskGroupBoxes(TargetVolume.DiskIndex)
        returnCode = Utilities.DiskManager.MoveVolume(operation, AddressOf MoveVolume_ProgressChanged)

        CheckstatusAnsRescannDevice(returnCode, message, title, icon)

    End Sub

    ''' <summary>
    ''' Turns a DiskManager return code into message, title and icon, then always rescans _TempDisk,
    ''' whether the move succeeded or failed. Err_InvalidPartitionStructure gets its own message.
    ''' Any other failure appends the numeric code, so a code of 7 reads "... Error code: 7".
    ''' </summary>
    Private Sub CheckstatusAnsRescannDevice(ByVal returnCode As Utilities.DiskManagerCodes, ByRef message As String, _
                        ByRef title As String, ByRef icon As MessageBoxIcon)
        message = AppResources.Messages.VolumeMoveSuccess
        title = "Success"
        icon = MessageBoxIcon.Asterisk

        If returnCode = Utilities.DiskManagerCodes.Err_InvalidPartitionStructure Then
            message = AppResources.Messages.VolumeMoveInvalidPartition
            title = "Failed"
            icon = MessageBoxIcon.Error
        ElseIf returnCode <> Utilities.DiskManagerCodes.Success Then
            message = AppResources.Messages.VolumeMoveUnknownError & " Error code: " & CType(returnCode, Integer)
            title = "Failed"
            icon = MessageBoxIcon.Error
        End If

        pbPartitionManager.Value = 100
        pbPartitionManager.Text = "Rescanning disk..."
        ' RefreshDisk's result decides whether a reboot is needed. The pending move is cleared
        ' here, so it is not replayed later.
        _RequiresReboot = DiskManager.RefreshDisk(_TempDisk, _TempDisk, False)
        _PendingMoveOperation = Nothing

        If Not _RequiresReboot Then
            If returnCode = Utilities.DiskManagerCodes.Success Then message = AppResources.Messages.VolumeMoveSuccess
        Else
            ' On reboot, the user is told first and a startup prompt is set. End then stops the
            ' application at once, so the caller never sees message, title or icon.
            DisplayNotice(Me, AppResources.Messages.RebootRequired)
            PromptAtStartup(True)
            DiskManager.RebootSystem()
            End
        End If

    End Sub

    ''' <summary>
    ''' Runs the move stored in _PendingMoveOperation against _TempDisk; both must be set by the
    ''' caller. Unlike CheckstatusAnsRescannDevice, it leaves icon untouched on success, so the
    ''' caller's value stands.
    ''' </summary>
    Private Sub MoveRequestedVolume(ByRef message As String, ByRef title As String, ByRef icon As MessageBoxIcon)
        message = AppResources.Messages.VolumeMoveSuccess
        title = "Success"

        Dim returnCode As Utilities.DiskManagerCodes = DiskManager.MoveVolume(_PendingMoveOperation, AddressOf MoveVolume_ProgressChanged)

        If returnCode = Utilities.DiskManagerCodes.Err_InvalidPartitionStructure Then
            message = AppResources.Messages.VolumeMoveInvalidPartition
            title = "Failed"
            icon = MessageBoxIcon.Error
        ElseIf returnCode <> Utilities.DiskManagerCodes.Success Then
            message = AppResources.Messages.VolumeMoveUnknownError & " Error code: " & CType(returnCode, Integer)
            title = "Failed"
            icon = MessageBoxIcon.Error
        End If

        ' On any failure it returns before rescanning, which leaves _PendingMoveOperation set and
        ' the disk unrescanned.
        If Not returnCode = Utilities.DiskManagerCodes.Success Then Exit Sub

        pbPartitionManager.Value = 100
        pbPartitionManager.Text = "Rescanning disk..."
        _RequiresReboot = DiskManager.RefreshDisk(_TempDisk, _TempDisk, False)
        _PendingMoveOperation = Nothing

        If Not _RequiresReboot Then
            ' Reaching this line means the move succeeded and no reboot is needed, so the success
            ' text is set again.
            message = AppResources.Messages.VolumeMoveSuccess
        Else
            DisplayNotice(Me, AppResources.Messages.RebootRequired)
            PromptAtStartup(True)
            DiskManager.RebootSystem()
            End
        End If
    End Sub

#End Region

#Region " Panel Manage Partitions Confirmation "

    Private Sub btnManagePartitionsYes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnManagePartitionsYes.Click
        ContinueWithDisManagerRequest()
    End Sub

    Private Sub btnManagePartitionsNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnManagePartitionsNo.Click
        QuitDisManagerRequest()
    End Sub

    ''' <summary>
    ''' Abandons the confirmed operation and restores the partition panel.
    ''' </summary>
    Private Sub QuitDisManagerRequest()
        pnlManagePartitionsConfirmation.Hide()
        If _CurrentPartitionOperation.Operation = PartitionManagerOperations.ExpandVolume Then
            tbPartitionExpander.Visible = True
        End If
        _CurrentPartitionOperation.Operation = PartitionManagerOperations.Idle
        EnableNavButton(NavButtons.Back)
        SetExplorerBar(True)
        ShowAllDiskGroupBoxes()

        ' Puts the active disk's group box back at its original location.
        _DiskGroupBoxes(_CurrentPartitionOperation.DiskIndex).GroupBox.Location = _DiskGroupBoxes(_CurrentPartitionOperation.DiskIndex).OriginalLocation
        PanelManagePartitions_Cancel()
    End Sub


    ''' <summary>
    ''' Shows the progress bar over the active disk's group box, then runs the partition operation.
    ''' If the license is neither activated nor in full-demo mode, it asks for activation first.
    ''' Anything other than Activated resets the operation and returns to the home screen.
    ''' </summary>
    Private Sub ContinueWithDisManagerRequest()
        pnlManagePartitionsConfirmation.Hide()
        PositionProgressBarForDiskGroupBox(_DiskGroupBoxes(_CurrentPartitionOperation.DiskIndex))
        If Not System.Environment.MachineName = "DEVBOX-PC" Then
            If Not SOLROTIA.DataType.GlobalModeul.LicenseSystem.IsActivated AndAlso Not SOLROTIA.DataType.GlobalModeul.LicenseSystem.AllowFullDemo Then
                Dim result As Licensing.Licensing.ActivationStatus = ActivationDialog.ShowActivationDialog()
                If Not result = Licensing.Licensing.ActivationStatus.Activated Then
                    PanelManagePartitions_ResetOperation()
                    LoadPanel(PanelHomeScreen)
                    Exit Sub
                End If
            End If
        End If
        ' The worker runs in the background while this loop pumps window messages with DoEvents.
        ' The UI stays responsive, but this method does not return until the worker finishes.
        PartitionManagerWorker.RunWorkerAsync()
        While PartitionManagerWorker.IsBusy
            Application.DoEvents()
        End While

        ' _RequiresReboot is read only after the worker completes; otherwise the disk's group box
        ' is rebuilt from freshly fetched disk data.
        If _RequiresReboot Then
            DisplayNotice(Me, AppResources.Messages.RebootRequired)
            DiskManager.RebootSystem()
        Else
            RebuildDiskGroupBox(DiskManager.GetDisk(_CurrentPartitionOperation.DiskIndex))
        End If
    End Sub

#End Region

#Region " Panel Edit Partitions "

#Region " Explorer Bar "
    ''' <summary>
    ''' The Volume comes from the clicked control's Tag through late binding. After the wizard's
    ''' shared CreateNewPartition call, the whole manage-partitions panel is reloaded.
    ''' </summary>
    Private Sub btnCreateNewPartition_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCreateNewPartition.Click
        Dim volume As Volume = CType(sender.Tag, Volume)
        Dim wizard As New DiskManagerWizard
        DiskManagerWizard.CreateNewPartition(volume)
        LoadPanelManagePartitions()
    End Sub

#End Region

#Region " Context Menu "

    ''' <summary>
    ''' Prepares a leftward move. Labels are found by name: for a context volume with VolumeID 3,
    ''' the neighbour is VOLUME_LABEL_NAME &amp; "2" and the requested one is VOLUME_LABEL_NAME
    ''' &amp; "3". Zero-width header and volume scroll labels are added at the right edge of the
    ''' requested volume, tagged with the left neighbour's Volume.
    ''' </summary>
    Private Sub BtnMoveVolumeToTheLeft_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnMoveVolumeToTheLeft.Click
        ClosePopup()
        pnlPartitionManagerContextMenu.Enabled = False
        Dim contextVolume As UltraLabel = CType(pnlPartitionManagerContextMenu.Tag, UltraLabel)
        Dim destVolume As Volume = CType(contextVolume.Tag, Volume)

        ' There is no check that a label for VolumeID - 1 exists, so this relies on the menu only
        ' offering the move when a left neighbour is present.
        Dim leftVolumeLabel As UltraLabel = CType(contextVolume.Parent.Controls(VOLUME_LABEL_NAME & (destVolume.VolumeID - 1).ToString), UltraLabel)
        Dim srcVolume As Volume = CType(leftVolumeLabel.Tag, Volume)

        Dim leftHeaderLabel As UltraLabel = CType(contextVolume.Parent.Controls(VOLUME_HEADER_NAME & (destVolume.VolumeID - 1).ToString), UltraLabel)
        _LeftVolumeHeader = leftHeaderLabel
        _LeftVolumeLabel = leftVolumeLabel

        _ReqVolumeHeader = CType(contextVolume.Parent.Controls(VOLUME_HEADER_NAME & (destVolume.VolumeID).ToString), UltraLabel)
        _ReqVolumeLabel = CType(contextVolume.Parent.Controls(VOLUME_LABEL_NAME & (destVolume.VolumeID).ToString), UltraLabel)

        'Create a new header label
        Dim volumeLabel As New UltraLabel
        Dim headerLabel As New UltraLabel
        volumeLabel.Appearance.BackColor = Color.FromArgb(200, 200, 200)
        headerLabel.Appearance.BackColor = Color.Black
        headerLabel.Appearance.BorderColor = AppResources.Colors.Black
        ' The header scroll label starts at the requested header's right edge with zero width.
        headerLabel.Location = New Point(_ReqVolumeHeader.Bounds.Right, _ReqVolumeHeader.Location.Y)
        headerLabel.Size = _LeftVolumeHeader.Size
        headerLabel.Width = 0
        headerLabel.Name = "lblHeaderLeftScroll"
        contextVolume.Parent.Controls.Add(headerLabel)


        'Create a new volume label
        volumeLabel.AllowDrop = True
        volumeLabel.Appearance.BackColor2 = AppResources.Colors.LightGray
        volumeLabel.Appearance.BackColorDisabled = AppResources.Colors.LightGray
        volumeLabel.Appearance.FontData.Name = AppResources.Fonts.DefaultFontName
        volumeLabel.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        volumeLabel.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        volumeLabel.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        volumeLabel.Location = New Point(_ReqVolumeLabel.Bounds.Right, _ReqVolumeLabel.Location.Y)
        volumeLabel.Size = _LeftVolumeLabel.Size
        volumeLabel.Width = 0
        volumeLabel.Name = "lblVolumeLeftScroll"
        volumeLabel.Tag = srcVolume
        contextVolume.Parent.Controls.Add(volumeLabel)

        _ScrollVolumeLabel = volumeLabel
        _ScrollHeaderLabel = headerLabel

        ' The scroll label then takes the left neighbour's Appearance object and height, keeps
        ' width 0, and is renamed.
        _ScrollVolumeLabel.Appearance = _LeftVolumeLabel.Appearance
        _ScrollVolumeLabel.Size = _LeftVolumeLabel.Size
        _ScrollVolumeLabel.Width = 0
        _ScrollVolumeLabel.Name = "lblVolumeRightScroll"

        ' The neighbour's width and the requested volume's width and location are saved in form
        ' fields before anything is resized.
        _LeftVolumeBaseWidth = _LeftVolumeLabel.Size.Width
        _ReqVolumeBaseWidth = _ReqVolumeLabel.Size.Width
        _ReqVolumeBasePoint = _ReqVolumeLabel.Location

        PositionTrackBarForVolumeLabel(_LeftVolumeHeader.Size.Width, leftVolumeLabel, True)
        ' Moves the mouse pointer onto the trackbar. The trackbar and panel locations are summed
        ' into form client coordinates, offset 13 pixels right and down, then converted to screen
        ' coordinates.
        Cursor.Position = PointToScreen(tbPartitionExpander.Location + PanelManagePartitions.Location + New Size(13, 13))
        ' The trackbar's Tag records which direction this move goes.
        tbPartitionExpander.Tag = "Move To The Left"

        DisableNonActiveDiskGroupBoxes(GetDiskForVolumeLabel(contextVolume).DiskIndex)
        FocusNavButton(NavButtons.Cancel)
    End Sub
    ''' <summary>
    ''' Mirror of the leftward handler for the volume at VolumeID + 1. Here the context volume is
    ''' treated as the left label, and the zero-width scroll labels start at its own location,
    ''' tagged with the right neighbour's Volume for MoveRequestedVolumeToTheRight to read.
    ''' </summary>
    Private Sub BtnMoveVolumeToTheRight_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnMoveVolumeToTheRight.Click
        ClosePopup()
        pnlPartitionManagerContextMenu.Enabled = False

        Dim contextVolume As UltraLabel = CType(pnlPartitionManagerContextMenu.Tag, UltraLabel)
        Dim destVolume As Volume = CType(contextVolume.Tag, Volume)

        Dim RightVolumeLabel As UltraLabel = CType(contextVolume.Parent.Controls(VOLUME_LABEL_NAME & (destVolume.VolumeID + 1).ToString), UltraLabel)
        Dim srcVolume As Volume = CType(RightVolumeLabel.Tag, Volume)

        Dim rightHeaderLabel As UltraLabel = CType(contextVolume.Parent.Controls(VOLUME_HEADER_NAME & (destVolume.VolumeID + 1).ToString), UltraLabel)
        _RightHeaderLabel = rightHeaderLabel
        _LeftVolumeHeader = CType(contextVolume.Parent.Controls(VOLUME_HEADER_NAME & (destVolume.VolumeID).ToString), UltraLabel)

        _LeftVolumeLabel = contextVolume
        _RightVolumeLabel = RightVolumeLabel

        'Create a new header label
        Dim volumeLabel As New UltraLabel
        Dim headerLabel As New UltraLabel
        volumeLabel.Appearance.BackColor = Color.FromArgb(200, 200, 200)
        headerLabel.Appearance.BackColor = Color.Black
        headerLabel.Appearance.BorderColor = AppResources.Colors.Black
        headerLabel.Location = _LeftVolumeHeader.Location
        headerLabel.Size = _LeftVolumeHeader.Size
        headerLabel.Width = 0
        headerLabel.Name = "lblHeaderRightScroll"
        contextVolume.Parent.Controls.Add(headerLabel)


        'Create a new volume label
        volumeLabel.AllowDrop = True
        volumeLabel.Appearance.BackColor2 = AppResources.Colors.LightGray
        volumeLabel.Appearance.BackColorDisabled = AppResources.Colors.LightGray
        volumeLabel.Appearance.FontData.Name = AppResources.Fonts.DefaultFontName
        volumeLabel.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        volumeLabel.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        volumeLabel.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        volumeLabel.Location = _LeftVolumeLabel.Location
        volumeLabel.Size = _LeftVolumeLabel.Size
        volumeLabel.Width = 0
        volumeLabel.Name = "lblVolumeRightScroll"
        volumeLabel.Tag = srcVolume
        contextVolume.Parent.Controls.Add(volumeLabel)

        _ScrollVolumeLabel = volumeLabel
        _ScrollHeaderLabel = headerLabel

        ' Saves both volumes' starting widths and locations before the trackbar changes anything.
        _LeftVolumeBaseWidth = contextVolume.Size.Width
        _RightVolumeBaseWidth = RightVolumeLabel.Size.Width
        _RightVolumeBasePoint = RightVolumeLabel.Location
        _LeftVolumeBasePoint = contextVolume.Location

        PositionTrackBarForVolumeLabel(contextVolume.Size.Width, RightVolumeLabel, False)
        Cursor.Position = PointToScreen(tbPartitionExpander.Location + PanelManagePartitions.Location + New Size(13, 13))
        tbPartitionExpander.Tag = "Move To The Right"

        DisableNonActiveDiskGroupBoxes(GetDiskForVolumeLabel(contextVolume).DiskIndex)
        FocusNavButton(NavButtons.Cancel)
    End Sub

#End Region

#End Region

#Region " Manage Data Migration "

#Region " Advertisment "

    Private WithEvents wmAdPlayer As AxWMPLib.AxWindowsMediaPlayer
    Private WithEvents AdVideoTimer As System.Windows.Forms.Timer

#End Region

#Region " Progress "
    ''' <summary>
    ''' Thin wrapper over pbProgress.Value, so callers set progress without touching the control.
    ''' </summary>
    Private Property ProgressPercent() As Integer
        Get
            Return pbProgress.Value
        End Get
        Set(ByVal value As Integer)
            pbProgress.Value = value
        End Set
    End Property

    Private Property ProgressStatus() As String
        Get
            Return lblProgressStatus.Text
        End Get
        Set(ByVal value As String)
            lblProgressStatus.Text = value
        End Set
    End Property

    Private Property ProgressVisible() As Boolean
        Get
            Return pbProgress.Visible
        End Get
        Set(ByVal value As Boolean)
            pbProgress.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Switches the window to the progress screen for one operation. It clears the cancel flag and
    ''' records the operation for btnCancelYes_Click. It disables Back and Forward, enables Cancel
    ''' only when asked, resets the bar and status, and starts the advert.
    ''' </summary>
    Private Sub StartProgressMonitor(ByVal operationToMonitor As Operation, ByVal enableCancel As Boolean)
        _OperationCancelled = False
        _CurrentOperation = operationToMonitor

        If enableCancel Then
            EnableNavButton(NavButtons.Cancel)
        End If

        DisableNavButton(NavButtons.Back)
        DisableNavButton(NavButtons.Forward)
        SetExplorerBar(False)
        ' Only DataMigration sets a header; other operations keep whatever text the header already
        ' had.
        Select Case operationToMonitor
            Case Operation.DataMigration
                lblProgressHeader.Text = "Migrating Your Data..."
        End Select

        ProgressStatus = String.Empty
        ProgressPercent = 0
        ProgressVisible = True

        SetCurrentScreen(PanelProgress)
        StartAdvertisement()
    End Sub

    ''' <summary>
    ''' Reverses most of StartProgressMonitor and returns to Idle. Back and Forward are not
    ''' re-enabled here.
    ''' </summary>
    Private Sub StopProgressMonitor()
        DisableNavButton(NavButtons.Cancel)
        SetExplorerBar(True)
        StopAdvertisement()
        _CurrentOperation = Operation.Idle
    End Sub

    Private Sub ShowWaitCursor()
        Cursor.Current = Cursors.WaitCursor
    End Sub
    Private Sub ShowDefaultCursor()
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region " Advertisment "

    ''' <summary>
    ''' Skipped on Server 2008, matching the same check in StopAdvertisement. Otherwise it builds
    ''' the media player in the progress box from the form's stored OcxState and sets it to loop.
    ''' Errors are only written to the debug log.
    ''' </summary>
    Private Sub StartAdvertisement()
        If Win32.Windows.GetVersion = Win32.WindowsVersions.Server2008 Then Exit Sub
        Try
            wmAdPlayer = New AxWMPLib.AxWindowsMediaPlayer()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainWindow))
            pnlProgressBox.Controls.Add(wmAdPlayer)
            CType(wmAdPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
            wmAdPlayer.Enabled = True
            wmAdPlayer.Location = New System.Drawing.Point(80, 45)
            wmAdPlayer.Name = "wmAdPlayer"
            wmAdPlayer.OcxState = CType(resources.GetObject("wmAdPlayer.OcxState"), System.Windows.Forms.AxHost.State)
            wmAdPlayer.Size = New System.Drawing.Size(209, 225)
            wmAdPlayer.TabIndex = 28
            wmAdPlayer.BringToFront()
            wmAdPlayer.Visible = True

            wmAdPlayer.settings.setMode("loop", True)
            ' When the player reports being online it streams the remote video. Otherwise it uses
            ' the local DEFAULT_AD file, and if that file is missing it removes the player and
            ' returns without starting the timer.
            If wmAdPlayer.isOnline = True Then
                wmAdPlayer.URL = "http://media.example/videos/EzMigration_Ad.wmv"
            Else
                If File.Exists(DEFAULT_AD) Then
                    wmAdPlayer.URL = DEFAULT_AD
                Else
                    pnlProgressBox.Controls.Remove(wmAdPlayer)
                    Exit Sub
                End If
            End If
            wmAdPlayer.Ctlcontrols.play()
            ' The timer polls every 10 ms so AdVideoTimer_Tick can pause the video near its end.
            AdVideoTimer.Interval = 10
            AdVideoTimer.Start()
        Catch ex As Exception
            WriteToDebug("Error loading media player: " & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Stops the timer and the video, then removes and disposes the player. If Start skipped
    ''' creation, the call that throws is logged and swallowed.
    ''' </summary>
    Private Sub StopAdvertisement()
        If Win32.Windows.GetVersion = Win32.WindowsVersions.Server2008 Then Exit Sub

        Try
            AdVideoTimer.Stop()
            wmAdPlayer.Ctlcontrols.stop()
            pnlProgressBox.Controls.Remove(wmAdPlayer)
            wmAdPlayer.Dispose()
        Catch ex As Exception
            WriteToDebug("Error removing media player: " & vbCrLf & ex.ToString)
        End Try
    End Sub

#End Region

#Region " Panel Copy Drive "

    Private Sub PanelProgress_Cancel()
        pnlConfirmCancel.BringToFront()
        pnlConfirmCancel.Show()
    End Sub

    ''' <summary>
    ''' Confirms cancellation. It zeroes progress, disables Cancel and sets _OperationCancelled
    ''' before dispatching on _CurrentOperation; only DataMigration has a cancel routine.
    ''' </summary>
    Private Sub btnCancelYes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelYes.Click
        pnlConfirmCancel.Hide()
        ProgressPercent = 0
        DisableNavButton(NavButtons.Cancel)
        _OperationCancelled = True

        Select Case _CurrentOperation
            Case Operation.DataMigration

                PanelCopyDrive_Cancel()
        End Select


    End Sub
    Private Sub btnCancelNo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelNo.Click
        pnlConfirmCancel.Hide()
    End Sub

    ''' <summary>
    ''' Restarts the end-watch timer when playback is running, is more than 0.7 s from the end, and
    ''' did not come from a pause. Any other state change just records the state for the next event.
    ''' </summary>
    Private Sub wmAdPlayer_PlayStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles wmAdPlayer.PlayStateChange
        If wmAdPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying AndAlso _
           wmAdPlayer.Ctlcontrols.currentPosition <= (wmAdPlayer.currentMedia.duration - 0.7) AndAlso _
           Not _PreviousAdPlayState = WMPLib.WMPPlayState.wmppsPaused Then
            AdVideoTimer.Start()
        Else
            _PreviousAdPlayState = wmAdPlayer.playState
        End If
    End Sub

    ''' <summary>
    ''' Pauses the video once it passes 0.7 s before its end and stops polling. For a 30 s clip that
    ''' happens after position 29.3. Errors are shown in a message box.
    ''' </summary>
    Private Sub AdVideoTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles AdVideoTimer.Tick
        Try
            If wmAdPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                If wmAdPlayer.Ctlcontrols.currentPosition > (wmAdPlayer.currentMedia.duration - 0.7) Then
                    wmAdPlayer.Ctlcontrols.pause()
                    AdVideoTimer.Stop()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#End Region

#Region " Nested Types "

    Partial Public Class ButtonStateHelper
        ''' <summary>
        ''' Three preset button looks, filled in once by the constructor and reused on every call.
        ''' </summary>
        Private _DisabledState As ButtonState
        Private _EnabledState As ButtonState
        Private _FocusedState As ButtonState

        Public Sub New()
            LoadDisabledState()
            LoadEnabledState()
            LoadFocusedState()
        End Sub

        ''' <summary>
        ''' Applies the preset that matches the requested state; a state outside the three cases
        ''' leaves the button unchanged.
        ''' </summary>
        Public Sub SetButtonState(ByRef button As Infragistics.Win.Misc.UltraButton, ByVal state As ButtonStates)
            Select Case state
                Case ButtonStates.Disabled : ApplyStateToButton(_DisabledState, button)
                Case ButtonStates.Enabled : ApplyStateToButton(_EnabledState, button)
                Case ButtonStates.Focused : ApplyStateToButton(_FocusedState, button)
            End Select
        End Sub

    End Class

#End Region

End Class
