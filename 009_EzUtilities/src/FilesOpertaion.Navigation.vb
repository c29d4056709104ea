' Drives a two-file comparison form: it moves two hex views, ViewInfo1 and ViewInfo2, together or
' separately, builds bookmark context menus, and steps through recorded differences. Paired
' navigation changes Offset and Block on both views, then calls ViewFileData for each and
' CompareBuffers, in that order. Per-file navigation first maps the buffer, data source and list
' box onto one view and then hands it to GoTo_a_Block. The list of differences is kept as a
' ComapreResults on RecentCompare.Tag, and File_MoveTo reads it and writes it back there. The
' recent-entries menu is filled from the registry and tagged with its category, which
' LoadRecentFiles later checks.
#Region " Option Statements "

Option Explicit On
Option Infer On

#End Region

#Region " Imports "

Imports System.IO
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms

Imports SOLROTIA.Win32
Imports SOLROTIA.Updates_Upgardes
Imports SOLROTIA.DevCon
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.DataTypes

Imports Microsoft.Win32

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinChart
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Shared

#End Region

Partial Public Class FilesOpertaion
    Inherits System.Windows.Forms.Form

#Region "Menu Compare"

#Region "Hex Editor"

#Region "Right Click"

    ''' <summary>
    ''' Rebuilds the second grid's context menu each time it opens, using the cell under the mouse.
    ''' If the click did not land on a data cell with a row, the menu is cancelled before any
    ''' bookmark is prepared.
    ''' </summary>
    Private Sub ugr_Openning_File2(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        sender.GetType()

        ' Position of the mouse, inside the grid
        Dim p As Point = ugrFile2.PointToClient(Control.MousePosition)

        ' Get the UI element of the cell that the mouse has pressed
        Dim MyUIElement As Infragistics.Win.UIElement = _
                  ugrFile2.DisplayLayout.UIElement.ElementFromPoint(New Point(p.X, p.Y))

        ' Stays Nothing when the element has no selectable item. The row lookup below then throws,
        ' and that Try catches it and leaves.
        Dim x As UltraGridCell

        ' A failed cast, or a click outside any element, sets Cancel and falls through. The later
        ' x.Row access ends the handler.
        Try
            x = CType(MyUIElement.SelectableItem, UltraGridCell)

        Catch ex As Exception
            e.Cancel = True
        End Try


        ' The UI Element that has been clicked might be a cell
        ' Check how many cells have been selected to make sure
        ' it's only one cell
        ' and make suer it has been clicked, not something else
        ' such as a scrollbar


        Dim row As UltraGridRow

        ' This is where a click that did not resolve to a cell leaves, since reading x.Row then
        ' throws.
        Try
            row = x.Row
        Catch ex As Exception
            e.Cancel = True
            Exit Sub
        End Try


        If row Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If


        ' Records where the clicked value sits, so the Add and Delete handlers can reach it
        ' through ViewInfo2.PendingBookmark.
        Dim book As New SOLROTIA.DataType.DataTypes.Bookmark


        ' Column 0 is not data, so one is taken off the column index; File_MoveTo adds one for the
        ' same reason. For example, Offset 512, MaxColumns 16, row 2 and column 5 give 512 + 32 +
        ' 5 - 1 = 548.
        book.offset = CULng(ViewInfo2.Offset + (row.Index * ViewInfo2.MaxColumns) + (x.Column.Index) - 1)

        ' The view's DataSize is reinterpreted as the bookmark's number type enum.
        book.DataSize = CType(ViewInfo2.DataSize, SOLROTIA.DataType.Enums.NumberTypes)


        book.id = CStr(x.Tag)
        book.rowIndex = row.Index
        book.cellIndex = x.Column.Index
        ' The cell text is parsed as base 16. A value past 32 bits cancels the menu.
        Try
            book.value = Convert.ToUInt32(CStr(x.Value), 16)
        Catch ex As OverflowException
            e.Cancel = True
            Exit Sub
        End Try

        ' Kept on the view object, because the menu items below carry only ViewInfo2 in their Tag.
        ViewInfo2.PendingBookmark = book

        Dim bookmark As New HexEditorBookMarks

        bookmark.Category = "file compare"

        bookmark.time = Now
        bookmark.viewInfo = ViewInfo2


        bookmark.ugr.rowIndex = row.Index
        bookmark.ugr.cellIndex = x.Column.Index

        ' Items are cleared on every opening so the menu reflects only the cell just clicked.
        ugrFile2.ContextMenuStrip.Items.Clear()


        ' A red background marks a cell that is already bookmarked, so it gets Delete and Clear
        ' entries instead of Add.
        If x.Appearance.BackColor = Color.Red Then


            Dim bookMarkItem As ToolStripItem = ugrFile2.ContextMenuStrip.Items.Add("Delete Book Mark", Nothing, AddressOf Delete_BookMark_Click)


            ' The click handler reads the view back from Tag and casts it to VolumeInformation.
            bookMarkItem.Tag = ViewInfo2

            ' This entry carries the cell itself, because Clear_Cell_Background works on one cell
            ' rather than on a view.
            Dim clearBackgroundItem As ToolStripItem = ugrFile2.ContextMenuStrip.Items.Add("Clear Background", Nothing, AddressOf Clear_Background_Click)
            clearBackgroundItem.Tag = x


        Else

            Dim bookMarkItem As ToolStripItem = ugrFile2.ContextMenuStrip.Items.Add("Add Book Mark", Nothing, AddressOf Add_BookMark_Click)


            bookMarkItem.Tag = ViewInfo2


        End If


    End Sub

    ''' <summary>
    ''' Shared by the dynamically added menu items. The target view comes from the item's Tag, so
    ''' one handler serves any view that sets it.
    ''' </summary>
    Public Sub Add_BookMark_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menu As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        Dim View As VolumeInformation = CType(menu.Tag, VolumeInformation)

        Add_BookMark(View)
    End Sub

    ''' <summary>
    ''' Same pattern as Add_BookMark_Click. The view, and through it the pending bookmark, comes
    ''' from the item's Tag.
    ''' </summary>
    Public Sub Delete_BookMark_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menu As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        Dim View As VolumeInformation = CType(menu.Tag, VolumeInformation)

        Delete_BookMark(View)
    End Sub

    ''' <summary>
    ''' Its Tag holds the UltraGridCell that was right-clicked, not a view.
    ''' </summary>
    Public Sub Clear_Background_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menu As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        Dim cell As UltraGridCell = CType(menu.Tag, UltraGridCell)

        Clear_Cell_Background(cell)
    End Sub

