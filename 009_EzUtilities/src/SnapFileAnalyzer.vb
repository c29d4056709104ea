Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.Enums
Imports System.ComponentModel
Imports UltraGrid = Infragistics.Win.UltraWinGrid
''' <summary>
''' Lets the user pick a snapshot (.snp) file and a base VHD, reads the snapshot's header/footer and
''' block allocation table through the native EzImage library, and lists every allocated table entry
''' in a grid. An optional .ezlog file beside the snapshot is parsed into Snapcatalog, and its write
''' records feed the modified-block counts, the offset list and the hex dumps. A right-click menu on
''' a grid row can merge one block or the checked blocks into the VHD, show bitmap data, list write
''' offsets or unmount the VHD, and a menu item merges all blocks at once. CBSnapFile_Click must run
''' first, because it fills the grid and the catalog that the other handlers read. A successful
''' single-block merge mounts the VHD and stores its path in the row's Description, and
''' DisMount_Click later reads that path back.
''' </summary>
Public Class SnapFileAnalyzer
    ''' <summary>
    ''' Shared write-record catalog. It is replaced by an empty Catalog when there is no .ezlog or
    ''' loading fails, which leaves WriteAttempt as Nothing, and readers check for that.
    ''' </summary>
    Public Snapcatalog As New Catalog
    ''' <summary>
    ''' Receives the header/footer read of the snapshot. The offset returned by
    ''' GetVhdDynamicDiskOffset indexes into it, and the 0-to-1024 bounds give 1025 bytes.
    ''' </summary>
    Public DynamicBuffer(0 To 1024) As Byte
    Public DynamicFooter(0 To 512) As Byte
    Dim EzLogFile As String
    ''' <summary>
    ''' Returns a byte offset into the buffer filled by GetVhdFileSpecificData. CBSnapFile_Click
    ''' reads the table entry count from the four bytes that start there.
    ''' </summary>
    Declare Function GetVhdDynamicDiskOffset Lib "EzImage" Alias "GetVhdDynamicDiskOffset" (ByVal DataType As VHD_DynamicBuffer) As Integer
#Region "Attributes"

#End Region
#Region "Void Functions"
    ''' <summary>
    ''' Writes into caller memory starting at the array element passed ByRef, so the caller's array
    ''' must be large enough for what is requested. Every caller treats a return of 0 as success.
    ''' </summary>
    Declare Function GetVhdFileSpecificData Lib "EzImage" Alias "GetVhdFileSpecificData" (ByVal DataType As VhdDataType, ByVal LBA As Long, ByVal Blocks As Integer, ByRef pMemoryLocation As Byte, ByVal FileName As String) As Integer

    ''' <summary>
    ''' Index is the zero-based table entry number, taken from the grid's Index column.
    ''' </summary>
    Declare Function Merge_Vhd_Snap_One_BlockOfData Lib "EzImage" Alias "Merge_Vhd_Snap_One_BlockOfData" (ByVal VhdFile As String, ByVal SnapFile As String, ByVal Index As UInteger) As Integer
    Declare Function Merge_Vhd_Snap_All_BlockOfData Lib "EzImage" Alias "Merge_Vhd_Snap_All_BlockOfData" (ByVal VhdFile As String, ByVal SnapFile As String) As Integer
    ''' <summary>
    ''' Supplies the first number shown in the Modified Blocks column, as "native(ezlog)".
    ''' </summary>
    Declare Function GetTotalModifiedBlocks Lib "EzImage" Alias "GetTotalModifiedBlocks" (ByVal VhdFile As String, ByVal SnapFile As String, ByVal Index As UInteger) As Integer

#End Region
    Private Sub SnapFileAnalyzer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub CBSnapFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBSnapFile.Click
        ' Clearing FileName first makes a cancelled dialog detectable: the name stays empty and
        ' the combo keeps its previous text.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Snap files (*.snp)|*.snp"
        OpenFileDialog1.ShowDialog()

        If OpenFileDialog1.FileName <> "" Then CBSnapFile.Text = OpenFileDialog1.FileName
        ' Sibling files are found by text replacement, e.g. "D:\img\disk.snp" becomes
        ' "D:\img\disk.vhd". Replace changes every ".snp" in the path, and the VHD box is left
        ' unchanged when no such file exists.
        If IO.File.Exists(CBSnapFile.Text.Replace(".snp", ".vhd")) Then CBVhdFile.Text = CBSnapFile.Text.Replace(".snp", ".vhd")
        ' A failed .ezlog load resets the catalog, so every ezlog count shows 0 instead of stale
        ' data.
        If IO.File.Exists(CBSnapFile.Text.Replace(".snp", ".ezlog")) Then
            EzLogFile = CBSnapFile.Text.Replace(".snp", ".ezlog")
            Try
                LoadEzCatalog(EzLogFile)
            Catch ex As Exception
                Snapcatalog = New Catalog
                MsgBox("Error - " & ex.Message)
            End Try
        Else
            Snapcatalog = New Catalog
        End If
        ' Rows are cleared before repopulating so that opening another snapshot does not append to
        ' the old list.
        UDSSnapData.Rows.Clear()

        Dim DataType As VhdDataType = VhdDataType.HeaderFooter
        Dim LBA As Long = 0
        Dim Blocks As Integer = 0
        ' Any nonzero result here or in the table read below leaves the grid empty without a
        ' message.
        Select Case GetVhdFileSpecificData(DataType, LBA, Blocks, DynamicBuffer(0), CBSnapFile.Text)
            Case 0
                Dim OffSetWithinFooter As Integer = GetVhdDynamicDiskOffset(VHD_DynamicBuffer.Footer)

                ' The four count bytes go to ConvertToLong in reverse order, while table entries
                ' below are passed in forward order.
                Dim TotalBats As UInteger = ConvertToLong(DynamicBuffer(OffSetWithinFooter + &H3), DynamicBuffer(OffSetWithinFooter + &H2), DynamicBuffer(OffSetWithinFooter + &H1), DynamicBuffer(OffSetWithinFooter + &H0))

                TBTotalBats.Text = Hex(TotalBats)
                ' Each table entry takes 4 bytes, so a count whose table exceeds the file length
                ' stops here after only the hex count is shown. For example, a count of &H100
                ' needs 1024 bytes. CULng keeps the multiplication from overflowing UInteger.
                If CULng(TotalBats) * 4UL > CULng(New IO.FileInfo(CBSnapFile.Text).Length) Then Exit Sub
                ' Holds TotalBats*4 bytes plus 512 spare bytes, with an inclusive upper bound. A
                ' count of 256 gives indices 0 to 1536.
                Dim BatBuffer(0 To ((TotalBats) * 4) + 512) As Byte


                Select Case GetVhdFileSpecificData(VhdDataType.Bat, 0, 0, BatBuffer(0), CBSnapFile.Text)
                    Case 0
                        ' Reused as a byte cursor into BatBuffer that advances 4 bytes per entry.
                        OffSetWithinFooter = 0
                        Dim Index As String
                        Dim ds As UInteger
                        ' The loop counter is 1-based, but Index and BAT store BatNumber - 1
                        ' because the native merge calls take zero-based entry numbers. A count of
                        ' 0 adds no rows.
                        For BatNumber As UInteger = 1 To TotalBats
                            ds = ConvertToLong(BatBuffer(OffSetWithinFooter), BatBuffer(OffSetWithinFooter + 1), BatBuffer(OffSetWithinFooter + 2), BatBuffer(OffSetWithinFooter + 3))


                            OffSetWithinFooter = OffSetWithinFooter + 4
                            Index = Convert.ToString(Hex(ds))


                            ' Hex gives uppercase text without leading zeros, so only an all-ones
                            ' entry matches. The VHD format uses that value for an unallocated
                            ' block, and such entries get no row.
                            If Convert.ToString(Hex(ds)) = "FFFFFFFF" Then
                                Continue For
                            End If
                            Dim new_row As Infragistics.Win.UltraWinDataSource.UltraDataRow
                            new_row = Nothing
                            new_row = UDSSnapData.Rows.Add

                            new_row("Select") = False
                            new_row("Description") = ""
                            ' "#" is the row count after adding, i.e. the 1-based position among
                            ' allocated entries. If entries 0 and 2 are allocated and 1 is not,
                            ' the rows are #1/BAT 0 and #2/BAT 2.
                            new_row("#") = UDSSnapData.Rows.Count
                            new_row("Index") = BatNumber - 1

                            new_row("BAT") = BatNumber - 1
                            new_row("Entry Value") = Hex(ds)
                            ' Hidden raw entry value. The offset and bitmap handlers compare it to
                            ' FilePosition and multiply it by 512 to address the snapshot.
                            new_row("Entry Data") = ds
                            ' Uses whatever CBVhdFile holds, which may be empty or left from an
                            ' earlier pick if no sibling VHD was found.
                            Dim MofifiedBlocks As Integer = GetTotalModifiedBlocks(CBVhdFile.Text, CBSnapFile.Text, BatNumber - 1)
                            Dim EzModified As Integer = GetEzLogModifiedCounter(ds)
                            ' For example, 12 native blocks and 3 distinct ezlog bitmap positions
                            ' show as "12(3)".
                            new_row("Modified Blocks") = String.Format("{0}({1})", MofifiedBlocks, EzModified)

                        Next
                    Case Else
                End Select
            Case Else
        End Select
    End Sub

    Private Sub CBVhdFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBVhdFile.Click
        ' Same cancel detection as the snapshot picker: an empty FileName keeps the current text.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "VHD files (*.vhd)|*.vhd"
        OpenFileDialog1.ShowDialog()

        If OpenFileDialog1.FileName <> "" Then CBVhdFile.Text = OpenFileDialog1.FileName

    End Sub

    Private Sub ugrSnapData_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugrSnapData.InitializeLayout

        ' A fresh strip with a placeholder item is attached. ugrSnapData_Openning replaces its
        ' items with row-specific ones each time it opens.
        ugrSnapData.ContextMenuStrip = New ContextMenuStrip
        ugrSnapData.ContextMenuStrip.Items.Clear()
        ugrSnapData.ContextMenuStrip.Items.Add("Dammy")
        AddHandler ugrSnapData.ContextMenuStrip.Opening, AddressOf ugrSnapData_Openning

        e.Layout.Bands(0).Columns("Select").Width = 80
        e.Layout.Bands(0).Columns("#").Width = 80
        e.Layout.Bands(0).Columns("#").MaxWidth = 80

        e.Layout.Bands(0).Columns("Index").Width = 80

        e.Layout.Bands(0).Columns("BAT").Width = 80
        e.Layout.Bands(0).Columns("Entry Value").Width = 80

        ' Sorting is disabled on these columns; Index and Description keep the default sort
        ' behaviour.
        e.Layout.Bands(0).Columns("#").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        e.Layout.Bands(0).Columns("Select").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled

        e.Layout.Bands(0).Columns("BAT").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        e.Layout.Bands(0).Columns("Entry Value").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        e.Layout.Bands(0).Columns("Entry Data").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        e.Layout.Bands(0).Columns("Modified Blocks").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled

        ' Hidden from view but still read through row.Cells by the offset and bitmap handlers.
        e.Layout.Bands(0).Columns("Entry Data").Hidden = True
        e.Layout.Bands(0).Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        e.Layout.Bands(0).Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
    End Sub
    Private Sub ugrSnapData_Openning(ByVal sender As Object, ByVal e As CancelEventArgs)
        Dim typGrid As Type = sender.GetType()

        ' The menu is tied to the grid rather than a cell, so the clicked cell is found by
        ' hit-testing the current mouse position in grid coordinates.
        Dim loc As Point = ugrSnapData.PointToClient(System.Windows.Forms.Control.MousePosition)

        ' Start at gr.DisplayLayout.UIElement and get
        ' the element that was clicked
        Dim uie As Infragistics.Win.UltraWinGrid.UltraGridUIElement = ugrSnapData.DisplayLayout.UIElement
        Dim elem As Infragistics.Win.UIElement = uie.ElementFromPoint(New System.Drawing.Point(loc.X, loc.Y))

        Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell

        ' If the hit element is not a cell, the cast throws and the menu is cancelled. cell stays
        ' Nothing, so the next Try also fails and exits.
        Try
            cell = CType(elem.SelectableItem, Infragistics.Win.UltraWinGrid.UltraGridCell)

        Catch ex As Exception
            e.Cancel = True
        End Try
        Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow
        Try
            row = cell.Row
        Catch ex As Exception
            e.Cancel = True
            Exit Sub
        End Try
        If row Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If



        ' Items are rebuilt on every opening and each is tagged with the clicked row, which is how
        ' the click handlers know their target.
        ugrSnapData.ContextMenuStrip.Items.Clear()

        ugrSnapData.ContextMenuStrip.Items.Add("Merge Current Block", Nothing, AddressOf MergeData_Click).Tag = row

        ugrSnapData.ContextMenuStrip.Items.Add("Merge Selected Block(s)", Nothing, AddressOf MergeSelectedData_Click).Tag = row
        ugrSnapData.ContextMenuStrip.Items.Add("Show Bit Map Data", Nothing, AddressOf ShowBitMapData_Click).Tag = row
        ugrSnapData.ContextMenuStrip.Items.Add("Show Blocks Offset", Nothing, AddressOf ShowBlockOffset_Click).Tag = row
        ' Un Mount is offered only when Description holds a path, which MergeData_Click writes
        ' after a successful merge.
        If row.Cells("Description").Value <> "" Then ugrSnapData.ContextMenuStrip.Items.Add("Un Mount", Nothing, AddressOf DisMount_Click).Tag = row

    End Sub
    Public Sub MergeData_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        Dim row As UltraGrid.UltraGridRow = CType(MenuItem.Tag, UltraGrid.UltraGridRow)
        ' Index is read back as text and converted, giving the zero-based entry number stored when
        ' the grid was filled.
        Dim Index As String = CStr(row.Cells("Index").Value)

        Dim BatNumber As UInteger = Convert.ToUInt32(Index)
        Dim ReturnResult As Integer

        ' The file check happens after the row is read, so no native call is made without both
        ' paths.
        If CBVhdFile.Text = "" OrElse CBSnapFile.Text = "" Then MsgBox("Missing One of the files") : Exit Sub


        ReturnResult = Merge_Vhd_Snap_One_BlockOfData(CBVhdFile.Text, CBSnapFile.Text, BatNumber)
        Select Case ReturnResult
            Case Is = 0
                ' Marking the row as selected makes it part of any later "Merge Selected Block(s)"
                ' run.
                row.Cells("Select").Value = True
                MountIt(CBVhdFile.Text)
                ' Description is set after MountIt returns, whether or not the mount took effect.
                ' DisMount_Click later uses this path to find the mounted image.
                row.Cells("Description").Value = CBVhdFile.Text
            Case Else
                MsgBox("Error - " & ReturnResult)
        End Select
    End Sub
    Public Sub MergeSelectedData_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim row As UltraGrid.UltraGridRow = CType(MenuItem.Tag, UltraGrid.UltraGridRow)
        If CBVhdFile.Text = "" OrElse CBSnapFile.Text = "" Then MsgBox("Missing One of the files") : Exit Sub
        Dim ReturnResult As Integer
        ' Every checked row is merged, including rows already merged through "Merge Current
        ' Block". An error is reported per row and the loop goes on.
        For Each rec As UltraGrid.UltraGridRow In ugrSnapData.Rows
            If rec.Cells("Select").Value = True Then
                Dim Index As String = CStr(rec.Cells("Index").Value)
                Dim BatNumber As UInteger = Convert.ToUInt32(Index)
                ReturnResult = Merge_Vhd_Snap_One_BlockOfData(CBVhdFile.Text, CBSnapFile.Text, BatNumber)

                Select Case ReturnResult
                    Case Is = 0
                    Case Else
                        MsgBox("Error - " & ReturnResult)
                End Select
            End If

        Next
    End Sub
    Private Sub DisMount_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        Dim row As UltraGrid.UltraGridRow = CType(MenuItem.Tag, UltraGrid.UltraGridRow)
        Dim VhdFile As String = row.Cells("Description").Value
        DisMountIt(VhdFile)
        ' DisMountIt removes the image only on a successful detach. A path still present here
        ' means the detach failed, and Description is kept so Un Mount stays available.
        For Each item As SOLROTIA.DataType.VhdFiles.ImageFile In SOLROTIA.DataType.GlobalFunctions.mountedImages
            If item.FullPath = VhdFile Then MsgBox("Error - Un Mount failed") : Exit Sub
        Next
        row.Cells("Description").Value = ""
    End Sub
    ''' <summary>
    ''' Mounts the VHD through VhdWizard while an advisory window is shown. DoEvents lets the window
    ''' paint before the blocking mount call, and an empty file name returns before the window
    ''' appears.
    ''' </summary>
    Private Sub MountIt(ByVal VhdFile As String)
        Dim MountRequest As New SOLROTIA.DataType.VhdFiles.MountRequest
        MountRequest.FileName = VhdFile
        MountRequest.Type = "Image"
        MountRequest.MountPoint = ""
        MountRequest.Display = "Yes"
        If MountRequest.FileName = "" Then Exit Sub
        Dim Ad As New Advisory
        Ad.LBAdvisory.Text = String.Format("Mounting in Progress....Please wait")
        Ad.Show()
        Application.DoEvents()
        Dim VhdFunctions As New VhdWizard
        VhdFunctions.VirtualVhdFunctions("Mount", MountRequest)
        Ad.Close()
    End Sub
    ''' <summary>
    ''' Shows an advisory, then detaches the first mounted image whose FullPath matches. On a zero
    ''' result it closes the handle and removes the entry; otherwise it keeps searching for another
    ''' entry with the same path.
    ''' </summary>
    Public Sub DisMountIt(ByVal VhFile As String)


        Dim VhdFunctions As New VhdWizard
        Dim DisMAd As New Advisory
        DisMAd.LBAdvisory.Text = String.Format("Un-Mounting in progress....Please wait")
        DisMAd.Show()
        Application.DoEvents()


        For Each item As SOLROTIA.DataType.VhdFiles.ImageFile In SOLROTIA.DataType.GlobalFunctions.mountedImages
            If item.FullPath = VhFile Then

                Dim returned As Integer = VirtualDisk.DetachVirtualDisk(item.VhdHandle, VirtualDisk.DETACH_VIRTUAL_DISK_FLAG.DETACH_VIRTUAL_DISK_FLAG_NONE, 0)
                If returned = 0 Then
                    VirtualDisk.CloseHandle(item.VhdHandle)
                    SOLROTIA.DataType.GlobalFunctions.mountedImages.Remove(item)
                    ' The loop ends right after removal so the enumeration does not continue over
                    ' the changed collection.
                    Exit For
                End If

            End If
        Next

        DisMAd.Close()
    End Sub


    Private Sub MergeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeToolStripMenuItem.Click
        If CBVhdFile.Text = "" OrElse CBSnapFile.Text = "" Then MsgBox("Missing One of the files") : Exit Sub
        Dim ReturnResult As Integer
        ' Merges every block in one native call. Grid rows are not marked and nothing is mounted
        ' afterward.
        ReturnResult = Merge_Vhd_Snap_All_BlockOfData(CBVhdFile.Text, CBSnapFile.Text)
        Select Case ReturnResult
            Case Is = 0
                MsgBox("Complete Succesfully")
            Case Else
                MsgBox("Error - " & ReturnResult)
        End Select
    End Sub
    ''' <summary>
    ''' One .ezlog record, filled by LoadEzCatalog in a 68-byte layout: four bytes, with ValidRecord
    ''' before Threshold, then an 8-byte LBA, nine 4-byte fields, two 8-byte fields and a 4-byte
    ''' DataBuffer.
    ''' </summary>
    Structure WriteAttempt
        Dim Type As Byte
        Dim CrossingBAT As Byte
        Dim Threshold As Byte
        Dim ValidRecord As Byte
        Dim LBA As ULong
        Dim Blocks As UInteger
        Dim BATPointer As UInteger
        Dim FilePosition As UInteger
        Dim BitmapBlockPosition As UInteger
        Dim NewBlocks As UInteger
        Dim SkippedBlocks As UInteger
        Dim Status As UInteger
        Dim CurrentBAT As UInteger
        Dim DifferedBAT As UInteger
        Dim ThresholdLBA As ULong
        Dim SnapFileOffset As ULong
        Dim DataBuffer As UInteger
    End Structure

    ''' <summary>
    ''' The .ezlog header. Several fields are declared ULong but read as 4-byte values, so the
    ''' on-disk widths come from LoadEzCatalog, not from these declarations.
    ''' </summary>
    Structure Header
        Dim Signature() As Byte
        Dim Date_() As Byte
        Dim Time_() As Byte
        Dim TotalRecords As ULong
        Dim CurrentRecords As ULong
        Dim Index As ULong
        Dim TotalBATs As ULong
        Dim FileAllocationSize As ULong
        Dim SnapDataOffset As ULong
        Dim StoppedLogging As Byte
        Dim Reserved1 As Byte
        Dim TotalNewBlocks As ULong
        Dim TotalWrites As ULong
        Dim Reserved() As Byte
        Dim EndSignatute As UInteger
    End Structure

    Public Structure Catalog
        Dim Header As Header
        Dim WriteAttempt As List(Of WriteAttempt)
    End Structure

    ''' <summary>
    ''' Lists every write record whose FilePosition equals the row's raw entry value. It shows
    ''' BitmapBlockPosition in hex, that position divided by 8 as the bitmap byte, and the record's
    ''' Blocks and Status. For example, position &amp;H1A gives BitMap 3.
    ''' </summary>
    Private Sub ShowBlockOffset_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim row As UltraGrid.UltraGridRow = CType(MenuItem.Tag, UltraGrid.UltraGridRow)
        Dim DynamicBuffer(0 To 1024) As Byte
        Dim Entry As UInteger = CType(row.Cells("Entry Data").Value, UInteger)
        LBBlocksOffsets.Items.Clear()
        If Snapcatalog.WriteAttempt Is Nothing Then Exit Sub
        For s As Integer = 1 To Snapcatalog.WriteAttempt.Count
            If Snapcatalog.WriteAttempt(s - 1).FilePosition = Entry Then
                Dim BitMapPositionOffset As UInteger
                BitMapPositionOffset = Snapcatalog.WriteAttempt(s - 1).BitmapBlockPosition
                Dim VhdBlocks As UInteger
                VhdBlocks = Snapcatalog.WriteAttempt(s - 1).Blocks
                Dim BitMapStatus As UInteger
                BitMapStatus = Snapcatalog.WriteAttempt(s - 1).Status
                LBBlocksOffsets.Items.Add(String.Format("Offset: {0}  BitMap: {1}  Blocks:{2}  Status:{3}", Hex(BitMapPositionOffset), Hex(BitMapPositionOffset \ 8), VhdBlocks, BitMapStatus))
            End If
        Next
        ' The row is kept on the list box so that LBBlocksOffsets_SelectedValueChanged can redo
        ' this match and pick the record by list position.
        LBBlocksOffsets.Tag = row
    End Sub
    Private Sub ShowBitMapData_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim row As UltraGrid.UltraGridRow = CType(MenuItem.Tag, UltraGrid.UltraGridRow)
        Dim DynamicBuffer(0 To 1024) As Byte
        Dim BlocksVhd As UInteger
        Dim Entry As UInteger = CType(row.Cells("Entry Data").Value, UInteger)
        BlocksVhd = Entry

        ' The entry value is used as a 512-byte sector number, so entry &H100 reads at byte 131072
        ' in the snapshot.
        Dim Offset As ULong = BlocksVhd * 512
        Dim ReturResult As Integer
        ReturResult = GetVhdFileSpecificData(VhdDataType.Bitmap, Offset, 1, DynamicBuffer(0), CBSnapFile.Text)
        Dim Count As Integer = 0
        Select Case ReturResult
            Case Is = 0
                TBSnapData.Text = ""
                For l As Integer = 0 To 31 - 0
                    TBSnapData.Text = TBSnapData.Text & Get3LeadingNumbers(Hex(l * 16)) & "  "
                    For s As Integer = 0 To 15 - 0
                        TBSnapData.Text = TBSnapData.Text & GetLeadingZero(Hex(DynamicBuffer(Count))) & " "
                        Count = Count + 1
                    Next
                    TBSnapData.Text = String.Format("{0}{1}", TBSnapData.Text, vbNewLine)
                Next
            Case Else
                MsgBox("Error - " & ReturResult)
        End Select

    End Sub
    ''' <summary>
    ''' Pads a single hex digit to two, e.g. "A" becomes "0A". Longer text is returned unchanged.
    ''' </summary>
    Private Function GetLeadingZero(ByVal Number As String) As String
        If Number.Length = 1 Then
            Return "0" & Number
        Else
            Return Number
        End If

    End Function
    ''' <summary>
    ''' Pads to three hex digits. Longer text is returned unchanged, so offsets from 4096 on print
    ''' as "1000" and widen the column.
    ''' </summary>
    Private Function Get3LeadingNumbers(ByVal Number As String) As String
        Select Case Number.Length
            Case Is = 1
                Return "00" & Number
            Case Is = 2
                Return "0" & Number
            Case Else
                Return Number
        End Select

    End Function
    ''' <summary>
    ''' Counts the distinct BitmapBlockPosition values among records whose FilePosition equals the
    ''' entry. Collection keys are strings, so the numeric position is converted to text as the key.
    ''' Positions 5, 5 and 9 give 2, and a missing catalog gives 0.
    ''' </summary>
    Private Function GetEzLogModifiedCounter(ByVal Entry As UInteger) As Integer
        Dim TotalBlocks As Integer = 0
        If Snapcatalog.WriteAttempt Is Nothing Then Return TotalBlocks
        Dim col As New Collection
        For s As Integer = 1 To Snapcatalog.WriteAttempt.Count
            If Snapcatalog.WriteAttempt(s - 1).FilePosition = Entry Then
                If col.Contains(Snapcatalog.WriteAttempt(s - 1).BitmapBlockPosition) = False Then
                    col.Add(Snapcatalog.WriteAttempt(s - 1).BitmapBlockPosition, Snapcatalog.WriteAttempt(s - 1).BitmapBlockPosition)
                    TotalBlocks = TotalBlocks + 1
                End If
            End If
        Next
        Return TotalBlocks
    End Function
    ''' <summary>
    ''' Reads a 512-byte header and then TotalRecords records of 68 bytes each. Finally closes the
    ''' reader even when a short file throws, and CBSnapFile_Click catches the exception and resets
    ''' the catalog.
    ''' </summary>
    Private Sub LoadEzCatalog(ByVal EzLog As String)

        Dim EzSnap As IO.BinaryReader = New IO.BinaryReader(System.IO.File.OpenRead(EzLog))
        Try
        Dim TotalBytes As Integer = 0
        Snapcatalog.WriteAttempt = New List(Of WriteAttempt)
        Snapcatalog.Header.Reserved = New Byte(0 To 453 - 1) {}
        Snapcatalog.Header.Signature = New Byte(0 To 9 - 1) {}
        Snapcatalog.Header.Date_ = New Byte(0 To 9 - 1) {}
        Snapcatalog.Header.Time_ = New Byte(0 To 9 - 1) {}

        ' ReadBytes(Length - 1) reads 8 bytes and replaces the preallocated 9-byte array. Near the
        ' end of the file it returns fewer bytes.
        Snapcatalog.Header.Signature = EzSnap.ReadBytes(Snapcatalog.Header.Signature.Length - 1)
        TotalBytes = TotalBytes + Snapcatalog.Header.Signature.Length
        Snapcatalog.Header.Date_ = EzSnap.ReadBytes(Snapcatalog.Header.Date_.Length - 1)
        TotalBytes = TotalBytes + Snapcatalog.Header.Date_.Length
        Snapcatalog.Header.Time_ = EzSnap.ReadBytes(Snapcatalog.Header.Time_.Length - 1)
        TotalBytes = TotalBytes + Snapcatalog.Header.Time_.Length
        Snapcatalog.Header.TotalRecords = EzSnap.ReadUInt32
        TotalBytes = TotalBytes + 4
        Snapcatalog.Header.CurrentRecords = EzSnap.ReadUInt32
        TotalBytes = TotalBytes + 4
        Snapcatalog.Header.Index = EzSnap.ReadUInt32
        TotalBytes = TotalBytes + 4
        Snapcatalog.Header.TotalBATs = EzSnap.ReadUInt32
        TotalBytes = TotalBytes + 4
        Snapcatalog.Header.FileAllocationSize = EzSnap.ReadUInt32
        TotalBytes = TotalBytes + 4
        Snapcatalog.Header.SnapDataOffset = EzSnap.ReadUInt32
        TotalBytes = TotalBytes + 4
        Snapcatalog.Header.StoppedLogging = EzSnap.ReadByte
        TotalBytes = TotalBytes + 1
        Snapcatalog.Header.Reserved1 = EzSnap.ReadByte
        TotalBytes = TotalBytes + 1
        Snapcatalog.Header.TotalNewBlocks = EzSnap.ReadUInt32
        TotalBytes = TotalBytes + 4
        Snapcatalog.Header.TotalWrites = EzSnap.ReadUInt32
        TotalBytes = TotalBytes + 4
        Snapcatalog.Header.Reserved = EzSnap.ReadBytes(Snapcatalog.Header.Reserved.Length - 1)
        TotalBytes = TotalBytes + Snapcatalog.Header.Reserved.Length
        ' Completes the 512-byte header: 24 text bytes, 24 bytes of six counters, 2 single bytes,
        ' 8 bytes of two counters, 452 reserved bytes and this 2-byte value.
        Snapcatalog.Header.EndSignatute = EzSnap.ReadUInt16
        TotalBytes = TotalBytes + 2
        Dim Attempt As WriteAttempt

        ' The reads must follow the on-disk record order exactly. Convert.ToInt32 throws on a
        ' count above Int32.MaxValue, and that error reaches the caller's handler.
        For s As Integer = 1 To Convert.ToInt32(Snapcatalog.Header.TotalRecords)
            ' Resetting to Nothing zeroes every field before the next record is read.
            Attempt = Nothing
            Attempt.Type = EzSnap.ReadByte
            Attempt.CrossingBAT = EzSnap.ReadByte
            Attempt.ValidRecord = EzSnap.ReadByte
            Attempt.Threshold = EzSnap.ReadByte
            Attempt.LBA = EzSnap.ReadUInt64
            Attempt.Blocks = EzSnap.ReadUInt32
            Attempt.BATPointer = EzSnap.ReadUInt32
            Attempt.FilePosition = EzSnap.ReadUInt32
            Attempt.BitmapBlockPosition = EzSnap.ReadUInt32
            Attempt.NewBlocks = EzSnap.ReadUInt32
            Attempt.SkippedBlocks = EzSnap.ReadUInt32
            Attempt.Status = EzSnap.ReadUInt32
            Attempt.CurrentBAT = EzSnap.ReadUInt32
            Attempt.DifferedBAT = EzSnap.ReadUInt32
            Attempt.ThresholdLBA = EzSnap.ReadUInt64
            Attempt.SnapFileOffset = EzSnap.ReadUInt64
            Attempt.DataBuffer = EzSnap.ReadUInt32
            Snapcatalog.WriteAttempt.Add(Attempt)
        Next

        Finally
            EzSnap.Close()
        End Try
    End Sub

    Private Sub LBBlocksOffsets_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBBlocksOffsets.SelectedValueChanged
        Dim row As UltraGrid.UltraGridRow = CType(LBBlocksOffsets.Tag, UltraGrid.UltraGridRow)
        Dim Entry As UInteger = CType(row.Cells("Entry Data").Value, UInteger)
        Dim Offset As UInteger = 0
        Dim Blocks As UInteger
        Dim MatchCount As Integer = 0
        ' Finds the record at the list's SelectedIndex by counting matches in the same order
        ' ShowBlockOffset_Click listed them. With no match, Offset and Blocks stay 0 and nothing
        ' is dumped.
        For s As Integer = 1 To Snapcatalog.WriteAttempt.Count
            If Snapcatalog.WriteAttempt(s - 1).FilePosition = Entry Then
                If MatchCount = LBBlocksOffsets.SelectedIndex Then
                    Offset = Snapcatalog.WriteAttempt(s - 1).BitmapBlockPosition
                    Blocks = Snapcatalog.WriteAttempt(s - 1).Blocks
                    Exit For
                End If
                MatchCount = MatchCount + 1
            End If
        Next
        ' Holds Blocks+1 sectors plus one extra byte, leaving a spare sector beyond the Blocks*512
        ' bytes requested.
        Dim DynamicBuffer(0 To ((Blocks + 1) * 512) - 1 + 1) As Byte

        ' Adds 512 to skip the one-sector bitmap that ShowBitMapData_Click reads at Entry*512, so
        ' Offset counts data sectors. For example, Entry 256 and Offset 4 give 260*512+512 =
        ' 133632.
        Dim Offset1 As ULong = ((Entry + Offset) * 512) + 512
        Dim ReturResult As Integer
        ReturResult = GetVhdFileSpecificData(VhdDataType.Bitmap, Offset1, Blocks, DynamicBuffer(0), CBSnapFile.Text)
        Dim Count As Integer = 0
        Select Case ReturResult
            Case Is = 0
                TBSnapData.Text = ""
                ' "/" is floating division, so the counter is a Double. The dump has Blocks*32
                ' lines of 16 bytes, e.g. 8 blocks give 256 lines and 4096 bytes.
                For l As Double = 0 To ((Blocks * 512) / 16) - 1
                    TBSnapData.Text = TBSnapData.Text & Get3LeadingNumbers(Hex(l * 16)) & "  "
                    For s As Integer = 0 To 15 - 0
                        TBSnapData.Text = TBSnapData.Text & GetLeadingZero(Hex(DynamicBuffer(Count))) & " "
                        Count = Count + 1
                    Next
                    TBSnapData.Text = String.Format("{0}{1}", TBSnapData.Text, vbNewLine)
                Next
            Case Else
                MsgBox("Error - " & ReturResult)
        End Select

    End Sub

End Class
