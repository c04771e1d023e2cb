' A SOAP client for a remote registration service with two operations, Register and Register2,
' each callable as a blocking call or as an asynchronous call that reports back through an event.
' The constructor reads the endpoint URL from application settings. Blocking calls pass their
' arguments to Invoke and return the first result as a string. Asynchronous calls hand InvokeAsync
' a callback, created once per operation, that turns the completion data into a typed event. The
' class also tracks whether the caller set UseDefaultCredentials, so that moving from a localhost
' endpoint to another host turns off default credentials only when the class enabled them itself.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace NorlaRia.UIComponents.zalrozo.com.dreg
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://zalrozo.com/dreg/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first RegisterAsync call and reused by later calls, so every pending
        ''' Register operation completes through the same delegate.
        ''' </summary>
        Private RegisterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Register2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor itself enabled default credentials for a local endpoint;
        ''' assigning UseDefaultCredentials or starting with a non-local URL makes it true.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.Base_com_zalrozo_Service
            ' A local endpoint such as localhost on port 8080 gets default credentials turned on
            ' but flagged as not explicit, so the Url setter can undo them later.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old URL is local, the caller never set
                ' credentials, and the new URL is not local. For example, moving from
                ' localhost:8080 to a remote host on port 80 clears the credentials, while moving
                ' between two localhost ports leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once set, the Url setter never overrides the caller's credential choice.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event RegisterCompleted As RegisterCompletedEventHandler
        
        Public Event Register2Completed As Register2CompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://zalrozo.com/dreg/Register", RequestNamespace:="http://zalrozo.com/dreg/", ResponseNamespace:="http://zalrozo.com/dreg/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Register(ByVal firstName As String, ByVal lastName As String, ByVal cpuID As String, ByVal email As String) As String
            ' The array order must match the service's parameter order, and results(0) holds the
            ' operation's return value.
            Dim results() As Object = Me.Invoke("Register", New Object() {firstName, lastName, cpuID, email})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RegisterAsync(ByVal firstName As String, ByVal lastName As String, ByVal cpuID As String, ByVal email As String)
            Me.RegisterAsync(firstName, lastName, cpuID, email, Nothing)
        End Sub
        
        Public Overloads Sub RegisterAsync(ByVal firstName As String, ByVal lastName As String, ByVal cpuID As String, ByVal email As String, ByVal userState As Object)
            If (Me.RegisterOperationCompleted Is Nothing) Then
                Me.RegisterOperationCompleted = AddressOf Me.OnRegisterOperationCompleted
            End If
            Me.InvokeAsync("Register", New Object() {firstName, lastName, cpuID, email}, Me.RegisterOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterOperationCompleted(ByVal arg As Object)
            ' The completion data is passed on with its Error and Cancelled values, so handlers
            ' should check those before they read the result.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent RegisterCompleted(Me, New RegisterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://zalrozo.com/dreg/Register2", RequestNamespace:="http://zalrozo.com/dreg/", ResponseNamespace:="http://zalrozo.com/dreg/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Register2(ByVal firstName As String, ByVal lastName As String, ByVal cpuID As String, ByVal email As String, ByVal progName As String, ByVal progVersion As String) As String
            Dim results() As Object = Me.Invoke("Register2", New Object() {firstName, lastName, cpuID, email, progName, progVersion})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub Register2Async(ByVal firstName As String, ByVal lastName As String, ByVal cpuID As String, ByVal email As String, ByVal progName As String, ByVal progVersion As String)
            Me.Register2Async(firstName, lastName, cpuID, email, progName, progVersion, Nothing)
        End Sub
        
        Public Overloads Sub Register2Async(ByVal firstName As String, ByVal lastName As String, ByVal cpuID As String, ByVal email As String, ByVal progName As String, ByVal progVersion As String, ByVal userState As Object)
            ' Register2 keeps its own callback, so its completions raise Register2Completed and
            ' never RegisterCompleted.
            If (Me.Register2OperationCompleted Is Nothing) Then
                Me.Register2OperationCompleted = AddressOf Me.OnRegister2OperationCompleted
            End If
            Me.InvokeAsync("Register2", New Object() {firstName, lastName, cpuID, email, progName, progVersion}, Me.Register2OperationCompleted, userState)
        End Sub
        
        Private Sub OnRegister2OperationCompleted(ByVal arg As Object)
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Register2Completed(Me, New Register2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub
        
        ''' <summary>
        ''' Cancels a pending asynchronous call that was started with this same userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Checked before the Uri constructor, so a missing URL counts as not local instead of
            ' reaching that constructor.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws for a string that is not an absolute URI, so a malformed
            ' setting fails here, in the constructor or in the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