#End Region

#End Region

#Region "Not equal"

    ''' <summary>
    ''' Both views jump to block 0 together, so the comparison always lines up the same region of
    ''' each file.
    ''' </summary>
    Private Sub File_ButtonGoToStart_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File_ButtonGoToStart.Click

        ViewInfo1.Offset = 0
        ViewInfo2.Offset = 0

        ViewInfo1.Block = 0
        ViewInfo2.Block = 0


        ' Both buffers are reloaded before CompareBuffers, so the comparison sees the blocks just
        ' selected and not the previous ones.
        ViewFileData(ViewInfo1)
        ViewFileData(ViewInfo2)

        ' The grids are scrolled back to the top after the compare, so the new block is shown from
        ' its first row.
        CompareBuffers(ViewInfo1, ViewInfo2)

        ViewInfo1.ugr.ActiveRowScrollRegion.ScrollPosition = 0
        ViewInfo2.ugr.ActiveRowScrollRegion.ScrollPosition = 0

    End Sub

    ''' <summary>
    ''' Only ViewInfo1's offset is checked, so the two views are expected to move in step. With
    ''' DataSize 512 and Offset 1024, both views go to Offset 512 and Block 1.
    ''' </summary>
    Private Sub File_ButtonGoToPrevious_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File_ButtonGoToPrevious.Click

        'Current val
        If ViewInfo1.Offset = 0 Then Exit Sub

        ' Stepping back always leaves room to go forward again.
        File_ButtonGoToNext.Enabled = True

        ' Block is recomputed with integer division, so it always matches the offset as long as
        ' the offset stays a multiple of DataSize.
        ViewInfo1.Offset -= ViewInfo1.DataSize
        ViewInfo1.Block = ViewInfo1.Offset \ ViewInfo1.DataSize

        ViewInfo2.Offset -= ViewInfo2.DataSize
        ViewInfo2.Block = ViewInfo2.Offset \ ViewInfo2.DataSize

        ViewFileData(ViewInfo1)
        ViewFileData(ViewInfo2)

        CompareBuffers(ViewInfo1, ViewInfo2)

        ViewInfo1.ugr.ActiveRowScrollRegion.ScrollPosition = 0
        ViewInfo2.ugr.ActiveRowScrollRegion.ScrollPosition = 0

    End Sub

    ''' <summary>
    ''' If either view would pass its capacity, neither moves, which keeps the pair aligned. With
    ''' MaxCapacity 2048, DataSize 512 and Offset 1536, the sum is 2048, which is not greater than
    ''' capacity, so both move to 2048.
    ''' </summary>
    Private Sub File_ButtonGoToNext_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File_ButtonGoToNext.Click

        'Checking that Offset in (Offset + maximum number of columns)
        'in dataLen to make sure that it has a new 
        If (ViewInfo1.Offset + ViewInfo1.DataSize) > ViewInfo1.MaxCapacity Then Exit Sub

        If (ViewInfo2.Offset + ViewInfo2.DataSize) > ViewInfo2.MaxCapacity Then Exit Sub


        ' Each view steps by its own DataSize, and Block follows from the new offset.
        ViewInfo1.Offset += ViewInfo1.DataSize
        ViewInfo1.Block = ViewInfo1.Offset \ ViewInfo1.DataSize

        ViewInfo2.Offset += ViewInfo2.DataSize
        ViewInfo2.Block = ViewInfo2.Offset \ ViewInfo2.DataSize

        ViewFileData(ViewInfo1)
        ViewFileData(ViewInfo2)

        CompareBuffers(ViewInfo1, ViewInfo2)

        ViewInfo1.ugr.ActiveRowScrollRegion.ScrollPosition = 0
        ViewInfo2.ugr.ActiveRowScrollRegion.ScrollPosition = 0

    End Sub

    ''' <summary>
    ''' The offset is rounded down to a block boundary. With MaxCapacity 2100 and DataSize 512,
    ''' Block is 4 and Offset is 2048.
    ''' </summary>
    Private Sub File_ButtonGoToLast_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File_ButtonGoToLast.Click


        ViewInfo1.Block = ViewInfo1.MaxCapacity \ ViewInfo1.DataSize
        ViewInfo1.Offset = ViewInfo1.Block * ViewInfo1.DataSize

        ViewInfo2.Block = ViewInfo2.MaxCapacity \ ViewInfo2.DataSize
        ViewInfo2.Offset = ViewInfo2.Block * ViewInfo2.DataSize

        ' The same reload, compare and scroll order as the other paired buttons.
        ViewFileData(ViewInfo1)
        ViewFileData(ViewInfo2)

        CompareBuffers(ViewInfo1, ViewInfo2)

        ViewInfo1.ugr.ActiveRowScrollRegion.ScrollPosition = 0
        ViewInfo2.ugr.ActiveRowScrollRegion.ScrollPosition = 0


    End Sub

#End Region


#Region "Book Marks"

    ''' <summary>
    ''' Rebuilds the first bookmark list's menu on every opening. An empty list leaves it with no
    ''' items, and no selection shows only a placeholder with no handler.
    ''' </summary>
    Private Sub LBFile1BookMarks_Openning(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        LBFile1BookMarks.ContextMenuStrip.Items.Clear()

        If LBFile1BookMarks.Items.Count = 0 Then Exit Sub

        If LBFile1BookMarks.SelectedItem Is Nothing Then
            LBFile1BookMarks.ContextMenuStrip.Items.Add("Select an item to continue")
            Exit Sub
        End If

        ' Remove works on the selected entry of the first view. Save writes the shared
        ' HexBookMarks collection through ViewInfo1.
        Dim bookMarkItem As ToolStripItem = LBFile1BookMarks.ContextMenuStrip.Items.Add("Remove Book Mark", Nothing, AddressOf Remove_BookMark_Click_1)
        Dim menuX As ToolStripItem = LBFile1BookMarks.ContextMenuStrip.Items.Add("Save Book Marks List", Nothing, AddressOf Save_BookMark_Click_1)

    End Sub

    ''' <summary>
    ''' Mirror of the first list's Opening handler, wired to the second view's Remove and Save
    ''' handlers.
    ''' </summary>
    Private Sub LBFile2BookMarks_Openning(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        LBFile2BookMarks.ContextMenuStrip.Items.Clear()

        If LBFile2BookMarks.Items.Count = 0 Then Exit Sub

        If LBFile2BookMarks.SelectedItem Is Nothing Then
            LBFile2BookMarks.ContextMenuStrip.Items.Add("Select an item to continue")
            Exit Sub
        End If


        Dim bookMarkItem As ToolStripItem = LBFile2BookMarks.ContextMenuStrip.Items.Add("Remove Book Mark", Nothing, AddressOf Remove_BookMark_Click_2)
        Dim menuX As ToolStripItem = LBFile2BookMarks.ContextMenuStrip.Items.Add("Save Book Marks List", Nothing, AddressOf Save_BookMark_Click_2)


    End Sub

    ''' <summary>
    ''' Each handler is tied to a fixed view, so the list that opened the menu decides which view is
    ''' changed.
    ''' </summary>
    Public Sub Remove_BookMark_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        Remove_BookMark(ViewInfo1)
    End Sub

    Public Sub Remove_BookMark_Click_2(ByVal sender As Object, ByVal e As System.EventArgs)
        Remove_BookMark(ViewInfo2)
    End Sub

    ''' <summary>
    ''' Both Save handlers pass the same HexBookMarks collection and differ only in the view.
    ''' </summary>
    Public Sub Save_BookMark_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        SaveHexEdittorBookMarks(ViewInfo1, HexBookMarks)
    End Sub

    Public Sub Save_BookMark_Click_2(ByVal sender As Object, ByVal e As System.EventArgs)
        SaveHexEdittorBookMarks(ViewInfo2, HexBookMarks)
    End Sub

    ''' <summary>
    ''' Double-clicking an entry in the second list highlights that bookmark in the second view.
    ''' </summary>
    Private Sub LBFile2BookMarks_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBFile2BookMarks.DoubleClick

        Dim viewInfo As VolumeInformation = ViewInfo2

        HighLightSelectedBookMark(viewInfo)
    End Sub

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Sets up state the other handlers depend on: the bookmark list menus and their Opening
    ''' handlers, tooltips, the size-menu handlers and the default view size.
    ''' </summary>
    Private Sub FilesOpertaion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each list gets its own menu with a placeholder entry, which the Opening handler replaces
        ' every time it runs.
        Me.LBFile1BookMarks.ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip
        Me.LBFile1BookMarks.ContextMenuStrip.Items.Clear()
        Me.LBFile1BookMarks.ContextMenuStrip.Items.Add("Dummy")
        AddHandler Me.LBFile1BookMarks.ContextMenuStrip.Opening, AddressOf Me.LBFile1BookMarks_Openning

        Me.LBFile2BookMarks.ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip
        Me.LBFile2BookMarks.ContextMenuStrip.Items.Clear()
        Me.LBFile2BookMarks.ContextMenuStrip.Items.Add("Dummy")
        Me.LBFile2BookMarks.Tag = Me.ugrFile2

        AddHandler Me.LBFile2BookMarks.ContextMenuStrip.Opening, AddressOf Me.LBFile2BookMarks_Openning


        Me.Icon = My.Resources.Delete_161

        Dim tt As New ToolTip()
        tt.SetToolTip(Me.PicHome, "Home")
        tt.SetToolTip(Me.PicHelp, "Help")
        tt.SetToolTip(Me.PicLog, "Send Logs")
        tt.SetToolTip(Me.PicWeb, "SOLROTIA Website")
        tt.SetToolTip(Me.PicInfo, "Information")

        ' Every entry in the size drop-down shares ViewDataSize_Click, so adding an item to that
        ' menu is enough to hook it up.
        For Each sizeItem As ToolStripItem In Me.DataSizeToViewStripMenuItem.DropDownItems

            AddHandler sizeItem.Click, AddressOf ViewDataSize_Click
        Next

        ' The size menu's Tag starts at 512.
        Me.DataSizeToViewStripMenuItem.Tag = 512

    End Sub

#Region "First File Movement Events"

    ''' <summary>
    ''' Per-file buttons first map buffer A, UDSHexData_1 and LBDriveInfo_1 onto ViewInfo1, so the
    ''' shared GoTo_a_Block draws into the first file's controls.
    ''' </summary>
    Private Sub File1_ButtonGoToStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File1_ButtonGoToStart.Click

        ' 1- mapping;
        ViewInfo1.buffer = DiskDataBuffer_A
        ' 2-Go To the Start
        ViewInfo1.Offset = 0
        ' "/" then CULng rounds to the nearest whole number with ties to even, unlike the "\" used
        ' by the paired buttons. For example, Offset 768 with DataSize 512 gives 1.5, which
        ' becomes Block 2.
        ViewInfo1.Block = CULng(ViewInfo1.Offset / ViewInfo1.DataSize)

        ' 3-UltraDataSource to fill grid;
        ViewInfo1.UDSHexData = UDSHexData_1
        ' 4- List Box view infrormation
        ViewInfo1.ListBox = LBDriveInfo_1
        ' 5-Display
        GoTo_a_Block(ViewInfo1)
    End Sub

    ''' <summary>
    ''' Steps back by DataSizeToView, not DataSize, so the per-file buttons move by the amount shown
    ''' on screen.
    ''' </summary>
    Private Sub File1_ButtonGoToPrevious_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File1_ButtonGoToPrevious.Click

        ' 1- mapping;
        ViewInfo1.buffer = DiskDataBuffer_A
        ' 2-UltraDataSource to fill grid;
        ViewInfo1.UDSHexData = UDSHexData_1
        ' 3- List Box view infrormation
        ViewInfo1.ListBox = LBDriveInfo_1
        ' 4-Go To the PRevios Block
        If ViewInfo1.Offset < ViewInfo1.DataSizeToView Then Exit Sub
        ' The guard above means this subtraction never goes below zero. An offset smaller than one
        ' view, such as 300 with a view of 512, leaves the view where it is rather than clamping
        ' it to 0.
        ViewInfo1.Offset -= ViewInfo1.DataSizeToView
        ViewInfo1.Block = CULng(ViewInfo1.Offset / ViewInfo1.DataSize)
        ' 6- Display
        GoTo_a_Block(ViewInfo1)
    End Sub

    ''' <summary>
    ''' The same mapping as the other per-file buttons, then a forward step of DataSizeToView.
    ''' </summary>
    Private Sub File1_ButtonGoToNext_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File1_ButtonGoToNext.Click
        ' 1- mapping;
        ViewInfo1.buffer = DiskDataBuffer_A
        ' 2-UltraDataSource to fill grid;
        ViewInfo1.UDSHexData = UDSHexData_1
        ' 3- List Box view infrormation
        ViewInfo1.ListBox = LBDriveInfo_1
        ' 4-Go To the NExt Block
        'Checking that Offset in (Offset + maximum number of columns)
        'in dataLen to make sure that it has a new 
        If (ViewInfo1.Offset + ViewInfo1.DataSizeToView) > ViewInfo1.MaxCapacity Then Exit Sub
        ' An end exactly at capacity is allowed. With Offset 3584, a view of 512 and MaxCapacity
        ' 4096, the view moves to 3584 + 512 = 4096.
        ViewInfo1.Offset += ViewInfo1.DataSizeToView
        ViewInfo1.Block = CULng(ViewInfo1.Offset / ViewInfo1.DataSize)
        ' 6- Display
        GoTo_a_Block(ViewInfo1)
    End Sub

    Private Sub File1_ButtonGoToLast_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File1_ButtonGoToLast.Click
        ' 1- mapping;
        ViewInfo1.buffer = DiskDataBuffer_A
        ' 2-UltraDataSource to fill grid;
        ViewInfo1.UDSHexData = UDSHexData_1
        ' 3- List Box view infrormation
        ViewInfo1.ListBox = LBDriveInfo_1
        ' 4-Go To the NExt Block
        ViewInfo1.Offset = ViewInfo1.MaxCapacity - ViewInfo1.DataSizeToView
        ' The last window ends exactly at capacity instead of on a block boundary. With
        ' MaxCapacity 4096, a view of 512 and DataSize 512, Offset is 3584 and Block is 7.
        ViewInfo1.Block = CULng(ViewInfo1.Offset / ViewInfo1.DataSize)
        ' 6- Display
        GoTo_a_Block(ViewInfo1)

    End Sub

