' Stand-in for DevExpress.XtraWaitForm.ProgressPanel (a panel with a caption, a description and a
' running marquee bar) and DevExpress.LookAndFeel.DefaultLookAndFeel (a component holding the skin
' name). Also the small notifying list that the layout, nav bar, bars and tabbed MDI stand-ins share.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace DevExpress.Utils.Internal
    ' A list that tells its owner when it changes; AddRange as the designers call it.
    Public Class NotifyList(Of T)
        Inherits Collection(Of T)
        Friend Changed As Action

        Public Sub AddRange(ByVal items As T())
            For Each i As T In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item) : If Changed IsNot Nothing Then Changed()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index) : If Changed IsNot Nothing Then Changed()
        End Sub
        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            MyBase.SetItem(index, item) : If Changed IsNot Nothing Then Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : If Changed IsNot Nothing Then Changed()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraWaitForm
    Public Class ProgressPanel
        Inherits Panel
        Private ReadOnly _caption As New Label With {.AutoSize = False, .BackColor = Color.Transparent}
        Private ReadOnly _desc As New Label With {.AutoSize = False, .BackColor = Color.Transparent}
        ''' <summary>
        ''' The running bar is a WinForms marquee ProgressBar placed below the texts, where
        ''' DevExpress draws its own animated wait indicator beside them.
        ''' </summary>
        Private ReadOnly _bar As New ProgressBar With {.Style = ProgressBarStyle.Marquee, .MarqueeAnimationSpeed = 40}
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceCaption As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceDescription As New DevExpress.Utils.AppearanceObject

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            Controls.AddRange(New Control() {_caption, _desc, _bar})
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
            AddHandler AppearanceCaption.Changed, Sub() Restyle()
            AddHandler AppearanceDescription.Changed, Sub() Restyle()
            Restyle()
        End Sub

        Public Property Caption As String
            Get
                Return _caption.Text
            End Get
            Set(ByVal value As String)
                _caption.Text = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return _desc.Text
            End Get
            Set(ByVal value As String)
                _desc.Text = value
            End Set
        End Property

        Private Sub Restyle()
            _caption.Font = If(AppearanceCaption.Font, New Font(Font.FontFamily, Font.Size + 3))
            _desc.Font = If(AppearanceDescription.Font, Font)
            If Not AppearanceCaption.ForeColor.IsEmpty Then _caption.ForeColor = AppearanceCaption.ForeColor
            If Not AppearanceDescription.ForeColor.IsEmpty Then _desc.ForeColor = AppearanceDescription.ForeColor
            PerformLayout()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e) : Restyle()
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim w As Integer = Math.Max(10, ClientSize.Width - 20), y As Integer = 8
            _caption.SetBounds(10, y, w, _caption.Font.Height + 4) : y += _caption.Height + 2
            _desc.SetBounds(10, y, w, _desc.Font.Height + 4) : y += _desc.Height + 4
            _bar.SetBounds(10, y, w, 12)
        End Sub
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    Public Class UserLookAndFeel
        ''' <summary>
        ''' The skin name is only stored here and restyles nothing, while in DevExpress setting it
        ''' on the DefaultLookAndFeel changes the skin of the application's controls.
        ''' </summary>
        Public Property SkinName As String = "DevExpress Style"
    End Class

    Public Class DefaultLookAndFeel
        Inherits Component
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace
