' Fills and formats two side-by-side hex grids for comparing two files, then marks the bytes where
' the files differ. LoadBitMapData rebuilds a grid's data source from a byte buffer: each row gets
' an offset cell and one two-digit hex cell per byte. IntiliazeUgr runs from each grid's
' InitializeLayout and fixes column widths, headers and order. It also attaches a context menu
' whose Opening handler is picked by grid name. CompareFiles runs the file comparison with
' CompareInProgress as its callback, which appends each reported difference to the results object
' held in RecentCompare.Tag, so that Tag must be set first. CompareBuffers resets colours to
' ugrDefualtColor, captured during layout, so the layout must have run before it.
Imports System.ComponentModel
Imports Infragistics.Shared
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinChart
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid

Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports SOLROTIA.DataType.DataTypes
Imports SOLROTIA.DataType.ApiEnum
Imports SOLROTIA.DataType.Enums
Partial Public Class FilesOpertaion
    Inherits System.Windows.Forms.Form
#Region "Declaration"
    ' Declare Global Variables

#End Region

#Region "Buffer Functions"

    ''' <summary>
    ''' Replaces every row of ViewInfo.UDSHexData with rows built from Buffer. The incoming offset
    ''' argument is not read; it is reassigned on each row to that row's starting index in Buffer.
    ''' Buffer must hold at least (rows - 1) * MaxColumns + Columns bytes, or the indexing throws.
    ''' </summary>
    Public Sub LoadBitMapData(ByRef Buffer As Byte(), offset As ULong, ByRef ViewInfo As VolumeInformation)
        Dim TotalBufferSize As Integer
        Dim RowOffset As ULong
        Dim TotalRowsToFill As Integer

        Dim UDS As Infragistics.Win.UltraWinDataSource.UltraDataSource
        UDS = ViewInfo.UDSHexData
        Dim Row As Infragistics.Win.UltraWinDataSource.UltraDataRow = Nothing


        RowOffset = ViewInfo.Offset
        TotalBufferSize = ViewInfo.DataSizeToView - 1
        ' The number of cells filled per row is MaxColumns shifted right by the numeric value of
        ' GridSize, so a GridSize of 0 fills all MaxColumns cells.
        ViewInfo.Columns = ViewInfo.MaxColumns >> ViewInfo.GridSize 'Columns 

        ' Assigning the Double result of / to an Integer rounds it: DataSizeToView 512 and
        ' MaxColumns 16 give 511 / 16 = 31.9375, which becomes 32 rows.
        TotalRowsToFill = TotalBufferSize / ViewInfo.MaxColumns
        ViewInfo.AsciiData = "" ' Init

        'first clear the ugr
        UDS.Rows.Clear()
        ' Rows are cleared first so a reload replaces the previous view instead of appending to
        ' it.
        Dim ugrRowCounter As Integer = 0
        For RowIndx As Integer = ugrRowCounter To TotalRowsToFill - 1
            'Create ugr row
            Row = UDS.Rows.Add

            'calculate offset
            RowOffset = (ViewInfo.Block * 512) + (RowIndx * ViewInfo.MaxColumns)

            'Set offset text
            Select Case ViewInfo.OffsetDisplayMode
                Case SOLROTIA.DataType.DataTypes.DisplayType.decimal
                    ' The format pads to ten digits, so 1072 is shown as 0000001072.
                    Row("Offset") = Format(RowOffset, "000000000#")
                Case DisplayType.hex
                    ' X10 gives ten upper-case hex digits, so 1072 is shown as 0x0000000430.
                    Row("Offset") = String.Format("0x{0}", Format(RowOffset, "X10"))
                    Dim HexStr = String.Format("0x{0}", Format(RowOffset, "X10"))

            End Select
            Dim DWORD As Integer = 0


            For Index As Integer = 0 To ViewInfo.Columns - 1
                ' Byte columns are filled only for GRID_SIZE_8; for any other grid size the rows
                ' keep just their offset text.
                offset = CULng(RowIndx * ViewInfo.MaxColumns)
                Select Case ViewInfo.GridSize
                    Case SOLROTIA.DataType.Enums.GridSize.GRID_SIZE_8
                        DWORD = Buffer(offset + Index)
                        Row(CStr(Index)) = GetHexNumber(DWORD)

                End Select
            Next
        Next
    End Sub

    Public Sub DisplayLineSeparator(ByRef ViewInfo As VolumeInformation)

    End Sub
    ''' <summary>
    ''' Pads a byte to exactly two hex digits: 10 gives "0A" and 255 gives "FF". Hex of a Byte is
    ''' never longer than two characters, so the Case Else branch is not reached.
    ''' </summary>
    Public Function GetHexNumber(ByVal value As Byte) As String
        Dim retValue As String
        retValue = Hex(value)
        Select Case retValue.Length
            Case 1
                Return "0" & retValue
            Case 2
                Return retValue
            Case Else

        End Select
    End Function

    ''' <summary>
    ''' Left-pads a hex string to 14 characters for values whose hex form is one to eight digits
    ''' long; for example, 1072 gives "00000000000430". A value needing more than eight digits
    ''' matches no case, so the function returns Nothing.
    ''' </summary>
    Public Function GetHexOffset(ByVal value As ULong) As String
        Dim retValue As String
        retValue = Hex(value)
        Select Case retValue.Length
            Case 1
                Return "0000000000000" & retValue
            Case 2
                Return "000000000000" & retValue
            Case 3
                Return "00000000000" & retValue
            Case 4
                Return "0000000000" & retValue
            Case 5
                Return "000000000" & retValue
            Case 6
                Return "00000000" & retValue
            Case 7
                Return "0000000" & retValue
            Case 8
                Return "000000" & retValue

        End Select
    End Function
