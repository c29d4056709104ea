' Builds and fills the wizard's disk panels: one expandable group box per disk, each holding a
' drive picture and a layout panel of partition units. PopulatePartitionManager removes the
' previous boxes and gets fresh ones from GenerateDiskGroupBoxes. The box for disk index 0 reuses
' the designer's grpDisk0, and every other box copies its look. It then stacks the new boxes with
' AddDiskGroupBoxToScreen and fills each layout through FillInDeviceLayout and
' AddVolumeToDiskLayout. PopulateSelectedDisk and PopulateSelectedDisk_1 fill one given box the
' same way, finding its child controls by name. Calls share _DiskGroupBoxes, drivesList,
' _SelectedTargetDrive and ShowCurrentDiskProperties; the last gates the Properties and HPA menus,
' and each box and layout panel carries its DiskDrive in Tag.
Imports SOLROTIA.DataType
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.Misc
Imports SOLROTIA.DataType.DupliDisk5
Partial Public Class DiskManagerWizard
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' These are name prefixes; DiskIndex is appended to each, so index 0 yields the
    ''' grpContainerDisk0, picDisk0 and pnlLayoutDisk0 names that PopulateSelectedDisk looks up.
    ''' </summary>
    Private Const DISK_GROUPBOX_NAME As String = "grpDisk"
    Private Const DISK_CONTAINER_NAME As String = "grpContainerDisk"
    Private Const DISK_IMAGE_NAME As String = "picDisk"
    Private Const DISK_LAYOUT_NAME As String = "pnlLayoutDisk"