#End Region

#Region "Second File Movement Events"

    ''' <summary>
    ''' The second-file buttons repeat the first-file steps, with buffer B, UDSHexData_2 and
    ''' LBDriveInfo_2 mapped onto ViewInfo2.
    ''' </summary>
    Private Sub File2_ButtonGoToStart_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File2_ButtonGoToStart.Click

        ' 1- mapping;
        ViewInfo2.buffer = DiskDataBuffer_B
        ' 2-Go To the Start
        ViewInfo2.Offset = 0
        ' The offset is 0, so Block is 0 whatever the DataSize.
        ViewInfo2.Block = CULng(ViewInfo2.Offset / ViewInfo2.DataSize)
        ' 3-UltraDataSource to fill grid;
        ViewInfo2.UDSHexData = UDSHexData_2
        ' 4- List Box view infrormation
        ViewInfo2.ListBox = LBDriveInfo_2
        ' 5-Display
        GoTo_a_Block(ViewInfo2)

    End Sub

    ''' <summary>
    ''' Refuses to step back when less than one view remains before the current offset.
    ''' </summary>
    Private Sub File2_ButtonGoToPrevious_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File2_ButtonGoToPrevious.Click
        ' 1- mapping;
        ViewInfo2.buffer = DiskDataBuffer_B
        ' 2-UltraDataSource to fill grid;
        ViewInfo2.UDSHexData = UDSHexData_2
        ' 3- List Box view infrormation
        ViewInfo2.ListBox = LBDriveInfo_2
        ' 4-Go To the PRevios Block
        If ViewInfo2.Offset < ViewInfo2.DataSizeToView Then Exit Sub
        ' Block comes from floating division and CULng, as in the first file's handlers.
        ViewInfo2.Offset -= ViewInfo2.DataSizeToView
        ViewInfo2.Block = CULng(ViewInfo2.Offset / ViewInfo2.DataSize)
        ' 6- Display
        GoTo_a_Block(ViewInfo2)

    End Sub

    ''' <summary>
    ''' Allows the window to end exactly at MaxCapacity, as the first file's Next does.
    ''' </summary>
    Private Sub File2_ButtonGoToNext_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File2_ButtonGoToNext.Click
        ' 1- mapping;
        ViewInfo2.buffer = DiskDataBuffer_B
        ' 2-UltraDataSource to fill grid;
        ViewInfo2.UDSHexData = UDSHexData_2
        ' 3- List Box view infrormation
        ViewInfo2.ListBox = LBDriveInfo_2
        ' 4-Go To the NExt Block
        'Checking that Offset in (Offset + maximum number of columns)
        'in dataLen to make sure that it has a new
        If (ViewInfo2.Offset + ViewInfo2.DataSizeToView) > ViewInfo2.MaxCapacity Then Exit Sub
        ' Moves the second view forward by its own DataSizeToView, independent of the first view.
        ViewInfo2.Offset += ViewInfo2.DataSizeToView
        ViewInfo2.Block = CULng(ViewInfo2.Offset / ViewInfo2.DataSize)
        ' 6- Display
        GoTo_a_Block(ViewInfo2)

    End Sub

    ''' <summary>
    ''' Places the last window of the second file so that it ends at its capacity.
    ''' </summary>
    Private Sub File2_ButtonGoToLast_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File2_ButtonGoToLast.Click
        ' 1- mapping;
        ViewInfo2.buffer = DiskDataBuffer_B
        ' 2-UltraDataSource to fill grid;
        ViewInfo2.UDSHexData = UDSHexData_2
        ' 3- List Box view infrormation
        ViewInfo2.ListBox = LBDriveInfo_2
        ' 4-Go To the NExt Block
        ViewInfo2.Offset = ViewInfo2.MaxCapacity - ViewInfo2.DataSizeToView
        ' An offset that is not a multiple of DataSize is rounded to the nearest block here, with
        ' ties to even.
        ViewInfo2.Block = CULng(ViewInfo2.Offset / ViewInfo2.DataSize)
        ' 6- Display
        GoTo_a_Block(ViewInfo2)

    End Sub


    ''' <summary>
    ''' Runs FindValue on the second view only.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        FindValue(ViewInfo2, 0)
    End Sub

#End Region

#Region "Shift File Offset Views Types"

    ''' <summary>
    ''' Toggles how the first view shows offsets. Nothing happens while its grid has no rows.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        If ViewInfo1.ugr.Rows.Count = 0 Then Exit Sub
        ' ViewOffsetIn gets the button text from before it flips, so it sees the base that was
        ' shown when the button was clicked.
        ViewOffsetIn(ViewInfo1, File1ShowIn_Hex_vs_Decimal.Text)
        ' The display mode, the label and the tooltip change together. Any label other than "10"
        ' or "16" changes nothing here.
        Select Case Me.File1ShowIn_Hex_vs_Decimal.Text
            Case "10"
                ViewInfo1.OffsetDisplayMode = DataTypes.DisplayType.Hex
                Me.File1ShowIn_Hex_vs_Decimal.Text = "16"
                Me.File1ShowIn_Hex_vs_Decimal.ToolTipText = "View Offset in Hexadecimal"

            Case "16"
                ViewInfo1.OffsetDisplayMode = DataTypes.DisplayType.Dec
                Me.File1ShowIn_Hex_vs_Decimal.Text = "10"
                Me.File1ShowIn_Hex_vs_Decimal.ToolTipText = "View Offset in Decimal"
        End Select

    End Sub

    ''' <summary>
    ''' Same toggle for the second view, using its own button and ViewInfo2.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If ViewInfo2.ugr.Rows.Count = 0 Then Exit Sub

        ViewOffsetIn(ViewInfo2, File2ShowIn_Hex_vs_Decimal.Text)
        Select Case Me.File2ShowIn_Hex_vs_Decimal.Text
            Case "10"
                ViewInfo2.OffsetDisplayMode = DataTypes.DisplayType.Hex
                Me.File2ShowIn_Hex_vs_Decimal.Text = "16"
                Me.File2ShowIn_Hex_vs_Decimal.ToolTipText = "View Offset in Hexadecimal"

            Case "16"
                ViewInfo2.OffsetDisplayMode = DataTypes.DisplayType.Dec
                Me.File2ShowIn_Hex_vs_Decimal.Text = "10"
                Me.File2ShowIn_Hex_vs_Decimal.ToolTipText = "View Offset in Decimal"
        End Select
    End Sub

#End Region

#Region "Shift File Data  Views Types"


    ''' <summary>
    ''' Buttons 6, 7, 8 and 9 set the cell width of the first view, and buttons 3, 4, 11 and 12 set
    ''' it for the second.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ViewInBytes(ViewInfo1)
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ViewInBytes(ViewInfo2)
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        ViewInWords(ViewInfo1)
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ViewInLongs(ViewInfo1)
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        ViewInQuads(ViewInfo1)
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ViewInWords(ViewInfo2)
    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ViewInLongs(ViewInfo2)
    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ViewInQuads(ViewInfo2)
    End Sub

