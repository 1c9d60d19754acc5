' Stand-in for DevExpress.XtraGrid.Views.Grid.GridView: the view that binds a GridControl's data
' source to its DataGridView. Row handles are the positions of the rows shown (after the auto-filter
' and any header-click sort), which are the DataGridView's row indexes; the new item row and an empty
' focus have DevExpress's negative handles. The new item row is a strip of boxes under the rows (Mono's
' DataGridView fails on its own new row when bound); a row typed there is added when it is left.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Views.Grid
    Public Class GridView
        Inherits BaseView

        Private Const NewItemRowHandle As Integer = -2147483647, InvalidRowHandle As Integer = -2147483648
        Private _gc As GridControl, _g As GridInner, _view As DataView, _baseFilter As String = ""
        Private _lastRow As Integer = InvalidRowHandle, _rowDirty, _inValidateRow, _initializing, _noFilterEvents, _holdFocus, _posting As Boolean
        Private _groupText As String = "", _indicatorWidth As Integer = -1, _capH As Integer, _errCell As DataGridViewCell

        Public Event CustomDrawRowIndicator(ByVal sender As Object, ByVal e As RowIndicatorCustomDrawEventArgs)
        Public Event FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs)
        Public Event RowClick(ByVal sender As Object, ByVal e As RowClickEventArgs)
        Public Event ColumnFilterChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Raised when a column's unbound expression changes; no column here has one.
        Public Event ColumnUnboundExpressionChanged(ByVal sender As Object, ByVal e As ColumnEventArgs)
        Public Event ValidatingEditor(ByVal sender As Object, ByVal e As BaseContainerValidateEditorEventArgs)
        Public Event ValidateRow(ByVal sender As Object, ByVal e As ValidateRowEventArgs)
        Public Event KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)

        Public Sub New()
            Appearance = New GridViewAppearances(Sub(s, e) ApplyLayout())
            OptionsView = New GridOptionsView(Me)
            OptionsBehavior = New GridOptionsBehavior(Me)
        End Sub

        Public ReadOnly Property Columns As New GridColumnCollection
        Public ReadOnly Property Appearance As GridViewAppearances
        Public ReadOnly Property AppearancePrint As New GridViewPrintAppearances
        Public ReadOnly Property OptionsView As GridOptionsView
        Public ReadOnly Property OptionsBehavior As GridOptionsBehavior
        ' Only the DataGridView's own look is drawn; the name is kept as set.
        Public Property PaintStyleName As String = ""
        ''' <summary>
        ''' Kept as set, but nothing in this stub reads it. In DevExpress it chooses how the focused
        ''' cell or row is outlined; here the DataGridView always draws its own focus.
        ''' </summary>
        Public Property FocusRectStyle As DrawFocusRectStyle

        Public Property GroupPanelText As String
            Get
                Return _groupText
            End Get
            Set(ByVal value As String)
                _groupText = value : ApplyLayout()
            End Set
        End Property

        Public Property IndicatorWidth As Integer
            Get
                Return _indicatorWidth
            End Get
            Set(ByVal value As Integer)
                _indicatorWidth = value : ApplyLayout()
            End Set
        End Property

        Public Overrides Property GridControl As GridControl
            Get
                Return _gc
            End Get
            Set(ByVal value As GridControl)
                If value Is _gc OrElse value Is Nothing OrElse _gc IsNot Nothing Then Return
                _gc = value : _g = value.Grid
                Hook(_g)
                AddHandler value.FilterClose.Click, Sub() ClearColumnsFilter()
                AddHandler value.NewRowPanel.Leave, AddressOf OnNewRowLeave
                If value.MainView IsNot Me Then value.MainView = Me
                ApplyLayout()
            End Set
        End Property

        Public Overrides Sub BeginInit()
            _initializing = True
        End Sub

        Public Overrides Sub EndInit()
            _initializing = False : ApplyLayout()
        End Sub

        ' ---- rows ----

        ' Data rows shown, plus one for the new item row when it is shown at the bottom.
        Public ReadOnly Property RowCount As Integer
            Get
                If _view Is Nothing Then Return 0
                Return _view.Count + If(AllowAdd, 1, 0)
            End Get
        End Property

        Public Property FocusedRowHandle As Integer
            Get
                If _g Is Nothing Then Return InvalidRowHandle
                If NewBoxFocused() IsNot Nothing Then Return NewItemRowHandle
                If _g.CurrentCell Is Nothing Then Return InvalidRowHandle
                Return _g.CurrentCell.RowIndex
            End Get
            Set(ByVal value As Integer)
                If _g Is Nothing Then Return
                If AllowAdd AndAlso (value = NewItemRowHandle OrElse value = _g.Rows.Count) Then
                    If PostEditor() Then FocusNewRow()
                    Return
                End If
                Dim r = value
                If r < 0 OrElse r >= _g.Rows.Count Then Return
                If NewBoxFocused() IsNot Nothing Then
                    If Not CommitNewRow() Then Return
                    _g.Focus()
                End If
                Dim c As Integer = If(_g.CurrentCell Is Nothing, -1, _g.CurrentCell.ColumnIndex)
                If c < 0 OrElse Not _g.Columns(c).Visible Then
                    Dim first = _g.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
                    If first Is Nothing Then Return
                    c = first.Index
                End If
                SetCurrent(c, r)
            End Set
        End Property

        Public Property FocusedColumn As GridColumn
            Get
                If _g Is Nothing Then Return Nothing
                Dim b = NewBoxFocused()
                If b IsNot Nothing Then Return Columns.FirstOrDefault(Function(c) c.NewBox Is b)
                If _g.CurrentCell Is Nothing Then Return Nothing
                Return ColumnOf(_g.CurrentCell.ColumnIndex)
            End Get
            Set(ByVal value As GridColumn)
                If value Is Nothing OrElse value.Col Is Nothing OrElse Not value.Col.Visible OrElse _g.CurrentCell Is Nothing Then Return
                SetCurrent(value.Col.Index, _g.CurrentCell.RowIndex)
            End Set
        End Property

        ' The value of a field in a row, or Nothing for a handle with no data row (as past the last one).
        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String) As Object
            If _view Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= _view.Count Then Return Nothing
            If Not _view.Table.Columns.Contains(fieldName) Then Return Nothing
            Return _view(rowHandle)(fieldName)
        End Function

        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            If _view Is Nothing OrElse column Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= _view.Count Then Return
            _view(rowHandle)(column.FieldName) = If(value, DBNull.Value)
            _g.InvalidateRow(rowHandle)
        End Sub

        Public Sub SelectRow(ByVal rowHandle As Integer)
            If _g IsNot Nothing AndAlso rowHandle >= 0 AndAlso rowHandle < _g.Rows.Count Then _g.Rows(rowHandle).Selected = True
        End Sub

        ' Opens the focused cell's editor when the cell can be edited.
        Public Sub ShowEditor()
            If _g Is Nothing OrElse _g.CurrentCell Is Nothing OrElse _g.CurrentCell.ReadOnly Then Return
            _g.Focus()
            _g.BeginEdit(True)
        End Sub

        ' Posts the open editor, validates the focused row if it was changed and saves it to the source.
        Public Sub UpdateCurrentRow()
            If _g Is Nothing OrElse _view Is Nothing Then Return
            If Not PostEditor() OrElse Not CommitNewRow() Then Return
            If _rowDirty AndAlso Not _inValidateRow AndAlso FocusedRowHandle >= 0 Then RaiseValidateRow(FocusedRowHandle)
            CType(_g.BindingContext(_view), CurrencyManager).EndCurrentEdit()
        End Sub

        Public Sub DeleteRow(ByVal rowHandle As Integer)
            If _view Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= _view.Count Then Return
            If rowHandle = FocusedRowHandle Then
                _g.CancelEdit()
                _rowDirty = False
                CType(_g.BindingContext(_view), CurrencyManager).CancelCurrentEdit()
            End If
            _holdFocus = True
            Try
                _view(rowHandle).Delete()
            Finally
                _holdFocus = False
            End Try
            RaiseFocusChange()
        End Sub

        ' ---- binding ----

        Friend Overrides Sub Bind(ByVal source As Object)
            If _g Is Nothing Then Return
            Dim src = TryCast(source, DataView)
            Dim tbl = If(src IsNot Nothing, src.Table, TryCast(source, DataTable))
            Dim sorted = _g.SortedColumn, order = _g.SortOrder
            Dim sortField = If(sorted Is Nothing, Nothing, sorted.DataPropertyName)
            _g.CancelEdit()
            _holdFocus = True
            _g.DataSource = Nothing
            _view = Nothing : _rowDirty = False
            _holdFocus = False
            If tbl Is Nothing Then RaiseFocusChange() : Return
            ' The grid filters its own view of the rows; the caller's view is left as it is.
            _view = If(src IsNot Nothing, New DataView(tbl, src.RowFilter, src.Sort, src.RowStateFilter), New DataView(tbl))
            _baseFilter = If(src IsNot Nothing, src.RowFilter, "")
            ' Columns (with their filter text) stay while the fields are the same; else they are made anew.
            Dim same = Columns.Count = tbl.Columns.Count
            For i = 0 To Columns.Count - 1
                If same AndAlso Columns(i).FieldName <> tbl.Columns(i).ColumnName Then same = False
            Next
            If Not same Then
                For Each c In Columns
                    c.FilterBox.Dispose() : c.NewBox.Dispose() : c.View = Nothing
                Next
                Columns.Clear() : _g.FilterBoxes.Clear()
                For Each dc As DataColumn In tbl.Columns
                    Dim c As New GridColumn(dc.ColumnName)
                    c.FilterBox = New TextBox With {.AutoSize = False, .BorderStyle = BorderStyle.FixedSingle, .Visible = False}
                    AddHandler c.FilterBox.TextChanged, Sub() If Not _noFilterEvents Then ApplyFilter(True)
                    AddHandler c.FilterBox.KeyDown, AddressOf FilterBoxKeyDown
                    _g.Controls.Add(c.FilterBox) : _g.FilterBoxes.Add(c.FilterBox)
                    c.NewBox = New TextBox With {.AutoSize = False, .BorderStyle = BorderStyle.FixedSingle}
                    AddHandler c.NewBox.KeyDown, AddressOf NewBoxKeyDown
                    AddHandler c.NewBox.Validating, AddressOf NewBoxValidating
                    AddHandler c.NewBox.GotFocus, Sub() RaiseFocusChange()
                    _gc.NewRowPanel.Controls.Add(c.NewBox)
                    Columns.Add(c)
                Next
            End If
            _g.Columns.Clear()
            For Each c In Columns
                Dim dc = tbl.Columns(c.FieldName)
                Dim col As DataGridViewColumn = If(dc.DataType Is GetType(Boolean), New DataGridViewCheckBoxColumn(), New DataGridViewTextBoxColumn())
                col.DataPropertyName = c.FieldName : col.HeaderText = c.FieldName : col.Name = c.FieldName
                col.SortMode = DataGridViewColumnSortMode.Automatic
                c.Col = col : c.View = Me
                _g.Columns.Add(col)
            Next
            ApplyFilter(False)
            _holdFocus = True
            _g.DataSource = _view
            _holdFocus = False
            If sortField IsNot Nothing AndAlso Columns(sortField) IsNot Nothing AndAlso order <> SortOrder.None Then
                _g.Sort(Columns(sortField).Col, If(order = SortOrder.Ascending, ListSortDirection.Ascending, ListSortDirection.Descending))
            End If
            ApplyLayout()
            RaiseFocusChange()
        End Sub

        ' ---- auto-filter row ----

        Friend Sub ApplyFilter(ByVal raise As Boolean)
            If _view Is Nothing Then Return
            If Not PostEditor() Then _g.CancelEdit()
            If _rowDirty Then UpdateCurrentRow()
            _holdFocus = True
            Dim parts As New List(Of String), shown As New List(Of String)
            If _baseFilter <> "" Then parts.Add("(" & _baseFilter & ")")
            For Each c In Columns
                Dim t = c.FilterText
                If t = "" Then Continue For
                Dim v As New System.Text.StringBuilder
                For Each ch In t
                    v.Append(If("*%[]".IndexOf(ch) >= 0, "[" & ch & "]", If(ch = "'"c, "''", ch.ToString())))
                Next
                Dim contains = c.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains
                parts.Add("Convert([" & c.FieldName.Replace("\", "\\").Replace("]", "\]") & "], 'System.String') LIKE '" &
                          If(contains, "%", "") & v.ToString() & "%'")
                shown.Add("[" & c.FieldName & "] " & If(contains, "Contains", "Begins with") & " '" & t & "'")
            Next
            Try
                _view.RowFilter = String.Join(" AND ", parts)
            Finally
                _holdFocus = False
            End Try
            _gc.FilterLabel.Text = String.Join(" And ", shown)
            ApplyLayout()
            If Not raise Then Return
            RaiseEvent ColumnFilterChanged(Me, EventArgs.Empty)
            RaiseFocusChange()
        End Sub

        ' Empties every column's auto-filter (also the filter panel's close button).
        Public Sub ClearColumnsFilter()
            _noFilterEvents = True
            For Each c In Columns
                If c.FilterBox IsNot Nothing Then c.FilterBox.Text = ""
            Next
            _noFilterEvents = False
            ApplyFilter(True)
        End Sub

        Private Sub FilterBoxKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Enter Then _g.Focus() : e.Handled = True
        End Sub

        ' ---- new item row ----

        Private ReadOnly Property AllowAdd As Boolean
            Get
                Return OptionsBehavior.Editable AndAlso OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom AndAlso
                       OptionsBehavior.AllowAddRows <> DefaultBoolean.False
            End Get
        End Property

        Private Function NewBoxFocused() As TextBox
            For Each c In Columns
                If c.NewBox IsNot Nothing AndAlso c.NewBox.Focused Then Return c.NewBox
            Next
            Return Nothing
        End Function

        Private Sub FocusNewRow()
            Dim first = Columns.Where(Function(c) c.NewBox.Visible AndAlso Not c.NewBox.ReadOnly).OrderBy(Function(c) c.Col.DisplayIndex).FirstOrDefault()
            If first IsNot Nothing Then first.NewBox.Focus()
        End Sub

        ' Adds the row typed in the new item row (if any) to the data, then raises ValidateRow for it.
        ' False when a value does not fit its field; the row stays typed with the error shown.
        Friend Function CommitNewRow() As Boolean
            If _view Is Nothing OrElse Columns.All(Function(c) c.NewBox.Text = "") Then Return True
            Dim drv = _view.AddNew()
            For Each c In Columns
                If c.NewBox.Text = "" Then Continue For
                Try
                    drv(c.FieldName) = c.NewBox.Text
                Catch ex As Exception
                    drv.CancelEdit()
                    _gc.Errors.SetError(c.NewBox, ex.Message)
                    Return False
                End Try
            Next
            drv.EndEdit()
            For Each c In Columns
                c.NewBox.Text = "" : c.NewBox.Modified = False : _gc.Errors.SetError(c.NewBox, "")
            Next
            Dim h = _view.Count - 1
            For i = 0 To _view.Count - 1
                If _view(i).Row Is drv.Row Then h = i
            Next
            RaiseValidateRow(h)
            Return True
        End Function

        Private Sub NewBoxKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Enter
                    If CommitNewRow() Then _gc.OnProcessGridKey(e)
                    e.Handled = True : e.SuppressKeyPress = True
                Case Keys.Up
                    If CommitNewRow() AndAlso _g.Rows.Count > 0 Then
                        _g.Focus() : FocusedRowHandle = _g.Rows.Count - 1
                    End If
                    e.Handled = True
                Case Else
                    _gc.OnProcessGridKey(e)
            End Select
        End Sub

        ' A changed box value goes to ValidatingEditor when the box is left.
        Private Sub NewBoxValidating(ByVal sender As Object, ByVal e As CancelEventArgs)
            Dim b = DirectCast(sender, TextBox)
            If Not b.Modified Then Return
            Dim a As New BaseContainerValidateEditorEventArgs(b.Text)
            RaiseEvent ValidatingEditor(Me, a)
            If Not a.Valid Then
                e.Cancel = True : _gc.Errors.SetError(b, If(a.ErrorText <> "", a.ErrorText, "Invalid value"))
                Return
            End If
            b.Text = Convert.ToString(a.Value) : b.Modified = False
            _gc.Errors.SetError(b, "")
        End Sub

        Private Sub OnNewRowLeave(ByVal sender As Object, ByVal e As EventArgs)
            CommitNewRow()
        End Sub

        ' ---- layout and appearance ----

        Friend Sub ApplyColumn(ByVal c As GridColumn)
            Dim col = c.Col
            If col Is Nothing OrElse _g Is Nothing Then Return
            col.Visible = c.Visible
            col.MinimumWidth = Math.Max(2, c.MinWidth)
            If OptionsView.ColumnAutoWidth AndAlso c.MaxWidth <= 0 Then
                col.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                col.FillWeight = Math.Max(1, c.Width)
            Else
                col.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                col.Width = c.ClampWidth(c.Width)
            End If
            col.Resizable = If(c.MaxWidth > 0 AndAlso c.MaxWidth <= c.MinWidth, DataGridViewTriState.False, DataGridViewTriState.True)
            Dim dc = If(_view Is Nothing, Nothing, _view.Table.Columns(c.FieldName))
            col.ReadOnly = Not (OptionsBehavior.Editable AndAlso c.OptionsColumn.AllowEdit) OrElse (dc IsNot Nothing AndAlso dc.ReadOnly)
            PlaceFilterBoxes()
        End Sub

        Friend Sub ApplyLayout()
            If _g Is Nothing OrElse _initializing Then Return
            Dim a = Appearance, rowFont = If(a.Row.Font, _gc.Font), headFont = If(a.HeaderPanel.Font, _gc.Font)
            _g.AllowUserToAddRows = False
            ' An IndicatorWidth of 4 or less, including the default -1, gives a fixed 20-pixel
            ' indicator. DevExpress instead sizes the indicator automatically for -1.
            _g.RowHeadersWidth = If(_indicatorWidth > 4, _indicatorWidth, 20)
            If Not a.HorzLine.BackColor.IsEmpty Then _g.GridColor = Opaque(a.HorzLine.BackColor) Else If Not a.VertLine.BackColor.IsEmpty Then _g.GridColor = Opaque(a.VertLine.BackColor)
            Dim st = _g.DefaultCellStyle
            st.Font = rowFont
            st.ForeColor = If(a.Row.ForeColor.IsEmpty, SystemColors.WindowText, a.Row.ForeColor)
            st.BackColor = If(a.Row.BackColor.IsEmpty, SystemColors.Window, Opaque(a.Row.BackColor))
            st.SelectionBackColor = If(a.FocusedRow.BackColor.IsEmpty, SystemColors.Highlight, Opaque(a.FocusedRow.BackColor))
            st.SelectionForeColor = If(Not a.FocusedRow.ForeColor.IsEmpty, a.FocusedRow.ForeColor,
                                       If(a.FocusedRow.BackColor.IsEmpty, SystemColors.HighlightText, st.ForeColor))
            ' Column captions sit in the top of the header band, the auto-filter boxes in its bottom.
            Dim filterH = rowFont.Height + 6, capH = headFont.Height + 10
            _g.ColumnHeadersDefaultCellStyle.Font = headFont
            If Not a.HeaderPanel.ForeColor.IsEmpty Then _g.ColumnHeadersDefaultCellStyle.ForeColor = a.HeaderPanel.ForeColor
            _capH = capH
            _g.ColumnHeadersHeight = capH + If(OptionsView.ShowAutoFilterRow, filterH, 0)
            Dim rowH = rowFont.Height + 7
            If _g.RowTemplate.Height <> rowH Then
                _g.RowTemplate.Height = rowH
                For Each r As DataGridViewRow In _g.Rows
                    r.Height = rowH
                Next
            End If
            For Each c In Columns
                If c.FilterBox IsNot Nothing Then c.FilterBox.Font = rowFont : c.NewBox.Font = rowFont
                ApplyColumn(c)
            Next
            _gc.NewRowPanel.Visible = AllowAdd AndAlso _view IsNot Nothing
            _gc.NewRowPanel.Height = rowH
            _gc.NewRowMark.Width = _g.RowHeadersWidth
            _gc.GroupPanel.Visible = OptionsView.ShowGroupPanel
            _gc.GroupPanel.Text = _groupText
            a.GroupPanel.ApplyTo(_gc.GroupPanel)
            _gc.Footer.Visible = OptionsView.ShowFooter
            a.FooterPanel.ApplyTo(_gc.Footer)
            _gc.FilterPanel.Visible = OptionsView.ShowFilterPanelMode <> ShowFilterPanelMode.Never AndAlso _gc.FilterLabel.Text <> ""
            a.FilterPanel.ApplyTo(_gc.FilterLabel)
            a.FilterCloseButton.ApplyTo(_gc.FilterClose)
            PlaceFilterBoxes()
            _g.Invalidate()
        End Sub

        ' Auto-filter boxes in the bottom of the header band and new item row boxes under the rows,
        ' each over its column.
        Private Sub PlaceFilterBoxes()
            If _g Is Nothing Then Return
            Dim h = _g.ColumnHeadersHeight - _capH
            For Each c In Columns
                If c.FilterBox Is Nothing Then Continue For
                Dim r = If(c.Col IsNot Nothing AndAlso c.Col.Visible AndAlso c.Col.Index >= 0, _g.GetColumnDisplayRectangle(c.Col.Index, False), Rectangle.Empty)
                c.FilterBox.Visible = OptionsView.ShowAutoFilterRow AndAlso r.Width > 2
                c.NewBox.Visible = r.Width > 2
                If r.Width <= 2 Then Continue For
                c.FilterBox.SetBounds(r.X + 1, _capH, r.Width - 2, h - 1)
                c.NewBox.SetBounds(r.X + 1, 0, r.Width - 2, _gc.NewRowPanel.Height - 1)
                c.NewBox.TabIndex = c.Col.DisplayIndex
                c.NewBox.ReadOnly = c.Col.ReadOnly
            Next
        End Sub

        ' The DataGridView takes no translucent colours: a colour with alpha is drawn blended over the
        ' window colour, as it would show when painted over the row.
        Private Shared Function Opaque(ByVal c As Color) As Color
            If c.A = 255 Then Return c
            Dim w = SystemColors.Window, k = c.A / 255.0
            Return Color.FromArgb(CInt(c.R * k + w.R * (1 - k)), CInt(c.G * k + w.G * (1 - k)), CInt(c.B * k + w.B * (1 - k)))
        End Function

        ' ---- DataGridView events ----

        ' A view is given its GridControl once, by the designer code.
        Private Sub Hook(ByVal g As GridInner)
            AddHandler g.CellFormatting, AddressOf OnCellFormatting
            AddHandler g.CellPainting, AddressOf OnCellPainting
            AddHandler g.CurrentCellChanged, AddressOf OnCurrentCellChanged
            AddHandler g.CellMouseClick, AddressOf OnCellMouseClick
            AddHandler g.KeyDown, AddressOf OnKeyDown
            AddHandler g.KeyUp, AddressOf OnKeyUp
            AddHandler g.CellValidating, AddressOf OnCellValidating
            AddHandler g.CellEndEdit, AddressOf OnCellEndEdit
            AddHandler g.CellValueChanged, AddressOf OnCellValueChanged
            AddHandler g.RowValidating, AddressOf OnRowValidating
            AddHandler g.DataError, AddressOf OnDataError
            AddHandler g.ColumnWidthChanged, AddressOf OnColumnWidthChanged
            AddHandler g.Scroll, AddressOf OnLayoutChanged
            AddHandler g.SizeChanged, AddressOf OnLayoutChanged
            AddHandler g.ColumnDisplayIndexChanged, AddressOf OnLayoutChanged
            AddHandler g.Enter, AddressOf OnEnter
            AddHandler g.Leave, AddressOf OnLeave
        End Sub

        Private Function HandleOf(ByVal rowIndex As Integer) As Integer
            If rowIndex < 0 OrElse rowIndex >= _g.Rows.Count Then Return InvalidRowHandle
            Return rowIndex
        End Function

        Private Function ColumnOf(ByVal colIndex As Integer) As GridColumn
            For Each c In Columns
                If c.Col IsNot Nothing AndAlso c.Col.Index = colIndex Then Return c
            Next
            Return Nothing
        End Function

        Private Sub SetCurrent(ByVal c As Integer, ByVal r As Integer)
            If Not PostEditor() Then Return
            Try
                _g.CurrentCell = _g(c, r)
            Catch ex As InvalidOperationException
                ' The open editor's value failed validation; focus stays on it.
            End Try
        End Sub

        Private Sub RaiseFocusChange()
            Dim h = FocusedRowHandle
            If h = _lastRow OrElse _holdFocus Then Return
            Dim prev = _lastRow
            _lastRow = h
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, h))
        End Sub

        ''' <summary>
        ''' Nothing is read back from the ValidateRowEventArgs, so a handler cannot hold the row or
        ''' refuse it. In DevExpress, setting e.Valid to False in ValidateRow keeps focus on the row
        ''' and stops the save. Here the row is already saved when the event is raised, and a new
        ''' item row is already added to the data (see CommitNewRow).
        ''' </summary>
        Private Sub RaiseValidateRow(ByVal h As Integer)
            _inValidateRow = True
            Try
                RaiseEvent ValidateRow(Me, New ValidateRowEventArgs(h))
            Finally
                _inValidateRow = False : _rowDirty = False
            End Try
        End Sub

        Private Sub OnCurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs)
            ClearCellError()
            ' A changed row that lost focus is validated (Mono's DataGridView raises no RowValidating).
            If _rowDirty AndAlso Not _inValidateRow AndAlso Not _holdFocus AndAlso _lastRow >= 0 AndAlso _lastRow <> FocusedRowHandle Then RaiseValidateRow(_lastRow)
            RaiseFocusChange()
        End Sub

        Private Sub OnCellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 Then Return
            Dim c = ColumnOf(e.ColumnIndex)
            If c IsNot Nothing AndAlso c.DisplayFormat.FormatType <> FormatType.None AndAlso e.Value IsNot Nothing AndAlso Not IsDBNull(e.Value) Then
                e.Value = c.DisplayFormat.GetDisplayText(e.Value) : e.FormattingApplied = True
            End If
            If _g.CurrentCell Is Nothing OrElse e.RowIndex <> _g.CurrentCell.RowIndex Then Return
            ' The focused row: FocusedRow (and FocusedCell) while the grid has focus, else HideSelectionRow.
            Dim focused = _g.ContainsFocus
            For Each a In If(Not focused, {Appearance.HideSelectionRow},
                             If(e.ColumnIndex = _g.CurrentCell.ColumnIndex, {Appearance.FocusedRow, Appearance.FocusedCell}, {Appearance.FocusedRow}))
                If a.Font IsNot Nothing Then e.CellStyle.Font = a.Font
                If Not a.BackColor.IsEmpty Then e.CellStyle.SelectionBackColor = Opaque(a.BackColor)
                If Not a.ForeColor.IsEmpty Then e.CellStyle.SelectionForeColor = a.ForeColor
            Next
        End Sub

        ' Row indicator: CustomDrawRowIndicator gives the text; the focused row also gets an arrow.
        Private Sub OnCellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex = -1 AndAlso e.ColumnIndex >= 0 Then PaintHeader(e)
            If e.ColumnIndex <> -1 OrElse e.RowIndex < 0 Then Return
            Dim h = HandleOf(e.RowIndex)
            Dim info As New IndicatorObjectInfoArgs
            ' Only the DisplayText that a handler puts in info is used; this stub then paints the
            ' background, the error mark or arrow, and the text itself. DevExpress lets the
            ' handler draw the indicator with the event's graphics and set e.Handled to skip the
            ' default painting. Here e.Handled is always set after this stub's own drawing.
            RaiseEvent CustomDrawRowIndicator(Me, New RowIndicatorCustomDrawEventArgs(h, info))
            e.PaintBackground(e.CellBounds, False)
            Dim b = e.CellBounds, fore = _g.RowHeadersDefaultCellStyle.ForeColor
            If fore.IsEmpty Then fore = SystemColors.ControlText
            Dim textRect = New Rectangle(b.X + 2, b.Y, b.Width - 4, b.Height)
            If _errCell IsNot Nothing AndAlso _errCell.RowIndex = e.RowIndex Then
                Using bold As New Font(_g.Font, FontStyle.Bold)
                    TextRenderer.DrawText(e.Graphics, "!", bold, New Rectangle(b.X, b.Y, 8, b.Height), Color.Red,
                                          TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding)
                End Using
                textRect = New Rectangle(b.X + 7, b.Y, b.Width - 9, b.Height)
            ElseIf _g.CurrentCell IsNot Nothing AndAlso _g.CurrentCell.RowIndex = e.RowIndex Then
                Dim cy = b.Y + b.Height \ 2
                Using br As New SolidBrush(fore)
                    e.Graphics.FillPolygon(br, {New Point(b.X + 2, cy - 4), New Point(b.X + 6, cy), New Point(b.X + 2, cy + 4)})
                End Using
                textRect = New Rectangle(b.X + 7, b.Y, b.Width - 9, b.Height)
            End If
            TextRenderer.DrawText(e.Graphics, info.DisplayText, _g.DefaultCellStyle.Font, textRect, fore,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding)
            e.Handled = True
        End Sub

        ' Column header: the caption (and sort arrow) in the top of the band, above the filter boxes.
        Private Sub PaintHeader(ByVal e As DataGridViewCellPaintingEventArgs)
            e.PaintBackground(e.ClipBounds, False)
            Dim b = e.CellBounds, cap As New Rectangle(b.X + 3, b.Y, b.Width - 6, _capH)
            Dim dir = _g.Columns(e.ColumnIndex).HeaderCell.SortGlyphDirection
            If dir <> SortOrder.None Then
                cap.Width -= 10
                Dim x = cap.Right + 1, cy = b.Y + _capH \ 2
                Using br As New SolidBrush(e.CellStyle.ForeColor)
                    e.Graphics.FillPolygon(br, If(dir = SortOrder.Ascending,
                        {New Point(x, cy + 2), New Point(x + 8, cy + 2), New Point(x + 4, cy - 3)},
                        {New Point(x, cy - 2), New Point(x + 8, cy - 2), New Point(x + 4, cy + 3)}))
                End Using
            End If
            TextRenderer.DrawText(e.Graphics, Convert.ToString(e.Value), e.CellStyle.Font, cap, e.CellStyle.ForeColor,
                                  TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
            e.Handled = True
        End Sub

        Private Sub OnCellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
            If e.RowIndex < 0 Then Return
            Dim p = _g.PointToClient(Control.MousePosition)
            RaiseEvent RowClick(Me, New RowClickEventArgs(New MouseEventArgs(e.Button, e.Clicks, p.X, p.Y, e.Delta), HandleOf(e.RowIndex)))
        End Sub

        Private Sub OnKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyData = (Keys.Control Or Keys.Delete) AndAlso OptionsBehavior.Editable AndAlso
               OptionsBehavior.AllowDeleteRows = DefaultBoolean.True AndAlso FocusedRowHandle >= 0 Then
                DeleteRow(FocusedRowHandle) : e.Handled = True
            End If
        End Sub

        Private Sub OnKeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
            RaiseEvent KeyUp(Me, e)
        End Sub

        ' Posts the open editor: its value, if changed, goes to ValidatingEditor and then to the row.
        ' False when the value is refused; the editor then stays open with the error shown. (Mono's
        ' DataGridView parses a value before raising CellValidating, so the view validates first.)
        Friend Function PostEditor() As Boolean
            If _g Is Nothing OrElse Not _g.IsCurrentCellInEditMode Then Return True
            Dim cell = _g.CurrentCell, val = cell.EditedFormattedValue
            If Not Equals(Convert.ToString(val), Convert.ToString(cell.FormattedValue)) Then
                Dim a As New BaseContainerValidateEditorEventArgs(val)
                RaiseEvent ValidatingEditor(Me, a)
                If Not a.Valid Then ShowCellError(cell, If(a.ErrorText <> "", a.ErrorText, "Invalid value")) : Return False
                If Not Equals(a.Value, val) AndAlso _g.EditingControl IsNot Nothing Then _g.EditingControl.Text = Convert.ToString(a.Value)
            End If
            _posting = True
            Try
                If Not _g.EndEdit() Then Return False
            Finally
                _posting = False
            End Try
            ClearCellError()
            Return True
        End Function

        ' Commits that do not pass through PostEditor (on .NET, e.g. a click on another cell).
        Private Sub OnCellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
            If _posting OrElse Not _g.IsCurrentCellInEditMode Then Return
            Dim cell = _g(e.ColumnIndex, e.RowIndex)
            If Equals(Convert.ToString(e.FormattedValue), Convert.ToString(cell.FormattedValue)) Then Return
            Dim a As New BaseContainerValidateEditorEventArgs(e.FormattedValue)
            RaiseEvent ValidatingEditor(Me, a)
            If Not a.Valid Then e.Cancel = True : ShowCellError(cell, If(a.ErrorText <> "", a.ErrorText, "Invalid value"))
        End Sub

        ' The cell gets an error icon (its tooltip is the text), an open editor turns pink with the
        ' text as its tooltip, and the row indicator shows a red "!".
        Private Sub ShowCellError(ByVal cell As DataGridViewCell, ByVal text As String)
            ClearCellError()
            cell.ErrorText = text : _errCell = cell
            If _g.EditingControl IsNot Nothing Then
                _g.EditingControl.BackColor = Color.MistyRose
                _gc.Tip.SetToolTip(_g.EditingControl, text)
            End If
            _g.InvalidateRow(cell.RowIndex)
        End Sub

        Friend Sub ClearCellError()
            If _errCell Is Nothing Then Return
            If _errCell.DataGridView IsNot Nothing Then _errCell.ErrorText = "" : _g.InvalidateRow(_errCell.RowIndex)
            _errCell = Nothing
            If _g.EditingControl IsNot Nothing Then
                _g.EditingControl.BackColor = _g.DefaultCellStyle.BackColor
                _gc.Tip.SetToolTip(_g.EditingControl, Nothing)
            End If
        End Sub

        Private Sub OnCellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            ClearCellError()
        End Sub

        Private Sub OnCellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If e.RowIndex >= 0 AndAlso Not _inValidateRow Then _rowDirty = True
        End Sub

        ' Leaving a changed row raises ValidateRow.
        Private Sub OnRowValidating(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
            If _rowDirty AndAlso Not _inValidateRow AndAlso HandleOf(e.RowIndex) >= 0 Then RaiseValidateRow(e.RowIndex)
        End Sub

        ' A value the field cannot hold keeps the editor open with the error shown.
        Private Sub OnDataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False

            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                e.Cancel = True
                ShowCellError(_g(e.ColumnIndex, e.RowIndex), e.Exception.Message)
            End If
        End Sub

        Private Sub OnColumnWidthChanged(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs)
            Dim c = ColumnOf(e.Column.Index)
            If c IsNot Nothing AndAlso c.MaxWidth > 0 AndAlso e.Column.Width > c.MaxWidth Then e.Column.Width = c.MaxWidth
            PlaceFilterBoxes()
        End Sub

        Private Sub OnLayoutChanged(ByVal sender As Object, ByVal e As EventArgs)
            PlaceFilterBoxes()
        End Sub

        Private Sub OnEnter(ByVal sender As Object, ByVal e As EventArgs)
            _g.Invalidate()
            RaiseFocusChange()
        End Sub

        ' Focus leaving the grid posts the editor and, for a changed row, validates and saves it.
        Private Sub OnLeave(ByVal sender As Object, ByVal e As EventArgs)
            If _view Is Nothing Then Return
            If Not PostEditor() Then _g.CancelEdit() : ClearCellError()
            If _rowDirty Then UpdateCurrentRow()
            _g.Invalidate()
        End Sub
    End Class
End Namespace
