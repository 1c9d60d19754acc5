Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Acts as a SOAP client for a remote web service. Each public method packs its arguments into an
''' object array in the operation's parameter order and passes it to the base protocol's Invoke or
''' InvokeAsync, which send the call over HTTP. A synchronous call returns element 0 of the reply,
''' cast to the declared type, or returns nothing for the three Sub operations. Each asynchronous
''' call reuses a per-operation callback, which wraps the InvokeCompletedEventArgs into event args
''' for that operation and raises the matching Completed event. The Url and UseDefaultCredentials
''' properties share the useDefaultCredentialsSetExplicitly flag. As a result, credentials that were
''' turned on automatically for a localhost endpoint are turned off again when the endpoint moves
''' elsewhere, unless the caller chose them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4161.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="WebServiceSoap", [Namespace]:="http://tempuri.org/")>  _
Public Class WebService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Completion callback for GetDateNowAsync, created on first use and kept for later calls. The
    ''' four fields below follow the same pattern for their own operations.
    ''' </summary>
    Private GetDateNowOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DocTableBanquyenOperationCompleted As System.Threading.SendOrPostCallback
    
    Private SetRecodebqOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateRecodebqOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GuiyeucauOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' True once the caller has set UseDefaultCredentials, or when the starting endpoint is not
    ''' local. While it is false, the Url setter may switch default credentials off.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    '''<remarks/>
    Public Sub New()
        MyBase.New
        ' This assignment goes through the shadowed Url setter before the flag below is given its
        ' final value.
        Me.Url = Global.wspeldedex.My.MySettings.Default.Sonic_manager_wspeldedex_WebService
        ' A localhost endpoint on port 1024 or higher gets the current user's default credentials.
        ' The flag is cleared afterwards because the shadowed UseDefaultCredentials setter marks
        ' it true. It has to stay false so that a later Url change can undo this automatic choice.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            Me.UseDefaultCredentials = true
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' Any other starting endpoint counts as explicitly configured. Nothing in this class
            ' sets the flag back to false, so the Url setter will not reset credentials for this
            ' instance.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows the base Url so that moving from a local endpoint to a non-local one also drops
    ''' default credentials that were chosen automatically.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' All three conditions must hold: the current Url is local, the caller has not set
            ' credentials, and the new value is not local. For example, moving from localhost port
            ' 8080 to a remote host turns credentials off, while moving from localhost port 8080
            ' to localhost port 9000 leaves them on.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Goes through MyBase rather than the shadowed property, so the flag stays false.
                MyBase.UseDefaultCredentials = false
            End If
            ' Assigned only after the check above, because that check needs the old Url as well as
            ' the new value.
            MyBase.Url = value
        End Set
    End Property
    
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            ' Any assignment by the caller, even of the current value, marks credentials as
            ' explicit and stops the Url setter from overriding them.
            MyBase.UseDefaultCredentials = value
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    '''<remarks/>
    Public Event GetDateNowCompleted As GetDateNowCompletedEventHandler
    
    '''<remarks/>
    Public Event DocTableBanquyenCompleted As DocTableBanquyenCompletedEventHandler
    
    '''<remarks/>
    Public Event SetRecodebqCompleted As SetRecodebqCompletedEventHandler
    
    '''<remarks/>
    Public Event UpdateRecodebqCompleted As UpdateRecodebqCompletedEventHandler
    
    '''<remarks/>
    Public Event GuiyeucauCompleted As GuiyeucauCompletedEventHandler
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDateNow", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetDateNow() As Date
        ' The operation takes no arguments, so an empty array is sent. The reply's single value is
        ' converted to Date.
        Dim results() As Object = Me.Invoke("GetDateNow", New Object(-1) {})
        Return CType(results(0),Date)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetDateNowAsync()
        Me.GetDateNowAsync(Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetDateNowAsync(ByVal userState As Object)
        ' The delegate is built once and cached, so repeated async calls share one callback
        ' instance.
        If (Me.GetDateNowOperationCompleted Is Nothing) Then
            Me.GetDateNowOperationCompleted = AddressOf Me.OnGetDateNowOperationCompleted
        End If
        ' Returns at once. The base class runs the call and later invokes the cached callback with
        ' an InvokeCompletedEventArgs.
        Me.InvokeAsync("GetDateNow", New Object(-1) {}, Me.GetDateNowOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetDateNowOperationCompleted(ByVal arg As Object)
        ' GetDateNowCompletedEvent is the event's backing field. If nobody has subscribed, the
        ' result and any error of the call are not passed on.
        If (Not (Me.GetDateNowCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, error, cancellation and the caller's userState are copied into typed args,
            ' so a handler can read Result or inspect Error.
            RaiseEvent GetDateNowCompleted(Me, New GetDateNowCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DocTableBanquyen", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DocTableBanquyen(ByVal sql As Object) As System.Data.DataTable
        ' The sql argument is sent unchanged as a one-element array. Element 0 of the reply is
        ' cast to a DataTable, and any other type raises an InvalidCastException here.
        Dim results() As Object = Me.Invoke("DocTableBanquyen", New Object() {sql})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub DocTableBanquyenAsync(ByVal sql As Object)
        Me.DocTableBanquyenAsync(sql, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub DocTableBanquyenAsync(ByVal sql As Object, ByVal userState As Object)
        If (Me.DocTableBanquyenOperationCompleted Is Nothing) Then
            Me.DocTableBanquyenOperationCompleted = AddressOf Me.OnDocTableBanquyenOperationCompleted
        End If
        ' Same flow as GetDateNowAsync, except that the sql value travels in the argument array.
        Me.InvokeAsync("DocTableBanquyen", New Object() {sql}, Me.DocTableBanquyenOperationCompleted, userState)
    End Sub
    
    Private Sub OnDocTableBanquyenOperationCompleted(ByVal arg As Object)
        ' If no handler is attached to DocTableBanquyenCompleted, the returned table is discarded.
        If (Not (Me.DocTableBanquyenCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DocTableBanquyenCompleted(Me, New DocTableBanquyenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SetRecodebq", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub SetRecodebq(ByVal tenpm As String, ByVal sodk As String, ByVal sobq As String, ByVal loaibq As Integer, ByVal songay As Integer, ByVal tenkh As String, ByVal diachi As String, ByVal dienthoai As String, ByVal hoatdong As Integer, ByVal handung As Integer)
        ' The ten values must stay in the operation's parameter order, because the array is
        ' matched to the method signature by position. The reply carries nothing that is used.
        Me.Invoke("SetRecodebq", New Object() {tenpm, sodk, sobq, loaibq, songay, tenkh, diachi, dienthoai, hoatdong, handung})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SetRecodebqAsync(ByVal tenpm As String, ByVal sodk As String, ByVal sobq As String, ByVal loaibq As Integer, ByVal songay As Integer, ByVal tenkh As String, ByVal diachi As String, ByVal dienthoai As String, ByVal hoatdong As Integer, ByVal handung As Integer)
        Me.SetRecodebqAsync(tenpm, sodk, sobq, loaibq, songay, tenkh, diachi, dienthoai, hoatdong, handung, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SetRecodebqAsync(ByVal tenpm As String, ByVal sodk As String, ByVal sobq As String, ByVal loaibq As Integer, ByVal songay As Integer, ByVal tenkh As String, ByVal diachi As String, ByVal dienthoai As String, ByVal hoatdong As Integer, ByVal handung As Integer, ByVal userState As Object)
        If (Me.SetRecodebqOperationCompleted Is Nothing) Then
            Me.SetRecodebqOperationCompleted = AddressOf Me.OnSetRecodebqOperationCompleted
        End If
        ' Uses the same argument array as the synchronous call, and completion is reported through
        ' the cached callback.
        Me.InvokeAsync("SetRecodebq", New Object() {tenpm, sodk, sobq, loaibq, songay, tenkh, diachi, dienthoai, hoatdong, handung}, Me.SetRecodebqOperationCompleted, userState)
    End Sub
    
    Private Sub OnSetRecodebqOperationCompleted(ByVal arg As Object)
        If (Not (Me.SetRecodebqCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' There is no result to carry, so plain AsyncCompletedEventArgs is used and
            ' invokeArgs.Results is not passed on.
            RaiseEvent SetRecodebqCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateRecodebq", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub UpdateRecodebq(ByVal tenpm As String, ByVal sodk As String, ByVal sobq As String, ByVal loaibq As Integer, ByVal songay As Integer, ByVal tenkh As String, ByVal diachi As String, ByVal dienthoai As String, ByVal hoatdong As Integer, ByVal handung As Integer)
        ' Takes the same ten parameters in the same order as SetRecodebq; only the operation name
        ' sent differs.
        Me.Invoke("UpdateRecodebq", New Object() {tenpm, sodk, sobq, loaibq, songay, tenkh, diachi, dienthoai, hoatdong, handung})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateRecodebqAsync(ByVal tenpm As String, ByVal sodk As String, ByVal sobq As String, ByVal loaibq As Integer, ByVal songay As Integer, ByVal tenkh As String, ByVal diachi As String, ByVal dienthoai As String, ByVal hoatdong As Integer, ByVal handung As Integer)
        Me.UpdateRecodebqAsync(tenpm, sodk, sobq, loaibq, songay, tenkh, diachi, dienthoai, hoatdong, handung, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateRecodebqAsync(ByVal tenpm As String, ByVal sodk As String, ByVal sobq As String, ByVal loaibq As Integer, ByVal songay As Integer, ByVal tenkh As String, ByVal diachi As String, ByVal dienthoai As String, ByVal hoatdong As Integer, ByVal handung As Integer, ByVal userState As Object)
        If (Me.UpdateRecodebqOperationCompleted Is Nothing) Then
            Me.UpdateRecodebqOperationCompleted = AddressOf Me.OnUpdateRecodebqOperationCompleted
        End If
        ' A call started here is reported only through UpdateRecodebqCompleted, never through
        ' SetRecodebqCompleted, because each operation has its own callback and event.
        Me.InvokeAsync("UpdateRecodebq", New Object() {tenpm, sodk, sobq, loaibq, songay, tenkh, diachi, dienthoai, hoatdong, handung}, Me.UpdateRecodebqOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateRecodebqOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateRecodebqCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' As with SetRecodebq, handlers learn only about the error, cancellation and
            ' userState.
            RaiseEvent UpdateRecodebqCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Guiyeucau", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub Guiyeucau(ByVal tenpm As String, ByVal sodk As String, ByVal sobq As String, ByVal loaibq As Integer, ByVal songay As Integer, ByVal tenkh As String, ByVal diachi As String, ByVal dienthoai As String)
        ' Sends the first eight of the values SetRecodebq sends, in the same order, leaving out
        ' hoatdong and handung.
        Me.Invoke("Guiyeucau", New Object() {tenpm, sodk, sobq, loaibq, songay, tenkh, diachi, dienthoai})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GuiyeucauAsync(ByVal tenpm As String, ByVal sodk As String, ByVal sobq As String, ByVal loaibq As Integer, ByVal songay As Integer, ByVal tenkh As String, ByVal diachi As String, ByVal dienthoai As String)
        Me.GuiyeucauAsync(tenpm, sodk, sobq, loaibq, songay, tenkh, diachi, dienthoai, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GuiyeucauAsync(ByVal tenpm As String, ByVal sodk As String, ByVal sobq As String, ByVal loaibq As Integer, ByVal songay As Integer, ByVal tenkh As String, ByVal diachi As String, ByVal dienthoai As String, ByVal userState As Object)
        If (Me.GuiyeucauOperationCompleted Is Nothing) Then
            Me.GuiyeucauOperationCompleted = AddressOf Me.OnGuiyeucauOperationCompleted
        End If
        ' Arguments must match the eight-element layout of the synchronous call.
        Me.InvokeAsync("Guiyeucau", New Object() {tenpm, sodk, sobq, loaibq, songay, tenkh, diachi, dienthoai}, Me.GuiyeucauOperationCompleted, userState)
    End Sub
    
    Private Sub OnGuiyeucauOperationCompleted(ByVal arg As Object)
        If (Not (Me.GuiyeucauCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Completion carries no result, only the error, cancellation and userState.
            RaiseEvent GuiyeucauCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' Hands the userState that was given to the matching Async call to the base class, which
        ' uses it to find the pending operation to cancel.
        MyBase.CancelAsync(userState)
    End Sub
    
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' Nothing and String.Empty return false before any parsing. The second test compares
        ' references rather than contents.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' A non-empty string that is not an absolute URI makes the Uri constructor throw, and that
        ' exception reaches the constructor or the Url setter that called this method.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4161.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class GetDateNowCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Raw reply array from the async call; only element 0 is read.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' The array is stored even when the call failed or was cancelled. Result guards access to
        ' it.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Date
        Get
            ' Throws before any cast if the call failed or was cancelled: a
            ' TargetInvocationException wraps the call's error, and an InvalidOperationException
            ' reports cancellation.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Date)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4161.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class DocTableBanquyenCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Reply array for DocTableBanquyen; element 0 holds the table.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As System.Data.DataTable
        Get
            ' The check must come first, because after a failed call the results array may not
            ' hold a table.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Data.DataTable)
        End Get
    End Property
End Class

'''<remarks/>
Public Delegate Sub GetDateNowCompletedEventHandler(ByVal sender As Object, ByVal e As GetDateNowCompletedEventArgs)

'''<remarks/>
Public Delegate Sub DocTableBanquyenCompletedEventHandler(ByVal sender As Object, ByVal e As DocTableBanquyenCompletedEventArgs)

'''<remarks/>
Public Delegate Sub SetRecodebqCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
Public Delegate Sub UpdateRecodebqCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
Public Delegate Sub GuiyeucauCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
