' Stand-in for the commercial Infragistics WinForms control library (Infragistics.Win.UltraWinDataSource), which cannot be had here.
' An in-memory table: a band of columns and the rows that a grid shows.

Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinDataSource

    Public Class UltraDataColumn
        Public Property Key As String
        Public Property DataType As Type = GetType(String)
        Public Property DefaultValue As Object
        Public Property [ReadOnly] As DefaultableBoolean
        Public Property Tag As Object

        Public Sub New(key As String)
            Me.Key = key
        End Sub
    End Class

    Public Class UltraDataColumnsCollection
        Inherits System.Collections.ObjectModel.KeyedCollection(Of String, UltraDataColumn)

        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub

        Friend Event Changed As EventHandler

        Protected Overrides Function GetKeyForItem(item As UltraDataColumn) As String
            Return item.Key
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As UltraDataColumn)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Overloads Function Add(key As String) As UltraDataColumn
            Return Add(key, GetType(String))
        End Function
        Public Overloads Function Add(key As String, dataType As Type) As UltraDataColumn
            Dim c As New UltraDataColumn(key) With {.DataType = dataType}
            MyBase.Add(c)
            Return c
        End Function
        Public Sub AddRange(columns() As Object)
            For Each c As UltraDataColumn In columns
                MyBase.Add(c)
            Next
        End Sub
    End Class

    Public Class UltraDataBandsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraDataBand)
        Public Sub AddRange(bands() As Object)
            For Each b As UltraDataBand In bands
                Add(b)
            Next
        End Sub
    End Class

    Public Class UltraDataBand
        Public Property Key As String
        Public ReadOnly Property Columns As New UltraDataColumnsCollection
        Public ReadOnly Property ChildBands As New UltraDataBandsCollection

        Public Sub New(key As String)
            Me.Key = key
        End Sub
    End Class

    ''' <summary>A row: one value per column of its band.</summary>
    Public Class UltraDataRow
        Private ReadOnly _values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Friend Owner As UltraDataRowsCollection
        Public Property Tag As Object
        Public Property ParentRow As UltraDataRow

        Public ReadOnly Property Band As UltraDataBand
            Get
                Return Owner.Band
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.IndexOf(Me))
            End Get
        End Property

        Default Public Property Item(column As Object) As Object
            Get
                Dim col As UltraDataColumn = ColumnOf(column)
                Dim v As Object = Nothing
                If _values.TryGetValue(col.Key, v) Then Return v
                Return col.DefaultValue
            End Get
            Set(value As Object)
                Dim col As UltraDataColumn = ColumnOf(column)
                If value IsNot Nothing AndAlso value IsNot DBNull.Value AndAlso col.DataType IsNot Nothing AndAlso
                   Not col.DataType.IsInstanceOfType(value) AndAlso TypeOf value Is IConvertible Then
                    value = Convert.ChangeType(value, col.DataType)
                End If
                _values(col.Key) = value
                If Owner IsNot Nothing Then Owner.OnChanged(ListChangedType.ItemChanged, -1)
            End Set
        End Property

        Private ReadOnly _children As New Dictionary(Of String, UltraDataRowsCollection)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>The rows of a child band under this row (created empty on first use).</summary>
        Public Function GetChildRows(childBandKey As String) As UltraDataRowsCollection
            Dim rows As UltraDataRowsCollection = Nothing
            If Not _children.TryGetValue(childBandKey, rows) Then
                Dim childBand As UltraDataBand = Band.ChildBands.FirstOrDefault(Function(b) String.Equals(b.Key, childBandKey, StringComparison.OrdinalIgnoreCase))
                rows = New UltraDataRowsCollection(If(childBand, New UltraDataBand(childBandKey)), Me)
                _children(childBandKey) = rows
            End If
            Return rows
        End Function

        Private Function ColumnOf(column As Object) As UltraDataColumn
            If TypeOf column Is UltraDataColumn Then Return DirectCast(column, UltraDataColumn)
            If TypeOf column Is String Then Return Band.Columns(DirectCast(column, String))
            Return Band.Columns(Convert.ToInt32(column))
        End Function
    End Class

    Public Class UltraDataRowsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraDataRow)

        Friend ReadOnly Band As UltraDataBand
        Friend Event ListChanged As ListChangedEventHandler

        Friend ReadOnly ParentRow As UltraDataRow

        Friend Sub New(band As UltraDataBand, Optional parentRow As UltraDataRow = Nothing)
            Me.Band = band
            Me.ParentRow = parentRow
        End Sub

        Friend Sub OnChanged(type As ListChangedType, index As Integer)
            RaiseEvent ListChanged(Me, New ListChangedEventArgs(type, index))
            ' A change under a row reaches the listeners of the top rows (a grid shows child rows under their parent).
            If ParentRow IsNot Nothing AndAlso ParentRow.Owner IsNot Nothing Then ParentRow.Owner.OnChanged(If(type = ListChangedType.ItemChanged, type, ListChangedType.Reset), -1)
        End Sub

        Public Overloads Function Add() As UltraDataRow
            Dim row As New UltraDataRow
            MyBase.Add(row)
            Return row
        End Function

        Public Overloads Function Add(cellValues() As Object) As UltraDataRow
            Dim row As New UltraDataRow
            MyBase.Add(row)
            For i As Integer = 0 To Math.Min(cellValues.Length, Band.Columns.Count) - 1
                row(i) = cellValues(i)
            Next
            Return row
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As UltraDataRow)
            item.Owner = Me
            If ParentRow IsNot Nothing Then item.ParentRow = ParentRow
            MyBase.InsertItem(index, item)
            OnChanged(ListChangedType.ItemAdded, index)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            OnChanged(ListChangedType.ItemDeleted, index)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged(ListChangedType.Reset, -1)
        End Sub
    End Class

    ''' <summary>The band of columns and the rows a grid bound to it shows.</summary>
    Public Class UltraDataSource
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Band As New UltraDataBand("Band 0")
        Public ReadOnly Property Rows As UltraDataRowsCollection
        Public Property AllowAdd As Boolean = True
        Public Property AllowDelete As Boolean = True

        Public Sub New()
            Rows = New UltraDataRowsCollection(Band)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
