' Stand-in for DevExpress XtraReports: XtraReport with its bands, and the report controls
' (XRLabel, XRTable with rows and cells, XRPanel, XRPictureBox) with data bindings and record
' number summaries. CreateDocument draws the pages with System.Drawing: one report unit is a
' hundredth of an inch and one pixel of a page image (100 dpi). Each page keeps, for tests, the
' texts printed on it and those of each detail row.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Linq
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports
    Public Enum ScriptLanguage
        CSharp
        VisualBasic
        JScript
    End Enum
End Namespace

Namespace DevExpress.XtraReports.UI
    Public Enum SummaryFunc
        RecordNumber
    End Enum

    Public Enum SummaryRunning
        None
        Page
        Report
    End Enum

    ''' <summary>A label's summary: RecordNumber counts the detail rows of the page or report.</summary>
    Public Class XRSummary
        Public Property Func As SummaryFunc = SummaryFunc.RecordNumber
        Public Property Running As SummaryRunning = SummaryRunning.None
        Public Property FormatString As String = ""
    End Class

    ''' <summary>Fills a control's Text from a column of the current row; dataMember may start
    ''' with the report's DataMember and a dot.</summary>
    Public Class XRBinding
        Public ReadOnly Property PropertyName As String
        Public ReadOnly Property DataSource As Object
        Public ReadOnly Property DataMember As String
        Public ReadOnly Property FormatString As String

        Public Sub New(propertyName As String, dataSource As Object, dataMember As String)
            Me.New(propertyName, dataSource, dataMember, "")
        End Sub

        Public Sub New(propertyName As String, dataSource As Object, dataMember As String, formatString As String)
            If propertyName <> "Text" Then Throw New NotSupportedException("Only the Text property can be bound")
            Me.PropertyName = propertyName : Me.DataSource = dataSource
            Me.DataMember = dataMember : Me.FormatString = formatString
        End Sub
    End Class

    ''' <summary>Whether a control's own settings win over a style's. These reports have no
    ''' styles, so a control's own settings always apply.</summary>
    Public Class StylePriority
        Public Property UseFont As Boolean = True
        Public Property UseForeColor As Boolean = True
        Public Property UseBorderColor As Boolean = True
        Public Property UseBorders As Boolean = True
        Public Property UseBorderWidth As Boolean = True
        Public Property UseTextAlignment As Boolean = True
    End Class

    ''' <summary>The report's watermark; it has no text here, so nothing of it is printed.</summary>
    Public Class XRWatermark
        Public Property Font As Font = New Global.System.Drawing.Font("Verdana", 120.0F, FontStyle.Bold)
    End Class

    ''' <summary>Child controls of a control: adding one takes it out of its former parent.</summary>
    Public Class XRCollection(Of T As XRControl)
        Inherits Collection(Of T)
        Private ReadOnly _owner As XRControl

        Friend Sub New(owner As XRControl)
            _owner = owner
        End Sub

        Public Sub AddRange(items As T())
            For Each c In items
                Add(c)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If Contains(item) Then Return
            If item.Parent IsNot Nothing Then item.Parent.Children.Remove(item)
            item.Parent = _owner
            MyBase.InsertItem(Math.Min(index, Count), item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Items(index).Parent = Nothing
            MyBase.RemoveItem(index)
        End Sub
    End Class

    ''' <summary>Base of report controls, bands and the report. Font, colours, borders, padding
    ''' and alignment left unset (or set to Color.Empty) come from the parent.</summary>
    Public Class XRControl
        Inherits Component
        Implements ISupportInitialize

        Private Shared ReadOnly DefFont As New Font("Times New Roman", 9.75F)
        Private _parent As XRControl
        Private _font As Font
        Private _fore, _back, _borderColor As Color?
        Private _borders As BorderSide?
        Private _borderWidth As Single?
        Private _padding As PaddingInfo?
        Private _align As Global.DevExpress.XtraPrinting.TextAlignment?
        ' Placement while a band is printed: top (after the shift of grown controls above),
        ' height (after growing to fit text or children), and whether it is left out.
        Friend pTop, pHeight As Single
        Friend pSkip As Boolean

        Public Event BeforePrint As PrintEventHandler

        Public Sub New()
            Controls = New XRCollection(Of XRControl)(Me)
        End Sub

        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property LocationFloat As PointFloat
        Public Property SizeF As SizeF
        Public ReadOnly Property Controls As XRCollection(Of XRControl)
        Public ReadOnly Property DataBindings As New List(Of XRBinding)
        Public ReadOnly Property StylePriority As New StylePriority

        Public Property Parent As XRControl
            Get
                Return _parent
            End Get
            Friend Set(value As XRControl)
                _parent = value
            End Set
        End Property

        ''' <summary>The collection holding this control's children.</summary>
        Friend Overridable ReadOnly Property Children As IList
            Get
                Return Controls
            End Get
        End Property

        ''' <summary>Raises BeforePrint; True when a handler cancelled the printing.</summary>
        Friend Function RaiseBeforePrint() As Boolean
            Dim e As New PrintEventArgs()
            RaiseEvent BeforePrint(Me, e)
            Return e.Cancel
        End Function

        Private Function Up(Of V As Structure)(own As V?, fromParent As Func(Of XRControl, V), dflt As V) As V
            If own.HasValue Then Return own.Value
            If _parent IsNot Nothing Then Return fromParent(_parent)
            Return dflt
        End Function

        Private Shared Function ColorOrUnset(c As Color) As Color?
            If c.IsEmpty Then Return Nothing
            Return c
        End Function

        Public Property Font As Font
            Get
                If _font IsNot Nothing Then Return _font
                Return If(_parent IsNot Nothing, _parent.Font, DefFont)
            End Get
            Set(value As Font)
                _font = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return Up(_fore, Function(p) p.ForeColor, Color.Black)
            End Get
            Set(value As Color)
                _fore = ColorOrUnset(value)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return Up(_back, Function(p) p.BackColor, Color.Transparent)
            End Get
            Set(value As Color)
                _back = ColorOrUnset(value)
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return Up(_borderColor, Function(p) p.BorderColor, Color.Black)
            End Get
            Set(value As Color)
                _borderColor = ColorOrUnset(value)
            End Set
        End Property

        Public Property Borders As BorderSide
            Get
                Return Up(_borders, Function(p) p.Borders, BorderSide.None)
            End Get
            Set(value As BorderSide)
                _borders = value
            End Set
        End Property

        Public Property BorderWidth As Single
            Get
                Return Up(_borderWidth, Function(p) p.BorderWidth, 1.0F)
            End Get
            Set(value As Single)
                _borderWidth = value
            End Set
        End Property

        Public Property Padding As PaddingInfo
            Get
                Return Up(_padding, Function(p) p.Padding, New PaddingInfo(0, 0, 0, 0, 100.0F))
            End Get
            Set(value As PaddingInfo)
                _padding = value
            End Set
        End Property

        Public Property TextAlignment As Global.DevExpress.XtraPrinting.TextAlignment
            Get
                Return Up(_align, Function(p) p.TextAlignment, Global.DevExpress.XtraPrinting.TextAlignment.TopLeft)
            End Get
            Set(value As Global.DevExpress.XtraPrinting.TextAlignment)
                _align = value
            End Set
        End Property

        Public Property LeftF As Single
            Get
                Return LocationFloat.X
            End Get
            Set(value As Single)
                LocationFloat = New PointFloat(value, LocationFloat.Y)
            End Set
        End Property

        Public Property TopF As Single
            Get
                Return LocationFloat.Y
            End Get
            Set(value As Single)
                LocationFloat = New PointFloat(LocationFloat.X, value)
            End Set
        End Property

        Public Property WidthF As Single
            Get
                Return SizeF.Width
            End Get
            Set(value As Single)
                SizeF = New SizeF(value, SizeF.Height)
            End Set
        End Property

        Public Property HeightF As Single
            Get
                Return SizeF.Height
            End Get
            Set(value As Single)
                SizeF = New SizeF(SizeF.Width, value)
            End Set
        End Property

        Public ReadOnly Property RightF As Single
            Get
                Return LeftF + WidthF
            End Get
        End Property

        Public ReadOnly Property BottomF As Single
            Get
                Return TopF + HeightF
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XRLabel
        Inherits XRControl
        Public Property Summary As XRSummary
    End Class

    Public Class XRTableCell
        Inherits XRLabel
        ''' <summary>Share of the row's width.</summary>
        Public Property Weight As Double = 1
    End Class

    Public Class XRTableRow
        Inherits XRControl
        Public ReadOnly Property Cells As XRCollection(Of XRTableCell)
        ''' <summary>Share of the table's height.</summary>
        Public Property Weight As Double = 1
        Public Sub New()
            Cells = New XRCollection(Of XRTableCell)(Me)
        End Sub
        Friend Overrides ReadOnly Property Children As IList
            Get
                Return Cells
            End Get
        End Property
    End Class

    Public Class XRTable
        Inherits XRControl
        Public ReadOnly Property Rows As XRCollection(Of XRTableRow)
        Public Sub New()
            Rows = New XRCollection(Of XRTableRow)(Me)
        End Sub
        Friend Overrides ReadOnly Property Children As IList
            Get
                Return Rows
            End Get
        End Property
    End Class

    Public Class XRPanel
        Inherits XRControl
    End Class

    Public Class XRPictureBox
        Inherits XRControl
        Public Property Image As Image
        ''' <summary>A file to print instead of Image; a file that cannot be read prints nothing.</summary>
        Public Property ImageUrl As String = ""
        Public Property Sizing As ImageSizeMode = ImageSizeMode.Normal

        ''' <summary>The image to print, read from ImageUrl without keeping the file open.</summary>
        Friend Function LoadUrlImage() As Image
            Try
                Using ms As New IO.MemoryStream(IO.File.ReadAllBytes(ImageUrl)), img = Global.System.Drawing.Image.FromStream(ms)
                    Return New Bitmap(img)
                End Using
            Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is UnauthorizedAccessException
                Return Nothing
            End Try
        End Function
    End Class

    Public MustInherit Class Band
        Inherits XRControl
    End Class

    Public Class DetailBand
        Inherits Band
    End Class
    Public Class TopMarginBand
        Inherits Band
    End Class
    Public Class BottomMarginBand
        Inherits Band
    End Class
    Public Class ReportHeaderBand
        Inherits Band
    End Class
    Public Class PageHeaderBand
        Inherits Band
    End Class
    Public Class ReportFooterBand
        Inherits Band
    End Class
    Public Class PageFooterBand
        Inherits Band
    End Class

    ''' <summary>One page made by CreateDocument: its image, the texts of the labels and cells
    ''' printed on it in print order, and those texts again for each detail row on it.</summary>
    Public Class ReportPage
        Public ReadOnly Property Image As Bitmap
        Public ReadOnly Property Texts As New List(Of String)
        Public ReadOnly Property Rows As New List(Of List(Of String))
        Friend Sub New(width As Integer, height As Integer)
            Image = New Bitmap(Math.Max(1, width), Math.Max(1, height))
            Image.SetResolution(100, 100)
        End Sub
    End Class

    Public Class XtraReport
        Inherits XRControl

        Private _landscape As Boolean
        Private _paperKind As Global.System.Drawing.Printing.PaperKind = Global.System.Drawing.Printing.PaperKind.Letter
        ' State while the document is made.
        Private _page As ReportPage
        Private _g As Graphics
        Private _y, _limit, _contentTop As Single
        Private _pageRec As Integer
        Private _rowTexts As List(Of String)

        Public ReadOnly Property Bands As XRCollection(Of Band)
        Public Property Margins As Global.System.Drawing.Printing.Margins = New Global.System.Drawing.Printing.Margins(100, 100, 100, 100)
        Public Property PageWidth As Integer = 850
        Public Property PageHeight As Integer = 1100
        Public Property ScriptLanguage As Global.DevExpress.XtraReports.ScriptLanguage
        Public Property Version As String = ""
        Public Property DataSource As Object
        Public Property DataMember As String = ""
        ''' <summary>Criteria the data rows must meet, e.g. "[Năm] = 2026 and Tháng = 3".</summary>
        Public Property FilterString As String = ""
        Public ReadOnly Property ComponentStorage As New List(Of IComponent)
        Public ReadOnly Property Watermark As New XRWatermark
        ''' <summary>The pages of the last CreateDocument.</summary>
        Public ReadOnly Property Pages As New List(Of ReportPage)

        Public Sub New()
            Bands = New XRCollection(Of Band)(Me)
        End Sub

        Friend Overrides ReadOnly Property Children As IList
            Get
                Return Bands
            End Get
        End Property

        Public ReadOnly Property PageSize As Size
            Get
                Return New Size(PageWidth, PageHeight)
            End Get
        End Property

        ''' <summary>Turning the page swaps its width and height.</summary>
        Public Property Landscape As Boolean
            Get
                Return _landscape
            End Get
            Set(value As Boolean)
                If value <> _landscape Then
                    Dim w = PageWidth
                    PageWidth = PageHeight
                    PageHeight = w
                End If
                _landscape = value
            End Set
        End Property

        ''' <summary>A4 and Letter set the page size for the current orientation.</summary>
        Public Property PaperKind As Global.System.Drawing.Printing.PaperKind
            Get
                Return _paperKind
            End Get
            Set(value As Global.System.Drawing.Printing.PaperKind)
                _paperKind = value
                Dim s As Size
                Select Case value
                    Case Global.System.Drawing.Printing.PaperKind.A4 : s = New Size(827, 1169)
                    Case Global.System.Drawing.Printing.PaperKind.Letter : s = New Size(850, 1100)
                    Case Else : Return
                End Select
                PageWidth = If(_landscape, s.Height, s.Width)
                PageHeight = If(_landscape, s.Width, s.Height)
            End Set
        End Property

        ''' <summary>Raises BeforePrint, reads the data rows (filled from a SqlDataSource, then
        ''' filtered by FilterString) and draws the pages: report header, page header on each
        ''' page, the detail band once per row (once when there is no data source), report
        ''' footer, page footer and margin bands; a band that does not fit starts a new page.</summary>
        Public Sub CreateDocument()
            Pages.Clear()
            If RaiseBeforePrint() Then Return
            Dim rows = GetRows()
            Dim first = rows.FirstOrDefault(), last = rows.LastOrDefault()
            StartPage(False, first)
            Flow(BandOf(Of ReportHeaderBand)(), first, 0, False)
            _y += Place(BandOf(Of PageHeaderBand)(), first, _y)
            _contentTop = _y
            Dim n = 0
            For Each r In rows
                n += 1
                Flow(BandOf(Of DetailBand)(), r, n, True)
            Next
            Flow(BandOf(Of ReportFooterBand)(), last, n, False)
            EndPage(last)
        End Sub

        Private Function BandOf(Of B As Band)() As Band
            Return Bands.OfType(Of B)().FirstOrDefault(Function(x) x.Visible)
        End Function

        Private Function GetRows() As List(Of DataRow)
            If DataSource Is Nothing Then Return New List(Of DataRow) From {Nothing}
            Dim rows As IEnumerable(Of DataRow)
            Dim t As DataTable = Nothing
            If TypeOf DataSource Is Global.DevExpress.DataAccess.Sql.SqlDataSource Then
                t = DirectCast(DataSource, Global.DevExpress.DataAccess.Sql.SqlDataSource).GetTable(DataMember)
            ElseIf TypeOf DataSource Is DataSet Then
                Dim ds = DirectCast(DataSource, DataSet)
                t = If(String.IsNullOrEmpty(DataMember), ds.Tables(0), ds.Tables(DataMember))
                If t Is Nothing Then Throw New InvalidOperationException("The data set has no table " & DataMember)
            ElseIf TypeOf DataSource Is DataTable Then
                t = DirectCast(DataSource, DataTable)
            ElseIf Not TypeOf DataSource Is DataView Then
                Throw New NotSupportedException("Unsupported report data source: " & DataSource.GetType().Name)
            End If
            If t IsNot Nothing Then
                rows = t.Rows.Cast(Of DataRow)().Where(Function(r) r.RowState <> DataRowState.Deleted)
            Else
                rows = DirectCast(DataSource, DataView).Cast(Of DataRowView)().Select(Function(v) v.Row)
            End If
            If Not String.IsNullOrWhiteSpace(FilterString) Then
                Dim f As New CriteriaFilter(FilterString)
                rows = rows.Where(AddressOf f.Matches)
            End If
            Return rows.ToList()
        End Function

        Private Sub StartPage(withHeader As Boolean, row As DataRow)
            _page = New ReportPage(PageWidth, PageHeight)
            Pages.Add(_page)
            _g = Graphics.FromImage(_page.Image)
            _g.Clear(Color.White)
            _g.TextRenderingHint = Global.System.Drawing.Text.TextRenderingHint.AntiAlias
            _g.SmoothingMode = Global.System.Drawing.Drawing2D.SmoothingMode.None
            _pageRec = 0
            Place(BandOf(Of TopMarginBand)(), row, 0)
            _y = Margins.Top
            Dim pf = BandOf(Of PageFooterBand)()
            _limit = PageHeight - Margins.Bottom - If(pf IsNot Nothing, pf.HeightF, 0)
            If withHeader Then _y += Place(BandOf(Of PageHeaderBand)(), row, _y)
            _contentTop = _y
        End Sub

        Private Sub EndPage(row As DataRow)
            Dim pf = BandOf(Of PageFooterBand)()
            If pf IsNot Nothing Then Place(pf, row, PageHeight - Margins.Bottom - pf.HeightF)
            Place(BandOf(Of BottomMarginBand)(), row, PageHeight - Margins.Bottom)
            _g.Dispose()
        End Sub

        ''' <summary>Prints a band at the current position, on a new page when it does not fit
        ''' (unless the page holds no band yet).</summary>
        Private Sub Flow(b As Band, row As DataRow, recNo As Integer, detail As Boolean)
            If b Is Nothing Then Return
            For attempt = 0 To 1
                Bind(b, row, recNo, _pageRec + 1)
                If b.RaiseBeforePrint() OrElse Not b.Visible Then Return
                Dim h = Math.Max(b.HeightF, Arrange(b.Controls))
                If _y + h <= _limit + 0.01F OrElse _y <= _contentTop OrElse attempt = 1 Then
                    If detail Then
                        _pageRec += 1
                        _rowTexts = New List(Of String)
                        _page.Rows.Add(_rowTexts)
                    End If
                    For Each c In b.Controls
                        Draw(c, Margins.Left, _y)
                    Next
                    _rowTexts = Nothing
                    _y += h
                    Return
                End If
                EndPage(row)
                StartPage(True, row)
            Next
        End Sub

        ''' <summary>Prints a band at a fixed place; returns its height.</summary>
        Private Function Place(b As Band, row As DataRow, y As Single) As Single
            If b Is Nothing Then Return 0
            Bind(b, row, 0, _pageRec)
            If b.RaiseBeforePrint() OrElse Not b.Visible Then Return 0
            Dim h = Math.Max(b.HeightF, Arrange(b.Controls))
            For Each c In b.Controls
                Draw(c, Margins.Left, y)
            Next
            Return h
        End Function

        ''' <summary>Fills bound texts and record number summaries of a control and its children.</summary>
        Private Sub Bind(c As XRControl, row As DataRow, recNo As Integer, pageRecNo As Integer)
            For Each b In c.DataBindings
                c.Text = BoundText(b, row)
            Next
            Dim s = TryCast(c, XRLabel)?.Summary
            If s IsNot Nothing AndAlso s.Running <> SummaryRunning.None Then
                Dim n = If(s.Running = SummaryRunning.Page, pageRecNo, recNo)
                c.Text = If(String.IsNullOrEmpty(s.FormatString), n.ToString(), String.Format(s.FormatString, n))
            End If
            For Each ch As XRControl In c.Children
                Bind(ch, row, recNo, pageRecNo)
            Next
        End Sub

        Private Function BoundText(b As XRBinding, row As DataRow) As String
            If row Is Nothing Then Return ""
            Dim m = b.DataMember, cols = row.Table.Columns
            If Not cols.Contains(m) AndAlso m.Contains(".") Then m = m.Substring(m.IndexOf("."c) + 1)
            If Not cols.Contains(m) Then Return ""
            Dim v = row(m)
            If v Is DBNull.Value Then Return ""
            Return If(String.IsNullOrEmpty(b.FormatString), Convert.ToString(v), String.Format(b.FormatString, v))
        End Function

        ''' <summary>Places the children of a container for this print: BeforePrint may cancel
        ''' one, a control grows to fit its text or children, and a control below one that grew
        ''' moves down by that growth. Returns the bottom of the lowest one.</summary>
        Private Function Arrange(items As IEnumerable(Of XRControl)) As Single
            Dim placed As New List(Of XRControl)
            Dim bottom As Single = 0
            For Each c In items.OrderBy(Function(x) x.TopF).ToList()
                c.pSkip = Not c.Visible OrElse c.RaiseBeforePrint() OrElse Not c.Visible
                If c.pSkip Then Continue For
                Dim shift As Single = 0
                For Each p In placed
                    If p.BottomF <= c.TopF + 0.01F Then shift = Math.Max(shift, p.pTop + p.pHeight - p.BottomF)
                Next
                c.pTop = c.TopF + shift
                c.pHeight = Math.Max(c.HeightF, Needed(c))
                placed.Add(c)
                bottom = Math.Max(bottom, c.pTop + c.pHeight)
            Next
            Return bottom
        End Function

        Private Function Needed(c As XRControl) As Single
            If TypeOf c Is XRTable Then
                Dim t = DirectCast(c, XRTable)
                For Each r In t.Rows
                    r.pSkip = Not r.Visible OrElse r.RaiseBeforePrint() OrElse Not r.Visible
                Next
                Dim tw = t.Rows.Where(Function(r) Not r.pSkip).Sum(Function(r) r.Weight)
                Dim total As Single = 0
                For Each r In t.Rows.Where(Function(x) Not x.pSkip)
                    r.pHeight = CSng(t.HeightF * r.Weight / tw)
                    Dim cw = r.Cells.Sum(Function(x) x.Weight)
                    For Each cell In r.Cells
                        cell.pSkip = Not cell.Visible OrElse cell.RaiseBeforePrint() OrElse Not cell.Visible
                        If Not cell.pSkip Then r.pHeight = Math.Max(r.pHeight, TextHeight(cell, CSng(t.WidthF * cell.Weight / cw)))
                    Next
                    total += r.pHeight
                Next
                Return total
            ElseIf TypeOf c Is XRLabel Then
                Return TextHeight(c, c.WidthF)
            ElseIf TypeOf c Is XRPictureBox Then
                Return c.HeightF
            End If
            Return Arrange(c.Controls)
        End Function

        ''' <summary>Height the text needs at this width, with padding; small overshoots of the
        ''' designed height do not count.</summary>
        Private Function TextHeight(c As XRControl, width As Single) As Single
            If String.IsNullOrEmpty(c.Text) Then Return 0
            Dim p = c.Padding.ToUnits()
            Using f = PxFont(c.Font), sf = TextFormat(c)
                Dim h = _g.MeasureString(c.Text, f, New SizeF(Math.Max(1, width - p(0) - p(2)), 100000), sf).Height + p(1) + p(3)
                Return If(h <= c.HeightF + 1, 0, h)
            End Using
        End Function

        ''' <summary>A font sized in pixels of the 100 dpi page.</summary>
        Private Shared Function PxFont(f As Font) As Font
            Return New Global.System.Drawing.Font(f.FontFamily, f.SizeInPoints * 100.0F / 72.0F, f.Style, GraphicsUnit.Pixel)
        End Function

        ''' <summary>Alignment from TextAlignment; text is not clipped to its box, so marks
        ''' above capitals that the measured line height leaves out still print.</summary>
        Private Shared Function TextFormat(c As XRControl) As StringFormat
            Dim a = CInt(c.TextAlignment)
            Return New StringFormat(StringFormatFlags.NoClip) With {
                .LineAlignment = CType(a \ 4, StringAlignment),
                .Alignment = If(a Mod 4 = 3, StringAlignment.Near, CType(a Mod 4, StringAlignment))}
        End Function

        ''' <summary>Draws a placed control; (ox, oy) is its container's origin on the page.</summary>
        Private Sub Draw(c As XRControl, ox As Single, oy As Single)
            If c.pSkip Then Return
            Dim r As New RectangleF(ox + c.LeftF, oy + c.pTop, c.WidthF, c.pHeight)
            If TypeOf c Is XRTable Then
                Dim y = r.Y
                For Each row In DirectCast(c, XRTable).Rows.Where(Function(x) Not x.pSkip)
                    Dim cw = row.Cells.Sum(Function(x) x.Weight), x0 = r.X
                    For Each cell In row.Cells
                        ' Cells meet on whole pixels, so a cell's right border is its neighbour's left.
                        Dim x1 = x0 + CSng(r.Width * cell.Weight / cw)
                        Dim a = CSng(Math.Round(x0)), b = CSng(Math.Round(x1))
                        If Not cell.pSkip Then DrawBox(cell, New RectangleF(a, y, b - a, row.pHeight))
                        x0 = x1
                    Next
                    y += row.pHeight
                Next
                Return
            End If
            DrawBox(c, r)
            If Not TypeOf c Is XRLabel Then
                For Each ch In c.Controls
                    Draw(ch, r.X, r.Y)
                Next
            End If
        End Sub

        ''' <summary>Background, then text or picture, then borders.</summary>
        Private Sub DrawBox(c As XRControl, r As RectangleF)
            If c.BackColor.A > 0 Then
                Using br As New SolidBrush(c.BackColor)
                    _g.FillRectangle(br, r)
                End Using
            End If
            If TypeOf c Is XRLabel Then
                Dim p = c.Padding.ToUnits()
                Dim inner As New RectangleF(r.X + p(0), r.Y + p(1), r.Width - p(0) - p(2), r.Height - p(1) - p(3))
                ' Text is drawn opaque, as GDI's text output ignores a colour's alpha.
                Using f = PxFont(c.Font), sf = TextFormat(c), br As New SolidBrush(Color.FromArgb(255, c.ForeColor))
                    _g.DrawString(c.Text, f, br, inner, sf)
                End Using
                _page.Texts.Add(c.Text)
                _rowTexts?.Add(c.Text)
            ElseIf TypeOf c Is XRPictureBox Then
                DrawPicture(DirectCast(c, XRPictureBox), r)
            End If
            Dim sides = c.Borders
            If sides <> BorderSide.None Then
                ' Each side is a band of whole pixels starting on its edge, so the borders of
                ' neighbouring cells fall on the same pixels.
                Dim w = Math.Max(1, CInt(Math.Round(c.BorderWidth)))
                Dim L = CInt(Math.Round(r.Left)), T = CInt(Math.Round(r.Top)), R2 = CInt(Math.Round(r.Right)), B2 = CInt(Math.Round(r.Bottom))
                Using br As New SolidBrush(c.BorderColor)
                    If sides.HasFlag(BorderSide.Left) Then _g.FillRectangle(br, L, T, w, B2 - T + w)
                    If sides.HasFlag(BorderSide.Top) Then _g.FillRectangle(br, L, T, R2 - L + w, w)
                    If sides.HasFlag(BorderSide.Right) Then _g.FillRectangle(br, R2, T, w, B2 - T + w)
                    If sides.HasFlag(BorderSide.Bottom) Then _g.FillRectangle(br, L, B2, R2 - L + w, w)
                End Using
            End If
        End Sub

        ''' <summary>StretchImage fills the box; Normal draws the picture at its own size, clipped.</summary>
        Private Sub DrawPicture(pb As XRPictureBox, r As RectangleF)
            Dim fromUrl = Not String.IsNullOrEmpty(pb.ImageUrl)
            Dim img = If(fromUrl, pb.LoadUrlImage(), pb.Image)
            If img Is Nothing Then Return
            Try
                If pb.Sizing = ImageSizeMode.StretchImage Then
                    _g.DrawImage(img, r)
                Else
                    Dim st = _g.Save()
                    _g.SetClip(r)
                    _g.DrawImage(img, New RectangleF(r.X, r.Y, img.Width * 100.0F / If(img.HorizontalResolution > 0, img.HorizontalResolution, 100.0F),
                                                     img.Height * 100.0F / If(img.VerticalResolution > 0, img.VerticalResolution, 100.0F)))
                    _g.Restore(st)
                End If
            Finally
                If fromUrl Then img.Dispose()
            End Try
        End Sub
    End Class
End Namespace
