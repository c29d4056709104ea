' Drives the partition-management page of the disk wizard. A trackbar splits space between two
' adjacent volume labels, and moving forward packs the chosen change into a pending operation for
' the confirmation page. Context-menu commands on volumes and disks go to wizard helpers, property
' dialogs, a bitmap dump and host protected area commands, each reading its volume, disk or path
' from the menu item's Tag. The trackbar handler and the forward handler share form fields: the
' left and right volume labels, their base widths and _VolumeSizeAdditionMB. The forward handler
' reads the size addition the trackbar handler last stored, so the trackbar must have moved before
' forward is used on the expand path.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolTip
Imports SOLROTIA.DataType
Imports System.IO
Imports Infragistics.Win.Misc

Partial Public Class DiskManagerWizard
    Inherits System.Windows.Forms.Form

#Region " Data Types "


    ''' <summary>
    ''' Describes a volume move with one byte for each identifier and a Long target LBA, and is the
    ''' return type declared by RearrangeVolumeLayout.
    ''' </summary>
    Public Class MoveVolumeOperation
        Public Volume As Byte
        Public Device As Byte
        Public Partition As Byte
        Public CommandCode As Byte
        Public SubCommandCode As Byte
        Public Application As Byte
        Public NewLBALocation As Long
    End Class

#End Region

#Region " Private Members "

#Region " Fields "

#End Region

#Region " Track Bar Handlers "


#End Region

#Region "Private Constatns"