#End Region

#Region "Ascii Formattion"
    ''' <summary>
    ''' Maps a byte to the character shown in the text column. Values 32 to 126 and 145 to 172 go
    ''' through Chr, which uses the current ANSI code page above 127. Every other value becomes ".";
    ''' for example, 65 gives "A", while 10 and 200 both give ".".
    ''' </summary>
    Public Function Valid_Char(ByVal Ascii As Byte) As String
        Dim v As String = ""
        Dim value As Integer = Ascii And 255

        ' Because value is masked to 0..255, exactly one of these ranges always matches.
        If value >= 0 AndAlso value <= 31 Then
            v = "." ' Special Character
        ElseIf value >= 32 AndAlso value <= 126 Then
            v = Chr(Ascii) ' Valid Ascii Char
        ElseIf value >= 127 AndAlso value <= 144 Then
            v = "." 'Special Character
        ElseIf value >= 145 AndAlso value <= 172 Then
            v = Chr(Ascii) 'Valid Ascii Char
        ElseIf value >= 173 AndAlso value <= 179 Then
            v = "."  'Special Character
        ElseIf value >= 180 AndAlso value <= 255 Then
            v = "." 'Special Character
        End If
        Return v
    End Function
#End Region

#Region "Hex Editor"

    ''' <summary>
    ''' Copies this grid's vertical scroll position to the other grid so that the same offsets stay
    ''' side by side. Any exception, such as one from a missing active scroll region, is ignored.
    ''' The method has no Handles clause, so it runs only once attached with AddHandler.
    ''' </summary>
    Private Sub ugrFile1_AfterRowRegionScroll(sender As Object, e As RowScrollRegionEventArgs)
        Try
            ugrFile2.ActiveRowScrollRegion.ScrollPosition = ugrFile1.ActiveRowScrollRegion.ScrollPosition
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Mirror of the handler above, driving ugrFile1 from ugrFile2.
    ''' </summary>
    Private Sub ugrFile2_AfterRowRegionScroll(sender As Object, e As Infragistics.Win.UltraWinGrid.RowScrollRegionEventArgs)
        Try
            ugrFile1.ActiveRowScrollRegion.ScrollPosition = ugrFile2.ActiveRowScrollRegion.ScrollPosition
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Highlights one cell in blue, found by hit-testing the mouse position instead of using the
    ''' event's cell. Every cell is scanned first and blue cells are turned back to white, so at
    ''' most one cell stays highlighted.
    ''' </summary>
    Private Sub ugrFile1_ClickCell(sender As System.Object, e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs)
        Dim ugr_Type As System.Type = sender.GetType()
        'Get the mouse position in screen coords
        Dim ScreenPoint As Point = ugrFile1.PointToClient(Control.MousePosition)

        'Get the UltraGrid's overall UIElement
        Dim ugridElement As UltraGridUIElement = ugrFile1.DisplayLayout.UIElement

        '-- now that we have the ugridElement, call ElementFromPoint to get the
        'underlying element that's at the specified location
        Dim Point_New As New Point(ScreenPoint.X, ScreenPoint.Y)
        ' PointToClient turns the screen mouse position into grid client coordinates, which
        ' ElementFromPoint expects.
        Dim Element As UIElement = ugridElement.ElementFromPoint(Point_New)

        'Remove BackGorund from others

        Dim RowEnum As RowEnumerator = ugrFile1.Rows.GetEnumerator
        While RowEnum.MoveNext
            Dim row As UltraGridRow = RowEnum.Current
            Dim CellEnum As CellEnumerator = row.Cells.GetEnumerator

            While CellEnum.MoveNext
                Dim cell As UltraGridCell = CellEnum.Current
                If cell.Appearance.BackColor = Color.Blue Then
                    cell.Appearance.BackColor = Color.White
                End If
            End While
        End While
        'Get the "cell" that's associated with the element that was found at the point 
        Dim cls_Cell As UltraGridCell
        Try
            ' If the element under the mouse is not a cell, the cast throws and the method exits;
            ' if nothing was hit, reading SelectableItem on Nothing throws and it also exits.
            cls_Cell = Element.SelectableItem
        Catch ex As Exception
            Exit Sub
        End Try
        cls_Cell.Appearance.BackColor = Color.Blue
        Dim cls_Row As UltraGridRow
        'Get the row that's associated with the cell found at the specified location
        Try
            cls_Row = cls_Cell.Row
        Catch ex As Exception
            Exit Sub
        End Try
        'Return the row and return the cell corresponding to the column and row

        Dim cellKey As String = cls_Cell.Column.Key
        Select Case cellKey
            Case "AsciiData"
            Case "Offset"
            Case Else
                ' Keys other than Offset and AsciiData are the numeric byte-column keys, so
                ' converting the key to Integer succeeds in this branch.
                Dim column As Integer = cls_Cell.Column.Key
                Dim Str As String = cls_Row.Cells("AsciiData").Value


                ' The row's AsciiData text is passed through a char array and written back to the
                ' same cell.
                Dim chars() As Char = Str.ToCharArray
                Dim value As String = Convert.ToString(New String(chars))

                cls_Row.Cells("AsciiData").Value = value
        End Select
        If cls_Row Is Nothing Then Exit Sub


    End Sub

    ''' <summary>
    ''' Both grids share IntiliazeUgr, so their layouts stay identical apart from the context-menu
    ''' handler.
    ''' </summary>
    Private Sub ugrFile1_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles ugrFile1.InitializeLayout
        IntiliazeUgr(ugrFile1, sender, e)

    End Sub
    ''' <summary>
    ''' Same highlighting logic as ugrFile1_ClickCell, applied to ugrFile2, so each grid keeps its
    ''' own blue cell.
    ''' </summary>
    Private Sub ugrFile2_ClickCell(sender As System.Object, e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs)
        Dim ugr_Type As System.Type = sender.GetType()
        'Get the mouse position in screen coords
        Dim ScreenPoint As Point = ugrFile2.PointToClient(Control.MousePosition)

        'Get the UltraGrid's overall UIElement
        Dim ugridElement As UltraGridUIElement = ugrFile2.DisplayLayout.UIElement

        '-- now that we have the ugridElement, call ElementFromPoint to get the
        'underlying element that's at the specified location
        Dim Point_New As New Point(ScreenPoint.X, ScreenPoint.Y)
        Dim Element As UIElement = ugridElement.ElementFromPoint(Point_New)

        'Remove BackGorund from others

        Dim RowEnum As RowEnumerator = ugrFile2.Rows.GetEnumerator
        While RowEnum.MoveNext
            Dim row As UltraGridRow = RowEnum.Current
            Dim CellEnum As CellEnumerator = row.Cells.GetEnumerator

            While CellEnum.MoveNext
                Dim cell As UltraGridCell = CellEnum.Current
                If cell.Appearance.BackColor = Color.Blue Then
                    cell.Appearance.BackColor = Color.White
                End If
            End While
        End While
        'Get the "cell" that's associated with the element that was found at the point 
        Dim cls_Cell As UltraGridCell
        Try
            cls_Cell = Element.SelectableItem
        Catch ex As Exception
            Exit Sub
        End Try
        cls_Cell.Appearance.BackColor = Color.Blue
        Dim cls_Row As UltraGridRow
        'Get the row that's associated with the cell found at the specified location
        Try
            cls_Row = cls_Cell.Row
        Catch ex As Exception
            Exit Sub
        End Try
        'Return the row and return the cell corresponding to the column and row

        Dim cellKey As String = cls_Cell.Column.Key
        Select Case cellKey
            Case "AsciiData"
            Case "Offset"
            Case Else
                Dim column As Integer = cls_Cell.Column.Key
                Dim Str As String = cls_Row.Cells("AsciiData").Value


                Dim chars() As Char = Str.ToCharArray
                Dim value As String = Convert.ToString(New String(chars))

                cls_Row.Cells("AsciiData").Value = value
        End Select
        If cls_Row Is Nothing Then Exit Sub


    End Sub

    Private Sub UgrFile2_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles ugrFile2.InitializeLayout
        IntiliazeUgr(ugrFile2, sender, e)
    End Sub
    Private Sub IntiliazeUgr(ByVal ugr As UltraGrid, sender As Object, e As InitializeLayoutEventArgs)
        ' A new menu with a placeholder item is created on each layout; the Opening handler clears
        ' and refills the items. The handler is chosen by control Name, so only grids named
        ' ugrFile1 or ugrFile2 get one.
        ugr.ContextMenuStrip = New ContextMenuStrip
        ugr.ContextMenuStrip.Items.Clear()
        ugr.ContextMenuStrip.Items.Add("Dummy")

        Select Case ugr.Name
            Case "ugrFile1"
                AddHandler ugr.ContextMenuStrip.Opening, AddressOf ugr_Openning_File1
            Case "ugrFile2"
                AddHandler ugr.ContextMenuStrip.Opening, AddressOf ugr_Openning_File2
        End Select

        e.Layout.Bands(0).Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        e.Layout.Bands(0).Override.BorderStyleFilterRow = Infragistics.Win.UIElementBorderStyle.None
        e.Layout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        e.Layout.Bands(0).Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        e.Layout.Bands(0).Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None
        e.Layout.Bands(0).Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect

        '' add back color for the active row
        ugr.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor = System.Drawing.Color.SkyBlue

        'change grid selection colors
        e.Layout.SelectionOverlayColor = Color.Empty

        With e.Layout.Bands(0)
            ' The grid's own selected and active styling is switched off, so the blue, red and
            ' bold colouring set on cells stays visible.
            .Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
            .Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
            .Override.SelectedRowAppearance.BorderColor = Color.Empty
        End With

        Try
            ' Stores the grid's default text colour, which CompareBuffers uses to restore hex
            ' cells. Both grids write here, so the value kept comes from whichever grid
            ' initialised last.
            ugrDefualtColor = ugr.DisplayLayout.Appearance.ForeColor
        Catch ex As Exception

            MsgBox(ex.Message)

        End Try


        Dim width As Integer
        ' Byte columns share the grid width minus 200, and the Integer assignment rounds the
        ' result: width 1000 with MaxColumns 16 gives 800 / 16 = 50.
        width = ugr.Width - 200
        'For Valid grid size [3 , 32], The width of each column is calculated
        width = width / MaxColumns

        For Each Column As UltraGridColumn In ugr.DisplayLayout.Bands(0).Columns
            Column.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled

            If Column.Key = "Offset" Then ' Offset
                Column.Width = OffsetSize
                Column.MinWidth = OffsetSize
                Column.MaxWidth = OffsetSize
            ElseIf Column.Key = "AsciiData" Then
                Column.Width = AsciiDatatSize
                Column.MinWidth = AsciiDatatSize
            Else
                Column.Width = width
                Column.MinWidth = width
                Column.MaxWidth = width
                ' Hex converts the numeric key text, so key "10" gets the header "0A" and key "3"
                ' gets "03".
                Column.Header.Caption = "0" & Hex(Column.Key)
                Column.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
        Next

        ' Fixes the order as Offset, then byte columns "0" to "15", then AsciiData last. The band
        ' must define all of these keys, or the Columns indexer throws.
        ugr.DisplayLayout.Bands(0).Columns("Offset").Header.VisiblePosition = 0
        ugr.DisplayLayout.Bands(0).Columns("0").Header.VisiblePosition = 1
        ugr.DisplayLayout.Bands(0).Columns("1").Header.VisiblePosition = 2
        ugr.DisplayLayout.Bands(0).Columns("2").Header.VisiblePosition = 3
        ugr.DisplayLayout.Bands(0).Columns("3").Header.VisiblePosition = 4
        ugr.DisplayLayout.Bands(0).Columns("4").Header.VisiblePosition = 5
        ugr.DisplayLayout.Bands(0).Columns("5").Header.VisiblePosition = 6
        ugr.DisplayLayout.Bands(0).Columns("6").Header.VisiblePosition = 7
        ugr.DisplayLayout.Bands(0).Columns("7").Header.VisiblePosition = 8
        ugr.DisplayLayout.Bands(0).Columns("8").Header.VisiblePosition = 9
        ugr.DisplayLayout.Bands(0).Columns("9").Header.VisiblePosition = 10
        ugr.DisplayLayout.Bands(0).Columns("10").Header.VisiblePosition = 11
        ugr.DisplayLayout.Bands(0).Columns("11").Header.VisiblePosition = 12
        ugr.DisplayLayout.Bands(0).Columns("12").Header.VisiblePosition = 13
        ugr.DisplayLayout.Bands(0).Columns("13").Header.VisiblePosition = 14
        ugr.DisplayLayout.Bands(0).Columns("14").Header.VisiblePosition = 15
        ugr.DisplayLayout.Bands(0).Columns("15").Header.VisiblePosition = 16
        ugr.DisplayLayout.Bands(0).Columns("AsciiData").Header.VisiblePosition = 17

    End Sub

