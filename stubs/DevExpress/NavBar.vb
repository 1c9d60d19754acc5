' Stand-in for DevExpress.XtraNavBar: NavBarControl is a real scrolling Panel that shows each group
' as a header (click: collapse/expand) with its item links as LinkLabels below; clicking a link
' raises the item's LinkClicked with NavBarLinkEventArgs. Colours and fonts come from Appearance.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.Utils.Internal

Namespace DevExpress.XtraNavBar.ViewInfo
    Public Class BaseViewInfoRegistrator
    End Class
    ' The explorer-bar look: group headers with their links underneath (the only look drawn here).
    Public Class AdvExplorerBarViewInfoRegistrator
        Inherits BaseViewInfoRegistrator
    End Class
End Namespace

Namespace DevExpress.XtraNavBar
    Public Enum NavBarGroupStyle
        [Default]
        LargeIconsText
        SmallIconsText
        LargeIconsList
        SmallIconsList
        ControlContainer
    End Enum

    Public Class NavBarLinkEventArgs
        Inherits EventArgs
        Public ReadOnly Property Link As NavBarItemLink
        Public Sub New(ByVal link As NavBarItemLink)
            Me.Link = link
        End Sub
    End Class

    Public Delegate Sub NavBarLinkEventHandler(ByVal sender As Object, ByVal e As NavBarLinkEventArgs)

    Public Class NavBarItem
        Inherits Component
        Private _caption As String = "", _enabled As Boolean = True
        Friend ReadOnly Labels As New List(Of LinkLabel)
        Public Property Name As String = ""
        Public Event LinkClicked As NavBarLinkEventHandler

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = If(value, "")
                For Each l As LinkLabel In Labels
                    l.Text = _caption
                Next
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                For Each l As LinkLabel In Labels
                    l.Enabled = value
                Next
            End Set
        End Property

        Friend Sub RaiseLinkClicked(ByVal link As NavBarItemLink)
            If _enabled Then RaiseEvent LinkClicked(Me, New NavBarLinkEventArgs(link))
        End Sub
    End Class

    Public Class NavBarItemLink
        Public ReadOnly Property Item As NavBarItem
        Public Sub New(ByVal item As NavBarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property
    End Class

    Public Class NavBarGroup
        Inherits Component
        Private _caption As String = "", _expanded As Boolean
        Friend NavBar As NavBarControl
        Public Property Name As String = ""
        ''' <summary>
        ''' This value is only stored. Every group draws as a header with text links whatever it
        ''' says, unlike DevExpress, where it picks icon layouts or a control container.
        ''' </summary>
        Public Property GroupStyle As NavBarGroupStyle = NavBarGroupStyle.Default
        Public ReadOnly Property AppearanceHotTracked As New AppearanceObject
        Public ReadOnly Property ItemLinks As New NotifyList(Of NavBarItemLink)

        Public Sub New()
            ItemLinks.Changed = AddressOf Refresh
        End Sub

        Private Sub Refresh()
            If NavBar IsNot Nothing Then NavBar.Rebuild()
        End Sub

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = If(value, "") : Refresh()
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(ByVal value As Boolean)
                _expanded = value : Refresh()
            End Set
        End Property
    End Class

    Public Class NavBarAppearances
        Public ReadOnly Property Background As New AppearanceObject
        Public ReadOnly Property Button As New AppearanceObject
        Public ReadOnly Property ButtonDisabled As New AppearanceObject
        Public ReadOnly Property ButtonHotTracked As New AppearanceObject
        Public ReadOnly Property ButtonPressed As New AppearanceObject
        Public ReadOnly Property GroupBackground As New AppearanceObject
        Public ReadOnly Property GroupHeader As New AppearanceObject
        Public ReadOnly Property GroupHeaderActive As New AppearanceObject
        Public ReadOnly Property GroupHeaderHotTracked As New AppearanceObject
        Public ReadOnly Property GroupHeaderPressed As New AppearanceObject
        Public ReadOnly Property Hint As New AppearanceObject
        Public ReadOnly Property Item As New AppearanceObject
        Public ReadOnly Property ItemActive As New AppearanceObject
        Public ReadOnly Property ItemDisabled As New AppearanceObject
        Public ReadOnly Property ItemHotTracked As New AppearanceObject
        Public ReadOnly Property ItemPressed As New AppearanceObject
        Public ReadOnly Property NavigationPaneHeader As New AppearanceObject
        Public ReadOnly Property NavPaneContentButtonHotTracked As New AppearanceObject

        ''' <summary>
        ''' Every appearance here triggers a rebuild, but Rebuild reads none of the Button ones,
        ''' GroupHeaderPressed, Hint, NavigationPaneHeader or NavPaneContentButtonHotTracked.
        ''' Setting those changes nothing on screen in this stub, unlike DevExpress.
        ''' </summary>
        Friend Sub OnChanged(ByVal handler As EventHandler)
            For Each a As AppearanceObject In New AppearanceObject() {Background, Button, ButtonDisabled, ButtonHotTracked, ButtonPressed,
                    GroupBackground, GroupHeader, GroupHeaderActive, GroupHeaderHotTracked, GroupHeaderPressed, Hint, Item, ItemActive,
                    ItemDisabled, ItemHotTracked, ItemPressed, NavigationPaneHeader, NavPaneContentButtonHotTracked}
                AddHandler a.Changed, handler
            Next
        End Sub
    End Class

    Public Class OptionsNavPane
        ''' <summary>
        ''' This value is only stored. No navigation pane is drawn, so the width is never used.
        ''' </summary>
        Public Property ExpandedWidth As Integer = 180
    End Class

    Public Class NavBarControl
        Inherits Panel
        Implements ISupportInitialize
        Private _init As Boolean, _active As NavBarGroup
        Public ReadOnly Property Appearance As New NavBarAppearances
        Public ReadOnly Property Groups As New NotifyList(Of NavBarGroup)
        Public ReadOnly Property Items As New NotifyList(Of NavBarItem)
        Public ReadOnly Property OptionsNavPane As New OptionsNavPane
        ''' <summary>
        ''' These four settings are only stored, and Rebuild never reads them. Icons, hints and link
        ''' selection do not appear, and any View draws the explorer-bar look, unlike DevExpress.
        ''' </summary>
        Public Property SelectLinkOnPress As Boolean = True
        Public Property ShowIcons As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowLinkHint As Boolean = True
        Public Property View As ViewInfo.BaseViewInfoRegistrator = New ViewInfo.AdvExplorerBarViewInfoRegistrator()

        Public Sub New()
            AutoScroll = True
            BackColor = SystemColors.Window
            Groups.Changed = Sub()
                                 For Each g As NavBarGroup In Groups
                                     g.NavBar = Me
                                 Next
                                 Rebuild()
                             End Sub
            Items.Changed = AddressOf Rebuild
            Appearance.OnChanged(Sub() Rebuild())
        End Sub

        Public Property ActiveGroup As NavBarGroup
            Get
                Return _active
            End Get
            Set(ByVal value As NavBarGroup)
                _active = value : Rebuild()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init = False : Rebuild()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e) : Rebuild()
        End Sub

        Private Shared Function Pick(ByVal c As Color, ByVal fallback As Color) As Color
            Return If(c.IsEmpty, fallback, c)
        End Function

        ' Recreates the headers and links from the groups.
        Friend Sub Rebuild()
            If _init Then Return
            SuspendLayout()
            For Each it As NavBarItem In Items
                it.Labels.Clear()
            Next
            For Each g As NavBarGroup In Groups
                For Each lk As NavBarItemLink In g.ItemLinks
                    lk.Item.Labels.Clear()
                Next
            Next
            While Controls.Count > 0
                Controls(0).Dispose()
            End While
            If Appearance.Background.Options.UseBackColor Then BackColor = Appearance.Background.BackColor
            Dim ap As NavBarAppearances = Appearance
            Dim w As Integer = Math.Max(20, ClientSize.Width - 8), y As Integer = 4
            For Each g As NavBarGroup In Groups
                Dim grp As NavBarGroup = g
                Dim a As AppearanceObject = If(g Is _active, ap.GroupHeaderActive, ap.GroupHeader)
                Dim hf As Font = If(a.Font, If(ap.GroupHeader.Font, New Font(Font, FontStyle.Bold)))
                Dim back As Color = Pick(a.BackColor, Pick(ap.GroupHeader.BackColor, SystemColors.ActiveCaption))
                Dim hot As Color = Pick(g.AppearanceHotTracked.BackColor, Pick(ap.GroupHeaderHotTracked.BackColor, back))
                Dim h As New Label With {.Text = If(g.Expanded, "▾ ", "▸ ") & g.Caption, .Font = hf, .AutoSize = False,
                    .TextAlign = ContentAlignment.MiddleLeft, .BackColor = back, .Cursor = Cursors.Hand,
                    .ForeColor = Pick(a.ForeColor, SystemColors.ActiveCaptionText), .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right}
                h.SetBounds(4, y, w, hf.Height + 10)
                AddHandler h.MouseEnter, Sub() h.BackColor = hot
                AddHandler h.MouseLeave, Sub() h.BackColor = back
                ' Deferred: the header is rebuilt (disposed) by the change.
                AddHandler h.Click, Sub() BeginInvoke(New MethodInvoker(Sub()
                                                                           _active = grp
                                                                           grp.Expanded = Not grp.Expanded
                                                                       End Sub))
                Controls.Add(h) : y += h.Height + 2
                If Not g.Expanded OrElse g.ItemLinks.Count = 0 Then y += 4 : Continue For
                ' The group's links on a body panel of the Item/GroupBackground colour; link colours keep contrast with it.
                Dim bodyBack As Color = Pick(ap.Item.BackColor, Pick(ap.GroupBackground.BackColor, BackColor))
                Dim dark As Boolean = bodyBack.GetBrightness() < 0.45F
                Dim body As New Panel With {.BackColor = bodyBack, .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right}
                Dim by As Integer = 3
                For Each lk As NavBarItemLink In g.ItemLinks
                    Dim link As NavBarItemLink = lk
                    Dim f As Font = If(ap.Item.Font, Font)
                    Dim fore As Color = If(dark, SystemColors.ActiveCaptionText, Pick(ap.Item.ForeColor, SystemColors.HotTrack))
                    Dim hover As Color = If(dark, fore, Pick(ap.ItemHotTracked.ForeColor, fore))
                    Dim l As New LinkLabel With {.Text = lk.Item.Caption, .AutoSize = False, .Font = f, .Enabled = lk.Item.Enabled,
                        .LinkBehavior = LinkBehavior.HoverUnderline, .LinkColor = fore, .TextAlign = ContentAlignment.MiddleLeft,
                        .ActiveLinkColor = If(dark, fore, Pick(ap.ItemPressed.ForeColor, Pick(ap.ItemActive.ForeColor, fore))),
                        .DisabledLinkColor = If(dark, Color.Silver, SystemColors.GrayText), .BackColor = bodyBack,
                        .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right}
                    If ap.ItemDisabled.Font IsNot Nothing AndAlso Not lk.Item.Enabled Then l.Font = ap.ItemDisabled.Font
                    l.SetBounds(14, by, w - 16, Math.Max(f.Height, If(ap.ItemHotTracked.Font, f).Height) + 6)
                    AddHandler l.MouseEnter, Sub()
                                                 l.LinkColor = hover
                                                 If ap.ItemHotTracked.Font IsNot Nothing Then l.Font = ap.ItemHotTracked.Font
                                             End Sub
                    AddHandler l.MouseLeave, Sub()
                                                 l.LinkColor = fore : l.Font = f
                                             End Sub
                    AddHandler l.LinkClicked, Sub() link.Item.RaiseLinkClicked(link)
                    lk.Item.Labels.Add(l)
                    body.Controls.Add(l) : by += l.Height
                Next
                body.SetBounds(4, y, w, by + 3)
                Controls.Add(body) : y += body.Height
                y += 6
            Next
            ResumeLayout()
        End Sub
    End Class
End Namespace