#End Region

    ''' <summary>
    ''' Idle is the first member and so has the value 0, which means a reset
    ''' PartitionManagerOperation reads as Idle.
    ''' </summary>
    Private Enum PartitionManagerOperations As Integer
        Idle
        ExpandVolume
        MoveVolume
        MoveAndExpandVolume
        ConvertToNTFS
    End Enum
    ''' <summary>
    ''' Selects which wizard button SetNavButtonToolTip and FocusNavButton act on.
    ''' </summary>
    Private Enum NavButtons As Integer
        Back
        Cancel
        Forward
    End Enum
    ''' <summary>
    ''' Holds the controls for one disk's section. PanelManagePartitions_Forward looks up entries in
    ''' _DiskGroupBoxes using the operation's DiskIndex.
    ''' </summary>
    Public Structure DiskGroupBox
        Dim GroupBox As Infragistics.Win.Misc.UltraExpandableGroupBox
        Dim Container As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Dim DiskLayout As Panel
        Dim DriveImage As Infragistics.Win.UltraWinEditors.UltraPictureBox
        Dim OriginalLocation As Point
    End Structure

#End Region

#Region " Page Handlers "

#Region "Manage Partitions "


    ''' <summary>
    ''' Records the operation chosen on the page. VolumeSizeAddition is the whole number of
    ''' megabytes to add, already floored before it is stored.
    ''' </summary>
    Private Structure PartitionManagerOperation
        Dim Operation As PartitionManagerOperations
        Dim DiskIndex As Integer
        Dim DriveLetter As String
        Dim VolumeID As Integer
        Dim VolumeSizeAddition As ULong
    End Structure
    ''' <summary>
    ''' Builds _CurrentPartitionOperation from the page state and then shows the confirmation. The
    ''' expander path wins over a pending move. If neither applies, the operation stays Idle with
    ''' DiskIndex 0.
    ''' </summary>
    Private Sub PanelManagePartitions_Forward()
        ' Setting the structure to Nothing zeroes every member, so no value from an earlier pass
        ' survives.
        Me._CurrentPartitionOperation = Nothing
        Dim newLeftVolumeSize As Long
        If Me.tbPartitionExpander.Visible = True Then
            newLeftVolumeSize = Me.GetNewVolumeSizeForPercent(Me._LeftVolumeLabel, CType(Me.tbPartitionExpander.Value, Byte))
            newLeftVolumeSize += Me._LeftVolumeLabel.Tag.SizeMB

            Me._CurrentPartitionOperation.Operation = PartitionManagerOperations.ExpandVolume
            Me._CurrentPartitionOperation.DiskIndex = Me.GetDiskForVolumeLabel(Me._LeftVolumeLabel).DiskIndex
            Me._CurrentPartitionOperation.DriveLetter = Me._LeftVolumeLabel.Tag.DriveLetter
            ' Floor drops the fraction before the conversion, so 1536.7 MB is stored as 1536.
            Me._CurrentPartitionOperation.VolumeSizeAddition = CType(System.Math.Floor(Me._VolumeSizeAdditionMB), UInt64)

        ElseIf Me._PendingMoveOperation IsNot Nothing Then

            Me._CurrentPartitionOperation.Operation = PartitionManagerOperations.MoveVolume
            Me._CurrentPartitionOperation.DiskIndex = _TempDisk.DiskIndex

        End If


        ' This check comes after the If/ElseIf. When both an expansion and a move are pending, the
        ' operation becomes MoveAndExpandVolume, while DiskIndex and DriveLetter keep the values
        ' from the expander branch.
        If Me.tbPartitionExpander.Visible = True AndAlso Me._PendingMoveOperation IsNot Nothing Then

            Me._CurrentPartitionOperation.Operation = PartitionManagerOperations.MoveAndExpandVolume

        End If

        'Next page shows confirmation
        Me.PanelManagePartitions_DisplayConfirmation(Me._DiskGroupBoxes(Me._CurrentPartitionOperation.DiskIndex))

    End Sub
    ''' <summary>
    ''' Keeps a volume's header label aligned over the volume label after a resize. The header is
    ''' found among the label's siblings by the name VOLUME_HEADER_NAME followed by the VolumeID, so
    ''' a header with that name has to exist in the same parent.
    ''' </summary>
    Private Sub VolumeLabel_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sourceLabel As UltraLabel = CType(sender, UltraLabel)
        Dim vol As Utilities.Volume = sourceLabel.Tag
        Dim headerLabel As UltraLabel = CType(sourceLabel.Parent.Controls.Item(VOLUME_HEADER_NAME & vol.VolumeID), UltraLabel)
        headerLabel.Location = New Point(sourceLabel.Bounds.Left, headerLabel.Location.Y)
        headerLabel.Width = sourceLabel.Width
    End Sub
    Private Sub SelectedVolume_Openning(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub VolumeLabel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Private Sub VolumeLabel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Private Sub VolumeLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)


        Dim header As New UltraLabel
        Dim textPoint As New Point


    End Sub

#End Region 'Manage Partitions



#Region " Partition ReSize Options "

    ''' <summary>
    ''' Redistributes the right volume's space to the left volume in proportion to the trackbar
    ''' value. It updates both the widths and the sizes shown.
    ''' </summary>
    Private Sub tbPartitionExpander_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPartitionExpander.ValueChanged

        ' At 0 no space moves, so the third flag is False, as ExtenedPartitionWizard sets it. Any
        ' non-zero value sets it True.
        If Me.tbPartitionExpander.Value = 0 Then

            Me.SetButtonPositions(True, True, False, "Extend Partition")

        Else

            Me.SetButtonPositions(True, True, True, "Extend Partition")
        End If

        Dim leftVolume As Utilities.Volume = Me._LeftVolumeLabel.Tag
        Dim rightVolume As Utilities.Volume = Me._RightVolumeLabel.Tag

        ' For example, with base widths 200 and 100 and a value of 30, the left label becomes 230
        ' wide. The right label then starts at the left label's right edge with width 100 - 30 =
        ' 70, so the total stays 300.
        Me._LeftVolumeLabel.Width = Me._LeftVolumeBaseWidth + Me._RightVolumeBaseWidth * (Me.tbPartitionExpander.Value / 100)
        Me._RightVolumeLabel.Location = New Point(Me._LeftVolumeLabel.Bounds.Right, Me._RightVolumeLabel.Location.Y)
        Me._RightVolumeLabel.Width = Me._RightVolumeBaseWidth - (Me._LeftVolumeLabel.Width - Me._LeftVolumeBaseWidth)

        ' The addition is computed from the right volume for the same percent. It is copied into
        ' _VolumeSizeAdditionMB, which PanelManagePartitions_Forward reads.
        Me.volumeSizeAdditionMB = Me.GetNewVolumeSizeForPercent(Me._RightVolumeLabel, CType(Me.tbPartitionExpander.Value, Byte))
        Me._VolumeSizeAdditionMB = Me.volumeSizeAdditionMB

        'change volume size
        Me.ModifyVolumeSizeForLabel(Me._LeftVolumeLabel, (leftVolume.SizeMB + volumeSizeAdditionMB))
        ' The left label grows by exactly what the right label loses, so their combined shown size
        ' is unchanged.
        Me.ModifyVolumeSizeForLabel(Me._RightVolumeLabel, (rightVolume.SizeMB - volumeSizeAdditionMB))


    End Sub


#End Region 'Partition ReSize Options 

#End Region

#Region " Page - Manager Partitions "

#Region " Navigation Buttons - Main Wizard"

#Region " Extend Partitions "

    Private Sub PartitionManagerWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

    End Sub

#End Region

    ''' <summary>
    ''' Maps the enum to the matching wizard button. A value outside the three cases sets no
    ''' tooltip.
    ''' </summary>
    Private Sub SetNavButtonToolTip(ByVal button As NavButtons, ByVal text As String)

        Select Case button
            Case NavButtons.Back
                Me.SetToolTip(Me.btnDiskManagerBack, text)
            Case NavButtons.Cancel
                Me.SetToolTip(Me.btnDiskManagerCancle, text)
            Case NavButtons.Forward
                Me.SetToolTip(Me.btnDiskManagerNext, text)
        End Select

    End Sub
    Public Sub SetToolTip(ByRef ctrl As Control, ByVal text As String)

        ' Every tooltip set here uses the error image.
        ToolTipManager.SetUltraToolTip(ctrl, New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(text, Infragistics.Win.ToolTipImage.Error, Nothing, Infragistics.Win.DefaultableBoolean.True))
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Passes every argument unchanged to Utilities.DiskManager.
    ''' </summary>
    Public Shared Function GetVolumeSizeFromPercent(ByVal diskIndex As Byte, ByVal volume As Byte, ByVal percent As Byte, ByVal isTempDisk As Boolean) As Long

        Return Utilities.DiskManager.GetVolumeSizeFromPercent(diskIndex, volume, percent, isTempDisk)

    End Function
    Public Shared Function ConvertMBtoGB(ByVal sizeMB As Long) As Double
        ' The / operator gives a Double, so 1536 MB becomes 1.5 GB.
        ConvertMBtoGB = sizeMB / 1024

    End Function