#End Region

#Region "Compare"
    ''' <summary>
    ''' Records the file pair as a recent comparison and enables the four not-equal navigation
    ''' buttons. It then runs FileCompare_A and reads AprxDiff afterwards as the difference count. A
    ''' count of zero marks the results as compared with no differences and disables the buttons
    ''' again.
    ''' </summary>
    Private Sub CompareFiles(ByVal ViewInfo1 As VolumeInformation, ByVal ViewInfo2 As VolumeInformation)


        LogAsRecentFiles(ViewInfo1.SymbolicName, ViewInfo2.SymbolicName, "Compared Files")

        'Get the Compare result object 
        Dim compareResults As SOLROTIA.DataType.DataTypes.ComapreResults
        ' This is the same object that CompareInProgress appends each Difference to during the
        ' comparison.
        compareResults = RecentCompare.Tag
        Dim Status As SOLROTIA.DataType.Enums.EzImageStatus
        Dim AprxDiff As ULong
        EnableDisableEqualArrowsetting(True)
        Status = FileCompare_A(AddressOf CompareInProgress, ViewInfo1.SymbolicName, ViewInfo2.SymbolicName, AprxDiff)
        Select Case Status
            Case EzImageStatus.Success
                If AprxDiff = 0 Then
                    TBGlobalInfo.Text = "Files data is the same"
                    compareResults.DidCompare = True
                    compareResults.TotalDiffrencess = AprxDiff
                    EnableDisableEqualArrowsetting(False)
                Else
                    TBGlobalInfo.Text = String.Format("Files sizes are equal. There is {0} bytes diffrences", AprxDiff)
                    compareResults.DidCompare = False
                    compareResults.TotalDiffrencess = AprxDiff

                End If
            ' When the sizes differ, FileCompare_B supplies the count shown to the user; the
            ' results object is not updated in this branch.
            Case EzImageStatus.EzRet_File_Sizes_Are_Different
                'Get the real diffrences
                Status = FileCompare_B(AddressOf CompareInProgress, ViewInfo1.SymbolicName, ViewInfo2.SymbolicName, AprxDiff)
                TBGlobalInfo.Text = String.Format("Files sizes are not equal. There is {0} bytes diffrences", AprxDiff)

            ' No action and user cancellation leave the text box and results unchanged, and the
            ' navigation buttons stay enabled.
            Case EzImageStatus.EzRet_No_Action_Required
            Case EzImageStatus.EzRet_Operation_Canceled_By_The_User
        End Select

    End Sub
    ''' <summary>
    ''' Enables or disables the four buttons for moving between differences as one group.
    ''' </summary>
    Private Sub EnableDisableEqualArrowsetting(ByVal value As Boolean)
        File_ButtonGoToFirst_NotEqual.Enabled = value
        File_ButtonGoToPrevious_NotEqual.Enabled = value
        File_ButtonGoToNext_NotEqual.Enabled = value
        File_ButtonGoToLast_NotEqual.Enabled = value
    End Sub

    ''' <summary>
    ''' Appends one Difference for each call, with the offset, the two byte values and the block.
    ''' The percent argument is not used. RecentCompare.Tag must already hold a results object whose
    ''' Comparelog is not Nothing.
    ''' </summary>
    Private Sub CompareInProgress(ByVal percent As Byte, ByVal offset As ULong, ByVal value1 As Byte, ByVal value2 As Byte)

        ''Log The diffrences
        Dim compareResults As SOLROTIA.DataType.DataTypes.ComapreResults
        compareResults = RecentCompare.Tag
        Dim diffrence As New SOLROTIA.DataType.DataTypes.Difference
        diffrence.offset = offset
        ' Integer division gives the block number from ViewInfo1's DataSize, whichever file
        ' reported the difference: offset 1300 with DataSize 512 gives block 2. A DataSize of zero
        ' would throw DivideByZeroException.
        diffrence.block = offset \ ViewInfo1.DataSize
        diffrence.File1Value = value1
        diffrence.File2Value = value2
        compareResults.Comparelog.Add(diffrence)

    End Sub




    ''' <summary>
    ''' Clears the previous difference marks in both grids, then marks in bold with the "not equal
    ''' value" colour each hex cell whose byte differs between the two buffers.
    ''' </summary>
    Private Sub CompareBuffers(ByVal File1 As VolumeInformation, File2 As VolumeInformation)
        'Set Back the cell to the original color
        Dim rowsEnum1 As RowEnumerator
        Dim cellEnum1 As CellEnumerator
        rowsEnum1 = ugrFile1.Rows.GetEnumerator
        While rowsEnum1.MoveNext
            Dim row As UltraGridRow = rowsEnum1.Current
            cellEnum1 = row.Cells.GetEnumerator
            While cellEnum1.MoveNext
                Dim cell As UltraGridCell = cellEnum1.Current

                ' Hex cells are recognised by two-character text; any other cell whose text
                ' happens to be two characters long is reset the same way.
                If cell.Text.Length() = 2 Then ' Just the HEX cells
                    cell.Appearance.ForeColor = ugrDefualtColor
                    cell.Appearance.FontData.Bold = DefaultableBoolean.False
                End If

            End While
        End While

        Dim rowsEnum2 As RowEnumerator
        Dim cellEnum2 As CellEnumerator
        rowsEnum2 = ugrFile2.Rows.GetEnumerator
        While rowsEnum2.MoveNext
            Dim row As UltraGridRow = rowsEnum2.Current
            cellEnum2 = row.Cells.GetEnumerator
            While cellEnum2.MoveNext
                Dim cell As UltraGridCell = cellEnum2.Current
                If cell.Text.Length() = 2 Then
                    cell.Appearance.ForeColor = ugrDefualtColor
                    cell.Appearance.FontData.Bold = DefaultableBoolean.False
                End If
            End While
        End While


        ' shiftIOffset counts hex cells within the current row, and index counts rows.
        Dim shiftIOffset As Integer = 0
        Dim index As Integer = 0
        Dim rowsEnum As RowEnumerator
        Dim cellEnum As CellEnumerator
        rowsEnum = ugrFile1.Rows.GetEnumerator
        While rowsEnum.MoveNext
            Dim row As UltraGridRow = rowsEnum.Current
            shiftIOffset = 0
            cellEnum = row.Cells.GetEnumerator
            While cellEnum.MoveNext
                Dim cell As UltraGridCell = cellEnum.Current
                If cell.Text.Length() = 2 Then


                    ' Byte position is row * 16 plus the cell's position among the row's hex
                    ' cells: row 3, third hex cell gives 3 * 16 + 2 = 50. Both buffers must be
                    ' long enough for that index.
                    If File1.buffer(index * 16 + shiftIOffset) <> File2.buffer(index * 16 + shiftIOffset) Then
                        cell.Appearance.ForeColor = GetColor("not equal value")
                        cell.Appearance.FontData.Bold = DefaultableBoolean.True
                    End If

                    shiftIOffset = shiftIOffset + 1

                End If
            End While

            index = index + 1
            ' The pass stops once the row counter passes the last index of the buffer.
            If index > File1.buffer.Length - 1 Then
                Exit While
            End If
        End While

        ' ugrFile2 is marked with the same indexing, so both grids highlight the same byte
        ' positions.
        index = 0
        Dim rowsEnum_2 As RowEnumerator
        Dim cellEnum_2 As CellEnumerator
        rowsEnum_2 = ugrFile2.Rows.GetEnumerator
        While rowsEnum_2.MoveNext
            Dim row As UltraGridRow = rowsEnum_2.Current
            shiftIOffset = 0
            cellEnum_2 = row.Cells.GetEnumerator
            While cellEnum_2.MoveNext
                Dim cell As UltraGridCell = cellEnum_2.Current
                If cell.Text.Length() = 2 Then

                    If File2.buffer(index * 16 + shiftIOffset) <> File1.buffer(index * 16 + shiftIOffset) Then
                        cell.Appearance.ForeColor = GetColor("not equal value")
                        cell.Appearance.FontData.Bold = DefaultableBoolean.True
                    End If

                    shiftIOffset = shiftIOffset + 1

                End If
            End While

            index = index + 1
            If index > File2.buffer.Length - 1 Then
                Exit While
            End If
        End While
    End Sub

    ''' <summary>
    ''' Decides what the context menu offers for the cell under the mouse. The menu is cancelled
    ''' when the mouse is not over a cell in a row, or is over the Offset column. Otherwise it
    ''' stores a pending bookmark for that byte in ViewInfo1 and rebuilds the menu items.
    ''' </summary>
    Private Sub ugr_Openning_File1(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim ugr_Type As System.Type = sender.GetType()
        'Get the mouse position in screen coords

        Dim ScreenPoint As Point = ugrFile1.PointToClient(Control.MousePosition)

        'Get the UltraGrid's overall UIElement
        Dim ugridElement As UltraGridUIElement = ugrFile1.DisplayLayout.UIElement

        '-- now that we have the ugridElement, call ElementFromPoint to get the
        'underlying element that's at the specified location
        Dim Point_New As New Point(ScreenPoint.X, ScreenPoint.Y)
        Dim Element As UIElement = ugridElement.ElementFromPoint(Point_New)

        'Get the "cell" that's associated with the element that was found at the point 
        Dim cls_Cell As UltraGridCell = Nothing
        Try
            cls_Cell = Element.SelectableItem
        Catch ex As Exception
            ' Execution continues past this catch, and the next Try exits because reading Row from
            ' a Nothing cell throws.
            e.Cancel = True
        End Try
        Dim cls_Row As UltraGridRow
        'Get the row that's associated with the cell found at the specified location
        Try
            cls_Row = cls_Cell.Row
        Catch ex As Exception
            e.Cancel = True
            Exit Sub
        End Try

        If cls_Row Is Nothing Then
            'OK, so the thing at the context menu position was not a cell in a row

            e.Cancel = True
            Exit Sub
        End If

        '' Check if the address column is selected
        If cls_Cell.Column.Key = "Offset" Then ' is address column then 

            e.Cancel = True
            Exit Sub

        End If

        Dim bm As New Bookmark
        ' The absolute byte offset is the view start plus the row start plus the column index
        ' minus 1. For example, Offset 4096, row 2, MaxColumns 16 and column index 5 give 4096 +
        ' 32 + 4 = 4132.
        bm.offset = ViewInfo1.Offset + (cls_Row.Index * ViewInfo1.MaxColumns) + cls_Cell.Column.Index - 1
        bm.DataSize = ViewInfo1.DataSize
        bm.id = cls_Cell.Tag
        bm.rowIndex = cls_Row.Index
        bm.cellIndex = cls_Cell.Column.Index
        Try
            ' The cell text is parsed as base 16, so "A7" becomes 167; an overflow cancels the
            ' menu.
            bm.value = Convert.ToUInt32(cls_Cell.Value, 16)
        Catch ex As OverflowException
            e.Cancel = True
            Exit Sub
        End Try
        ViewInfo1.PendingBookmark = bm

        Dim tmpBookmark As New SOLROTIA.DataType.DataTypes.HexEditorBookMarks
        tmpBookmark.Category = "file compare"
        tmpBookmark.time = Now  'Time stamp
        tmpBookmark.viewInfo = ViewInfo1
        tmpBookmark.ugr.rowIndex = cls_Row.Index
        tmpBookmark.ugr.cellIndex = cls_Cell.Column.Index

        ' Items are rebuilt on every opening. A red background is treated as an existing bookmark
        ' and offers Delete and Clear; other cells offer Add. Each Tag passes ViewInfo1 or the
        ' cell on to its click handler.
        ugrFile1.ContextMenuStrip.Items.Clear()
        If cls_Cell.Appearance.BackColor = Color.Red Then
            ugrFile1.ContextMenuStrip.Items.Add("Delete Book Mark", Nothing, AddressOf Delete_BookMark_Click).Tag = ViewInfo1
            ugrFile1.ContextMenuStrip.Items.Add("Clear Background", Nothing, AddressOf Clear_Background_Click).Tag = cls_Cell
        Else
            ugrFile1.ContextMenuStrip.Items.Add("Add Book Mark", Nothing, AddressOf Add_BookMark_Click).Tag = ViewInfo1
        End If
    End Sub

#End Region

End Class