#End Region

    ''' <summary>
    ''' Calls FindValue on both views one after the other, first ViewInfo1, then ViewInfo2.
    ''' </summary>
    Private Sub ValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FindValue(ViewInfo1, 0)
        FindValue(ViewInfo2, 0)
    End Sub

#End Region

#Region "Recent Files"

    ''' <summary>
    ''' Fills the recent-entries menu from the value names under one category key of the local
    ''' machine registry. A missing key or subkey leaves the menu empty, since it has already been
    ''' cleared.
    ''' </summary>
    Private Sub ListRecentFiles(ByVal Category As String)

        Dim key1 As RegistryKey
        Dim key2 As RegistryKey

        key1 = Registry.LocalMachine
        key2 = Registry.LocalMachine

        RecentCompare.DropDownItems.Clear()

        ' The category is recorded before the registry checks, so LoadRecentFiles can tell which
        ' kind of entry was picked.
        Me.FileToolStripMenuItem.Tag = Category

        key1 = key1.OpenSubKey("Software\SOLROTIA\HexEditor\Recent Files\", False)
        If key1 Is Nothing Then Exit Sub

        ' Opened only to test that the category exists, then closed and opened again below for
        ' reading.
        Dim subKey As RegistryKey = key1.OpenSubKey(Category, False)

        If subKey Is Nothing Then
            key1.Close()
            Exit Sub
        End If
        subKey.Close()

        key2 = key1.OpenSubKey(Category, False)


        Dim cnt As Integer = 0

        ' Items follow the order GetValueNames returns.
        For Each sValueName As String In key2.GetValueNames()

            Dim val As String = CStr(key2.GetValue(sValueName))

            Dim x As ToolStripItem = RecentCompare.DropDownItems.Add(val, Nothing, AddressOf LoadRecentFiles)

            ' Each item's Tag is its position in the drop-down, which LoadRecentFiles uses to find
            ' the item again.
            x.Tag = cnt

            cnt += 1
        Next

        key2.Close()
        key1.Close()

    End Sub

    ''' <summary>
    ''' Loads the entry chosen in the recent menu, based on the category stored on
    ''' FileToolStripMenuItem.Tag.
    ''' </summary>
    Private Sub LoadRecentFiles(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim menu As ToolStripItem = CType(sender, ToolStripItem)

        Dim ret() As String

        ' The item is looked up by the position in its Tag, and its text is split at '@'. For
        ' example, "C:\a.bin@C:\b.bin" gives the first path in ret(0) and the second in ret(1).
        ret = RecentCompare.DropDownItems.Item(menu.Tag).ToString.Split(New Char() {"@"c})


        ' The Tag is an Object holding the category string set in ListRecentFiles, and each Case
        ' compares against that text.
        Select Case Me.FileToolStripMenuItem.Tag

            Case "Compared Files"

                ' Both paths must exist, or nothing is loaded and the current views stay as they
                ' are.
                If File.Exists(ret(0)) AndAlso File.Exists(ret(1)) Then
                    LoadFirstFile(ret(0), "Compare")
                    LoadSecondFile(ret(1), "Compare")
                    ' After both loads, it jumps to the first recorded difference. That handler
                    ' does nothing if no results are on RecentCompare.Tag.
                    Call File_ButtonGoToFirst_NotEqual_Click(sender, e)
                End If

            Case "Compared Folders"

                If Directory.Exists(ret(0)) AndAlso Directory.Exists(ret(1)) Then
                    LoadFirstFolder(ret(0), "Compare")
                    LoadSecondFolder(ret(1), "Compare")

                End If

            ' Only the first part of the entry is used for this category.
            Case "Duplicate Files"
                Dim fileName As String = ret(0)

                If File.Exists(fileName) Then

                    LoadFirstFile(fileName, "Duplicate")

                    ' Suggests a target beside the source file. Path.GetExtension keeps the dot,
                    ' so "report.bin" becomes "report_Duplicated_.bin".
                    Me.SaveFileDialog1.FileName = Path.Combine(Path.GetDirectoryName(fileName), String.Format("{0}{1}{2}", Path.GetFileNameWithoutExtension(fileName), "_Duplicated_", Path.GetExtension(fileName)))

                    Me.CBDuplicatedFile.Text = Me.SaveFileDialog1.FileName
                    Me.UBDuplicate.Visible = True
                    Me.UBDuplicate.Enabled = True

                End If
        End Select


    End Sub

#End Region

#Region "Moving through Compate locations"

    ''' <summary>
    ''' Starts the walk through recorded differences at index 0. The results live on
    ''' RecentCompare.Tag and are shared by all four difference buttons.
    ''' </summary>
    Private Sub File_ButtonGoToFirst_NotEqual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File_ButtonGoToFirst_NotEqual.Click
        If RecentCompare.Tag Is Nothing Then Exit Sub

        Dim CompareLogs As ComapreResults = CType(RecentCompare.Tag, ComapreResults)

        ' A missing or empty log leaves the views unchanged.
        If CompareLogs.Comparelog Is Nothing Then Exit Sub
        If CompareLogs.Comparelog.Count = 0 Then Exit Sub

        CompareLogs.CurrentDiffrence = 0
        File_MoveTo(CompareLogs)

    End Sub

    ''' <summary>
    ''' Shows the difference at CurrentDiffrence in both views: it loads the block holding it,
    ''' compares the buffers, then colours and scrolls to the differing cell.
    ''' </summary>
    Private Sub File_MoveTo(ByVal CompareLogs As ComapreResults)


        Dim colIndex As Integer = 0

        ' Both offsets use ViewInfo1.DataSize, so the two views land on the same byte offset.
        ViewInfo1.Offset = CompareLogs.Comparelog(CompareLogs.CurrentDiffrence).block * ViewInfo1.DataSize
        ViewInfo2.Offset = CompareLogs.Comparelog(CompareLogs.CurrentDiffrence).block * ViewInfo1.DataSize

        ViewInfo1.Block = CompareLogs.Comparelog(CompareLogs.CurrentDiffrence).block
        ViewInfo2.Block = CompareLogs.Comparelog(CompareLogs.CurrentDiffrence).block

        ViewFileData(ViewInfo1)
        ViewFileData(ViewInfo2)

        CompareBuffers(ViewInfo1, ViewInfo2)

        Try
            Dim rowIndex As Integer
            Dim x As Integer
            ' Gives the position of the difference inside the loaded block, counted from the first
            ' data cell.
            x = CInt(CompareLogs.Comparelog(CompareLogs.CurrentDiffrence).offset - ViewInfo1.Offset)

            'ugr.Rows.Count Index Starts from 0
            rowIndex = x \ ViewInfo1.MaxColumns

            ' Row 0 is handled apart, because Mod by rowIndex * MaxColumns would divide by zero.
            ' For rowIndex 1 and up, the Mod gives the column within the row. With MaxColumns 16
            ' and x 37, the row is 2, 37 Mod 32 = 5, and the cell is 6.
            If rowIndex <> 0 Then
                colIndex = x Mod (rowIndex * ViewInfo1.MaxColumns)
            Else
                colIndex = x
            End If

            ' Column 0 is not data, which matches the minus one used when bookmarks are built.
            colIndex = colIndex + 1

            ViewInfo1.ugr.Rows(rowIndex).Cells(colIndex).Appearance.BackColor = GetColor("not equal value backcolor")
            ViewInfo2.ugr.Rows(rowIndex).Cells(colIndex).Appearance.BackColor = GetColor("not equal value backcolor")

            ViewInfo1.ugr.ActiveRowScrollRegion.ScrollPosition = rowIndex
            ViewInfo2.ugr.ActiveRowScrollRegion.ScrollPosition = rowIndex
        Catch ex As Exception
            ' A failure in the cell lookup or colouring is shown to the user instead of stopping
            ' navigation, and the results are still written back below.
            MsgBox(ex.Message)
        End Try


        ' Writes the results, with their current index, back to where the other difference buttons
        ' read them.
        RecentCompare.Tag = CompareLogs

    End Sub

    ''' <summary>
    ''' Moves forward only while another recorded difference exists, so at the last one the button
    ''' does nothing.
    ''' </summary>
    Private Sub File_ButtonGoToNext_NotEqual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File_ButtonGoToNext_NotEqual.Click
        If RecentCompare.Tag Is Nothing Then Exit Sub

        Dim CompareLogs As ComapreResults = CType(RecentCompare.Tag, ComapreResults)

        If CompareLogs.Comparelog.Count = 0 Then Exit Sub

        ' With 3 recorded differences and index 2, 2 + 1 is not less than 3, so the view stays on
        ' the last one.
        If CompareLogs.CurrentDiffrence + 1 < CompareLogs.Comparelog.Count Then
            CompareLogs.CurrentDiffrence += 1
            File_MoveTo(CompareLogs)

        End If

    End Sub

    ''' <summary>
    ''' Steps back one recorded difference. At index 0 it stops without wrapping.
    ''' </summary>
    Private Sub File_ButtonGoToPrevious_NotEqual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File_ButtonGoToPrevious_NotEqual.Click
        If RecentCompare.Tag Is Nothing Then Exit Sub

        Dim CompareLogs As ComapreResults = CType(RecentCompare.Tag, ComapreResults)

        If CompareLogs.Comparelog.Count = 0 Then Exit Sub
        If CompareLogs.CurrentDiffrence = 0 Then Exit Sub

        CompareLogs.CurrentDiffrence -= 1

        File_MoveTo(CompareLogs)

    End Sub

    ''' <summary>
    ''' Jumps straight to the last recorded difference. File_MoveTo then stores the updated index
    ''' back on RecentCompare.Tag.
    ''' </summary>
    Private Sub File_ButtonGoToLast_NotEqual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File_ButtonGoToLast_NotEqual.Click
        If RecentCompare.Tag Is Nothing Then Exit Sub

        Dim CompareLogs As ComapreResults = CType(RecentCompare.Tag, ComapreResults)

        If CompareLogs.Comparelog.Count = 0 Then Exit Sub

        CompareLogs.CurrentDiffrence = CompareLogs.Comparelog.Count - 1

        File_MoveTo(CompareLogs)

    End Sub

#End Region

#End Region

End Class
