' Stand-in for the commercial Infragistics WinForms control library (Infragistics.Win.UltraWinGrid), which cannot be had here.
' UltraGrid is a DataGridView in virtual mode that shows the rows of its DataSource (an UltraDataSource,
' a DataTable/DataView/DataSet or any list); bands, columns, rows and cells read and write that source.

Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinDataSource

Namespace Infragistics.Win.UltraWinGrid

#Region "Enums"
    Public Enum AllowAddNew
        [Default] = 0
        No
        Yes
    End Enum
    Public Enum AllowColMoving
        [Default] = 0
        NotAllowed
        WithinBand
    End Enum
    Public Enum AllowColSizing
        [Default] = 0
        None
        Free
        Synchronized
    End Enum
    Public Enum AllowColSwapping
        [Default] = 0
        NotAllowed
        WithinBand
    End Enum
    Public Enum AutoFitStyle
        None = 0
        ResizeAllColumns
        ExtendLastColumn
    End Enum
    ''' <summary>Holds the grid's ButtonDisplayStyle: a module's nested type is found by its qualified name, while
    ''' a file importing both Infragistics.Win and this namespace gets Infragistics.Win.ButtonDisplayStyle unqualified.</summary>
    Public Module GridEnums
        Public Enum ButtonDisplayStyle
            OnMouseEnter = 0
            Always
            OnCellActivate
            OnRowActivate
        End Enum
    End Module
    Public Enum CellClickAction
        [Default] = 0
        Edit
        RowSelect
        CellSelect
        EditAndSelectText
    End Enum
    Public Enum ColumnStyle
        [Default] = 0
        Edit
        EditButton
        DropDownList
    End Enum
    Public Enum FixedHeaderIndicator
        [Default] = 0
        Button
        None
    End Enum
    Public Enum FixedRowIndicator
        [Default] = 0
        None
        Button
    End Enum
    Public Enum HeaderClickAction
        [Default] = 0
        [Select]
        SortSingle
        SortMulti
    End Enum
    Public Enum RowConnectorStyle
        [Default] = 0
        None
        Solid
    End Enum
    Public Enum ScrollBounds
        ScrollToLastItem = 0
        ScrollToFill
    End Enum
    Public Enum ScrollStyle
        Deferred = 0
        Immediate
    End Enum
    Public Enum Scrollbars
        [Default] = 0
        None
        Horizontal
        Vertical
        Both
        Automatic
    End Enum
    Public Enum SelectType
        [Default] = 0
        None
        [Single]
        Extended
    End Enum
    Public Enum SortIndicator
        None = 0
        Ascending
        Descending
        Disabled
    End Enum
    Public Enum SupportDataErrorInfo
        None = 0
        RowsOnly
        CellsOnly
        RowsAndCells
    End Enum
    Public Enum ViewStyle
        MultiBand = 0
        SingleBand
    End Enum
    Public Enum ViewStyleBand
        Vertical = 0
        Horizontal
        OutlookGroupBy
    End Enum
    Public Enum InvalidValueBehavior
        [Default] = 0
        RetainValueAndFocus
        RevertValue
        RevertValueAndRetainFocus
    End Enum
    Public Enum Activation
        AllowEdit = 0
        ActivateOnly
        NoEdit
        Disabled
    End Enum
    Public Enum GridRowType
        DataRow = 0
        GroupByRow
    End Enum
#End Region

