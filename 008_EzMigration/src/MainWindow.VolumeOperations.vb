' Drives the partition manager's volume editing. Context-menu handlers record the chosen volume
' labels, their starting widths and positions, and the pending operation. The partition expander
' trackbar's ValueChanged then dispatches on the trackbar's Tag string to redraw those labels and
' recompute the field volumeSizeAdditionMB. PartitionManagerWorker's DoWork reads
' _CurrentPartitionOperation, calls the disk manager routines, shows a notice built from the
' resulting message and resets the panel. The base widths and points must be captured before the
' trackbar moves, because every redraw is computed from them rather than from the current sizes.
#Region "Imports"

Imports Infragistics.Win.Misc
Imports EzMigration.Utilities
Imports SOLROTIA.DataType.Enums

#End Region

Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

#Region "Private properties"

#End Region

#Region "Local Constants"
#End Region

#Region "Implementation"
    ''' <summary>
    ''' Treats the pointer entering a volume label as a possible drop target. A move starts only
    ''' when a drag-and-drop is pending and the dropped label fits this target, and it receives how
    ''' far past the target's left edge the mouse was released.
    ''' </summary>
    Private Sub VolumeLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lbl As New Infragistics.Win.Misc.UltraLabel()
        Dim mouseupPoint As New Point
        Dim destinationLocation As New Point
        Dim diff As Integer
        Dim doMoveOperation As Boolean

        doMoveOperation = IsDragAndDropOperation(lbl, mouseupPoint)

        If doMoveOperation Then 'Mouse up for destination 
            If CanAcceptVolumeDrop(lbl, sender) Then 'Volume being dropped of correct type
                ' Only the X axis is used; the Y of the release point plays no part in the offset.
                destinationLocation.X = GetOriginPointForVolumeLabel(sender).X

                'get the distance between the mouse up point and the destination origin
                diff = mouseupPoint.X - destinationLocation.X

                ' Negative offsets are clamped, so a release left of the target origin starts at
                ' the edge: a release at X 120 over an origin at X 150 gives -30, which becomes 0.
                If diff < 0 Then diff = 0
                GlobalsourceVolumeLabel = lbl
                BeginVolumeMoveOperation(lbl, sender, diff)

            End If

        End If


    End Sub


    Private Sub btnExpandPartition_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExpandPartition.Click

        ClosePopup()

        ' The context menu's Tag holds the label that was right-clicked, and that label's Tag
        ' holds its Volume. DirectCast throws if the menu's Tag is anything other than an
        ' UltraLabel.
        Dim leftVolume As UltraLabel = DirectCast(pnlPartitionManagerContextMenu.Tag, UltraLabel)
        Dim rightVolume As UltraLabel
        Dim curVolume As Volume = leftVolume.Tag

        ' The right-hand neighbour is found by control name, so the volume must have a sibling
        ' label with the next ID. Because + binds tighter than &, VolumeID 2 yields
        ' VOLUME_LABEL_NAME followed by "3".
        rightVolume = leftVolume.Parent.Controls(VOLUME_LABEL_NAME & curVolume.VolumeID + 1)
        _LeftVolumeLabel = leftVolume
        _RightVolumeLabel = rightVolume

        ' Starting widths and locations are frozen here so that every trackbar change recomputes
        ' the layout from these bases instead of compounding on the previous redraw.
        _LeftVolumeBaseWidth = leftVolume.Size.Width
        _RightVolumeBaseWidth = rightVolume.Size.Width

        _RightVolumeBasePoint = rightVolume.Location
        _LeftVolumeBasePoint = leftVolume.Location

        'move scroll bar to far end
        PositionTrackBarForVolumeLabel(leftVolume.Size.Width, rightVolume, False)

        ' Places the mouse pointer 13 pixels right and down from the trackbar's corner. The
        ' trackbar location is made form-relative by adding the panel's location before converting
        ' to screen coordinates.
        System.Windows.Forms.Cursor.Position = PointToScreen(tbPartitionExpander.Location + PanelManagePartitions.Location + New Point(13, 13))

        ' This exact string is matched in tbPartitionExpander_ValueChanged; any other spelling
        ' would make trackbar changes do nothing.
        tbPartitionExpander.Tag = "Expend Partition"

        ' Greys out the other disks' group boxes so that only the disk holding the chosen volume
        ' stays active during the edit.
        DisableNonActiveDiskGroupBoxes(GetDiskForVolumeLabel(leftVolume).DiskIndex)

        FocusNavButton(NavButtons.Cancel)

    End Sub

    ''' <summary>
    ''' Converts nothing itself: it records the operation, disk index and drive letter in
    ''' _CurrentPartitionOperation and shows the confirmation inside that disk's group box. The
    ''' conversion runs later in the ConvertToNTFS branch of PartitionManagerWorker_DoWork.
    ''' </summary>
    Private Sub btnConvertToNTFS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnConvertToNTFS.Click
        ClosePopup()

        Dim leftVolume As UltraLabel = DirectCast(pnlPartitionManagerContextMenu.Tag, UltraLabel)
        Dim curVolume As Volume = leftVolume.Tag

        With _CurrentPartitionOperation
            .Operation = PartitionManagerOperations.ConvertToNTFS
            .DiskIndex = GetDiskForVolumeLabel(leftVolume).DiskIndex
            .DriveLetter = curVolume.DriveLetter
            PanelManagePartitions_DisplayConfirmation(_DiskGroupBoxes(.DiskIndex))
        End With

    End Sub

    ''' <summary>
    ''' Partition Expander's value has changed. Resize/Move volumes based on what we think is wanted
    ''' </summary>
    ''' <param name="sender">tbPartitionExpander</param>
    ''' <param name="e">Not used for this method</param>
    Private Sub tbPartitionExpander_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPartitionExpander.ValueChanged


        ' The Tag string selects the mode; a Tag of Nothing or any unlisted string matches no
        ' case, and the change is ignored.
        Select Case tbPartitionExpander.Tag

            Case "Move To The Left"
                StartMoveToVolumeToTheLeft()

            Case "Move To The Right"
                StartMoveVolumeToTheRight()

            Case "Expend Partition"
                StartExpendingPartition()

        End Select


    End Sub

    ''' <summary>
    ''' Shifts the requested volume left into its left neighbour. The requested header and label
    ''' move left by Value percent of the left base width, the left label shrinks to end where the
    ''' requested label now starts, and the scroll label, sized to that share, sits right after the
    ''' requested label. With base X 300, left base width 200 and Value 25, the new X is 250 and the
    ''' scroll width 50.
    ''' </summary>
    Private Sub StartMoveToVolumeToTheLeft()
        Dim leftCurVolume As Volume = _LeftVolumeLabel.Tag

        _ReqVolumeHeader.Location = New Point(_ReqVolumeBasePoint.X - _LeftVolumeBaseWidth * (tbPartitionExpander.Value / 100), _ReqVolumeHeader.Location.Y)
        _ReqVolumeLabel.Location = New Point(_ReqVolumeHeader.Location.X, _ReqVolumeLabel.Location.Y)

        _LeftVolumeLabel.Width = _ReqVolumeLabel.Location.X - _LeftVolumeLabel.Location.X
        _LeftVolumeHeader.Width = _LeftVolumeLabel.Width

        _ScrollVolumeLabel.Width = _LeftVolumeBaseWidth * (tbPartitionExpander.Value / 100)
        _ScrollHeaderLabel.Width = _ScrollVolumeLabel.Width

        _ScrollVolumeLabel.Location = New Point(_ReqVolumeLabel.Bounds.Right, _ReqVolumeLabel.Location.Y)
        _ScrollHeaderLabel.Location = New Point(_ReqVolumeLabel.Bounds.Right, _ReqVolumeHeader.Location.Y)

        ' The megabyte share comes from the left label at the same percentage. The scroll label
        ' shows that amount and the left label shows its original SizeMB minus it, so together
        ' they keep the left volume's original total.
        volumeSizeAdditionMB = GetNewVolumeSizeForPercent(_LeftVolumeLabel, tbPartitionExpander.Value)
        ModifyVolumeSizeForLabel(_ScrollVolumeLabel, volumeSizeAdditionMB)
        ModifyVolumeSizeForLabel(_LeftVolumeLabel, leftCurVolume.SizeMB - volumeSizeAdditionMB)
        ' A zero position means nothing to move, so Forward is disabled rather than offered.
        If tbPartitionExpander.Value > 0 Then
            SetNavButtonToolTip(NavButtons.Forward, "Start moving volume")
            FocusNavButton(NavButtons.Forward)
        Else
            DisableNavButton(NavButtons.Forward)
        End If
    End Sub

    ''' <summary>
    ''' Slides the left volume right into its right neighbour. The left label keeps its base width
    ''' and moves right by Value percent of the right base width. The right label shrinks by that
    ''' amount and is re-anchored at the left label's new right edge, and the scroll label takes the
    ''' freed width. With left base X 100, right base width 200 and Value 25, the left label moves
    ''' to X 150, the right label becomes 150 wide and the scroll label 50.
    ''' </summary>
    Private Sub StartMoveVolumeToTheRight()
        Dim LeftVolumeAbsLoc As Integer = _LeftVolumeLabel.Location.X
        Dim LeftVolumeRelLoc As Integer = _LeftVolumeLabel.Location.X
        Dim leftCurVolume As Volume = _LeftVolumeLabel.Tag
        Dim rightCurVolume As Volume = _RightVolumeLabel.Tag

        _LeftVolumeLabel.Location = New Point(_LeftVolumeBasePoint.X + _RightVolumeBaseWidth * (tbPartitionExpander.Value / 100), _LeftVolumeLabel.Location.Y)
        _LeftVolumeLabel.Width = _LeftVolumeBaseWidth
        _LeftVolumeHeader.Location = New Point(_LeftVolumeLabel.Location.X, _LeftVolumeHeader.Location.Y)

        _RightVolumeLabel.Width = _RightVolumeBaseWidth - (_RightVolumeBaseWidth * (tbPartitionExpander.Value / 100))
        _ScrollVolumeLabel.Width = _RightVolumeBaseWidth - _RightVolumeLabel.Width
        _ScrollHeaderLabel.Width = _ScrollVolumeLabel.Width

        _RightVolumeLabel.Location = New Point(_LeftVolumeLabel.Bounds.Right, _RightVolumeLabel.Location.Y)
        _RightHeaderLabel.Width = _RightVolumeLabel.Width
        _RightHeaderLabel.Location = New Point(_LeftVolumeHeader.Bounds.Right, _RightHeaderLabel.Location.Y)

        ' The share is computed from the right label after its width was reduced above, and is
        ' subtracted from the right volume's original SizeMB for display.
        volumeSizeAdditionMB = GetNewVolumeSizeForPercent(_RightVolumeLabel, tbPartitionExpander.Value)
        ModifyVolumeSizeForLabel(_ScrollVolumeLabel, volumeSizeAdditionMB)

        ModifyVolumeSizeForLabel(_RightVolumeLabel, rightCurVolume.SizeMB - volumeSizeAdditionMB)
        If tbPartitionExpander.Value > 0 Then
            SetNavButtonToolTip(NavButtons.Forward, "Start moving volume")
            FocusNavButton(NavButtons.Forward)
        Else
            DisableNavButton(NavButtons.Forward)
        End If
    End Sub

    ''' <summary>
    ''' Widens the left volume into the right one. The left label gains Value percent of the right
    ''' base width, and the right label starts at the left label's new right edge and loses exactly
    ''' the width the left gained. With left base 200, right base 100 and Value 40, the widths
    ''' become 240 and 60.
    ''' </summary>
    Private Sub StartExpendingPartition()
        Dim leftCurVolume As Volume = _LeftVolumeLabel.Tag
        Dim rightCurVolume As Volume = _RightVolumeLabel.Tag

        _LeftVolumeLabel.Width = _LeftVolumeBaseWidth + _RightVolumeBaseWidth * (tbPartitionExpander.Value / 100)
        _RightVolumeLabel.Location = New Point(_LeftVolumeLabel.Bounds.Right, _RightVolumeLabel.Location.Y)
        _RightVolumeLabel.Width = _RightVolumeBaseWidth - (_LeftVolumeLabel.Width - _LeftVolumeBaseWidth)

        volumeSizeAdditionMB = GetNewVolumeSizeForPercent(_RightVolumeLabel, tbPartitionExpander.Value)
        ' At the trackbar maximum _VolumeSizeAdditionMB is recorded as 0; below it, it keeps the
        ' computed share. The field volumeSizeAdditionMB, which the expansion later floors and
        ' uses, is set either way.
        If tbPartitionExpander.Value < tbPartitionExpander.Maximum Then
            _VolumeSizeAdditionMB = volumeSizeAdditionMB
        Else
            _VolumeSizeAdditionMB = 0
        End If
        ' Display only: the labels show the left size plus the share and the right size minus it,
        ' and no disk is touched until the worker runs.
        ModifyVolumeSizeForLabel(_LeftVolumeLabel, leftCurVolume.SizeMB + volumeSizeAdditionMB)
        ModifyVolumeSizeForLabel(_RightVolumeLabel, rightCurVolume.SizeMB - volumeSizeAdditionMB)

        If tbPartitionExpander.Value > 0 Then
            SetNavButtonToolTip(NavButtons.Forward, "Start expanding volume")
            FocusNavButton(NavButtons.Forward)
        Else
            DisableNavButton(NavButtons.Forward)
        End If
    End Sub

    ''' <summary>
    ''' Runs the operation stored in _CurrentPartitionOperation after disabling the explorer bar and
    ''' all navigation buttons. Each branch fills message, title and icon, but only message reaches
    ''' DisplayNotice at the end. Title is what the move-and-expand branch checks for failure.
    ''' </summary>
    Private Sub PartitionManagerWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles PartitionManagerWorker.DoWork

        Dim message As String = String.Empty
        Dim title As String = String.Empty
        Dim icon As MessageBoxIcon
        Dim drive As Utilities.DiskDrive


        SetExplorerBar(False)
        DisableNavButton(NavButtons.Back)
        DisableNavButton(NavButtons.Cancel)
        DisableNavButton(NavButtons.Forward)

        Select Case _CurrentPartitionOperation.Operation

            Case PartitionManagerOperations.ConvertToNTFS
                ' The bar is set straight to full with a wait text; no progress is reported during
                ' conversion.
                pbPartitionManager.Value = 100
                pbPartitionManager.Text = "Converting Volume " & _CurrentPartitionOperation.DriveLetter & ":...Please Wait..."

                Try
                    Utilities.DiskManager.ConvertVolumeToNTFS(_CurrentPartitionOperation.DriveLetter)
                    message = AppResources.Messages.VolumeConvertSuccess
                    title = "Success"
                    icon = MessageBoxIcon.Information
                Catch ex As Exception
                    WriteToLog("Could not convert volume " & _CurrentPartitionOperation.DriveLetter & ControlChars.NewLine & ex.ToString)
                    message = AppResources.Messages.VolumeConvertFailed
                    title = "Failed"
                    icon = MessageBoxIcon.Information
                End Try

            Case PartitionManagerOperations.MoveAndExpandVolume

                message = AppResources.Messages.VolumeMoveSuccess

                ' MoveRequestedVolume can overwrite message, title and icon through its ByRef
                ' parameters.
                MoveRequestedVolume(message, title, icon)

                ' The pending move is cleared whether or not the move succeeded.
                _PendingMoveOperation = Nothing
                ' A failed move keeps its own message.
                If title = "Failed" Then
                    ' The parameterless overload writes the expansion's results into its own
                    ' locals, so they never reach this method's message.
                    PerformVolumeExpansion_()
                Else
                    ' After a successful move, the expansion's own outcome replaces the move's
                    ' message.
                    PerformVolumeExpansion_(message, title, icon)
                End If

            Case PartitionManagerOperations.ExpandVolume

                pbPartitionManager.Value = 100
                pbPartitionManager.Text = "Expanding Volume " & _CurrentPartitionOperation.DriveLetter & ":...Please Wait..."

                If (_CurrentPartitionOperation.Operation = PartitionManagerOperations.MoveAndExpandVolume) Then
                    message = AppResources.Messages.VolumeMoveAndExpandSuccess
                    title = "Success"
                    icon = MessageBoxIcon.Information

                Else
                    message = AppResources.Messages.VolumeExpansionSuccess
                    title = "Success"
                    icon = MessageBoxIcon.Information

                End If
                drive = CType(btnDestinationDisk.Tag, Utilities.DiskDrive)

                'Target the drive that has _CurrentPartitionOperation.DriveLetter
                GlobalModule.drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(ProductsType.EzMig, True)

                'Define the variables I'll be using to try and find the destination disk
                Dim destDrive As SOLROTIA.DataType.DiskDrive = Nothing
                Dim destDriveCand As SOLROTIA.DataType.DiskDrive
                Dim destPartitionLabel As String
                Dim gotDestDrive As Boolean
                Dim retValue As Integer


                'Extend the requested (destination) volume
                Try
                    ' Searches every drive for a volume whose label equals the operation's drive
                    ' letter, skipping empty labels. The inner Exit For leaves only the volume
                    ' loop, so the check after it stops the drive loop once a match is found.
                    ' Errors while comparing a single label are ignored and the search moves on.
                    For Each destDriveCand In GlobalModule.drivesList
                        For Each destPartitionLabel In destDriveCand.Volumes
                            Try
                                If destPartitionLabel = String.Empty Then
                                ElseIf destPartitionLabel = _CurrentPartitionOperation.DriveLetter Then
                                    destDrive = destDriveCand
                                    Exit For
                                End If
                            Catch ex As Exception
                            End Try
                        Next
                        If destDrive IsNot Nothing Then Exit For
                    Next

                Catch ex As Exception
                    ' A failure while enumerating is shown in a message box but does not stop the
                    ' method; destDrive then holds whatever match was found before the error, if
                    ' any.
                    MsgBox("Partition Manager Worker ->" & ex.Message)
                End Try

                'It will crash if we don't have the drive.
                If destDrive Is Nothing Then
                    MsgBox("Unable to Indentify The traget drive.")
                    ' Returning here skips DisplayNotice at the end of this method.
                    PanelManagePartitions_ResetOperation()
                    Return
                End If

                Try
                    ' The fractional megabytes from the trackbar are floored before conversion, so
                    ' 512.9 becomes 512. A negative value makes the conversion to UInt64 throw,
                    ' which the general catch below turns into a failure message.
                    _CurrentPartitionOperation.VolumeSizeAddition = Convert.ToUInt64(Math.Floor(volumeSizeAdditionMB))

                    ' The disk is addressed by its symbolic name and the volume by the first
                    ' character of the drive letter. A return of 0 means success; any other code
                    ' is shown and reported as an expansion failure.
                    retValue = Utilities.DiskManager.ExtendRequestedVolume_A(destDrive.SymbolicName, _CurrentPartitionOperation.DriveLetter.Substring(0, 1), _CurrentPartitionOperation.VolumeSizeAddition)
                    If retValue = 0 Then gotDestDrive = True Else gotDestDrive = False
                    If retValue <> 0 Then
                        MsgBox("Extend Requested Volume -> " & retValue)
                    End If
                    If gotDestDrive = False Then
                        message = AppResources.Messages.VolumeExpansionFailed
                        title = "Failed"
                        icon = System.Windows.Forms.MessageBoxIcon.Error
                    End If


                Catch ex As DiskPartNotInstalledException
                    ' A missing DiskPart is reported twice: first in an immediate error box with
                    ' the exception text, then as the fixed message in the final notice.
                    WriteToLog("Could not expand volume " & _CurrentPartitionOperation.DriveLetter & ControlChars.NewLine & ex.ToString)
                    MessageBox.Show(ex.Message, "DiskPart Not Installed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    message = "Could not expand volume. Please install DiskPart."
                    title = "Failed"
                    icon = MessageBoxIcon.Error
                Catch ex As Exception
                    WriteToLog("Could not expand volume " & _CurrentPartitionOperation.DriveLetter & ControlChars.NewLine & ex.ToString)
                    message = ex.Message
                    title = "Failed"
                    icon = MessageBoxIcon.Error
                End Try

            Case PartitionManagerOperations.MoveToTheLeft
                MoveRequestedVolumeToTheLeft(message, title, icon)

            Case PartitionManagerOperations.MoveToTheRight
                MoveRequestedVolumeToTheRight(message, title, icon)

            Case PartitionManagerOperations.MoveVolume
                message = AppResources.Messages.VolumeMoveSuccess

                MoveRequestedVolume(message, title, icon)

        End Select

        DisplayNotice(Me, message)

        PanelManagePartitions_ResetOperation()

    End Sub

    ''' <summary>
    ''' Public entry point that runs the expansion and discards message, title and icon, leaving any
    ''' notice to the caller.
    ''' </summary>
    Public Sub PerformVolumeExpansion_()

        Dim message As String = String.Empty
        Dim title As String = String.Empty
        Dim icon As MessageBoxIcon

        PerformVolumeExpansion_(message, title, icon)

    End Sub

    ''' <summary>
    ''' Finds the disk holding the operation's drive letter, then extends that volume by the floored
    ''' volumeSizeAdditionMB, writing the outcome into the ByRef message, title and icon. It starts
    ''' from the success message for either move-and-expand or expand alone. That message is
    ''' replaced only when the drive is not found, both extension attempts fail, or an exception is
    ''' thrown.
    ''' </summary>
    Private Sub PerformVolumeExpansion_(ByRef message As String, ByRef title As String, ByRef icon As MessageBoxIcon)

        Dim drive As Utilities.DiskDrive

        Dim retVal As Integer
        Dim gotDestDrive As Boolean

        pbPartitionManager.Value = 100
        pbPartitionManager.Text = "Expanding Volume " & _CurrentPartitionOperation.DriveLetter & ":...Please Wait..."


        If (_CurrentPartitionOperation.Operation = PartitionManagerOperations.MoveAndExpandVolume) Then
            message = AppResources.Messages.VolumeMoveAndExpandSuccess
            title = "Success"
            icon = MessageBoxIcon.Information

        Else
            message = AppResources.Messages.VolumeExpansionSuccess
            title = "Success"
            icon = MessageBoxIcon.Information

        End If


        drive = CType(btnDestinationDisk.Tag, Utilities.DiskDrive)

        'Target the drive that has _CurrentPartitionOperation.DriveLetter
        GlobalModule.drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(ProductsType.EzMig, False)

        'Define the variables I'll be using to try and find the destination disk
        Dim destDrive As SOLROTIA.DataType.DiskDrive = Nothing
        Dim destDriveCand As SOLROTIA.DataType.DiskDrive
        Dim destPartitionLabel As String

        'Extend the requested (destination) volume
        Try
            ' Same search as in the worker: empty labels are skipped, a match ends the volume
            ' loop, and the check below ends the drive loop.
            For Each destDriveCand In GlobalModule.drivesList
                For Each destPartitionLabel In destDriveCand.Volumes
                    Try

                        If destPartitionLabel = String.Empty Then
                        ElseIf destPartitionLabel = _CurrentPartitionOperation.DriveLetter Then
                            destDrive = destDriveCand
                            Exit For
                        End If
                    Catch ex As Exception

                    End Try

                Next
                If destDrive IsNot Nothing Then Exit For

            Next
        Catch ex As Exception
            MsgBox("Partition Manager Worker ->" & ex.Message)
        End Try

        ' Unlike the worker's branch, a missing drive here does not reset the panel; it only
        ' returns a failure result to the caller.
        If destDrive Is Nothing Then
            MsgBox("Unable to Indentify The traget drive.")
            message = AppResources.Messages.VolumeExpansionFailed
            title = "Failed"
            icon = System.Windows.Forms.MessageBoxIcon.Error
            Return
        End If

        Try
            _CurrentPartitionOperation.VolumeSizeAddition = Convert.ToUInt64(Math.Floor(volumeSizeAdditionMB))

            retVal = Utilities.DiskManager.ExtendRequestedVolume_A(destDrive.SymbolicName, _CurrentPartitionOperation.DriveLetter.Substring(0, 1), _CurrentPartitionOperation.VolumeSizeAddition)

            If retVal = 0 Then
                'Success
                gotDestDrive = True
            Else
                'Retry with a slightly smaller size, addressing the disk by index
                If _CurrentPartitionOperation.VolumeSizeAddition >= 8 Then
                    ' Subtracting 8 only when the value is at least 8 keeps the unsigned value
                    ' from going below zero: 1000 becomes 992, while 5 is retried unchanged.
                    _CurrentPartitionOperation.VolumeSizeAddition -= 8
                End If
                ' The retry addresses the disk by its index instead of its symbolic name, still
                ' passing only the first letter of the drive.
                retVal = Utilities.DiskManager.ExtendRequestedVolume(destDrive.Index, _CurrentPartitionOperation.DriveLetter.Substring(0, 1), _CurrentPartitionOperation.VolumeSizeAddition)

                If retVal = 0 Then
                    'Success
                    gotDestDrive = True
                Else
                    gotDestDrive = False
                End If

            End If

            ' Only the last return code is shown, so a failed first attempt followed by a
            ' successful retry displays nothing.
            If retVal <> 0 Then
                MsgBox("Extend Requested Volume -> " & retVal)
            End If
            If gotDestDrive = False Then
                message = AppResources.Messages.VolumeExpansionFailed
                title = "Failed"
                icon = System.Windows.Forms.MessageBoxIcon.Error
            End If

        Catch ex As DiskPartNotInstalledException
            WriteToLog("Could not expand volume " & _CurrentPartitionOperation.DriveLetter & ControlChars.NewLine & ex.ToString)
            MessageBox.Show(ex.Message, "DiskPart Not Installed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            message = "Could not expand volume. Please install DiskPart."
            title = "Failed"
            icon = MessageBoxIcon.Error
        Catch ex As Exception
            WriteToLog("Could not expand volume " & _CurrentPartitionOperation.DriveLetter & ControlChars.NewLine & ex.ToString)
            message = ex.Message
            title = "Failed"
            icon = MessageBoxIcon.Error
        End Try

    End Sub

    ''' <summary>
    ''' Builds a MoveVolumeOperation for the leftward move and hands it to the disk manager,
    ''' reporting progress through MoveVolume_ProgressChanged. CheckstatusAnsRescannDevice turns the
    ''' returned code into message, title and icon. The scroll label's volume supplies the volume ID
    ''' and device, while the right-clicked volume supplies the partition.
    ''' </summary>
    Private Sub MoveRequestedVolumeToTheLeft(ByRef message As String, ByRef title As String, ByRef icon As MessageBoxIcon)
        Dim contextVolume As UltraLabel = DirectCast(pnlPartitionManagerContextMenu.Tag, UltraLabel)
        Dim retCode As DiskManagerCodes
        Dim LBALocation As ULong
        Dim moveOperation As MoveVolumeOperation

        _TempDisk = GetDiskForVolumeLabel(contextVolume)

        Dim vol As Volume = contextVolume.Tag
        Dim scrollVolume As Volume = _ScrollVolumeLabel.Tag

        LBALocation = 0

        moveOperation = New MoveVolumeOperation
        ' Convert.ToByte throws an OverflowException for IDs above 255, and the trackbar value
        ' must likewise fit in a byte. An exception here leaves the method before the disk manager
        ' is called.
        moveOperation.Volume = Convert.ToByte(scrollVolume.VolumeID)
        moveOperation.Application = 1
        moveOperation.Device = scrollVolume.DiskIndex
        moveOperation.Partition = Convert.ToByte(vol.VolumeID)
        moveOperation.CommandCode = 5
        moveOperation.SubCommandCode = 1
        ' The new LBA location is always passed as 0, while the trackbar value goes into Position.
        moveOperation.NewLBALocation = LBALocation
        moveOperation.Position = Convert.ToByte(tbPartitionExpander.Value)
        moveOperation.Direction = 1

        ' Only the scroll volume's disk stays enabled while the move runs.
        DisableNonActiveDiskGroupBoxes(scrollVolume.DiskIndex)
        retCode = Utilities.DiskManager.MoveVolume(moveOperation, AddressOf MoveVolume_ProgressChanged)
        CheckstatusAnsRescannDevice(retCode, message, title, icon)

    End Sub

#End Region


End Class