#Region "Public Functions"

    ''' <summary>
    ''' Returns the first entry from D to Z, in the form "E:\", that GetLogicalDrives does not
    ''' report, or an empty string when every one is in use. A to C are never offered. Array.IndexOf
    ''' needs an exact match, so the list keeps the same "X:\" form the drive list uses.
    ''' </summary>
    Public Function GetNextAvailableDriveLetter() As String
        Dim availableLetter As String = ""


        Dim lettersToCheck() As String = New String() {"D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", _
                                                       "K:\", "L:\", "M:\", "N:\", "O:\", "P:\", "Q:\", _
                                                       "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", _
                                                       "Y:\", "Z:\"}
        Dim driveLetters() As String = IO.Directory.GetLogicalDrives()

        For Each letter As String In lettersToCheck
            If Array.IndexOf(driveLetters, letter) < 0 Then
                availableLetter = letter
                Exit For
            End If
        Next

        Return availableLetter
    End Function

#End Region

#Region "Functions"

    ''' <summary>
    ''' Rebuilds the disk boxes first, then prepares the screen: SetButtonPositions gets all three
    ''' flags False, the disk container and layouts are raised above other panels, and Back is
    ''' labelled for returning to the overview.
    ''' </summary>
    Private Sub LoadPanelManagePartitions()
        tbPartitionExpander.Visible = False
        PopulatePartitionManager()
        SetButtonPositions(False, False, False, "Loading Disk Manager")
        LabelPartitionExpressDirection.Text = "Right click on a partition for more information"
        pnlDiskContainer.BringToFront()
        PanelDisksLayouts.BringToFront()
        PnlMessages.Enabled = True
        SetNavButtonToolTip(NavButtons.Back, "Return to Overview")

    End Sub

    Private Sub PopulatePartitionManager()

        ' The old boxes must be removed before _DiskGroupBoxes is overwritten, because this array
        ' is the only reference used to take them off pnlDiskContainer.
        ClearDiskGroupBoxControls(_DiskGroupBoxes)

        _DiskGroupBoxes = GenerateDiskGroupBoxes()

        For Each DiskBox As DiskGroupBox In _DiskGroupBoxes
            ' The Generate methods put the DiskDrive in the group box Tag, and this cast relies on
            ' that.
            Dim disk As DiskDrive = CType(DiskBox.GroupBox.Tag, DiskDrive)


            If disk.IsSystemDisk Then
                DiskBox.DriveImage.DefaultImage = My.Resources.SystemDrive
            Else
                DiskBox.DriveImage.DefaultImage = My.Resources.DiskDrive2
            End If

            ' Disk index 0 is shown in grpDisk0, which is already on the form, so only the boxes
            ' for other indexes are added and stacked.
            If disk.DiskIndex <> 0 Then

                AddDiskGroupBoxToScreen(DiskBox)

            End If

            ClearDiskLayout(DiskBox.DiskLayout)
            ' As PopulateSelectedDisk: the disk picture's Host Protected Area menu, and the disk on
            ' the layout, which an HPA unit's Remove item carries.
            DiskBox.DiskLayout.Tag = disk
            ' The HPA Create entry appears only when property menus are on and the disk is neither
            ' HPA nor virtual. The new strip replaces any strip the picture had before.
            If ShowCurrentDiskProperties AndAlso Not (disk.HPA) AndAlso Not (disk.Virtual) Then
                DiskBox.DriveImage.ContextMenuStrip = New ContextMenuStrip()
                CType(DiskBox.DriveImage.ContextMenuStrip.Items.Add("Host Protected Area"), ToolStripMenuItem).DropDownItems.Add("Create", Nothing, AddressOf CreateHPA_Click).Tag = disk
            End If

            Try

                ' When Units is 0, the loop body never runs. The inner Try skips only the unit
                ' that failed, so the remaining units still show. The outer Try catches failures
                ' in reading DeviceLayOut itself. Factor 15 gives narrower bars than the 8 used
                ' for a single disk.
                For x = 0 To disk.DeviceLayOut.Units - 1


                    Try
                        Dim vol As New Utilities.Volume

                        FillInDeviceLayout(x, vol, disk, 15)

                        AddVolumeToDiskLayout(vol, DiskBox.DiskLayout)

                    Catch ee As Exception

                    End Try

                Next
            Catch ex As Exception

            End Try

            ' Runs once all units are on the panel, so label adjustment sees the complete layout.
            AdjustVolumeLabels(DiskBox.DiskLayout)

        Next
        ' Called only after every box is filled.
        PanelManagePartitions_Cancel()
    End Sub
    ''' <summary>
    ''' Fills one disk box whose children carry the index-0 names. category picks the picture menu:
    ''' CD adds the HPA Create entry for a disk that is neither HPA nor virtual, and ACTIVE_EZDUPLI
    ''' leaves the menu empty.
    ''' </summary>
    Public Sub PopulateSelectedDisk(ByVal drive As DiskDrive, ByRef DiskBox As UltraExpandableGroupBox, Optional ByVal category As ProductCategories = ProductCategories.CD)

        Dim disk As DiskDrive = drive


        Dim diskLayout As Panel
        Dim DiskImage As UltraPictureBox
        Dim HPABtn As ToolStripMenuItem


        ' This flag is set here and never reset. Later runs of PopulatePartitionManager or the
        ' Generate methods therefore also add Properties and HPA menus.
        ShowCurrentDiskProperties = True

        diskLayout = DiskBox.Controls.Item("grpContainerDisk0").Controls.Item("pnlLayoutDisk0")
        DiskImage = DiskBox.Controls.Item("grpContainerDisk0").Controls.Item("picDisk0")
        ' Each call gets a new strip, so menu items from an earlier disk never carry over. Clear
        ' on the new strip has nothing to remove.
        DiskImage.ContextMenuStrip = New ContextMenuStrip()
        DiskImage.ContextMenuStrip.Items.Clear()

        Select Case category
            Case ProductCategories.ACTIVE_EZDUPLI

            Case ProductCategories.CD
                If Not (drive.HPA) AndAlso Not (drive.Virtual) Then
                    HPABtn = DiskImage.ContextMenuStrip.Items.Add("Host Protected Area")
                    HPABtn.DropDownItems.Add("Create", Nothing, AddressOf CreateHPA_Click).Tag = drive
                End If


        End Select

        DiskImage.ContextMenuStrip.Enabled = True


        With disk

            ' A system or ActiveForRead disk gets the system image even if it is also a MIVEZO
            ' device.
            If .IsSystemDisk OrElse .ActiveForRead Then
                DiskImage.Image = My.Resources.SystemDrive
            ElseIf .IsDD4Device Then
                DiskImage.Image = My.Resources.EzBackupSwap
            Else

                DiskImage.Image = My.Resources.DiskDrive2


            End If
        End With

        ClearDiskLayout(diskLayout)
        diskLayout.Tag = disk

        Try
            For x = 0 To disk.DeviceLayOut.Units - 1
                Try
                    Dim vol As New Utilities.Volume
                    ' With Factor 8, a LayoutWidth of 300 gives a width of 38, because CInt rounds
                    ' 37.5 to the even 38. At factor 15 the same unit gets 20.
                    FillInDeviceLayout(x, vol, disk, 8)
                    AddVolumeToDiskLayout(vol, diskLayout)
                Catch ee As Exception

                End Try

            Next
        Catch ex As Exception

        End Try
        AdjustVolumeLabels(diskLayout)
        ' The box title shows ModelNumber only, without a bus or type suffix.
        DiskBox.Text = drive.ModelNumber

    End Sub
    ''' <summary>
    ''' Works like PopulateSelectedDisk, but DiskType chooses which named child pair to fill. It
    ''' must be "Source", "Target", "Disk0" or "Disk1", matched exactly and case-sensitively. Factor
    ''' scales the unit widths. A Properites item wired to ShowDiskProperties_A and tagged with the
    ''' drive always comes first in the menu, ahead of any HPA entry.
    ''' </summary>
    Public Sub PopulateSelectedDisk_1(ByVal drive As DiskDrive, ByRef DiskBox As UltraExpandableGroupBox, ByVal DiskType As String, Optional ByVal Factor As Int32 = 8, Optional ByVal category As ProductCategories = ProductCategories.CD)

        Dim disk As DiskDrive = drive


        Dim diskLayout As Panel = Nothing
        Dim DiskImage As UltraPictureBox
        Dim HPABtn As ToolStripMenuItem


        ShowCurrentDiskProperties = True

        Select Case DiskType

            Case "Source"

                diskLayout = DiskBox.Controls.Item("grpContainerSource").Controls.Item("pnlLayoutSource")
                DiskImage = DiskBox.Controls.Item("grpContainerSource").Controls.Item("picSource")


            Case "Target"

                diskLayout = DiskBox.Controls.Item("grpContainerTarget").Controls.Item("pnlLayoutTarget")
                DiskImage = DiskBox.Controls.Item("grpContainerTarget").Controls.Item("picTarget")

            Case "Disk0"
                diskLayout = DiskBox.Controls.Item("grpContainerDisk0").Controls.Item("pnlLayoutDisk0")
                DiskImage = DiskBox.Controls.Item("grpContainerDisk0").Controls.Item("picDisk0")


            Case "Disk1"
                diskLayout = DiskBox.Controls.Item("grpContainerDisk1").Controls.Item("pnlLayoutDisk1")
                DiskImage = DiskBox.Controls.Item("grpContainerDisk1").Controls.Item("picDisk1")
        End Select

        DiskImage.ContextMenuStrip = New ContextMenuStrip()
        DiskImage.ContextMenuStrip.Items.Clear()
        DiskImage.ContextMenuStrip.Items.Add("Properites", Nothing, AddressOf ShowDiskProperties_A).Tag = drive

        Select Case category
            Case ProductCategories.ACTIVE_EZDUPLI

            Case ProductCategories.CD
                If Not (drive.HPA) AndAlso Not (drive.Virtual) Then
                    HPABtn = DiskImage.ContextMenuStrip.Items.Add("Host Protected Area")
                    HPABtn.DropDownItems.Add("Create", Nothing, AddressOf CreateHPA_Click).Tag = drive
                End If


        End Select


        With disk

            If .IsSystemDisk OrElse .ActiveForRead Then
                DiskImage.Image = My.Resources.SystemDrive
            ElseIf .IsDD4Device Then
                DiskImage.Image = My.Resources.EzBackupSwap
            Else

                DiskImage.Image = My.Resources.DiskDrive2


            End If
        End With

        ClearDiskLayout(diskLayout)
        diskLayout.Tag = disk

        Try
            For x = 0 To disk.DeviceLayOut.Units - 1
                Try
                    Dim vol As New Utilities.Volume
                    ' With Factor 4, for example, a LayoutWidth of 300 gives 75.
                    FillInDeviceLayout(x, vol, disk, Factor)
                    AddVolumeToDiskLayout(vol, diskLayout)
                Catch ee As Exception

                End Try

            Next
        Catch ex As Exception

        End Try
        AdjustVolumeLabels(diskLayout)
        DiskBox.Text = drive.ModelNumber

    End Sub

    ''' <summary>
    ''' Any exception here is passed on to the caller, so a partly filled volume is not added to
    ''' the layout.
    ''' </summary>
    Private Sub FillInDeviceLayout(ByVal x As Int32, ByRef volume As EzUtilities.Utilities.Volume, ByRef disk As DiskDrive, ByVal Factor As Int32)
        Try
            ' Every property reads the same index x from DeviceLayOut, so x must be below Units.
            ' An out-of-range index throws and the unit is skipped by the caller.
            volume.CanCreate = disk.DeviceLayOut.CreateNewPartition(x)
            volume.CanDelete = disk.DeviceLayOut.Delete(x)
            volume.CanExpand = disk.DeviceLayOut.Expabdable(x)
            volume.CanFormat = disk.DeviceLayOut.Format_(x)
            volume.CanMove = disk.DeviceLayOut.MoveAble(x)
            volume.DevicePath = disk.SymbolicName
            volume.DeviceName = disk.DeviceLayOut.DeviceName(x)
            volume.SymbolicName = disk.DeviceLayOut.SymbolicName(x)
            volume.DriveLetter = disk.DeviceLayOut.DriveLetter(x)
            volume.offset = disk.DeviceLayOut.offset(x)
            volume.size = disk.DeviceLayOut.Size(x)
            ' The sector count from Size(x) times the disk's BytesPerSector gives bytes, and / is
            ' floating-point division. For 2,097,152 sectors of 512 bytes the result is
            ' 1,073,741,824 bytes: SizeMB is 1024, SizeGB is 1 and SizeTB is about 0.00098.
            volume.SizeTB = (disk.DeviceLayOut.Size(x) * disk.BytesPerSector) / 1024 / 1024 / 1024 / 1024
            volume.SizeMB = (disk.DeviceLayOut.Size(x) * disk.BytesPerSector) / 1024 / 1024
            volume.SizeGB = (disk.DeviceLayOut.Size(x) * disk.BytesPerSector) / 1024 / 1024 / 1024

            volume.SizeMB = (disk.DeviceLayOut.Size(x) * disk.BytesPerSector) / 1024 / 1024
            ' The value from TotalFreeSpace is stored with no unit conversion, the same value
            ' TotalFreeSpace gets below.
            volume.FreeSpaceGB = disk.DeviceLayOut.TotalFreeSpace(x)
            volume.InExtendedPartition = disk.DeviceLayOut.LogicalDrive(x)
            ' Factor sets the pixel scale: a larger Factor gives a narrower bar for the same unit.
            volume.Width = CInt(disk.DeviceLayOut.LayoutWidth(x) / Factor)
            ' Trailing spaces of SystemID are dropped, so the format text has no padding.
            volume.PartionFormat = disk.DeviceLayOut.SystemID(x).TrimEnd(" ")
            volume.TotalClusters = disk.DeviceLayOut.TotalClusters(x)
            volume.TotalFreeSpace = disk.DeviceLayOut.TotalFreeSpace(x)
            volume.TotalUsedSpace = disk.DeviceLayOut.TotalUsedSpace(x)
            ' This is the per-unit value, unlike disk.BytesPerSector, which the size fields above
            ' use.
            volume.BytesPerSector = disk.DeviceLayOut.BytesPerSector(x)
            volume.SectorsPerCluster = disk.DeviceLayOut.SectorsPerCluster(x)
            ' The unit index is kept, so a volume can be traced back to its DeviceLayOut entry.
            volume.VolumeID = x

            volume.IsSystemVolume = False
            ' A Nothing DriveLetter also equals "" under VB string comparison, so Substring runs
            ' only on real text. The volume counts as a system volume when its first letter begins
            ' Environment.SystemDirectory, ignoring case: "C:\" against "C:\Windows\system32"
            ' gives True, and "D:\" gives False.
            If Not volume.DriveLetter = "" Then
                Dim drivLet As String = volume.DriveLetter.Substring(0, 1)
                volume.IsSystemVolume = If((volume.DriveLetter = String.Empty) OrElse (Not Environment.SystemDirectory.StartsWith(drivLet, StringComparison.OrdinalIgnoreCase)), False, True)
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Removes the boxes from pnlDiskContainer starting at element 1, leaving element 0's box in
    ''' place; the box for disk index 0 is the designer's grpDisk0. Nothing or an empty array does
    ''' nothing, and with one element the loop runs zero times.
    ''' </summary>
    Private Sub ClearDiskGroupBoxControls(ByRef groupBoxes As DiskGroupBox())

        If groupBoxes Is Nothing = False Then
            If groupBoxes.Length = 0 Then Exit Sub

            For x = 1 To groupBoxes.Length - 1
                Me.pnlDiskContainer.Controls.Remove(groupBoxes(x).GroupBox)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the shared drivesList and builds one box per drive through GenerateDriveGroupBox,
    ''' in the order GetDiskDrives returns. With no drives, New DiskGroupBox(-1) {} gives an empty
    ''' array.
    ''' </summary>
    Private Function GenerateDiskGroupBoxes() As DiskGroupBox()

        Dim tempDataStorage As New ArrayList

        drivesList = DiskDrive.GetDiskDrives(Enums.ProductsType.DupliDisk4, True)

        For Each disk As DiskDrive In drivesList
            tempDataStorage.Add(GenerateDriveGroupBox(disk))
        Next

        Dim returnData As DiskGroupBox() = New DiskGroupBox(tempDataStorage.Count - 1) {}
        tempDataStorage.CopyTo(returnData, 0)

        Return returnData
    End Function
    ''' <summary>
    ''' Builds the box for one drive, titled with Model and DiskType. GenerateDriveGroupBox does the
    ''' same with ModelNumber and BusType and is the one GenerateDiskGroupBoxes calls.
    ''' </summary>
    Private Function GenerateDiskGroupBox(ByVal disk As Utilities.DiskDrive) As DiskGroupBox

        Dim returnData As New DiskGroupBox


        ' Disk 0 reuses grpDisk0, and its container's Controls(0) and Controls(1) are taken as the
        ' picture and the layout, so the order of those children matters. Only this branch records
        ' OriginalLocation.
        If disk.DiskIndex = 0 Then
            If ShowCurrentDiskProperties Then
                grpDisk0.ContextMenuStrip = New ContextMenuStrip()
                grpDisk0.ContextMenuStrip.Items.Clear()
                grpDisk0.ContextMenuStrip.Items.Add("Properites", Nothing, AddressOf ShowDiskProperties).Tag = disk
            End If



            returnData.GroupBox = grpDisk0
            returnData.GroupBox.Text = disk.Model & " (" & disk.DiskType & ")"
            returnData.GroupBox.Expanded = True
            returnData.Container = grpDisk0.Controls(0)
            returnData.DriveImage = returnData.Container.Controls(0)
            returnData.DiskLayout = returnData.Container.Controls(1)
            returnData.OriginalLocation = grpDisk0.Location
        Else
            Dim frmContainer As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
            Dim frmPicBox As UltraPictureBox
            Dim frmLayoutBox As Panel


            Dim imgBox As New UltraPictureBox
            Dim layBox As New Panel
            returnData.GroupBox = New UltraExpandableGroupBox

            If ShowCurrentDiskProperties Then
                returnData.GroupBox.ContextMenuStrip = New ContextMenuStrip()
                returnData.GroupBox.ContextMenuStrip.Items.Clear()
                returnData.GroupBox.ContextMenuStrip.Items.Add("Properites", Nothing, AddressOf ShowDiskProperties).Tag = disk
            End If


            ' grpDisk0's children act as the template for the size, location and appearance of the
            ' new box's parts.
            frmContainer = grpDisk0.Controls(0)
            frmPicBox = frmContainer.Controls(0)
            frmLayoutBox = frmContainer.Controls(1)

            'First i have to add the grpDiskbox control
            If Not _SelectedTargetDrive Is Nothing AndAlso disk.Model.Equals(_SelectedTargetDrive) Then
                ' A disk whose Model equals _SelectedTargetDrive gets a light green background and
                ' a "Target Drive: " prefix.
                returnData.GroupBox.Appearance.BackColor = Color.LightGreen
                returnData.GroupBox.Text = "Target Drive: " & disk.Model
            Else
                returnData.GroupBox.Text = disk.Model

            End If
            returnData.GroupBox.Text &= " (" & disk.DiskType & ")"
            returnData.GroupBox.Appearance.FontData.Name = "Verdana"
            returnData.GroupBox.BorderStyle = grpDisk0.BorderStyle
            returnData.GroupBox.ExpandedSize = grpDisk0.ExpandedSize
            returnData.GroupBox.ExpansionIndicator = grpDisk0.ExpansionIndicator
            returnData.GroupBox.HeaderAppearance = grpDisk0.HeaderAppearance.Clone
            ' The new box starts on top of grpDisk0; AddDiskGroupBoxToScreen later moves it below
            ' the existing boxes.
            returnData.GroupBox.Location = grpDisk0.Location
            returnData.GroupBox.Size = grpDisk0.Size
            returnData.GroupBox.ViewStyle = grpDisk0.ViewStyle

            'Next i need to add the frme container
            returnData.Container = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
            returnData.Container.BackColor = Color.White
            returnData.Container.Dock = DockStyle.Fill
            returnData.Container.Location = frmContainer.Location
            returnData.Container.Size = frmContainer.Size

            'Setup the Image
            imgBox.Appearance = frmPicBox.Appearance.Clone
            imgBox.Size = frmPicBox.Size
            imgBox.Location = frmPicBox.Location
            returnData.DriveImage = imgBox


            'Setup the panel Layout
            layBox.BackColor = frmLayoutBox.BackColor
            layBox.Size = frmLayoutBox.Size
            layBox.Location = frmLayoutBox.Location
            returnData.DiskLayout = layBox


            ' This add order makes imgBox Controls(0) and layBox Controls(1), matching the indexes
            ' the disk-0 branch reads from the template.
            returnData.GroupBox.Controls.Add(returnData.Container)
            returnData.Container.Controls.Add(imgBox)
            returnData.Container.Controls.Add(layBox)

        End If

        ''set the groupbox name
        returnData.GroupBox.Name = DISK_GROUPBOX_NAME & disk.DiskIndex
        ' DiskIndex 2, for example, yields grpDisk2, grpContainerDisk2, pnlLayoutDisk2 and
        ' picDisk2.
        returnData.Container.Name = DISK_CONTAINER_NAME & disk.DiskIndex
        returnData.DiskLayout.Name = DISK_LAYOUT_NAME & disk.DiskIndex
        returnData.DriveImage.Name = DISK_IMAGE_NAME & disk.DiskIndex
        ' PopulatePartitionManager reads this Tag back as the box's DiskDrive.
        returnData.GroupBox.Tag = disk
        Return returnData

    End Function

    ''' <summary>
    ''' Same construction as GenerateDiskGroupBox, but the title uses ModelNumber and BusType. The
    ''' disk-0 title reads "ModelNumber (BusType)". Other disks get "({0})" with no leading space,
    ''' so their title reads "ModelNumber(BusType)".
    ''' </summary>
    Private Function GenerateDriveGroupBox(ByVal disk As DiskDrive) As DiskGroupBox

        Dim returnData As New DiskGroupBox


        If disk.DiskIndex = 0 Then
            If ShowCurrentDiskProperties Then
                grpDisk0.ContextMenuStrip = New ContextMenuStrip()
                grpDisk0.ContextMenuStrip.Items.Clear()
                grpDisk0.ContextMenuStrip.Items.Add("Properites", Nothing, AddressOf ShowDiskProperties).Tag = disk
            End If



            returnData.GroupBox = grpDisk0
            returnData.GroupBox.Text = disk.ModelNumber & " (" & disk.BusType & ")"
            returnData.GroupBox.Expanded = True
            returnData.Container = grpDisk0.Controls(0)
            returnData.DriveImage = returnData.Container.Controls(0)
            returnData.DiskLayout = returnData.Container.Controls(1)
            returnData.OriginalLocation = grpDisk0.Location
        Else
            Dim frmContainer As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
            Dim frmPicBox As UltraPictureBox
            Dim frmLayoutBox As Panel


            Dim imgBox As New UltraPictureBox
            Dim layBox As New Panel
            returnData.GroupBox = New UltraExpandableGroupBox

            If ShowCurrentDiskProperties Then
                returnData.GroupBox.ContextMenuStrip = New ContextMenuStrip()
                returnData.GroupBox.ContextMenuStrip.Items.Clear()
                returnData.GroupBox.ContextMenuStrip.Items.Add("Properites", Nothing, AddressOf ShowDiskProperties).Tag = disk
            End If


            frmContainer = grpDisk0.Controls(0)
            frmPicBox = frmContainer.Controls(0)
            frmLayoutBox = frmContainer.Controls(1)

            'First i have to add the grpDiskbox control
            If Not _SelectedTargetDrive Is Nothing AndAlso disk.ModelNumber.Equals(_SelectedTargetDrive) Then
                returnData.GroupBox.Appearance.BackColor = Color.LightGreen
                returnData.GroupBox.Text = "Target Drive: " & disk.ModelNumber
            Else
                returnData.GroupBox.Text = disk.ModelNumber

            End If
            returnData.GroupBox.Text &= String.Format("({0})", disk.BusType)
            returnData.GroupBox.Appearance.FontData.Name = "Verdana"
            returnData.GroupBox.BorderStyle = grpDisk0.BorderStyle
            returnData.GroupBox.ExpandedSize = grpDisk0.ExpandedSize
            returnData.GroupBox.ExpansionIndicator = grpDisk0.ExpansionIndicator
            returnData.GroupBox.HeaderAppearance = grpDisk0.HeaderAppearance.Clone
            returnData.GroupBox.Location = grpDisk0.Location
            returnData.GroupBox.Size = grpDisk0.Size
            returnData.GroupBox.ViewStyle = grpDisk0.ViewStyle

            'Next i need to add the frme container
            returnData.Container = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
            returnData.Container.BackColor = Color.White
            returnData.Container.Dock = DockStyle.Fill
            returnData.Container.Location = frmContainer.Location
            returnData.Container.Size = frmContainer.Size

            'Setup the Image
            imgBox.Appearance = frmPicBox.Appearance.Clone
            imgBox.Size = frmPicBox.Size
            imgBox.Location = frmPicBox.Location
            returnData.DriveImage = imgBox


            'Setup the panel Layout
            layBox.BackColor = frmLayoutBox.BackColor
            layBox.Size = frmLayoutBox.Size
            layBox.Location = frmLayoutBox.Location
            returnData.DiskLayout = layBox


            returnData.GroupBox.Controls.Add(returnData.Container)
            returnData.Container.Controls.Add(imgBox)
            returnData.Container.Controls.Add(layBox)

        End If

        ''set the groupbox name
        returnData.GroupBox.Name = DISK_GROUPBOX_NAME & disk.DiskIndex
        returnData.Container.Name = DISK_CONTAINER_NAME & disk.DiskIndex
        returnData.DiskLayout.Name = DISK_LAYOUT_NAME & disk.DiskIndex
        returnData.DriveImage.Name = DISK_IMAGE_NAME & disk.DiskIndex
        returnData.GroupBox.Tag = disk
        Return returnData

    End Function

