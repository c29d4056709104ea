' Builds and maintains the partition-manager disk map, with one expandable group box per disk and
' one pair of labels per volume, placed side by side in each disk's layout panel.
' PopulatePartitionManager drives the whole rebuild: it clears the previous boxes, generates new
' ones from DiskManager.GetDisks, fills each layout via AddVolumeToDiskLayout and then lines the
' pairs up with AdjustVolumeLabels. Disk 0 always reuses the designer control grpDisk0, while
' later disks get cloned copies, so several helpers treat index 0 specially. The shared
' _DiskGroupBoxes array is indexed by disk index and is read by the enable, disable, show, hide
' and rebuild helpers. The remaining helpers position the trackbar and progress bar, convert a
' percentage into a volume size, and restyle a volume label during interaction.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Drawing.Point
Imports System.Drawing.Image
Imports Microsoft.VisualBasic
Imports EzMsgBox
Imports EzUtilities
Imports SOLROTIA.Update
Imports EzMigration.Utilities
Imports Infragistics.Win.UltraWinProgressBar


Partial Public Class MainWindow
   Inherits System.Windows.Forms.Form

#Region " Private Variables "

   'Disk Manager

#End Region

#Region " PopulatePartitionManager() "

   ''' <summary>
   ''' Rebuilds the entire map. Old boxes must be removed before new ones are generated, because
   ''' every new box is placed at grpDisk0's location and stale boxes would remain in
   ''' pnlDiskContainer.
   ''' </summary>
   Private Sub PopulatePartitionManager()


      pnlPartitionManagerContextMenu.Enabled = True

      ClearDiskGroupBoxControls(_DiskGroupBoxes)
      _DiskGroupBoxes = GenerateDiskGroupBoxes()

      Dim disk As DiskDrive
      Dim groupBox As DiskGroupBox
      For Each groupBox In _DiskGroupBoxes
         ' The DiskDrive was stored in the Tag by GenerateDiskGroupBox, so the box and its disk
         ' always travel together.
         disk = CType(groupBox.GroupBox.Tag, DiskDrive)

         ' Load the image
         If EzMigration.Utilities.DiskManager.ContainsSystemVolume(disk) Then
            groupBox.DriveImage.DefaultImage = EzMigration.AppResources.Images.SystemDrive
         Else
            groupBox.DriveImage.DefaultImage = EzMigration.AppResources.Images.DiskDrive
         End If


         ' Add the disk group box to the pnlDiskContainer except for the first
         If disk.DiskIndex <> 0 Then
            ' Disk 0 uses grpDisk0, which already lives on the form, so only the cloned boxes have
            ' to be added to the screen.
            AddDiskGroupBoxToScreen(groupBox)
         End If

         ' Add the volumes to the disk layout
         ClearDiskLayout(groupBox.DiskLayout)
         Dim i As Integer
         For i = 0 To disk.Volumes.Length - 1
            AddVolumeToDiskLayout(disk.Volumes(i), groupBox.DiskLayout)
         Next

         ' Correct the volume label alignment
         AdjustVolumeLabels(groupBox.DiskLayout)

      Next

      ' Make sure the cancel button is visible
      PanelManagePartitions_Cancel()

      ' Update the screen
      Application.DoEvents()

   End Sub

#End Region

#Region " ClearDiskGroupBoxControls() "

   ''' <summary>
   ''' Starts at index 1 because element 0 is grpDisk0, the designer control that is reused on every
   ''' rebuild and must stay on the form. Empty or missing arrays are ignored, which covers the
   ''' first call before any boxes exist.
   ''' </summary>
   Private Sub ClearDiskGroupBoxControls(ByRef groupBoxes As DiskGroupBox())

      If groupBoxes Is Nothing Then Return
      If groupBoxes.Length = 0 Then Return

      Dim i As Integer
      For i = 1 To groupBoxes.Length - 1
         pnlDiskContainer.Controls.Remove(groupBoxes(i).GroupBox)
      Next

   End Sub

#End Region

