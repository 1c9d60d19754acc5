' Stand-in for DevExpress.XtraLayout: LayoutControl is a real Panel holding the controls; its Root
' LayoutControlGroup holds LayoutControlItems, each placing its control where the designer put it
' (Location/Size) and showing its caption (Text) as a Label beside it. When the LayoutControl is
' wider than the designed Root, the items stretch in proportion; items without a Location stack
' vertically. Nested groups are laid out the same way (no group borders are drawn).
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.Utils.Internal

Namespace DevExpress.XtraLayout.Utils
    Public Structure Padding
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
        Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub
    End Structure
End Namespace

Namespace DevExpress.XtraLayout
    Public Enum TextAlignModeItem
        UseParentOptions
        AutoSize
        CustomSize
    End Enum

    Public Class OptionsPrintBase
        ''' <summary>
        ''' The stub stores these appearances, but nothing in it reads them or prints anything. In
        ''' DevExpress they style the group and item captions when the layout is printed or
        ''' exported.
        ''' </summary>
        Public ReadOnly Property AppearanceGroupCaption As New AppearanceObject
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject
    End Class

    Public Class OptionsCustomizationForm
        ''' <summary>
        ''' The stub never reads this rectangle because it has no customization form. In DevExpress
        ''' it holds the design-time position and size of that form.
        ''' </summary>
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle
    End Class

    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize
        Private _root As LayoutControlGroup
        Private _init, _busy As Boolean
        Private ReadOnly _captions As New List(Of Label)
        Private _seen As New HashSet(Of Label)
        ' Auto-scaling of the form (font/DPI) applied to the designer's item geometry.
        Friend AutoX As Double = 1, AutoY As Double = 1
        Public ReadOnly Property OptionsPrint As New OptionsPrintBase
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm

        Public Property Root As LayoutControlGroup
            Get
                Return _root
            End Get
            Set(ByVal value As LayoutControlGroup)
                If _root IsNot Nothing Then _root.LayoutOwner = Nothing
                _root = value
                If value IsNot Nothing Then value.LayoutOwner = Me
                RequestLayout()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init = False : RequestLayout()
        End Sub

        Friend Sub RequestLayout()
            If Not _init Then PerformLayout()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e) : RequestLayout()
        End Sub

        Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
            AutoX *= factor.Width : AutoY *= factor.Height
            MyBase.ScaleControl(factor, specified)
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If _init OrElse _busy OrElse _root Is Nothing Then Return
            _busy = True
            Try
                _seen.Clear()
                Dim design As New Rectangle(_root.Location, _root.Size)
                If design.Width <= 0 Then design.Width = CInt(ClientSize.Width / AutoX)
                If design.Height <= 0 Then design.Height = CInt(ClientSize.Height / AutoY)
                Dim x As Integer = CInt(design.X * AutoX)
                _root.Arrange(Me, New Rectangle(x, CInt(design.Y * AutoY), ClientSize.Width - x, CInt(design.Height * AutoY)), design)
                For Each l As Label In _captions.ToArray()
                    If Not _seen.Contains(l) Then _captions.Remove(l) : Controls.Remove(l) : l.Dispose()
                Next
            Finally
                _busy = False
            End Try
        End Sub

        ' The caption label of an item, kept among this control's children.
        Friend Function Caption(ByVal item As LayoutControlItem) As Label
            If item.CaptionLabel Is Nothing OrElse item.CaptionLabel.IsDisposed Then
                item.CaptionLabel = New Label With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.Transparent}
            End If
            Dim l As Label = item.CaptionLabel
            If l.Parent IsNot Me Then Controls.Add(l) : _captions.Add(l)
            _seen.Add(l)
            Return l
        End Function
    End Class

    Public MustInherit Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize
        Private _text As String = "", _textVisible As Boolean = True, _textSize As Size
        Private _location As Point, _size As Size
        Friend LocationSet As Boolean
        Friend Parent As LayoutControlGroup
        Public Property Name As String = ""
        ''' <summary>
        ''' The stub stores this text but never shows it, since it has no customization form. In
        ''' DevExpress this text names the item in that form's lists.
        ''' </summary>
        Public Property CustomizationFormText As String = ""
        Public Property Padding As New Global.DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject

        Public Sub New()
            AddHandler AppearanceItemCaption.Changed, Sub() Changed()
        End Sub

        Friend Overridable ReadOnly Property Owner As LayoutControl
            Get
                Return If(Parent Is Nothing, Nothing, Parent.Owner)
            End Get
        End Property

        Protected Sub Changed()
            Dim o As LayoutControl = Owner
            If o IsNot Nothing Then o.RequestLayout()
        End Sub

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "") : Changed()
            End Set
        End Property
        Public Property TextVisible As Boolean
            Get
                Return _textVisible
            End Get
            Set(ByVal value As Boolean)
                _textVisible = value : Changed()
            End Set
        End Property
        Public Property TextSize As Size
            Get
                Return _textSize
            End Get
            Set(ByVal value As Size)
                _textSize = value : Changed()
            End Set
        End Property
        Public Property Location As Point
            Get
                Return _location
            End Get
            Set(ByVal value As Point)
                _location = value : LocationSet = True : Changed()
            End Set
        End Property
        Public Property Size As Size
            Get
                Return _size
            End Get
            Set(ByVal value As Size)
                _size = value : Changed()
            End Set
        End Property

        ' The caption font: the item's own, else its groups', else the layout control's.
        Friend Function CaptionFont(ByVal owner As LayoutControl) As Font
            Dim it As BaseLayoutItem = Me
            While it IsNot Nothing
                If it.AppearanceItemCaption.Font IsNot Nothing Then Return it.AppearanceItemCaption.Font
                it = it.Parent
            End While
            Return owner.Font
        End Function

        ' actual: where the item goes now (pixels); design: where the designer put it (designer units before
        ' auto-scaling); both in LayoutControl coordinates.
        Friend MustOverride Sub Arrange(ByVal owner As LayoutControl, ByVal actual As Rectangle, ByVal design As Rectangle)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub
    End Class

    Public Class LayoutControlGroup
        Inherits BaseLayoutItem
        Friend LayoutOwner As LayoutControl
        Public ReadOnly Property Items As New NotifyList(Of BaseLayoutItem)
        ''' <summary>
        ''' The stub's Arrange never reads AppearanceGroup, EnableIndentsWithoutBorders or
        ''' GroupBordersVisible, and it applies the group's Padding in every case. In DevExpress,
        ''' hiding the borders also drops the group's caption and changes its indents.
        ''' </summary>
        Public ReadOnly Property AppearanceGroup As New AppearanceObject
        Public Property EnableIndentsWithoutBorders As DefaultBoolean = DefaultBoolean.Default
        Public Property GroupBordersVisible As Boolean = True

        Public Sub New()
            Items.Changed = Sub()
                                For Each i As BaseLayoutItem In Items
                                    i.Parent = Me
                                Next
                                Changed()
                            End Sub
        End Sub

        Friend Overrides ReadOnly Property Owner As LayoutControl
            Get
                Return If(LayoutOwner, MyBase.Owner)
            End Get
        End Property

        Friend Overrides Sub Arrange(ByVal owner As LayoutControl, ByVal actual As Rectangle, ByVal design As Rectangle)
            Dim p As Global.DevExpress.XtraLayout.Utils.Padding = Padding
            Dim ax As Double = owner.AutoX, ay As Double = owner.AutoY
            Dim ai As New Rectangle(actual.X + CInt(p.Left * ax), actual.Y + CInt(p.Top * ay), actual.Width - CInt((p.Left + p.Right) * ax), actual.Height - CInt((p.Top + p.Bottom) * ay))
            Dim di As New Rectangle(design.X + p.Left, design.Y + p.Top, design.Width - p.Left - p.Right, design.Height - p.Top - p.Bottom)
            Dim sx As Double = If(di.Width > 0, ai.Width / di.Width, ax)
            Dim stackY As Integer = 0
            Dim places As New List(Of Rectangle()), extras As New Dictionary(Of Integer, Integer)
            For Each it As BaseLayoutItem In Items
                Dim loc As Point = it.Location, sz As Size = it.Size
                If Not it.LocationSet Then loc = New Point(0, stackY)
                If sz.Width <= 0 Then sz.Width = di.Width - loc.X
                Dim lci = TryCast(it, LayoutControlItem)
                If sz.Height <= 0 Then sz.Height = If(lci IsNot Nothing AndAlso lci.Control IsNot Nothing, CInt(lci.Control.Height / ay) + 4, 24)
                stackY = Math.Max(stackY, loc.Y + sz.Height)
                Dim x1 As Integer = CInt(loc.X * sx), x2 As Integer = CInt((loc.X + sz.Width) * sx)
                Dim d As New Rectangle(di.X + loc.X, di.Y + loc.Y, sz.Width, sz.Height)
                places.Add({New Rectangle(ai.X + x1, ai.Y + CInt(loc.Y * ay), x2 - x1, CInt(sz.Height * ay)), d})
                ' Captions that need more room than designed widen their whole column (items at the same X),
                ' except AutoSize items, which size on their own.
                If lci IsNot Nothing Then
                    lci.ColumnExtra = lci.NeededExtra(owner, d)
                    If lci.TextAlignMode <> TextAlignModeItem.AutoSize Then
                        Dim cur As Integer = 0
                        extras.TryGetValue(d.X, cur) : extras(d.X) = Math.Max(cur, lci.ColumnExtra)
                    End If
                End If
            Next
            For i As Integer = 0 To Items.Count - 1
                Dim lci = TryCast(Items(i), LayoutControlItem)
                If lci IsNot Nothing AndAlso lci.TextAlignMode <> TextAlignModeItem.AutoSize Then lci.ColumnExtra = extras(places(i)(1).X)
                Items(i).Arrange(owner, places(i)(0), places(i)(1))
            Next
        End Sub
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem
        Private _control As Control
        Private _known As Boolean
        Private _ctlL, _ctlT, _ctlR, _ctlH As Integer
        Friend CaptionLabel As Label
        ''' <summary>
        ''' This stub only tells AutoSize apart, keeping those items out of column widening. It
        ''' treats UseParentOptions and CustomSize alike. In DevExpress, CustomSize fixes the
        ''' caption region to TextSize, whereas here TextSize is read only when the control's
        ''' designed place cannot be found.
        ''' </summary>
        Public Property TextAlignMode As TextAlignModeItem = TextAlignModeItem.UseParentOptions
        Public Property TextToControlDistance As Integer = 5

        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(ByVal value As Control)
                _control = value : _known = False : Changed()
            End Set
        End Property

        Friend ColumnExtra As Integer

        Private Function TextWidth(ByVal f As Font) As Integer
            ' A few pixels over the bare text width, so the Label neither wraps nor clips it.
            Return If(TextVisible, TextRenderer.MeasureText(Text, f, New Size(Integer.MaxValue, Integer.MaxValue), TextFormatFlags.NoPadding).Width + 6, 0)
        End Function

        ' How much wider the caption is than the room the designer left for it.
        Friend Function NeededExtra(ByVal owner As LayoutControl, ByVal design As Rectangle) As Integer
            If _control Is Nothing Then Return 0
            Dim textW As Integer = TextWidth(CaptionFont(owner))
            If Not _known Then
                ' Keep the control's place inside the item as the designer set it, when it lies there.
                Dim b As Rectangle = _control.Bounds, ax As Double = owner.AutoX, ay As Double = owner.AutoY
                Dim cb As New Rectangle(CInt(b.X / ax), CInt(b.Y / ay), CInt(b.Width / ax), CInt(b.Height / ay))
                If cb.Width > 0 AndAlso cb.X >= design.X AndAlso cb.Right <= design.Right AndAlso cb.Y >= design.Y - 2 AndAlso cb.Y < design.Bottom Then
                    _ctlL = cb.X - design.X : _ctlT = cb.Y - design.Y : _ctlR = design.Right - cb.Right : _ctlH = cb.Height
                Else
                    _ctlL = Padding.Left + If(TextVisible, Math.Max(TextSize.Width, textW) + TextToControlDistance, 0)
                    _ctlT = Padding.Top : _ctlR = Padding.Right
                    _ctlH = If(cb.Height > 0, cb.Height, design.Height - Padding.Top - Padding.Bottom)
                End If
                _known = True
            End If
            If Not TextVisible Then Return 0
            Return Math.Max(0, textW - CInt((_ctlL - Padding.Left - TextToControlDistance) * owner.AutoX))
        End Function

        Friend Overrides Sub Arrange(ByVal owner As LayoutControl, ByVal actual As Rectangle, ByVal design As Rectangle)
            Dim lbl As Label = owner.Caption(Me)
            Dim f As Font = CaptionFont(owner)
            lbl.Font = f : lbl.Text = Text : lbl.Visible = TextVisible
            If Not AppearanceItemCaption.ForeColor.IsEmpty Then lbl.ForeColor = AppearanceItemCaption.ForeColor
            Dim lh As Integer = f.Height + 4, ax As Double = owner.AutoX, ay As Double = owner.AutoY
            Dim padL As Integer = CInt(Padding.Left * ax), padT As Integer = CInt(Padding.Top * ay)
            If _control Is Nothing Then
                lbl.SetBounds(actual.X + padL, actual.Y + padT, Math.Max(1, actual.Width - padL - CInt(Padding.Right * ax)), Math.Max(lh, actual.Height - padT - CInt(Padding.Bottom * ay)))
                Return
            End If
            If _control.Parent IsNot owner Then owner.Controls.Add(_control)
            Dim extra As Integer = If(TextVisible, ColumnExtra, 0)
            Dim l As Integer = CInt(_ctlL * ax), t As Integer = CInt(_ctlT * ay), h As Integer = CInt(_ctlH * ay)
            _control.SetBounds(actual.X + l + extra, actual.Y + t, Math.Max(1, actual.Width - l - CInt(_ctlR * ax) - extra), h)
            Dim ly As Integer = Math.Max(actual.Y, actual.Y + t + (_control.Height - lh) \ 2)
            lbl.SetBounds(actual.X + padL, ly, Math.Max(1, l - padL - CInt(TextToControlDistance * ax) + extra), lh)
        End Sub
    End Class
End Namespace
