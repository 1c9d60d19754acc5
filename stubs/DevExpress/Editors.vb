' Stand-in for the DevExpress editors (DevExpress.XtraEditors): each editor is a plain WinForms
' control underneath (TextBox, ComboBox, DateTimePicker, CheckBox, Label, Button, Panel, GroupBox)
' with the DevExpress members that the program's forms use.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Enum CheckStyles
        Standard
        Radio
    End Enum

    Public Enum ButtonPredefines
        Ellipsis
        Combo
        Glyph
    End Enum

    Public Class EditorButton
        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis

        Public Sub New()
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
        Public Event Changed As EventHandler

        Public Overloads Sub AddRange(ByVal buttons As EditorButton())
            MyBase.AddRange(buttons)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton

        Public Sub New(ByVal button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        Numeric
        DateTime
        RegEx
        Simple
    End Enum

    Public Class MaskProperties
        Public Property MaskType As MaskType
        Public Property EditMask As String = ""
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ' The editor settings; each change is handed to the editor that owns them.
    Public Class RepositoryItem
        Implements ISupportInitialize
        Public Event Changed As EventHandler
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' AppearanceDisabled, AppearanceReadOnly and AppearanceDropDown are never applied to a
        ''' control in this stub, and only the back colour of AppearanceFocused is used. DevExpress
        ''' editors paint those states with them.
        ''' </summary>
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public ReadOnly Property Mask As New Mask.MaskProperties
        Private _maxLength As Integer, _readOnly As Boolean, _password As Boolean, _style As TextEditStyles
        Private _caption As String = "", _checkStyle As CheckStyles, _radioGroup As Integer = -1

        Public Sub New()
            AddHandler Appearance.Changed, AddressOf OnChanged
            AddHandler Buttons.Changed, AddressOf OnChanged
        End Sub

        Protected Sub OnChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = value : OnChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : OnChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property UseSystemPasswordChar As Boolean
            Get
                Return _password
            End Get
            Set(value As Boolean)
                _password = value : OnChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property TextEditStyle As TextEditStyles
            Get
                Return _style
            End Get
            Set(value As TextEditStyles)
                _style = value : OnChanged(Me, EventArgs.Empty)
            End Set
        End Property
        ''' <summary>
        ''' ButtonsStyle is only stored here and changes nothing on screen. DevExpress redraws the
        ''' editor buttons in that border style.
        ''' </summary>
        Public Property ButtonsStyle As BorderStyles
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : OnChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property CheckStyle As CheckStyles
            Get
                Return _checkStyle
            End Get
            Set(value As CheckStyles)
                _checkStyle = value : OnChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property RadioGroupIndex As Integer
            Get
                Return _radioGroup
            End Get
            Set(value As Integer)
                _radioGroup = value : OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' This is empty here, so each property set between BeginInit and EndInit reaches the
        ''' editor at once. DevExpress holds back change handling until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItem
        Private ReadOnly _owner As ComboBox

        Public Sub New(ByVal owner As ComboBox)
            _owner = owner
        End Sub

        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return _owner.Items
            End Get
        End Property
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItem
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItem
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Friend Module EditorAppearance
        ' A text box takes no translucent colour: it is blended over the window colour instead.
        Public Function Opaque(ByVal c As Color) As Color
            Dim w As Color = SystemColors.Window, a As Integer = c.A
            Return Color.FromArgb((c.R * a + w.R * (255 - a)) \ 255, (c.G * a + w.G * (255 - a)) \ 255, (c.B * a + w.B * (255 - a)) \ 255)
        End Function

        ' Applies the editor's own appearance, and the focused one while it has the focus.
        Public Sub Apply(ByVal c As Control, ByVal p As RepositoryItem, ByVal normalBack As Color)
            If p.Appearance.Font IsNot Nothing Then c.Font = p.Appearance.Font
            If p.Appearance.Options.UseForeColor Then c.ForeColor = p.Appearance.ForeColor
            c.BackColor = If(p.Appearance.Options.UseBackColor, Opaque(p.Appearance.BackColor), normalBack)
            If c.Focused AndAlso p.AppearanceFocused.Options.UseBackColor Then c.BackColor = Opaque(p.AppearanceFocused.BackColor)
        End Sub
    End Module

    Public Class TextEdit
        Inherits TextBox
        Implements ISupportInitialize
        Public ReadOnly Property Properties As New RepositoryItem
        Public Property StyleController As Object
        Public Property MenuManager As Object

        Public Sub New()
            AddHandler Properties.Changed, AddressOf PropertiesChanged
        End Sub

        Protected Overridable Sub PropertiesChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' Zero gives the TextBox limit of 32767 characters here, whereas in DevExpress a
            ' MaxLength of 0 means no limit.
            MaxLength = If(Properties.MaxLength > 0, Properties.MaxLength, 32767)
            MyBase.ReadOnly = Properties.ReadOnly OrElse Properties.TextEditStyle <> TextEditStyles.Standard
            MyBase.UseSystemPasswordChar = Properties.UseSystemPasswordChar
            EditorAppearance.Apply(Me, Properties, SystemColors.Window)
        End Sub

        Public Property EditValue As Object
            Get
                ' This is always a string here, even after a number was assigned, and Nothing
                ' reads back as "". DevExpress's TextEdit gives back the object that was set.
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing OrElse IsDBNull(value), "", value.ToString())
            End Set
        End Property

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If Properties.AppearanceFocused.Options.UseBackColor Then BackColor = EditorAppearance.Opaque(Properties.AppearanceFocused.BackColor)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            EditorAppearance.Apply(Me, Properties, SystemColors.Window)
        End Sub

        ' A numeric mask takes digits, one sign and one decimal separator only.
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            ' Only typed keys are checked here, and only for a numeric mask, so pasted text passes
            ' and the other mask types do nothing. DevExpress enforces every mask type.
            If Properties.Mask.MaskType = Mask.MaskType.Numeric AndAlso Not Char.IsControl(e.KeyChar) _
                AndAlso Not Char.IsDigit(e.KeyChar) AndAlso Not (e.KeyChar = "-"c AndAlso SelectionStart = 0) _
                AndAlso Not (e.KeyChar = "."c AndAlso Not Text.Contains(".") AndAlso Not Properties.Mask.EditMask.EndsWith("0")) Then
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' A text box with a button at its right that raises ButtonClick.
    Public Class ButtonEdit
        Inherits TextEdit
        Public Event ButtonClick As ButtonPressedEventHandler
        ''' <summary>
        ''' One "..." button is always shown, whatever Properties.Buttons holds, and a click reports
        ''' only the first listed button. DevExpress draws every button of the collection, each by
        ''' its Kind.
        ''' </summary>
        Protected ReadOnly EditButton As New Button With {.Text = "...", .Dock = DockStyle.Right, .Width = 22, .Cursor = Cursors.Default}

        Public Sub New()
            Controls.Add(EditButton)
            AddHandler EditButton.Click, Sub() OnButtonClick(New ButtonPressedEventArgs(If(Properties.Buttons.Count > 0, Properties.Buttons(0), New EditorButton())))
        End Sub

        Protected Overridable Sub OnButtonClick(ByVal e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(Me, e)
        End Sub

        Public Sub PerformClick()
            EditButton.PerformClick()
        End Sub
    End Class

    ' Its button opens a colour dialog; the chosen colour is shown as the box's colour.
    Public Class ColorPickEdit
        Inherits ButtonEdit
        Private _color As Color = Color.Empty

        Public Sub New()
            Properties.TextEditStyle = TextEditStyles.DisableTextEditor
        End Sub

        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value
                Text = If(value.IsEmpty, "", value.A & ", " & value.R & ", " & value.G & ", " & value.B)
                MyBase.BackColor = If(value.IsEmpty, SystemColors.Window, Color.FromArgb(255, value))
                MyBase.ForeColor = If(value.GetBrightness() < 0.5, Color.White, Color.Black)
            End Set
        End Property

        Public Shadows Property EditValue As Object
            Get
                Return _color
            End Get
            Set(value As Object)
                Color = If(TypeOf value Is Color, CType(value, Color), Color.Empty)
            End Set
        End Property

        Protected Overrides Sub PropertiesChanged(ByVal sender As Object, ByVal e As EventArgs)
            MyBase.PropertiesChanged(sender, e)
            If Not _color.IsEmpty Then Color = _color
        End Sub

        Protected Overrides Sub OnButtonClick(ByVal e As ButtonPressedEventArgs)
            ' This opens a system colour dialog, where DevExpress's ColorPickEdit opens a
            ' drop-down colour palette.
            Using dlg As New ColorDialog With {.Color = _color, .FullOpen = True}
                If dlg.ShowDialog(Me) = DialogResult.OK Then Color = dlg.Color
            End Using
            MyBase.OnButtonClick(e)
        End Sub

        ''' <summary>
        ''' This override and the one below are left empty without calling the base, so this editor
        ''' raises no Enter or Leave events at all, unlike DevExpress's editors.
        ''' </summary>
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        End Sub
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox
        Implements ISupportInitialize
        Public ReadOnly Property Properties As RepositoryItemComboBox
        Public Property StyleController As Object
        Public Property MenuManager As Object

        Public Sub New()
            Properties = New RepositoryItemComboBox(Me)
            AddHandler Properties.Changed, Sub()
                                               DropDownStyle = If(Properties.TextEditStyle = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
                                               EditorAppearance.Apply(Me, Properties, SystemColors.Window)
                                           End Sub
        End Sub

        Public Property EditValue As Object
            Get
                Return If(SelectedItem, CObj(Text))
            End Get
            Set(value As Object)
                Dim i As Integer = If(value Is Nothing, -1, Items.IndexOf(value))
                SelectedIndex = i
                If i < 0 AndAlso DropDownStyle <> ComboBoxStyle.DropDownList Then Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property

        ' Empty text clears the choice (Mono's drop-down list keeps its item for a text it does not hold).
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                If String.IsNullOrEmpty(value) Then SelectedIndex = -1
                MyBase.Text = value
            End Set
        End Property

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If Properties.AppearanceFocused.Options.UseBackColor Then BackColor = EditorAppearance.Opaque(Properties.AppearanceFocused.BackColor)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            EditorAppearance.Apply(Me, Properties, SystemColors.Window)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' A date picker that can be empty: EditValue is Nothing and Text "" until a date is set or chosen.
    Public Class DateEdit
        Inherits DateTimePicker
        Implements ISupportInitialize
        Public ReadOnly Property Properties As New RepositoryItemDateEdit
        Public Property StyleController As Object
        Public Property MenuManager As Object
        Private _empty As Boolean = True
        Private _setting As Boolean

        Public Sub New()
            Format = DateTimePickerFormat.Custom
            CustomFormat = " "
            AddHandler Properties.Changed, Sub() EditorAppearance.Apply(Me, Properties, SystemColors.Window)
        End Sub

        Private Sub ShowValue()
            CustomFormat = If(_empty, " ", If(Properties.Mask.EditMask <> "", Properties.Mask.EditMask, "dd/MM/yyyy"))
            Invalidate() ' Mono does not repaint for a new format
        End Sub

        Public Property EditValue As Object
            Get
                If _empty Then Return Nothing
                Return Value
            End Get
            Set(v As Object)
                _setting = True
                If v Is Nothing OrElse IsDBNull(v) OrElse (TypeOf v Is String AndAlso v = "") Then
                    _empty = True
                Else
                    _empty = False
                    Value = CDate(v)
                End If
                _setting = False
                ShowValue()
                ' This is raised on every assignment here, even of the value already held.
                ' DevExpress raises EditValueChanged only when the value differs.
                OnEditValueChanged(EventArgs.Empty)
            End Set
        End Property

        Public Property DateTime As Date
            Get
                Return If(_empty, Date.MinValue, Value)
            End Get
            Set(v As Date)
                EditValue = v
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return If(_empty, "", Value.ToString(If(Properties.Mask.EditMask <> "", Properties.Mask.EditMask, "dd/MM/yyyy")))
            End Get
            Set(v As String)
                Dim d As Date
                EditValue = If(Date.TryParse(v, d), CObj(d), Nothing)
            End Set
        End Property

        Public Event EditValueChanged As EventHandler

        Protected Overridable Sub OnEditValueChanged(ByVal e As EventArgs)
            RaiseEvent EditValueChanged(Me, e)
        End Sub

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            If Not _setting AndAlso _empty Then _empty = False : ShowValue()
            MyBase.OnValueChanged(e)
            If Not _setting Then OnEditValueChanged(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' A check box; with the radio style, checking it unchecks the others of its RadioGroupIndex.
    Public Class CheckEdit
        Inherits CheckBox
        Implements ISupportInitialize
        Public ReadOnly Property Properties As New RepositoryItem
        Public Property StyleController As Object
        Public Property MenuManager As Object

        Public Sub New()
            AddHandler Properties.Changed, Sub()
                                               Text = Properties.Caption
                                               EditorAppearance.Apply(Me, Properties, Color.Transparent)
                                           End Sub
        End Sub

        ' Set through CheckState, so CheckStateChanged is raised too (Mono's Checked raises only CheckedChanged).
        Public Shadows Property Checked As Boolean
            Get
                Return MyBase.Checked
            End Get
            Set(value As Boolean)
                CheckState = If(value, CheckState.Checked, CheckState.Unchecked)
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            ' The radio style still draws a square check box here. A RadioGroupIndex of -1, the
            ' default, also links editors here, whereas in DevExpress -1 leaves an editor out of
            ' any group.
            If Checked AndAlso Properties.CheckStyle = CheckStyles.Radio AndAlso Parent IsNot Nothing Then
                For Each c As Control In Parent.Controls
                    Dim other = TryCast(c, CheckEdit)
                    If other IsNot Nothing AndAlso other IsNot Me AndAlso other.Properties.CheckStyle = CheckStyles.Radio _
                        AndAlso other.Properties.RadioGroupIndex = Properties.RadioGroupIndex Then other.Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
        End Sub

        ' The check glyph and the whole caption, one line high (Mono's own preferred size is too small to draw the text).
        Public Function CalcBestSize() As Size
            Dim t = TextRenderer.MeasureText(Text, Font)
            Return New Size(t.Width + 20, t.Height + 4)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' Sized to its text, as DevExpress's label is by default.
    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property StyleController As Object
        Public Property AutoWidthInLayoutControl As Boolean

        Public Sub New()
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub

        Public Function CalcBestSize() As Size
            Return GetPreferredSize(Size.Empty)
        End Function
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As New AppearanceObject
        Private _border As BorderStyles

        Public Sub New()
            MyBase.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return _border
            End Get
            Set(value As BorderStyles)
                _border = value
                ' Every style but NoBorder draws the same single line here. DevExpress paints each
                ' BorderStyles value its own way.
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Public ReadOnly Property AppearanceCaption As New AppearanceObject

        Public Sub New()
            ' The caption font becomes the whole GroupBox's Font, so child controls without their
            ' own font take it too. DevExpress changes only the caption.
            AddHandler AppearanceCaption.Changed, Sub() If AppearanceCaption.Font IsNot Nothing Then Font = AppearanceCaption.Font
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
