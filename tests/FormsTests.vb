Imports System.Reflection

' Every form and report of the program is created, so its InitializeComponent runs against the
' stand-ins and the .resx files.
Public Class FormsTests
    <Fact>
    Public Sub EveryFormAndReportOpens()
        Dim asm As Assembly = GetType(wspeldedex.frmMain).Assembly
        Dim opened As New List(Of String)
        For Each t As Type In asm.GetTypes()
            If t.IsAbstract OrElse t.GetConstructor(Type.EmptyTypes) Is Nothing Then Continue For
            If GetType(Form).IsAssignableFrom(t) OrElse GetType(DevExpress.XtraReports.UI.XtraReport).IsAssignableFrom(t) Then
                Using c As IDisposable = CType(Activator.CreateInstance(t), IDisposable)
                    opened.Add(t.Name)
                End Using
            End If
        Next
        Assert.Contains("frmMain", opened)
        Assert.Contains("frmSieuAm", opened)
        Assert.Contains("rpKetQuaCLS", opened)
        Assert.Equal(20, opened.Count)
    End Sub
End Class
