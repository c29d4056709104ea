' Handles the hex editor's navigation, view-size and side-panel commands. Navigation handlers fill
' the shared ViewInfo with the current drive, buffer, grid data source and info list, set a new
' Offset, derive Block from it as Offset / DataSize, and pass ViewInfo to GoTo_a_Block or
' ViewDeviceData to reload the grid. One panel either jumps to an address or marks bytes equal to
' a value, depending on its title text, and a Block/Offset toggle rescales its spinner. The info
' list box is rebuilt from ViewInfo for raw devices, volumes and files. Separator labels are
' placed over the grid, and two chosen files can be compared.
Imports System.IO
Imports SOLROTIA.DataType
Imports SOLROTIA.Win32
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinGrid
Imports System.Runtime.InteropServices
Imports Infragistics.Win
Imports SOLROTIA.ErrMsg
Imports Infragistics.Win.UltraWinEditors
Partial Public Class HexEditor
    Inherits System.Windows.Forms.Form
#Region " Declarations"

    ''' <summary>
    ''' Vertical line drawn at the right edge of the grid's Offset column. DisplayLineSeparator sets
    ''' its position and height, and the ASCII column separator copies its size.
    ''' </summary>
    Private WithEvents LblOffsetSeprator As System.Windows.Forms.Label

