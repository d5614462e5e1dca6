' Stands in for the Infragistics WinForms controls: UltraGrid, shown by a virtual-mode DataGridView.
Imports System.Globalization

Namespace Infragistics.Win.UltraWinGrid
    ''' <summary>A DataGridView that lets its owner take keys first (drop-down lists).</summary>
    Friend Class GridView
        Inherits DataGridView
        Friend KeyHandler As Func(Of Keys, Boolean)
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If KeyHandler IsNot Nothing AndAlso KeyHandler(keyData) Then Return True
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

    Public Class UltraGrid
        Inherits UltraGridBase
        Private ReadOnly _view As New GridView
        Private ReadOnly _popup As New DropDownPopup
        Private _sync, _headerPending, _settingEdit As Boolean
        Private _activeRow As UltraGridRow, _activeCell As UltraGridCell
        Private _editBox As TextBox, _popTexts As New List(Of String)
        Public Event BeforeExitEditMode As EventHandler(Of BeforeExitEditModeEventArgs)
        Public Event BeforeRowActivate As EventHandler(Of RowEventArgs)
        Public Event AfterRowUpdate As EventHandler(Of RowEventArgs)
        Public Event AfterHeaderCheckStateChanged As EventHandler(Of AfterHeaderCheckStateChangedEventArgs)

        Public Sub New()
            With _view
                .Dock = DockStyle.Fill
                .VirtualMode = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .BackgroundColor = SystemColors.Window
                .RowHeadersWidth = 24
                .KeyHandler = AddressOf PopupKey
            End With
            Controls.Add(_view)
            AddHandler _view.CellValueNeeded, AddressOf View_CellValueNeeded
            AddHandler _view.CellValuePushed, AddressOf View_CellValuePushed
            AddHandler _view.CellFormatting, AddressOf View_CellFormatting
            AddHandler _view.CellToolTipTextNeeded, Sub(s, e) If e.RowIndex >= 0 AndAlso e.RowIndex < Rows.Count AndAlso Not String.IsNullOrEmpty(Rows(e.RowIndex).ToolTipText) Then e.ToolTipText = Rows(e.RowIndex).ToolTipText
            AddHandler _view.CellBeginEdit, Sub(s, e) e.Cancel = DisplayLayout.Override.AllowUpdate = DefaultableBoolean.False OrElse Not CellAt(e.RowIndex, e.ColumnIndex).CanEdit
            AddHandler _view.CellValidating, AddressOf View_CellValidating
            AddHandler _view.CellEndEdit, Sub(s, e) _popup.Close()
            AddHandler _view.RowEnter, AddressOf View_RowEnter
            AddHandler _view.CurrentCellChanged, AddressOf View_CurrentCellChanged
            AddHandler _view.CurrentCellDirtyStateChanged, Sub(s, e) If _view.IsCurrentCellDirty AndAlso TypeOf _view.CurrentCell Is DataGridViewCheckBoxCell Then _view.CommitEdit(DataGridViewDataErrorContexts.Commit)
            AddHandler _view.DataError, Sub(s, e) e.ThrowException = False
            AddHandler _view.SelectionChanged, AddressOf View_SelectionChanged
            AddHandler _view.ColumnHeaderMouseClick, AddressOf View_ColumnHeaderMouseClick
            AddHandler _view.EditingControlShowing, AddressOf View_EditingControlShowing
            AddHandler _view.MouseDown, Sub(s, e) OnMouseDown(e)
            _popup.Picked = AddressOf PickListItem
            _popup.ClosedUp = Sub() TryCast(ActiveCell?.Column.EditorComponent, UltraDropDownBase)?.OnAfterCloseUp()
        End Sub

        Private Function ColOf(viewIndex As Integer) As UltraGridColumn
            Return DirectCast(_view.Columns(viewIndex).Tag, UltraGridColumn)
        End Function
        Private Function ViewCol(col As UltraGridColumn) As DataGridViewColumn
            Return _view.Columns.Cast(Of DataGridViewColumn).FirstOrDefault(Function(c) c.Tag Is col)
        End Function
        Private Function CellAt(rowIndex As Integer, colIndex As Integer) As UltraGridCell
            Return Rows(rowIndex).Cells(ColOf(colIndex))
        End Function

#Region "Active row and cell"
        Public Property ActiveRow As UltraGridRow
            Get
                Return _activeRow
            End Get
            Set(value As UltraGridRow)
                If value Is _activeRow Then Return
                If value IsNot Nothing Then RaiseEvent BeforeRowActivate(Me, New RowEventArgs(value))
                _activeRow = value
                _activeCell = Nothing
                MoveCurrent()
            End Set
        End Property
        Public Property ActiveCell As UltraGridCell
            Get
                Return _activeCell
            End Get
            Set(value As UltraGridCell)
                If value IsNot Nothing AndAlso value.Row IsNot _activeRow Then RaiseEvent BeforeRowActivate(Me, New RowEventArgs(value.Row))
                _activeCell = value
                _activeRow = value?.Row
                MoveCurrent()
            End Set
        End Property
        ''' <summary>Puts the view's current cell on the active cell (or the active row's first shown cell).</summary>
        Private Sub MoveCurrent()
            If _view.IsCurrentCellInEditMode AndAlso _activeCell IsNot Nothing AndAlso _view.CurrentCell IsNot Nothing AndAlso
                _view.CurrentCell.RowIndex = _activeCell.Row.Index Then Return
            _sync = True
            Try
                If _activeRow Is Nothing OrElse _activeRow.Index >= _view.RowCount Then
                    _view.CurrentCell = Nothing
                Else
                    Dim vc = If(_activeCell Is Nothing, Nothing, ViewCol(_activeCell.Column))
                    If vc Is Nothing OrElse Not vc.Visible Then vc = _view.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
                    If vc IsNot Nothing Then _view.CurrentCell = _view(vc.Index, _activeRow.Index)
                End If
            Catch ex As InvalidOperationException
            Finally
                _sync = False
            End Try
        End Sub
        Private Sub View_RowEnter(sender As Object, e As DataGridViewCellEventArgs)
            If Not _sync AndAlso e.RowIndex < Rows.Count AndAlso Rows(e.RowIndex) IsNot _activeRow Then RaiseEvent BeforeRowActivate(Me, New RowEventArgs(Rows(e.RowIndex)))
        End Sub
        Private Sub View_CurrentCellChanged(sender As Object, e As EventArgs)
            If _sync Then Return
            Dim cc = _view.CurrentCell, left = _activeRow
            If cc Is Nothing OrElse cc.RowIndex >= Rows.Count Then
                _activeRow = Nothing
                _activeCell = Nothing
            Else
                _activeCell = CellAt(cc.RowIndex, cc.ColumnIndex)
                _activeRow = _activeCell.Row
            End If
            If left IsNot Nothing AndAlso left IsNot _activeRow Then CommitRow(left)
        End Sub
