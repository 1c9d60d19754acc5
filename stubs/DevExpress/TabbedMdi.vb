' Stand-in for DevExpress.XtraTabbedMdi: XtraTabbedMdiManager shows a strip of tabs (a ToolStrip
' docked at the top of the MdiParent's client area), one tab per shown MDI child, shown maximized.
' A click on a tab activates its child, "×" closes the active one. PageAdded is raised when a child
' is shown, PageRemoved when it closes or hides (each after Pages has changed).
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraTabbedMdi
    Public Class XtraMdiTabPage
        Public ReadOnly Property MdiChild As Form
        Friend ReadOnly Button As ToolStripButton
        Friend Sub New(ByVal child As Form, ByVal button As ToolStripButton)
            MdiChild = child : Me.Button = button
        End Sub
        Public Property Text As String
            Get
                Return MdiChild.Text
            End Get
            Set(ByVal value As String)
                MdiChild.Text = value
            End Set
        End Property
    End Class

    Public Class XtraMdiTabPageCollection
        Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of XtraMdiTabPage)
        Friend Sub New(ByVal list As IList(Of XtraMdiTabPage))
            MyBase.New(list)
        End Sub
    End Class

    Public Class MdiTabPageEventArgs
        Inherits EventArgs
        Public ReadOnly Property Page As XtraMdiTabPage
        Public Sub New(ByVal page As XtraMdiTabPage)
            Me.Page = page
        End Sub
    End Class

    Public Delegate Sub MdiTabPageEventHandler(ByVal sender As Object, ByVal e As MdiTabPageEventArgs)

    Public Class PageAppearance
        Public ReadOnly Property Header As New AppearanceObject
        Public ReadOnly Property HeaderActive As New AppearanceObject
        Public ReadOnly Property HeaderDisabled As New AppearanceObject
        Public ReadOnly Property HeaderHotTracked As New AppearanceObject
        Public ReadOnly Property PageClient As New AppearanceObject
    End Class

    Public Class XtraTabbedMdiManager
        Inherits Component
        Implements ISupportInitialize
        Private _parent As Form, _client As MdiClient
        Private ReadOnly _list As New List(Of XtraMdiTabPage)
        Private ReadOnly _strip As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden, .Visible = False}
        Private ReadOnly _close As New ToolStripButton("×") With {.Alignment = ToolStripItemAlignment.Right, .ToolTipText = "Close"}
        Public ReadOnly Property Pages As XtraMdiTabPageCollection
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearancePage As New PageAppearance
        Public Property ShowHeaderFocus As DefaultBoolean = DefaultBoolean.Default
        Public Event PageAdded As MdiTabPageEventHandler
        Public Event PageRemoved As MdiTabPageEventHandler

        Public Sub New()
            Pages = New XtraMdiTabPageCollection(_list)
            _strip.Items.Add(_close)
            AddHandler _close.Click, Sub()
                                         If _parent IsNot Nothing AndAlso _parent.ActiveMdiChild IsNot Nothing Then _parent.ActiveMdiChild.Close()
                                     End Sub
            For Each a As AppearanceObject In New AppearanceObject() {Appearance, AppearancePage.Header, AppearancePage.HeaderActive}
                AddHandler a.Changed, Sub() Restyle()
            Next
        End Sub
        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            FindClient()
        End Sub

        Public Property MdiParent As Form
            Get
                Return _parent
            End Get
            Set(ByVal value As Form)
                If value Is _parent Then Return
                If _parent IsNot Nothing Then
                    RemoveHandler _parent.ControlAdded, AddressOf ParentControlAdded
                    RemoveHandler _parent.MdiChildActivate, AddressOf ChildActivated
                    _parent.Controls.Remove(_strip)
                    For Each p As XtraMdiTabPage In _list.ToArray()
                        RemovePage(p.MdiChild)
                    Next
                    AttachClient(Nothing)
                End If
                _parent = value
                If value IsNot Nothing Then
                    AddHandler value.ControlAdded, AddressOf ParentControlAdded
                    AddHandler value.MdiChildActivate, AddressOf ChildActivated
                    FindClient()
                End If
            End Set
        End Property

        Private Sub ParentControlAdded(ByVal sender As Object, ByVal e As ControlEventArgs)
            If TypeOf e.Control Is MdiClient Then FindClient()
        End Sub

        ' The MdiClient appears once the parent is an MDI container; the strip docks just before it.
        Private Sub FindClient()
            If _parent Is Nothing Then Return
            For Each c As Control In _parent.Controls
                If TypeOf c Is MdiClient Then AttachClient(DirectCast(c, MdiClient))
            Next
        End Sub

        Private Sub AttachClient(ByVal client As MdiClient)
            If client Is _client Then Return
            If _client IsNot Nothing Then
                RemoveHandler _client.ControlAdded, AddressOf ChildAdded
                RemoveHandler _client.ControlRemoved, AddressOf ChildRemoved
            End If
            _client = client
            If client Is Nothing Then Return
            AddHandler client.ControlAdded, AddressOf ChildAdded
            AddHandler client.ControlRemoved, AddressOf ChildRemoved
            If _strip.Parent IsNot _parent Then _parent.Controls.Add(_strip)
            _parent.Controls.SetChildIndex(_strip, 0)
            _parent.Controls.SetChildIndex(client, 0)
            For Each c As Control In client.Controls
                ChildAdded(client, New ControlEventArgs(c))
            Next
        End Sub

        Private Sub ChildAdded(ByVal sender As Object, ByVal e As ControlEventArgs)
            Dim f As Form = TryCast(e.Control, Form)
            If f Is Nothing Then Return
            RemoveHandler f.VisibleChanged, AddressOf ChildVisibleChanged
            AddHandler f.VisibleChanged, AddressOf ChildVisibleChanged
            If f.Visible Then AddPage(f)
        End Sub

        Private Sub ChildRemoved(ByVal sender As Object, ByVal e As ControlEventArgs)
            Dim f As Form = TryCast(e.Control, Form)
            If f Is Nothing Then Return
            RemoveHandler f.VisibleChanged, AddressOf ChildVisibleChanged
            RemovePage(f)
        End Sub

        Private Sub ChildVisibleChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim f As Form = DirectCast(sender, Form)
            If f.Visible AndAlso Not f.IsDisposed AndAlso f.MdiParent Is _parent Then AddPage(f) Else RemovePage(f)
        End Sub

        Private Function PageOf(ByVal f As Form) As XtraMdiTabPage
            Return _list.Find(Function(p) p.MdiChild Is f)
        End Function

        Private Sub AddPage(ByVal f As Form)
            If PageOf(f) IsNot Nothing Then Return
            Dim b As New ToolStripButton(f.Text)
            Dim page As New XtraMdiTabPage(f, b)
            AddHandler b.Click, Sub()
                                    f.Activate()
                                    f.BringToFront()
                                    ChildActivated(Nothing, EventArgs.Empty)
                                End Sub
            AddHandler f.TextChanged, AddressOf ChildTextChanged
            AddHandler f.FormClosed, AddressOf ChildClosed
            _list.Add(page)
            _strip.Items.Insert(_strip.Items.Count - 1, b)
            _strip.Visible = True
            f.WindowState = FormWindowState.Maximized
            ChildActivated(Nothing, EventArgs.Empty)
            RaiseEvent PageAdded(Me, New MdiTabPageEventArgs(page))
        End Sub

        Private Sub RemovePage(ByVal f As Form)
            Dim page As XtraMdiTabPage = PageOf(f)
            If page Is Nothing Then Return
            RemoveHandler f.TextChanged, AddressOf ChildTextChanged
            RemoveHandler f.FormClosed, AddressOf ChildClosed
            _list.Remove(page)
            _strip.Items.Remove(page.Button)
            page.Button.Dispose()
            _strip.Visible = _list.Count > 0
            RaiseEvent PageRemoved(Me, New MdiTabPageEventArgs(page))
        End Sub

        Private Sub ChildClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
            RemovePage(DirectCast(sender, Form))
        End Sub

        Private Sub ChildTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim p As XtraMdiTabPage = PageOf(DirectCast(sender, Form))
            If p IsNot Nothing Then p.Button.Text = p.MdiChild.Text
        End Sub

        ' Marks the active child's tab (checked, HeaderActive font).
        Private Sub ChildActivated(ByVal sender As Object, ByVal e As EventArgs)
            Dim active As Form = If(_parent Is Nothing, Nothing, _parent.ActiveMdiChild)
            For Each p As XtraMdiTabPage In _list
                p.Button.Checked = p.MdiChild Is active
            Next
            Restyle()
        End Sub

        Private Sub Restyle()
            If Appearance.Font IsNot Nothing Then _strip.Font = Appearance.Font
            Dim normal As Font = If(AppearancePage.Header.Font, _strip.Font)
            For Each p As XtraMdiTabPage In _list
                p.Button.Font = If(p.Button.Checked, If(AppearancePage.HeaderActive.Font, normal), normal)
            Next
        End Sub
    End Class
End Namespace
