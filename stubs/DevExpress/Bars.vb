' Stand-in for DevExpress.XtraBars: BarManager, its Bars (each a real ToolStrip shown inside the
' BarDockControl on the bar's dock side, the status bar a StatusStrip), BarDockControl (a Panel that
' sizes itself to the bars it holds), BarButtonItem and PopupMenu with its links.
Imports System.ComponentModel
Imports DevExpress.Utils.Internal

Namespace DevExpress.XtraBars
    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    <Flags>
    Public Enum BarCanDockStyle
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    Public Class BarItem
        Inherits Component
        Public Property Caption As String = ""
        Public Property Id As Integer
        Public Property Name As String = ""
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property UseWholeRow As Boolean
    End Class

    Public Class Bar
        Private _strip As ToolStrip
        Public Property BarName As String = ""
        ''' <summary>
        ''' CanDockStyle, DockCol, DockRow and OptionsBar are stored but never read in this stub, so
        ''' they change neither where a bar sits nor its width. DevExpress places bars by dock row
        ''' and column and stretches a UseWholeRow bar across its dock.
        ''' </summary>
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public ReadOnly Property OptionsBar As New BarOptions
        Public Property Text As String = ""

        ' The strip that shows the bar; a StatusStrip for the manager's status bar.
        Friend Function Strip(ByVal status As Boolean) As ToolStrip
            If _strip Is Nothing OrElse (TypeOf _strip Is StatusStrip) <> status Then
                If _strip IsNot Nothing Then _strip.Dispose()
                _strip = If(status, New StatusStrip With {.SizingGrip = False}, New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden})
            End If
            _strip.Text = Text
            Return _strip
        End Function
    End Class

    Public Class BarDockControl
        Inherits Panel
    End Class

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Private _init As Boolean
        Public ReadOnly Property Bars As New NotifyList(Of Bar)
        Public ReadOnly Property DockControls As New NotifyList(Of BarDockControl)
        Public ReadOnly Property Items As New NotifyList(Of BarItem)
        Public Property Form As Control
        Public Property MaxItemId As Integer
        Public Property StatusBar As Bar

        Public Sub New()
            Bars.Changed = AddressOf DockBars
            DockControls.Changed = AddressOf DockBars
        End Sub
        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init = False : DockBars()
        End Sub

        Private Shared Function Side(ByVal s As BarDockStyle) As DockStyle
            Select Case s
                Case BarDockStyle.Left : Return DockStyle.Left
                Case BarDockStyle.Right : Return DockStyle.Right
                Case BarDockStyle.Bottom : Return DockStyle.Bottom
                Case BarDockStyle.Top : Return DockStyle.Top
            End Select
            ' In this stub, a bar docked None or Standalone is put into no dock control and is
            ' never shown. DevExpress shows a None bar floating.
            Return DockStyle.None
        End Function

        ' Puts each bar's strip into the dock control on its side, which takes the strips' size.
        Private Sub DockBars()
            If _init Then Return
            For Each dc As BarDockControl In DockControls
                Dim strips As New List(Of ToolStrip)
                For Each b As Bar In Bars
                    If Side(b.DockStyle) = dc.Dock AndAlso dc.Dock <> DockStyle.None Then strips.Add(b.Strip(b Is StatusBar))
                Next
                Dim horizontal As Boolean = dc.Dock = DockStyle.Top OrElse dc.Dock = DockStyle.Bottom
                Dim total As Integer = 0
                For Each s As ToolStrip In strips
                    s.Dock = If(horizontal, DockStyle.Top, DockStyle.Left)
                    If s.Parent IsNot dc Then dc.Controls.Add(s)
                    total += If(horizontal, s.PreferredSize.Height, s.PreferredSize.Width)
                Next
                If horizontal Then dc.Height = total Else dc.Width = total
            Next
        End Sub
    End Class

    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize
        Public ReadOnly Property LinksPersistInfo As New NotifyList(Of LinkPersistInfo)
        Public Property Manager As BarManager
        Public Property Name As String = ""

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