''' <summary>
''' Count is read once when the loop starts. Each pass removes the current first control, so every
''' child goes even as the indexes shift. An empty panel skips the loop.
''' </summary>
Public Sub ClearDiskLayout(ByRef diskLayout As Panel)
    For x As Int32 = 0 To diskLayout.Controls.Count - 1
        diskLayout.Controls.RemoveAt(0)
    Next
End Sub

#End Region

    ''' <summary>
    ''' Puts a generated disk box on the disk panel, below the lowest box already there.
    ''' </summary>
    Private Sub AddDiskGroupBoxToScreen(ByVal DiskBox As DiskGroupBox)
        ' Starts from grpDisk0's top, so the first added box still lands below grpDisk0. If
        ' grpDisk0 has Top 10 and Height 100, bottom becomes 110 and the new box goes at 110 plus
        ' DISK_GROUPBOX_SPACING. Each added box then raises the bottom for the next one.
        Dim bottom As Integer = grpDisk0.Top
        For Each ctl As Control In pnlDiskContainer.Controls
            If TypeOf ctl Is UltraExpandableGroupBox Then bottom = Math.Max(bottom, ctl.Bottom)
        Next
        DiskBox.GroupBox.Location = New Point(grpDisk0.Left, bottom + DISK_GROUPBOX_SPACING)
        pnlDiskContainer.Controls.Add(DiskBox.GroupBox)
    End Sub

End Class
