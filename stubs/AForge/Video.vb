' Stand-in for AForge.NET's video capture (AForge.Video, AForge.Video.DirectShow): no capture device
' can be had here, so it lists its own test devices, and each draws its own moving test picture
' (gradient, clock, frame counter), raised as NewFrame on the UI thread by a WinForms Timer.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Namespace AForge.Video

    Public Class NewFrameEventArgs
        Inherits EventArgs
        Private ReadOnly _frame As Bitmap
        Public Sub New(frame As Bitmap)
            _frame = frame
        End Sub
        ''' <summary>The frame; it is disposed once the handlers return, so keep a clone.</summary>
        Public ReadOnly Property Frame As Bitmap
            Get
                Return _frame
            End Get
        End Property
    End Class

    Public Delegate Sub NewFrameEventHandler(sender As Object, eventArgs As NewFrameEventArgs)

End Namespace

Namespace AForge.Video.DirectShow

    Public NotInheritable Class FilterCategory
        Private Sub New()
        End Sub
        Public Shared ReadOnly VideoInputDevice As New Guid("860BB310-5D01-11D0-BD3B-00A0C911CE86")
    End Class

    Public Class FilterInfo
        Public ReadOnly Property Name As String
        Public ReadOnly Property MonikerString As String
        Public Sub New(name As String, monikerString As String)
            Me.Name = name
            Me.MonikerString = monikerString
        End Sub
        ' The stand-in's devices: a name, a moniker, and the hue of their test picture.
        Friend Shared ReadOnly Devices As FilterInfo() = {
            New FilterInfo("Stand-in Test Camera 1", "@device:pnp:\\?\standin#testcamera#1"),
            New FilterInfo("Stand-in Test Camera 2", "@device:pnp:\\?\standin#testcamera#2")}
    End Class

    Public Class FilterInfoCollection
        Inherits ObjectModel.ReadOnlyCollection(Of FilterInfo)
        Public Sub New(category As Guid)
            MyBase.New(If(category = FilterCategory.VideoInputDevice, FilterInfo.Devices, New FilterInfo() {}))
        End Sub
    End Class

    Public Class VideoCaptureDevice
        Private ReadOnly _moniker As String
        Private ReadOnly _device As Integer
        Private _timer As Timer
        Private _count As Integer

        Public Event NewFrame As NewFrameEventHandler

        ''' <summary>Requested size; Size.Empty gives the device's own 640 by 480.</summary>
        Public Property DesiredFrameSize As Size = Size.Empty
        ''' <summary>Requested frames per second; 0 or less gives the device's own 15.</summary>
        Public Property DesiredFrameRate As Integer = 0

        Public Sub New(deviceMoniker As String)
            _moniker = deviceMoniker
            _device = Array.FindIndex(FilterInfo.Devices, Function(d) d.MonikerString = deviceMoniker)
        End Sub

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return _timer IsNot Nothing
            End Get
        End Property

        Private ReadOnly Property FrameSize As Size
            Get
                Return If(DesiredFrameSize.Width > 0 AndAlso DesiredFrameSize.Height > 0, DesiredFrameSize, New Size(640, 480))
            End Get
        End Property

        ''' <summary>Starts the frames; call it on the UI thread, which receives every NewFrame.</summary>
        Public Sub Start()
            If _device < 0 Then Throw New ArgumentException("No video device has the moniker " & _moniker)
            If IsRunning Then Return
            _count = 0
            _timer = New Timer With {.Interval = 1000 \ If(DesiredFrameRate > 0, DesiredFrameRate, 15)}
            AddHandler _timer.Tick, AddressOf OnTick
            _timer.Start()
        End Sub

        Public Sub [Stop]()
            If _timer Is Nothing Then Return
            _timer.Stop()
            _timer.Dispose()
            _timer = Nothing
        End Sub

        Private Sub OnTick(sender As Object, e As EventArgs)
            If sender IsNot _timer Then Return
            _count += 1
            ' A fresh frame each time, disposed after the handlers as AForge does.
            Using frame = DrawFrame()
                RaiseEvent NewFrame(Me, New NewFrameEventArgs(frame))
            End Using
        End Sub

        Private Function DrawFrame() As Bitmap
            Dim sz = FrameSize
            Dim bmp As New Bitmap(sz.Width, sz.Height, PixelFormat.Format24bppRgb)
            Dim hue1 = If(_device = 0, Color.Navy, Color.DarkGreen), hue2 = If(_device = 0, Color.SkyBlue, Color.Khaki)
            Using g = Graphics.FromImage(bmp),
                  br As New LinearGradientBrush(New Rectangle(Point.Empty, sz), hue1, hue2, (_count * 3) Mod 360),
                  f As New Font(FontFamily.GenericSansSerif, Math.Max(8, sz.Height \ 16), FontStyle.Bold)
                g.FillRectangle(br, 0, 0, sz.Width, sz.Height)
                ' A ball crossing the picture so that successive frames visibly differ.
                Dim d = Math.Max(4, sz.Height \ 8), span = Math.Max(1, sz.Width - d)
                Dim x = _count * 8 Mod (2 * span)
                If x > span Then x = 2 * span - x
                g.FillEllipse(Brushes.Orange, x, (sz.Height - d) \ 2, d, d)
                Dim lines = FilterInfo.Devices(_device).Name & vbCrLf & Now.ToString("HH:mm:ss.fff") & vbCrLf &
                            "Frame " & _count & "  " & sz.Width & "x" & sz.Height
                g.DrawString(lines, f, Brushes.White, 8, 8)
            End Using
            Return bmp
        End Function

        Public Function CheckIfCrossbarAvailable() As Boolean
            Return False ' the test devices have a single input
        End Function

        Public Sub DisplayCrossbarPropertyPage(parentWindow As IntPtr)
            ShowPage(parentWindow, "Crossbar")
        End Sub

        Public Sub DisplayPropertyPage(parentWindow As IntPtr)
            ShowPage(parentWindow, "Properties")
        End Sub

        ' A plain modal page of the device: name, moniker, frame size, and OK.
        Private Sub ShowPage(parentWindow As IntPtr, title As String)
            Dim name = If(_device < 0, "(unknown device)", FilterInfo.Devices(_device).Name)
            Using frm As New Form With {.Text = name & " - " & title, .FormBorderStyle = FormBorderStyle.FixedDialog,
                    .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False,
                    .StartPosition = FormStartPosition.CenterScreen, .ClientSize = New Size(420, 130)}
                Dim info As New Label With {.Name = "lblInfo", .Location = New Point(12, 12), .Size = New Size(396, 70),
                    .Text = "Device: " & name & vbCrLf & "Moniker: " & _moniker & vbCrLf &
                            "Frame size: " & FrameSize.Width & " x " & FrameSize.Height}
                Dim ok As New Button With {.Name = "btnOK", .Text = "OK", .DialogResult = DialogResult.OK,
                    .Location = New Point(333, 95), .Size = New Size(75, 25)}
                frm.Controls.AddRange(New Control() {info, ok})
                frm.AcceptButton = ok
                frm.CancelButton = ok
                Dim owner = Control.FromHandle(parentWindow)
                If owner Is Nothing Then frm.ShowDialog() Else frm.ShowDialog(owner)
            End Using
        End Sub
    End Class

End Namespace