#Region "Layout objects"
    ''' <summary>Settings of a band or of the whole layout (plain holders).</summary>
    Public Class UltraGridOverride
        Public Property ActiveAppearancesEnabled As DefaultableBoolean
        Public Property SelectedAppearancesEnabled As DefaultableBoolean
        Public Property ActiveCellAppearance As AppearanceBase = New Appearance
        Public Property ActiveRowAppearance As AppearanceBase = New Appearance
        Public Property ActiveRowCellAppearance As AppearanceBase = New Appearance
        Public Property AddRowAppearance As AppearanceBase = New Appearance
        Public Property CardAreaAppearance As AppearanceBase = New Appearance
        Public Property CellAppearance As AppearanceBase = New Appearance
        Public Property GroupByRowAppearance As AppearanceBase = New Appearance
        Public Property HeaderAppearance As AppearanceBase = New Appearance
        Public Property RowAppearance As AppearanceBase = New Appearance
        Public Property RowSelectorAppearance As AppearanceBase = New Appearance
        Public Property SelectedCellAppearance As AppearanceBase = New Appearance
        Public Property SelectedRowAppearance As AppearanceBase = New Appearance
        Public Property TemplateAddRowAppearance As AppearanceBase = New Appearance
        Public Property AllowAddNew As AllowAddNew
        Public Property AllowColMoving As AllowColMoving
        Public Property AllowColSizing As AllowColSizing
        Public Property AllowColSwapping As AllowColSwapping
        Public Property AllowDelete As DefaultableBoolean
        Public Property AllowUpdate As DefaultableBoolean
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleFilterRow As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property CellClickAction As CellClickAction
        Public Property CellPadding As Integer
        Public Property FixedHeaderIndicator As FixedHeaderIndicator
        Public Property FixedRowIndicator As FixedRowIndicator
        Public Property HeaderClickAction As HeaderClickAction
        Public Property HeaderStyle As HeaderStyle
        Public Property InvalidValueBehavior As InvalidValueBehavior
        Public Property MaxSelectedCells As Integer
        Public Property MaxSelectedRows As Integer
        Public Property RowSelectors As DefaultableBoolean
        Public Property RowSelectorWidth As Integer
        Public Property RowSpacingBefore As Integer
        Public Property SelectTypeCell As SelectType
        Public Property SelectTypeCol As SelectType
        Public Property SupportDataErrorInfo As SupportDataErrorInfo
    End Class

    Public Class ColumnHeader
        Friend Column As UltraGridColumn
        Private _caption As String
        Public Property VisiblePosition As Integer
        Public Property Fixed As Boolean
        Public Property Height As Integer
        Public Property Tag As Object
        Public Property ToolTipText As String
        Public Property Selected As Boolean
        Public Property Appearance As AppearanceBase = New Appearance

        Public Property Caption As String
            Get
                Return If(_caption, Column.Key)
            End Get
            Set(value As String)
                _caption = value
                Column.Changed()
            End Set
        End Property
    End Class

    Public Class UltraGridColumn
        Friend Band As UltraGridBand
        Friend Unbound As Boolean
        Private _hidden As Boolean
        Private _width As Integer = 100
        Public ReadOnly Property Key As String
        Public ReadOnly Property Header As New ColumnHeader
        Public Property MinWidth As Integer
        Public Property MaxWidth As Integer
        Public Property LockedWidth As Boolean
        Public Property CellAppearance As AppearanceBase = New Appearance
        Public Property SortIndicator As SortIndicator
        Public Property ButtonDisplayStyle As GridEnums.ButtonDisplayStyle
        Public Property CellClickAction As CellClickAction
        Public Property EditorComponent As Object
        Public Property AutoCompleteMode As AutoCompleteMode
        Public Property DataType As Type = GetType(Object)
        Public Property Tag As Object
        Private _style As ColumnStyle
        Private _valueList As Object

        Public Sub New(key As String)
            Me.Key = key
            Header.Column = Me
        End Sub

        Public Sub New(key As String, bandIndex As Integer, valueList As Object, sortPosition As Integer, sortIndicator As SortIndicator, descending As Boolean)
            Me.New(key)
            _valueList = valueList
            Me.SortIndicator = sortIndicator
        End Sub

        Friend Sub Changed()
            If Band IsNot Nothing AndAlso Band.Layout IsNot Nothing Then Band.Layout.Grid.SyncColumns()
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return If(Band Is Nothing, -1, Band.Columns.IndexOf(Me))
            End Get
        End Property

        Public ReadOnly Property HasCellAppearance As Boolean
            Get
                Return CellAppearance IsNot Nothing
            End Get
        End Property

        Public Property Hidden As Boolean
            Get
                Return _hidden
            End Get
            Set(value As Boolean)
                _hidden = value
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                Changed()
            End Set
        End Property

        Public Property Style As ColumnStyle
            Get
                Return _style
            End Get
            Set(value As ColumnStyle)
                _style = value
                Changed()
            End Set
        End Property

        Public Property ValueList As Object
            Get
                Return _valueList
            End Get
            Set(value As Object)
                _valueList = value
                Changed()
            End Set
        End Property
    End Class

    Public Class ColumnsCollection
        Inherits System.Collections.ObjectModel.KeyedCollection(Of String, UltraGridColumn)
        Private ReadOnly _band As UltraGridBand

        Friend Sub New(band As UltraGridBand)
            MyBase.New(StringComparer.OrdinalIgnoreCase)
            _band = band
        End Sub

        Protected Overrides Function GetKeyForItem(item As UltraGridColumn) As String
            Return item.Key
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As UltraGridColumn)
            item.Band = _band
            MyBase.InsertItem(index, item)
        End Sub

        Public Sub AddRange(columns() As Object)
            For Each c As UltraGridColumn In columns
                Add(c)
            Next
        End Sub

        Public Shadows Function GetEnumerator() As ColumnEnumerator
            Return New ColumnEnumerator(Items.GetEnumerator())
        End Function

        ''' <summary>Adds an unbound column; its cells keep their own values.</summary>
        Public Overloads Function Add(key As String) As UltraGridColumn
            Dim c As New UltraGridColumn(key) With {.Unbound = True}
            Add(c)
            c.Changed()
            Return c
        End Function

    End Class

    Public Class UltraGridBand
        Friend Layout As UltraGridLayout
        Public Property Key As String
        Friend ReadOnly ParentIndex As Integer
        Public ReadOnly Property Columns As ColumnsCollection
        Public ReadOnly Property Override As New UltraGridOverride
        Public Property Expandable As Boolean = True
        Public Property Hidden As Boolean

        Public Sub New(key As String, parentIndex As Integer)
            Me.Key = key
            Me.ParentIndex = parentIndex
            Columns = New ColumnsCollection(Me)
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return If(Layout Is Nothing, 0, Layout.Bands.IndexOf(Me))
            End Get
        End Property
    End Class

    Public Class BandsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraGridBand)

        Default Public Overloads ReadOnly Property Item(key As String) As UltraGridBand
            Get
                For Each b As UltraGridBand In Me
                    If String.Equals(b.Key, key, StringComparison.OrdinalIgnoreCase) Then Return b
                Next
                Throw New ArgumentException("No band with key " & key)
            End Get
        End Property
    End Class

    Public Class BandsSerializer
        Private ReadOnly _layout As UltraGridLayout
        Friend Sub New(layout As UltraGridLayout)
            _layout = layout
        End Sub
        Public Sub Add(band As UltraGridBand)
            _layout.AddBand(band)
        End Sub
    End Class

    Public Class GroupByBox
        Public Property Appearance As AppearanceBase = New Appearance
        Public Property BandLabelAppearance As AppearanceBase = New Appearance
        Public Property PromptAppearance As AppearanceBase = New Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property Hidden As Boolean
    End Class

    Public Class EmptyRowSettings
        Public Property ShowEmptyRows As Boolean
    End Class

    Public Class UltraGridLayout
        Friend ReadOnly Grid As UltraGrid
        Public ReadOnly Property Bands As New BandsCollection
        Public ReadOnly Property BandsSerializer As BandsSerializer
        Public ReadOnly Property Override As New UltraGridOverride
        Public ReadOnly Property GroupByBox As New GroupByBox
        Public ReadOnly Property EmptyRowSettings As New EmptyRowSettings
        Public ReadOnly Property UIElement As UltraGridUIElement
        Public Property Appearance As AppearanceBase = New Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public Property InterBandSpacing As Integer
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property RowConnectorColor As Color
        Public Property RowConnectorStyle As RowConnectorStyle
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property Scrollbars As Scrollbars
        Public Property UseFixedHeaders As Boolean
        Public Property ViewStyle As ViewStyle
        Public Property ViewStyleBand As ViewStyleBand
        Public Property SelectionOverlayColor As Color
        Private _autoFit As AutoFitStyle

        Friend Sub New(grid As UltraGrid)
            Me.Grid = grid
            BandsSerializer = New BandsSerializer(Me)
            UIElement = New UltraGridUIElement(grid)
        End Sub

        Public Property AutoFitStyle As AutoFitStyle
            Get
                Return _autoFit
            End Get
            Set(value As AutoFitStyle)
                _autoFit = value
                Grid.SyncColumns()
            End Set
        End Property

        Friend Sub AddBand(band As UltraGridBand)
            band.Layout = Me
            Dim i As Integer = Math.Max(0, band.ParentIndex + 1)
            If i < Bands.Count Then Bands(i) = band Else Bands.Add(band)
            Grid.Rebind(False)
        End Sub

        Friend Function Band0() As UltraGridBand
            If Bands.Count = 0 Then AddBand(New UltraGridBand("Band 0", -1))
            Return Bands(0)
        End Function
    End Class

    ''' <summary>The grid's area on screen; finds the cell or header under a point.</summary>
    Public Class UltraGridUIElement
        Inherits UIElement
        Private ReadOnly _grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub

        Public Overrides Function ElementFromPoint(point As Point) As UIElement
            Return _grid.ElementAt(point)
        End Function
    End Class
#End Region

#Region "Rows and cells"
    Public Class UltraGridCell
        Friend ReadOnly Grid As UltraGrid
        Private _value As Object
        Public ReadOnly Property Row As UltraGridRow
        Public ReadOnly Property Column As UltraGridColumn
        Public Property Tag As Object
        Public Property EditorComponent As Object
        Public Property Hidden As Boolean
        Public Property Style As ColumnStyle
        Public Property ValueList As Object
        Public Property Height As Integer
        Private _appearance As AppearanceBase

        Friend Sub New(row As UltraGridRow, column As UltraGridColumn, grid As UltraGrid)
            Me.Row = row
            Me.Column = column
            Me.Grid = grid
        End Sub

        Public Property Appearance As AppearanceBase
            Get
                If _appearance Is Nothing Then _appearance = New Appearance
                Return _appearance
            End Get
            Set(value As AppearanceBase)
                _appearance = value
                Grid.Invalidate()
            End Set
        End Property

        Public ReadOnly Property HasAppearance As Boolean
            Get
                Return _appearance IsNot Nothing
            End Get
        End Property

        Public Property Value As Object
            Get
                If Column.Unbound OrElse Not Grid.HasField(Column.Key, Row) Then Return _value
                Return Grid.GetField(Row.ListObject, Column.Key)
            End Get
            Set(value As Object)
                If Column.Unbound OrElse Not Grid.HasField(Column.Key, Row) Then
                    _value = value
                    Grid.Invalidate()
                Else
                    Grid.SetField(Row.ListObject, Column.Key, value)
                End If
            End Set
        End Property

        ''' <summary>The text shown: the value list's display text for the value, else the value.</summary>
        Public ReadOnly Property Text As String
            Get
                Dim v As Object = Value
                Dim vl As ValueList = TryCast(If(ValueList, Column.ValueList), ValueList)
                If vl IsNot Nothing Then
                    For Each item As ValueListItem In vl.ValueListItems
                        If Object.Equals(item.DataValue, v) Then Return item.DisplayText
                    Next
                End If
                If v Is Nothing OrElse v Is DBNull.Value Then Return ""
                Return v.ToString()
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Dim dc As DataGridViewCell = Grid.GridCell(Me)
                Return dc IsNot Nothing AndAlso dc.Selected
            End Get
            Set(value As Boolean)
                Dim dc As DataGridViewCell = Grid.GridCell(Me)
                If dc IsNot Nothing Then dc.Selected = value
            End Set
        End Property
    End Class

    ''' <summary>The enumerators the grid's collections hand out (rows, cells, columns).</summary>
    Public Class GridItemEnumerator(Of T)
        Implements IEnumerator(Of T)
        Private ReadOnly _inner As IEnumerator(Of T)
        Friend Sub New(inner As IEnumerator(Of T))
            _inner = inner
        End Sub
        Public ReadOnly Property Current As T Implements IEnumerator(Of T).Current
            Get
                Return _inner.Current
            End Get
        End Property
        Private ReadOnly Property Current1 As Object Implements IEnumerator.Current
            Get
                Return _inner.Current
            End Get
        End Property
        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            Return _inner.MoveNext()
        End Function
        Public Sub Reset() Implements IEnumerator.Reset
            _inner.Reset()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            _inner.Dispose()
        End Sub
    End Class
    Public Class RowEnumerator
        Inherits GridItemEnumerator(Of UltraGridRow)
        Friend Sub New(inner As IEnumerator(Of UltraGridRow))
            MyBase.New(inner)
        End Sub
    End Class
    Public Class CellEnumerator
        Inherits GridItemEnumerator(Of UltraGridCell)
        Friend Sub New(inner As IEnumerator(Of UltraGridCell))
            MyBase.New(inner)
        End Sub
    End Class
    Public Class ColumnEnumerator
        Inherits GridItemEnumerator(Of UltraGridColumn)
        Friend Sub New(inner As IEnumerator(Of UltraGridColumn))
            MyBase.New(inner)
        End Sub
    End Class

    Public Class CellsCollection
        Implements IEnumerable(Of UltraGridCell)
        Private ReadOnly _row As UltraGridRow
        Private ReadOnly _cells As New Dictionary(Of UltraGridColumn, UltraGridCell)

        Friend Sub New(row As UltraGridRow)
            _row = row
        End Sub

        Default Public ReadOnly Property Item(column As Object) As UltraGridCell
            Get
                Dim cols As ColumnsCollection = _row.Band.Columns
                Dim col As UltraGridColumn
                If TypeOf column Is UltraGridColumn Then
                    col = DirectCast(column, UltraGridColumn)
                ElseIf TypeOf column Is String Then
                    col = cols(DirectCast(column, String))
                Else
                    col = cols(Convert.ToInt32(column))
                End If
                Dim cell As UltraGridCell = Nothing
                If Not _cells.TryGetValue(col, cell) Then
                    cell = New UltraGridCell(_row, col, _row.Grid)
                    _cells(col) = cell
                End If
                Return cell
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _row.Band.Columns.Count
            End Get
        End Property

        Friend Function Existing(col As UltraGridColumn) As UltraGridCell
            Dim cell As UltraGridCell = Nothing
            _cells.TryGetValue(col, cell)
            Return cell
        End Function

        Public Function GetEnumerator() As IEnumerator(Of UltraGridCell) Implements IEnumerable(Of UltraGridCell).GetEnumerator
            Return New CellEnumerator(_row.Band.Columns.Select(Function(c) Item(c)).GetEnumerator())
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class UltraGridRow
        Friend ReadOnly Grid As UltraGrid
        Public ReadOnly Property ListObject As Object
        Public ReadOnly Property Cells As CellsCollection
        Public Property Tag As Object
        Private _appearance As AppearanceBase
        Private _cellAppearance As AppearanceBase
        Private _hidden As Boolean
        Private _activation As Activation
        Friend ScreenIndex As Integer
        ' A row of a child band (an UltraDataRow's child rows): its band, its place among its siblings and
        ' its depth; it shows indented under its parent (ScreenIndex is its place on screen).
        Friend BandOf As UltraGridBand
        Friend SiblingIndex As Integer = -1
        Friend Depth As Integer

        Friend Sub New(grid As UltraGrid, listObject As Object)
            Me.Grid = grid
            Me.ListObject = listObject
            Cells = New CellsCollection(Me)
        End Sub

        Public ReadOnly Property Band As UltraGridBand
            Get
                Return If(BandOf, Grid.DisplayLayout.Band0())
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(SiblingIndex < 0, ScreenIndex, SiblingIndex)
            End Get
        End Property

        Public ReadOnly Property IsDataRow As Boolean
            Get
                Return True
            End Get
        End Property

        Public Property Appearance As AppearanceBase
            Get
                If _appearance Is Nothing Then _appearance = New Appearance
                Return _appearance
            End Get
            Set(value As AppearanceBase)
                _appearance = value
                Grid.Invalidate()
            End Set
        End Property

        Public Property CellAppearance As AppearanceBase
            Get
                If _cellAppearance Is Nothing Then _cellAppearance = New Appearance
                Return _cellAppearance
            End Get
            Set(value As AppearanceBase)
                _cellAppearance = value
                Grid.Invalidate()
            End Set
        End Property

        Public ReadOnly Property HasCellAppearance As Boolean
            Get
                Return _cellAppearance IsNot Nothing
            End Get
        End Property

        Friend ReadOnly Property AppearanceOrNothing As AppearanceBase
            Get
                Return If(_appearance, _cellAppearance)
            End Get
        End Property

        Public Property Hidden As Boolean
            Get
                Return _hidden
            End Get
            Set(value As Boolean)
                _hidden = value
                Grid.SyncRowState(Me)
            End Set
        End Property

        Public Property Activation As Activation
            Get
                Return _activation
            End Get
            Set(value As Activation)
                _activation = value
                Grid.SyncRowState(Me)
            End Set
        End Property

        Public ReadOnly Property IsEnabled As Boolean
            Get
                Return _activation <> Activation.Disabled
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return ScreenIndex >= 0 AndAlso ScreenIndex < Grid.BaseRows.Count AndAlso Grid.BaseRows(ScreenIndex).Selected
            End Get
            Set(value As Boolean)
                If ScreenIndex >= 0 AndAlso ScreenIndex < Grid.BaseRows.Count Then Grid.BaseRows(ScreenIndex).Selected = value
            End Set
        End Property

        Public Sub ExpandAncestors()
        End Sub

        Public Sub Refresh()
            Grid.Invalidate()
        End Sub

        Public Function Update() As Boolean
            Return True
        End Function

        Public Function Delete() As Boolean
            Return Grid.DeleteRows(New UltraGridRow() {Me}, False)
        End Function
    End Class

    Public Class RowsCollection
        Implements IEnumerable(Of UltraGridRow)
        Private ReadOnly _grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As UltraGridRow
            Get
                Return _grid.TopRows(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _grid.TopRows.Count
            End Get
        End Property

        ''' <summary>The rows of the band (every band when Nothing).</summary>
        Public Function GetRowEnumerator(rowTypes As GridRowType, band As UltraGridBand, childBand As UltraGridBand) As IEnumerable
            Return _grid.RowList.Where(Function(r) band Is Nothing OrElse r.Band Is band).ToArray()
        End Function

        Public Function GetEnumerator() As IEnumerator(Of UltraGridRow) Implements IEnumerable(Of UltraGridRow).GetEnumerator
            Return New RowEnumerator(DirectCast(_grid.TopRows.ToArray(), IEnumerable(Of UltraGridRow)).GetEnumerator())
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class SelectedCellsCollection
        Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of UltraGridCell)
        Friend Sub New(list As IList(Of UltraGridCell))
            MyBase.New(list)
        End Sub
    End Class

    Public Class Selected
        Private ReadOnly _grid As UltraGrid
        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub
        Public ReadOnly Property Cells As SelectedCellsCollection
            Get
                Dim list As New List(Of UltraGridCell)
                For Each dc As DataGridViewCell In _grid.SelectedCells
                    Dim cell As UltraGridCell = _grid.CellOf(dc.RowIndex, dc.ColumnIndex)
                    If cell IsNot Nothing Then list.Add(cell)
                Next
                Return New SelectedCellsCollection(list)
            End Get
        End Property
    End Class

    Public Class RowScrollRegion
        Private ReadOnly _grid As UltraGrid
        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub
        Public Property ScrollPosition As Integer
            Get
                Return Math.Max(0, _grid.FirstDisplayedScrollingRowIndex)
            End Get
            Set(value As Integer)
                If _grid.BaseRows.Count = 0 Then Return
                value = Math.Max(0, Math.Min(value, _grid.BaseRows.Count - 1))
                If _grid.BaseRows(value).Visible Then _grid.FirstDisplayedScrollingRowIndex = value
            End Set
        End Property
    End Class