#Region " GenerateDiskGroupBoxes() "

   ''' <summary>
   ''' Produces one DiskGroupBox per disk in the order DiskManager.GetDisks returns them. When there
   ''' are no disks, the array is declared with bound -1 and has length 0.
   ''' </summary>
   Private Function GenerateDiskGroupBoxes() As DiskGroupBox()

      Dim list As New ArrayList

      Dim disk As DiskDrive
      For Each disk In EzMigration.Utilities.DiskManager.GetDisks()
         list.Add(GenerateDiskGroupBox(disk))
      Next disk

      Dim groupBoxes(list.Count - 1) As DiskGroupBox
      list.CopyTo(groupBoxes, 0)

      Return groupBoxes

   End Function

#End Region

#Region " GenerateDiskGroupBox() "

   ''' <summary>
   ''' Disk 0 is bound to the existing grpDisk0 and its child controls. Every other disk gets a new
   ''' group box whose geometry and appearance are copied from grpDisk0, so all boxes look alike and
   ''' start at the same location.
   ''' </summary>
   Private Function GenerateDiskGroupBox(ByVal disk As EzMigration.Utilities.DiskDrive) As DiskGroupBox

      Dim dgb As New DiskGroupBox

      If disk.DiskIndex = 0 Then

         ' Use the original group box
         dgb.GroupBox = grpDisk0

         ' Set the text for this disk
         dgb.GroupBox.Text = disk.Model & " (" & disk.DiskType & ")"

         ' Expand the groupbox
         dgb.GroupBox.Expanded = True

         ' Cache references to objects
         dgb.Container = grpDisk0.Controls(0)
         ' Inside grpDisk0's container panel, child 0 is the drive picture and child 1 is the
         ' layout panel. The cloned boxes add their controls in this same order.
         dgb.DriveImage = dgb.Container.Controls(0)
         dgb.DiskLayout = dgb.Container.Controls(1)

         ' set the original location
         dgb.OriginalLocation = grpDisk0.Location

      Else

         ' Create copy of disk map controls for disk 1+
         Dim sp As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
         Dim dpTop As Infragistics.Win.UltraWinEditors.UltraPictureBox
         Dim spBottom As System.Windows.Forms.Panel
         Dim dp As Infragistics.Win.UltraWinEditors.UltraPictureBox = New Infragistics.Win.UltraWinEditors.UltraPictureBox
         Dim sp1 As System.Windows.Forms.Panel = New System.Windows.Forms.Panel
         dgb.GroupBox = New Infragistics.Win.Misc.UltraExpandableGroupBox

         ' Grab these to make calculations easier
         sp = CType(grpDisk0.Controls(0), Infragistics.Win.Misc.UltraExpandableGroupBoxPanel)
         ' These template controls are read only for their size, location and appearance; the new
         ' box receives its own controls.
         dpTop = CType(sp.Controls(0), Infragistics.Win.UltraWinEditors.UltraPictureBox)
         spBottom = CType(sp.Controls(1), System.Windows.Forms.Panel)

         ' Check if this is the selected (ie: target) drive
         If Not _SelectedTargetDrive Is Nothing AndAlso disk.Model.Equals(_SelectedTargetDrive) Then
            ' A disk counts as the target when its Model equals _SelectedTargetDrive. Only this
            ' non-zero branch applies the green back colour and the "Target Drive" prefix.
            dgb.GroupBox.Appearance.BackColor = AppResources.Colors.DarkGreen
            dgb.GroupBox.Text = "Target Drive: " & disk.Model
         Else
            dgb.GroupBox.Text = disk.Model
         End If

         ' Finish initializing the group box
         dgb.GroupBox.Text &= " (" & disk.DiskType & ")"
         dgb.GroupBox.Appearance.FontData.Name = EzMigration.AppResources.Fonts.DefaultFontName
         dgb.GroupBox.BorderStyle = grpDisk0.BorderStyle
         dgb.GroupBox.ExpandedSize = grpDisk0.ExpandedSize
         dgb.GroupBox.ExpansionIndicator = grpDisk0.ExpansionIndicator
         ' Appearances are cloned rather than assigned, so later styling of one box does not
         ' change grpDisk0's header or picture.
         dgb.GroupBox.HeaderAppearance = CType(grpDisk0.HeaderAppearance.Clone(), Infragistics.Win.AppearanceBase)
         dgb.GroupBox.Location = grpDisk0.Location
         dgb.GroupBox.Size = grpDisk0.Size
         dgb.GroupBox.ViewStyle = grpDisk0.ViewStyle

         ' Build a new view panel
         dgb.Container = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
         dgb.Container.BackColor = EzMigration.AppResources.Colors.White
         dgb.Container.Dock = System.Windows.Forms.DockStyle.Fill
         dgb.Container.Location = sp.Location
         dgb.Container.Size = sp.Size

         ' Add the disk image
         dp.Appearance = CType(dpTop.Appearance.Clone, Infragistics.Win.AppearanceBase)
         dp.Size = dpTop.Size
         dp.Location = dpTop.Location
         dgb.DriveImage = dp

         ' Add new disk layout panel
         sp1.BackColor = spBottom.BackColor
         sp1.Size = spBottom.Size
         sp1.Location = spBottom.Location
         dgb.DiskLayout = sp1

         ' Add container to the disk group box
         dgb.GroupBox.Controls.Add(dgb.Container)

         ' Add controls to the container panel
         dgb.Container.Controls.Add(dp)
         dgb.Container.Controls.Add(sp1)
      End If

      ' Apply name to container, disk picture, and disk layout panel
      dgb.GroupBox.Name = DISK_GROUPBOX_NAME & disk.DiskIndex
      ' The names get the disk index appended, so controls belonging to different disks end up
      ' with different names.
      dgb.Container.Name = DISK_CONTAINER_NAME & disk.DiskIndex
      dgb.DiskLayout.Name = DISK_LAYOUT_NAME & disk.DiskIndex
      dgb.DriveImage.Name = DISK_IMAGE_NAME & disk.DiskIndex

      ' Store the DiskDrive object
      dgb.GroupBox.Tag = disk

      Return dgb

   End Function

#End Region

#Region " ClearDiskLayout() "

   ''' <summary>
   ''' Count is read once, and the first control is removed on each pass, so every child is removed,
   ''' including both controls of each volume. The context menu built in AddVolumeToDiskLayout is
   ''' disposed along with its control.
   ''' </summary>
   Private Sub ClearDiskLayout(ByRef diskLayout As Panel)
      ' This will remove the volumes, and volume headers
      ' each volume generates two controls, so we blitz them all.
      Dim i As Integer
      For i = 0 To diskLayout.Controls.Count - 1
         Dim ctrl As Control = diskLayout.Controls(0)
         diskLayout.Controls.RemoveAt(0)
         If Not ctrl.ContextMenuStrip Is Nothing Then ctrl.ContextMenuStrip.Dispose()
         ctrl.Dispose()
      Next
   End Sub