#End Region
    ''' <summary>
    ''' The four view handlers (bytes, words, longs, quads) each pass the shared ViewInfo to the
    ''' matching ViewIn* routine.
    ''' </summary>
    Private Sub ToolViewBytes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolViewBytes.Click
        ViewInBytes(ViewInfo)
    End Sub
    Private Sub ToolViewWords_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolViewWords.Click
        ViewInWords(ViewInfo)
    End Sub
    ''' <summary>
    ''' Places both separator lines. The Offset line sits one pixel inside the Offset column's right
    ''' edge. The ASCII line sits at the grid's X plus the widths of the Offset column and of every
    ''' visible column met before "AsciiData". For example, grid X 10, Offset width 80 and sixteen
    ''' visible 25-pixel byte columns give 10 + 80 + 400 = 490.
    ''' </summary>
    Public Sub DisplayLineSeparator()
        Dim ValueToMove As Integer
        ' Rows(0) fails on an empty grid, and the empty Catch then leaves the label with its old
        ' location and size.
        Try
            Me.LblOffsetSeprator.Location = New Point(Me.ugrHexEditor.Location.X + Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("Offset").Width - 1, Me.LblOffsetSeprator.Location.Y)
            ' Height is the grid height minus the header and two row heights, so the line stops
            ' short of the grid's bottom edge.
            Me.LblOffsetSeprator.Size = New Size(Me.LblOffsetSeprator.Width, Me.ugrHexEditor.Size.Height - Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("Offset").Header.Height - Me.ugrHexEditor.Rows(0).Cells("Offset").Height * 2)
        Catch ex As Exception

        End Try
        ' The Offset width is counted here, which is why the loop below skips the "Offset" column.
        ValueToMove = Me.ugrHexEditor.Location.X + Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("Offset").Width

        ' Columns are summed in the collection's order until "AsciiData" is reached. Hidden
        ' columns add nothing.
        For Each column As Infragistics.Win.UltraWinGrid.UltraGridColumn In Me.ugrHexEditor.DisplayLayout.Bands(0).Columns
            If column.Key = "AsciiData" Then
                Exit For
            ElseIf column.Key = "Offset" Then

            Else
                If column.Hidden Then

                Else
                    ValueToMove = column.Width + ValueToMove

                End If

            End If
        Next
        ' The size is copied from the Offset line, so if the Try above failed, this line takes
        ' that line's old size too.
        Me.lblAsciiColumnSeparatot.Size = Me.LblOffsetSeprator.Size
        Me.lblAsciiColumnSeparatot.Location = New Point(ValueToMove, Me.LblOffsetSeprator.Location.Y)
        ' Brings the Offset line in front of the grid. The ASCII line is not brought forward here.
        Me.LblOffsetSeprator.BringToFront()
    End Sub

    Private Sub ToolViewLongs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolViewLongs.Click
        ViewInLongs(ViewInfo)
    End Sub
    Private Sub ToolViewQuads_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolViewQuads.Click
        ViewInQuads(ViewInfo)
    End Sub
    ''' <summary>
    ''' Steps back one view. ViewInfo.drive, buffer, grid data source and list box are all refreshed
    ''' first, because GoTo_a_Block reads them from ViewInfo.
    ''' </summary>
    Private Sub Main_ButtonGoToPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Main_ButtonGoToPrevious.Click
        ViewInfo.drive = CType(Me.DriveToolStripMenuItem.Tag, DiskDrive)
        ViewInfo.buffer = Me.DiskDataBuffer
        ViewInfo.UDSHexData = Me.UDSHexDataMain
        ViewInfo.ListBox = Me.LBDriveInfo
        ' Clamps at zero so the subtraction cannot go below the start. An offset of 300 with a
        ' 512-byte view goes to 0.
        If ViewInfo.Offset >= ViewInfo.DataSizeToView Then
            ViewInfo.Offset -= ViewInfo.DataSizeToView
        Else
            ViewInfo.Offset = 0
        End If
        ' "/" yields a Double, which is floored before CULng converts it: offset 768 with
        ' 512-byte blocks gives 1.5, stored as block 1.
        ' Offset 4096 with a 1024-byte view steps back to 3072, block 6.
        ViewInfo.Block = CULng(Math.Floor(ViewInfo.Offset / ViewInfo.DataSize))
        GoTo_a_Block(ViewInfo)
    End Sub
    ''' <summary>
    ''' Jumps to the first view. Offset 0 always gives Block 0, whatever DataSize is.
    ''' </summary>
    Private Sub Main_ButtonGoToStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Main_ButtonGoToStart.Click
        ViewInfo.drive = CType(Me.DriveToolStripMenuItem.Tag, DiskDrive)
        ViewInfo.buffer = Me.DiskDataBuffer
        ViewInfo.Offset = 0
        ViewInfo.Block = CULng(ViewInfo.Offset / ViewInfo.DataSize)
        ViewInfo.UDSHexData = Me.UDSHexDataMain
        ViewInfo.ListBox = Me.LBDriveInfo
        GoTo_a_Block(ViewInfo)
    End Sub
    ''' <summary>
    ''' Puts the last full view so it ends exactly at MaxCapacity. A capacity of 1,048,576 with a
    ''' 4096-byte view gives offset 1,044,480, which is block 2040 with 512-byte blocks.
    ''' </summary>
    Private Sub File_ButtonGoToLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File_ButtonGoToLast.Click
        ViewInfo.drive = CType(Me.DriveToolStripMenuItem.Tag, DiskDrive)
        ViewInfo.buffer = DiskDataBuffer
        ViewInfo.UDSHexData = Me.UDSHexDataMain
        ViewInfo.ListBox = Me.LBDriveInfo
        ViewInfo.Offset = ViewInfo.MaxCapacity - ViewInfo.DataSizeToView
        ' There is no Math.Floor here. CULng rounds the Double quotient to the nearest whole
        ' number, with ties going to even, so the result matches the Previous handler only when
        ' the offset is a multiple of DataSize.
        ViewInfo.Block = CULng(ViewInfo.Offset / ViewInfo.DataSize)
        GoTo_a_Block(ViewInfo)
    End Sub
    ''' <summary>
    ''' Cluster and Sector views are exclusive, so each handler checks its own item and unchecks the
    ''' other before reloading the current drive through ViewDeviceData.
    ''' </summary>
    Private Sub ClusterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClusterToolStripMenuItem.Click
        ViewInfo.ViewType = SOLROTIA.DataType.DataTypes.ViewTypes.View_as_Cluster
        ClusterToolStripMenuItem.Checked = True
        SectorToolStripMenuItem.Checked = False

        ViewDeviceData(ViewInfo, CType(DriveToolStripMenuItem.Tag, DiskDrive))
    End Sub
    Private Sub SectorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SectorToolStripMenuItem.Click
        ViewInfo.ViewType = SOLROTIA.DataType.DataTypes.ViewTypes.View_as_Sector
        ClusterToolStripMenuItem.Checked = False
        SectorToolStripMenuItem.Checked = True
        ViewDeviceData(ViewInfo, CType(DriveToolStripMenuItem.Tag, DiskDrive))
    End Sub
    ''' <summary>
    ''' The panel's title text chooses the action. "Go to address" jumps to a place, and "Serach
    ''' Value" marks matching bytes in the loaded buffer. Any other title does nothing.
    ''' </summary>
    Private Sub UBGoToAdrress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBGoToAdrress.Click
        Dim AddressOffset As ULong = CULng(NudGoToAdrressNumber.Value)
        Dim OffsetText As String
        Select Case Me.GBGoToAddress.Text
            Case "Go to address"
                Select Case Me.UosBlockVsOffset.Value
                    Case "Block"
                        ' In Block mode the spinner holds a block number, so it is scaled to a
                        ' byte offset. Block 5 with 512-byte blocks gives offset 2560.
                        AddressOffset = CULng(NudGoToAdrressNumber.Value * ViewInfo.DataSize)
                    Case "Offset"

                End Select
                ' Data is reloaded only when the address falls outside the loaded window [Offset,
                ' Offset + DataSizeToView). The new view then starts at the address itself.
                If AddressOffset < ViewInfo.Offset OrElse AddressOffset >= ViewInfo.Offset + ViewInfo.DataSizeToView Then
                    'Load new data and select offset
                    ViewInfo.Block = CULng(Math.Floor(AddressOffset / ViewInfo.DataSize))
                    ViewInfo.Offset = AddressOffset
                    ViewDeviceData(ViewInfo, CType(Me.DriveToolStripMenuItem.Tag, DiskDrive))
                End If
                ' Builds the text the way the grid's offset cells show it, because
                ' HighLightSelectedOffset matches by exact text. Offset 2560 becomes "0000002560"
                ' in decimal or "0x0000000A00" in hex. An address that is not the first offset of
                ' a row matches no row.
                OffsetText = ""
                Select Case ViewInfo.OffsetDisplayMode
                    Case SOLROTIA.DataType.DataTypes.DisplayType.Offset_as_Decimal
                        OffsetText = Format(AddressOffset, "000000000#")
                    Case SOLROTIA.DataType.DataTypes.DisplayType.Offset_as_Hex
                        OffsetText = String.Format("0x{0}", Format(AddressOffset, "X10"))
                End Select
                Me.HighLightSelectedOffset(OffsetText)
            Case "Serach Value"

                ' First pass resets every two-character cell to the default colour and regular
                ' weight. The two-character test picks out the hex byte cells.
                For Each Row As UltraGridRow In Me.ugrHexEditor.Rows
                    For Each cell As UltraGridCell In Row.Cells
                        If cell.Text.Length = 2 Then
                            cell.Appearance.ForeColor = Me.ugrDefualtColor
                            cell.Appearance.FontData.Bold = DefaultableBoolean.False
                        End If
                    Next
                Next

                Dim i As Integer
                Dim j As Integer

                i = 0

                For Each row As UltraGridRow In Me.ugrHexEditor.Rows
                    j = 0
                    For Each cell As UltraGridCell In row.Cells
                        If cell.Text.Length = 2 Then

                            ' The buffer index is row × 16 plus the cell's position among that
                            ' row's two-character cells. The fourth byte cell of row 2 reads byte
                            ' 2 × 16 + 3 = 35.
                            If CInt(Me.DiskDataBuffer((i * 16) + j)) = Me.NudGoToAdrressNumber.Value Then
                                cell.Appearance.ForeColor = Color.Blue
                                cell.Appearance.FontData.Bold = DefaultableBoolean.True
                            End If
                            j += 1

                        End If

                    Next

                    i += 1
                    If i > Me.DiskDataBuffer.Length - 1 Then

                        Exit For
                    End If
                Next

        End Select
    End Sub

    ''' <summary>
    ''' Clears the mark from every row's first cell before setting a new one. Only the first row
    ''' whose first cell text equals offset is marked in red and bold and made the active row.
    ''' </summary>
    Public Sub HighLightSelectedOffset(ByVal offset As String)
        For Each r As Infragistics.Win.UltraWinGrid.UltraGridRow In Me.ugrHexEditor.Rows

            r.Cells(0).Appearance.ForeColor = Me.ugrDefualtColor
            r.Cells(0).Appearance.FontData.Bold = DefaultableBoolean.False
        Next
        For Each r As Infragistics.Win.UltraWinGrid.UltraGridRow In Me.ugrHexEditor.Rows

            If r.Cells(0).Text = offset Then
                r.Cells(0).Appearance.ForeColor = Color.Red
                r.Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                Me.ugrHexEditor.ActiveRow = r
                Exit For
            End If

        Next
    End Sub

    ''' <summary>
    ''' Converts the spinner between units so it keeps pointing at the same place. Offset 2048
    ''' becomes block 4 with 512-byte blocks, and block 4 turns back into 2048.
    ''' </summary>
    Private Sub UosBlockVsOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UosBlockVsOffset.ValueChanged
        ' The form's load sets Block before any view gives a block size; 512 stands in until then.
        Dim BlockSize As UInteger = If(ViewInfo.DataSize = 0UI, 512UI, ViewInfo.DataSize)
        Select Case Me.UosBlockVsOffset.Value
            Case "Block"

                ' The value is divided before Maximum is lowered, and in the Offset branch Maximum
                ' is raised before the value is multiplied. NumericUpDown rejects a Value outside
                ' Minimum..Maximum, so each order keeps the value in range.
                Me.NudGoToAdrressNumber.Value = Me.NudGoToAdrressNumber.Value / BlockSize
                Me.NudGoToAdrressNumber.Maximum = CDec(Math.Floor(ViewInfo.MaxCapacity / BlockSize))
                Me.NudGoToAdrressNumber.Increment = 1
            Case "Offset"
                Me.NudGoToAdrressNumber.Maximum = ViewInfo.MaxCapacity
                ' The Offset step is a fixed 512 bytes, whatever the current block size.
                Me.NudGoToAdrressNumber.Increment = 512
                Me.NudGoToAdrressNumber.Value = Me.NudGoToAdrressNumber.Value * BlockSize

        End Select
    End Sub

    ''' <summary>
    ''' Any spinner change, including the rescaling in the Block/Offset handler, rebuilds the device
    ''' list. The list shows ViewInfo's current view, not the spinner's value.
    ''' </summary>
    Private Sub NudGoToAdrressNumber_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NudGoToAdrressNumber.ValueChanged
        UpdateDeviceInformation()

    End Sub
    ''' <summary>
    ''' Rewrites the list from ViewInfo for a raw device. The Block line is recomputed from Offset /
    ''' DataSize rather than read from ViewInfo.Block, and the block figures mean something only
    ''' once DataSize is non-zero. ViewInfo.drive must be set for the capacity line.
    ''' </summary>
    Private Sub UpdateDeviceInformation()
        Me.LBDriveInfo.Items.Clear()
        Me.LBDriveInfo.Items.Add(String.Format("Block Size: {0}{1} (0x{2})", vbTab, Format(ViewInfo.DataSize), Hex(ViewInfo.DataSize)))
        Me.LBDriveInfo.Items.Add(String.Format("View  Size: {0}{1} (0x{2})", vbTab, Format(ViewInfo.DataSizeToView), Hex(ViewInfo.DataSizeToView)))
        Me.LBDriveInfo.Items.Add(String.Format("Offset: {0}{0}{1} (0x{2})", vbTab, Format(ViewInfo.Offset, "000000000#"), Hex(ViewInfo.Offset)))
        Me.LBDriveInfo.Items.Add(String.Format("Block: {0}{0}{1} (0x{2})", vbTab, Format(ViewInfo.Offset / ViewInfo.DataSize, "000000000#"), Hex(ViewInfo.Offset / ViewInfo.DataSize)))
        ' The block count is held as a Long; 1 TiB with 512-byte blocks gives 2,147,483,648,
        ' one past Integer.MaxValue.
        Dim MaxBlocks As Long = CLng(ViewInfo.MaxCapacity / ViewInfo.DataSize)
        Me.LBDriveInfo.Items.Add(String.Format("Max Blocks: {0}{1} (0x{2})", vbTab, Format(MaxBlocks, "000000000#"), Hex(MaxBlocks)))
        Me.LBDriveInfo.Items.Add(String.Format("Capacity: {0}{0}{1}", vbTab, ViewInfo.drive.Capacity_Str))
        ' Pumps pending window messages so the list box repaints before control returns.
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub UpdateLogicalDeviceInfo()

        Dim clusterNum As Integer

        Dim VolumeIndex As Integer
        Dim drive As DiskDrive
        VolumeIndex = ViewInfo.Volume_Index
        drive = ViewInfo.drive
        Dim UsedSpace As ULong

        ' Used and free bytes are cluster counts × sectors per cluster × bytes per sector. 1000
        ' clusters × 8 × 512 gives 4,096,000 bytes.
        UsedSpace = CULng(drive.DeviceLayOut.TotalUsedSpace(VolumeIndex) * drive.DeviceLayOut.SectorsPerCluster(VolumeIndex) * drive.BytesPerSector)
        Dim FreeSpace As ULong

        FreeSpace = CULng(drive.DeviceLayOut.TotalFreeSpace(VolumeIndex) * drive.DeviceLayOut.SectorsPerCluster(VolumeIndex) * drive.BytesPerSector)

        ' Both space totals are computed before the Tag check, so drive and VolumeIndex must
        ' already be valid even when the list is just cleared and left empty.
        Me.LBDriveInfo.Items.Clear()

        If Me.LogicalToolStripMenuItem.Tag Is Nothing Then
            Exit Sub
        End If
        Me.LBDriveInfo.Items.Add(String.Format("Volume Name:{0}{1}", vbTab, drive.DeviceLayOut.VolumeName(VolumeIndex)))
        Me.LBDriveInfo.Items.Add(String.Format("FAT Type:{0}{1}", vbTab, drive.DeviceLayOut.SystemID(VolumeIndex)))
        Me.LBDriveInfo.Items.Add(String.Format("Disk offset :{0}{1} (0x{2})", vbTab, drive.DeviceLayOut.Offset(VolumeIndex), Hex(drive.DeviceLayOut.Offset(VolumeIndex))))
        Me.LBDriveInfo.Items.Add(String.Format("Disk LBA:{0}{0}{1} (0x{2})", vbTab, drive.DeviceLayOut.StartLBA(VolumeIndex), Hex(drive.DeviceLayOut.StartLBA(VolumeIndex))))
        Me.LBDriveInfo.Items.Add(String.Format("Sector Size :{0}{1} (0x{2})", vbTab, ViewInfo.DataSize, Hex(ViewInfo.DataSize)))

        Me.LBDriveInfo.Items.Add(String.Format("View Size:{0}{0}{1} (0x{2})", vbTab, ViewInfo.DataSizeToView, Hex(ViewInfo.DataSizeToView)))

        Me.LBDriveInfo.Items.Add(String.Format("Block #:{0}{0}{1} (0x{2})", vbTab, ViewInfo.Block, Hex(ViewInfo.Block)))
        ' CInt rounds to the nearest whole number, with ties going to even. Offset 8192 with
        ' 512-byte sectors and 8 sectors per cluster is cluster 2, and 6144 (1.5) also shows as
        ' cluster 2.
        clusterNum = CInt(ViewInfo.Offset / drive.BytesPerSector / drive.DeviceLayOut.SectorsPerCluster(VolumeIndex))
        Me.LBDriveInfo.Items.Add(String.Format("Cluster #:{0}{0}{1} (0x{2})", vbTab, clusterNum, Hex(clusterNum)))
        ' Shows the volume size in GB, computed as sectors × bytes per sector, followed by the raw
        ' sector count in decimal and in hex.
        Me.LBDriveInfo.Items.Add(String.Format("Size:{0}{0}{1} {2} (0x0{3})", vbTab, GetValueInGB(drive.DeviceLayOut.Size(VolumeIndex) * drive.BytesPerSector), drive.DeviceLayOut.Size(VolumeIndex), Hex(drive.DeviceLayOut.Size(VolumeIndex))))
        Me.LBDriveInfo.Items.Add(String.Format("Sectors Per Cluster:{0}{1}", vbTab, drive.DeviceLayOut.SectorsPerCluster(VolumeIndex)))
        Me.LBDriveInfo.Items.Add(String.Format("Hidden Sectors:{0}{1} (0x{2})", vbTab, drive.DeviceLayOut.HiddenSectors(VolumeIndex), Hex(drive.DeviceLayOut.HiddenSectors(VolumeIndex))))
        Me.LBDriveInfo.Items.Add(String.Format("Total Clusters:{0}{1} (0x{2})", vbTab, drive.DeviceLayOut.TotalClusters(VolumeIndex), Hex(drive.DeviceLayOut.TotalClusters(VolumeIndex))))
        ' The "###,###,###" pattern groups digits in threes and prints nothing for a zero total.
        Me.LBDriveInfo.Items.Add(String.Format("Used Space:{0}{1} bytes {2}", vbTab, Format(UsedSpace, "###,###,###"), GetValueInGB(UsedSpace)))
        Me.LBDriveInfo.Items.Add(String.Format("Free Space:{0}{1} bytes {2}", vbTab, Format(FreeSpace, "###,###,###"), GetValueInGB(FreeSpace)))
        Me.LBDriveInfo.Items.Add(String.Format("Device Name:{0}{1}", vbTab, drive.DeviceLayOut.DeviceName(VolumeIndex)))
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Appends file details without clearing the list, so anything already in it stays above them.
    ''' ViewInfo.SymbolicName must name an existing file.
    ''' </summary>
    Private Sub UpdateFileInfo()
        Dim fileInformation As System.IO.FileInfo

        fileInformation = New System.IO.FileInfo(ViewInfo.SymbolicName)

        Dim FileSize As Integer
        Dim GBsize As Integer = 1073741824
        Dim MbSize As Integer = 1048576
        Dim KbSize As Integer = 1024
        Dim strSize As String = ""

        Dim versionInfo As System.Diagnostics.FileVersionInfo

        versionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(ViewInfo.SymbolicName)

        ' Uses the largest unit the length exceeds, rounded to a whole number. 1,572,864 bytes
        ' (1.5 MB) shows as "2 MB", and exactly 1024 bytes stays "1024 Bytes".
        If fileInformation.Length > GBsize Then
            FileSize = CInt(fileInformation.Length / GBsize)
            strSize = String.Format("{0} GB", FileSize)
        ElseIf fileInformation.Length > MbSize Then
            FileSize = CInt(fileInformation.Length / MbSize)
            strSize = String.Format("{0} MB", FileSize)
        ElseIf fileInformation.Length > KbSize Then
            FileSize = CInt(fileInformation.Length / KbSize)
            strSize = String.Format("{0} KB", FileSize)
        Else
            strSize = String.Format("{0} Bytes", fileInformation.Length)
        End If
        Me.LBDriveInfo.Items.Add(String.Format("Length:{0}{0}{1}", vbTab, strSize))
        Me.LBDriveInfo.Items.Add(String.Format("Creation Time:{0}{1}", vbTab, fileInformation.CreationTime.ToString))
        Me.LBDriveInfo.Items.Add(String.Format("Last Modified:{0}{1}", vbTab, fileInformation.LastWriteTime.ToString))
        ' A file with no version resource shows nothing after the label.
        Me.LBDriveInfo.Items.Add(String.Format("Version:{0}{0}{1}", vbTab, versionInfo.FileVersion))

    End Sub

    Private Sub ValueToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValueToolStripMenuItem.Click
        FindValue(ViewInfo, 0)
    End Sub
    ''' <summary>
    ''' Sets the panel up for a value search. The Block/Offset toggle is disabled because no address
    ''' unit applies, and the panel is brought in front.
    ''' </summary>
    Private Sub FindString()
        GBGoToAddress.Text = "Serach String"
        LblNupDown.Text = "Value"
        Me.UosBlockVsOffset.Enabled = False
        Me.PanelFunctions.BringToFront()
    End Sub


    ''' <summary>
    ''' The five view-size handlers are identical. The clicked item's Tag holds its size in bytes,
    ''' and CBDevices_SelectedIndexChanged reloads the data after the new size is stored.
    ''' </summary>
    Private Sub Bytes512ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bytes512ToolStripMenuItem.Click
        Dim objectx As Object
        objectx = sender.GetType
        Dim mnu As ToolStripMenuItem
        mnu = CType(sender, ToolStripMenuItem)
        Me.SelectViewSize(mnu)
        CBDevices_SelectedIndexChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Stores the view size from the item's Tag, which must convert to UInteger. It then unchecks
    ''' every item in the size menu and checks the chosen one, so one size shows as active.
    ''' </summary>
    Private Sub SelectViewSize(ByVal mnuItem As ToolStripMenuItem)
        ViewInfo.DataSizeToView = CType(mnuItem.Tag, UInteger)


        Try
            For Each mnu As ToolStripMenuItem In Me.DataSizeToViewStripMenuItem.DropDownItems
                mnu.Checked = False
            Next
        Catch ex As Exception
            ' If the loop fails, the remaining items keep their old check marks, but the chosen
            ' item is still checked below.
            MsgBox(ex.Message)
        End Try
        mnuItem.Checked = True
    End Sub

    Private Sub Bytes1024ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bytes1024ToolStripMenuItem.Click
        Dim objectx As Object
        objectx = sender.GetType
        Dim mnu As ToolStripMenuItem
        mnu = CType(sender, ToolStripMenuItem)
        Me.SelectViewSize(mnu)
        CBDevices_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub Bytes2048ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bytes2048ToolStripMenuItem.Click
        Dim objectx As Object
        objectx = sender.GetType
        Dim mnu As ToolStripMenuItem
        mnu = CType(sender, ToolStripMenuItem)
        Me.SelectViewSize(mnu)
        CBDevices_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub Bytes4096ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bytes4096ToolStripMenuItem.Click
        Dim objectx As Object
        objectx = sender.GetType
        Dim mnu As ToolStripMenuItem
        mnu = CType(sender, ToolStripMenuItem)
        Me.SelectViewSize(mnu)
        CBDevices_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub Bytes8192ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bytes8192ToolStripMenuItem.Click
        Dim objectx As Object
        objectx = sender.GetType
        Dim mnu As ToolStripMenuItem
        mnu = CType(sender, ToolStripMenuItem)
        Me.SelectViewSize(mnu)
        CBDevices_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub ValueToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        FindValue(ViewInfo, 0)
    End Sub

    Private Sub StringToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StringToolStripMenuItem.Click
        FindString()
    End Sub

    Private Sub StringToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        FindString()
    End Sub
    ''' <summary>
    ''' Both file pickers share OpenFileDialog1, so each click resets its options and clears
    ''' FileName. Cancel leaves the combo text unchanged.
    ''' </summary>
    Private Sub CBFile1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBFile1.Click
        Me.OpenFileDialog1.CheckFileExists = True
        Me.OpenFileDialog1.CheckPathExists = True
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.Filter = "All files (*.*)|*.*"
        If Me.OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        Me.CBFile1.Text = Me.OpenFileDialog1.FileName
    End Sub
    Private Sub CBFile2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBFile2.Click
        Me.OpenFileDialog1.CheckFileExists = True
        Me.OpenFileDialog1.CheckPathExists = True
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.Filter = "All files (*.*)|*.*"
        If Me.OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        Me.CBFile2.Text = Me.OpenFileDialog1.FileName
    End Sub


    ''' <summary>
    ''' Returns without a message if either path does not exist. FileCompare's status 0 is reported
    ''' as a match, and any other value is shown as a failure code.
    ''' </summary>
    Private Sub UBStartCompare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBStartCompare.Click
        Dim status As Integer
        If System.IO.File.Exists(Me.CBFile1.Text) = False Then

            Exit Sub
        End If
        If System.IO.File.Exists(Me.CBFile2.Text) = False Then

            Exit Sub
        End If

        status = FileCompare(Me.CBFile1.Text, Me.CBFile2.Text)
        Select Case status
            Case 0
                MsgBox("Files Compareed OK")
            Case Else
                MsgBox("Comparing File Failed with Status -> " & status)
        End Select
    End Sub
End Class
