' Draws each disk's volumes as pairs of labels, a colored header strip above a text body, laid
' left to right inside a disk's panel. Each label is color-coded by partition type and wired to a
' tooltip, a context menu and drag handlers. AddVolumeToDiskLayout always adds the header and then
' the body, so AdjustVolumeLabels can treat the panel's controls as header/body pairs and re-chain
' their positions after widths change. RebuildDiskGroupBox clears a panel and repeats that
' add-then-adjust sequence. The remaining helpers reach the disk group box by walking three Parent
' levels up from a label. They also place the trackbar and progress bar, toggle every disk group
' box, and undo a resize preview or pending move on cancel.
Imports EzUtilities.Utilities

Partial Public Class DiskManagerWizard
    Inherits System.Windows.Forms.Form

#Region "Public Properties/Fields"

#End Region

#Region "Private Properties/Fields"

    ' Vars for partition sizing UI

    Private Const VOLUME_LABEL_NAME As String = "lblVolume"
    Private Const VOLUME_HEADER_NAME As String = "lblHeader"

#End Region

#Region "Methods/Functions"

    ''' <summary>
    ''' The header is added before the body, so in diskLayout.Controls the even indices are headers
    ''' and the odd indices are bodies. Afterwards volume.VolumeLabel refers to the body, and the
    ''' body's Tag refers back to the volume.
    ''' </summary>
    Public Sub AddVolumeToDiskLayout(ByRef volume As Utilities.Volume, ByRef diskLayout As Panel)
        Dim startPoint As Integer = 0
        Dim lblHeader As New Infragistics.Win.Misc.UltraLabel
        Dim volumeLabel As New Infragistics.Win.Misc.UltraLabel

        ' On an empty panel startPoint stays 0. Example: if existing controls end at x=120, 120
        ' and 300, the new pair starts at x=300.
        For i As Integer = 0 To diskLayout.Controls.Count - 1
            ' Each volume adds a header and a label with the same Right edge, so the furthest
            ' Right edge is where the next volume starts.
            startPoint = Math.Max(startPoint, diskLayout.Controls.Item(i).Bounds.Right)
        Next

        ' Header color is decided by the first matching rule: extended partition (dark green,
        ' whatever the format), then unallocated or no format (black), then system (orange), then
        ' HPA (red), then blue. A system volume inside an extended partition therefore gets a
        ' green header, not orange.
        If volume.InExtendedPartition Then
            lblHeader.Appearance.BackColor = Color.DarkGreen
            lblHeader.Appearance.BorderColor = Color.Green
        Else
            ' The Nothing test comes first, and OrElse stops there, so Equals is never called on a
            ' null format.
            If volume.PartionFormat Is Nothing OrElse volume.PartionFormat.Equals("Unallocated") Then
                lblHeader.Appearance.BackColor = Color.Black
                lblHeader.Appearance.BorderColor = Color.Black
            Else
                If volume.IsSystemVolume Then
                    lblHeader.Appearance.BackColor = Color.Orange
                    lblHeader.Appearance.BorderColor = Color.Black
                ElseIf volume.PartionFormat.Equals("HPA") Then
                    lblHeader.Appearance.BackColor = Color.Red
                    lblHeader.Appearance.BorderColor = Color.Black
                Else
                    lblHeader.Appearance.BackColor = Color.Blue
                    lblHeader.Appearance.BorderColor = Color.Black
                End If
            End If
        End If

        ' The body color ignores extended state, so unallocated space inside an extended partition
        ' gets a gray body with the green border set below.
        If volume.PartionFormat Is Nothing OrElse volume.PartionFormat.Equals("Unallocated") Then
            volumeLabel.Appearance.BackColor = Color.FromArgb(200, 200, 200)
        ElseIf volume.IsSystemVolume Then
            volumeLabel.Appearance.BackColor = Color.PaleGoldenrod
        Else
            volumeLabel.Appearance.BackColor = Color.White
        End If


        If volume.InExtendedPartition Then
            volumeLabel.Appearance.BorderColor = Color.Green
        Else
            volumeLabel.Appearance.BorderColor = Color.Black
        End If

        ' The header is a gradient from its type color toward LightGray.
        lblHeader.Appearance.BackColor2 = Color.LightGray
        lblHeader.Appearance.BackColorDisabled = Color.LightGray
        lblHeader.Appearance.BackGradientStyle = CType(14, Infragistics.Win.GradientStyle)

        ' Create separate header for volume to maintain current look. When adjusting parition sizes, could
        ' not find a way for shifting volume label text up/down within container

        lblHeader.BorderStyleOuter = CType(4, Infragistics.Win.UIElementBorderStyle)

        ' The header is full volume width and VOLUME_HEADER_HEIGHT tall at the top. The body
        ' starts at the header's bottom and fills the rest of the panel height, so each pair spans
        ' the panel vertically.
        lblHeader.Size = New Size(volume.Width, VOLUME_HEADER_HEIGHT)
        lblHeader.Location = New Point(startPoint, 0)

        volumeLabel.AllowDrop = True

        volumeLabel.Appearance.BackColor2 = Color.LightGray
        volumeLabel.Appearance.BackColorDisabled = Color.LightGray
        volumeLabel.Appearance.FontData.Name = "Verdana"
        volumeLabel.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        volumeLabel.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle

        volumeLabel.BorderStyleOuter = CType(4, Infragistics.Win.UIElementBorderStyle)

        volumeLabel.Size = New Size(volume.Width, diskLayout.Height - VOLUME_HEADER_HEIGHT)
        volumeLabel.Location = New Point(startPoint, lblHeader.Bounds.Bottom)

        ' The drive-letter line is written only for lettered volumes. The size that follows uses
        ' GB only when SizeGB is above 1; a volume of exactly 1 GB takes the MB branch. Example:
        ' SizeGB 250.456 shows "250.46 GB (NTFS)".
        If volume.DriveLetter <> String.Empty Then
            volumeLabel.Text = "[" & volume.DriveLetter & "]" & vbCrLf
        End If

        If volume.SizeGB > 1 Then
            volumeLabel.Text &= volume.SizeGB.ToString("0.00") & " GB (" & volume.PartionFormat & ")"
        Else
            volumeLabel.Text &= volume.SizeMB.ToString("0.00") & " MB (" & volume.PartionFormat & ")"
        End If

        ' The tooltip repeats the label text plus usage hints. ModifyVolumeSizeForLabel builds it
        ' the same way, so tooltips match after a resize preview.
        Dim toolTipText As String = volumeLabel.Text
        If volume.CanExpand Then
            toolTipText &= vbCrLf & vbCrLf & "Right-click for options."
        End If
        If volume.CanMove Then
            toolTipText &= vbCrLf & vbCrLf & "Click and drag to move this volume."
        End If

        Me.SetToolTip(volumeLabel, toolTipText)
        ' Handlers, CanAcceptVolumeDrop and GetNewVolumeSizeForPercent recover the volume from
        ' this Tag.
        volumeLabel.Tag = volume

        lblHeader.Name = VOLUME_HEADER_NAME & volume.VolumeID
        volumeLabel.Name = VOLUME_LABEL_NAME & volume.VolumeID

        volume.VolumeLabel = volumeLabel

        ' MouseEnter is hooked for every body. The menu, drag and size-change handlers below are
        ' hooked only when ShowCurrentDiskProperties is set.
        AddHandler volumeLabel.MouseEnter, AddressOf VolumeLabel_MouseEnter

        If ShowCurrentDiskProperties Then
            ' Each body gets its own new strip, so the Clear that follows runs on an empty item
            ' list.
            volumeLabel.ContextMenuStrip = New ContextMenuStrip

            volumeLabel.ContextMenuStrip.Items.Clear()

            If volume.DriveLetter <> String.Empty Then
                ' The Open item's Tag is the drive-letter string. Most other items carry the
                ' volume, and the HPA items carry diskLayout.Tag.
                volumeLabel.ContextMenuStrip.Items.Add("Open", Nothing, AddressOf StartVolume).Tag = volume.DriveLetter
            End If

            ' "Unknown" and any format not listed get no type-specific item. NTFS gets the extend
            ' item only when CanExpand is set.
            Select Case volume.PartionFormat
                Case "NTFS"
                    If volume.CanExpand Then
                        volumeLabel.ContextMenuStrip.Items.Add("Extened Partition", Nothing, AddressOf ExtenedPartitionWizard).Tag = volume
                    End If
                Case "Unallocated"
                    volumeLabel.ContextMenuStrip.Items.Add("New Partition", Nothing, AddressOf NewPartitionWizard).Tag = volume
                Case "FAT32"
                    volumeLabel.ContextMenuStrip.Items.Add("Properties", Nothing, AddressOf ViewVolumeProperty).Tag = volume
                Case "Unknown"
                Case "HPA"
                    Dim subMenuItem As ToolStripMenuItem = volumeLabel.ContextMenuStrip.Items.Add("Host Protected Area")
                    subMenuItem.DropDownItems.Add("Remove", Nothing, AddressOf RemoveHPA_Click).Tag = diskLayout.Tag
                    subMenuItem.DropDownItems.Add("Modify", Nothing, AddressOf ModifyHPA_Click).Tag = diskLayout.Tag
                Case Else

            End Select
            ' NTFS and FAT32 then share Format, Delete and Change Drive Letter, appended after any
            ' type-specific item. A lettered NTFS volume's menu reads Open, extend, Format,
            ' Delete, Change Drive Letter.
            If volume.PartionFormat = "NTFS" OrElse volume.PartionFormat = "FAT32" Then
                volumeLabel.ContextMenuStrip.Items.Add("Format", Nothing, AddressOf FormatPartitionWizard).Tag = volume
                volumeLabel.ContextMenuStrip.Items.Add("Delete Partition", Nothing, AddressOf DeletePartitionWizard).Tag = volume
                volumeLabel.ContextMenuStrip.Items.Add("Change Drive Letter", Nothing, AddressOf CallDriveLetterEditor).Tag = volume
            End If

            AddHandler volumeLabel.ContextMenuStrip.Opening, AddressOf SelectedVolume_Openning

            ' AllowDrop is set on every body so any body can be a drop target. Only movable
            ' volumes get the SizeAll cursor and the MouseDown handler.
            If volume.CanMove Then
                volumeLabel.Cursor = Cursors.SizeAll
                AddHandler volumeLabel.MouseDown, AddressOf VolumeLabel_MouseDown
            End If

            AddHandler volumeLabel.SizeChanged, AddressOf VolumeLabel_SizeChanged

        End If

        ' The header must be added before the body to keep the even/odd pairing that
        ' AdjustVolumeLabels relies on.
        diskLayout.Controls.Add(lblHeader)
        diskLayout.Controls.Add(volumeLabel)

    End Sub

    ''' <summary>
    ''' The first pair stays where it is. Each later pair is moved to the right edge of the previous
    ''' header, and each control's Y position is kept. Example: if header 0 ends at 150, pair 2/3
    ''' moves to x=150; if header 2 is 80 wide, pair 4/5 moves to x=230.
    ''' </summary>
    Public Sub AdjustVolumeLabels(ByRef diskLayout As Panel)
        If diskLayout.Controls.Count = 0 Then Exit Sub

        Dim vol As Utilities.Volume = CType(diskLayout.Controls.Item(1).Tag, Utilities.Volume)
        Dim nextLeft As Integer

        ' Skip first two controls (the header/volumeLabel for the first volume)
        nextLeft = diskLayout.Controls.Item(0).Bounds.Right
        ' Stepping by 2 and touching i+1 assumes the controls come in complete header/body pairs.
        For i As Integer = 2 To diskLayout.Controls.Count - 1 Step 2
            diskLayout.Controls.Item(i).Location = New Point(nextLeft, diskLayout.Controls.Item(i).Location.Y)
            diskLayout.Controls.Item(i + 1).Location = New Point(nextLeft, diskLayout.Controls.Item(i + 1).Location.Y)
            nextLeft = diskLayout.Controls.Item(i).Bounds.Right
        Next

    End Sub

    ''' <summary>
    ''' Finds the group box by DiskIndex, re-tags it with the given disk and empties its panel. It
    ''' then creates a fresh Volume for each unit of DeviceLayOut, adds it, and finally re-chains
    ''' positions.
    ''' </summary>
    Private Sub RebuildDiskGroupBox(ByVal disk As SOLROTIA.DataType.DiskDrive)

        Dim diskGroupBox As DiskGroupBox = _DiskGroupBoxes(disk.DiskIndex)
        diskGroupBox.GroupBox.Tag = disk
        ClearDiskLayout(diskGroupBox.DiskLayout)

        ' The disk's volumes are added again as PopulatePartitionManager first adds them.
        Try
            For x = 0 To disk.DeviceLayOut.Units - 1
                ' A failure filling or adding one unit skips only that unit. Later units still
                ' start at the furthest right edge present. The outer Try covers errors reading
                ' DeviceLayOut itself.
                Try
                    Dim vol As New Utilities.Volume
                    FillInDeviceLayout(x, vol, disk, 15)
                    AddVolumeToDiskLayout(vol, diskGroupBox.DiskLayout)
                Catch ee As Exception

                End Try
            Next
        Catch ex As Exception

        End Try

        AdjustVolumeLabels(diskGroupBox.DiskLayout)

    End Sub

    ''' <summary>
    ''' Disables every group box except the active one; an ID outside the array disables them all.
    ''' It returns quietly when the array is Nothing and swallows any other error.
    ''' </summary>
    Private Sub DisableNonActiveDiskGroupBoxes(ByVal activeDiskGroupBoxID As Integer)
        If _DiskGroupBoxes Is Nothing Then Exit Sub

        Try

            For id As Integer = 0 To _DiskGroupBoxes.Length - 1
                If id = activeDiskGroupBoxID Then Continue For
                _DiskGroupBoxes(id).GroupBox.Enabled = False
            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reverses DisableNonActiveDiskGroupBoxes and repaints each box. Unlike that method it has no
    ''' Nothing check, so _DiskGroupBoxes must already be assigned; the same holds for the Hide and
    ''' Show methods below.
    ''' </summary>
    Private Sub EnableAllDiskGroupBoxes()
        For id As Integer = 0 To _DiskGroupBoxes.Length - 1
            _DiskGroupBoxes(id).GroupBox.Enabled = True
            _DiskGroupBoxes(id).GroupBox.Invalidate()
        Next
    End Sub

    Private Sub HideAllDiskGroupBoxes()
        For id As Integer = 0 To _DiskGroupBoxes.Length - 1
            _DiskGroupBoxes(id).GroupBox.Visible = False
        Next
    End Sub

    Private Sub ShowAllDiskGroupBoxes()
        For id As Integer = 0 To _DiskGroupBoxes.Length - 1
            _DiskGroupBoxes(id).GroupBox.Visible = True
        Next
    End Sub

    ''' <summary>
    ''' The x position is the sum of the Left values of the label and its three ancestors. The y
    ''' position is the bottom of the third ancestor, so the trackbar sits just under the disk's
    ''' group box. Bodies narrower than 50 pull it left by VolumeWitdh and widen it by the same
    ''' amount, so it spans the neighbor too. Example: a 30-wide body at summed x=400 with
    ''' VolumeWitdh 100 gives a trackbar at x=300, 130 wide.
    ''' </summary>
    Private Sub PositionTrackBarForVolumeLabel(ByVal VolumeWitdh As Integer, ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel, ByVal volume As Utilities.Volume)
        Dim currentLeft As Integer = 0
        Dim currentTop As Integer = 0

        currentLeft += volumeLabel.Parent.Parent.Parent.Bounds.Left
        currentLeft += volumeLabel.Parent.Parent.Bounds.Left
        currentLeft += volumeLabel.Parent.Bounds.Left
        currentLeft += volumeLabel.Bounds.Left

        currentTop += volumeLabel.Parent.Parent.Parent.Bounds.Bottom


        If volumeLabel.Width < 50 Then currentLeft -= VolumeWitdh

        Dim parentPoint As New Point(currentLeft, currentTop)

        ' The value is reset to 0 for the new target, and the Tag records which volume the
        ' trackbar resizes.
        Me.tbPartitionExpander.Value = 0
        Me.tbPartitionExpander.Location = parentPoint
        If volumeLabel.Width > 50 Then
            Me.tbPartitionExpander.Width = volumeLabel.Width
        Else
            Me.tbPartitionExpander.Width = volumeLabel.Width + VolumeWitdh
        End If
        Me.tbPartitionExpander.Tag = volume

        Me.tbPartitionExpander.Show()
    End Sub

    ''' <summary>
    ''' Places the bar directly under the group box at its full width. BringToFront keeps it above
    ''' the group boxes it may overlap.
    ''' </summary>
    Private Sub PositionProgressBarForDiskGroupBox(ByRef diskGroupBox As DiskGroupBox)
        Me.pbPartitionManager.Value = 0

        Dim currentLeft As Integer = 0
        Dim currentTop As Integer = 0

        currentLeft += diskGroupBox.GroupBox.Bounds.Left
        currentTop += diskGroupBox.GroupBox.Bounds.Bottom
        Dim parentPoint As New Point(currentLeft, currentTop)

        Me.pbPartitionManager.Location = parentPoint
        Me.pbPartitionManager.Width = diskGroupBox.GroupBox.Width

        Me.pbPartitionManager.BringToFront()
        Me.pbPartitionManager.Show()
    End Sub

    ''' <summary>
    ''' The third ancestor of a body is the control whose Tag holds the disk; RebuildDiskGroupBox
    ''' stores the disk in GroupBox.Tag. A missing Tag yields Nothing, and a Tag of another type
    ''' makes CType throw.
    ''' </summary>
    Private Function GetDiskForVolumeLabel(ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel) As SOLROTIA.DataType.DiskDrive

        Dim volumeLayoutTag As Object = volumeLabel.Parent.Parent.Parent.Tag
        If volumeLayoutTag Is Nothing Then Return Nothing
        Return CType(volumeLayoutTag, SOLROTIA.DataType.DiskDrive)

    End Function

    ''' <summary>
    ''' Converts a trackbar percent into a size for this volume on its disk. The last argument tells
    ''' the size calculation whether a move is pending.
    ''' </summary>
    Private Function GetNewVolumeSizeForPercent(ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel, ByVal percent As Byte) As Long
        Dim vol As Volume = CType(volumeLabel.Tag, Volume)
        Dim disk As SOLROTIA.DataType.DiskDrive = GetDiskForVolumeLabel(volumeLabel)
        Return GetVolumeSizeFromPercent(disk.DiskIndex, vol.VolumeID, percent, _PendingMoveOperation IsNot Nothing)
    End Function

    ''' <summary>
    ''' Refreshes only the display for a previewed size; the Volume object is left unchanged. The
    ''' new size in MB is always shown in GB, with no MB branch, and a lettered volume is written as
    ''' "[X:]".
    ''' </summary>
    Private Sub ModifyVolumeSizeForLabel(ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel, ByVal newSizeMB As Double)

        Dim vol As Utilities.Volume = CType(volumeLabel.Tag, Utilities.Volume)

        volumeLabel.Text = String.Empty
        If vol.DriveLetter <> String.Empty Then
            volumeLabel.Text = "[" & vol.DriveLetter & ":]" & vbCrLf
        End If

        volumeLabel.Text &= ConvertMBtoGB(newSizeMB).ToString("0.00") & " GB (" & vol.PartionFormat & ")"

        Dim toolTipText As String = volumeLabel.Text
        If vol.CanExpand Then
            toolTipText &= vbCrLf & vbCrLf & "Right-click for options."
        End If
        If vol.CanMove Then
            toolTipText &= vbCrLf & vbCrLf & "Click and drag to move this volume."
        End If

        Me.SetToolTip(volumeLabel, toolTipText)

    End Sub

#Region "Adjust volumeLayout label on hwr"


    ''' <summary>
    ''' Hover highlight: a Gainsboro-to-LightGray gradient.
    ''' </summary>
    Private Sub HighlightVolumeLabelAppearance(ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel)
        volumeLabel.Appearance.BackColor = Color.Gainsboro
        volumeLabel.Appearance.BackColor2 = Color.LightGray
    End Sub


    Private Sub ResetVolumeLabelAppearance(ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel)
        ' Restores white with no gradient end color, whatever body color AddVolumeToDiskLayout
        ' first chose.
        volumeLabel.Appearance.BackColor = Color.White
        volumeLabel.Appearance.BackColor2 = Nothing
    End Sub


    Private Sub HotTrackVolumeLabelBorders(ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel)
        volumeLabel.Appearance.BorderColor = Color.DarkGreen
        volumeLabel.Appearance.BorderColor2 = Color.DarkGreen
    End Sub


    Private Sub ResetVolumeLabelBorders(ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel)
        ' Restores a black border, including on extended volumes that were created with a green
        ' one.
        volumeLabel.Appearance.BorderColor = Color.Black
        volumeLabel.Appearance.BorderColor2 = Nothing
    End Sub

    ''' <summary>
    ''' Adds the form's outer Bounds position to the X/Y of the body and its three ancestors. The
    ''' result is a point near the body's screen position, measured from the window edge rather than
    ''' the client area.
    ''' </summary>
    Private Function GetOriginPointForVolumeLabel(ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel) As Point
        Dim originLeft As Integer
        Dim originTop As Integer

        originLeft += Me.Bounds.Left
        originLeft += volumeLabel.Parent.Parent.Parent.Bounds.X
        originLeft += volumeLabel.Parent.Parent.Bounds.X
        originLeft += volumeLabel.Parent.Bounds.X
        originLeft += volumeLabel.Bounds.X

        originTop += Me.Bounds.Y
        originTop += volumeLabel.Parent.Parent.Parent.Bounds.Y
        originTop += volumeLabel.Parent.Parent.Bounds.Y
        originTop += volumeLabel.Parent.Bounds.Y
        originTop += volumeLabel.Bounds.Y

        Return New Point(originLeft, originTop)
    End Function

    ''' <summary>
    ''' Tag is Object, so these members are resolved late-bound at run time. Example: a 20 GB source
    ''' dropped on a 20 GB unallocated target is refused because the target must be strictly larger.
    ''' </summary>
    Private Function CanAcceptVolumeDrop(ByRef sourceVolumeLabel As Infragistics.Win.Misc.UltraLabel, ByRef targetVolumeLabel As Infragistics.Win.Misc.UltraLabel) As Boolean
        Dim denyReasons As UInteger = 0

        ' If source is extended and target is less than needed, deny
        If sourceVolumeLabel.Tag.InExtendedPartition = True And targetVolumeLabel.Tag.SizeGB < sourceVolumeLabel.Tag.ExtendedVolumeSizeGB Then
            Return False
        End If

        ' If target is the source volume itself or on a different disk than source, deny
        If Not targetVolumeLabel.Tag.VolumeID = sourceVolumeLabel.Tag.VolumeID Then
            Dim disk As SOLROTIA.DataType.DiskDrive = GetDiskForVolumeLabel(targetVolumeLabel)
            If Not disk.DiskIndex = GetDiskForVolumeLabel(sourceVolumeLabel).DiskIndex Then
                denyReasons += 1
            End If
        Else
            denyReasons += 1
        End If

        ' If target is not unallocated space outside an extended partition, or not larger than source, deny
        If denyReasons > 0 OrElse Not (targetVolumeLabel.Tag.Format.Equals("Unallocated") AndAlso Not targetVolumeLabel.Tag.InExtendedPartition) OrElse Not targetVolumeLabel.Tag.SizeGB > sourceVolumeLabel.Tag.SizeGB Then
            Return False
        End If

        Return True
    End Function

    Private Sub BeginVolumeMoveOperation(ByRef sourceVolumeLabel As Infragistics.Win.Misc.UltraLabel, ByRef targetVolumeLabel As Infragistics.Win.Misc.UltraLabel, ByVal dropPosition As Integer)

        Return

    End Sub

    ''' <summary>
    ''' Phase 0 shows a running counter with a full bar. Phase 1 shows the relocation percent for
    ''' _SourceVolume's drive letter. Any other phase leaves the bar unchanged.
    ''' </summary>
    Private Sub MoveVolume_ProgressChanged(ByVal phase As Byte, ByVal volume As Byte, ByVal percent As Byte, ByVal counter As Int32)
        Select Case phase
            Case 0
                Me.pbPartitionManager.Text = "Calculating Data Size..." & counter
                Me.pbPartitionManager.Value = 100
            Case 1
                Me.pbPartitionManager.Text = "Relocating Volume " & _SourceVolume.DriveLetter & ": Data... (" & percent & "%)"
                Me.pbPartitionManager.Value = percent
        End Select
    End Sub

    Private Sub PanelManagePartitions_DisplayConfirmation(ByRef diskGroupBox As DiskGroupBox)

    End Sub

    Private Sub PanelManagePartitions_ResetOperation()

    End Sub

    Private Sub PanelManagePartitions_Back()

    End Sub

    ''' <summary>
    ''' A visible trackbar means a resize preview is open. The saved base width and location are put
    ''' back, and both texts are redrawn from the volumes' unchanged SizeMB.
    ''' </summary>
    Private Sub PanelManagePartitions_Cancel()

        If tbPartitionExpander.Visible Then

            _LeftVolumeLabel.Width = _LeftVolumeBaseWidth
            _RightVolumeLabel.Location = _RightVolumeBasePoint
            _RightVolumeLabel.Width = _RightVolumeBaseWidth

            ModifyVolumeSizeForLabel(_LeftVolumeLabel, _LeftVolumeLabel.Tag.SizeMB)
            ModifyVolumeSizeForLabel(_RightVolumeLabel, _RightVolumeLabel.Tag.SizeMB)

            tbPartitionExpander.Hide()

        End If

        ' A pending move may have rearranged the panel, so the disk held in _TempDisk is rebuilt
        ' from scratch before the pending move is cleared.
        If _PendingMoveOperation IsNot Nothing Then

            RebuildDiskGroupBox(_TempDisk)


            _PendingMoveOperation = Nothing


        End If

        ' Runs on every cancel, undoing DisableNonActiveDiskGroupBoxes even when no preview or
        ' move was open.
        EnableAllDiskGroupBoxes()

    End Sub

#End Region

#End Region
End Class