#End Region

#Region " GetPartitionType() "

   ''' <summary>
   ''' Maps a partition type GUID, compared as its string form, to a short suffix for the volume
   ''' label. Any unrecognised type gives an empty string, so nothing is appended.
   ''' </summary>
   Private Function GetPartitionType(ByVal partitiontype As Guid) As Object

      Dim typeGuid As String = partitiontype.ToString()
      Select Case typeGuid
         Case SOLROTIA.DataType.Enums.PARTITION_BASIC_DATA_GUID
            Return "Primarry"
         Case SOLROTIA.DataType.Enums.PARTITION_SYSTEM_EFI_GUID
            Return "EFI"
         Case SOLROTIA.DataType.Enums.PARTITION_MSFT_RESERVED_GUID
            Return "RESERVED"
         Case SOLROTIA.DataType.Enums.PARTITION_LDM_METADATA_GUID
            Return "LDM METADATA"
         Case SOLROTIA.DataType.Enums.PARTITION_LDM_DATA_GUID
            Return "LDM DATA"
         Case SOLROTIA.DataType.Enums.PARTITION_MSFT_RECOVERY_GUID
            Return "RECOVERY"
      End Select
      Return ""

   End Function

#End Region

#Region " AddVolumeToDiskLayout "

   ''' <summary>
   ''' Adds two controls for one volume: lbl is a coloured strip VOLUME_HEADER_HEIGHT tall, and hdr
   ''' is the text label below it, which fills the rest of the panel height. The final X position is
   ''' set later by AdjustVolumeLabels, so the offset computed here is only provisional.
   ''' </summary>
   Private Sub AddVolumeToDiskLayout(ByRef volume As Volume, ByRef diskLayout As Panel)


      ' Keep track of the horizontal panel width as we add volumes
      Dim layoutWidth As Integer = 0


      ' Use this to build the tooltip
      Dim toolTip As String
      ' Create the header
      Dim lbl As Infragistics.Win.Misc.UltraLabel = New Infragistics.Win.Misc.UltraLabel
      Dim hdr As Infragistics.Win.Misc.UltraLabel = New Infragistics.Win.Misc.UltraLabel

      ' Calculate the offset
      Dim i As Integer
      For i = 0 To diskLayout.Controls.Count - 1
         ' Sums half of each existing control's right edge. Because every volume adds two
         ' controls, each volume contributes roughly one Right value.
         layoutWidth += diskLayout.Controls(i).Bounds.Right / 2
      Next

      ' *** CONFIGURE GUI APPEARANCE RULES ***
      ' Set background color based on volume format
      If volume.InExtendedPartition Then
         lbl.Appearance.BackColor = EzMigration.AppResources.Colors.DarkGreen
         lbl.Appearance.BorderColor = EzMigration.AppResources.Colors.BrightGreen
      Else
         ' The check is for "Unallocated " with a trailing space, so the comparison must keep the
         ' space. A Nothing format is treated the same way.
         If volume.Format Is Nothing OrElse volume.Format.Equals("Unallocated ") Then
            lbl.Appearance.BackColor = Color.Black
            lbl.Appearance.BorderColor = EzMigration.AppResources.Colors.Black
         Else
            If volume.IsSystemVolume Then
               lbl.Appearance.BackColor = Color.Orange
               lbl.Appearance.BorderColor = EzMigration.AppResources.Colors.Black
            Else
               lbl.Appearance.BackColor = EzMigration.AppResources.Colors.Blue
               lbl.Appearance.BorderColor = EzMigration.AppResources.Colors.Black
            End If
         End If
      End If
      ' Body colour rules: unallocated space is grey, the system volume is pale goldenrod and
      ' everything else is white. Extended-partition volumes get a green border regardless of body
      ' colour.
      If volume.Format Is Nothing OrElse volume.Format.Equals("Unallocated ") Then
         hdr.Appearance.BackColor = Color.FromArgb(200, 200, 200)
      Else
         If volume.IsSystemVolume Then
            hdr.Appearance.BackColor = Color.PaleGoldenrod
         Else
            hdr.Appearance.BackColor = EzMigration.AppResources.Colors.White
         End If
      End If
      If volume.InExtendedPartition Then
         hdr.Appearance.BorderColor = EzMigration.AppResources.Colors.BrightGreen
      Else
         hdr.Appearance.BorderColor = EzMigration.AppResources.Colors.Black
      End If


      ' *** BUILD CONTROLS ***
      ' Create the header label container, we need to add this to the panel first so we can set its location
      lbl.Appearance.BackColor2 = EzMigration.AppResources.Colors.LightGray
      lbl.Appearance.BackColorDisabled = EzMigration.AppResources.Colors.LightGray
      lbl.Appearance.BackGradientStyle = CType(14, Infragistics.Win.GradientStyle)
      lbl.BorderStyleOuter = CType(4, Infragistics.Win.UIElementBorderStyle)
      lbl.Size = New Size(volume.Width, VOLUME_HEADER_HEIGHT)

      lbl.Location = New Point(layoutWidth, 0)

      ' Create the volume label
      hdr.AllowDrop = True
      hdr.Appearance.BackColor2 = EzMigration.AppResources.Colors.LightGray
      hdr.Appearance.BackColorDisabled = EzMigration.AppResources.Colors.LightGray
      hdr.Appearance.FontData.Name = EzMigration.AppResources.Fonts.DefaultFontName
      hdr.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
      hdr.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
      hdr.BorderStyleOuter = CType(4, Infragistics.Win.UIElementBorderStyle)
      hdr.Size = New Size(volume.Width, diskLayout.Height - VOLUME_HEADER_HEIGHT)
      hdr.Location = New Point(layoutWidth, lbl.Bounds.Bottom)


      ' Allow for custom context menus
      hdr.ContextMenuStrip = New ContextMenuStrip
      hdr.ContextMenuStrip.Items.Clear()
      hdr.ContextMenuStrip.Tag = hdr ' so we can reference back to this control with custom menus
      ' Set a context menu handler to make the decision whether to show or cancel a request
      AddHandler hdr.ContextMenuStrip.Opening, AddressOf DiskManager_Volume_Openning

      ' Set the label of a volume
      If volume.DriveLetter <> String.Empty Then
         hdr.Text = "[" & volume.DriveLetter & ":]" & vbNewLine
      End If
      ' Sizes above 1 GB are shown in GB, and anything else in MB. For example, a 0.5 GB volume
      ' shows as 512.00 MB when SizeMB is 512.
      If volume.SizeGB > 1 Then
         hdr.Text &= volume.SizeGB.ToString("0.00") & " GB (" & volume.Format & ")"
      Else
         hdr.Text &= volume.SizeMB.ToString("0.00") & " MB (" & volume.Format & ")"
      End If
      ' The partition-type suffix is appended directly after the closing parenthesis, with no
      ' separator.
      hdr.Text &= GetPartitionType(volume.partitiontype)

#Region " CREATE TOOLTPIP "
      ' The tooltip starts from the label text and adds hints only for actions the volume allows.
      toolTip = hdr.Text
      If volume.CanExpand Then
         toolTip &= vbNewLine & vbNewLine & "Right-click for options."
      End If

      If volume.CanMove Then
         toolTip &= vbNewLine & vbNewLine & "Click and drag to move this volume."
      End If

      ' Set the tooltip
      Me.SetToolTip(hdr, toolTip)
#End Region

      ' Set the volume information in the tag so we can access it
      hdr.Tag = volume


      ' Name the controls based on the volume index
      lbl.Name = VOLUME_HEADER_NAME & volume.VolumeID
      hdr.Name = VOLUME_LABEL_NAME & volume.VolumeID


      ' Set the drag handler for all volume labels
      AddHandler hdr.MouseEnter, AddressOf VolumeLabel_MouseEnter
      AddHandler hdr.MouseClick, AddressOf VolumeLabel_MouseClick

      ' Only movable volumes get the drag cursor and the MouseDown handler. Enter, click and
      ' resize handlers are attached to every label.
      If volume.CanMove Then
         ' Set the proper cursor
         hdr.Cursor = Cursors.SizeAll

         ' Set the drag and mouse-over handlers for movable volumes
         AddHandler hdr.MouseDown, AddressOf VolumeLabel_MouseDown

      End If

      ' Set the size handler for all volume labels
      AddHandler hdr.SizeChanged, AddressOf VolumeLabel_SizeChanged

      ' Add two new different controls to the disk map control
      diskLayout.Controls.Add(lbl)
      ' The order lbl then hdr matters: AdjustVolumeLabels expects each volume's strip at an even
      ' index and its text label at the following odd index.
      diskLayout.Controls.Add(hdr)

   End Sub


#End Region


#Region " AdjustVolumeLabels() "

   ''' <summary>
   ''' Lays the volume pairs out left to right without gaps. The first pair stays where it is, and
   ''' each following pair starts at the previous strip's right edge. For example, with a first
   ''' strip from 0 to 100 and a second strip 50 wide, the second pair moves to X=100 and the third
   ''' pair to X=150.
   ''' </summary>
   Private Sub AdjustVolumeLabels(ByRef diskLayout As Panel)

      ' Nothing to adjust on an empty panel
      If diskLayout.Controls.Count = 0 Then Exit Sub

      Dim volume As Volume
      ' Index 1 assumes at least one complete pair exists, which holds because
      ' AddVolumeToDiskLayout always adds controls two at a time.
      volume = CType(diskLayout.Controls(1).Tag, Volume)

      ' Keep track of the horizontal panel width as we adjust our volumes
      Dim layoutWidth As Integer = diskLayout.Controls(0).Bounds.Right

      ' now move all of the other positions accordingly
      Dim i As Integer
      For i = 2 To diskLayout.Controls.Count - 1 Step 2
         ' set the new label location
         diskLayout.Controls(i).Location = _
             New Point(layoutWidth, diskLayout.Controls(i).Location.Y)
         ' The text label at i+1 shares the strip's X, so the strip and its body stay vertically
         ' aligned. Each keeps its own Y.
         diskLayout.Controls(i + 1).Location = _
             New Point(layoutWidth, diskLayout.Controls(i + 1).Location.Y)
         layoutWidth = diskLayout.Controls(i).Bounds.Right
      Next

   End Sub

#End Region

#Region " RebuildDiskGroupBox() "
   ''' <summary>
   ''' Refreshes one disk's volumes in place, reusing its existing group box. The disk's DiskIndex
   ''' is used as the position in _DiskGroupBoxes, so array order must match disk index order, as it
   ''' does when GetDisks is enumerated in index order.
   ''' </summary>
   Private Sub RebuildDiskGroupBox(ByVal disk As EzMigration.Utilities.DiskDrive)

      Dim dgb As DiskGroupBox = _DiskGroupBoxes(disk.DiskIndex)

      ' Update the disk drive info
      dgb.GroupBox.Tag = disk

      ' Clear the disk layout
      ClearDiskLayout(dgb.DiskLayout)

      ' Add the volumes to the disk layout
      Dim i As Integer
      For i = 0 To disk.Volumes.Length - 1
         AddVolumeToDiskLayout(disk.Volumes(i), dgb.DiskLayout)
      Next

      ' Correct the volume label alignment
      AdjustVolumeLabels(dgb.DiskLayout)

   End Sub
