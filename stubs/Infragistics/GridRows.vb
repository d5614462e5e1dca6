' Stands in for the Infragistics WinForms controls: rows and cells of Infragistics.Win.UltraWinGrid.
Namespace Infragistics.Win.UltraWinGrid
    Public Class RowEnumerator
        Implements IEnumerator(Of UltraGridRow)
        Private ReadOnly _rows As UltraGridRow()
        Private _i As Integer = -1
        Friend Sub New(rows As UltraGridRow())
            _rows = rows
        End Sub
        Public ReadOnly Property Current As UltraGridRow Implements IEnumerator(Of UltraGridRow).Current
            Get
                Return _rows(_i)
            End Get
        End Property
        Private ReadOnly Property Current1 As Object Implements IEnumerator.Current
            Get
                Return Current
            End Get
        End Property
        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            _i += 1
            Return _i < _rows.Length
        End Function
        Public Sub Reset() Implements IEnumerator.Reset
            _i = -1
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class RowsCollection
        Implements IEnumerable(Of UltraGridRow)
        Friend Items As New List(Of UltraGridRow)
        Default Public ReadOnly Property Item(index As Integer) As UltraGridRow
            Get
                Return Items(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Public Function GetEnumerator() As RowEnumerator
            Return New RowEnumerator(Items.ToArray())
        End Function
        Private Function GetEnumerator1() As IEnumerator(Of UltraGridRow) Implements IEnumerable(Of UltraGridRow).GetEnumerator
            Return GetEnumerator()
        End Function
        Private Function GetEnumerator2() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class SelectedRowsCollection
        Implements IEnumerable(Of UltraGridRow)
        Private ReadOnly _grid As UltraGridBase
        Friend Sub New(grid As UltraGridBase)
            _grid = grid
        End Sub
        Private ReadOnly Property Items As List(Of UltraGridRow)
            Get
                Return _grid.Rows.Items.FindAll(Function(r) r.Selected)
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As UltraGridRow
            Get
                Return Items(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Public Sub Clear()
            For Each r In Items
                r.Selected = False
            Next
        End Sub
        Public Function GetEnumerator() As IEnumerator(Of UltraGridRow) Implements IEnumerable(Of UltraGridRow).GetEnumerator
            Return Items.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Selected
        Friend Sub New(grid As UltraGridBase)
            Rows = New SelectedRowsCollection(grid)
        End Sub
        Public ReadOnly Property Rows As SelectedRowsCollection
    End Class

    Public Class CellsCollection
        Private ReadOnly _row As UltraGridRow
        Friend Sub New(row As UltraGridRow)
            _row = row
        End Sub
        Default Public ReadOnly Property Item(column As UltraGridColumn) As UltraGridCell
            Get
                Dim cell As UltraGridCell = Nothing
                If Not _row.CellMap.TryGetValue(column, cell) Then
                    cell = New UltraGridCell(_row, column)
                    _row.CellMap(column) = cell
                End If
                Return cell
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As UltraGridCell
            Get
                Return Item(_row.Band.Columns(key))
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As UltraGridCell
            Get
                Return Item(_row.Band.Columns(index))
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _row.Band.Columns.Count
            End Get
        End Property
    End Class

    Public Class UltraGridRow
        Friend ReadOnly Grid As UltraGridBase
        Friend ReadOnly CellMap As New Dictionary(Of UltraGridColumn, UltraGridCell)
        Friend ReadOnly UnboundValues As New Dictionary(Of UltraGridColumn, Object)
        Friend Dirty As Boolean, IndexValue As Integer
        Private _selected As Boolean, _activation As Activation
        Friend Sub New(grid As UltraGridBase, listObject As Object)
            Me.Grid = grid
            Me.ListObject = listObject
            Cells = New CellsCollection(Me)
        End Sub
        Public Property ListObject As Object
            Get
                Return _listObject
            End Get
            Friend Set(value As Object)
                _listObject = value
            End Set
        End Property
        Private _listObject As Object
        Public ReadOnly Property Cells As CellsCollection
        ''' <summary>
        ''' Always the layout's first band, whatever the row is; in Infragistics a row reports the
        ''' band it belongs to, which for child rows is not band 0.
        ''' </summary>
        Public ReadOnly Property Band As UltraGridBand
            Get
                Return Grid.DisplayLayout.Bands(0)
            End Get
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return IndexValue
            End Get
        End Property
        Public Property Selected As Boolean
            Get
                Return _selected
            End Get
            Set(value As Boolean)
                If _selected = value Then Return
                _selected = value
                Grid.OnRowSelectedChanged(Me)
            End Set
        End Property
        Friend Sub SetSelected(value As Boolean)
            _selected = value
        End Sub
        Public Property Activation As Activation
            Get
                Return _activation
            End Get
            Set(value As Activation)
                _activation = value
                Grid.OnRowChanged(Me)
            End Set
        End Property
        Public Property ToolTipText As String
        Public ReadOnly Property Appearance As New Appearance
        ''' <summary>Ends any edit of the row and raises AfterRowUpdate if it changed.</summary>
        Public Sub Update()
            Grid.CommitRow(Me)
        End Sub
        ''' <summary>
        ''' Re-sorts every row of the grid, whereas Infragistics moves only this row to its place in
        ''' the current sort order.
        ''' </summary>
        Public Sub RefreshSortPosition()
            Grid.SortRows()
        End Sub
    End Class

    Public Class UltraGridCell
        Private _activation As Activation
        Friend Sub New(row As UltraGridRow, column As UltraGridColumn)
            Me.Row = row
            Me.Column = column
        End Sub
        Public ReadOnly Property Row As UltraGridRow
        Public ReadOnly Property Column As UltraGridColumn
        Public Property Value As Object
            Get
                Return Row.Grid.GetCellValue(Row, Column)
            End Get
            Set(value As Object)
                Row.Grid.SetCellValue(Row, Column, value)
            End Set
        End Property
        ''' <summary>The shown text; while the cell is edited, the text typed so far.</summary>
        Public ReadOnly Property Text As String
            Get
                Return Row.Grid.GetCellText(Me)
            End Get
        End Property
        Public Property Activation As Activation
            Get
                Return _activation
            End Get
            Set(value As Activation)
                _activation = value
                Row.Grid.OnRowChanged(Row)
            End Set
        End Property
        Public ReadOnly Property Appearance As New Appearance
        Friend ReadOnly Property CanEdit As Boolean
            Get
                Return _activation = Activation.AllowEdit AndAlso Row.Activation = Activation.AllowEdit AndAlso Column.CellActivation = Activation.AllowEdit
            End Get
        End Property
    End Class
End Namespace
