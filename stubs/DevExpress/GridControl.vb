' Stand-in for DevExpress.XtraGrid.GridControl: a UserControl hosting a real WinForms
' DataGridView, with a group panel (caption) above it and the footer and filter panel below it.
' Its MainView (a GridView) binds the DataSource and drives all of them.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid
    Public Class ViewRepositoryCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseView)
        Public Sub AddRange(ByVal views As BaseView())
            For Each v In views
                Add(v)
            Next
        End Sub
    End Class

    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Friend ReadOnly Grid As New GridInner(Me)
        Friend ReadOnly GroupPanel As New Label With {.Dock = DockStyle.Top, .Height = 24, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = SystemColors.ControlDark, .ForeColor = SystemColors.ControlLightLight, .Visible = False}
        Friend ReadOnly Footer As New Panel With {.Dock = DockStyle.Bottom, .Height = 22, .BorderStyle = BorderStyle.FixedSingle, .Visible = False}
        Friend ReadOnly FilterPanel As New Panel With {.Dock = DockStyle.Bottom, .Height = 24, .Visible = False}
        Friend ReadOnly FilterLabel As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft, .AutoEllipsis = True}
        Friend ReadOnly FilterClose As New Button With {.Dock = DockStyle.Left, .Width = 24, .Text = "×", .FlatStyle = FlatStyle.Flat}
        ' The new item row: one box per column under the rows, "*" in the indicator place.
        Friend ReadOnly NewRowPanel As New Panel With {.Dock = DockStyle.Bottom, .Visible = False, .BackColor = SystemColors.Window}
        Friend ReadOnly NewRowMark As New Label With {.Dock = DockStyle.Left, .Text = "*", .TextAlign = ContentAlignment.MiddleCenter, .BackColor = SystemColors.Control}
        Friend ReadOnly Errors As New ErrorProvider With {.BlinkStyle = ErrorBlinkStyle.NeverBlink}
        Friend ReadOnly Tip As New ToolTip
        Private _source As Object, _main As BaseView

        Public Event ProcessGridKey As KeyEventHandler

        Public Sub New()
            FilterPanel.Controls.Add(FilterLabel) : FilterPanel.Controls.Add(FilterClose)
            NewRowPanel.Controls.Add(NewRowMark)
            ' Docking runs from the last added: group panel on top, filter panel at the very bottom,
            ' footer above it, new item row above that, the DataGridView in the rest.
            Controls.Add(Grid) : Controls.Add(NewRowPanel) : Controls.Add(Footer) : Controls.Add(FilterPanel) : Controls.Add(GroupPanel)
            Size = New Size(400, 200)
        End Sub

        ' A DataView or DataTable; the main view shows its rows.
        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(ByVal value As Object)
                _source = value
                If _main IsNot Nothing Then _main.Bind(value)
            End Set
        End Property

        Public Property MainView As BaseView
            Get
                Return _main
            End Get
            Set(ByVal value As BaseView)
                _main = value
                If value Is Nothing Then Return
                If value.GridControl IsNot Me Then value.GridControl = Me
                If _source IsNot Nothing Then value.Bind(_source)
            End Set
        End Property

        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout()
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Grid.Focus()
        End Sub

        ' Raised for each key the grid (or its cell editor) gets; Handled stops the grid's own action.
        Friend Function OnProcessGridKey(ByVal e As KeyEventArgs) As Boolean
            RaiseEvent ProcessGridKey(Me, e)
            Return e.Handled
        End Function
    End Class

    ' The DataGridView inside a GridControl.
    Friend Class GridInner
        Inherits DataGridView
        Private ReadOnly _owner As GridControl
        Friend FilterBoxes As New List(Of TextBox)

        Friend Sub New(ByVal owner As GridControl)
            _owner = owner
            Dock = DockStyle.Fill
            ' Its own currency, so rows exist as soon as the data source is set.
            BindingContext = New BindingContext()
            AutoGenerateColumns = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            EnableHeadersVisualStyles = False
            BackgroundColor = SystemColors.Window
            ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        End Sub

        ' A click on another cell posts the open editor first; a refused value keeps the click from acting.
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Dim view = TryCast(_owner.MainView, Views.Grid.GridView)
            If IsCurrentCellInEditMode AndAlso view IsNot Nothing Then
                Dim hit = HitTest(e.X, e.Y)
                If (hit.RowIndex <> CurrentCell.RowIndex OrElse hit.ColumnIndex <> CurrentCell.ColumnIndex) AndAlso Not view.PostEditor() Then Return
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            ' Keys typed in the auto-filter boxes belong to them.
            For Each b In FilterBoxes
                If b.Focused Then Return MyBase.ProcessCmdKey(msg, keyData)
            Next
            Dim view = TryCast(_owner.MainView, Views.Grid.GridView)
            ' Keys that leave the cell post the editor first; a refused value keeps the key from acting.
            ' Other keys typed into an open editor are the editor's own.
            Select Case keyData And Keys.KeyCode
                Case Keys.Enter, Keys.Tab, Keys.Up, Keys.Down, Keys.PageUp, Keys.PageDown
                    If view IsNot Nothing AndAlso Not view.PostEditor() Then Return True
                Case Keys.Escape
                    If view IsNot Nothing Then view.ClearCellError()
                    ' Mono drops the focus with the cancelled editor; the grid keeps it.
                    If IsCurrentCellInEditMode Then BeginInvoke(New MethodInvoker(Sub() If Not ContainsFocus Then Focus()))
                Case Else
                    If IsCurrentCellInEditMode Then Return MyBase.ProcessCmdKey(msg, keyData)
            End Select
            If _owner.OnProcessGridKey(New KeyEventArgs(keyData)) Then Return True
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class
End Namespace