#Region " Nav Button Handlers "
    Private Sub FocusNavButton(ByVal button As NavButtons)
        Select Case button
            Case NavButtons.Back

            Case NavButtons.Cancel


            Case NavButtons.Forward


        End Select

    End Sub
#End Region

#Region " Partition Managment  Menu "

    ''' <summary>
    ''' The menu handlers in this region cast the item's Tag to Utilities.Volume, so the menu must
    ''' have been built with that object as the Tag, otherwise CType throws.
    ''' </summary>
    Private Sub NewPartitionWizard(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim vol As Utilities.Volume = CType(menuItem.Tag, Utilities.Volume)

        Me.CreateNewPartition(vol)

    End Sub
    Private Sub FormatPartitionWizard(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim vol As Utilities.Volume = CType(menuItem.Tag, Utilities.Volume)
        Dim _formatWizard As New FormatVolume

        Me.FormatRequestedPartition(vol)
    End Sub
    Private Sub DeletePartitionWizard(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim vol As Utilities.Volume = CType(menuItem.Tag, Utilities.Volume)
        Dim result As System.Windows.Forms.DialogResult

        ' MsgBoxResult.Yes and DialogResult.Yes both have the value 6, so the cast result compares
        ' correctly with DialogResult.Yes.
        result = CType(MsgBox("All data on this partition will be lost." & ControlChars.NewLine & ControlChars.NewLine & "Do you want to continue?", MsgBoxStyle.YesNo, "deleting partition"), System.Windows.Forms.DialogResult)

        If result = System.Windows.Forms.DialogResult.Yes Then
            Me.DeleteRequestedPartition(vol)
        End If

    End Sub
    ''' <summary>
    ''' Sets the prompt and a three-flag state with the third flag False. It disables the volume's
    ''' label before handing the volume to InitalizRequestedPartition.
    ''' </summary>
    Private Sub ExtenedPartitionWizard(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim vol As Utilities.Volume = CType(menuItem.Tag, Utilities.Volume)

        Me.LabelPartitionExpressDirection.Text = "Silde the scrolbar to select the desired capacity and Click next to continue."
        Me.SetButtonPositions(True, True, False, "Extend Partition")

        vol.VolumeLabel.Enabled = False

        Me.InitalizRequestedPartition(vol)
    End Sub
    Private Sub CallDriveLetterEditor(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim vol As Utilities.Volume = CType(menuItem.Tag, Utilities.Volume)

        Me.SetButtonPositions(True, False, False, "Change Path")

        Me.DriveLetterEditor(vol)
    End Sub
    Private Sub ConvertToNTFSWizard(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim vol As Utilities.Volume = CType(menuItem.Tag, Utilities.Volume)

        Me.ConvertRequestedPartition(vol)
    End Sub
    Private Sub ViewVolumeProperty(ByVal sender As Object, ByVal e As System.EventArgs)
        'Calls Volume Property form
        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim vol As Utilities.Volume = CType(menuItem.Tag, Utilities.Volume)

        Dim propertiesView As New Volume_Properties

        propertiesView.ViewProperties(vol)

    End Sub
    ''' <summary>
    ''' Here the Tag is a String rather than a volume, and Process.Start opens it through the shell.
    ''' </summary>
    Private Sub StartVolume(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim vol As String = CType(menuItem.Tag, String)

        Process.Start(vol)
    End Sub

    Public Sub ViewVolume_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim hexEditor As New HexEditor

        hexEditor.Show()

    End Sub
    ''' <summary>
    ''' Dumps the volume bitmap to a file in the application folder named after the first character
    ''' of the drive letter. For example, "C:" gives VolumeBitMap_C.hex. DriveLetter must not be
    ''' empty, or Substring throws.
    ''' </summary>
    Private Sub ReadVolumeBitMap(ByVal sender As Object, ByVal e As EventArgs)

        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim vol As Utilities.Volume = CType(menuItem.Tag, Utilities.Volume)

        Dim bitMapPath As String = (GlobalModule.AppPath & "VolumeBitMap_" & vol.DriveLetter.Substring(0, 1) & ".hex")
        Dim result As Integer = GlobalModule.DumpVolumeBitMap(vol.SymbolicName, bitMapPath)
        Dim msg As String


        ' DumpVolumeBitMap reports success as 0, and any other value is shown as the error code.
        If result = 0 Then
            msg = String.Format("Volume {0} bit map sucessfully read. File:{1}", vol.DriveLetter, bitMapPath)
            MsgBox(msg)
        Else
            msg = "Error Reading Bit Map -> " & result
            MsgBox(msg)
        End If

    End Sub

#End Region


    ''' <summary>
    ''' Both disk property handlers expect a DiskDrive in the Tag. They differ only in which
    ''' Disk_Properties view method they call.
    ''' </summary>
    Public Sub ShowDiskProperties(ByVal sender As Object, ByVal e As EventArgs)
        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim disk As DiskDrive
        disk = CType(menuItem.Tag, DiskDrive)

        Dim propertiesView As New Disk_Properties

        propertiesView.ViewProperties(disk)

    End Sub
    Public Sub ShowDiskProperties_A(ByVal sender As Object, ByVal e As EventArgs)
        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim disk As DiskDrive
        disk = CType(menuItem.Tag, DiskDrive)

        Dim propertiesView As New Disk_Properties

        propertiesView.ViewProperties_A(disk)

    End Sub

    ''' <summary>
    ''' Sets the shared HPACommand to RemoveHPA with HPALba at MaxNativeAdress. It passes
    ''' MaxNativeAdress divided by 512 as the last argument; for example, 500107862016 gives
    ''' 976773168.
    ''' </summary>
    Public Sub RemoveHPA_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim disk As DiskDrive
        disk = CType(menuItem.Tag, DiskDrive)


        HPACommand.Command = Enums.HPAOptions.RemoveHPA
        HPACommand.HPALba = CType(disk.MaxNativeAdress, UInt64)

        Dim status As Integer = Utilities.DiskManager.HostProtectArrea(disk.SymbolicName, HPACommand, CType((disk.MaxNativeAdress / 512), UInt64))

    End Sub
    Public Sub ModifyHPA_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim disk As DiskDrive = CType(menuItem.Tag, DiskDrive)

    End Sub

    ''' <summary>
    ''' Asks for a protected area covering the last 5 GiB. HPALba is set to MaxNativeAdress, and the
    ''' reduced size is passed as the last argument.
    ''' </summary>
    Public Sub CreateHPA_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim disk As DiskDrive
        disk = CType(menuItem.Tag, DiskDrive)

        HPACommand.Command = Enums.HPAOptions.SetHPALBA
        '5 GBs
        Dim _GB As UInt32 = 1073741824
        ' The Integer 5 and UInt32 _GB widen to Long, so 5368709120 is computed without 32-bit
        ' overflow before it is stored as UInt64.
        Dim _size_5GB As UInt64 = 5 * _GB


        ' MaxNativeAdress must be at least 5368709120, or this UInt64 subtraction overflows. For
        ' example, 500107862016 - 5368709120 = 494739152896, which divided by 512 gives 966287408.
        Dim lbaToSize As UInt64 = disk.MaxNativeAdress - _size_5GB

        HPACommand.HPALba = CType(disk.MaxNativeAdress, UInt64)

        Dim status As Integer = Utilities.DiskManager.HostProtectArrea(disk.SymbolicName, HPACommand, CType((lbaToSize / 512), UInt64))

    End Sub

    Public Sub ExtendVolume()

    End Sub
    Public Shared Function RearrangeVolumeLayout(ByVal diskIndex As Byte, ByVal sourceVolumeID As Byte, ByVal targetVolumeID As Byte, ByVal percent As Byte, ByRef newDisk As DiskDrive) As MoveVolumeOperation

    End Function
    Private Sub DisplayPopup(ByRef ctrl As Windows.Forms.Control)


    End Sub
    Private Sub ClosePopup()

    End Sub
End Class
