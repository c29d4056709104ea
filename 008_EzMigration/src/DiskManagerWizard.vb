' A step-by-step form wizard that creates a new partition in a region of a disk described by a
' Volume. CreateNewPartition stores that volume on the default form instance, sets the size limits
' and shows the first panel. Next and Back then walk a fixed sequence of steps. The current step's
' name is kept in the form's Tag, and each step brings its panel to the front. The last Next
' converts the chosen size to sectors, passes it to DiskManager.EZ_CreatePartition, reports the
' returned status and closes the form.
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports EzMigration.Utilities

Public Class DiskManagerWizard
    ''' <summary>
    ''' Region being partitioned: SizeMB bounds the size control, DiskIndex and offset go to the
    ''' create call, and OsIndex appears in the summary.
    ''' </summary>
    Public VolumeInfo As EzMigration.Utilities.Volume

    ''' <summary>
    ''' Works through the form's default instance, so the Next handler later reads this same
    ''' VolumeInfo. Setting Tag to "General Screen" is what lets the Next handler start at its first
    ''' case.
    ''' </summary>
    Public Shared Sub CreateNewPartition(ByVal Volume As Utilities.Volume)
        DiskManagerWizard.VolumeInfo = Volume
        ' The size control allows from 8 MB up to the whole region, and the label shows that
        ' maximum.
        DiskManagerWizard.NUpDownPartitionSize.Minimum = 8
        DiskManagerWizard.NUpDownPartitionSize.Maximum = Volume.SizeMB
        DiskManagerWizard.LabelMaxPartitionSize.Text = Volume.SizeMB.ToString

        DiskManagerWizard.btnDiskManagerBack.Enabled = False
        DiskManagerWizard.btnDiskManagerNext.Enabled = True
        DiskManagerWizard.btnDiskManagerCancle.Enabled = True
        DiskManagerWizard.Tag = "General Screen"
        DiskManagerWizard.PanelCreatePartitionWizard.BringToFront()
        DiskManagerWizard.Show()
    End Sub


    ''' <summary>
    ''' The Tag strings form a state machine shared with the Back handler, so a renamed step must
    ''' match exactly in both handlers. Each forward move also prepares the next panel's content.
    ''' </summary>
    Private Sub btnDiskManagerNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiskManagerNext.Click
        Select Case Me.Tag
            Case "General Screen"
                Me.Tag = "Select Partition Type"
                btnDiskManagerBack.Enabled = True
                PanelSelectPartitionType.BringToFront()
            Case "Select Partition Type"
                Me.Tag = "Specify Partition Size"
                ' The size is reset to the full region each time this step is entered going
                ' forward.
                NUpDownPartitionSize.Value = VolumeInfo.SizeMB
                PanelSpecifyPartitionSize.BringToFront()
            Case "Specify Partition Size"
                Me.Tag = "Assign Drive Letter" ' 29/10/2007
                ' The list is cleared before refilling so that revisiting the step does not
                ' duplicate letters.
                CBAvalibleDriveLetters.Items.Clear() ' 29/10/2007
                GetAllAvalibleDriveLetters() ' 29/10/2007
                PanelAssignDriveLetter.BringToFront()
            Case "Assign Drive Letter"
                Me.Tag = "Format Partition"
                ' Entering this step resets the file system to the first entry and the label to
                ' its default.
                FillsystemTypeAvalible()
                PanelFormatPartition.BringToFront()
            Case "Format Partition"
                Me.Tag = "Completing New Partition Wizard"
                ListNewPartitionSettings()
                btnDiskManagerNext.Text = "Finish"
                PanelCompleingNewPartitionWizard.BringToFront()
            Case "Completing New Partition Wizard"
                ' The text is "Finish" only on this step, because the Back handler restores "Next"
                ' when leaving it.
                If btnDiskManagerNext.Text = "Finish" Then
                    Dim status As Integer
                    ' Converts MB to 512-byte sectors; for example, 100 MB gives 100*1024*1024/512
                    ' = 204800 sectors.
                    Dim volSizeSect As UInt64 = CType(NUpDownPartitionSize.Value * 1024 * 1024 / 512, UInt64)
                    Dim partType As SOLROTIA.DataType.DataTypes.PartitionFormat
                    ' The combo box text is matched against the enum names, which are the same
                    ' strings FillsystemTypeAvalible adds.
                    Select Case CBSystemType.Text
                        Case SOLROTIA.DataType.DataTypes.PartitionFormat.FAT32.ToString
                            partType = SOLROTIA.DataType.DataTypes.PartitionFormat.FAT32
                        Case SOLROTIA.DataType.DataTypes.PartitionFormat.NTFS.ToString
                            partType = SOLROTIA.DataType.DataTypes.PartitionFormat.NTFS
                    End Select
                    status = Utilities.DiskManager.EZ_CreatePartition(VolumeInfo.DiskIndex, VolumeInfo.offset, volSizeSect, partType)
                    ' A status of 0 counts as success, and any other value is shown in the
                    ' message.
                    Select Case status
                        Case 0
                            MsgBox("New Partition Wizard completed Succssfully")
                        Case Else
                            MsgBox("New Partition Wizard completed with error - " & status)
                    End Select
                    ' The form closes whether the call succeeded or not.
                    Close()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Back reverses Next without rerunning the preparation steps, so each panel keeps its earlier
    ''' contents. On the first step no case matches, and nothing happens.
    ''' </summary>
    Private Sub btnDiskManagerBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiskManagerBack.Click
        Select Case Me.Tag
            Case "Completing New Partition Wizard"
                Me.Tag = "Format Partition"
                btnDiskManagerNext.Text = "Next"
                PanelFormatPartition.BringToFront()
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

                ' The first step has nothing before it, so Back is disabled there.
                btnDiskManagerBack.Enabled = False
                PanelCreatePartitionWizard.BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when a button is unchecked and when it is checked, so the
    ''' description changes only for the button that became checked.
    ''' </summary>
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
        Me.Close()
    End Sub

    Public Sub GetAllAvalibleDriveLetters()
        ' Only D through Z are offered. The "X:\" form matches the strings GetLogicalDrives
        ' returns, which the IndexOf comparison relies on.
        Dim AvalibleDriveLetters() As String = {"D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", "K:\", "L:\", "M:\", "N:\", "O:\", "P:\", "Q:\", "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", "Y:\", "Z:\"}

        Dim CurrentlyUsingDriveLetters() As String
        Dim wasused As Boolean = False
        'Puts all current drive letters to array
        CurrentlyUsingDriveLetters = System.IO.Directory.GetLogicalDrives()

        For Each lDrive As String In AvalibleDriveLetters
            If Array.IndexOf(CurrentlyUsingDriveLetters, lDrive) < 0 Then

                CBAvalibleDriveLetters.Items.Add(lDrive)
                ' Each free letter added reselects index 0, so the first free letter ends up
                ' selected. If no letter is free, the list stays empty.
                CBAvalibleDriveLetters.SelectedIndex = 0
            End If
        Next
    End Sub
    Private Sub RBAssignDriveLetter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBAssignDriveLetter.CheckedChanged
        If RBAssignDriveLetter.Checked Then
            CBAvalibleDriveLetters.Enabled = True
        End If
    End Sub

    Private Sub RBDoNotAssignDriveLetter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBDoNotAssignDriveLetter.CheckedChanged
        ' This handler disables the list on any change, and the Assign handler turns it back on
        ' when that option is checked.
        CBAvalibleDriveLetters.Enabled = False
    End Sub

    Public Sub FillsystemTypeAvalible()

        CBSystemType.Items.Clear()
        CBSystemType.Items.Add("NTFS")
        CBSystemType.Items.Add("FAT32")
        ' NTFS, the first entry, is the default choice.
        CBSystemType.SelectedIndex = 0
        TBVolumeLable.Text = "New Volume"

    End Sub
    ''' <summary>
    ''' The file-system choice and the volume label are enabled or disabled together with this
    ''' option.
    ''' </summary>
    Private Sub RBFormatThisPartition_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBFormatThisPartition.CheckedChanged
        If RBFormatThisPartition.Checked Then
            CBSystemType.Enabled = True
            TBVolumeLable.Enabled = True
        Else
            CBSystemType.Enabled = False
            TBVolumeLable.Enabled = False
        End If
    End Sub

    Public Sub ListNewPartitionSettings()
        LBNewPartitionSettings.Items.Clear()
        LBNewPartitionSettings.Items.Add("Selected Disk : " & VolumeInfo.OsIndex)
        LBNewPartitionSettings.Items.Add("Partition type: " & CBSystemType.Text)
        ' The size is shown in GB by dividing the MB value by 1024; for example, 1536 MB is shown
        ' as "1.50 GB".
        LBNewPartitionSettings.Items.Add("Partition Size: " & Format(NUpDownPartitionSize.Value / 1024, "##,##0.00") & " GB")
        LBNewPartitionSettings.Items.Add("Drive Letter:   " & CBAvalibleDriveLetters.Text)
        LBNewPartitionSettings.Items.Add("Volume Label:   " & TBVolumeLable.Text)
        If RBFormatThisPartition.Checked Then
            LBNewPartitionSettings.Items.Add("Format Volume:   Yes")
        Else
            LBNewPartitionSettings.Items.Add("Format Volume:   No")

        End If
        ' Quick Format reads "Yes" only when the box is fully checked, so any other check state is
        ' listed as "NO".
        If CBQuickFormat.CheckState = CheckState.Checked Then
            LBNewPartitionSettings.Items.Add("Quick Format:   Yes")
        Else
            LBNewPartitionSettings.Items.Add("Quick Format:   NO")
        End If
    End Sub
End Class