#End Region

#Region "Event args"
    Public Class InitializeLayoutEventArgs
        Inherits EventArgs
        Public ReadOnly Property Layout As UltraGridLayout
        Public Sub New(layout As UltraGridLayout)
            Me.Layout = layout
        End Sub
    End Class

    Public Class CellEventArgs
        Inherits EventArgs
        Public ReadOnly Property Cell As UltraGridCell
        Public Sub New(cell As UltraGridCell)
            Me.Cell = cell
        End Sub
    End Class

    Public Class ClickCellEventArgs
        Inherits CellEventArgs
        Public Sub New(cell As UltraGridCell)
            MyBase.New(cell)
        End Sub
    End Class

    Public Class CancelableCellEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property Cell As UltraGridCell
        Public Sub New(cell As UltraGridCell)
            Me.Cell = cell
        End Sub
    End Class

    Public Class RowEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As UltraGridRow
        Public Sub New(row As UltraGridRow)
            Me.Row = row
        End Sub
    End Class

    Public Class DoubleClickRowEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As UltraGridRow
        Public Sub New(row As UltraGridRow)
            Me.Row = row
        End Sub
    End Class

    Public Class BeforeRowsDeletedEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property Rows As UltraGridRow()
        Public Property DisplayPromptMsg As Boolean
        Public Sub New(rows() As UltraGridRow, displayPromptMsg As Boolean)
            Me.Rows = rows
            Me.DisplayPromptMsg = displayPromptMsg
        End Sub
    End Class

    Public Class AfterSelectChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property Type As Type
        Public Sub New(type As Type)
            Me.Type = type
        End Sub
    End Class

    Public Class RowScrollRegionEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowScrollRegion As RowScrollRegion
        Public Sub New(region As RowScrollRegion)
            RowScrollRegion = region
        End Sub
    End Class

    Public Class CancelableLogicalPrintPageEventArgs
        Inherits CancelEventArgs
    End Class
