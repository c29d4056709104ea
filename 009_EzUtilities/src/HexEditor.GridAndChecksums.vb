' Drives the hex editor grid and its checksum list. InitializeLayout styles the grid, sizes the
' columns and installs a context menu. The ClickCell handler moves a blue highlight to the clicked
' byte cell. The menu's Opening handler rebuilds the menu for the cell under the mouse and stores
' a pending bookmark and search position on the shared ViewInfo, which the menu item handlers read
' afterwards. Block marking records a start and then an end location and colours the cells between
' them. The checksum handlers list one digest per algorithm.
Imports Infragistics.Win.UltraWinGrid
Imports System.ComponentModel
Imports SOLROTIA.DataType.Enums
Imports SOLROTIA.DataType.DataTypes
Imports System.Windows.Forms
Imports Crc = CrcCalculator.CRC

Partial Public Class HexEditor
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shared, so every HexEditor instance reads and writes the same view state: offset,
    ''' MaxColumns, DataType, block marks and the pending bookmark and search set by the context
    ''' menu.
    ''' </summary>
    Public Shared ViewInfo As SOLROTIA.DataType.DataTypes.VolumeInformation

    ''' <summary>
    ''' Copies the active row's and cell's own colors into the active appearances so highlighting
    ''' isn't masked. Does nothing unless both an active row and an active cell exist.
    ''' </summary>
    Private Sub ugrHexEditor_AfterSelectChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterSelectChangeEventArgs) Handles ugrHexEditor.AfterSelectChange
        If Me.ugrHexEditor.ActiveRow Is Nothing OrElse Me.ugrHexEditor.ActiveCell Is Nothing Then Exit Sub
        ' The override appearances apply to the whole layout, so they are rewritten on each
        ' selection change to match whichever row and cell became active.
        Me.ugrHexEditor.DisplayLayout.Override.ActiveRowAppearance.BackColor = Me.ugrHexEditor.ActiveRow.Appearance.BackColor
        Me.ugrHexEditor.DisplayLayout.Override.ActiveCellAppearance.BackColor = Me.ugrHexEditor.ActiveCell.Appearance.BackColor
        Me.ugrHexEditor.DisplayLayout.Override.ActiveRowAppearance.ForeColor = Me.ugrHexEditor.ActiveRow.Appearance.ForeColor
        Me.ugrHexEditor.DisplayLayout.Override.ActiveCellAppearance.ForeColor = Me.ugrHexEditor.ActiveCell.Appearance.ForeColor
    End Sub

    ''' <summary>
    ''' Turns every blue byte cell white, then paints the cell under the mouse blue. After a
    ''' successful click the clicked cell is the only blue one; cells in other colours (bookmarks,
    ''' search hits, yellow blocks) are left alone.
    ''' </summary>
    Private Sub ugrHexEditor_ClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles ugrHexEditor.ClickCell
        Dim MyC As Infragistics.Win.UltraWinGrid.UltraGridCell
        sender.GetType()
        ' The cell is found from the current mouse position rather than from e. PointToClient
        ' converts screen coordinates into the grid's client coordinates, which ElementFromPoint
        ' expects.
        Dim mouseLocation As Point = ugrHexEditor.PointToClient(MousePosition)
        Dim Myrow As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim elem As Infragistics.Win.UIElement = _
            ugrHexEditor.DisplayLayout.UIElement.ElementFromPoint(New Point(mouseLocation.X, mouseLocation.Y))
        Dim Row As UltraGridRow
        Dim Cell As UltraGridCell
        ' Reset pass over every cell of every row, done before the new highlight is applied.
        For Each Row In ugrHexEditor.Rows
            For Each Cell In Row.Cells
                If Cell.Appearance.BackColor = Color.Blue Then
                    Cell.Appearance.BackColor = Color.White
                End If
            Next
        Next

        Try
            ' CType throws when the element under the mouse isn't a cell, for example a header,
            ' and the handler then leaves without painting any highlight.
            MyC = CType(elem.SelectableItem, UltraGridCell)
        Catch ex As Exception
            Exit Sub
        End Try
        MyC.Appearance.BackColor = System.Drawing.Color.Blue
        Try
            Myrow = MyC.Row
        Catch ex As Exception
            Exit Sub
        End Try

        Dim column As String
        Dim Index As Integer
        ' Offset and AsciiData take no further action. Byte columns have numeric keys, so CInt
        ' turns the key into the byte index within the row.
        Select Case MyC.Column.Key
            Case "AsciiData"
            Case "Offset"

            Case Else
                Index = CInt(MyC.Column.Key)
                ' Reads the row's ASCII text and writes an identical copy of it back to the same
                ' cell.
                column = CStr(Myrow.Cells("AsciiData").Value)
                Dim arr As Char()
                arr = column.ToCharArray
                Dim val As String = New String(arr)
                Myrow.Cells("AsciiData").Value = val

        End Select

        If Myrow Is Nothing Then Exit Sub

    End Sub

    ''' <summary>
    ''' Rebuilds the context menu and the column layout each time the grid's layout is initialised.
    ''' The previous strip is disposed before a new one replaces it.
    ''' </summary>
    Private Sub ugrHexEditor_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugrHexEditor.InitializeLayout
        If Me.ugrHexEditor.ContextMenuStrip IsNot Nothing Then
            Me.ugrHexEditor.ContextMenuStrip.Dispose()
        End If
        Me.ugrHexEditor.ContextMenuStrip = New Windows.Forms.ContextMenuStrip
        Me.ugrHexEditor.ContextMenuStrip.Items.Clear()
        ' A strip with no items starts its Opening event already cancelled, so a placeholder keeps
        ' it openable. ugrHexEditor_Openning clears and rebuilds the items on every open.
        Me.ugrHexEditor.ContextMenuStrip.Items.Add("Dummy")
        AddHandler ugrHexEditor.ContextMenuStrip.Opening, AddressOf ugrHexEditor_Openning

        e.Layout.Bands(0).Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        e.Layout.Bands(0).Override.BorderStyleFilterRow = Infragistics.Win.UIElementBorderStyle.None
        e.Layout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        e.Layout.Bands(0).Override.CellClickAction = CellClickAction.CellSelect
        e.Layout.Bands(0).Override.AllowColMoving = AllowColMoving.NotAllowed
        e.Layout.Bands(0).Override.AllowColSizing = AllowColSizing.None
        e.Layout.Bands(0).Override.SelectTypeCell = SelectType.Extended

        Try
            ' Records the layout's default foreground colour in ugrDefualtColor. A failure is only
            ' reported in a message box.
            ugrDefualtColor = Me.ugrHexEditor.DisplayLayout.Appearance.ForeColor
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        ' With the selection overlay and the selected and active appearances turned off, the
        ' grid's own selection colouring can't cover the BackColor that clicks, bookmarks,
        ' searches and block marks set per cell.
        e.Layout.SelectionOverlayColor = Color.Empty
        Dim Band As UltraGridBand = e.Layout.Bands(0)
        Band.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
        Band.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
        Band.Override.SelectedRowAppearance.BorderColor = System.Drawing.Color.Empty

        Band = Nothing


        Dim fontSize As Integer = CInt(Me.ugrHexEditor.Font.Size)
        ' The width left after the fixed Offset and ASCII columns is split evenly among the byte
        ' columns. For example, width 900, OffsetSize 100 and AsciiDatatSize 160 leave 640; with
        ' MaxColumns 16, CInt(640 / 16) gives 40 per column.
        Dim OverallWidth As Integer = ugrHexEditor.Width - (OffsetSize + AsciiDatatSize)

        OverallWidth = CInt(OverallWidth / MaxColumns)

        Dim Col As UltraGridColumn
        For Each Col In ugrHexEditor.DisplayLayout.Bands(0).Columns

            Col.SortIndicator = SortIndicator.Disabled
            Select Case Col.Key
                Case "Offset"

                    Col.Width = OffsetSize
                    Col.MinWidth = OffsetSize
                    Col.MaxWidth = OffsetSize
                Case "AsciiData"
                    Col.Width = AsciiDatatSize
                    Col.MinWidth = AsciiDatatSize
                Case Else
                    Col.Width = OverallWidth
                    Col.MinWidth = OverallWidth
                    ' Hex accepts the numeric key string, so key "10" becomes "A" and the caption
                    ' "0A". Keys "0" to "15" give captions "00" to "0F".
                    Col.Header.Caption = "0" & Hex(Col.Key)
                    Col.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            End Select


        Next


        ' Puts Offset first and the byte columns in key order after it. This requires the band to
        ' hold columns keyed "0" through "15".
        ugrHexEditor.DisplayLayout.Bands(0).Columns("Offset").CellAppearance.ForeColor = Color.Blue
        ugrHexEditor.DisplayLayout.Bands(0).Columns("Offset").Header.VisiblePosition = 0
        ugrHexEditor.DisplayLayout.Bands(0).Columns("0").Header.VisiblePosition = 1
        ugrHexEditor.DisplayLayout.Bands(0).Columns("1").Header.VisiblePosition = 2
        ugrHexEditor.DisplayLayout.Bands(0).Columns("2").Header.VisiblePosition = 3
        ugrHexEditor.DisplayLayout.Bands(0).Columns("3").Header.VisiblePosition = 4
        ugrHexEditor.DisplayLayout.Bands(0).Columns("4").Header.VisiblePosition = 5
        ugrHexEditor.DisplayLayout.Bands(0).Columns("5").Header.VisiblePosition = 6
        ugrHexEditor.DisplayLayout.Bands(0).Columns("6").Header.VisiblePosition = 7
        ugrHexEditor.DisplayLayout.Bands(0).Columns("7").Header.VisiblePosition = 8
        ugrHexEditor.DisplayLayout.Bands(0).Columns("8").Header.VisiblePosition = 9
        ugrHexEditor.DisplayLayout.Bands(0).Columns("9").Header.VisiblePosition = 10
        ugrHexEditor.DisplayLayout.Bands(0).Columns("10").Header.VisiblePosition = 11
        ugrHexEditor.DisplayLayout.Bands(0).Columns("11").Header.VisiblePosition = 12
        ugrHexEditor.DisplayLayout.Bands(0).Columns("12").Header.VisiblePosition = 13
        ugrHexEditor.DisplayLayout.Bands(0).Columns("13").Header.VisiblePosition = 14
        ugrHexEditor.DisplayLayout.Bands(0).Columns("14").Header.VisiblePosition = 15
        ugrHexEditor.DisplayLayout.Bands(0).Columns("15").Header.VisiblePosition = 16


    End Sub

    ''' <summary>
    ''' Runs just before the grid's context menu opens. It locates the cell under the mouse and
    ''' stages ViewInfo.PendingBookmark and, where a search colour matches, ViewInfo.PendingSearch.
    ''' It then adds bookmark, search-navigation, search and checksum items that fit that cell. Any
    ''' handler for these items depends on the pending values this method has just written.
    ''' </summary>
    Private Sub ugrHexEditor_Openning(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        sender.GetType()
        Dim MyC As Infragistics.Win.UltraWinGrid.UltraGridCell
        Dim Myrow As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim mouseLocation As Point = ugrHexEditor.PointToClient(MousePosition)
        Dim elem As Infragistics.Win.UIElement = _
            ugrHexEditor.DisplayLayout.UIElement.ElementFromPoint(New Point(mouseLocation.X, mouseLocation.Y))

        Try
            ' If the element isn't a cell, Cancel is set and MyC stays Nothing. The MyC.Row access
            ' in the next Try then fails, and the handler leaves there.
            MyC = CType(elem.SelectableItem, UltraGridCell)
        Catch ex As Exception
            e.Cancel = True
        End Try

        Try
            Myrow = MyC.Row
        Catch ex As Exception
            e.Cancel = True
            Exit Sub
        End Try
        If Myrow Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If

        If MyC Is Nothing Then
            Exit Sub
        End If


        Dim ThisBookMark As New Bookmark
        Dim tempBookMark As New Bookmark

        ' Absolute byte offset of the cell. For example, ViewInfo.Offset 512, row 2, MaxColumns 16
        ' and column index 5 give 512 + 32 + 5 - 1 = 548.
        ThisBookMark.offset = (ViewInfo.Offset + (Myrow.Index * ViewInfo.MaxColumns) + MyC.Column.Index) - 1
        ThisBookMark.DataSize = ViewInfo.DataSize
        ' A non-Nothing cell Tag carries the bookmark id and marks the cell as already bookmarked.
        ' The menu choice below depends on it.
        ThisBookMark.id = CStr(MyC.Tag)
        ThisBookMark.rowIndex = Myrow.Index
        ThisBookMark.cellIndex = MyC.Column.Index
        ' The cell text is parsed as base 16. Text that isn't hex digits cancels the menu.
        Try
            ThisBookMark.value = Convert.ToUInt32(CStr(MyC.Value), 16)
        Catch ex As Exception
            e.Cancel = True
            Exit Sub
        End Try
        ' Overwritten on every open, so the bookmark handlers act on the cell most recently
        ' right-clicked.
        ViewInfo.PendingBookmark = ThisBookMark

        ' On the offset column the bookmark is still staged, but Cancel keeps the menu from
        ' showing.
        If MyC.Column.Key = "Offset" Then
            e.Cancel = True
        End If


        Me.ugrHexEditor.ContextMenuStrip.Items.Clear()
        ' A bookmarked cell gets Delete and Clear Background. An unmarked cell gets Add. The items
        ' carry ViewInfo or the cell in their Tag for their handlers.
        If MyC.Tag IsNot Nothing Then


            Me.ugrHexEditor.ContextMenuStrip.Items.Add("Delete Book Mark", Nothing, AddressOf Delete_BookMark_Click).Tag = ViewInfo
            Me.ugrHexEditor.ContextMenuStrip.Items.Add("Clear Background", Nothing, AddressOf Clear_Background_Click).Tag = MyC

        ElseIf MyC.Tag Is Nothing Then

            Me.ugrHexEditor.ContextMenuStrip.Items.Add("Add Book Mark", Nothing, AddressOf Add_BookMark_Click).Tag = ViewInfo
        End If


        ' Adds a "Go To...Search n" submenu, numbered from 1, for each search request whose colour
        ' name matches the cell's background. Every match stores the same position for this cell
        ' in PendingSearch.
        For i = 0 To ViewInfo.SerachRequest.Count - 1
            Select Case MyC.Appearance.BackColor
                Case Is = Color.FromName(ViewInfo.SerachRequest.Item(i).SearchRequest.SearchColor)
                    Dim GoToOption As ToolStripMenuItem = Me.ugrHexEditor.ContextMenuStrip.Items.Add(String.Format("Go To...Search {0}", i + 1))
                    Dim tempSearchMark As New Searchmark
                    tempSearchMark.rowIndex = Myrow.Index
                    tempSearchMark.cellIndex = MyC.Column.Index
                    tempSearchMark.offset = ViewInfo.Offset + (Myrow.Index * ViewInfo.MaxColumns) + MyC.Column.Index - 1
                    ViewInfo.PendingSearch = tempSearchMark
                    GoToOption.DropDownItems.Add(String.Format("First found item"), Nothing, AddressOf GotoFirstSearchResult_Click).Tag = ViewInfo
                    GoToOption.DropDownItems.Add(String.Format("Previous found item"), Nothing, AddressOf GotoPreviousSearchResult_Click).Tag = ViewInfo
                    GoToOption.DropDownItems.Add(String.Format("Next found item"), Nothing, AddressOf GotoNextSearchResult_Click).Tag = ViewInfo
                    GoToOption.DropDownItems.Add(String.Format("Last found item"), Nothing, AddressOf GotoLastSearchResult_Click).Tag = ViewInfo
            End Select
        Next

        ' Shows the cell value in hex and in decimal, so "FF" gives "Search for 0x(FF) 255". The
        ' same parse already succeeded above, so it doesn't throw here.
        Me.ugrHexEditor.ContextMenuStrip.Items.Add(String.Format("Search for 0x({0}) {1}", MyC.Value, Convert.ToUInt32(CStr(MyC.Value), 16)), Nothing, AddressOf SearchFor_All_Click).Tag = MyC


        ' The checksum choices depend on DataType: only CompletePartition offers the whole file.
        ' Any other DataType leaves the submenu empty. Each item's Tag is the unfilled
        ' tempBookMark.
        Dim Checksum As ToolStripMenuItem = Me.ugrHexEditor.ContextMenuStrip.Items.Add("Get Checksum of...")
        Select Case ViewInfo.DataType
            Case SOLROTIA.DataType.DataTypes.ViewDataTypes.CompletePartition
                Checksum.DropDownItems.Add("The Complete File", Nothing, AddressOf Get_CompleteFileChecksum_Click).Tag = tempBookMark
                Checksum.DropDownItems.Add("Display Data", Nothing, AddressOf Get_DisplayedBlockChecksum_Click).Tag = tempBookMark
                Checksum.DropDownItems.Add("SpecificData", Nothing, AddressOf Get_SpecificBlockChecksum_Click).Tag = tempBookMark
                Checksum.DropDownItems.Add("Specific offset", Nothing, AddressOf Get_SpecificoffsetChecksum_Click).Tag = tempBookMark

            Case SOLROTIA.DataType.DataTypes.ViewDataTypes.PhysicalDisk
                Checksum.DropDownItems.Add("Displayed Data", Nothing, AddressOf Get_DisplayedBlockChecksum_Click).Tag = tempBookMark
                Checksum.DropDownItems.Add("Specific Data", Nothing, AddressOf Get_SpecificBlockChecksum_Click).Tag = tempBookMark
                Checksum.DropDownItems.Add("Specific offset", Nothing, AddressOf Get_SpecificoffsetChecksum_Click).Tag = tempBookMark
            Case SOLROTIA.DataType.DataTypes.ViewDataTypes.FileDescriptor
                Checksum.DropDownItems.Add("Displayed Data", Nothing, AddressOf Get_DisplayedBlockChecksum_Click).Tag = tempBookMark
                Checksum.DropDownItems.Add("Specific Data", Nothing, AddressOf Get_SpecificBlockChecksum_Click).Tag = tempBookMark
                Checksum.DropDownItems.Add("Specific offset", Nothing, AddressOf Get_SpecificoffsetChecksum_Click).Tag = tempBookMark


        End Select




    End Sub


    ''' <summary>
    ''' Replaces the list with one tab-separated line per algorithm. Each line comes from a separate
    ''' GetBlockChecksum call, eleven calls in all. Checksumtype.TIGER is listed as TIGER_192.
    ''' </summary>
    Private Sub Get_CompleteFileChecksum_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        LBChecksums.Items.Clear()

        LBChecksums.Items.Add(String.Format("CRC32:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.CRC32, ViewInfo)))
        LBChecksums.Items.Add(String.Format("MD4:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.MD4, ViewInfo)))
        LBChecksums.Items.Add(String.Format("MD5:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.MD5, ViewInfo)))
        LBChecksums.Items.Add(String.Format("SHA1:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.SHA1, ViewInfo)))
        LBChecksums.Items.Add(String.Format("SHA_256:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.SHA_256, ViewInfo)))
        LBChecksums.Items.Add(String.Format("SHA_384:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.SHA_384, ViewInfo)))
        LBChecksums.Items.Add(String.Format("SHA_512:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.SHA_512, ViewInfo)))
        LBChecksums.Items.Add(String.Format("RIPEMD_128:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.RIPEMD_128, ViewInfo)))
        LBChecksums.Items.Add(String.Format("RIPEMD_160:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.RIPEMD_160, ViewInfo)))
        LBChecksums.Items.Add(String.Format("HAVAL_256:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.HAVAL_256, ViewInfo)))
        LBChecksums.Items.Add(String.Format("TIGER_192:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.TIGER, ViewInfo)))
    End Sub

    Private Sub Get_DisplayedBlockChecksum_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Get_SpecificBlockChecksum_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only sets the CheckSumBlock flag; nothing is computed here.
        CheckSumBlock = True

    End Sub

    Private Sub Get_SpecificoffsetChecksum_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Prepares a new HexEditor_Functions whose start offset can range from 0 to the volume's
        ' MaxCapacity. Value 0 is assigned before the bounds and lies inside the range set
        ' afterwards.
        Dim CrcFuntion As New HexEditor_Functions
        CrcFuntion.NudStartOffset.Value = 0
        CrcFuntion.NudStartOffset.Minimum = 0
        CrcFuntion.NudStartOffset.Maximum = CDec(ViewInfo.MaxCapacity)

    End Sub
    ''' <summary>
    ''' The menu item's Tag must be a HexEditorBookMarks. Its grid row and cell become the block's
    ''' start, which Mark_EndOfBlock_Click later uses for the range.
    ''' </summary>
    Private Sub Mark_BeginingOfBlock_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Marking As ToolStripMenuItem = sender
        Dim MyC As HexEditorBookMarks = CType(Marking.Tag, HexEditorBookMarks)
        ViewInfo.BlockMarking.StartLocation.RowIndex = MyC.ugr.rowIndex
        ViewInfo.BlockMarking.StartLocation.CellIndex = MyC.ugr.cellIndex
    End Sub

    Private Sub Mark_EndOfBlock_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Marking As ToolStripMenuItem = sender
        Dim MyC As HexEditorBookMarks = CType(Marking.Tag, HexEditorBookMarks)
        ViewInfo.BlockMarking.EndLocation.RowIndex = MyC.ugr.rowIndex
        ViewInfo.BlockMarking.EndLocation.CellIndex = MyC.ugr.cellIndex
        ' location is the cell's position in the view, row times MaxColumns plus the cell index.
        ' Every byte cell from the start mark through the end mark turns yellow.
        Dim location As Integer
        For Each Row As UltraGridRow In ugrHexEditor.Rows
            ' Checks rows first, then cells by linear position, so the first and last rows can be
            ' coloured in part. For example, with MaxColumns 16, start (1,3) and end (2,5) the
            ' range is 19 to 37: row 1 cell 2 (18) and row 2 cell 6 (38) stay uncoloured. An end
            ' before the start colours nothing.
            If Row.Index >= ViewInfo.BlockMarking.StartLocation.RowIndex AndAlso Row.Index <= ViewInfo.BlockMarking.EndLocation.RowIndex Then
                For Each Cell As UltraGridCell In Row.Cells
                    location = Row.Index * ViewInfo.MaxColumns + Cell.Column.Index
                    If location >= (ViewInfo.BlockMarking.StartLocation.RowIndex * ViewInfo.MaxColumns + ViewInfo.BlockMarking.StartLocation.CellIndex) AndAlso location <= (ViewInfo.BlockMarking.EndLocation.RowIndex * ViewInfo.MaxColumns + ViewInfo.BlockMarking.EndLocation.CellIndex) Then
                        If Cell.Column.Key = "Offset" Then
                            Continue For
                        ElseIf Cell.Column.Key = "AsciiData" Then
                            Continue For

                        Else
                            Cell.Appearance.BackColor = Color.Yellow
                        End If
                    End If

                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Uses the same GetBlockChecksum path and ViewInfo as Get_CompleteFileChecksum_Click, so for
    ''' the same view both list the same values.
    ''' </summary>
    Private Sub Calcualte_Block_CheckSum_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        LBChecksums.Items.Clear()

        LBChecksums.Items.Add(String.Format("CRC32:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.CRC32, ViewInfo)))
        LBChecksums.Items.Add(String.Format("MD4:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.MD4, ViewInfo)))
        LBChecksums.Items.Add(String.Format("MD5:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.MD5, ViewInfo)))
        LBChecksums.Items.Add(String.Format("SHA1:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.SHA1, ViewInfo)))
        LBChecksums.Items.Add(String.Format("SHA_256:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.SHA_256, ViewInfo)))
        LBChecksums.Items.Add(String.Format("SHA_384:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.SHA_384, ViewInfo)))
        LBChecksums.Items.Add(String.Format("SHA_512:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.SHA_512, ViewInfo)))
        LBChecksums.Items.Add(String.Format("RIPEMD_128:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.RIPEMD_128, ViewInfo)))
        LBChecksums.Items.Add(String.Format("RIPEMD_160:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.RIPEMD_160, ViewInfo)))
        LBChecksums.Items.Add(String.Format("HAVAL_256:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.HAVAL_256, ViewInfo)))
        LBChecksums.Items.Add(String.Format("TIGER_192:{0}{1}", vbTab, GetBlockChecksum(Crc.Checksumtype.TIGER, ViewInfo)))
    End Sub

    ''' <summary>
    ''' Only CompletePartition computes anything, by passing ViewInfo.SymbolicName to Get_CRC.
    ''' FileDescriptor and PhysicalDisk leave Val empty. An exception is shown in a message box and
    ''' an empty string is returned. The parameter hides the shared ViewInfo field.
    ''' </summary>
    Private Function GetBlockChecksum(ByVal type As Crc.Checksumtype, ByVal ViewInfo As VolumeInformation) As String
        Dim Val As String = ""
        Try

            Select Case ViewInfo.DataType
                Case SOLROTIA.DataType.DataTypes.ViewDataTypes.FileDescriptor
                Case SOLROTIA.DataType.DataTypes.ViewDataTypes.PhysicalDisk
                Case SOLROTIA.DataType.DataTypes.ViewDataTypes.CompletePartition
                    Val = CrcCalculator.CRC.Get_CRC(ViewInfo.SymbolicName, type)


            End Select
        Catch ex As Exception

            MsgBox(ex.Message)
        End Try
        Return Val
    End Function

    ''' <summary>
    ''' Rebuilds the bookmark list's menu on each open. An empty list gets no items. With no
    ''' selection the menu holds only a hint with no handler, and the remove and save actions appear
    ''' only when an item is selected.
    ''' </summary>
    Private Sub LBBookMarks_Openning(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Me.LBBookMarks.ContextMenuStrip.Items.Clear()
        If Me.LBBookMarks.Items.Count = 0 Then Exit Sub
        If LBBookMarks.SelectedItem Is Nothing Then
            Me.LBBookMarks.ContextMenuStrip.Items.Add("Select an item to continue")
            Exit Sub
        End If

        Me.LBBookMarks.ContextMenuStrip.Items.Add("Remove Book Mark", Nothing, AddressOf Remove_BookMark_Click)
        Me.LBBookMarks.ContextMenuStrip.Items.Add("Save Book Marks List", Nothing, AddressOf Save_BookMark_Click)

    End Sub

    ''' <summary>
    ''' The button text names the base to switch to. ViewOffsetIn receives that text before the
    ''' switch: "16" sets hex display and hex input and relabels the button "10"; "10" does the
    ''' reverse. Nothing happens while the grid is empty.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If ViewInfo.ugr.Rows.Count = 0 Then Exit Sub
        ViewOffsetIn(ViewInfo, Me.ToolStripButton1.Text)
        Select Case Me.ToolStripButton1.Text
            Case Is = "10"

                Me.NudGoToAdrressNumber.Hexadecimal = False
                ViewInfo.OffsetDisplayMode = DisplayType.Decimal
                Me.ToolStripButton1.Text = "16"
                Me.ToolStripButton1.ToolTipText = "View Offset in Hexadecimal"
            Case Is = "16"
                Me.NudGoToAdrressNumber.Hexadecimal = True
                ViewInfo.OffsetDisplayMode = DisplayType.Hexadecimal
                Me.ToolStripButton1.Text = "10"
                Me.ToolStripButton1.ToolTipText = "View Offset in Decimal"
        End Select
    End Sub
End Class
