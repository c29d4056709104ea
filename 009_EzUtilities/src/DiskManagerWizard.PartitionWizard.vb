' Runs a disk manager form that creates, extends, deletes and formats partitions and edits drive
' letters. Each operation fills a VolumeCommandStruc and passes it to
' DiskManager.Partition_Tools_A, where CommandCode picks the action: 0 to create, 2 to delete and
' 3 to extend. The new-partition wizard keeps its current step as a string in Me.Tag. The Next,
' Back and Cancel handlers switch on that string and bring the matching panel to the front.
' CreateNewPartition must run first, because the later steps and the Finish step read VolumeInfo
' and the radio, combo and size controls that the earlier steps filled.
Imports System.IO
Imports SOLROTIA.DataType.DataTypes
Imports SOLROTIA.DataType
Partial Public Class DiskManagerWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the caller's control in DiskMapControl and disables it while this form is open;
    ''' FormClosing enables it again. The size is set after Show, so the form always opens at 513 by
    ''' 393 pixels.
    ''' </summary>
    Public Sub ShowDiskManager(ByVal ShowDiskProperties As Boolean, ByRef Control As System.Windows.Forms.Control)
        ShowCurrentDiskProperties = ShowDiskProperties
        DiskMapControl = Control
        DiskMapControl.Enabled = False
        Me.Show()
        LabelPartitionExpressDirection.Text = ""
        Me.Size = New Size(513, 393)
    End Sub

    ''' <summary>
    ''' DiskMapControl is set only by ShowDiskManager, so it is Nothing when the form was opened
    ''' through another path such as CreateNewPartition; the check guards that case.
    ''' </summary>
    Private Sub DiskManagerWizard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If DiskMapControl IsNot Nothing Then
            DiskMapControl.Enabled = True
        End If
    End Sub

    Private Sub DiskManagerWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadPanelManagePartitions()
    End Sub

#Region "Create A New Partition"
    ''' <summary>
    ''' This Sub is called from the Popup menu Create New Partition. we than show the Create  New Partition Wizard
    ''' </summary>
    ''' <param name="Volume"></param>
    ''' <remarks></remarks>
    Public Sub CreateNewPartition(ByVal Volume As Utilities.Volume)
        ' VolumeInfo is kept for the later wizard steps: the size step reads SizeMB, the Finish
        ' step reads offset and DevicePath, and the summary reads OsIndex.
        VolumeInfo = Volume
        NUpDownPartitionSize.Minimum = 8 'Partition size cannot be bellow 8 MB

        'Because we already know which volume to create a new partition In we know how much 
        'Large The new partition can be its max limeted by the volume size.
        NUpDownPartitionSize.Maximum = Volume.SizeMB
        LabelMaxPartitionSize.Text = Volume.SizeMB.ToString

        SetButtonPositions(True, False, False, "Create New Partition")

        btnDiskManagerBack.Enabled = False
        btnDiskManagerNext.Enabled = True
        btnDiskManagerCancle.Enabled = True

        RBExtendedPartition.Enabled = Volume.AllowCreationOfExtentedPartition
        RBPrimaryPartition.Enabled = True
        RBLogicalVolume.Enabled = False
        Me.Tag = "General Screen"

        'Selection Logic
        If Volume.InExtendedPartition Then
            RBExtendedPartition.Enabled = False
            RBPrimaryPartition.Enabled = False
            RBLogicalVolume.Enabled = True
            RBLogicalVolume.Checked = True
        End If

        PanelCreatePartitionWizard.BringToFront()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Formatting is handed to FormatVolume.SelectedVolumeFormat for this volume.
    ''' </summary>
    Public Sub FormatRequestedPartition(ByVal volume As Utilities.Volume)
        Dim fv As New FormatVolume
        fv.SelectedVolumeFormat(volume)
    End Sub

    ''' <summary>
    ''' Sends command code 2 with the drive letter as the character code of its first character, so
    ''' "E:\" gives 69. The function returns False whatever the tool returns.
    ''' </summary>
    Public Function DeleteRequestedPartition(ByVal volume As Utilities.Volume) As Boolean
        SetButtonPositions(False, False, False, "Delete Partition Wizard")

        Dim VolumeCommand As New VolumeCommandStruc
        ' Substring(0, 1) throws if DriveLetter is empty, so the volume must have a letter.
        VolumeCommand.DriveLetter = AscW(volume.DriveLetter.Substring(0, 1))
        VolumeCommand.CommandCode = 2


        Select Case EzUtilities.Utilities.DiskManager.Partition_Tools_A(volume.DevicePath, volume.SymbolicName, 0, 0, VolumeCommand)
            Case 0

            Case -1

        End Select
        Return False
    End Function

    ''' <summary>
    ''' Extends the volume by the amount held in _VolumeSizeAdditionMB. The map and trackbar are
    ''' disabled during the synchronous tool call and enabled again afterwards. The trackbar is then
    ''' hidden and the partition panel reloaded.
    ''' </summary>
    Public Sub ExtendRequestedPartition(ByVal volume As Utilities.Volume)

        SetButtonPositions(False, False, False, "Extend Partition Wizard")

        Dim VolumeCommand As New VolumeCommandStruc
        VolumeCommand.CommandCode = 3 'Exstend Partition
        ' The addition is floored before it is stored as a whole number, so 150.7 becomes 150. The
        ' same value goes to both PartitionLength and the size argument.
        Dim PartitionSize As ULong = Math.Floor(_VolumeSizeAdditionMB)

        VolumeCommand.PartitionLength = Math.Floor(_VolumeSizeAdditionMB)
        pnlDiskContainer.Enabled = False ' Disable the ability to use the map while we processing the request
        tbPartitionExpander.Enabled = False
        LabelPartitionExpressDirection.Text = "Processing Request Please Wait......"
        Dim objResult As Integer

        objResult = EzUtilities.Utilities.DiskManager.Partition_Tools_A(volume.DevicePath, volume.SymbolicName, 0, PartitionSize, VolumeCommand)


        tbPartitionExpander.Hide()
        LoadPanelManagePartitions()

        pnlDiskContainer.Enabled = True
        tbPartitionExpander.Enabled = True


        Select Case objResult
            Case 0

            Case -1

        End Select
    End Sub

    Private Sub PratitionTools_Progress(ByVal percent As Byte)

    End Sub

    ''' <summary>
    ''' The volume is stored in the Tag of the Add and Change buttons. The Add, Change and Remove
    ''' click handlers read it back from there; Remove also reads the Change button's tag.
    ''' </summary>
    Public Sub DriveLetterEditor(ByVal volume As Utilities.Volume)
        TBCurrentDriveLetterPaths.Text = ""
        BAddDriveLetter.Tag = volume
        BChangeDriveLetter.Tag = volume

        ' An empty drive letter means only Add makes sense. A volume that has a letter gets Remove
        ' and Change instead.
        Select Case volume.DriveLetter
            Case ""
                BAddDriveLetter.Enabled = True
                BRemoveDriveLetter.Enabled = False
                BChangeDriveLetter.Enabled = False

            Case Else
                TBCurrentDriveLetterPaths.Text = volume.DriveLetter
                BAddDriveLetter.Enabled = False
                BRemoveDriveLetter.Enabled = True
                BChangeDriveLetter.Enabled = True
        End Select

        PanelChangeDriveLetter.BringToFront()
    End Sub

    ''' <summary>
    ''' Prepares the trackbar that resizes a volume against its right-hand neighbour. The neighbour
    ''' label is looked up by name using VolumeID + 1, so volume 2 pairs with the label whose name
    ''' ends in 3. The starting widths and the neighbour's location are kept in form fields for
    ''' other members of the class.
    ''' </summary>
    Public Sub InitalizRequestedPartition(ByVal volume As Utilities.Volume)


        Dim NextSisterVolumeLabel As Infragistics.Win.Misc.UltraLabel
        Dim LeftVolumeLabel As Infragistics.Win.Misc.UltraLabel

        LeftVolumeLabel = volume.VolumeLabel
        NextSisterVolumeLabel = LeftVolumeLabel.Parent.Controls.Item(VOLUME_LABEL_NAME & (volume.VolumeID + 1))

        _LeftVolumeLabel = LeftVolumeLabel
        _RightVolumeLabel = NextSisterVolumeLabel

        _LeftVolumeBaseWidth = LeftVolumeLabel.Size.Width
        _RightVolumeBaseWidth = NextSisterVolumeLabel.Size.Width
        _RightVolumeBasePoint = NextSisterVolumeLabel.Location

        PositionTrackBarForVolumeLabel(LeftVolumeLabel.Size.Width, NextSisterVolumeLabel, volume)
        ' Moves the mouse pointer onto the trackbar, 13 pixels right of and 13 pixels below its
        ' location, after converting form coordinates to screen coordinates.
        Cursor.Position = PointToScreen(tbPartitionExpander.Location + New Point(13, 13))

        ' Disables the group boxes of every disk except the one that owns the selected volume
        ' label.
        DisableNonActiveDiskGroupBoxes(GetDiskForVolumeLabel(LeftVolumeLabel).DiskIndex)
    End Sub

    Public Sub ConvertRequestedPartition(ByVal volume As Utilities.Volume)

    End Sub

    ''' <summary>
    ''' The arguments set Back, Cancel and Next in that order, and Sender becomes Me.Tag, the state
    ''' the button handlers switch on.
    ''' </summary>
    Private Sub SetButtonPositions(ByVal Back As Boolean, ByVal Cancel As Boolean, ByVal _Next As Boolean, ByVal Sender As String)
        btnDiskManagerBack.Enabled = Back
        btnDiskManagerCancle.Enabled = Cancel
        btnDiskManagerNext.Enabled = _Next
        Me.Tag = Sender
    End Sub
    Private Sub btnDiskManagerNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiskManagerNext.Click