#End Region

#Region " DisableNonActiveDiskGroupBoxes() "

   ''' <summary>
   ''' activeDiskGroupBoxID is compared with the array position, which is the disk index. Boxes
   ''' other than the active one are disabled; the active one is left in whatever state it already
   ''' has.
   ''' </summary>
   Private Sub DisableNonActiveDiskGroupBoxes(ByVal activeDiskGroupBoxID As Integer)

      Dim i As Integer
      For i = 0 To _DiskGroupBoxes.Length - 1

         If i <> activeDiskGroupBoxID Then
            _DiskGroupBoxes(i).GroupBox.Enabled = False
         End If

      Next

   End Sub

#End Region

#Region " EnableAllDiskGroupBoxes() "

   Private Sub EnableAllDiskGroupBoxes()

      Dim i As Integer
      For i = 0 To _DiskGroupBoxes.Length - 1
         _DiskGroupBoxes(i).GroupBox.Enabled = True
         ' Invalidate forces a repaint so the enabled styling shows immediately.
         _DiskGroupBoxes(i).GroupBox.Invalidate()
      Next

   End Sub

#End Region

#Region " HideAllDiskGroupBoxes() "

   Private Sub HideAllDiskGroupBoxes()

      Dim i As Integer
      For i = 0 To _DiskGroupBoxes.Length - 1
         _DiskGroupBoxes(i).GroupBox.Visible = False
      Next

   End Sub

#End Region

#Region " ShowAllDiskGroupBoxes() "

   Private Sub ShowAllDiskGroupBoxes()

      Dim i As Integer
      For i = 0 To _DiskGroupBoxes.Length - 1
         _DiskGroupBoxes(i).GroupBox.Visible = True
      Next

   End Sub

#End Region

#Region " PositionTrackBarForVolumeLabel() "

   ''' <summary>
   ''' Places tbPartitionExpander just below the disk group box, horizontally under the volume
   ''' label. X adds up the Left of the label, its layout panel, its container and its group box,
   ''' giving a position in the group box's parent coordinates. When PositionToTheRight is True, the
   ''' inner test compares True with True, so that branch sets RightToLeft to Yes and
   ''' RightToLeftLayout to False.
   ''' </summary>
   Private Sub PositionTrackBarForVolumeLabel _
      (ByVal VolumeWitdh As Integer, _
      ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel, _
      Optional ByVal PositionToTheRight As Boolean = False)

      Dim bShowOnTheLeftBottom As Boolean = True
      Dim x As Integer = 0
      Dim y As Integer = 0

      If PositionToTheRight = False Then
         ' TrackBar on the left
         x += volumeLabel.Parent.Parent.Parent.Bounds.Left
         x += volumeLabel.Parent.Parent.Bounds.Left
         x += volumeLabel.Parent.Bounds.Left
         x += volumeLabel.Bounds.Left
         tbPartitionExpander.RightToLeft = Windows.Forms.RightToLeft.No
      Else
         If PositionToTheRight = bShowOnTheLeftBottom Then
            ' TrackBar on the left
            x += volumeLabel.Parent.Parent.Parent.Bounds.Left
            x += volumeLabel.Parent.Parent.Bounds.Left
            x += volumeLabel.Parent.Bounds.Left
            x += volumeLabel.Bounds.Left
            tbPartitionExpander.RightToLeftLayout = Not PositionToTheRight
            tbPartitionExpander.RightToLeft = Windows.Forms.RightToLeft.Yes
         End If
      End If

      ' The Bottom of the label's third ancestor, the disk group box, puts the trackbar directly
      ' below the whole disk box.
      y += volumeLabel.Parent.Parent.Parent.Bounds.Bottom

      Dim location As System.Drawing.Point = New System.Drawing.Point(x, y)
      tbPartitionExpander.Value = 0
      tbPartitionExpander.Location = location
      tbPartitionExpander.Width = volumeLabel.Width
      ' Labels wider than 50 give the trackbar the same width; narrower ones get 25 extra pixels,
      ' so a 40-pixel label gives a 65-pixel trackbar.
      If volumeLabel.Width > 50 Then
         tbPartitionExpander.Width = volumeLabel.Width
      Else
         tbPartitionExpander.Width = volumeLabel.Width + 25
      End If

      tbPartitionExpander.Show()

   End Sub

