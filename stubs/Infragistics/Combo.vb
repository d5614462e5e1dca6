' Stands in for the Infragistics WinForms controls: UltraCombo and UltraDropDown (a text box with a drop-down grid of bound rows).
Namespace Infragistics.Win.UltraWinGrid
    ''' <summary>The dropped-down list: drawn rows of cells; never takes the focus, so typing goes on in the text box.</summary>
    Friend Class DropDownPopup
        Inherits Control
        Private Const VisibleRowCount As Integer = 12, ScrollBarWidth As Integer = 12
        Private _rows As New List(Of String())
        Private _widths As Integer() = {}
        Private _headers As String()
        Private _top As Integer
        Friend Index As Integer = -1
        Friend Picked As Action(Of Integer), ClosedUp As Action

        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
            BackColor = SystemColors.Window
            Visible = False
        End Sub
        Private ReadOnly Property RowH As Integer
            Get
                Return Font.Height + 4
            End Get
        End Property
        Private ReadOnly Property HeadH As Integer
            Get
                Return If(_headers Is Nothing, 0, RowH)
            End Get
        End Property
        Friend Sub SetRows(rows As List(Of String()), widths As Integer(), headers As String())
            _rows = rows
            _widths = widths
            _headers = headers
            _top = 0
            Index = -1
            Invalidate()
        End Sub

        ''' <summary>Shows the list on the anchor's form, under (or above) the given screen rectangle.</summary>
        Friend Sub ShowUnder(anchor As Control, screenRect As Rectangle, width As Integer)
            Dim f = anchor.FindForm()
            If f Is Nothing Then Return
            If Parent IsNot f Then f.Controls.Add(Me)
            Font = anchor.Font
            Dim h = HeadH + RowH * Math.Max(1, Math.Min(VisibleRowCount, _rows.Count)) + 2
            Dim p = f.PointToClient(New Point(screenRect.Left, screenRect.Bottom))
            If p.Y + h > f.ClientSize.Height AndAlso p.Y - screenRect.Height - h >= 0 Then p.Y -= screenRect.Height + h
            Bounds = New Rectangle(p, New Size(Math.Max(width, 40), h))
            Visible = True
            BringToFront()
            Invalidate()
        End Sub
        Friend Sub Close()
            If Not Visible Then Return
            Visible = False
            ClosedUp?.Invoke()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics, y = 1
            If _headers IsNot Nothing Then
                DrawRow(g, _headers, y, SystemColors.Control, SystemColors.ControlText)
                y += RowH
            End If
            For i = _top To Math.Min(_rows.Count, _top + VisibleRowCount) - 1
                DrawRow(g, _rows(i), y, If(i = Index, SystemColors.Highlight, SystemColors.Window), If(i = Index, SystemColors.HighlightText, SystemColors.WindowText))
                y += RowH
            Next
            If _rows.Count > VisibleRowCount Then
                Dim area = Height - HeadH - 2
                g.FillRectangle(SystemBrushes.ControlDark, Width - ScrollBarWidth + 3, HeadH + 1 + area * _top \ _rows.Count, ScrollBarWidth - 6, Math.Max(6, area * VisibleRowCount \ _rows.Count))
            End If
            g.DrawRectangle(SystemPens.WindowFrame, 0, 0, Width - 1, Height - 1)
        End Sub
        Private Sub DrawRow(g As Graphics, cells As String(), y As Integer, back As Color, fore As Color)
            Using b As New SolidBrush(back)
                g.FillRectangle(b, 1, y, Width - 2, RowH)
            End Using
            Dim x = 3, right = Width - If(_rows.Count > VisibleRowCount, ScrollBarWidth, 2)
            For c = 0 To cells.Length - 1
                Dim w = If(c = cells.Length - 1 OrElse c >= _widths.Length, right - x, _widths(c))
                TextRenderer.DrawText(g, cells(c), Font, New Rectangle(x, y, Math.Max(0, Math.Min(w, right - x) - 3), RowH), fore,
                                      TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
                x += w
            Next
        End Sub

        Private Function RowAt(y As Integer) As Integer
            Return If(y <= HeadH, -1, _top + (y - 1 - HeadH) \ RowH)
        End Function
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            Dim i = RowAt(e.Y)
            If i >= 0 AndAlso i < _rows.Count AndAlso i <> Index Then
                Index = i
                Invalidate()
            End If
        End Sub
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If _rows.Count > VisibleRowCount AndAlso e.X >= Width - ScrollBarWidth Then
                Scroll(If(e.Y < Height \ 2, -VisibleRowCount, VisibleRowCount))
                Return
            End If
            Dim i = RowAt(e.Y)
            If i >= 0 AndAlso i < _rows.Count Then Picked?.Invoke(i)
        End Sub
        Friend Sub Wheel(delta As Integer)
            Scroll(-3 * Math.Sign(delta))
        End Sub
        Private Overloads Sub Scroll(by As Integer)
            _top = Math.Max(0, Math.Min(_rows.Count - VisibleRowCount, _top + by))
            Invalidate()
        End Sub
        Private Sub MoveBy(by As Integer)
            If _rows.Count = 0 Then Return
            Index = Math.Max(0, Math.Min(_rows.Count - 1, Index + by))
            If Index < _top Then _top = Index
            If Index >= _top + VisibleRowCount Then _top = Index - VisibleRowCount + 1
            Invalidate()
        End Sub
        ''' <summary>Keys while the list is down: arrows and pages move, Enter picks, Escape closes.</summary>
        Friend Function HandleKey(keys As Keys) As Boolean
            Select Case keys
                Case Keys.Down : MoveBy(1)
                Case Keys.Up : MoveBy(-1)
                Case Keys.PageDown : MoveBy(VisibleRowCount)
                Case Keys.PageUp : MoveBy(-VisibleRowCount)
                Case Keys.Enter
                    If Index < 0 Then Return False
                    Picked?.Invoke(Index)
                Case Keys.Escape, Keys.F4, Keys.Alt Or Keys.Up : Close()
                Case Else : Return False
            End Select
            Return True
        End Function
    End Class

    Friend Class KeyTextBox
        Inherits TextBox
        Friend KeyHandler As Func(Of Keys, Boolean)
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If KeyHandler IsNot Nothing AndAlso KeyHandler(keyData) Then Return True
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

    Friend Class DropButton
        Inherits Control
        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ControlPaint.DrawComboButton(e.Graphics, ClientRectangle, If(Enabled, ButtonState.Normal, ButtonState.Inactive))
        End Sub
    End Class

    Public Class CheckedListSettings
        ''' <summary>
        ''' Never read in this stub, so the rows show no check boxes and nothing is checked. In the
        ''' Infragistics combo, naming a member here turns the list into a checked list bound to
        ''' that member.
        ''' </summary>
        Public Property CheckStateMember As String
    End Class

    ''' <summary>Bound rows offered as a list: ValueMember gives a row's value, DisplayMember its text.</summary>
    Public MustInherit Class UltraDropDownBase
        Inherits UltraGridBase
        Private _valueMember As String = "", _displayMember As String = ""
        Public Event FilterRow As EventHandler(Of FilterRowEventArgs)
        Public Event RowSelected As EventHandler(Of RowSelectedEventArgs)
        Public Event AfterCloseUp As EventHandler
        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "")
                OnMembersChanged()
            End Set
        End Property
        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "")
                OnMembersChanged()
            End Set
        End Property
        ''' <summary>Width of the list: above 0 in pixels, -1 fits the columns, 0 the control.</summary>
        Public Property DropDownWidth As Integer
        Public Property DropDownSearchMethod As DropDownSearchMethod
        Public ReadOnly Property CheckedListSettings As New CheckedListSettings
        Public Sub ResetDisplayMember()
            DisplayMember = ""
        End Sub
        Public Sub ResetValueMember()
            ValueMember = ""
        End Sub
        Public Sub ResetDropDownSearchMethod()
            DropDownSearchMethod = DropDownSearchMethod.Default
        End Sub
        Friend Overridable Sub OnMembersChanged()
        End Sub

        Private Function DisplayColumn() As UltraGridColumn
            Dim cols = DisplayLayout.Bands(0).Columns
            Return If(cols.Find(_displayMember), If(cols.Find(_valueMember), If(cols.Count > 0, cols(0), Nothing)))
        End Function
        Friend Function RowText(row As UltraGridRow) As String
            Dim col = DisplayColumn()
            Return If(col Is Nothing, "", FormatValue(col, row.Cells(col).Value))
        End Function
        Friend Function RowValue(row As UltraGridRow) As Object
            Dim col = If(DisplayLayout.Bands(0).Columns.Find(_valueMember), DisplayColumn())
            Return If(col Is Nothing, Nothing, row.Cells(col).Value)
        End Function

        ''' <summary>The rows to list: FilterRow is raised for each (typed text not at a row text's start filters it out first).</summary>
        Friend Function DropItems(text As String, typing As Boolean) As List(Of UltraGridRow)
            Dim result As New List(Of UltraGridRow)
            For Each r In Rows.Items
                Dim args As New FilterRowEventArgs(r, typing AndAlso text <> "" AndAlso Not RowText(r).StartsWith(text, StringComparison.OrdinalIgnoreCase))
                RaiseEvent FilterRow(Me, args)
                If Not args.RowFilteredOut Then result.Add(r)
            Next
            Return result
        End Function
        Private Function ShownColumns() As List(Of UltraGridColumn)
            Return DisplayLayout.Bands(0).Columns.InDisplayOrder().FindAll(Function(c) Not c.Hidden)
        End Function
        Friend Function PopupCells(row As UltraGridRow) As String()
            Return ShownColumns().Select(Function(c) FormatValue(c, row.Cells(c).Value)).ToArray()
        End Function
        Friend Sub FillPopup(popup As DropDownPopup, cells As List(Of String()))
            Dim cols = ShownColumns()
            popup.SetRows(cells, cols.Select(Function(c) If(c.Width > 0, c.Width, 100)).ToArray(),
                          If(DisplayLayout.Bands(0).ColHeadersVisible, cols.Select(Function(c) c.Header.Caption).ToArray(), Nothing))
        End Sub
        Friend Function PopupWidth(anchorWidth As Integer) As Integer
            If DropDownWidth > 0 Then Return DropDownWidth
            If DropDownWidth < 0 Then Return Math.Max(anchorWidth, ShownColumns().Sum(Function(c) If(c.Width > 0, c.Width, 100)) + 16)
            Return anchorWidth
        End Function
        Friend Sub OnAfterCloseUp()
            RaiseEvent AfterCloseUp(Me, EventArgs.Empty)
        End Sub
        Friend Sub OnRowSelected(row As UltraGridRow)
            RaiseEvent RowSelected(Me, New RowSelectedEventArgs(row))
        End Sub
    End Class

    ''' <summary>A list given to grid columns as their EditorComponent; it is not shown by itself.</summary>
    Public Class UltraDropDown
        Inherits UltraDropDownBase
    End Class

    ''' <summary>A text box with a drop-down button listing the bound rows.</summary>
    Public Class UltraCombo
        Inherits UltraDropDownBase
        Private ReadOnly _tb As New KeyTextBox
        Private ReadOnly _btn As New DropButton
        Private ReadOnly _popup As New DropDownPopup
        Private _popRows As New List(Of UltraGridRow)
        Private _selRow As UltraGridRow
        Private _setting, _fromBox As Boolean
        ''' <summary>
        ''' Only Suggest and SuggestAppend have an effect here, and both just drop the list filtered
        ''' by the typed prefix. No text is ever appended to the box, unlike the Infragistics
        ''' control, whose Append modes complete the typed text with a matching row's text.
        ''' </summary>
        Public Property AutoCompleteMode As AutoCompleteMode
        ''' <summary>
        ''' Stored but never read in this stub, so any text is accepted. In the Infragistics
        ''' control, True makes the combo reject text that matches no row when the focus leaves it,
        ''' and it raises ItemNotInList.
        ''' </summary>
        Public Property LimitToList As Boolean
        ''' <summary>
        ''' Never applied here: the text box keeps its default colors and font. The Infragistics
        ''' control paints itself with this appearance.
        ''' </summary>
        Public Property Appearance As Appearance

        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
            _tb.Dock = DockStyle.Fill
            _btn.Dock = DockStyle.Right
            _btn.Width = 17
            Controls.Add(_tb)
            Controls.Add(_btn)
            Size = New Size(150, 21)
            _tb.KeyHandler = AddressOf BoxKey
            AddHandler _tb.TextChanged, AddressOf Box_TextChanged
            AddHandler _tb.LostFocus, AddressOf Box_LostFocus
            AddHandler _tb.MouseWheel, Sub(s, e) If _popup.Visible Then _popup.Wheel(e.Delta)
            AddHandler _btn.MouseDown, Sub(s, e)
                                           _tb.Focus()
                                           ToggleDropdown()
                                       End Sub
            _popup.Picked = AddressOf Pick
            _popup.ClosedUp = AddressOf OnAfterCloseUp
        End Sub

        Public Overrides Property Text As String
            Get
                Return If(_tb Is Nothing, "", _tb.Text)
            End Get
            Set(value As String)
                If _tb IsNot Nothing Then _tb.Text = value
            End Set
        End Property

        ''' <summary>The selected row's ValueMember value; with no row matching the text, the text.</summary>
        Public Property Value As Object
            Get
                If _selRow IsNot Nothing Then Return RowValue(_selRow)
                Return If(_tb.Text = "", Nothing, _tb.Text)
            End Get
            Set(value As Object)
                Dim s = If(value Is Nothing OrElse IsDBNull(value), "", value.ToString())
                Dim row = Rows.Items.Find(Function(r) Equals(RowValue(r), value) OrElse Convert.ToString(RowValue(r)) = s)
                If row IsNot Nothing AndAlso s <> "" Then
                    SelectRow(row, True)
                Else
                    _selRow = Nothing
                    SetText(s)
                End If
            End Set
        End Property

        Public Property SelectedRow As UltraGridRow
            Get
                Return _selRow
            End Get
            Set(value As UltraGridRow)
                If value Is Nothing Then _selRow = Nothing Else SelectRow(value, True)
            End Set
        End Property

        Public ReadOnly Property IsDroppedDown As Boolean
            Get
                Return _popup.Visible
            End Get
        End Property

        ''' <summary>Drops the list of all rows that FilterRow keeps, or closes it.</summary>
        Public Sub ToggleDropdown()
            If _popup.Visible Then _popup.Close() Else DropDown(False)
        End Sub

        ''' <summary>Takes the typed text as the choice (selects the row whose text it is).</summary>
        Public Sub UpdateData()
            Dim row = FindByText()
            If row Is Nothing Then _selRow = Nothing Else SelectRow(row, False)
        End Sub

        Private Function FindByText() As UltraGridRow
            Return Rows.Items.Find(Function(r) String.Equals(RowText(r), _tb.Text, StringComparison.OrdinalIgnoreCase))
        End Function
        Private Sub SetText(s As String)
            _setting = True
            _tb.Text = s
            _setting = False
        End Sub
        Private Sub SelectRow(row As UltraGridRow, updateText As Boolean)
            If updateText Then SetText(RowText(row))
            If row Is _selRow Then Return
            _selRow = row
            OnRowSelected(row)
        End Sub
        Friend Overrides Sub OnBound()
            _selRow = FindByText()
        End Sub
        Friend Overrides Sub OnMembersChanged()
            _selRow = FindByText()
        End Sub

        Private Sub DropDown(typing As Boolean)
            _popRows = DropItems(_tb.Text, typing)
            If _popRows.Count = 0 AndAlso typing Then
                _popup.Close()
                Return
            End If
            FillPopup(_popup, _popRows.Select(Function(r) PopupCells(r)).ToList())
            _popup.Index = _popRows.IndexOf(_selRow)
            _popup.ShowUnder(Me, RectangleToScreen(ClientRectangle), PopupWidth(Width))
        End Sub
        Private Sub Pick(index As Integer)
            SelectRow(_popRows(index), True)
            _tb.SelectAll()
            _popup.Close()
        End Sub

        Private Function BoxKey(keys As Keys) As Boolean
            If _popup.Visible Then Return _popup.HandleKey(keys)
            If keys <> Keys.F4 AndAlso keys <> (Keys.Alt Or Keys.Down) Then Return False
            DropDown(False)
            Return True
        End Function

        Private Sub Box_TextChanged(sender As Object, e As EventArgs)
            OnTextChanged(e)
            If _setting Then Return
            Dim row = FindByText()
            If row Is Nothing Then _selRow = Nothing Else SelectRow(row, False)
            If _tb.Focused AndAlso (AutoCompleteMode = AutoCompleteMode.Suggest OrElse AutoCompleteMode = AutoCompleteMode.SuggestAppend) Then DropDown(True)
        End Sub

        Private Sub Box_LostFocus(sender As Object, e As EventArgs)
            _popup.Close()
            _fromBox = True
            OnLostFocus(e)
            _fromBox = False
        End Sub
        ''' <summary>LostFocus is raised when the text box loses the focus.</summary>
        Protected Overrides Sub OnLostFocus(e As EventArgs)
            If _fromBox Then MyBase.OnLostFocus(e)
        End Sub
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            _tb.Focus()
        End Sub
    End Class
End Namespace