#Region "Next Steps"
        ' Me.Tag is the wizard's state. Each case moves to the next state and shows its panel, and
        ' the Back handler undoes the same moves.
        Select Case Me.Tag
            Case "General Screen"
                Me.Tag = "Select Partition Type"
                btnDiskManagerBack.Enabled = True
                PanelSelectPartitionType.BringToFront()

            Case "Select Partition Type"
                Me.Tag = "Specify Partition Size"
                ' Each time this step is entered, the size is reset to the whole free volume size.
                NUpDownPartitionSize.Value = VolumeInfo.SizeMB
                PanelSpecifyPartitionSize.BringToFront()

            Case "Specify Partition Size"
                Me.Tag = "Assign Drive Letter"
                ' The letter list is cleared on every pass, so going Back and Next again does not
                ' add duplicate letters.
                CBAvalibleDriveLetters.Items.Clear()
                If RBExtendedPartition.Checked Then
                    Me.Tag = "Completing New Partition Wizard"
                    ListNewPartitionSettings()
                    btnDiskManagerNext.Text = "Finish"
                    PanelCompleingNewPartitionWizard.BringToFront()
                Else
                    GetAllAvalibleDriveLetters(CBAvalibleDriveLetters)
                    PanelAssignDriveLetter.BringToFront()
                End If

            Case "Assign Drive Letter"
                Me.Tag = "Format Partition"
                FillsystemTypeAvalible()
                PanelFormatPartition.BringToFront()

            Case "Format Partition"
                Me.Tag = "Completing New Partition Wizard"
                ListNewPartitionSettings()
                btnDiskManagerNext.Text = "Finish"
                PanelCompleingNewPartitionWizard.BringToFront()

            Case "Completing New Partition Wizard"
                Dim Result As Integer

                ' Both paths into this state set the button text to "Finish", and Back sets it to
                ' "Next" only while leaving the state, so this guard holds whenever the case is
                ' reached through these handlers.
                If btnDiskManagerNext.Text = "Finish" Then
                    ' The spinner holds megabytes, so the size is converted to bytes. For example,
                    ' 8 MB becomes 8 × 1024 × 1024 = 8,388,608 bytes.
                    Dim Size As ULong = NUpDownPartitionSize.Value * 1024 * 1024
                    Dim FileSystem As SOLROTIA.DataType.DataTypes.PartitionFormat
                    ' The partition type depends on the choices made. Without formatting, a
                    ' non-extended partition gets FAT16. A primary or logical partition takes the
                    ' enum value whose name matches the combo text; FillsystemTypeAvalible fills
                    ' that combo with "NTFS" and "FAT32". Anything else is treated as extended.
                    If RBDoNotFormat.Checked AndAlso Not RBExtendedPartition.Checked Then
                        FileSystem = PartitionFormat.FAT16
                    ElseIf RBPrimaryPartition.Checked OrElse RBLogicalVolume.Checked Then
                        Select Case CBSystemType.Text
                            Case PartitionFormat.FAT32.ToString
                                FileSystem = PartitionFormat.FAT32
                            Case PartitionFormat.NTFS.ToString
                                FileSystem = PartitionFormat.NTFS
                        End Select
                    Else
                        FileSystem = PartitionFormat.ExtentedPartition
                    End If

                    Dim VolumeCommand As New VolumeCommandStruc
                    VolumeCommand.CommandCode = 0
                    VolumeCommand.StartingOffset = VolumeInfo.offset
                    VolumeCommand.PartitionLength = Size
                    VolumeCommand.PartitionType = Convert.ToByte(FileSystem)
                    ' A letter is sent only when one is wanted, the partition is not extended and
                    ' a letter was picked. Asc takes the first character, so "F:\" is sent as 70.
                    If RBAssignDriveLetter.Checked AndAlso Not RBExtendedPartition.Checked AndAlso CBAvalibleDriveLetters.Text <> "" Then
                        VolumeCommand.DriveLetter = Asc(CBAvalibleDriveLetters.Text)
                    End If
                    ' Create passes an empty symbolic name, and it sends the offset and byte size
                    ' both as arguments and inside the command.
                    Result = Utilities.DiskManager.Partition_Tools_A(VolumeInfo.DevicePath, "", VolumeInfo.offset, Size, VolumeCommand)
                End If

                Select Case Result
                    Case 0
                        If RBFormatThisPartition.Checked Then

                        End If
                        MsgBox("New Partition Wizard completed Succssfully")
                    Case Else

                        MsgBox("New Partition Wizard completed with error - " & Result)
                End Select

                ' The form closes after the result message whether the create succeeded or not.
                Me.Close()

            Case "Extend Partition"
                ' The volume to extend is read from the trackbar's Tag.
                Dim volume As Utilities.Volume = tbPartitionExpander.Tag
                ExtendRequestedPartition(volume)

                'Here we need to make sure that the information shwon on the Map is updated.
                SOLROTIA.DataType.DiskDrive.GetDiskDrives(Enums.ProductsType.DCProductType, True) ' Here We init the drive information.

                ' After the drive list is re-read, a message tells the rest of the product to
                ' refresh its list of drives.
                Dim notification As New SOLROTIA.DataType.Notification
                notification.SendEzBackupMessage("Configuration", "Update Drives List")

        End Select