#End Region

#Region " PositionProgressBarForDiskGroupBox() "

   ''' <summary>
   ''' Places the progress bar at the group box's bottom-left corner with the same width.
   ''' BringToFront keeps it above the disk boxes it may overlap.
   ''' </summary>
   Private Sub PositionProgressBarForDiskGroupBox(ByRef diskGroupBox As DiskGroupBox)

      Dim x As Integer = 0
      x += diskGroupBox.GroupBox.Bounds.Left
      Dim y As Integer = 0
      y += diskGroupBox.GroupBox.Bounds.Bottom
      Dim location As System.Drawing.Point = New System.Drawing.Point(x, y)
      pbPartitionManager.Value = 0
      pbPartitionManager.Location = location
      pbPartitionManager.Width = diskGroupBox.GroupBox.Width
      pbPartitionManager.BringToFront()
      pbPartitionManager.Show()

   End Sub

#End Region

#Region " GetDiskForVolumeLabel() "

   ''' <summary>
   ''' Walks up from the label through the layout panel and the container to the group box, whose
   ''' Tag holds the DiskDrive set by GenerateDiskGroupBox or RebuildDiskGroupBox.
   ''' </summary>
   Private Function GetDiskForVolumeLabel(ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel) As DiskDrive

      Return CType(volumeLabel.Parent.Parent.Parent.Tag, DiskDrive)

   End Function