#End Region

    ''' <summary>A grid showing the rows of its DataSource.</summary>
    Public Class UltraGrid
        Inherits DataGridView
        Implements ISupportInitialize

        Public ReadOnly Property DisplayLayout As UltraGridLayout
        Public ReadOnly Property Selected As Selected
        Public ReadOnly Property ActiveRowScrollRegion As RowScrollRegion
        Private ReadOnly _rows As RowsCollection
        Private _dataSource As Object
        Private _dataMember As String = ""
        Private _list As IList
        Private _props As PropertyDescriptorCollection
        Private _uds As UltraDataSource
        Private _rowList As List(Of UltraGridRow)
        Private ReadOnly _rowOf As New Dictionary(Of Object, UltraGridRow)
        Private _syncing As Boolean
        Private _lastActive As Integer = -1
        Private _initializing As Boolean
        Private _dragStarted As Boolean
        Private _boldFont As Font

        Public Event InitializeLayout As EventHandler(Of InitializeLayoutEventArgs)
        Public Event ClickCell As EventHandler(Of ClickCellEventArgs)
        Public Event ClickCellButton As EventHandler(Of CellEventArgs)
        Public Event CellChange As EventHandler(Of CellEventArgs)
        Public Event AfterCellUpdate As EventHandler(Of CellEventArgs)
        Public Event AfterCellListCloseUp As EventHandler(Of CellEventArgs)
        Public Event BeforeCellActivate As EventHandler(Of CancelableCellEventArgs)
        Public Event BeforeCellListDropDown As EventHandler(Of CancelableCellEventArgs)
        Public Event BeforeRowActivate As EventHandler(Of RowEventArgs)
        Public Event BeforeRowDeactivate As CancelEventHandler
        Public Event SelectionDrag As CancelEventHandler
        Public Event AfterRowActivate As EventHandler
        Public Event AfterSelectChange As EventHandler(Of AfterSelectChangeEventArgs)
        Public Event AfterRowRegionScroll As EventHandler(Of RowScrollRegionEventArgs)
        Public Event BeforeRowsDeleted As EventHandler(Of BeforeRowsDeletedEventArgs)
        Public Event DoubleClickRow As EventHandler(Of DoubleClickRowEventArgs)
        Public Event InitializeLogicalPrintPage As EventHandler(Of CancelableLogicalPrintPageEventArgs)
        Public Event MouseEnterElement As EventHandler(Of UIElementEventArgs)

        Public Sub New()
            DisplayLayout = New UltraGridLayout(Me)
            Selected = New Selected(Me)
            ActiveRowScrollRegion = New RowScrollRegion(Me)
            _rows = New RowsCollection(Me)
            VirtualMode = True
            AllowUserToAddRows = False
            AllowUserToResizeRows = False
            RowHeadersWidth = 24
            BackgroundColor = SystemColors.Window
            ' A binding context of its own: Mono's DataGridView rebinds, and moves the current cell to the first, when
            ' its form makes one on first use (a combo cell's Items asks for it as its edit begins), so a pick went elsewhere.
            BindingContext = New BindingContext
        End Sub

        Friend ReadOnly Property BaseRows As DataGridViewRowCollection
            Get
                Return MyBase.Rows
            End Get
        End Property

        Public Shadows ReadOnly Property Rows As RowsCollection
            Get
                Return _rows
            End Get
        End Property

#Region "Data binding"
        Public Shadows Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Rebind(True)
            End Set
        End Property

        Public Shadows Property DataMember As String
            Get
                Return _dataMember
            End Get
            Set(value As String)
                _dataMember = If(value, "")
                Rebind(True)
            End Set
        End Property

        Public Sub DataBind()
            Rebind(True)
        End Sub

        ''' <summary>While the designer initializes the grid, binding waits for EndInit (as the data source's columns
        ''' may come later).</summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Rebind(True)
        End Sub

        ''' <summary>Takes up the data source: its list, its fields and the columns of band 0.</summary>
        Friend Sub Rebind(raiseLayout As Boolean)
            If _initializing Then Return
            If _uds IsNot Nothing Then
                RemoveHandler _uds.Rows.ListChanged, AddressOf OnListChanged
                RemoveHandler _uds.Band.Columns.Changed, AddressOf OnColumnsChanged
            End If
            Dim bl As IBindingList = TryCast(_list, IBindingList)
            If bl IsNot Nothing Then RemoveHandler bl.ListChanged, AddressOf OnListChanged
            _uds = TryCast(_dataSource, UltraDataSource)
            _list = Nothing
            _props = Nothing
            Dim keys As New List(Of String)
            If _uds IsNot Nothing Then
                AddHandler _uds.Rows.ListChanged, AddressOf OnListChanged
                AddHandler _uds.Band.Columns.Changed, AddressOf OnColumnsChanged
                For Each c As UltraDataColumn In _uds.Band.Columns
                    keys.Add(c.Key)
                Next
            ElseIf _dataSource IsNot Nothing Then
                _list = ResolveList(_dataSource, _dataMember)
                _props = If(_list Is Nothing, New PropertyDescriptorCollection(Nothing), ResolveProperties(_list))
                For Each p As PropertyDescriptor In _props
                    If Not GetType(IList).IsAssignableFrom(p.PropertyType) Then keys.Add(p.Name)
                Next
                bl = TryCast(_list, IBindingList)
                If bl IsNot Nothing Then AddHandler bl.ListChanged, AddressOf OnListChanged
            End If
            If _dataSource IsNot Nothing Then
                Dim band As UltraGridBand = If(DisplayLayout.Bands.Count > 0, DisplayLayout.Bands(0), Nothing)
                If band Is Nothing Then
                    band = New UltraGridBand(If(_uds IsNot Nothing, _uds.Band.Key, "Band 0"), -1)
                    band.Layout = DisplayLayout
                    DisplayLayout.Bands.Add(band)
                End If
                For Each c As UltraGridColumn In band.Columns.ToArray()
                    If Not c.Unbound AndAlso Not keys.Contains(c.Key, StringComparer.OrdinalIgnoreCase) Then band.Columns.Remove(c)
                Next
                For Each k As String In keys
                    If Not band.Columns.Contains(k) Then band.Columns.Add(New UltraGridColumn(k))
                    If _uds IsNot Nothing Then band.Columns(k).DataType = _uds.Band.Columns(k).DataType
                    If _props IsNot Nothing Then band.Columns(k).DataType = _props(k).PropertyType
                Next
                If _uds IsNot Nothing Then SyncChildBands(_uds.Band, 0)
            End If
            _rowList = Nothing
            SyncColumns()
            If raiseLayout AndAlso _dataSource IsNot Nothing Then RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(DisplayLayout))
            ' The handler may have moved columns (Header.VisiblePosition).
            SyncColumns()
        End Sub

        ''' <summary>Columns added to or removed from the data source show at once in band 0.</summary>
        Private Sub OnColumnsChanged(sender As Object, e As EventArgs)
            Rebind(False)
        End Sub

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged Then
                Invalidate()
                Return
            End If
            Dim src As IList = SourceList()
            If e.ListChangedType = ListChangedType.ItemAdded AndAlso _rowList IsNot Nothing AndAlso e.NewIndex = _rowList.Count AndAlso src.Count = _rowList.Count + 1 Then
                ' A row added at the end: the grid grows by one row.
                Dim r As New UltraGridRow(Me, src(e.NewIndex)) With {.ScreenIndex = e.NewIndex}
                _rowList.Add(r)
                If r.ListObject IsNot Nothing Then _rowOf(r.ListObject) = r
                If MyBase.Columns.Count > 0 Then MyBase.RowCount = _rowList.Count
                Invalidate()
                Return
            End If
            _rowList = Nothing
            SyncRowCount()
        End Sub

        Private Function SourceList() As IList
            If _uds IsNot Nothing Then Return _uds.Rows
            Return If(_list, New Object() {})
        End Function

        ''' <summary>The grid rows, one per list object; a row keeps its Tag and appearance while its object stays.</summary>
        Friend ReadOnly Property RowList As List(Of UltraGridRow)
            Get
                If _rowList Is Nothing Then
                    Dim src As IList = SourceList()
                    Dim list As New List(Of UltraGridRow)(src.Count)
                    Dim seen As New Dictionary(Of Object, UltraGridRow)
                    For i As Integer = 0 To src.Count - 1
                        Dim o As Object = src(i)
                        Dim r As UltraGridRow = Nothing
                        If o Is Nothing OrElse Not _rowOf.TryGetValue(o, r) Then r = New UltraGridRow(Me, o)
                        r.ScreenIndex = list.Count
                        r.SiblingIndex = i
                        list.Add(r)
                        If o IsNot Nothing Then seen(o) = r
                        AddChildRows(list, seen, r)
                    Next
                    _rowOf.Clear()
                    For Each kv In seen
                        _rowOf(kv.Key) = kv.Value
                    Next
                    _rowList = list
                End If
                Return _rowList
            End Get
        End Property

        ''' <summary>The band-0 rows (grid.Rows).</summary>
        Friend ReadOnly Property TopRows As List(Of UltraGridRow)
            Get
                If RowList.Count = SourceList().Count Then Return RowList
                Return RowList.Where(Function(r) r.Depth = 0).ToList()
            End Get
        End Property

        ''' <summary>The rows of an UltraDataRow's child bands follow it, all expanded, unless its band is not
        ''' Expandable or the child band is Hidden.</summary>
        Private Sub AddChildRows(list As List(Of UltraGridRow), seen As Dictionary(Of Object, UltraGridRow), parent As UltraGridRow)
            Dim dr As UltraDataRow = TryCast(parent.ListObject, UltraDataRow)
            If dr Is Nothing OrElse dr.Owner Is Nothing OrElse Not parent.Band.Expandable Then Return
            For Each cb As UltraDataBand In dr.Band.ChildBands
                Dim band As UltraGridBand = DisplayLayout.Bands.FirstOrDefault(Function(b) String.Equals(b.Key, cb.Key, StringComparison.OrdinalIgnoreCase))
                If band Is Nothing OrElse band.Hidden Then Continue For
                Dim rows As UltraDataRowsCollection = dr.GetChildRows(cb.Key)
                For i As Integer = 0 To rows.Count - 1
                    Dim r As UltraGridRow = Nothing
                    If Not _rowOf.TryGetValue(rows(i), r) Then r = New UltraGridRow(Me, rows(i))
                    r.BandOf = band
                    r.SiblingIndex = i
                    r.Depth = parent.Depth + 1
                    r.ScreenIndex = list.Count
                    list.Add(r)
                    seen(rows(i)) = r
                    AddChildRows(list, seen, r)
                Next
            Next
        End Sub

        ''' <summary>The grid bands of the data source's child bands take their columns from them, as band 0 does.</summary>
        Private Sub SyncChildBands(parent As UltraDataBand, parentIndex As Integer)
            For Each cb As UltraDataBand In parent.ChildBands
                Dim band As UltraGridBand = DisplayLayout.Bands.FirstOrDefault(Function(b) String.Equals(b.Key, cb.Key, StringComparison.OrdinalIgnoreCase))
                If band Is Nothing Then
                    band = New UltraGridBand(cb.Key, parentIndex) With {.Layout = DisplayLayout}
                    DisplayLayout.Bands.Add(band)
                End If
                For Each c As UltraGridColumn In band.Columns.ToArray()
                    If Not c.Unbound AndAlso Not cb.Columns.Contains(c.Key) Then band.Columns.Remove(c)
                Next
                For Each c As UltraDataColumn In cb.Columns
                    If Not band.Columns.Contains(c.Key) Then band.Columns.Add(New UltraGridColumn(c.Key))
                    band.Columns(c.Key).DataType = c.DataType
                Next
                SyncChildBands(cb, band.Index)
            Next
        End Sub

        Friend Function HasField(key As String, Optional row As UltraGridRow = Nothing) As Boolean
            If row IsNot Nothing AndAlso row.Depth > 0 Then Return DirectCast(row.ListObject, UltraDataRow).Band.Columns.Contains(key)
            If _uds IsNot Nothing Then Return _uds.Band.Columns.Contains(key)
            Return _props IsNot Nothing AndAlso _props.Find(key, True) IsNot Nothing
        End Function

        Friend Function GetField(item As Object, key As String) As Object
            If TypeOf item Is UltraDataRow Then Return DirectCast(item, UltraDataRow)(key)
            Return _props.Find(key, True).GetValue(item)
        End Function

        Friend Sub SetField(item As Object, key As String, value As Object)
            If TypeOf item Is UltraDataRow Then
                DirectCast(item, UltraDataRow)(key) = value
            Else
                Dim p As PropertyDescriptor = _props.Find(key, True)
                If value IsNot Nothing AndAlso value IsNot DBNull.Value AndAlso Not p.PropertyType.IsInstanceOfType(value) AndAlso TypeOf value Is IConvertible Then
                    Dim t As Type = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
                    If t IsNot GetType(Object) Then value = Convert.ChangeType(value, t)
                End If
                p.SetValue(item, value)
                If TypeOf item Is DataRowView Then DirectCast(item, DataRowView).EndEdit()
                Invalidate()
            End If
        End Sub
