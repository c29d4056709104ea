' Code-behind for the partition manager panel, which lets the user stage a volume move by drag and
' drop, an expansion through a trackbar, a move left or right, or a conversion to NTFS. Menu and
' mouse handlers record the chosen volume label in pnlPartitionManagerContextMenu.Tag and save the
' labels' starting widths and positions. PanelManagePartitions_Forward turns that staged state
' into _CurrentPartitionOperation and shows the confirmation panel. PanelManagePartitions_Cancel
' restores the saved geometry and redraws the disk from _TempDisk. While _PendingMoveOperation is
' set, new drags are blocked and Forward treats the move as the operation to confirm.
Imports EzMigration.Utilities
Imports EzUtilities.Diagnostics


Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    Private Function GetOriginPointForVolumeLabel(ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel) As Point


        Dim OriginX As Integer
        Dim OriginY As Integer

        ' Adds up the Bounds offsets of the label and its three ancestors, plus the panel's own
        ' offset. The result is the label's position in the coordinates of the panel's parent only
        ' when the label sits exactly three containers deep inside PanelManagePartitions.
        OriginX += Me.PanelManagePartitions.Bounds.Left

        OriginX += volumeLabel.Parent.Parent.Parent.Bounds.X
        OriginX += volumeLabel.Parent.Parent.Bounds.X
        OriginX += volumeLabel.Parent.Bounds.X
        OriginX += volumeLabel.Bounds.X


        OriginY += Me.PanelManagePartitions.Bounds.Y

        OriginY += volumeLabel.Parent.Parent.Parent.Bounds.Y
        OriginY += volumeLabel.Parent.Parent.Bounds.Y
        OriginY += volumeLabel.Parent.Bounds.Y
        OriginY += volumeLabel.Bounds.Y


        Return New Point(OriginX, OriginY)
    End Function

    Private Function CanAcceptVolumeDrop(ByRef sourceVolumeLabel As Infragistics.Win.Misc.UltraLabel, ByRef targetVolumeLabel As Infragistics.Win.Misc.UltraLabel) As Boolean

        'col here is that you are not dropping the same volume u had asked
        'for on the same volume u had placed

        If sourceVolumeLabel.Tag.InExtendedPartition = True And targetVolumeLabel.Tag.SizeGB < sourceVolumeLabel.Tag.ExtendedVolumeSizeGB Then Return False
        ' A volume cannot be dropped onto itself; labels are compared by their Tag's VolumeID.
        If targetVolumeLabel.Tag.VolumeID = sourceVolumeLabel.Tag.VolumeID Then Return False

        Dim td As DiskDrive = GetDiskForVolumeLabel(targetVolumeLabel)

        ' Moves across disks are refused. In a Boolean function, Nothing converts to False.
        If td.DiskIndex <> GetDiskForVolumeLabel(sourceVolumeLabel).DiskIndex Then Return Nothing


        ' The target must be an unallocated region outside the extended partition. The comparison
        ' is against "Unallocated " with its trailing space, so the Format text must match
        ' exactly.
        If Not (targetVolumeLabel.Tag.Format.Equals("Unallocated ") AndAlso Not targetVolumeLabel.Tag.InExtendedPartition) Then
            Return False
        End If

        ' The target must be strictly larger; equal sizes are refused.
        If Not targetVolumeLabel.Tag.SizeGB > sourceVolumeLabel.Tag.SizeGB Then Return False


        Return True

    End Function

    ''' <summary>
    ''' Stages a move without touching the disk. It saves the source disk, asks DiskManager for the
    ''' rearranged layout and redraws only that disk. It then leaves Forward to confirm the move or
    ''' Cancel to roll it back.
    ''' </summary>
    Private Sub BeginVolumeMoveOperation(ByRef sourceVolumeLabel As Infragistics.Win.Misc.UltraLabel, ByRef targetVolumeLabel As Infragistics.Win.Misc.UltraLabel, ByVal dropPosition As Integer)
        Try
            Dim sourceVolume As Volume = sourceVolumeLabel.Tag
            Dim targetVolume As Volume = targetVolumeLabel.Tag

            Dim sourceDisk As DiskDrive = GetDiskForVolumeLabel(sourceVolumeLabel)
            Dim targetDisk As DiskDrive = New DiskDrive

            'save the disk before rearanging
            _TempDisk = sourceDisk

            ' Converts the pixel drop position into a percentage of the target's width. For
            ' example, a drop at 50 on a target 200 wide gives 25. The Integer division produces a
            ' Double, which is rounded into the Byte. A value above 255 throws and ends up in the
            ' Catch below.
            Dim targetOffsetPercent As Byte = (dropPosition * 100) / targetVolume.Width
            ' A non-Nothing result marks a pending move. Forward, Cancel and VolumeLabel_MouseDown
            ' all branch on it.
            _PendingMoveOperation = DiskManager.RearrangeVolumeLayout_B(sourceDisk.GUID, CByte(sourceVolume.VolumeID), CByte(targetVolume.VolumeID), targetOffsetPercent, targetDisk, sourceDisk.BytesPerSector)

            _SourceVolume = New Volume
            ' _SourceVolume ends up referring to the dragged volume. The progress text and the
            ' move confirmation message take its drive letter from here.
            _SourceVolume = sourceVolume

            DisableNonActiveDiskGroupBoxes(sourceDisk.DiskIndex)
            ' The disk drawn here is targetDisk, which starts as an empty DiskDrive and is handed
            ' to the DiskManager call above.
            RebuildDiskGroupBox(targetDisk)

            Me.FocusNavButton(MainWindow.NavButtons.Forward)
            Me.FocusNavButton(MainWindow.NavButtons.Cancel)
            SetNavButtonToolTip(MainWindow.NavButtons.Forward, "Start moving volumes")
        Catch ex As Exception
            MsgBox("BeginVolumeMoveOperation : " & ex.Message)
        End Try

    End Sub

    Private Sub MoveVolume_ProgressChanged(ByVal phase As Byte, ByVal volume As Byte, ByVal percent As Byte, ByVal counter As Integer)
        Select Case phase
            ' While sizes are being calculated the bar is held full and the text shows a running
            ' counter. During the Move phase the bar follows the reported percent.
            Case MoveVolumePhases.Calculate
                pbPartitionManager.Text = "Calculating Data Size..." & counter
                pbPartitionManager.Value = 100

            Case MoveVolumePhases.Move
                pbPartitionManager.Text = "Relocating Volume " & _SourceVolume.DriveLetter & ": Data... (" & percent & "%)"
                pbPartitionManager.Value = CInt(percent)

        End Select

    End Sub

    Private Sub PanelManagePartitions_DisplayConfirmation(ByRef diskGroupBox As DiskGroupBox)

        'hide all diskgroupBoxes
        'bring the selected one to home, and disable the back nav button
        'bring the confirmation panel to the front
        'set the proper confirmatiom message

        HideAllDiskGroupBoxes()
        ' Moves the chosen group box into the first box's slot, so the confirmation always appears
        ' in the same place whatever the disk.
        diskGroupBox.GroupBox.Location = _DiskGroupBoxes(0).GroupBox.Location

        diskGroupBox.GroupBox.BringToFront()
        diskGroupBox.GroupBox.Show()

        ' All three navigation buttons are disabled. The confirmation panel's own controls must
        ' drive the next step.
        DisableNavButton(MainWindow.NavButtons.Back)
        DisableNavButton(MainWindow.NavButtons.Cancel)
        DisableNavButton(MainWindow.NavButtons.Forward)

        Me.tbPartitionExpander.Hide()
        SetExplorerBar(False)

        If _CurrentPartitionOperation.Operation = PartitionManagerOperations.ExpandVolume Then
            Me.lblManagePartitionsConfirmation.Text = String.Format(AppResources.Messages.VerifyExpandVolume, Me._CurrentPartitionOperation.DriveLetter)
        ElseIf _CurrentPartitionOperation.Operation = PartitionManagerOperations.MoveVolume Then
            Me.lblManagePartitionsConfirmation.Text = String.Format(AppResources.Messages.VerifyMoveVolume, Me._SourceVolume.DriveLetter)
        ElseIf _CurrentPartitionOperation.Operation = PartitionManagerOperations.MoveToTheLeft Then

            ' Moves left or right get a Yes/No backup warning instead of a confirmation text. If
            ' the dialog returns anything else, the method exits before the confirmation panel is
            ' shown.
            Dim Result As DialogResult = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox(AppResources.Messages.BackupWarrning, EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "EzMigration", Nothing)

            Select Case Result
                Case Windows.Forms.DialogResult.No
                    QuitDisManagerRequest()
                    Me.pnlPartitionManagerContextMenu.Enabled = True
                Case Windows.Forms.DialogResult.Yes
                    ContinueWithDisManagerRequest()
                    Me.pnlPartitionManagerContextMenu.Enabled = True
                Case Else
                    Exit Sub
            End Select
        ElseIf _CurrentPartitionOperation.Operation = PartitionManagerOperations.MoveToTheRight Then

            Dim Result As DialogResult = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox(AppResources.Messages.BackupWarrning, EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "EzMigration", Nothing)

            Select Case Result
                Case Windows.Forms.DialogResult.No
                    QuitDisManagerRequest()
                    Me.pnlPartitionManagerContextMenu.Enabled = True
                Case Windows.Forms.DialogResult.Yes
                    ContinueWithDisManagerRequest()
                    Me.pnlPartitionManagerContextMenu.Enabled = True
                Case Else
                    Exit Sub
            End Select

        ElseIf _CurrentPartitionOperation.Operation = PartitionManagerOperations.MoveAndExpandVolume Then
            Me.tbPartitionExpander.Hide()

            Me.lblManagePartitionsConfirmation.Text = String.Format(AppResources.Messages.VerifyMoveAndExpandVolume, _SourceVolume.DriveLetter, Me._CurrentPartitionOperation.DriveLetter)
        ElseIf _CurrentPartitionOperation.Operation = PartitionManagerOperations.ConvertToNTFS Then
            Me.lblManagePartitionsConfirmation.Text = String.Format(AppResources.Messages.VerifyConvertVolume, Me._CurrentPartitionOperation.DriveLetter)
        End If


        ' Reached by every operation except a Move left or right whose warning dialog returned
        ' neither Yes nor No.
        Me.pnlManagePartitionsConfirmation.Show()
    End Sub

    ''' <summary>
    ''' Undoes the confirmation layout. _CurrentPartitionOperation.DiskIndex must still hold the
    ''' disk that was shown, because it picks the group box to send back to OriginalLocation.
    ''' </summary>
    Private Sub PanelManagePartitions_ResetOperation()
        Me.pbPartitionManager.Hide()
        SetExplorerBar(True)

        EnableNavButton(MainWindow.NavButtons.Back)
        EnableAllDiskGroupBoxes()


        Me.pnlManagePartitionsConfirmation.Hide()
        ShowAllDiskGroupBoxes()

        'return the diskgroupBoxes to their original place

        _DiskGroupBoxes(Me._CurrentPartitionOperation.DiskIndex).GroupBox.Location = _DiskGroupBoxes(_CurrentPartitionOperation.DiskIndex).OriginalLocation
        ' Returns the panel to Idle. This must come after the DiskIndex lookup above, which still
        ' needs the operation's data.
        Me._CurrentPartitionOperation.Operation = PartitionManagerOperations.Idle

        ' Lets the restored layout repaint before the caller continues.
        Application.DoEvents()
    End Sub

    Private Sub PanelManagePartitions_Back()
        Me.LoadPanel(PanelHomeScreen)
    End Sub

    Private Sub PanelManagePartitions_Cancel()
        Dim clickedLabel As New Infragistics.Win.Misc.UltraLabel
        ' The label stored by the right-click or menu handler. The new UltraLabel created on the
        ' line above is replaced straight away.
        clickedLabel = Me.pnlPartitionManagerContextMenu.Tag

        Dim label As Infragistics.Win.Misc.UltraLabel
        Dim header As Infragistics.Win.Misc.UltraLabel

        ' A visible expander means a resize or scroll preview is in progress. The widths and
        ' positions saved when it started are put back first.
        If Me.tbPartitionExpander.Visible = True Then

            Me.pnlPartitionManagerContextMenu.Enabled = True

            _LeftVolumeLabel.Width = _LeftVolumeBaseWidth
            _LeftVolumeLabel.Location = _LeftVolumeBasePoint

            _RightVolumeLabel.Location = _RightVolumeBasePoint
            _RightVolumeLabel.Width = _RightVolumeBaseWidth

            Select Case Me.tbPartitionExpander.Tag
                Case "Move To The Left"
                    ' For both scroll directions the left header is realigned. The temporary
                    ' scroll label and header added next to the clicked label are then removed by
                    ' name.
                    _LeftVolumeHeader.Location = New Point(_LeftVolumeBasePoint.X, _LeftVolumeHeader.Location.Y)
                    label = clickedLabel.Parent.Controls("lblVolumeLeftScroll")
                    header = clickedLabel.Parent.Controls("lblHeaderLeftScroll")
                    clickedLabel.Parent.Controls.Remove(label)
                    clickedLabel.Parent.Controls.Remove(header)
                Case "Move To The Right"
                    _LeftVolumeHeader.Location = New Point(_LeftVolumeBasePoint.X, _LeftVolumeHeader.Location.Y)
                    label = clickedLabel.Parent.Controls("lblVolumeRightScroll")
                    header = clickedLabel.Parent.Controls("lblHeaderRightScroll")
                    clickedLabel.Parent.Controls.Remove(label)
                    clickedLabel.Parent.Controls.Remove(header)
                Case "Expend Partition"
            End Select

            ' Recomputes each label's size from the SizeMB of the volume in its Tag, undoing any
            ' preview resizing.
            Me.ModifyVolumeSizeForLabel(_LeftVolumeLabel, _LeftVolumeLabel.Tag.SizeMB)
            Me.ModifyVolumeSizeForLabel(_RightVolumeLabel, _RightVolumeLabel.Tag.SizeMB)

            Me.tbPartitionExpander.Hide()

        End If

        ' A staged drag-and-drop move is discarded by redrawing the disk saved in _TempDisk.
        ' Clearing _PendingMoveOperation re-enables dragging.
        If Not _PendingMoveOperation Is Nothing Then

            'nasty hack...always revert back  the rearrangments
            RebuildDiskGroupBox(_TempDisk)
            _PendingMoveOperation = Nothing
        End If

        Me.EnableAllDiskGroupBoxes()

        Me.DisableNavButton(MainWindow.NavButtons.Cancel)
        Me.DisableNavButton(MainWindow.NavButtons.Forward)
    End Sub

    Private Sub PanelManagePartitions_Forward()
        ' A fresh operation object is built on every Forward, so nothing from a previous
        ' confirmation carries over.
        _CurrentPartitionOperation = New PartitionManagerOperation
        Dim clickedLabel As Infragistics.Win.Misc.UltraLabel = Me.pnlPartitionManagerContextMenu.Tag

        If Me.tbPartitionExpander.Visible Then

            ' The expander's Tag string decides the operation. The strings must match exactly
            ' those set when the preview was started, such as "Expend Partition" in
            ' ExtendPartition_Click.
            Select Case tbPartitionExpander.Tag
                Case "Move To The Left"

                    _CurrentPartitionOperation.Operation = PartitionManagerOperations.MoveToTheLeft
                    _CurrentPartitionOperation.DiskIndex = GetDiskForVolumeLabel(clickedLabel).DiskIndex
                    _CurrentPartitionOperation.DriveLetter = clickedLabel.Tag.DriveLetter

                Case "Move To The Right"

                    _CurrentPartitionOperation.Operation = PartitionManagerOperations.MoveToTheRight
                    _CurrentPartitionOperation.DiskIndex = GetDiskForVolumeLabel(clickedLabel).DiskIndex
                    _CurrentPartitionOperation.DriveLetter = clickedLabel.Tag.DriveLetter

                Case "Expend Partition"
                    StartExpendingPartition()
                    Dim newSizeMB As Long = GetNewVolumeSizeForPercent(_LeftVolumeLabel, tbPartitionExpander.Value)
                    newSizeMB += _LeftVolumeLabel.Tag.SizeMB

                    _CurrentPartitionOperation.Operation = PartitionManagerOperations.ExpandVolume
                    _CurrentPartitionOperation.DiskIndex = GetDiskForVolumeLabel(_LeftVolumeLabel).DiskIndex
                    _CurrentPartitionOperation.DriveLetter = _LeftVolumeLabel.Tag.DriveLetter

                    ' The amount added is _VolumeSizeAdditionMB rounded down to a whole number;
                    ' newSizeMB above is not stored on the operation.
                    _CurrentPartitionOperation.VolumeSizeAddition = Math.Floor(_VolumeSizeAdditionMB)

            End Select

        ElseIf Not _PendingMoveOperation Is Nothing Then

            _CurrentPartitionOperation.Operation = PartitionManagerOperations.MoveVolume
            ' A drag-and-drop move uses the disk saved before rearranging. The matching drive
            ' object is found in drivesList by comparing GUIDs.
            _CurrentPartitionOperation.DiskIndex = _TempDisk.DiskIndex

            Dim curDrive As SOLROTIA.DataType.DiskDrive

            'needs for abstraction in the diskmanager function or diskdrive class!!!!
            For Each curDrive In drivesList
                If curDrive.Guid = _TempDisk.GUID Then
                    _CurrentPartitionOperation.drive = curDrive
                    Exit For
                End If
            Next

        End If

        ' When an expansion preview and a pending move are both active, the combined operation
        ' replaces whichever was set above. DiskIndex and DriveLetter come from the expander
        ' branch.
        If Me.tbPartitionExpander.Visible AndAlso Not _PendingMoveOperation Is Nothing Then
            _CurrentPartitionOperation.Operation = PartitionManagerOperations.MoveAndExpandVolume
        End If

        ' DiskIndex is used directly as an index into _DiskGroupBoxes, so group box order must
        ' follow disk index.
        PanelManagePartitions_DisplayConfirmation(_DiskGroupBoxes(_CurrentPartitionOperation.DiskIndex))
    End Sub
    ''' <summary>
    ''' Keeps a volume's header the same width as its label and aligned with its left edge. The
    ''' header is found by VOLUME_HEADER_NAME plus VolumeID in the same parent.
    ''' </summary>
    Private Sub VolumeLabel_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim volumeLabel As Infragistics.Win.Misc.UltraLabel = sender
        Dim volume As Volume = volumeLabel.Tag
        Dim volumeHeader As Infragistics.Win.Misc.UltraLabel = volumeLabel.Parent.Controls(VOLUME_HEADER_NAME & volume.VolumeID)

        volumeHeader.Location = New Point(volumeLabel.Bounds.Left, volumeHeader.Location.Y)
        volumeHeader.Width = volumeLabel.Width

    End Sub

    ''' <summary>
    ''' The sender is the context menu item, whose Tag carries the volume label it was built for.
    ''' </summary>
    Public Sub ExtendPartition_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim leftVolumeLabel As Infragistics.Win.Misc.UltraLabel  'that's the one that get the size reduced
        Dim rightVolumeLabel As Infragistics.Win.Misc.UltraLabel  'that's the one that gets moved
        Dim leftVolume As Volume


        leftVolumeLabel = sender.Tag
        leftVolume = leftVolumeLabel.Tag

        ' The neighbouring volume is found by name. The addition binds tighter than &, so VolumeID
        ' 2 looks up VOLUME_LABEL_NAME & "3". This assumes consecutive IDs for adjacent volumes.
        rightVolumeLabel = leftVolumeLabel.Parent.Controls(VOLUME_LABEL_NAME & leftVolume.VolumeID + 1)


        _LeftVolumeLabel = leftVolumeLabel
        _RightVolumeLabel = rightVolumeLabel


        ' These saved widths and locations are what PanelManagePartitions_Cancel restores.
        _LeftVolumeBaseWidth = leftVolumeLabel.Size.Width
        _RightVolumeBaseWidth = rightVolumeLabel.Size.Width

        _RightVolumeBasePoint = rightVolumeLabel.Location
        _LeftVolumeBasePoint = leftVolumeLabel.Location

        PositionTrackBarForVolumeLabel(leftVolumeLabel.Size.Width, rightVolumeLabel, False)

        'place the pointer over the expander bar and hook up to some events
        Cursor.Position = Me.PointToScreen(tbPartitionExpander.Location + Me.PanelManagePartitions.Location + New Point(13, 13))

        ' Forward and Cancel read this Tag to know an expansion is being previewed.
        Me.tbPartitionExpander.Tag = "Expend Partition"
        Me.pnlPartitionManagerContextMenu.Tag = leftVolumeLabel
        DisableNonActiveDiskGroupBoxes(GetDiskForVolumeLabel(leftVolumeLabel).DiskIndex)

        Me.FocusNavButton(MainWindow.NavButtons.Cancel)
    End Sub

    ''' <summary>
    ''' Unlike Forward, this handler does not create a new operation. It updates the existing
    ''' _CurrentPartitionOperation and goes straight to confirmation, with no preview step.
    ''' </summary>
    Public Sub ConvertTo_NTFS_Click(ByVal sender As Object, ByVal e As EventArgs)


        Dim labelVolume As Infragistics.Win.Misc.UltraLabel = sender.Tag
        Dim volume As Volume = labelVolume.Tag

        _CurrentPartitionOperation.Operation = PartitionManagerOperations.ConvertToNTFS
        _CurrentPartitionOperation.DiskIndex = GetDiskForVolumeLabel(labelVolume).DiskIndex
        _CurrentPartitionOperation.DriveLetter = volume.DriveLetter
        pnlPartitionManagerContextMenu.Tag = labelVolume
        PanelManagePartitions_DisplayConfirmation(_DiskGroupBoxes(_CurrentPartitionOperation.DiskIndex))

    End Sub

    Private Sub DiskManager_Volume_Openning(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim label As Infragistics.Win.Misc.UltraLabel = sender.Tag
        Dim volume As Volume = label.Tag

        ' The menu is rebuilt each time it opens, so its items always reflect the volume's current
        ' CanExpand and CanConvert flags.
        label.ContextMenuStrip.Items.Clear()

        If volume.CanExpand Then label.ContextMenuStrip.Items.Add("Expand Partition", Nothing, AddressOf Me.ExtendPartition_Click).Tag = label

        If volume.CanConvert Then
            ' Conversion is not offered on disks whose DiskType is "Dynamic". The same rule is
            ' applied to btnConvertToNTFS in VolumeLabel_MouseClick.
            If Not GetDiskForVolumeLabel(label).DiskType.Equals("Dynamic") Then
                label.ContextMenuStrip.Items.Add("Convert to NTFS", Nothing, AddressOf Me.ConvertTo_NTFS_Click).Tag = label
            End If

        End If

        ' A placeholder item is added so the menu never opens empty.
        If label.ContextMenuStrip.Items.Count = 0 Then
            label.ContextMenuStrip.Items.Add("None Avalible....")
        End If
    End Sub
    Private Sub VolumeLabel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' The right-click menu is ignored while a confirmation is on screen.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso Not pnlManagePartitionsConfirmation.Visible Then
            Dim volume As Volume = sender.Tag

            Me.BtnMoveVolumeToTheRight.Enabled = volume.ScrollRight
            Me.BtnMoveVolumeToTheLeft.Enabled = volume.ScrollLeft
            Me.btnExpandPartition.Enabled = volume.CanExpand

            Me.btnConvertToNTFS.Enabled = (volume.CanConvert AndAlso Not GetDiskForVolumeLabel(sender).DiskType.Equals("Dynamic"))
            ' Creating a partition is always disabled from this menu.
            Me.btnCreateNewPartition.Enabled = False

            ' Storing the label here is how Forward, Cancel and the menu buttons know which volume
            ' was clicked.
            Me.pnlPartitionManagerContextMenu.Tag = sender
            Me.btnCreateNewPartition.Tag = sender.tag
            Me.DisplayPopup(Me.pnlPartitionManagerContextMenu)
        End If
    End Sub
    Private Sub VolumeLabel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Dragging starts only when no move is staged, no expander preview is active and no
        ' confirmation is shown. This allows one staged change at a time.
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso _PendingMoveOperation Is Nothing AndAlso Me.tbPartitionExpander.Visible = False AndAlso Me.pnlManagePartitionsConfirmation.Visible = False Then
            DragControl(sender)
        End If
    End Sub
End Class