#End Region

#Region " GetNewVolumeSizeForPercent() "

   ''' <summary>
   ''' Converts a percentage of a volume's current size into megabytes. The drive is matched to its
   ''' drivesList entry by GUID. If no entry matches, a message is shown and the function ends
   ''' without a Return, so it yields the Long default of 0. percent is a Byte, so it ranges from 0
   ''' to 255.
   ''' </summary>
   Private Function GetNewVolumeSizeForPercent _
      (ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel, _
      ByVal percent As Byte) As Long

      Dim volume As Volume
      Dim disk As DiskDrive = New DiskDrive
      Dim MBSize As Long

      volume = CType(volumeLabel.Tag, Volume)
      Dim bytesPerBlock As UInt32 = 8388608

      disk = GetDiskForVolumeLabel(volumeLabel)
      Dim pDisk As SOLROTIA.DataType.DiskDrive = Nothing
      Dim dr As SOLROTIA.DataType.DiskDrive
      For Each dr In drivesList
         If dr.Guid = disk.GUID Then
            pDisk = dr
            Exit For
         End If
      Next

      If pDisk Is Nothing Then
         MsgBox("GetNewVolumeSizeForPercent: No drive Found")
      Else
         If _PendingMoveOperation Is Nothing Then
            Dim CurrentStartOfVolume As Long = 0
            Dim endOfLastVolume As Long = 0
            Dim CylChangeValue As UInt32 = pDisk.CylinderBoandry

            ' Worked example with no pending move: 1,000,000 sectors at 50 percent gives 500,000
            ' sectors. At 512 bytes per sector that is 256,000,000 bytes. Dividing by the 8 MiB
            ' block size gives 30.52, which the conversion to Long rounds to 31 blocks. The result
            ' is then 31 × 8 = 248 MB.
            Dim numSectors As Long = pDisk.DeviceLayOut.Size(volume.VolumeID) * percent / 100
            Dim numBytes As Long = numSectors * pDisk.BytesPerSector
            Dim numBlocks As Long = numBytes / bytesPerBlock
            MBSize = numBlocks * bytesPerBlock / 1048576
            Return MBSize
         End If

         ' This path is reached only while a move operation is pending, so the last argument
         ' passed to DiskManager is always True here.
         Return DiskManager.GetVolumeSizeFromPercent _
             (disk.DiskIndex, volume.VolumeID, percent, (Not _PendingMoveOperation Is Nothing))
      End If


   End Function