#End Region


    End Sub

    Private Sub btnDiskManagerBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiskManagerBack.Click

        ' Wizard states step back one panel; the extended-partition path returns from the summary
        ' straight to the size step. States outside the wizard go back to the management, layout
        ' or disk panels instead.
        Select Case Me.Tag
            Case "Completing New Partition Wizard"
                btnDiskManagerNext.Text = "Next"
                If RBExtendedPartition.Checked Then
                    Me.Tag = "Specify Partition Size"
                    PanelSpecifyPartitionSize.BringToFront()
                Else
                    Me.Tag = "Format Partition"
                    PanelFormatPartition.BringToFront()
                End If

            Case "Format Partition"
                Me.Tag = "Assign Drive Letter"
                PanelAssignDriveLetter.BringToFront()
            Case "Assign Drive Letter"
                Me.Tag = "Specify Partition Size"
                PanelSpecifyPartitionSize.BringToFront()
            Case "Specify Partition Size"
                Me.Tag = "Select Partition Type"
                PanelSelectPartitionType.BringToFront()
            Case "Select Partition Type"
                Me.Tag = "General Screen"
                btnDiskManagerBack.Enabled = False
                PanelCreatePartitionWizard.BringToFront()
            Case "Extend Partition"
                LoadPanelManagePartitions()
            Case "Change Path"
                PanelDisksLayouts.BringToFront()
            Case "About PartitionEx"
                pnlDiskContainer.BringToFront()

        End Select
    End Sub

    Private Sub RBPrimaryPartition_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBPrimaryPartition.CheckedChanged
        If RBPrimaryPartition.Checked Then
            TBPartitionDescription.Text = My.Resources.PrimaryPartitionInfo
        End If
    End Sub

    Private Sub RBExtendedPartition_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBExtendedPartition.CheckedChanged
        If RBExtendedPartition.Checked Then
            TBPartitionDescription.Text = My.Resources.ExtendedPartitionInfo
        End If
    End Sub

    Private Sub RBLogicalVolume_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBLogicalVolume.CheckedChanged
        If RBLogicalVolume.Checked Then
            TBPartitionDescription.Text = My.Resources.LogicalVolumeInfo
        End If
    End Sub

    Private Sub btnDiskManagerCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiskManagerCancle.Click
        Select Case Me.Tag
            ' Cancel closes the form only from a new-partition wizard state. The extend, path and
            ' about states return to their earlier panels and leave the form open.
            Case "General Screen", "Select Partition Type", "Specify Partition Size", "Assign Drive Letter", "Format Partition", "Completing New Partition Wizard"
                Me.Close()
            Case "Extend Partition"
                LoadPanelManagePartitions()
            Case "Change Path"
                PanelDisksLayouts.BringToFront()
            Case "About PartitionEx"
                pnlDiskContainer.BringToFront()

        End Select
    End Sub

    ''' <summary>
    ''' Offers every letter from D to Z that Directory.GetLogicalDrives does not report; the array
    ''' has 23 entries, from index 0 to 22. Entries are compared as exact "X:\" strings, matching
    ''' the form that GetLogicalDrives returns. For example, with only C:\ and D:\ present, the list
    ''' starts at E:\.
    ''' </summary>
    Public Sub GetAllAvalibleDriveLetters(ByRef Control As ComboBox)
        Dim Reserved(22) As String

        Reserved(0) = "D:\"
        Reserved(1) = "E:\"
        Reserved(2) = "F:\"
        Reserved(3) = "G:\"
        Reserved(4) = "H:\"
        Reserved(5) = "I:\"
        Reserved(6) = "J:\"
        Reserved(7) = "K:\"
        Reserved(8) = "L:\"
        Reserved(9) = "M:\"
        Reserved(10) = "N:\"
        Reserved(11) = "O:\"
        Reserved(12) = "P:\"
        Reserved(13) = "Q:\"
        Reserved(14) = "R:\"
        Reserved(15) = "S:\"
        Reserved(16) = "T:\"
        Reserved(17) = "U:\"
        Reserved(18) = "V:\"
        Reserved(19) = "W:\"
        Reserved(20) = "X:\"
        Reserved(21) = "Y:\"
        Reserved(22) = "Z:\"

        Dim ExistingDrives() As String
        Dim Found As Boolean = False
        Dim LookUP As String

        ExistingDrives = Directory.GetLogicalDrives()

        For Each LookUP In Reserved
            If Array.IndexOf(ExistingDrives, LookUP) < 0 Then
                Control.Items.Add(LookUP)
                ' Selecting index 0 after each add leaves the first free letter chosen. If every
                ' letter is taken, nothing is added and nothing is selected.
                Control.SelectedIndex = 0
            End If
        Next
    End Sub

    Private Sub RBAssignDriveLetter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBAssignDriveLetter.CheckedChanged
        If RBAssignDriveLetter.Checked Then
            CBAvalibleDriveLetters.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This runs on any change of the option, checked or unchecked. The Assign option's handler
    ''' enables the combo again when it becomes checked.
    ''' </summary>
    Private Sub RBDoNotAssignDriveLetter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBDoNotAssignDriveLetter.CheckedChanged
        CBAvalibleDriveLetters.Enabled = False
    End Sub


    ''' <summary>
    ''' Called each time the format step is entered, so NTFS is selected again and the label is
    ''' reset to "New Volume".
    ''' </summary>
    Public Sub FillsystemTypeAvalible()
        CBSystemType.Items.Clear()
        CBSystemType.Items.Add("NTFS")
        CBSystemType.Items.Add("FAT32")
        CBSystemType.SelectedIndex = 0
        TBVolumeLable.Text = "New Volume"
    End Sub

    ''' <summary>
    ''' Quick format is unchecked as well as disabled, so the summary cannot show quick format
    ''' without formatting.
    ''' </summary>
    Private Sub RBFormatThisPartition_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBFormatThisPartition.CheckedChanged
        If RBFormatThisPartition.Checked Then
            CBSystemType.Enabled = True
            TBVolumeLable.Enabled = True
            CBQuickFormat.Enabled = True
        Else
            CBSystemType.Enabled = False
            TBVolumeLable.Enabled = False
            CBQuickFormat.Checked = False
            CBQuickFormat.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds the Finish summary from the current controls. The size is shown in gigabytes with two
    ''' decimals, so 1536 MB appears as "1.50 GB".
    ''' </summary>
    Public Sub ListNewPartitionSettings()
        LBNewPartitionSettings.Items.Clear()
        LBNewPartitionSettings.Items.Add("Selected Disk : " & VolumeInfo.OsIndex)
        LBNewPartitionSettings.Items.Add("Partition type: " & CBSystemType.Text)
        LBNewPartitionSettings.Items.Add("Partition Size: " & Format(NUpDownPartitionSize.Value / 1024, "##,##0.00") & " GB")
        LBNewPartitionSettings.Items.Add("Drive Letter:   " & CBAvalibleDriveLetters.Text)
        LBNewPartitionSettings.Items.Add("Volume Label:   " & TBVolumeLable.Text)

        If RBFormatThisPartition.Checked Then
            LBNewPartitionSettings.Items.Add("Format Volume:   Yes")
        Else
            LBNewPartitionSettings.Items.Add("Format Volume:   No")
        End If

        If CBQuickFormat.CheckState = CheckState.Checked Then
            LBNewPartitionSettings.Items.Add("Quick Format:   Yes")
        Else
            LBNewPartitionSettings.Items.Add("Quick Format:   NO")
        End If
    End Sub



    ''' <summary>
    ''' Opens the drive-letter dialog for the volume stored in the button's Tag, and reloads the
    ''' partition panel only when it returns OK.
    ''' </summary>
    Private Sub BAddDriveLetter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAddDriveLetter.Click
        Dim DLEditor As New DLEdit
        Select Case DLEditor.AddDriveLetter(BAddDriveLetter.Tag)
            Case DialogResult.OK
                LoadPanelManagePartitions()
        End Select
    End Sub

    Private Sub BChangeDriveLetter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BChangeDriveLetter.Click
        Dim DLEditor As New DLEdit
        Select Case DLEditor.ChangeDriveLetter(BChangeDriveLetter.Tag)
            Case DialogResult.OK
                LoadPanelManagePartitions()
        End Select
    End Sub

    Private Sub BRemoveDriveLetter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BRemoveDriveLetter.Click
        Dim DLEditor As New DLEdit
        Select Case DLEditor.RemoveDriveLetter(BChangeDriveLetter.Tag)
            Case DialogResult.OK
                LoadPanelManagePartitions()
        End Select
    End Sub

    Private Sub RBDoNotFormat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBDoNotFormat.CheckedChanged

    End Sub

    ''' <summary>
    ''' Shows the assembly version on the about panel and sets the state to "About PartitionEx", so
    ''' Back and Cancel return to the disk container.
    ''' </summary>
    Private Sub HelpTopic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpTopic.Click
        PExVersion.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString ' Gets the version number from the assembly file.
        pnlAboutBg.BringToFront()
        SetButtonPositions(True, False, False, "About PartitionEx")
    End Sub

    Private Sub lnkWebSite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebSite.LinkClicked
        GlobalFunctions.LaunchURL("www.vendor.example")
    End Sub

    ''' <summary>
    ''' Does the same as the help topic link, so both links lead to the same about screen and state.
    ''' </summary>
    Private Sub LabelAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelAbout.Click
        PExVersion.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString ' Gets the version number from the assembly file.
        pnlAboutBg.BringToFront()
        SetButtonPositions(True, False, False, "About PartitionEx")
    End Sub

    ''' <summary>
    ''' The messages panel is enabled only while the disk container has focus; the LostFocus handler
    ''' below disables it again.
    ''' </summary>
    Private Sub pnlDiskContainer_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlDiskContainer.GotFocus
        PnlMessages.Enabled = True
    End Sub

    Private Sub pnlDiskContainer_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlDiskContainer.LostFocus
        PnlMessages.Enabled = False
    End Sub
#End Region

End Class
