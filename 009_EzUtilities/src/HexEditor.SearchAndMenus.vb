' Holds the hex editor's search navigation, selection highlighting, bookmark clearing, resize
' scaling and menu handlers. The two search-result handlers read the result list chosen by
' ViewInfo.PendingSearch.SearchIndex. They align ViewInfo.Offset down to a multiple of
' DataSizeToView, reload that view through GlobalModule.GoTo_a_Block and re-apply highlights. They
' then turn the byte distance from the view start into a grid row and cell and mark that cell red.
' The mouse handlers share the CheckSumBlock flag: MouseMove paints the selected cells while it is
' set, and MouseUp clears the painting and resets the flag. Most menu items create a
' FilesOpertaion and pass it a string that names the operation to run.
Imports System.IO
Imports EzUtilities.EzBAckupServ
Imports Infragistics.Win.UltraWinGrid
Imports System
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports SOLROTIA.DataType
Imports CrcCalculator


Partial Public Class HexEditor
    Inherits System.Windows.Forms.Form

#Region "Constructors and variables"

#End Region
    ''' <summary>
    ''' Numeric codes for the checksum kinds, numbered 0 to 10 in declaration order.
    ''' </summary>
    Public Enum Checksumtype
        CRC32 = 0
        MD4 = 1
        MD5 = 2
        SHA1 = 3
        SHA_256 = 4
        SHA_384 = 5
        SHA_512 = 6
        RIPEMD_128 = 7
        RIPEMD_160 = 8
        HAVAL_256 = 9
        TIGER_192 = 10
    End Enum

    ''' <summary>
    ''' Several names share one value: Decimal and Bytes equal TypeDecimal (0), and Hexadecimal and
    ''' Hex equal TypeHex (1). A comparison therefore cannot tell an alias from the name it copies.
    ''' </summary>
    Public Enum DisplayType
        TypeDecimal = 0
        TypeHex = 1
        [Decimal] = TypeDecimal
        Bytes = TypeDecimal
        Hexadecimal = TypeHex
        Hex = TypeHex
    End Enum
    ''' <summary>
    ''' Four Integer edges stored in the field order left, top, right, bottom.
    ''' </summary>
    Public Structure Rect
        Dim left As Integer
        Dim top As Integer
        Dim right As Integer
        Dim bottom As Integer
    End Structure
    Public Enum ViewTypes
        Sector = 0
        Cluster = 1
    End Enum
    ''' <summary>
    ''' Moves to the result after the pending one. A worked case with DataSizeToView 512, MaxColumns
    ''' 16 and a next offset of 1300: the view starts at 1024, Diff is 276, the row is 17 and the
    ''' cell index is 276 mod 272 plus 1, which is 5.
    ''' </summary>
    Public Sub GotoNextSearchResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim oMnuItm As System.Windows.Forms.ToolStripMenuItem
        oMnuItm = CType(sender, System.Windows.Forms.ToolStripMenuItem)
        Dim GoToOfssetFrom As Integer
        With ViewInfo.SerachRequest(ViewInfo.PendingSearch.SearchIndex).Items
            Dim SerachItem As DataTypes.SerachItems
            ' The last item is read first, so when the pending offset is already the last result
            ' the method returns before the loop can index past the end.
            SerachItem = .Item(ViewInfo.SerachRequest(ViewInfo.PendingSearch.SearchIndex).Items.Count - 1)

            If SerachItem.offset = ViewInfo.PendingSearch.offset Then
                Exit Sub
            End If
            Dim i As Integer
            ' A linear scan for the pending offset, taking the offset of the item that follows it.
            ' If nothing matches, GoToOfssetFrom stays 0.
            For i = 0 To ViewInfo.SerachRequest(ViewInfo.PendingSearch.SearchIndex).Items.Count - 1
                SerachItem = ViewInfo.SerachRequest(ViewInfo.PendingSearch.SearchIndex).Items.Item(i)
                If SerachItem.offset = ViewInfo.PendingSearch.offset Then

                    GoToOfssetFrom = ViewInfo.SerachRequest(ViewInfo.PendingSearch.SearchIndex).Items.Item(i + 1).offset
                    Exit For 'to exit loop
                End If
            Next

            Dim CurrentBlock As Integer
            CurrentBlock = GoToOfssetFrom \ ViewInfo.DataSizeToView
            ' The block is reloaded and re-highlighted only when the target falls outside the
            ' bytes already shown, from Offset up to Offset plus DataSizeToView.
            If GoToOfssetFrom < ViewInfo.Offset OrElse GoToOfssetFrom >= ViewInfo.Offset + ViewInfo.DataSizeToView Then
                ' Integer division followed by multiplication rounds the target down to the start
                ' of its view window; for example, 1300 with a window of 512 gives 1024.
                ViewInfo.Offset = GoToOfssetFrom \ ViewInfo.DataSizeToView
                ViewInfo.Offset = ViewInfo.Offset * ViewInfo.DataSizeToView
                ' Turns the byte offset of the window into a block number, counted in units of
                ' DataSize.
                ViewInfo.Block = ViewInfo.Offset \ ViewInfo.DataSize 'round to the block 
                GlobalModule.GoTo_a_Block(ViewInfo)
                GlobalModule.HighLightAllSearchResults(ViewInfo)
            End If
            Dim Diff As Integer
            Dim i_Col As Integer
            Diff = CInt(GoToOfssetFrom - ViewInfo.Offset)
            Dim i_row As Integer
            With ViewInfo

                Dim oFoundCell As UltraGridCell
                Dim oFoundRow As UltraGridRow
                ' Clears the red marker from every cell first, so only the newly reached result
                ' stays marked.
                For Each oFoundRow In .ugr.Rows
                    For Each oFoundCell In oFoundRow.Cells
                        oFoundCell.Appearance.BackColor2 = Color.Empty
                    Next
                Next
                Try
                    ' The row is the whole number of MaxColumns-sized rows in Diff. The Mod by
                    ' i_row times MaxColumns leaves Diff minus the row start, because Diff lies
                    ' below the next row's start. When the row is 0, the remainder is Diff itself.
                    i_row = Diff \ .MaxColumns
                    If i_row <> 0 Then
                        i_Col = Diff Mod (i_row * .MaxColumns)
                    Else
                        i_Col = Diff
                    End If
                    ' Shifts by one because data bytes start at cell index 1 in each row.
                    i_Col += 1
                    .ugr.Rows(i_row).Cells(i_Col).Appearance.BackColor2 = Color.Red
                    .ugr.Rows(i_row).Cells(i_Col).Appearance.BackColor2 = Color.Red
                    .ugr.ActiveRowScrollRegion.ScrollPosition = i_row
                    .ugr.ActiveRowScrollRegion.ScrollPosition = i_row
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End With
        End With

    End Sub
    ''' <summary>
    ''' Jumps straight to the last item in the pending search's results. Unlike the next-result
    ''' handler, it always reloads the block and does not clear earlier red markers first.
    ''' </summary>
    Public Sub GotoLastSearchResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim GoToOfsset As Integer
        Dim oMnuItm As System.Windows.Forms.ToolStripMenuItem
        oMnuItm = CType(sender, System.Windows.Forms.ToolStripMenuItem)
        Dim i_Col As Integer
        i_Col = 0
        With ViewInfo.SerachRequest(ViewInfo.PendingSearch.SearchIndex)
            GoToOfsset = .Items.Item(ViewInfo.SerachRequest(ViewInfo.PendingSearch.SearchIndex).Items.Count - 1).offset
            ' Aligns the target down to a DataSizeToView boundary; for example, 5000 with a window
            ' of 512 gives 4608, so Diff becomes 392.
            ViewInfo.Offset = GoToOfsset \ ViewInfo.DataSizeToView
            ViewInfo.Offset = ViewInfo.Offset * ViewInfo.DataSizeToView
            ViewInfo.Block = ViewInfo.Offset \ ViewInfo.DataSize 'round to the block 
            GlobalModule.GoTo_a_Block(ViewInfo)
            GlobalModule.HighLightAllSearchResults(ViewInfo)
            Dim Diff As Integer
            Diff = CInt(GoToOfsset - ViewInfo.Offset)

            Dim i_row As Integer
            Try
                ' Same row and cell arithmetic as the next-result handler: with MaxColumns 16, a
                ' Diff of 392 gives row 24 and cell 8 plus 1.
                i_row = Diff \ ViewInfo.MaxColumns
                If i_row <> 0 Then
                    i_Col = Diff Mod (i_row * ViewInfo.MaxColumns)
                Else
                    i_Col = Diff
                End If
                i_Col += 1
                ViewInfo.ugr.Rows(i_row).Cells(i_Col).Appearance.BackColor2 = Color.Red
                ViewInfo.ugr.Rows(i_row).Cells(i_Col).Appearance.BackColor2 = Color.Red
                ViewInfo.ugr.ActiveRowScrollRegion.ScrollPosition = i_row
                ViewInfo.ugr.ActiveRowScrollRegion.ScrollPosition = i_row
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End With

    End Sub
    ''' <summary>
    ''' The bookmark list's Tag is expected to hold a VolumeInformation. That value is handed to
    ''' GlobalModule to highlight the chosen bookmark.
    ''' </summary>
    Private Sub LBBookMarks_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBBookMarks.DoubleClick
        Dim Volume As DataTypes.VolumeInformation = CType(LBBookMarks.Tag, DataTypes.VolumeInformation)
        GlobalModule.HighLightSelectedBookMark(Volume)

    End Sub

    ''' <summary>
    ''' Runs only while CheckSumBlock is set. During a drag it paints every selected cell sky blue,
    ''' but only when the pointer is over a grid cell.
    ''' </summary>
    Private Sub ugrHexEditor_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ugrHexEditor.MouseMove
        If CheckSumBlock = True Then
            Dim layoutUIElement As Infragistics.Win.UltraWinGrid.UltraGridUIElement = ugrHexEditor.DisplayLayout.UIElement
            Dim mousePoint As New Point(e.X, e.Y)

            Dim gridElement As Infragistics.Win.UIElement = layoutUIElement.ElementFromPoint(mousePoint)
            ' GetContext returns Nothing when the element under the pointer is not part of a cell,
            ' and that case skips the painting.
            Dim cell As UltraGridCell = CType(gridElement.GetContext(GetType(UltraGridCell)), UltraGridCell)
            Try

                If cell IsNot Nothing Then
                    For Each ocell As UltraGridCell In ugrHexEditor.Selected.Cells


                        If (ocell.Selected = True) Then
                            ocell.Appearance.BackColor = Color.SkyBlue
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub
    ''' <summary>
    ''' Ends a checksum selection by clearing the sky blue painting from the selected cells. It then
    ''' resets CheckSumBlock so later mouse moves stop painting.
    ''' </summary>
    Private Sub ugrHexEditor_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ugrHexEditor.MouseUp
        If CheckSumBlock = True Then
            Try

                For Each ocell As UltraGridCell In ugrHexEditor.Selected.Cells


                    If (ocell.Selected = True) Then
                        ocell.Appearance.BackColor = Color.Empty
                    End If
                Next
            Catch ex As Exception

            End Try
            CheckSumBlock = False
        End If
    End Sub
    Private Sub ugrHexEditor_SelectionDrag(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ugrHexEditor.SelectionDrag

    End Sub


    Private Sub ChecksumGenertatorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChecksumGenertatorToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Asks for confirmation before clearing the bookmark list, deleting the bookmark file under
    ''' the install directory and clearing the red bookmark colouring from the grid.
    ''' </summary>
    Private Sub BookMarksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BookMarksToolStripMenuItem.Click
        Dim ButtonSelected As EzMsgBox.frmEzbMsgBox.EzbMsgBoxResult
        ButtonSelected = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Do you like to delete the book marks file?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "EzBackup", Nothing)

        If ButtonSelected = EzMsgBox.frmEzbMsgBox.EzbMsgBoxResult.Yes Then

            Try
                ' The list is cleared before the delete. If the delete fails, the error is
                ' shown and the list stays empty while the file remains.
                LBBookMarks.Items.Clear()
                ' The file name is joined directly to the directory returned by GetIntallDir, with
                ' no separator added between them.
                Dim BookMarksFile As String = String.Format("{0}{1}", SOLROTIA.DataType.GlobalFunctions.GetIntallDir("Software\SOLROTIA\HexEditor\"), "HexEdittorBookMarks.dat")
                File.Delete(BookMarksFile)
                Dim ugrrow As UltraGridRow
                Dim ugrcell As UltraGridCell
                ' Only cells whose BackColor is exactly Red are reset to White; other cell colours
                ' are left alone.
                For Each ugrrow In ugrHexEditor.Rows

                    For Each ugrcell In ugrrow.Cells
                        If ugrcell.Appearance.BackColor = Color.Red Then
                            ugrcell.Appearance.BackColor = Color.White
                        End If

                    Next
                Next


            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Each handler below builds a new FilesOpertaion and runs the operation named by the string it
    ''' passes. Two different menu items both pass "Duplicate File".
    ''' </summary>
    Private Sub FilesToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilesToolStripMenuItem1.Click
        Dim FileOperation As New FilesOpertaion
        FileOperation.FileOpertion("Volume Compare(Files)")
    End Sub
    Private Sub RawDataToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RawDataToolStripMenuItem.Click
        Dim FileOperation As New FilesOpertaion
        FileOperation.FileOpertion("Volume Compare(raw data)")


    End Sub
    ''' <summary>
    ''' Opens a new, non-modal Volumes window each time the item is clicked.
    ''' </summary>
    Private Sub AnalyzeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalyzeToolStripMenuItem.Click
        Dim Instance As New Volumes
        Instance.Show()

    End Sub
    Private Sub CompareToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompareToolStripMenuItem1.Click
        Dim FileOperation As New FilesOpertaion
        FileOperation.FileOpertion("Files Compare")
    End Sub
    Private Sub DuplicateToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DuplicateToolStripMenuItem2.Click
        Dim FileOperation As New FilesOpertaion
        FileOperation.FileOpertion("Duplicate File")
    End Sub
    Private Sub CompareToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompareToolStripMenuItem.Click
        Dim FileOperation As New FilesOpertaion
        FileOperation.FileOpertion("Volumes Compare")
    End Sub
    Private Sub DuplicateToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DuplicateToolStripMenuItem1.Click
        Dim FileOperation As New FilesOpertaion
        FileOperation.FileOpertion("Volumes Duplicate")
    End Sub
    Private Sub DuplicateToolStripMenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DuplicateFolders.Click
    End Sub
    Private Sub FileToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem1.Click 'Duplicate file
        Dim FileOperation As New FilesOpertaion
        FileOperation.FileOpertion("Duplicate File")

    End Sub
    Private Sub FolderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FolderToolStripMenuItem.Click 'Compare Folders
        Dim FileOperation As New FilesOpertaion
        FileOperation.FileOpertion("Compare Folders")
    End Sub
    Private Sub DisksToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DisksToolStripMenuItem1.Click 'Compare Disks
        Dim FileOperation As New FilesOpertaion
        FileOperation.FileOpertion("Compare Disks")

    End Sub


    Private Sub BitMapToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BitMapToolStripMenuItem.Click
        Dim FileOperation As New FilesOpertaion
        FileOperation.FileOpertion("Compare Bit Map")

    End Sub
    Private Sub FileByFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileByFileToolStripMenuItem.Click
        Dim FileOperation As New FilesOpertaion
        FileOperation.FileOpertion("Duplicate Volumes (file by file)")
    End Sub
    Private Sub ImageToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageToolStripMenuItem1.Click
        Dim FileOperation As New FilesOpertaion
        FileOperation.FileOpertion("Duplicate Disks(Image)")

    End Sub
    ''' <summary>
    ''' Opens a new, non-modal Prefernces window on each click.
    ''' </summary>
    Private Sub PreferncesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreferncesToolStripMenuItem.Click
        Dim Instance As New Prefernces
        Instance.Show()
    End Sub

    Private Sub FileByFileToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileByFileToolStripMenuItem1.Click
        Dim FileOperation As New FilesOpertaion
        FileOperation.FileOpertion("Duplicate Disks(File by File)")

    End Sub
    ''' <summary>
    ''' Runs both halves of the resize in sequence: it snapshots the child controls and then
    ''' rescales them.
    ''' </summary>
    Private Sub HexEditor_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        HexEditor_ResizeBegin(sender, e)
        HexEditor_ResizeEnd(sender, e)
    End Sub
    Private Sub HexEditor_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs)
        ' controlarray is rebuilt on every call. It holds the children of each top-level control
        ' that has children, one level deep.
        controlarray.Clear()

        For Each ctrl As Object In Controls
            If ctrl.HasChildren Then
                For Each c As Object In ctrl.controls
                    controlarray.Add(c)
                    ' DoEvents lets the form process pending messages while the list is built.
                    Application.DoEvents()

                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Scales each top-level control by the ratio of the form's current size to the last recorded
    ''' size. For example, 800 to 1000 pixels wide gives a width factor of 1.25.
    ''' </summary>
    Private Sub HexEditor_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim scaleSize As New SizeF(Me.Width / origWidth, Me.Height / origHeight)
        Dim Ratio As SizeF
        ' Members such as Width, HasChildren and scale are called late-bound on Object, so they
        ' are resolved at run time.
        For Each ctrl As Object In Controls

            ctrlWidth = ctrl.Width
            ctrlHeight = ctrl.Height

            'resize parent if there is one as controls dont respond to their parents resizing
            'controls do however respond to being resized themselves
            ctrl.scale(scaleSize)

            If ctrl.HasChildren Then
                For Each c As Object In ctrl.controls
                    For Each p As Object In controlarray
                        If controlarray.Contains(p) Then
                            Ratio = New SizeF(CSng(p.Width / controlarray.Item(controlarray.IndexOf(p)).Width), CSng(p.Height / controlarray.Item(controlarray.IndexOf(p)).Height))
                            c.scale(Ratio)
                            Application.DoEvents()
                        End If

                    Next

                Next
            End If

        Next

        ' Stores the new size so the next resize scales relative to this size, not the first one.
        origWidth = Me.Width
        origHeight = Me.Height
    End Sub

    ''' <summary>
    ''' Starts a value search on the current view through GlobalModule.FindValue, passing 0 as its
    ''' second argument.
    ''' </summary>
    Private Sub ToolStripSplitButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton5.Click
        GlobalModule.FindValue(ViewInfo, 0)
    End Sub
    ''' <summary>
    ''' Takes the drive from the Drive menu item's Tag and asks HexEditor_Functions to go to an
    ''' address.
    ''' </summary>
    Private Sub AdressToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdressToolStripMenuItem.Click
        ViewInfo.drive = CType(DriveToolStripMenuItem.Tag, DiskDrive)
        Dim SearchObj As New HexEditor_Functions
        Dim Addr As DataTypes.SearchRequest
        Dim GoTo_Obj As DataTypes.GoTorequest
        Addr = New DataTypes.SearchRequest
        GoTo_Obj = New DataTypes.GoTorequest
        GoTo_Obj.BlockvsOffset = DataTypes.GoTorequest.GoToType.GoToAddr
        SearchObj.GoToAddress(ViewInfo, GoTo_Obj, ugrHexEditor)
    End Sub
    ''' <summary>
    ''' Same as the address handler, except that the request asks for a block number instead of an
    ''' address.
    ''' </summary>
    Private Sub BlockToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BlockToolStripMenuItem.Click
        ViewInfo.drive = CType(DriveToolStripMenuItem.Tag, DiskDrive)
        Dim SearchObj As New HexEditor_Functions
        Dim Addr As DataTypes.SearchRequest
        Dim GoTo_Obj As DataTypes.GoTorequest
        Addr = New DataTypes.SearchRequest
        GoTo_Obj = New DataTypes.GoTorequest
        GoTo_Obj.BlockvsOffset = DataTypes.GoTorequest.GoToType.GoToBlock
        SearchObj.GoToAddress(ViewInfo, GoTo_Obj, ugrHexEditor)

    End Sub


End Class
''' <summary>
''' Provides the program entry point, which starts the message loop with a new HexEditor as the main
''' form.
''' </summary>
Public Class FixedRatio
    Shared Sub Main()
        Application.Run(New HexEditor())
    End Sub
End Class