#End Region

#Region "Display"
        Private Function VisibleColumns() As List(Of UltraGridColumn)
            If DisplayLayout.Bands.Count = 0 Then Return New List(Of UltraGridColumn)
            Return DisplayLayout.Bands(0).Columns.OrderBy(Function(c) c.Header.VisiblePosition).ToList()
        End Function

        ''' <summary>Builds the on-screen columns from band 0 and sets the row count.</summary>
        Friend Sub SyncColumns()
            If _syncing Then Return
            _syncing = True
            Try
                Dim cols As List(Of UltraGridColumn) = VisibleColumns()
                Dim same As Boolean = (MyBase.Columns.Count = cols.Count)
                For i As Integer = 0 To cols.Count - 1
                    If Not same Then Exit For
                    If MyBase.Columns(i).Tag IsNot cols(i) OrElse Not ColumnKindFits(MyBase.Columns(i), cols(i)) Then same = False
                Next
                If Not same Then
                    MyBase.Rows.Clear()
                    MyBase.Columns.Clear()
                    For Each c As UltraGridColumn In cols
                        MyBase.Columns.Add(NewGridColumn(c))
                    Next
                End If
                AutoSizeColumnsMode = If(DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
                For i As Integer = 0 To cols.Count - 1
                    Dim dc As DataGridViewColumn = MyBase.Columns(i)
                    Dim c As UltraGridColumn = cols(i)
                    dc.HeaderText = c.Header.Caption
                    dc.Visible = Not c.Hidden
                    dc.ToolTipText = c.Header.ToolTipText
                    If c.MinWidth > 0 Then dc.MinimumWidth = Math.Max(2, c.MinWidth)
                    If AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill Then dc.FillWeight = Math.Max(1, c.Width) Else dc.Width = Math.Max(dc.MinimumWidth, c.Width)
                    If TypeOf dc Is DataGridViewComboBoxColumn Then FillItems(DirectCast(dc, DataGridViewComboBoxColumn).Items, c.ValueList)
                Next
                Dim o As UltraGridOverride = DisplayLayout.Override
                Me.ReadOnly = (o.AllowUpdate = DefaultableBoolean.False)
                SelectionMode = If(o.CellClickAction = CellClickAction.RowSelect, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.RowHeaderSelect)
                RowHeadersVisible = (o.RowSelectors <> DefaultableBoolean.False)
                AllowUserToDeleteRows = (o.AllowDelete <> DefaultableBoolean.False)
            Finally
                _syncing = False
            End Try
            SyncRowCount()
        End Sub

        Private Shared Sub FillItems(items As IList, list As Object)
            items.Clear()
            Dim vl As ValueList = TryCast(list, ValueList)
            If vl Is Nothing Then Return
            For Each item As ValueListItem In vl.ValueListItems
                items.Add(item.DisplayText)
            Next
        End Sub

        ''' <summary>Value errors stay inside the grid (no dialog), as in the grid this stands for.</summary>
        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
        End Sub

        Private Shared Function ColumnKindFits(dc As DataGridViewColumn, c As UltraGridColumn) As Boolean
            Return dc.GetType() Is NewGridColumn(c).GetType()
        End Function

        Private Shared Function NewGridColumn(c As UltraGridColumn) As DataGridViewColumn
            Dim dc As DataGridViewColumn
            If TypeOf c.ValueList Is ValueList Then
                dc = New DataGridViewComboBoxColumn With {.DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton}
            ElseIf c.Style = ColumnStyle.EditButton Then
                dc = New DataGridViewButtonColumn
            ElseIf c.DataType Is GetType(Boolean) Then
                dc = New DataGridViewCheckBoxColumn
            Else
                dc = New DataGridViewTextBoxColumn
            End If
            dc.Name = c.Key
            dc.Tag = c
            dc.SortMode = DataGridViewColumnSortMode.NotSortable
            Return dc
        End Function

        Private Sub SyncRowCount()
            If MyBase.Columns.Count = 0 Then Return
            Dim n As Integer = RowList.Count
            If MyBase.RowCount <> n Then
                If n = 0 Then MyBase.Rows.Clear() Else MyBase.RowCount = n
            End If
            For Each r As UltraGridRow In RowList
                If r.Hidden OrElse r.Activation <> Activation.AllowEdit Then SyncRowState(r)
            Next
            Invalidate()
        End Sub

        Friend Sub SyncRowState(r As UltraGridRow)
            If r.ScreenIndex < 0 OrElse r.ScreenIndex >= MyBase.Rows.Count Then Return
            Dim dr As DataGridViewRow = MyBase.Rows(r.ScreenIndex)
            If CurrentCell IsNot Nothing AndAlso CurrentCell.RowIndex = r.ScreenIndex AndAlso r.Hidden Then CurrentCell = Nothing
            dr.Visible = Not r.Hidden
            dr.ReadOnly = (r.Activation <> Activation.AllowEdit)
            dr.DefaultCellStyle.ForeColor = If(r.Activation = Activation.Disabled, SystemColors.GrayText, Color.Empty)
        End Sub

        Friend Function CellOf(rowIndex As Integer, columnIndex As Integer) As UltraGridCell
            If rowIndex < 0 OrElse rowIndex >= RowList.Count OrElse columnIndex < 0 OrElse columnIndex >= MyBase.Columns.Count Then Return Nothing
            If RowList(rowIndex).Depth > 0 Then Return ChildCellOf(RowList(rowIndex), columnIndex)
            Return RowList(rowIndex).Cells(DirectCast(MyBase.Columns(columnIndex).Tag, UltraGridColumn))
        End Function

        ''' <summary>A child row's visible columns sit one to each visible grid column from the left, its last one
        ''' reaching to the row's end.</summary>
        Private Shared Function ChildColumns(r As UltraGridRow) As List(Of UltraGridColumn)
            Return r.Band.Columns.Where(Function(c) Not c.Hidden).OrderBy(Function(c) c.Header.VisiblePosition).ToList()
        End Function

        Private Function ShownColumns() As List(Of DataGridViewColumn)
            Return MyBase.Columns.Cast(Of DataGridViewColumn)().Where(Function(x) x.Visible).OrderBy(Function(x) x.DisplayIndex).ToList()
        End Function

        Private Function ChildCellOf(r As UltraGridRow, columnIndex As Integer) As UltraGridCell
            Dim cols As List(Of UltraGridColumn) = ChildColumns(r)
            Dim p As Integer = ShownColumns().IndexOf(MyBase.Columns(columnIndex))
            If cols.Count = 0 OrElse p < 0 Then Return Nothing
            Return r.Cells(cols(Math.Min(p, cols.Count - 1)))
        End Function

        ''' <summary>A child row shows its cells as "caption: text", indented under its parent.</summary>
        Protected Overrides Sub OnRowPostPaint(e As DataGridViewRowPostPaintEventArgs)
            MyBase.OnRowPostPaint(e)
            If e.RowIndex < 0 OrElse e.RowIndex >= RowList.Count OrElse RowList(e.RowIndex).Depth = 0 Then Return
            Dim r As UltraGridRow = RowList(e.RowIndex)
            Dim cols As List(Of UltraGridColumn) = ChildColumns(r)
            Dim shown As List(Of DataGridViewColumn) = ShownColumns()
            Dim n As Integer = Math.Min(cols.Count, shown.Count)
            Dim fore As Color = If((e.State And DataGridViewElementStates.Selected) <> 0, DefaultCellStyle.SelectionForeColor, DefaultCellStyle.ForeColor)
            For i As Integer = 0 To n - 1
                Dim left As Integer = GetColumnDisplayRectangle(shown(i).Index, False).Left + If(i = 0, 16 * r.Depth, 0)
                Dim right As Integer = If(i = n - 1, e.RowBounds.Right, GetColumnDisplayRectangle(shown(i + 1).Index, False).Left)
                TextRenderer.DrawText(e.Graphics, cols(i).Header.Caption & ": " & r.Cells(cols(i)).Text, Font, New Rectangle(left, e.RowBounds.Top, right - left, e.RowBounds.Height), fore,
                                      TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis)
            Next
        End Sub

        Friend Function GridCell(cell As UltraGridCell) As DataGridViewCell
            Dim ri As Integer = cell.Row.ScreenIndex
            If ri < 0 OrElse ri >= MyBase.Rows.Count Then Return Nothing
            If cell.Row.Depth > 0 Then
                Dim p As Integer = ChildColumns(cell.Row).IndexOf(cell.Column)
                Dim shown As List(Of DataGridViewColumn) = ShownColumns()
                If p < 0 OrElse shown.Count = 0 Then Return Nothing
                Return Me(shown(Math.Min(p, shown.Count - 1)).Index, ri)
            End If
            For Each dc As DataGridViewColumn In MyBase.Columns
                If dc.Tag Is cell.Column Then Return Me(dc.Index, ri)
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnCellValueNeeded(e As DataGridViewCellValueEventArgs)
            Dim cell As UltraGridCell = CellOf(e.RowIndex, e.ColumnIndex)
            If cell IsNot Nothing Then
                Dim dc As DataGridViewColumn = MyBase.Columns(e.ColumnIndex)
                If TypeOf dc Is DataGridViewComboBoxColumn OrElse TypeOf dc Is DataGridViewButtonColumn OrElse cell.ValueList IsNot Nothing Then
                    e.Value = cell.Text
                Else
                    e.Value = cell.Value
                End If
            End If
            MyBase.OnCellValueNeeded(e)
        End Sub

        Protected Overrides Sub OnCellValuePushed(e As DataGridViewCellValueEventArgs)
            MyBase.OnCellValuePushed(e)
            Dim cell As UltraGridCell = CellOf(e.RowIndex, e.ColumnIndex)
            If cell Is Nothing Then Return
            Dim v As Object = e.Value
            Dim vl As ValueList = TryCast(If(cell.ValueList, cell.Column.ValueList), ValueList)
            If vl IsNot Nothing Then
                For Each item As ValueListItem In vl.ValueListItems
                    If item.DisplayText = CStr(v) Then v = item.DataValue : Exit For
                Next
            End If
            cell.Value = v
            RaiseEvent CellChange(Me, New CellEventArgs(cell))
            RaiseEvent AfterCellUpdate(Me, New CellEventArgs(cell))
        End Sub

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            Dim cell As UltraGridCell = CellOf(e.RowIndex, e.ColumnIndex)
            If cell Is Nothing Then Return
            For Each a As AppearanceBase In New AppearanceBase() {cell.Column.CellAppearance, cell.Row.AppearanceOrNothing, If(cell.HasAppearance, cell.Appearance, Nothing)}
                If a Is Nothing Then Continue For
                If Not a.ForeColor.IsEmpty Then e.CellStyle.ForeColor = a.ForeColor
                If Not a.BackColor.IsEmpty Then e.CellStyle.BackColor = a.BackColor
                If a.FontData.Bold = DefaultableBoolean.True Then
                    If _boldFont Is Nothing OrElse Not _boldFont.FontFamily.Equals(Font.FontFamily) OrElse _boldFont.Size <> Font.Size Then _boldFont = New Font(Font, FontStyle.Bold)
                    e.CellStyle.Font = _boldFont
                End If
            Next
        End Sub

        ''' <summary>A cell whose appearance holds an image shows it at its left.</summary>
        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso e.RowIndex < RowList.Count AndAlso RowList(e.RowIndex).Depth > 0 AndAlso Not e.Handled Then
                ' A child row's cells get their background only; OnRowPostPaint writes the row.
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
                e.Handled = True
                Return
            End If
            Dim cell As UltraGridCell = CellOf(e.RowIndex, e.ColumnIndex)
            If cell Is Nothing OrElse e.Handled Then Return
            Dim img As Image = TryCast(If(cell.HasAppearance, cell.Appearance.Image, Nothing), Image)
            If img Is Nothing Then img = TryCast(cell.Column.CellAppearance.Image, Image)
            If img Is Nothing Then Return
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim h As Integer = Math.Min(img.Height, e.CellBounds.Height - 2)
            e.Graphics.DrawImage(img, e.CellBounds.X + 1, e.CellBounds.Y + (e.CellBounds.Height - h) \ 2, h * img.Width \ Math.Max(1, img.Height), h)
            e.Handled = True
        End Sub
