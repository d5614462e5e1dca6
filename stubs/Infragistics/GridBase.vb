' Stands in for the Infragistics WinForms controls: data binding shared by UltraGrid, UltraCombo and UltraDropDown.
Imports System.Data
Imports System.Globalization

Namespace Infragistics.Win.UltraWinGrid
    Friend Class ValueComparer
        Implements IComparer(Of Object)
        Public Shared ReadOnly Instance As New ValueComparer
        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer(Of Object).Compare
            Dim nx = x Is Nothing OrElse IsDBNull(x), ny = y Is Nothing OrElse IsDBNull(y)
            If nx OrElse ny Then Return If(nx, If(ny, 0, -1), 1)
            If x.GetType() Is y.GetType() AndAlso TypeOf x Is IComparable Then Return DirectCast(x, IComparable).CompareTo(y)
            Return String.Compare(x.ToString(), y.ToString(), StringComparison.CurrentCulture)
        End Function
    End Class

    ''' <summary>Binds a list (DataTable, DataView, BindingSource...) and keeps one row object per list item.</summary>
    Public MustInherit Class UltraGridBase
        Inherits Control
        Implements ISupportInitialize
        Private _dataSource As Object, _dataMember As String = ""
        Private _list As IList
        Private ReadOnly _rowMap As New Dictionary(Of Object, UltraGridRow)
        Friend LayoutSuspended As Boolean
        Public Event InitializeLayout As EventHandler(Of InitializeLayoutEventArgs)

        Protected Sub New()
            DisplayLayout = New UltraGridLayout(Me)
            Rows = New RowsCollection
            Selected = New Selected(Me)
        End Sub
        Public ReadOnly Property DisplayLayout As UltraGridLayout
        Public ReadOnly Property Rows As RowsCollection
        Public ReadOnly Property Selected As Selected
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                SetDataBinding(value, _dataMember)
            End Set
        End Property
        Public Property DataMember As String
            Get
                Return _dataMember
            End Get
            Set(value As String)
                SetDataBinding(_dataSource, value)
            End Set
        End Property

        ''' <summary>Binds the list, merges its fields into band 0's columns, loads the rows and raises InitializeLayout.</summary>
        Public Sub SetDataBinding(dataSource As Object, dataMember As String)
            Dim bl = TryCast(_list, IBindingList)
            If bl IsNot Nothing Then RemoveHandler bl.ListChanged, AddressOf OnListChanged
            _dataSource = dataSource
            _dataMember = If(dataMember, "")
            _list = Nothing
            _rowMap.Clear()
            If dataSource IsNot Nothing Then
                _list = TryCast(ListBindingHelper.GetList(dataSource, _dataMember), IList)
                ' Only band 0 is filled, from the list's own item properties, so child lists never
                ' get bands of their own. The Infragistics grid shows related tables as child
                ' bands.
                DisplayLayout.Bands(0).Columns.Merge(ListBindingHelper.GetListItemProperties(_list))
                bl = TryCast(_list, IBindingList)
                If bl IsNot Nothing Then AddHandler bl.ListChanged, AddressOf OnListChanged
            End If
            LoadRows()
            LayoutSuspended = True
            Try
                RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(DisplayLayout))
            Finally
                LayoutSuspended = False
            End Try
            OnLayoutChanged()
            OnBound()
        End Sub

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            Dim row As UltraGridRow = Nothing
            If e.ListChangedType = ListChangedType.ItemChanged AndAlso e.NewIndex >= 0 AndAlso e.NewIndex < _list.Count AndAlso
                _rowMap.TryGetValue(RowKey(_list(e.NewIndex)), row) AndAlso Rows.Items.Contains(row) Then
                OnRowChanged(row)
            Else
                LoadRows()
            End If
        End Sub

        Private Shared Function RowKey(item As Object) As Object
            Dim drv = TryCast(item, DataRowView)
            Return If(drv Is Nothing, item, drv.Row)
        End Function

        Friend Sub LoadRows()
            Dim items As New List(Of UltraGridRow)
            If _list IsNot Nothing Then
                For i = 0 To _list.Count - 1
                    Dim item = _list(i), row As UltraGridRow = Nothing
                    If Not _rowMap.TryGetValue(RowKey(item), row) Then
                        row = New UltraGridRow(Me, item)
                        _rowMap(RowKey(item)) = row
                    End If
                    row.ListObject = item
                    items.Add(row)
                Next
            End If
            Rows.Items = items
            SortRows()
        End Sub

        ''' <summary>Orders the rows by the band's sorted columns (stable), then refreshes the view.</summary>
        Friend Sub SortRows()
            Dim items As IEnumerable(Of UltraGridRow) = Rows.Items
            Dim ordered As IOrderedEnumerable(Of UltraGridRow) = Nothing
            For Each c In DisplayLayout.Bands(0).SortedColumns
                Dim col = c, desc = c.SortIndicator = SortIndicator.Descending
                Dim key As Func(Of UltraGridRow, Object) = Function(r) r.Cells(col).Value
                If ordered Is Nothing Then
                    ordered = If(desc, items.OrderByDescending(key, ValueComparer.Instance), items.OrderBy(key, ValueComparer.Instance))
                Else
                    ordered = If(desc, ordered.ThenByDescending(key, ValueComparer.Instance), ordered.ThenBy(key, ValueComparer.Instance))
                End If
            Next
            If ordered IsNot Nothing Then Rows.Items = ordered.ToList()
            For i = 0 To Rows.Items.Count - 1
                Rows.Items(i).IndexValue = i
            Next
            OnRowsChanged()
        End Sub

        Friend Function GetCellValue(row As UltraGridRow, col As UltraGridColumn) As Object
            If col.Prop IsNot Nothing AndAlso Not col.Unbound Then Return col.Prop.GetValue(row.ListObject)
            Dim v As Object = Nothing
            Return If(row.UnboundValues.TryGetValue(col, v), v, col.DefaultCellValue)
        End Function

        Friend Sub SetCellValue(row As UltraGridRow, col As UltraGridColumn, value As Object)
            If col.Prop IsNot Nothing AndAlso Not col.Unbound Then
                If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "" AndAlso col.Prop.PropertyType IsNot GetType(String)) Then value = DBNull.Value
                Dim drv = TryCast(row.ListObject, DataRowView)
                If drv IsNot Nothing Then drv.Row(col.Prop.Name) = value Else col.Prop.SetValue(row.ListObject, value)
            Else
                row.UnboundValues(col) = value
            End If
            row.Dirty = True
            OnCellChanged(row, col)
        End Sub

        Friend Overridable Function GetCellText(cell As UltraGridCell) As String
            Return FormatValue(cell.Column, cell.Value)
        End Function

        Friend Shared Function FormatValue(col As UltraGridColumn, v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Dim item = col.ValueList?.ValueListItems.Find(Function(x) Equals(x.DataValue, v))
            If item IsNot Nothing Then Return item.DisplayText
            Dim f = TryCast(v, IFormattable)
            If f IsNot Nothing AndAlso Not String.IsNullOrEmpty(col.Format) Then Return f.ToString(col.Format, CultureInfo.CurrentCulture)
            If TypeOf v Is Date AndAlso CDate(v).TimeOfDay = TimeSpan.Zero Then Return CDate(v).ToShortDateString()
            Return Convert.ToString(v, CultureInfo.CurrentCulture)
        End Function

        Friend Overridable Sub OnRowsChanged()
        End Sub
        Friend Overridable Sub OnRowChanged(row As UltraGridRow)
        End Sub
        Friend Overridable Sub OnCellChanged(row As UltraGridRow, col As UltraGridColumn)
            OnRowChanged(row)
        End Sub
        Friend Overridable Sub OnLayoutChanged()
        End Sub
        Friend Overridable Sub OnRowSelectedChanged(row As UltraGridRow)
        End Sub
        Friend Overridable Sub OnBound()
        End Sub
        Friend Overridable Sub CommitRow(row As UltraGridRow)
            row.Dirty = False
        End Sub
        Friend Overridable Property FirstRow As UltraGridRow

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            LayoutSuspended = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            LayoutSuspended = False
            OnLayoutChanged()
        End Sub
    End Class
End Namespace
