' Event handlers for a hex and disk editor form: they lay out the file compare grid, run menu
' commands, switch the view between sectors, clusters and value widths, jump to offsets and search
' hits, and pass bookmark actions on. Most handlers read or change the shared ViewInfo state and
' then reload or recolor the grids through ViewDeviceData, GoTo_a_Block and the highlight helpers.
' The value search reads DiskDataBuffer and resets cells to ugrDefualtColor, which is captured
' when the compare grid's layout is initialized. Several context menu handlers get their argument
' from the clicked item's Tag, so whoever builds those menus must store the bookmark, the cell or
' the checksum type there.
Option Strict Off

Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.DataTypes
Imports SOLROTIA.DataType.FileSystem
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class HexEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opened by the website picture, but only when an internet connection is detected.
    ''' </summary>
    Public Const BRIRELIA_WEBSITE As String = "http://www.vendor.example"

    ''' <summary>
    ''' Fires each time the compare grid builds its layout. It rebuilds the context menu, fixes
    ''' borders, locks column moving and sizing, and gives each of the sixteen byte columns the same
    ''' fixed width.
    ''' </summary>
    Private Sub ugrCompareFiles_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugrCompareFiles.InitializeLayout

        ' Disposes the previous strip before replacing it, so repeated layout passes do not leave
        ' old menus behind.
        If ugrCompareFiles.ContextMenuStrip IsNot Nothing Then ugrCompareFiles.ContextMenuStrip.Dispose()
        ugrCompareFiles.ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip
        ugrCompareFiles.ContextMenuStrip.Items.Clear()
        ' An empty ContextMenuStrip cancels its own opening, so one placeholder item keeps it able
        ' to show.
        ugrCompareFiles.ContextMenuStrip.Items.Add("Dummy")

        e.Layout.Bands(0).Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        e.Layout.Bands(0).Override.BorderStyleFilterRow = Infragistics.Win.UIElementBorderStyle.None
        e.Layout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        e.Layout.Bands(0).Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        e.Layout.Bands(0).Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None
        ugrCompareFiles.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor = Color.SkyBlue


        Try
            ' The captured foreground color is what the value search later restores on cells it
            ' un-highlights.
            ugrDefualtColor = ugrCompareFiles.DisplayLayout.Appearance.ForeColor
        Catch er As Exception
            MsgBox(er.Message)
        End Try


        Dim cwidth As Integer
        Dim c As UltraWinGrid.UltraGridColumn
        Dim enu As UltraWinGrid.ColumnEnumerator


        ' With a grid 1000 pixels wide and MaxColumns 16, (1000 - 220) / 16 = 48.75. Under Option
        ' Strict Off the Double is rounded back into the Integer, giving 49.
        cwidth = ugrCompareFiles.Width - 220
        cwidth = cwidth / Me.MaxColumns
        enu = ugrCompareFiles.DisplayLayout.Bands(0).Columns.GetEnumerator
        While enu.MoveNext
            c = enu.Current
            c.SortIndicator = UltraWinGrid.SortIndicator.Disabled
            ' The Offset column keeps OffsetSize. Every other column gets the same minimum,
            ' maximum and width, so none of them can be resized.
            If c.Key = "Offset" Then

                c.Width = OffsetSize
                c.MinWidth = OffsetSize
                c.MaxWidth = OffsetSize
            Else
                c.Width = cwidth
                c.MinWidth = cwidth
                c.MaxWidth = cwidth
                ' Hex is applied to the string key, which Option Strict Off converts to a number:
                ' key "3" becomes "03", "10" becomes "0A" and "15" becomes "0F".
                c.Header.Caption = "0" & Hex(c.Key)
                c.CellAppearance.TextHAlign = HAlign.Center

            End If
        End While
        ' Sets the display order to Offset first, then keys "0" to "15" in numeric order. Each of
        ' these keys must exist in band 0, or the indexer throws.
        ugrCompareFiles.DisplayLayout.Bands(0).Columns("Offset").Header.VisiblePosition = 0

        ugrCompareFiles.DisplayLayout.Bands(0).Columns("0").Header.VisiblePosition = 1

        ugrCompareFiles.DisplayLayout.Bands(0).Columns("1").Header.VisiblePosition = 2

        ugrCompareFiles.DisplayLayout.Bands(0).Columns("2").Header.VisiblePosition = 3

        ugrCompareFiles.DisplayLayout.Bands(0).Columns("3").Header.VisiblePosition = 4

        ugrCompareFiles.DisplayLayout.Bands(0).Columns("4").Header.VisiblePosition = 5

        ugrCompareFiles.DisplayLayout.Bands(0).Columns("5").Header.VisiblePosition = 6

        ugrCompareFiles.DisplayLayout.Bands(0).Columns("6").Header.VisiblePosition = 7


        ugrCompareFiles.DisplayLayout.Bands(0).Columns("7").Header.VisiblePosition = 8


        ugrCompareFiles.DisplayLayout.Bands(0).Columns("8").Header.VisiblePosition = 9

        ugrCompareFiles.DisplayLayout.Bands(0).Columns("9").Header.VisiblePosition = 10

        ugrCompareFiles.DisplayLayout.Bands(0).Columns("10").Header.VisiblePosition = 11

        ugrCompareFiles.DisplayLayout.Bands(0).Columns("11").Header.VisiblePosition = 12

        ugrCompareFiles.DisplayLayout.Bands(0).Columns("12").Header.VisiblePosition = 13

        ugrCompareFiles.DisplayLayout.Bands(0).Columns("13").Header.VisiblePosition = 14

        ugrCompareFiles.DisplayLayout.Bands(0).Columns("14").Header.VisiblePosition = 15

        ugrCompareFiles.DisplayLayout.Bands(0).Columns("15").Header.VisiblePosition = 16
    End Sub


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        Me.Close()
    End Sub


    Private Sub CalculatorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalculatorToolStripMenuItem.Click
        Dim pro As New Process
        Process.Start("calc.exe")
    End Sub

    Private Sub NotePadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotePadToolStripMenuItem.Click
        Dim pro As New Process
        Process.Start("notepad.exe")
    End Sub





    ''' <summary>
    ''' Builds a request header in Buffer and hands it to DupliDisk5.ReadDiskData. Bytes 0 to 7 hold
    ''' the offset, lowest byte first, and bytes 8 to 11 hold the block count, also lowest byte
    ''' first. Buffer must have at least 12 elements.
    ''' </summary>
    Private Function ReadElteRaDiskData(ByVal drive As SOLROTIA.DataType.DiskDrive, ByVal Offset As UInt32, ByRef Buffer() As Byte, ByVal DataSizeToView As Integer) As Object
        Dim ElteRa As New DupliDisk5
        Dim BlockSize As UInt32
        ' Offset &H12345 gives Buffer(0) = &H45, Buffer(1) = &H23 and Buffer(2) = &H01. With a
        ' UInt32 offset, bytes 4 to 7 come out zero.
        Buffer(0) = Offset And &HFF
        Buffer(1) = (Offset And &HFF00) >> 8
        Buffer(2) = (Offset And &HFF0000) >> 16
        Buffer(3) = (Offset And &HFF000000) >> 24
        Buffer(4) = (Offset And &HFF00000000) >> 32
        Buffer(5) = (Offset And &HFF0000000000) >> 40
        Buffer(6) = (Offset And &HFF000000000000) >> 48
        Buffer(7) = (Offset And &HFF00000000000000) >> 56
        ' The quotient is a Double that is rounded into the UInt32. DataSizeToView 4096 gives 8
        ' blocks, while 1000 gives 1.95, which rounds to 2.
        BlockSize = DataSizeToView / 512
        Buffer(8) = BlockSize And &HFF
        Buffer(9) = (BlockSize And &HFF00) >> 8
        Buffer(10) = (BlockSize And &HFF0000) >> 16
        Buffer(11) = (BlockSize And &HFF000000) >> 24
        Return ElteRa.ReadDiskData(drive, Buffer(0))



    End Function

    ''' <summary>
    ''' fun picks the action. "Go to offset" moves the view and highlights the target offset, and
    ''' "Serach Value" marks every displayed byte equal to value. Address is a byte offset unless
    ''' Block is True.
    ''' </summary>
    Private Sub GoToAddressRequest(ByVal Block As Boolean, ByVal Address As Integer, ByVal value As Integer, ByVal fun As String)
        Dim offset As ULong = Address
        Select Case fun
            Case "Go to offset"
                If Block = False Then

                ElseIf Block = True Then
                    ' In block mode Address counts 512-byte blocks, so 3 becomes 1536. The product
                    ' is calculated as ULong.
                    offset = CULng(Address) * 512
                End If
                ' The device is reread only when the target lies outside the window currently
                ' shown. With Offset 0 and DataSizeToView 512, target 1536 is outside, so Block
                ' becomes 3 and the view starts exactly at 1536, not at an aligned boundary.
                If offset < (ViewInfo.Offset) OrElse offset >= (ViewInfo.Offset + ViewInfo.DataSizeToView) Then
                    ViewInfo.Block = offset / 512
                    ViewInfo.Offset = offset
                    ' The drive to read from is whatever object is stored in the Drive menu item's
                    ' Tag.
                    Dim drive As DiskDrive = DriveToolStripMenuItem.Tag
                    ViewDeviceData(ViewInfo, drive)
                End If
                Dim OffsetText As String = ""
                Select Case ViewInfo.OffsetDisplayMode
                    Case DisplayType.Bytes
                        ' Offset 1536 becomes "0000001536" in byte mode and "0x0000000600" in hex
                        ' mode. Any other display mode leaves OffsetText empty.
                        OffsetText = Format(offset, "000000000#")
                    Case DisplayType.Hex
                        OffsetText = String.Format("0x{0}", Format(offset, "X10"))
                End Select

                ' Runs even when the view was not reloaded, so a target inside the current window
                ' is still highlighted.
                HighLightSelectedOffset(OffsetText)

            ' Works in two passes: the first resets every byte cell to the default color and
            ' normal weight, and the second bolds in blue the cells whose buffer byte equals
            ' value.
            Case "Serach Value"
                For Each row As UltraWinGrid.UltraGridRow In ugrHexEditor.Rows
                    For Each Cell As UltraWinGrid.UltraGridCell In row.Cells
                        ' Only cells whose text is exactly two characters are treated as byte
                        ' cells, which leaves the Offset column out.
                        If Cell.Text.Length = 2 Then
                            Cell.Appearance.ForeColor = ugrDefualtColor
                            Cell.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
                        End If

                    Next
                Next

                Dim rowindex As Integer = 0
                For Each row As UltraWinGrid.UltraGridRow In ugrHexEditor.Rows
                    Dim cellIndex As Integer = 0
                    For Each Cell As UltraWinGrid.UltraGridCell In row.Cells
                        If Cell.Text.Length = 2 Then

                            ' cellIndex counts only byte cells, so the third byte of row 2 maps to
                            ' buffer index 2 * 16 + 2 = 34. Sixteen bytes per row is assumed here.
                            If Me.DiskDataBuffer((rowindex * 16) + (cellIndex)) = value Then
                                Cell.Appearance.ForeColor = Color.Blue
                                Cell.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            End If
                            cellIndex += 1
                        End If
                    Next
                    rowindex += 1
                    ' The row loop stops once rowindex passes the last index of DiskDataBuffer.
                    If (rowindex > Me.DiskDataBuffer.Length - 1) Then

                        Exit For
                    End If
                Next
        End Select
    End Sub

    Private Sub FilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilesToolStripMenuItem.Click
        Dim FileOp As New FilesOpertaion
        FileOp.FileOpertion("Files Compare")
    End Sub

    ''' <summary>
    ''' Clears any earlier file name and accepts only a file that exists. On Cancel nothing is
    ''' loaded or logged.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click

        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "All files (*.*)|*.*"

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return
        LoadSelectedFile(OpenFileDialog1.FileName)
        LogAsRecentFiles(OpenFileDialog1.FileName, "", "Open File")
    End Sub
    ''' <summary>
    ''' Switches the device panel into file mode: the chosen file becomes the only entry of a
    ''' disabled device list. Clearing the list resets the selection to -1, so selecting index 0
    ''' afterwards is a real change and raises SelectedIndexChanged.
    ''' </summary>
    Private Sub LoadSelectedFile(ByVal FileName As String)
        ViewInfo.DataType = ViewDataTypes.File
        GBDrive_FileName.Text = "File Name"
        CBDevices.Enabled = False
        CBDevices.Items.Clear()
        CBDevices.Items.Add(FileName)
        GBDeviceInfo.Text = "File Info"
        LBDriveInfo.Items.Clear()
        CBDevices.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' The clicked item's Tag is an index into the recent files menu. That entry's text is split at
    ''' "@", and the first part is taken as the path, so "data.bin@x" loads "data.bin". This handler
    ''' does not log the file again.
    ''' </summary>
    Private Sub LoadRecentOpenedFile(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim parts() As String
        Dim item As ToolStripItem = sender
        parts = RecentFileToolStripMenuItem.DropDownItems.Item(item.Tag).ToString.Split("@")

        LoadSelectedFile(parts(0))

    End Sub

    ''' <summary>
    ''' The toggle button always shows the letter of the other mode, so sector view shows "C".
    ''' Changing its Text raises TextChanged, which resizes and reloads the view.
    ''' </summary>
    Private Sub SectorToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SectorToolStripMenuItem.Checked = True
        ClusterToolStripMenuItem.Checked = False
        ViewInfo.Clusters = False
        ToolStripSectorvsCluster.Text = "C"
    End Sub

    Private Sub ClusterToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SectorToolStripMenuItem.Checked = False
        ClusterToolStripMenuItem.Checked = True
        ViewInfo.Clusters = True
        ToolStripSectorvsCluster.Text = "S"
    End Sub


    ''' <summary>
    ''' The checksum type comes from the clicked item's Tag. The user picks any existing file, and
    ''' the result is shown in a message box with the type name, the path and the checksum.
    ''' </summary>
    Sub CalculateRequestedChecksum(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim crc As New CrcCalculator.CRC
        Dim item As ToolStripItem = sender

        Dim TYPE As Checksumtype = item.Tag
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "All files (*.*)|*.*"

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return

        Dim Checksum As String = CrcCalculator.CRC.Get_CRC(OpenFileDialog1.FileName, TYPE)
        MsgBox(String.Format("The Checksum ({0}) for file {1} is {2}", TYPE.ToString, OpenFileDialog1.FileName, Checksum))
    End Sub

    Private Sub picViewManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picViewManual.Click

        ShowProductManual()

    End Sub

    ''' <summary>
    ''' Starts the logs wizard for this editor's product type.
    ''' </summary>
    Private Sub PictureSendLogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureSendLogs.Click
        Dim supp As New LogsWizard.Support
        supp.Start(Enums.ProductsType.EzDiskEditor)
    End Sub

    Private Sub PictureVistWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureVistWebSite.Click
        ' Does nothing when no internet connection is detected.
        If Not GlobalFunctions.IsInternetConnectionAvailable() Then Return
        GlobalFunctions.LaunchURL(BRIRELIA_WEBSITE)
    End Sub



    Private Sub HelpTopic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpTopic.Click
        ShowHelpTapic()
    End Sub

    ''' <summary>
    ''' The four mode items behave like radio buttons: every item in the Mode menu is unchecked,
    ''' then the chosen one is checked and the matching toolbar handler is reused.
    ''' </summary>
    Private Sub ByteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ByteToolStripMenuItem.Click
        UnCheckAllDropMenues()
        ByteToolStripMenuItem.Checked = True
        Me.ToolViewBytes_Click(sender, e)
    End Sub

    Private Sub WordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordToolStripMenuItem.Click
        UnCheckAllDropMenues()
        WordToolStripMenuItem.Checked = True
        Me.ToolViewWords_Click(sender, e)
    End Sub

    Private Sub Long32BitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Long32BitToolStripMenuItem.Click
        UnCheckAllDropMenues()
        Long32BitToolStripMenuItem.Checked = True
        Me.ToolViewLongs_Click(sender, e)
    End Sub

    Private Sub ULong64BitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ULong64BitToolStripMenuItem.Click
        UnCheckAllDropMenues()
        ULong64BitToolStripMenuItem.Checked = True
        Me.ToolViewQuads_Click(sender, e)
    End Sub
    ''' <summary>
    ''' The loop casts each drop-down entry to ToolStripMenuItem, so a separator or any other item
    ''' type in this menu would throw.
    ''' </summary>
    Private Sub UnCheckAllDropMenues()
        For Each itm As ToolStripMenuItem In ModeToolStripMenuItem.DropDownItems
            itm.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' "C" means sector view is active, so a click switches to clusters and shows "S", and "S" does
    ''' the reverse. The data size menu is enabled only in sector view.
    ''' </summary>
    Private Sub ToolStripSectorvsCluster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSectorvsCluster.Click
        Select Case ToolStripSectorvsCluster.Text
            Case "C"
                SectorToolStripMenuItem.Checked = False
                ClusterToolStripMenuItem.Checked = True
                ViewInfo.Clusters = True
                ToolStripSectorvsCluster.Text = "S"
            Case "S"
                SectorToolStripMenuItem.Checked = True
                ClusterToolStripMenuItem.Checked = False
                ViewInfo.Clusters = False
                ToolStripSectorvsCluster.Text = "C"

        End Select
        DataSizeToViewStripMenuItem.Enabled = Not ViewInfo.Clusters

    End Sub

    ''' <summary>
    ''' Sets the window size for the new mode: one sector for "C", or sector size times sectors per
    ''' cluster of the current volume for "S", such as 512 * 8 = 4096. If the button is disabled,
    ''' only the tooltip changes and nothing is reloaded.
    ''' </summary>
    Private Sub ToolStripSectorvsCluster_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripSectorvsCluster.TextChanged
        Select Case ToolStripSectorvsCluster.Text
            Case "C"
                ToolStripSectorvsCluster.ToolTipText = "View Clusters"
                If ToolStripSectorvsCluster.Enabled = False Then Exit Sub
                ViewInfo.DataSizeToView = ViewInfo.drive.BytesPerSector
            Case "S"
                ToolStripSectorvsCluster.ToolTipText = "View Sectors"
                If ToolStripSectorvsCluster.Enabled = False Then Exit Sub
                ViewInfo.DataSizeToView = ViewInfo.drive.BytesPerSector * ViewInfo.drive.DeviceLayOut.SectorsPerCluster(ViewInfo.Volume_Index)

        End Select
        ViewDeviceData(ViewInfo, ViewInfo.drive)

    End Sub

    Private Sub ugrHexEditor_InitializeLogicalPrintPage(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableLogicalPrintPageEventArgs) Handles ugrHexEditor.InitializeLogicalPrintPage


    End Sub


    ''' <summary>
    ''' The bookmark handlers take their argument from the clicked item's Tag. Remove and Save act
    ''' on the whole ViewInfo instead.
    ''' </summary>
    Public Sub Add_BookMark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim item As ToolStripMenuItem = sender
        Add_BookMark(item.Tag)
    End Sub


    Public Sub Delete_BookMark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim item As ToolStripMenuItem = sender
        Delete_BookMark(item.Tag)
    End Sub


    Public Sub Clear_Background_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim item As ToolStripMenuItem = sender
        Dim cell As UltraWinGrid.UltraGridCell = item.Tag
        Clear_Cell_Background(cell)

    End Sub

    Public Sub Remove_BookMark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Remove_BookMark(Me.ViewInfo)

    End Sub

    Public Sub Save_BookMark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SaveHexEdittorBookMarks(Me.ViewInfo, HexBookMarks)
    End Sub


    Public Sub SearchFor_Previous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim item As ToolStripMenuItem = sender
        Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell = item.Tag

    End Sub


    Public Sub SearchFor_next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim item As ToolStripMenuItem = sender
        Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell = item.Tag

    End Sub

    ''' <summary>
    ''' The cell text is read as hexadecimal, so "1F" searches for 31 across the data.
    ''' </summary>
    Public Sub SearchFor_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim item As ToolStripMenuItem = sender
        Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell = item.Tag
        Dim value As Integer = Convert.ToUInt32(cell.Value, 16)
        FindValue(Me.ViewInfo, value)
    End Sub

    ''' <summary>
    ''' Jumps to the first hit of the current search. The hit offset is rounded down to a multiple
    ''' of DataSizeToView, that window is loaded, and every hit in it is highlighted. With hit 1300
    ''' and window 512, the view starts at 1024, and with DataSize 512 that is block 2.
    ''' </summary>
    Public Sub GotoFirstSearchResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim item As ToolStripMenuItem = sender
        Dim searchPointColumn As Integer = 0
        Dim Amount As Integer
        Amount = Me.ViewInfo.SerachRequest.Item(ViewInfo.PendingSearch.SearchIndex).Items.Item(0).offset
        ViewInfo.Offset = Amount \ ViewInfo.DataSizeToView
        ViewInfo.Offset = ViewInfo.Offset * ViewInfo.DataSizeToView
        ViewInfo.Block = ViewInfo.Offset \ ViewInfo.DataSize
        GoTo_a_Block(Me.ViewInfo)
        HighLightAllSearchResults(Me.ViewInfo)

        Dim point As Integer = CInt(Amount - ViewInfo.Offset)
        Dim x As Integer
        Try
            ' Point 276 with 16 columns gives row 17 and column 276 Mod 272 = 4, which becomes 5
            ' because column 0 holds the offset. The x = 0 branch avoids a Mod by zero.
            x = point \ Me.ViewInfo.MaxColumns
            If x <> 0 Then
                searchPointColumn = point Mod (x * Me.ViewInfo.MaxColumns)
            Else
                searchPointColumn = point
            End If
            searchPointColumn += 1

            ' BackColor2 marks the hit, and the scroll brings its row into view. A row or column
            ' outside the grid throws and is reported in a message box.
            ViewInfo.ugr.Rows(x).Cells(searchPointColumn).Appearance.BackColor2 = Color.Red
            ViewInfo.ugr.Rows(x).Cells(searchPointColumn).Appearance.BackColor2 = Color.Red
            ViewInfo.ugr.ActiveRowScrollRegion.ScrollPosition = x
            ViewInfo.ugr.ActiveRowScrollRegion.ScrollPosition = x

        Catch err As Exception
            MsgBox(err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Steps back from the pending hit to the one before it in the same search. It returns at once
    ''' if the pending hit is already the first. If the pending offset is not among the hits, Amount
    ''' stays 0.
    ''' </summary>
    Public Sub GotoPreviousSearchResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim item As ToolStripMenuItem = sender
        Dim searchPointColumn As Integer = 0

        Dim Amount As Integer
        If Me.ViewInfo.SerachRequest.Item(ViewInfo.PendingSearch.SearchIndex).Items.Item(0).offset = ViewInfo.PendingSearch.offset Then Exit Sub
        For i As Integer = 0 To (Me.ViewInfo.SerachRequest.Item(ViewInfo.PendingSearch.SearchIndex).Items.Count - 1)
            If Me.ViewInfo.SerachRequest.Item(ViewInfo.PendingSearch.SearchIndex).Items.Item(i).offset = ViewInfo.PendingSearch.offset Then
                Amount = ViewInfo.SerachRequest.Item(ViewInfo.PendingSearch.SearchIndex).Items.Item(i - 1).offset
                Exit For
            End If
        Next
        Dim apoint As Integer
        apoint = Amount \ ViewInfo.DataSizeToView
        ' Unlike the first-hit jump, the view is reloaded only when the previous hit lies outside
        ' the window on screen.
        If Amount < ViewInfo.Offset OrElse Amount >= ViewInfo.Offset + ViewInfo.DataSizeToView Then
            ViewInfo.Offset = Amount \ ViewInfo.DataSizeToView
            ViewInfo.Offset = ViewInfo.Offset * ViewInfo.DataSizeToView
            ViewInfo.Block = ViewInfo.Offset \ ViewInfo.DataSize
            GoTo_a_Block(Me.ViewInfo)
            HighLightAllSearchResults(Me.ViewInfo)
        End If


        Dim point As Integer = CInt(Amount - ViewInfo.Offset)
        ' Clears every earlier red mark, so only the newly selected hit stays marked.
        For Each row As UltraGridRow In ViewInfo.ugr.Rows
            For Each Cell As UltraGridCell In row.Cells
                Cell.Appearance.BackColor2 = Color.Empty
            Next
        Next

        Dim x As Integer
        Try
            x = point \ Me.ViewInfo.MaxColumns
            If x <> 0 Then
                searchPointColumn = point Mod (x * Me.ViewInfo.MaxColumns)
            Else
                searchPointColumn = point
            End If
            searchPointColumn += 1

            ViewInfo.ugr.Rows(x).Cells(searchPointColumn).Appearance.BackColor2 = Color.Red
            ViewInfo.ugr.Rows(x).Cells(searchPointColumn).Appearance.BackColor2 = Color.Red
            ViewInfo.ugr.ActiveRowScrollRegion.ScrollPosition = x
            ViewInfo.ugr.ActiveRowScrollRegion.ScrollPosition = x

        Catch err As Exception
            MsgBox(err.Message)
        End Try

    End Sub

    ''' <summary>Opens the help topic of the editor's home screen.</summary>
    Public Sub ShowHelpTapic()
        Dim help As New SOLROTIA.DataType.HelpTopic
        help.ShowHelpTapic("Home Screen", My.Resources.ResourceManager, Me)
    End Sub

End Class