#End Region

#Region "Active row and cell"
        Public Property ActiveRow As UltraGridRow
            Get
                If CurrentCell Is Nothing OrElse CurrentCell.RowIndex >= RowList.Count Then Return Nothing
                Return RowList(CurrentCell.RowIndex)
            End Get
            Set(value As UltraGridRow)
                If value Is Nothing Then
                    CurrentCell = Nothing
                ElseIf value.ScreenIndex < MyBase.Rows.Count Then
                    Dim col As DataGridViewColumn = MyBase.Columns.Cast(Of DataGridViewColumn)().Where(Function(x) x.Visible).OrderBy(Function(x) x.DisplayIndex).FirstOrDefault()
                    If col IsNot Nothing Then CurrentCell = Me(col.Index, value.ScreenIndex)
                End If
            End Set
        End Property

        Public Property ActiveCell As UltraGridCell
            Get
                If CurrentCell Is Nothing Then Return Nothing
                Return CellOf(CurrentCell.RowIndex, CurrentCell.ColumnIndex)
            End Get
            Set(value As UltraGridCell)
                CurrentCell = If(value Is Nothing, Nothing, GridCell(value))
            End Set
        End Property

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            Dim ri As Integer = If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex)
            If ri <> _lastActive Then
                _lastActive = ri
                If ri >= 0 AndAlso ri < RowList.Count Then
                    RaiseEvent BeforeRowActivate(Me, New RowEventArgs(RowList(ri)))
                    RaiseEvent AfterRowActivate(Me, EventArgs.Empty)
                End If
            End If
        End Sub

        Protected Overrides Sub OnCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            Dim cell As UltraGridCell = CellOf(e.RowIndex, e.ColumnIndex)
            If cell IsNot Nothing AndAlso cell.Style = ColumnStyle.DropDownList AndAlso TypeOf cell.ValueList Is ValueList AndAlso
               Not TypeOf MyBase.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
                ' A cell with its own list drops the list down instead of a text editor.
                e.Cancel = True
                Dim a As New CancelableCellEventArgs(cell)
                RaiseEvent BeforeCellListDropDown(Me, a)
                If Not a.Cancel AndAlso cell.Row.Activation = Activation.AllowEdit Then ShowCellList(cell, GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False))
                Return
            End If
            If cell IsNot Nothing Then
                Dim a As New CancelableCellEventArgs(cell)
                RaiseEvent BeforeCellActivate(Me, a)
                If cell.Row.Activation <> Activation.AllowEdit Then a.Cancel = True
                If TypeOf MyBase.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn AndAlso Not a.Cancel Then
                    RaiseEvent BeforeCellListDropDown(Me, a)
                    FillItems(DirectCast(Me(e.ColumnIndex, e.RowIndex), DataGridViewComboBoxCell).Items, If(cell.ValueList, cell.Column.ValueList))
                End If
                e.Cancel = a.Cancel
            End If
            MyBase.OnCellBeginEdit(e)
        End Sub

        Private Sub ShowCellList(cell As UltraGridCell, rect As Rectangle)
            Dim menu As New ContextMenuStrip
            For Each item As ValueListItem In DirectCast(cell.ValueList, ValueList).ValueListItems
                Dim chosen As ValueListItem = item
                menu.Items.Add(item.DisplayText, Nothing, Sub()
                                                              cell.Value = chosen.DataValue
                                                              RaiseEvent CellChange(Me, New CellEventArgs(cell))
                                                              RaiseEvent AfterCellListCloseUp(Me, New CellEventArgs(cell))
                                                          End Sub)
            Next
            menu.Show(Me, rect.Left, rect.Bottom)
        End Sub

        Protected Overrides Sub OnCellEndEdit(e As DataGridViewCellEventArgs)
            MyBase.OnCellEndEdit(e)
            Dim cell As UltraGridCell = CellOf(e.RowIndex, e.ColumnIndex)
            If cell IsNot Nothing AndAlso TypeOf MyBase.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
                RaiseEvent AfterCellListCloseUp(Me, New CellEventArgs(cell))
            End If
        End Sub

        Protected Overrides Sub OnRowValidating(e As DataGridViewCellCancelEventArgs)
            MyBase.OnRowValidating(e)
            Dim a As New CancelEventArgs
            RaiseEvent BeforeRowDeactivate(Me, a)
            If a.Cancel Then e.Cancel = True
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            _dragStarted = False
            MyBase.OnMouseDown(e)
        End Sub

        ''' <summary>A move with the left button held over the cells starts a selection drag, once per press.</summary>
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If e.Button = MouseButtons.Left AndAlso Not _dragStarted AndAlso HitTest(e.X, e.Y).Type = DataGridViewHitTestType.Cell Then
                _dragStarted = True
                Dim a As New CancelEventArgs
                RaiseEvent SelectionDrag(Me, a)
                If a.Cancel Then Return
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnSelectionChanged(e As EventArgs)
            MyBase.OnSelectionChanged(e)
            RaiseEvent AfterSelectChange(Me, New AfterSelectChangeEventArgs(If(SelectionMode = DataGridViewSelectionMode.FullRowSelect, GetType(UltraGridRow), GetType(UltraGridCell))))
        End Sub
#End Region

#Region "Mouse and keyboard"
        Protected Overrides Sub OnCellClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            Dim cell As UltraGridCell = CellOf(e.RowIndex, e.ColumnIndex)
            If cell IsNot Nothing Then RaiseEvent ClickCell(Me, New ClickCellEventArgs(cell))
        End Sub

        Protected Overrides Sub OnCellContentClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellContentClick(e)
            Dim cell As UltraGridCell = CellOf(e.RowIndex, e.ColumnIndex)
            If cell IsNot Nothing AndAlso TypeOf MyBase.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then
                RaiseEvent ClickCellButton(Me, New CellEventArgs(cell))
            End If
        End Sub

        Protected Overrides Sub OnCellDoubleClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            If e.RowIndex >= 0 AndAlso e.RowIndex < RowList.Count Then RaiseEvent DoubleClickRow(Me, New DoubleClickRowEventArgs(RowList(e.RowIndex)))
        End Sub

        ''' <summary>With ShowEmptyRows, the area below the rows holds empty rows: the empty row (Index -1) at a
        ''' hit there, Nothing elsewhere.</summary>
        Private Function EmptyRowAt(hit As HitTestInfo) As UltraGridRow
            If DisplayLayout.EmptyRowSettings.ShowEmptyRows AndAlso hit.Type = DataGridViewHitTestType.None Then Return New UltraGridRow(Me, Nothing) With {.ScreenIndex = -1}
            Return Nothing
        End Function

        ''' <summary>A double-click below the rows raises DoubleClickRow for an empty row.</summary>
        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim empty As UltraGridRow = EmptyRowAt(HitTest(e.X, e.Y))
            If empty IsNot Nothing Then RaiseEvent DoubleClickRow(Me, New DoubleClickRowEventArgs(empty))
        End Sub

        Protected Overrides Sub OnCellMouseEnter(e As DataGridViewCellEventArgs)
            MyBase.OnCellMouseEnter(e)
            Dim el As UIElement = ElementOf(e.RowIndex, e.ColumnIndex)
            If el IsNot Nothing Then RaiseEvent MouseEnterElement(Me, New UIElementEventArgs(el))
        End Sub

        Protected Overrides Sub OnScroll(e As ScrollEventArgs)
            MyBase.OnScroll(e)
            If e.ScrollOrientation = ScrollOrientation.VerticalScroll Then RaiseEvent AfterRowRegionScroll(Me, New RowScrollRegionEventArgs(ActiveRowScrollRegion))
        End Sub

        Protected Overrides Sub OnUserDeletingRow(e As DataGridViewRowCancelEventArgs)
            ' The row leaves the data source, which then shrinks the grid; the grid's own removal is cancelled.
            e.Cancel = True
            Dim rows As UltraGridRow() = (From r As DataGridViewRow In SelectedRows Where r.Index < RowList.Count Select RowList(r.Index)).ToArray()
            If rows.Length = 0 AndAlso e.Row.Index < RowList.Count Then rows = New UltraGridRow() {RowList(e.Row.Index)}
            DeleteRows(rows, True)
        End Sub

        Friend Function DeleteRows(rows() As UltraGridRow, prompt As Boolean) As Boolean
            Dim a As New BeforeRowsDeletedEventArgs(rows, prompt)
            RaiseEvent BeforeRowsDeleted(Me, a)
            If a.Cancel Then Return False
            If a.DisplayPromptMsg AndAlso MessageBox.Show(String.Format("You have selected {0} row(s) for deletion. Choose Yes to delete the row(s) or No to exit.", rows.Length),
                                                         "Delete Rows", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Return False
            For Each r As UltraGridRow In rows
                If TypeOf r.ListObject Is UltraDataRow Then
                    _uds.Rows.Remove(DirectCast(r.ListObject, UltraDataRow))
                ElseIf TypeOf r.ListObject Is DataRowView Then
                    DirectCast(r.ListObject, DataRowView).Delete()
                ElseIf _list IsNot Nothing AndAlso Not _list.IsFixedSize Then
                    _list.Remove(r.ListObject)
                End If
            Next
            _rowList = Nothing
            SyncRowCount()
            Return True
        End Function

        Friend Function ElementOf(rowIndex As Integer, columnIndex As Integer) As UIElement
            If rowIndex >= 0 AndAlso columnIndex >= 0 Then
                Dim cell As UltraGridCell = CellOf(rowIndex, columnIndex)
                If cell Is Nothing Then Return Nothing
                Return New TextUIElementBase With {.Rect = GetCellDisplayRectangle(columnIndex, rowIndex, False), .SelectableItem = cell, .Control = Me}
            ElseIf rowIndex = -1 AndAlso columnIndex >= 0 Then
                Return New UIElement With {.Rect = GetCellDisplayRectangle(columnIndex, -1, False), .SelectableItem = DirectCast(MyBase.Columns(columnIndex).Tag, UltraGridColumn).Header, .Control = Me}
            ElseIf rowIndex >= 0 AndAlso rowIndex < RowList.Count Then
                Return New UIElement With {.Rect = GetRowDisplayRectangle(rowIndex, False), .SelectableItem = RowList(rowIndex), .Control = Me}
            End If
            Return Nothing
        End Function

        Friend Function ElementAt(point As Point) As UIElement
            If Not ClientRectangle.Contains(point) Then Return Nothing
            Dim hit As HitTestInfo = HitTest(point.X, point.Y)
            Dim el As UIElement = ElementOf(hit.RowIndex, hit.ColumnIndex)
            Dim empty As UltraGridRow = If(el Is Nothing, EmptyRowAt(hit), Nothing)
            If empty IsNot Nothing Then
                ' Below the rows: the empty row's cell under the column at that point.
                For Each dc As DataGridViewColumn In ShownColumns()
                    Dim r As Rectangle = GetColumnDisplayRectangle(dc.Index, False)
                    If point.X >= r.Left AndAlso point.X < r.Right Then Return New UIElement With {.Rect = r, .Control = Me, .SelectableItem = empty.Cells(DirectCast(dc.Tag, UltraGridColumn))}
                Next
            End If
            Return If(el, New UIElement With {.Rect = ClientRectangle, .Control = Me})
        End Function
#End Region

    End Class

End Namespace
