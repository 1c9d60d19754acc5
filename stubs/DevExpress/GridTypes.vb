' Stand-in for the DevExpress grid's small types (DevExpress.XtraGrid): the event argument classes,
' the option enums and option holders, the columns and the view appearances. GridControl.vb and
' GridView.vb use them to drive a WinForms DataGridView.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.Utils.Drawing
    ' What the row indicator cell paints: CustomDrawRowIndicator handlers set DisplayText.
    Public Class IndicatorObjectInfoArgs
        Public Property DisplayText As String = ""
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    ' Raised by a grid view before an edited cell value is written; Valid = False keeps the editor.
    Public Class BaseContainerValidateEditorEventArgs
        Inherits EventArgs
        Public Sub New(ByVal value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Enum AutoFilterCondition
        [Default]
        Contains
    End Enum

    Public Class OptionsColumn
        Private ReadOnly _col As GridColumn
        Private _allowEdit As Boolean = True
        Friend Sub New(ByVal col As GridColumn)
            _col = col
        End Sub
        Public Property AllowEdit As Boolean
            Get
                Return _allowEdit
            End Get
            Set(ByVal value As Boolean)
                _allowEdit = value : _col.Apply()
            End Set
        End Property
    End Class

    Public Class OptionsColumnFilter
        Private ReadOnly _col As GridColumn
        Private _cond As AutoFilterCondition
        Friend Sub New(ByVal col As GridColumn)
            _col = col
        End Sub
        Public Property AutoFilterCondition As AutoFilterCondition
            Get
                Return _cond
            End Get
            Set(ByVal value As AutoFilterCondition)
                _cond = value
                If _col.View IsNot Nothing AndAlso _col.FilterText <> "" Then _col.View.ApplyFilter(True)
            End Set
        End Property
    End Class

    ' One grid column, bound to a data field; Col is the DataGridView column that shows it.
    Public Class GridColumn
        Friend View As GridView
        Friend Col As DataGridViewColumn
        Friend FilterBox, NewBox As TextBox
        Private _width As Integer = 75, _min As Integer = 20, _max As Integer, _visible As Boolean = True

        Friend Sub New(ByVal fieldName As String)
            Me.FieldName = fieldName
            OptionsColumn = New OptionsColumn(Me)
            OptionsFilter = New OptionsColumnFilter(Me)
        End Sub

        Public ReadOnly Property FieldName As String
        Public ReadOnly Property OptionsColumn As OptionsColumn
        Public ReadOnly Property OptionsFilter As OptionsColumnFilter
        ' Read by the view each time a cell of this column is formatted.
        Public ReadOnly Property DisplayFormat As New FormatInfo

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value : Apply()
            End Set
        End Property
        Public Property MinWidth As Integer
            Get
                Return _min
            End Get
            Set(ByVal value As Integer)
                _min = value : Apply()
            End Set
        End Property
        ' 0: no upper limit.
        Public Property MaxWidth As Integer
            Get
                Return _max
            End Get
            Set(ByVal value As Integer)
                _max = value : Apply()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value : Apply()
            End Set
        End Property

        Friend ReadOnly Property FilterText As String
            Get
                Return If(FilterBox Is Nothing, "", FilterBox.Text)
            End Get
        End Property

        ' Width clamped to MinWidth/MaxWidth.
        Friend Function ClampWidth(ByVal w As Integer) As Integer
            If _max > 0 AndAlso w > _max Then w = _max
            Return Math.Max(Math.Max(w, _min), 2)
        End Function

        Friend Sub Apply()
            If View IsNot Nothing Then View.ApplyColumn(Me)
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)
        ' The column bound to fieldName, or Nothing.
        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As GridColumn
            Get
                For Each c As GridColumn In Me
                    If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Enum ShowFilterPanelMode
        [Default]
        Never
    End Enum

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal prev As Integer, ByVal focused As Integer)
            PrevFocusedRowHandle = prev : FocusedRowHandle = focused
        End Sub
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

    Public Class ValidateRowEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
    End Class

    Public Class ColumnEventArgs
        Inherits EventArgs
        Public Sub New(ByVal column As GridColumn)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column As GridColumn
    End Class

    ' A view shown by a GridControl.
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String = ""
        Public MustOverride Property GridControl As GridControl
        Public Sub Focus()
            If GridControl IsNot Nothing Then GridControl.Grid.Focus()
        End Sub
        Friend MustOverride Sub Bind(ByVal source As Object)
        Public MustOverride Sub BeginInit() Implements ISupportInitialize.BeginInit
        Public MustOverride Sub EndInit() Implements ISupportInitialize.EndInit
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum NewItemRowPosition
        None
        Bottom
    End Enum

    ' The DataGridView draws the focus rectangle around the focused cell.
    Public Enum DrawFocusRectStyle
        CellFocus
    End Enum

    Public Class RowClickEventArgs
        Inherits MouseEventArgs
        Public Sub New(ByVal m As MouseEventArgs, ByVal rowHandle As Integer)
            MyBase.New(m.Button, m.Clicks, m.X, m.Y, m.Delta)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
    End Class

    Public Class RowIndicatorCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal info As DevExpress.Utils.Drawing.IndicatorObjectInfoArgs)
            Me.RowHandle = rowHandle : Me.Info = info
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Info As DevExpress.Utils.Drawing.IndicatorObjectInfoArgs
    End Class

    ' Base of the option holders: each change re-applies the view's layout.
    Public MustInherit Class GridOptionsBase
        Friend ReadOnly View As GridView
        Friend Sub New(ByVal view As GridView)
            Me.View = view
        End Sub
        Protected Sub Changed()
            View.ApplyLayout()
        End Sub
    End Class

    Public Class GridOptionsView
        Inherits GridOptionsBase
        Private _filterRow, _footer As Boolean, _autoWidth As Boolean = True, _groupPanel As Boolean = True
        Private _panelMode As Views.Base.ShowFilterPanelMode, _newRow As NewItemRowPosition
        Friend Sub New(ByVal view As GridView)
            MyBase.New(view)
        End Sub
        ' Hiding the row keeps the filter it holds.
        Public Property ShowAutoFilterRow As Boolean
            Get
                Return _filterRow
            End Get
            Set(ByVal value As Boolean)
                _filterRow = value : Changed()
            End Set
        End Property
        Public Property ShowFilterPanelMode As Views.Base.ShowFilterPanelMode
            Get
                Return _panelMode
            End Get
            Set(ByVal value As Views.Base.ShowFilterPanelMode)
                _panelMode = value : Changed()
            End Set
        End Property
        ' True: columns share the grid's width in proportion to their Width.
        Public Property ColumnAutoWidth As Boolean
            Get
                Return _autoWidth
            End Get
            Set(ByVal value As Boolean)
                _autoWidth = value : Changed()
            End Set
        End Property
        Public Property NewItemRowPosition As NewItemRowPosition
            Get
                Return _newRow
            End Get
            Set(ByVal value As NewItemRowPosition)
                _newRow = value : Changed()
            End Set
        End Property
        Public Property ShowFooter As Boolean
            Get
                Return _footer
            End Get
            Set(ByVal value As Boolean)
                _footer = value : Changed()
            End Set
        End Property
        ' Shows GroupPanelText above the column headers.
        Public Property ShowGroupPanel As Boolean
            Get
                Return _groupPanel
            End Get
            Set(ByVal value As Boolean)
                _groupPanel = value : Changed()
            End Set
        End Property
        ' Group rows are never shown here (no grouping), so this only keeps the designer's value.
        Public Property AllowHtmlDrawGroups As Boolean = True
    End Class

    Public Class GridOptionsBehavior
        Inherits GridOptionsBase
        Private _editable As Boolean = True, _add, _delete As DefaultBoolean
        Friend Sub New(ByVal view As GridView)
            MyBase.New(view)
            _add = DefaultBoolean.Default : _delete = DefaultBoolean.Default
        End Sub
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                _editable = value : Changed()
            End Set
        End Property
        ' Users add rows through the new item row (NewItemRowPosition.Bottom) unless this is False.
        Public Property AllowAddRows As DefaultBoolean
            Get
                Return _add
            End Get
            Set(ByVal value As DefaultBoolean)
                _add = value : Changed()
            End Set
        End Property
        ' True: Ctrl+Delete deletes the focused row of an editable view.
        Public Property AllowDeleteRows As DefaultBoolean
            Get
                Return _delete
            End Get
            Set(ByVal value As DefaultBoolean)
                _delete = value : Changed()
            End Set
        End Property
    End Class

    ' The view's appearances; a change to any of them is applied to the displayed grid.
    Public Class GridViewAppearances
        Public ReadOnly Property EvenRow As New AppearanceObject  ' used only with even-row styling, never enabled here
        Public ReadOnly Property OddRow As New AppearanceObject   ' likewise
        Public ReadOnly Property FilterCloseButton As New AppearanceObject
        Public ReadOnly Property FilterPanel As New AppearanceObject
        Public ReadOnly Property FocusedCell As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property FooterPanel As New AppearanceObject
        Public ReadOnly Property GroupPanel As New AppearanceObject
        Public ReadOnly Property GroupRow As New AppearanceObject  ' no group rows here
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property HideSelectionRow As New AppearanceObject
        Public ReadOnly Property HorzLine As New AppearanceObject
        Public ReadOnly Property Preview As New AppearanceObject   ' no preview rows here
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject ' single selection: the selected row is the focused one
        Public ReadOnly Property VertLine As New AppearanceObject

        Friend Sub New(ByVal onChange As EventHandler)
            For Each a In New AppearanceObject() {FilterCloseButton, FilterPanel, FocusedCell, FocusedRow, FooterPanel,
                                                  GroupPanel, HeaderPanel, HideSelectionRow, HorzLine, Row, VertLine}
                AddHandler a.Changed, onChange
            Next
        End Sub
    End Class

    ' Appearances for printing the view; the program never prints a grid.
    Public Class GridViewPrintAppearances
        Public ReadOnly Property FilterPanel As New AppearanceObject
    End Class
End Namespace
