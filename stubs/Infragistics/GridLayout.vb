' Stands in for the Infragistics WinForms controls: the grid layout, bands and columns of Infragistics.Win.UltraWinGrid.
Namespace Infragistics.Win.UltraWinGrid
    Public Class UltraGridOverride
        Public Property ActiveCellAppearance As Appearance
        Public Property ActiveRowAppearance As Appearance
        Public Property AllowColMoving As AllowColMoving
        Public Property AllowColSwapping As AllowColSwapping
        Public Property AllowUpdate As DefaultableBoolean
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property CardAreaAppearance As Appearance
        Public Property CellAppearance As Appearance
        Public Property CellClickAction As CellClickAction
        Public Property CellPadding As Integer
        Public Property GroupByRowAppearance As Appearance
        Public Property HeaderAppearance As Appearance
        Public Property HeaderCheckBoxVisibility As HeaderCheckBoxVisibility
        Public Property HeaderClickAction As HeaderClickAction
        Public Property HeaderStyle As HeaderStyle
        Public Property InvalidValueBehavior As InvalidValueBehavior
        Public Property RowAppearance As Appearance
        Public Property RowSelectorAppearance As Appearance
        Public Property RowSelectors As DefaultableBoolean
        Public Property SelectedRowAppearance As Appearance
        Public Property SelectTypeRow As SelectType
        Public Property TemplateAddRowAppearance As Appearance
    End Class

    Public Class GroupByBox
        Public Property Appearance As Appearance
        Public Property BandLabelAppearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property PromptAppearance As Appearance
    End Class

    Public Class RowScrollRegion
        Private ReadOnly _layout As UltraGridLayout
        Friend Sub New(layout As UltraGridLayout)
            _layout = layout
        End Sub
        Public Property FirstRow As UltraGridRow
            Get
                Return _layout.Grid?.FirstRow
            End Get
            Set(value As UltraGridRow)
                If _layout.Grid IsNot Nothing Then _layout.Grid.FirstRow = value
            End Set
        End Property
    End Class

    Public Class ValueListsCollection
        Inherits List(Of ValueList)
        Public Function Exists(key As String) As Boolean
            Return Item(key) IsNot Nothing
        End Function
        Public Overloads Function Add(key As String) As ValueList
            Dim v As New ValueList(key)
            Add(v)
            Return v
        End Function
        Default Public Overloads ReadOnly Property Item(key As String) As ValueList
            Get
                Return Find(Function(v) String.Equals(v.Key, key, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class BandsCollection
        Inherits List(Of UltraGridBand)
        Private ReadOnly _layout As UltraGridLayout
        Friend Sub New(layout As UltraGridLayout)
            _layout = layout
        End Sub
        ''' <summary>A designer band takes the place of the empty default band.</summary>
        Public Overloads Sub Add(band As UltraGridBand)
            If Count = 1 AndAlso MyBase.Item(0).Columns.Count = 0 Then RemoveAt(0)
            band.Layout = _layout
            MyBase.Add(band)
        End Sub
        Default Public Overloads ReadOnly Property Item(index As Integer) As UltraGridBand
            Get
                If Count = 0 Then Add(New UltraGridBand("", -1))
                Return MyBase.Item(index)
            End Get
        End Property
    End Class

    Public Class UltraGridLayout
        Friend ReadOnly Grid As UltraGridBase
        Private _autoFit As AutoFitStyle
        Friend Sub New(grid As UltraGridBase)
            Me.Grid = grid
            Bands = New BandsCollection(Me)
        End Sub
        Public ReadOnly Property Bands As BandsCollection
        Public ReadOnly Property BandsSerializer As BandsCollection
            Get
                Return Bands
            End Get
        End Property
        Public ReadOnly Property Override As New UltraGridOverride
        Public ReadOnly Property GroupByBox As New GroupByBox
        Public ReadOnly Property ValueLists As New ValueListsCollection
        ''' <summary>
        ''' Each read builds a new one-element array whose single region passes FirstRow through to
        ''' the grid, so this stub has exactly one row scroll region and keeps no state in it; in
        ''' Infragistics the property is a collection that can hold several row scroll regions.
        ''' </summary>
        Public ReadOnly Property RowScrollRegions As RowScrollRegion()
            Get
                Return {New RowScrollRegion(Me)}
            End Get
        End Property
        Public ReadOnly Property Rows As RowsCollection
            Get
                Return Grid?.Rows
            End Get
        End Property
        Public ReadOnly Property UIElement As UIElement
            Get
                Return New UIElement(Grid)
            End Get
        End Property
        Public Property AutoFitStyle As AutoFitStyle
            Get
                Return _autoFit
            End Get
            Set(value As AutoFitStyle)
                _autoFit = value
                Changed()
            End Set
        End Property
        Public Property Appearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property RowConnectorStyle As RowConnectorStyle
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property Scrollbars As Scrollbars
        Public Property ViewStyle As ViewStyle
        Public Property ViewStyleBand As ViewStyleBand
        Friend Sub Changed()
            Grid?.OnLayoutChanged()
        End Sub
        ''' <summary>A copy of the columns' settings, detached from the grid (for export).</summary>
        Friend Function Clone() As UltraGridLayout
            Dim copy As New UltraGridLayout(Nothing)
            Dim band As New UltraGridBand("", -1)
            copy.Bands.Add(band)
            For Each c In Bands(0).Columns
                band.Columns.Attach(c.Copy())
            Next
            Return copy
        End Function
    End Class

    Public Class SortedColumnsCollection
        Inherits List(Of UltraGridColumn)
        Private ReadOnly _band As UltraGridBand
        Friend Sub New(band As UltraGridBand)
            _band = band
        End Sub
        Public Overloads Sub Clear()
            For Each c In ToArray()
                c.SortIndicator = SortIndicator.None
            Next
        End Sub
        ''' <summary>
        ''' The groupBy argument is ignored, so no group-by rows ever appear, unlike Infragistics,
        ''' where True makes the column a group-by column as well as a sort column; the returned
        ''' index is -1 when the column has no band.
        ''' </summary>
        Public Overloads Function Add(column As UltraGridColumn, descending As Boolean, groupBy As Boolean) As Integer
            column.SortIndicator = If(descending, SortIndicator.Descending, SortIndicator.Ascending)
            Return IndexOf(column)
        End Function
        Friend Sub SetSort(column As UltraGridColumn, sorted As Boolean)
            If sorted Then
                If Not Contains(column) Then MyBase.Add(column)
            Else
                Remove(column)
            End If
            _band.Layout?.Grid?.SortRows()
        End Sub
    End Class

    Public Class UltraGridBand
        Private _colHeadersVisible As Boolean = True
        ''' <summary>
        ''' parentIndex is ignored, so no band hierarchy is built, whereas Infragistics uses it to
        ''' name the parent band, with -1 meaning the root band.
        ''' </summary>
        Public Sub New(key As String, parentIndex As Integer)
            Me.Key = key
            Columns = New ColumnsCollection(Me)
            SortedColumns = New SortedColumnsCollection(Me)
        End Sub
        Friend Layout As UltraGridLayout
        Public ReadOnly Property Key As String
        Public ReadOnly Property Columns As ColumnsCollection
        Public ReadOnly Property SortedColumns As SortedColumnsCollection
        Public ReadOnly Property Override As New UltraGridOverride
        Public Property ColHeadersVisible As Boolean
            Get
                Return _colHeadersVisible
            End Get
            Set(value As Boolean)
                _colHeadersVisible = value
                Changed()
            End Set
        End Property
        Friend Sub Changed()
            Layout?.Changed()
        End Sub
    End Class

    Public Class ColumnsCollection
        Implements IEnumerable(Of UltraGridColumn)
        Private ReadOnly _band As UltraGridBand
        Friend ReadOnly Items As New List(Of UltraGridColumn)
        Friend Sub New(band As UltraGridBand)
            _band = band
        End Sub
        Default Public ReadOnly Property Item(key As String) As UltraGridColumn
            Get
                Dim c = Find(key)
                If c Is Nothing Then Throw New ArgumentException("Key not found: " & key)
                Return c
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As UltraGridColumn
            Get
                Return Items(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Public Function Exists(key As String) As Boolean
            Return Find(key) IsNot Nothing
        End Function
        Public Function Contains(key As String) As Boolean
            Return Find(key) IsNot Nothing
        End Function
        Public Function IndexOf(column As UltraGridColumn) As Integer
            Return Items.IndexOf(column)
        End Function
        ''' <summary>Adds an unbound column, whose values each row keeps.</summary>
        Public Function Add(key As String) As UltraGridColumn
            Dim c As New UltraGridColumn(key) With {.Unbound = True}
            Attach(c)
            _band.Changed()
            Return c
        End Function
        Public Sub AddRange(columns As Object())
            For Each c As UltraGridColumn In columns
                Attach(c)
            Next
            _band.Changed()
        End Sub
        Friend Sub Attach(c As UltraGridColumn)
            c.Band = _band
            If Not c.Header.Explicit Then c.Header.Pos = Items.Count
            Items.Add(c)
        End Sub
        Friend Function InDisplayOrder() As List(Of UltraGridColumn)
            Return Items.Select(Function(c, i) New With {c, i}).OrderBy(Function(x) x.c.Header.Pos).
                ThenBy(Function(x) If(x.c.Header.Explicit, 0, 1)).ThenBy(Function(x) x.i).Select(Function(x) x.c).ToList()
        End Function
        Friend Function Find(key As String) As UltraGridColumn
            Return Items.Find(Function(c) String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function
        ''' <summary>After binding: one column per bound property (designer settings kept by key), then the unbound ones.</summary>
        Friend Sub Merge(props As PropertyDescriptorCollection)
            Dim old = Items.ToList()
            Items.Clear()
            For Each p As PropertyDescriptor In props
                Dim c = old.Find(Function(x) Not x.Unbound AndAlso String.Equals(x.Key, p.Name, StringComparison.OrdinalIgnoreCase))
                If c Is Nothing Then c = New UltraGridColumn(p.Name)
                c.Prop = p
                If c.DataType Is Nothing Then c.DataType = p.PropertyType
                Attach(c)
            Next
            For Each c In old.Where(Function(x) x.Unbound)
                Items.Add(c)
            Next
        End Sub
        Public Function GetEnumerator() As IEnumerator(Of UltraGridColumn) Implements IEnumerable(Of UltraGridColumn).GetEnumerator
            Return Items.ToList().GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class ColumnHeader
        Private _col As UltraGridColumn
        Private _caption, _tip As String
        Friend Pos As Integer, Explicit As Boolean
        Friend Sub New(col As UltraGridColumn)
            _col = col
        End Sub
        Public Property Caption As String
            Get
                Return If(_caption, If(_col.Prop?.DisplayName, _col.Key))
            End Get
            Set(value As String)
                _caption = value
                _col.Changed()
            End Set
        End Property
        Public Property VisiblePosition As Integer
            Get
                Return Pos
            End Get
            Set(value As Integer)
                Pos = value
                Explicit = True
                _col.Changed()
            End Set
        End Property
        Public Property ToolTipText As String
            Get
                Return _tip
            End Get
            Set(value As String)
                _tip = value
                _col.Changed()
            End Set
        End Property
        Public Property Enabled As Boolean = True
        Public Property CheckBoxAlignment As HeaderCheckBoxAlignment
        Public Property CheckBoxSynchronization As HeaderCheckBoxSynchronization
        Public Property CheckBoxVisibility As HeaderCheckBoxVisibility
        Friend Function Copy(col As UltraGridColumn) As ColumnHeader
            Dim h = DirectCast(MemberwiseClone(), ColumnHeader)
            h._col = col
            Return h
        End Function
    End Class

    Public Class UltraGridColumn
        Private _hidden As Boolean, _width, _minWidth As Integer
        Private _format As String, _style As ColumnStyle, _valueList As ValueList, _editor As Object
        Private _activation As Activation, _sort As SortIndicator
        Friend Prop As PropertyDescriptor
        Friend Unbound As Boolean
        Private _header As ColumnHeader
        Public Sub New(key As String)
            Me.Key = key
            _header = New ColumnHeader(Me)
        End Sub
        Public Sub New(key As String, index As Integer)
            Me.New(key)
        End Sub
        Public ReadOnly Property Key As String
        Public Property Band As UltraGridBand
        Public ReadOnly Property Header As ColumnHeader
            Get
                Return _header
            End Get
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return If(Band Is Nothing, -1, Band.Columns.IndexOf(Me))
            End Get
        End Property
        Friend Sub Changed()
            Band?.Changed()
        End Sub
        Private Sub SetAndNotify(Of T)(ByRef field As T, value As T)
            field = value
            Changed()
        End Sub
        Public Property Hidden As Boolean
            Get
                Return _hidden
            End Get
            Set(value As Boolean)
                SetAndNotify(_hidden, value)
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                SetAndNotify(_width, value)
            End Set
        End Property
        Public Property MinWidth As Integer
            Get
                Return _minWidth
            End Get
            Set(value As Integer)
                SetAndNotify(_minWidth, value)
            End Set
        End Property
        Public Property Format As String
            Get
                Return _format
            End Get
            Set(value As String)
                SetAndNotify(_format, value)
            End Set
        End Property
        Public Property Style As ColumnStyle
            Get
                Return _style
            End Get
            Set(value As ColumnStyle)
                SetAndNotify(_style, value)
            End Set
        End Property
        Public Property ValueList As ValueList
            Get
                Return _valueList
            End Get
            Set(value As ValueList)
                SetAndNotify(_valueList, value)
            End Set
        End Property
        ''' <summary>An UltraCombo or UltraDropDown that gives the cells their list.</summary>
        Public Property EditorComponent As Object
            Get
                Return _editor
            End Get
            Set(value As Object)
                SetAndNotify(_editor, value)
            End Set
        End Property
        Public Property CellActivation As Activation
            Get
                Return _activation
            End Get
            Set(value As Activation)
                SetAndNotify(_activation, value)
            End Set
        End Property
        Public Property SortIndicator As SortIndicator
            Get
                Return _sort
            End Get
            Set(value As SortIndicator)
                _sort = value
                Band?.SortedColumns.SetSort(Me, value = SortIndicator.Ascending OrElse value = SortIndicator.Descending)
            End Set
        End Property
        Public Property AutoCompleteMode As AutoCompleteMode
        Public Property InvalidValueBehavior As InvalidValueBehavior
        Public Property AutoSizeMode As ColumnAutoSizeMode
        Public Property DataType As Type
        Public Property DefaultCellValue As Object
        Public Property TabStop As Boolean = True
        Friend ReadOnly Property IsCheck As Boolean
            Get
                Return _style = ColumnStyle.CheckBox OrElse (_style = ColumnStyle.Default AndAlso DataType Is GetType(Boolean))
            End Get
        End Property
        Friend ReadOnly Property HasHeaderCheck As Boolean
            Get
                Return IsCheck AndAlso Header.CheckBoxVisibility <> HeaderCheckBoxVisibility.Never AndAlso
                    (Header.CheckBoxVisibility <> HeaderCheckBoxVisibility.Default OrElse Header.CheckBoxSynchronization <> HeaderCheckBoxSynchronization.Default OrElse
                     (Band?.Layout IsNot Nothing AndAlso Band.Layout.Override.HeaderCheckBoxVisibility = HeaderCheckBoxVisibility.Always))
            End Get
        End Property
        ''' <summary>Checked when every row's value is True, Unchecked when none is, else Indeterminate.</summary>
        Public Function GetHeaderCheckedState(rows As RowsCollection) As CheckState
            Dim vals = rows.Select(Function(r) TypeOf r.Cells(Me).Value Is Boolean AndAlso CBool(r.Cells(Me).Value)).ToList()
            If vals.Count > 0 AndAlso vals.All(Function(v) v) Then Return CheckState.Checked
            If vals.Any(Function(v) v) Then Return CheckState.Indeterminate
            Return CheckState.Unchecked
        End Function
        Friend Function Copy() As UltraGridColumn
            Dim c = DirectCast(MemberwiseClone(), UltraGridColumn)
            c._header = _header.Copy(c)
            Return c
        End Function
    End Class
End Namespace