#End Region

#Region "Values, colours and edits"
        Private Sub View_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs)
            If e.RowIndex >= Rows.Count Then Return
            Try
                Dim cell = CellAt(e.RowIndex, e.ColumnIndex)
                If cell.Column.IsCheck Then
                    e.Value = TypeOf cell.Value Is Boolean AndAlso CBool(cell.Value)
                Else
                    e.Value = FormatValue(cell.Column, cell.Value)
                End If
            Catch ex As DataException
            End Try
        End Sub

        Private Sub View_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs)
            If e.RowIndex >= Rows.Count Then Return
            Dim cell = CellAt(e.RowIndex, e.ColumnIndex)
            Try
                ' Text that will not convert is dropped, and the cell keeps its old value with no
                ' error shown, whereas UltraGrid raises its CellDataError event for such input.
                cell.Value = If(cell.Column.IsCheck, CBool(e.Value), FromText(cell.Column, Convert.ToString(e.Value)))
            Catch ex As FormatException
            Catch ex As InvalidCastException
            Catch ex As OverflowException
            End Try
        End Sub

        ''' <summary>Turns edited text into a value of the column's type (a list's display text into its value).</summary>
        Private Shared Function FromText(col As UltraGridColumn, text As String) As Object
            Dim item = col.ValueList?.ValueListItems.Find(Function(x) String.Equals(x.DisplayText, text, StringComparison.OrdinalIgnoreCase))
            If item IsNot Nothing Then Return item.DataValue
            Dim t = If(Nullable.GetUnderlyingType(If(col.DataType, GetType(String))), If(col.DataType, GetType(String)))
            If t Is GetType(String) OrElse t Is GetType(Object) Then Return text
            If text.Trim() = "" Then Return DBNull.Value
            If t Is GetType(Decimal) OrElse t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Short) Then
                Return Convert.ChangeType(Decimal.Parse(text, NumberStyles.Any, CultureInfo.CurrentCulture), t)
            End If
            Return Convert.ChangeType(text, t, CultureInfo.CurrentCulture)
        End Function

        Private Sub View_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.RowIndex >= Rows.Count Then Return
            Dim cell = CellAt(e.RowIndex, e.ColumnIndex), row = cell.Row
            Dim back = cell.Appearance.ShownBackColor
            If back.IsEmpty Then back = row.Appearance.ShownBackColor
            If Not back.IsEmpty Then e.CellStyle.BackColor = back
            Dim fore = If(cell.Appearance.ForeColor.IsEmpty, row.Appearance.ForeColor, cell.Appearance.ForeColor)
            If Not fore.IsEmpty Then e.CellStyle.ForeColor = fore
            If row.Activation = Activation.Disabled OrElse cell.Activation = Activation.Disabled OrElse cell.Column.CellActivation = Activation.Disabled Then e.CellStyle.ForeColor = SystemColors.GrayText
        End Sub

        Friend Overrides Function GetCellText(cell As UltraGridCell) As String
            If cell Is _activeCell AndAlso _editBox IsNot Nothing AndAlso _view.IsCurrentCellInEditMode AndAlso _view.EditingControl Is _editBox Then Return _editBox.Text
            Return MyBase.GetCellText(cell)
        End Function

        Private Sub View_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
            If _sync OrElse Not _view.IsCurrentCellInEditMode OrElse e.RowIndex >= Rows.Count Then Return
            Dim args As New BeforeExitEditModeEventArgs
            RaiseEvent BeforeExitEditMode(Me, args)
            If args.Cancel Then
                e.Cancel = True
                Return
            End If
            Dim cell = CellAt(e.RowIndex, e.ColumnIndex), col = cell.Column
            Dim text = Convert.ToString(e.FormattedValue)
            If text = "" OrElse Not (col.Style = ColumnStyle.DropDownValidate OrElse col.InvalidValueBehavior = InvalidValueBehavior.RevertValue OrElse
                col.InvalidValueBehavior = InvalidValueBehavior.RevertValueAndRetainFocus) Then Return
            Dim texts = ListTexts(col)
            If texts Is Nothing OrElse texts.Contains(text, StringComparer.OrdinalIgnoreCase) Then Return
            If _editBox IsNot Nothing Then _editBox.Text = FormatValue(col, cell.Value)
            e.Cancel = col.InvalidValueBehavior <> InvalidValueBehavior.RevertValue
        End Sub

        Friend Overrides Sub CommitRow(row As UltraGridRow)
            If row Is _activeRow AndAlso _view.IsCurrentCellInEditMode AndAlso Not _sync Then _view.EndEdit()
            If Not row.Dirty Then Return
            row.Dirty = False
            RaiseEvent AfterRowUpdate(Me, New RowEventArgs(row))
        End Sub
#End Region

#Region "Model to view"
        Friend Overrides Sub OnRowsChanged()
            _sync = True
            Try
                If _view.RowCount <> Rows.Count AndAlso _view.Columns.Count > 0 Then
                    If _view.IsCurrentCellInEditMode Then _view.CancelEdit()
                    If Rows.Count = 0 Then _view.Rows.Clear() Else _view.RowCount = Rows.Count
                End If
                _view.ClearSelection()
                For Each r In Rows.Items.Where(Function(x) x.Selected)
                    _view.Rows(r.Index).Selected = True
                Next
            Finally
                _sync = False
            End Try
            If _activeRow IsNot Nothing AndAlso Not Rows.Items.Contains(_activeRow) Then
                _activeRow = Nothing
                _activeCell = Nothing
            End If
            MoveCurrent()
            _view.Invalidate()
            QueueHeaders()
        End Sub

        Friend Overrides Sub OnRowChanged(row As UltraGridRow)
            If row.Index < _view.RowCount Then _view.InvalidateRow(row.Index)
        End Sub

        Friend Overrides Sub OnCellChanged(row As UltraGridRow, col As UltraGridColumn)
            If row.Cells(col) Is _activeCell AndAlso _editBox IsNot Nothing AndAlso _view.IsCurrentCellInEditMode AndAlso _view.EditingControl Is _editBox Then
                _settingEdit = True
                _editBox.Text = FormatValue(col, row.Cells(col).Value)
                _settingEdit = False
            End If
            OnRowChanged(row)
            If col.HasHeaderCheck Then QueueHeaders()
        End Sub

        Friend Overrides Sub OnRowSelectedChanged(row As UltraGridRow)
            If _sync OrElse row.Index >= _view.RowCount Then Return
            _sync = True
            Try
                _view.Rows(row.Index).Selected = row.Selected
            Finally
                _sync = False
            End Try
        End Sub

        Private Sub View_SelectionChanged(sender As Object, e As EventArgs)
            If _sync Then Return
            Dim sel As New HashSet(Of Integer)(_view.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) r.Index))
            For Each r In Rows.Items
                r.SetSelected(sel.Contains(r.Index))
            Next
        End Sub

        Friend Overrides Property FirstRow As UltraGridRow
            Get
                Dim i = _view.FirstDisplayedScrollingRowIndex
                Return If(i >= 0 AndAlso i < Rows.Count, Rows(i), Nothing)
            End Get
            Set(value As UltraGridRow)
                Try
                    If value IsNot Nothing AndAlso value.Index < _view.RowCount Then _view.FirstDisplayedScrollingRowIndex = value.Index
                Catch ex As InvalidOperationException
                End Try
            End Set
        End Property

        ''' <summary>Makes one view column per band column and applies the columns' settings.</summary>
        Friend Overrides Sub OnLayoutChanged()
            If _sync OrElse LayoutSuspended Then Return
            Dim rebuild As Boolean
            _sync = True
            Try
                Dim band = DisplayLayout.Bands(0), ov = DisplayLayout.Override
                Dim order = band.Columns.InDisplayOrder()
                rebuild = Not _view.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Tag).SequenceEqual(order) OrElse
                    order.Any(Function(c) (TypeOf ViewCol(c) Is DataGridViewCheckBoxColumn) <> c.IsCheck)
                If rebuild Then
                    _view.Rows.Clear()
                    _view.Columns.Clear()
                    For Each uc In order
                        ' Every column other than a check column is a plain text box. A drop-down
                        ' column shows no arrow button, and its list opens only on F4, Alt+Down or
                        ' typing under a Default, Suggest or SuggestAppend auto-complete mode,
                        ' unlike UltraGrid, which draws a drop-down button in the cell.
                        Dim vc = If(uc.IsCheck, New DataGridViewCheckBoxColumn(), CType(New DataGridViewTextBoxColumn(), DataGridViewColumn))
                        vc.Tag = uc
                        vc.Name = uc.Key
                        vc.SortMode = DataGridViewColumnSortMode.NotSortable
                        vc.ValueType = If(uc.IsCheck, GetType(Boolean), GetType(String))
                        _view.Columns.Add(vc)
                    Next
                End If
                For Each uc In order
                    Dim vc = ViewCol(uc)
                    vc.Visible = Not uc.Hidden
                    vc.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    If uc.MinWidth > 0 Then vc.MinimumWidth = uc.MinWidth
                    If uc.Width > 0 Then vc.Width = uc.Width
                    vc.ToolTipText = If(uc.Header.ToolTipText, "")
                    vc.ReadOnly = uc.CellActivation <> Activation.AllowEdit
                Next
                Dim shown = order.Where(Function(c) Not c.Hidden).ToList()
                If DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns Then
                    For Each c In shown
                        ' DataGridView splits the free width among fill columns by FillWeight,
                        ' which this code never sets. So the widths from the band do not carry
                        ' over as proportions, the way UltraGrid's ResizeAllColumns keeps them.
                        ViewCol(c).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    Next
                ElseIf DisplayLayout.AutoFitStyle = AutoFitStyle.ExtendLastColumn AndAlso shown.Count > 0 Then
                    ViewCol(shown.Last()).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                End If
                _view.ColumnHeadersVisible = band.ColHeadersVisible
                _view.RowHeadersVisible = ov.RowSelectors <> DefaultableBoolean.False
                _view.MultiSelect = ov.SelectTypeRow <> SelectType.Single AndAlso ov.SelectTypeRow <> SelectType.SingleAutoDrag
                _view.SelectionMode = If(ov.CellClickAction = CellClickAction.RowSelect, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.RowHeaderSelect)
            Finally
                _sync = False
            End Try
            If rebuild Then OnRowsChanged()
            UpdateHeaders()
        End Sub

        Private Sub QueueHeaders()
            If _headerPending OrElse Not IsHandleCreated Then Return
            _headerPending = True
            BeginInvoke(New MethodInvoker(Sub()
                                              _headerPending = False
                                              UpdateHeaders()
                                          End Sub))
        End Sub

        ''' <summary>Header text is the caption; a header check box shows as [x], [ ] or [-] before it.</summary>
        Private Sub UpdateHeaders()
            For Each vc As DataGridViewColumn In _view.Columns
                Dim uc = DirectCast(vc.Tag, UltraGridColumn), text = uc.Header.Caption
                If uc.HasHeaderCheck Then
                    Dim st = uc.GetHeaderCheckedState(Rows)
                    text = If(st = CheckState.Checked, "[x] ", If(st = CheckState.Unchecked, "[ ] ", "[-] ")) & text
                End If
                If vc.HeaderText <> text Then vc.HeaderText = text
            Next
        End Sub

        Private Sub View_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            Dim col = ColOf(e.ColumnIndex)
            If Not col.HasHeaderCheck Then Return
            _view.EndEdit()
            Dim value = col.GetHeaderCheckedState(Rows) <> CheckState.Checked
            For Each r In Rows.Items
                If r.Cells(col).CanEdit Then r.Cells(col).Value = value
            Next
            UpdateHeaders()
            RaiseEvent AfterHeaderCheckStateChanged(Me, New AfterHeaderCheckStateChangedEventArgs(col, Rows))
        End Sub

        Friend Function ElementAt(pt As Point) As UIElement
            Dim hit = _view.HitTest(pt.X, pt.Y)
            ' A point on a row header or outside the cells gives an element that holds only the
            ' grid, so GetContext(GetType(UltraGridRow)) gives Nothing there, whereas an UltraGrid
            ' row selector's element yields its row.
            If hit.ColumnIndex < 0 Then Return New UIElement(Me)
            Dim col = ColOf(hit.ColumnIndex)
            If hit.RowIndex < 0 OrElse hit.RowIndex >= Rows.Count Then Return New UIElement(col)
            Dim row = Rows(hit.RowIndex)
            Return New UIElement(row.Cells(col), row, col)
        End Function
#End Region

#Region "Cell drop-down lists (EditorComponent, ValueList)"
        Private Sub View_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
            If _editBox IsNot Nothing Then
                RemoveHandler _editBox.TextChanged, AddressOf EditBox_TextChanged
                RemoveHandler _editBox.MouseWheel, AddressOf EditBox_MouseWheel
            End If
            _editBox = TryCast(e.Control, TextBox)
            If _editBox Is Nothing Then Return
            AddHandler _editBox.TextChanged, AddressOf EditBox_TextChanged
            AddHandler _editBox.MouseWheel, AddressOf EditBox_MouseWheel
        End Sub

        Private Sub EditBox_MouseWheel(sender As Object, e As MouseEventArgs)
            If _popup.Visible Then _popup.Wheel(e.Delta)
        End Sub

        Private Sub EditBox_TextChanged(sender As Object, e As EventArgs)
            If _settingEdit OrElse _activeCell Is Nothing OrElse Not _view.IsCurrentCellInEditMode Then Return
            Dim mode = _activeCell.Column.AutoCompleteMode
            If mode = AutoCompleteMode.None OrElse mode = AutoCompleteMode.Append Then Return
            ShowList(True)
        End Sub

        Private Function PopupKey(keys As Keys) As Boolean
            If Not _view.IsCurrentCellInEditMode OrElse _activeCell Is Nothing Then Return False
            If _popup.Visible Then Return _popup.HandleKey(keys)
            If keys = Keys.F4 OrElse keys = (Keys.Alt Or Keys.Down) Then Return ShowList(False)
            Return False
        End Function

        Private Function ListTexts(col As UltraGridColumn) As List(Of String)
            Dim dd = TryCast(col.EditorComponent, UltraDropDownBase)
            If dd IsNot Nothing Then Return dd.Rows.Items.SelectMany(Function(r) {dd.RowText(r), Convert.ToString(dd.RowValue(r))}).ToList()
            Return col.ValueList?.ValueListItems.Select(Function(v) v.DisplayText).ToList()
        End Function

        ''' <summary>Drops the active cell's list under it; while typing, the editor's FilterRow decides each row.</summary>
        Private Function ShowList(typing As Boolean) As Boolean
            Dim col = _activeCell.Column, text = If(_editBox?.Text, "")
            Dim dd = TryCast(col.EditorComponent, UltraDropDownBase)
            Dim cells As New List(Of String())
            _popTexts.Clear()
            If dd IsNot Nothing Then
                For Each r In dd.DropItems(text, typing)
                    _popTexts.Add(Convert.ToString(dd.RowValue(r)))
                    cells.Add(dd.PopupCells(r))
                Next
                dd.FillPopup(_popup, cells)
            ElseIf col.ValueList IsNot Nothing Then
                For Each v In col.ValueList.ValueListItems
                    If typing AndAlso Not v.DisplayText.StartsWith(text, StringComparison.OrdinalIgnoreCase) Then Continue For
                    _popTexts.Add(v.DisplayText)
                    cells.Add({v.DisplayText})
                Next
                _popup.SetRows(cells, {0}, Nothing)
            Else
                Return False
            End If
            If cells.Count = 0 Then
                _popup.Close()
            Else
                Dim r = _view.RectangleToScreen(_view.GetCellDisplayRectangle(_view.CurrentCell.ColumnIndex, _view.CurrentCell.RowIndex, False))
                _popup.ShowUnder(Me, r, If(dd Is Nothing, r.Width, dd.PopupWidth(r.Width)))
            End If
            Return True
        End Function

        Private Sub PickListItem(index As Integer)
            If _editBox Is Nothing Then Return
            _settingEdit = True
            _editBox.Text = _popTexts(index)
            _editBox.SelectAll()
            _settingEdit = False
            _view.NotifyCurrentCellDirty(True)
            _popup.Close()
        End Sub
#End Region
    End Class
End Namespace