#End Region

#Region " ModifyVolumeSizeForLabel() "

   ''' <summary>
   ''' Rewrites a volume label's text and tooltip for a new size. Unlike AddVolumeToDiskLayout, it
   ''' always shows GB and appends no partition-type suffix. The tooltip hints follow the same
   ''' CanExpand and CanMove rules.
   ''' </summary>
   Private Sub ModifyVolumeSizeForLabel _
      (ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel, _
      ByVal newSizeMB As Double)

      ' Get the volume information
      Dim vol As Volume = CType(volumeLabel.Tag, Volume)
      Dim toolTip As String

      ' Update the label
      volumeLabel.Text = String.Empty
      If vol.DriveLetter <> String.Empty Then
         volumeLabel.Text = "[" & vol.DriveLetter & ":]" & vbNewLine
      End If
      volumeLabel.Text &= DiskManager.ConvertMBtoGB(newSizeMB).ToString("0.00") & " GB (" & vol.Format & ")"

      ' Update the tooltip to reflect the new size
      toolTip = volumeLabel.Text
      If vol.CanExpand Then
         toolTip &= vbNewLine & vbNewLine & "Right-click for options."
      End If

      If vol.CanMove Then
         toolTip &= vbNewLine & vbNewLine & "Click and drag to move this volume."
      End If

      ' Set the tooltip
      Me.SetToolTip(volumeLabel, toolTip)

   End Sub

#End Region

#Region " HighlightVolumeLabelAppearance() "

   ''' <summary>
   ''' Pairs with ResetVolumeLabelAppearance. The reset restores a plain white back colour and
   ''' clears BackColor2, not the format-based colours chosen in AddVolumeToDiskLayout.
   ''' </summary>
   Private Sub HighlightVolumeLabelAppearance(ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel)

      volumeLabel.Appearance.BackColor = EzMigration.AppResources.Colors.PartitionHighlight
      volumeLabel.Appearance.BackColor2 = EzMigration.AppResources.Colors.LightGray

   End Sub

#End Region

#Region " ResetVolumeLabelAppearance() "

   Private Sub ResetVolumeLabelAppearance(ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel)

      volumeLabel.Appearance.BackColor = EzMigration.AppResources.Colors.White
      volumeLabel.Appearance.BackColor2 = Nothing

   End Sub

#End Region

#Region " HotTrackVolumeLabelBorders() "

   ''' <summary>
   ''' Pairs with ResetVolumeLabelBorders. The reset always returns the border to black, even for
   ''' extended-partition volumes that were given a green border.
   ''' </summary>
   Private Sub HotTrackVolumeLabelBorders(ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel)

      volumeLabel.Appearance.BorderColor = EzMigration.AppResources.Colors.DarkGreen
      volumeLabel.Appearance.BorderColor2 = EzMigration.AppResources.Colors.DarkGreen

   End Sub

#End Region

#Region " ResetVolumeLabelBorders() "

   Private Sub ResetVolumeLabelBorders(ByRef volumeLabel As Infragistics.Win.Misc.UltraLabel)

      volumeLabel.Appearance.BorderColor = EzMigration.AppResources.Colors.Black
      volumeLabel.Appearance.BorderColor2 = Nothing

   End Sub

#End Region

End Class
